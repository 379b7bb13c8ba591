<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfirmacionYRazon
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfirmacionYRazon))
        Me.btnAceptar = New MimeNix.GTBotonPantalla
        Me.btnCancelar = New MimeNix.GTBotonPantalla
        Me.lblMessage = New System.Windows.Forms.Label
        Me.txtRazon = New MimeNix.GTTextBox
        Me.errProveedor = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.errProveedor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.Transparent
        Me.btnAceptar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnAceptar.BorderWidth = 1
        Me.btnAceptar.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnAceptar.ButtonImage = Nothing
        Me.btnAceptar.ButtonImageDisabled = Nothing
        Me.btnAceptar.ButtonText = "Aceptar"
        Me.btnAceptar.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnAceptar.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnAceptar.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAceptar.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnAceptar.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAceptar.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAceptar.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAceptar.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAceptar.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnAceptar.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnAceptar.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAceptar.IsSelected = False
        Me.btnAceptar.Location = New System.Drawing.Point(149, 243)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.RadiusLowerCorners = 8.0!
        Me.btnAceptar.RadiusUpperCorners = 8.0!
        Me.btnAceptar.ShowFocusedRectangle = True
        Me.btnAceptar.ShowRightBorder = True
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 2
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Transparent
        Me.btnCancelar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnCancelar.BorderWidth = 1
        Me.btnCancelar.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnCancelar.ButtonImage = Nothing
        Me.btnCancelar.ButtonImageDisabled = Nothing
        Me.btnCancelar.ButtonText = "Cancelar"
        Me.btnCancelar.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnCancelar.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnCancelar.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancelar.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnCancelar.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancelar.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancelar.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnCancelar.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnCancelar.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancelar.IsSelected = False
        Me.btnCancelar.Location = New System.Drawing.Point(253, 243)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.RadiusLowerCorners = 8.0!
        Me.btnCancelar.RadiusUpperCorners = 8.0!
        Me.btnCancelar.ShowFocusedRectangle = True
        Me.btnCancelar.ShowRightBorder = True
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 3
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(182, 106)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(45, 15)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "Label1"
        '
        'txtRazon
        '
        Me.txtRazon.BackColor = System.Drawing.Color.Transparent
        Me.txtRazon.Location = New System.Drawing.Point(46, 200)
        Me.txtRazon.MaxLength = 32767
        Me.txtRazon.Name = "txtRazon"
        Me.txtRazon.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtRazon.SelectionLength = 0
        Me.txtRazon.SelectionStart = 0
        Me.txtRazon.Size = New System.Drawing.Size(365, 22)
        Me.txtRazon.TabIndex = 1
        Me.txtRazon.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'errProveedor
        '
        Me.errProveedor.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errProveedor.ContainerControl = Me
        Me.errProveedor.Icon = CType(resources.GetObject("errProveedor.Icon"), System.Drawing.Icon)
        '
        'frmConfirmacionYRazon
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(454, 307)
        Me.Controls.Add(Me.txtRazon)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmConfirmacionYRazon"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmMsgBox"
        CType(Me.errProveedor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAceptar As MimeNix.GTBotonPantalla
    Friend WithEvents btnCancelar As MimeNix.GTBotonPantalla
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents txtRazon As MimeNix.GTTextBox
    Friend WithEvents errProveedor As System.Windows.Forms.ErrorProvider
End Class
