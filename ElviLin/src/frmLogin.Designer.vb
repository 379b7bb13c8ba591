<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.errProveedor = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnCancelar = New MimeNix.GTBoton
        Me.btnAceptar = New MimeNix.GTBoton
        Me.txtContrasena = New MimeNix.GTTextBox
        Me.txtNombreDeUsuarios = New MimeNix.GTTextBox
        CType(Me.errProveedor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errProveedor
        '
        Me.errProveedor.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errProveedor.ContainerControl = Me
        Me.errProveedor.Icon = CType(resources.GetObject("errProveedor.Icon"), System.Drawing.Icon)
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Transparent
        Me.btnCancelar.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnCancelar.BorderWidth = 1
        Me.btnCancelar.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.btnCancelar.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancelar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.IsSelected = False
        Me.btnCancelar.Location = New System.Drawing.Point(177, 237)
        Me.btnCancelar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.RadiusLowerCorners = 8
        Me.btnCancelar.RadiusUpperCorners = 8
        Me.btnCancelar.ShortKey = System.Windows.Forms.Keys.None
        Me.btnCancelar.ShowFocusedRectangle = True
        Me.btnCancelar.ShowRightBorder = True
        Me.btnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.btnCancelar.TabIndex = 3
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.Transparent
        Me.btnAceptar.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnAceptar.BorderWidth = 1
        Me.btnAceptar.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.btnAceptar.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAceptar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.IsSelected = False
        Me.btnAceptar.Location = New System.Drawing.Point(64, 237)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.RadiusLowerCorners = 8
        Me.btnAceptar.RadiusUpperCorners = 8
        Me.btnAceptar.ShortKey = System.Windows.Forms.Keys.None
        Me.btnAceptar.ShowFocusedRectangle = True
        Me.btnAceptar.ShowRightBorder = True
        Me.btnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.btnAceptar.TabIndex = 2
        '
        'txtContrasena
        '
        Me.txtContrasena.BackColor = System.Drawing.Color.Transparent
        Me.txtContrasena.Location = New System.Drawing.Point(48, 179)
        Me.txtContrasena.MaxLength = 32767
        Me.txtContrasena.Name = "txtContrasena"
        Me.txtContrasena.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContrasena.SelectionLength = 0
        Me.txtContrasena.SelectionStart = 0
        Me.txtContrasena.Size = New System.Drawing.Size(229, 22)
        Me.txtContrasena.TabIndex = 1
        Me.txtContrasena.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtNombreDeUsuarios
        '
        Me.txtNombreDeUsuarios.BackColor = System.Drawing.Color.Transparent
        Me.txtNombreDeUsuarios.Location = New System.Drawing.Point(48, 129)
        Me.txtNombreDeUsuarios.MaxLength = 32767
        Me.txtNombreDeUsuarios.Name = "txtNombreDeUsuarios"
        Me.txtNombreDeUsuarios.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombreDeUsuarios.SelectionLength = 0
        Me.txtNombreDeUsuarios.SelectionStart = 0
        Me.txtNombreDeUsuarios.Size = New System.Drawing.Size(229, 22)
        Me.txtNombreDeUsuarios.TabIndex = 0
        Me.txtNombreDeUsuarios.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'frmLogin
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Beige
        Me.ClientSize = New System.Drawing.Size(325, 304)
        Me.Controls.Add(Me.txtNombreDeUsuarios)
        Me.Controls.Add(Me.txtContrasena)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        CType(Me.errProveedor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAceptar As MimeNix.GTBoton
    Friend WithEvents btnCancelar As MimeNix.GTBoton
    Friend WithEvents errProveedor As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtNombreDeUsuarios As MimeNix.GTTextBox
    Friend WithEvents txtContrasena As MimeNix.GTTextBox
End Class
