<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GTTextBoxMultiline
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.txtContents = New MimeNix.GTTextBoxMultilineBase
        Me.txtAutoHeight = New MimeNix.GTTextBoxMultilineBase
        Me.usbScroll = New Infragistics.Win.UltraWinScrollBar.UltraScrollBar
        Me.SuspendLayout()
        '
        'txtContents
        '
        Me.txtContents.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtContents.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContents.Location = New System.Drawing.Point(0, 0)
        Me.txtContents.Multiline = True
        Me.txtContents.Name = "txtContents"
        Me.txtContents.Size = New System.Drawing.Size(100, 20)
        Me.txtContents.TabIndex = 0
        '
        'txtAutoHeight
        '
        Me.txtAutoHeight.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAutoHeight.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAutoHeight.Location = New System.Drawing.Point(19, 39)
        Me.txtAutoHeight.Multiline = True
        Me.txtAutoHeight.Name = "txtAutoHeight"
        Me.txtAutoHeight.Size = New System.Drawing.Size(100, 20)
        Me.txtAutoHeight.TabIndex = 1
        Me.txtAutoHeight.Visible = False
        '
        'usbScroll
        '
        Me.usbScroll.Location = New System.Drawing.Point(388, 134)
        Me.usbScroll.Name = "usbScroll"
        Me.usbScroll.NonAutoSize = New System.Drawing.Size(80, 17)
        Me.usbScroll.ScrollBarInfo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VisualStudio2005ScrollBarButton
        Me.usbScroll.ScrollBarInfo.Enabled = True
        Me.usbScroll.ScrollBarInfo.LargeChange = 12
        Me.usbScroll.ScrollBarInfo.Maximum = 12
        Me.usbScroll.ScrollBarInfo.Minimum = 1
        Me.usbScroll.ScrollBarInfo.Orientation = System.Windows.Forms.Orientation.Vertical
        Appearance3.BorderColor = System.Drawing.Color.Transparent
        Appearance3.BorderColor2 = System.Drawing.Color.Transparent
        ScrollBarLook1.Appearance = Appearance3
        Me.usbScroll.ScrollBarInfo.ScrollBarLook = ScrollBarLook1
        Me.usbScroll.ScrollBarInfo.SetFocusOnClick = True
        Me.usbScroll.ScrollBarInfo.Value = 5
        Me.usbScroll.ScrollBarInfo.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.VisualStudio2005
        Me.usbScroll.Size = New System.Drawing.Size(22, 100)
        Me.usbScroll.TabIndex = 5
        Me.usbScroll.UseAppStyling = False
        Me.usbScroll.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.usbScroll.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GTTextBoxMultiline
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.usbScroll)
        Me.Controls.Add(Me.txtAutoHeight)
        Me.Controls.Add(Me.txtContents)
        Me.Name = "GTTextBoxMultiline"
        Me.Size = New System.Drawing.Size(798, 369)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtContents As MimeNix.GTTextBoxMultilineBase
    Friend WithEvents txtAutoHeight As MimeNix.GTTextBoxMultilineBase
    Friend WithEvents usbScroll As Infragistics.Win.UltraWinScrollBar.UltraScrollBar

End Class
