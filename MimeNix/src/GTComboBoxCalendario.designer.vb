<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GTComboBoxCalendario
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If _clickOutsideControl IsNot Nothing Then
                _clickOutsideControl.StopListen()
                _clickOutsideControl = Nothing
            End If
        Finally
            MyBase.Dispose(disposing)
            ' The list goes with its owner also when it is still in the popup (left open), so the
            ' popup's host does not dispose it later from the finalizer, off the UI thread. The popup
            ' itself is not disposed: Mono may still hold it as the strip that has the keyboard.
            If disposing Then ctrlCalendario.Dispose()
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GTComboBoxCalendario))
        Me.lblItemSelecionada = New MimeNix.GTHighlightLabel
        Me.btnDropDown = New MimeNix.GTBoton
        Me.ctrlCalendario = New MimeNix.GTCalendarioBox
        Me.SuspendLayout()
        '
        'lblItemSelecionada
        '
        Me.lblItemSelecionada.ContenidoMargenIzquerdo = 0
        Me.lblItemSelecionada.EsActivado = False
        Me.lblItemSelecionada.Icono = Nothing
        Me.lblItemSelecionada.ItemDato = Nothing
        Me.lblItemSelecionada.Location = New System.Drawing.Point(0, 0)
        Me.lblItemSelecionada.Name = "lblItemSelecionada"
        Me.lblItemSelecionada.PuedeTienerFocus = False
        Me.lblItemSelecionada.RadiusFondo = 4
        Me.lblItemSelecionada.Size = New System.Drawing.Size(202, 20)
        Me.lblItemSelecionada.TabIndex = 2
        Me.lblItemSelecionada.TabStop = False
        Me.lblItemSelecionada.TieneBordeFocus = False
        Me.lblItemSelecionada.TieneBordeNoFocus = False
        Me.lblItemSelecionada.TieneHoover = False
        '
        'btnDropDown
        '
        Me.btnDropDown.BackColor = System.Drawing.Color.Transparent
        Me.btnDropDown.BorderColor = System.Drawing.Color.Red
        Me.btnDropDown.BorderWidth = 0
        Me.btnDropDown.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDropDown.ButtonImage = CType(resources.GetObject("btnDropDown.ButtonImage"), System.Drawing.Image)
        Me.btnDropDown.ButtonImageDisabled = Nothing
        Me.btnDropDown.ButtonText = ""
        Me.btnDropDown.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnDropDown.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnDropDown.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDropDown.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnDropDown.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDropDown.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDropDown.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDropDown.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDropDown.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnDropDown.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDropDown.IsSelected = False
        Me.btnDropDown.Location = New System.Drawing.Point(294, 5)
        Me.btnDropDown.Name = "btnDropDown"
        Me.btnDropDown.RadiusLowerCorners = 4
        Me.btnDropDown.RadiusUpperCorners = 4
        Me.btnDropDown.ShortKey = System.Windows.Forms.Keys.None
        Me.btnDropDown.ShowFocusedRectangle = True
        Me.btnDropDown.ShowRightBorder = True
        Me.btnDropDown.Size = New System.Drawing.Size(26, 26)
        Me.btnDropDown.TabIndex = 1
        Me.btnDropDown.TabStop = False
        '
        'ctrlCalendario
        '
        Me.ctrlCalendario.AlphaLevel = 175
        Me.ctrlCalendario.BackColor = System.Drawing.Color.Transparent
        Me.ctrlCalendario.DiaSelecionado = New Date(2009, 7, 27, 0, 0, 0, 0)
        Me.ctrlCalendario.FechaMax = New Date(CType(0, Long))
        Me.ctrlCalendario.FechaMin = New Date(CType(0, Long))
        Me.ctrlCalendario.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ctrlCalendario.Location = New System.Drawing.Point(16, 51)
        Me.ctrlCalendario.Name = "ctrlCalendario"
        Me.ctrlCalendario.NroMessesMostrar = 1
        Me.ctrlCalendario.SabadoEsDiaNoLaboral = True
        Me.ctrlCalendario.Size = New System.Drawing.Size(218, 151)
        Me.ctrlCalendario.TabIndex = 3
        Me.ctrlCalendario.TabStop = False
        '
        'GTComboBoxCalendario
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ctrlCalendario)
        Me.Controls.Add(Me.lblItemSelecionada)
        Me.Controls.Add(Me.btnDropDown)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "GTComboBoxCalendario"
        Me.Size = New System.Drawing.Size(512, 227)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDropDown As GTBoton
    Friend WithEvents lblItemSelecionada As GTHighlightLabel
    Friend WithEvents ctrlCalendario As GTCalendarioBox

End Class
