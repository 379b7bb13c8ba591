<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsgBox 
    Inherits MimeNix.DALNENIAForm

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
        Me.btnOption2 = New MimeNix.GTBotonPantalla
        Me.btnOption3 = New MimeNix.GTBotonPantalla
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnOption1 = New MimeNix.GTBotonPantalla
        Me.btnOption4 = New MimeNix.GTBotonPantalla
        Me.btnOption5 = New MimeNix.GTBotonPantalla
        Me.tmrActivado = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'btnOption2
        '
        Me.btnOption2.BackColor = System.Drawing.Color.Transparent
        Me.btnOption2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnOption2.BorderWidth = 1
        Me.btnOption2.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnOption2.ButtonImage = Nothing
        Me.btnOption2.ButtonImageDisabled = Nothing
        Me.btnOption2.ButtonText = "Option2"
        Me.btnOption2.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnOption2.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnOption2.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOption2.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnOption2.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOption2.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption2.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOption2.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption2.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnOption2.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnOption2.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption2.IsSelected = False
        Me.btnOption2.Location = New System.Drawing.Point(108, 243)
        Me.btnOption2.Name = "btnOption2"
        Me.btnOption2.RadiusLowerCorners = 8
        Me.btnOption2.RadiusUpperCorners = 8
        Me.btnOption2.ShortKey = System.Windows.Forms.Keys.None
        Me.btnOption2.ShowFocusedRectangle = True
        Me.btnOption2.ShowRightBorder = True
        Me.btnOption2.Size = New System.Drawing.Size(90, 28)
        Me.btnOption2.TabIndex = 2
        '
        'btnOption3
        '
        Me.btnOption3.BackColor = System.Drawing.Color.Transparent
        Me.btnOption3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnOption3.BorderWidth = 1
        Me.btnOption3.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnOption3.ButtonImage = Nothing
        Me.btnOption3.ButtonImageDisabled = Nothing
        Me.btnOption3.ButtonText = "Option3"
        Me.btnOption3.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnOption3.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnOption3.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOption3.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnOption3.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOption3.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption3.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOption3.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption3.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnOption3.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnOption3.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption3.IsSelected = False
        Me.btnOption3.Location = New System.Drawing.Point(204, 243)
        Me.btnOption3.Name = "btnOption3"
        Me.btnOption3.RadiusLowerCorners = 8
        Me.btnOption3.RadiusUpperCorners = 8
        Me.btnOption3.ShortKey = System.Windows.Forms.Keys.None
        Me.btnOption3.ShowFocusedRectangle = True
        Me.btnOption3.ShowRightBorder = True
        Me.btnOption3.Size = New System.Drawing.Size(90, 28)
        Me.btnOption3.TabIndex = 3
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
        'btnOption1
        '
        Me.btnOption1.BackColor = System.Drawing.Color.Transparent
        Me.btnOption1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnOption1.BorderWidth = 1
        Me.btnOption1.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnOption1.ButtonImage = Nothing
        Me.btnOption1.ButtonImageDisabled = Nothing
        Me.btnOption1.ButtonText = "Option1"
        Me.btnOption1.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnOption1.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnOption1.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOption1.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnOption1.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOption1.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption1.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOption1.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption1.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnOption1.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnOption1.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption1.IsSelected = False
        Me.btnOption1.Location = New System.Drawing.Point(12, 243)
        Me.btnOption1.Name = "btnOption1"
        Me.btnOption1.RadiusLowerCorners = 8
        Me.btnOption1.RadiusUpperCorners = 8
        Me.btnOption1.ShortKey = System.Windows.Forms.Keys.None
        Me.btnOption1.ShowFocusedRectangle = True
        Me.btnOption1.ShowRightBorder = True
        Me.btnOption1.Size = New System.Drawing.Size(90, 28)
        Me.btnOption1.TabIndex = 1
        '
        'btnOption4
        '
        Me.btnOption4.BackColor = System.Drawing.Color.Transparent
        Me.btnOption4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnOption4.BorderWidth = 1
        Me.btnOption4.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnOption4.ButtonImage = Nothing
        Me.btnOption4.ButtonImageDisabled = Nothing
        Me.btnOption4.ButtonText = "Option4"
        Me.btnOption4.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnOption4.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnOption4.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOption4.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnOption4.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOption4.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption4.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOption4.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption4.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnOption4.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnOption4.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption4.IsSelected = False
        Me.btnOption4.Location = New System.Drawing.Point(300, 243)
        Me.btnOption4.Name = "btnOption4"
        Me.btnOption4.RadiusLowerCorners = 8
        Me.btnOption4.RadiusUpperCorners = 8
        Me.btnOption4.ShortKey = System.Windows.Forms.Keys.None
        Me.btnOption4.ShowFocusedRectangle = True
        Me.btnOption4.ShowRightBorder = True
        Me.btnOption4.Size = New System.Drawing.Size(90, 28)
        Me.btnOption4.TabIndex = 4
        '
        'btnOption5
        '
        Me.btnOption5.BackColor = System.Drawing.Color.Transparent
        Me.btnOption5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnOption5.BorderWidth = 1
        Me.btnOption5.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnOption5.ButtonImage = Nothing
        Me.btnOption5.ButtonImageDisabled = Nothing
        Me.btnOption5.ButtonText = "Option5"
        Me.btnOption5.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnOption5.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnOption5.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOption5.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnOption5.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOption5.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption5.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOption5.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption5.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnOption5.FixedSize = New System.Drawing.Size(90, 28)
        Me.btnOption5.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOption5.IsSelected = False
        Me.btnOption5.Location = New System.Drawing.Point(396, 243)
        Me.btnOption5.Name = "btnOption5"
        Me.btnOption5.RadiusLowerCorners = 8
        Me.btnOption5.RadiusUpperCorners = 8
        Me.btnOption5.ShortKey = System.Windows.Forms.Keys.None
        Me.btnOption5.ShowFocusedRectangle = True
        Me.btnOption5.ShowRightBorder = True
        Me.btnOption5.Size = New System.Drawing.Size(90, 28)
        Me.btnOption5.TabIndex = 5
        '
        'tmrActivado
        '
        Me.tmrActivado.Interval = 20
        '
        'frmMsgBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(546, 307)
        Me.Controls.Add(Me.btnOption5)
        Me.Controls.Add(Me.btnOption4)
        Me.Controls.Add(Me.btnOption1)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnOption3)
        Me.Controls.Add(Me.btnOption2)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMsgBox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmMsgBox"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOption2 As MimeNix.GTBotonPantalla
    Friend WithEvents btnOption3 As MimeNix.GTBotonPantalla
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnOption1 As MimeNix.GTBotonPantalla
    Friend WithEvents btnOption4 As MimeNix.GTBotonPantalla
    Friend WithEvents btnOption5 As MimeNix.GTBotonPantalla
    Friend WithEvents tmrActivado As System.Windows.Forms.Timer
End Class
