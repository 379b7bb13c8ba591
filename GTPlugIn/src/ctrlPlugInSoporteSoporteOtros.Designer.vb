<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlPlugInSoporteSoporteOtros
    Inherits ctrlPlugInBase

    'Control Designer
    'Requerido por el Diseñador de Windows Forms
    'Precaución: se requiere el siguiente procedimiento
    '        para el Diseñador de Windows Forms
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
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

    'Control Designer
    'Requerida por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnSoporteForo = New MimeNix.GTBotonPantalla
        Me.btnSoporteInquiero = New MimeNix.GTBotonPantalla
        Me.SuspendLayout()
        '
        'btnSoporteForo
        '
        Me.btnSoporteForo.BackColor = System.Drawing.Color.Transparent
        Me.btnSoporteForo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnSoporteForo.BorderWidth = 1
        Me.btnSoporteForo.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnSoporteForo.ButtonImage = Nothing
        Me.btnSoporteForo.ButtonImageDisabled = Nothing
        Me.btnSoporteForo.ButtonText = ""
        Me.btnSoporteForo.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnSoporteForo.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnSoporteForo.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSoporteForo.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnSoporteForo.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSoporteForo.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSoporteForo.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSoporteForo.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSoporteForo.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnSoporteForo.FixedSize = New System.Drawing.Size(80, 80)
        Me.btnSoporteForo.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSoporteForo.IsSelected = False
        Me.btnSoporteForo.Location = New System.Drawing.Point(80, 80)
        Me.btnSoporteForo.Name = "btnSoporteForo"
        Me.btnSoporteForo.RadiusLowerCorners = 8
        Me.btnSoporteForo.RadiusUpperCorners = 8
        Me.btnSoporteForo.ShortKey = System.Windows.Forms.Keys.None
        Me.btnSoporteForo.ShowFocusedRectangle = True
        Me.btnSoporteForo.ShowRightBorder = True
        Me.btnSoporteForo.Size = New System.Drawing.Size(80, 80)
        Me.btnSoporteForo.TabIndex = 7
        '
        'btnSoporteInquiero
        '
        Me.btnSoporteInquiero.BackColor = System.Drawing.Color.Transparent
        Me.btnSoporteInquiero.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnSoporteInquiero.BorderWidth = 1
        Me.btnSoporteInquiero.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnSoporteInquiero.ButtonImage = Nothing
        Me.btnSoporteInquiero.ButtonImageDisabled = Nothing
        Me.btnSoporteInquiero.ButtonText = ""
        Me.btnSoporteInquiero.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnSoporteInquiero.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnSoporteInquiero.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSoporteInquiero.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnSoporteInquiero.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSoporteInquiero.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSoporteInquiero.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSoporteInquiero.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSoporteInquiero.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnSoporteInquiero.FixedSize = New System.Drawing.Size(80, 80)
        Me.btnSoporteInquiero.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSoporteInquiero.IsSelected = False
        Me.btnSoporteInquiero.Location = New System.Drawing.Point(80, 200)
        Me.btnSoporteInquiero.Name = "btnSoporteInquiero"
        Me.btnSoporteInquiero.RadiusLowerCorners = 8
        Me.btnSoporteInquiero.RadiusUpperCorners = 8
        Me.btnSoporteInquiero.ShortKey = System.Windows.Forms.Keys.None
        Me.btnSoporteInquiero.ShowFocusedRectangle = True
        Me.btnSoporteInquiero.ShowRightBorder = True
        Me.btnSoporteInquiero.Size = New System.Drawing.Size(80, 80)
        Me.btnSoporteInquiero.TabIndex = 8
        '
        'ctrlPlugInSoporteSoporteOtros
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.btnSoporteInquiero)
        Me.Controls.Add(Me.btnSoporteForo)
        Me.Name = "ctrlPlugInSoporteSoporteOtros"
        Me.Size = New System.Drawing.Size(764, 588)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSoporteForo As MimeNix.GTBotonPantalla
    Friend WithEvents btnSoporteInquiero As MimeNix.GTBotonPantalla

End Class
