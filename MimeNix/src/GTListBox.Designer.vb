<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GTListBox
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim look1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.usbScroll = New Infragistics.Win.UltraWinScrollBar.UltraScrollBar
        Me.lblNoItemTieneFocus = New MimeNix.GTHighlightLabel
        Me.SuspendLayout()
        '
        'usbScroll
        '
        Me.usbScroll.Location = New System.Drawing.Point(43, 48)
        Me.usbScroll.Name = "usbScroll"
        Me.usbScroll.NonAutoSize = New System.Drawing.Size(80, 17)
        Me.usbScroll.ScrollBarInfo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ButtonEmbossed
        Me.usbScroll.ScrollBarInfo.Enabled = True
        Me.usbScroll.ScrollBarInfo.LargeChange = 12
        Me.usbScroll.ScrollBarInfo.Maximum = 12
        Me.usbScroll.ScrollBarInfo.Minimum = 1
        Me.usbScroll.ScrollBarInfo.Orientation = System.Windows.Forms.Orientation.Vertical
        appearance1.BorderColor = System.Drawing.Color.Transparent
        appearance1.BorderColor2 = System.Drawing.Color.Transparent
        look1.Appearance = appearance1
        Me.usbScroll.ScrollBarInfo.ScrollBarLook = look1
        Me.usbScroll.ScrollBarInfo.SetFocusOnClick = True
        Me.usbScroll.ScrollBarInfo.Value = 5
        Me.usbScroll.ScrollBarInfo.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.VisualStudio2005
        Me.usbScroll.Size = New System.Drawing.Size(22, 100)
        Me.usbScroll.TabIndex = 4
        Me.usbScroll.UseAppStyling = False
        Me.usbScroll.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.usbScroll.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblNoItemTieneFocus
        '
        Me.lblNoItemTieneFocus.ContenidoMargenIzquerdo = 0
        Me.lblNoItemTieneFocus.EsActivado = False
        Me.lblNoItemTieneFocus.Icono = Nothing
        Me.lblNoItemTieneFocus.ItemDato = Nothing
        Me.lblNoItemTieneFocus.Location = New System.Drawing.Point(19, 3)
        Me.lblNoItemTieneFocus.Name = "lblNoItemTieneFocus"
        Me.lblNoItemTieneFocus.PuedeTienerFocus = True
        Me.lblNoItemTieneFocus.RadiusFondo = 1.0R
        Me.lblNoItemTieneFocus.Size = New System.Drawing.Size(30, 29)
        Me.lblNoItemTieneFocus.TabIndex = 5
        Me.lblNoItemTieneFocus.TabStop = False
        Me.lblNoItemTieneFocus.TieneBordeFocus = True
        Me.lblNoItemTieneFocus.TieneBordeNoFocus = False
        Me.lblNoItemTieneFocus.TieneHoover = False
        '
        'GTListBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblNoItemTieneFocus)
        Me.Controls.Add(Me.usbScroll)
        Me.Name = "GTListBox"
        Me.Size = New System.Drawing.Size(441, 357)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents usbScroll As Infragistics.Win.UltraWinScrollBar.UltraScrollBar
    Friend WithEvents lblNoItemTieneFocus As MimeNix.GTHighlightLabel

End Class
