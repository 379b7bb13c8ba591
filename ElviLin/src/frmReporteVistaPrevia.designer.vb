<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteVistaPrevia
    Inherits ElviLin.frmBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rvActualReporte = New PerpetuumSoft.Reporting.View.ReportViewer
        Me.btnZoomSubir = New MimeNix.GTBoton
        Me.btnZoomPantalla = New MimeNix.GTBoton
        Me.btnZoomBajar = New MimeNix.GTBoton
        Me.SuspendLayout()
        '
        'rvActualReporte
        '
        Me.rvActualReporte.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.rvActualReporte.BackColor = System.Drawing.Color.Transparent
        Me.rvActualReporte.Location = New System.Drawing.Point(70, 140)
        Me.rvActualReporte.Name = "rvActualReporte"
        Me.rvActualReporte.PageIndex = 0
        Me.rvActualReporte.ShowContent = False
        Me.rvActualReporte.ShowDesigner = False
        Me.rvActualReporte.ShowExport = False
        Me.rvActualReporte.ShowFind = False
        Me.rvActualReporte.ShowNavigator = False
        Me.rvActualReporte.ShowOpen = False
        Me.rvActualReporte.ShowPageNavigator = False
        Me.rvActualReporte.ShowPrint = False
        Me.rvActualReporte.ShowRefresh = False
        Me.rvActualReporte.ShowSave = False
        Me.rvActualReporte.ShowScale = False
        Me.rvActualReporte.ShowStatusBar = False
        Me.rvActualReporte.ShowStatusBarGrip = False
        Me.rvActualReporte.ShowToolBar = False
        Me.rvActualReporte.Size = New System.Drawing.Size(432, 228)
        Me.rvActualReporte.StringRegKey = "{CFAACZAADGAAC7AADDAACXAACEAADDAADOAACZAADCAADDAACXAAB7AADHAADEAAC7AADCAACZAADGAAAKA" & _
            "ACOAACLAABOAABMAABMAABRAA}"
        Me.rvActualReporte.TabIndex = 3
        Me.rvActualReporte.ViewMode = PerpetuumSoft.Reporting.View.ViewMode.Continuous
        '
        'btnZoomSubir
        '
        Me.btnZoomSubir.BackColor = System.Drawing.Color.Transparent
        Me.btnZoomSubir.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnZoomSubir.BorderWidth = 1
        Me.btnZoomSubir.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZoomSubir.ButtonImage = My.Resources.ZoomSubir_24x24
        Me.btnZoomSubir.ButtonImageDisabled = Nothing
        Me.btnZoomSubir.ButtonText = ""
        Me.btnZoomSubir.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnZoomSubir.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnZoomSubir.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnZoomSubir.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnZoomSubir.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnZoomSubir.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZoomSubir.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnZoomSubir.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZoomSubir.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnZoomSubir.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZoomSubir.IsSelected = False
        Me.btnZoomSubir.Location = New System.Drawing.Point(40, 54)
        Me.btnZoomSubir.Margin = New System.Windows.Forms.Padding(0)
        Me.btnZoomSubir.Name = "btnZoomSubir"
        Me.btnZoomSubir.RadiusLowerCorners = 17.0R
        Me.btnZoomSubir.RadiusUpperCorners = 17.0R
        Me.btnZoomSubir.ShortKey = System.Windows.Forms.Keys.None
        Me.btnZoomSubir.ShowFocusedRectangle = True
        Me.btnZoomSubir.ShowRightBorder = True
        Me.btnZoomSubir.Size = New System.Drawing.Size(34, 34)
        Me.btnZoomSubir.TabIndex = 0
        '
        'btnZoomPantalla
        '
        Me.btnZoomPantalla.BackColor = System.Drawing.Color.Transparent
        Me.btnZoomPantalla.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnZoomPantalla.BorderWidth = 1
        Me.btnZoomPantalla.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZoomPantalla.ButtonImage = My.Resources.ZoomPantalla_24x24
        Me.btnZoomPantalla.ButtonImageDisabled = Nothing
        Me.btnZoomPantalla.ButtonText = ""
        Me.btnZoomPantalla.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnZoomPantalla.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnZoomPantalla.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnZoomPantalla.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnZoomPantalla.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnZoomPantalla.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZoomPantalla.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnZoomPantalla.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZoomPantalla.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnZoomPantalla.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZoomPantalla.IsSelected = False
        Me.btnZoomPantalla.Location = New System.Drawing.Point(96, 54)
        Me.btnZoomPantalla.Margin = New System.Windows.Forms.Padding(0)
        Me.btnZoomPantalla.Name = "btnZoomPantalla"
        Me.btnZoomPantalla.RadiusLowerCorners = 17.0R
        Me.btnZoomPantalla.RadiusUpperCorners = 17.0R
        Me.btnZoomPantalla.ShortKey = System.Windows.Forms.Keys.None
        Me.btnZoomPantalla.ShowFocusedRectangle = True
        Me.btnZoomPantalla.ShowRightBorder = True
        Me.btnZoomPantalla.Size = New System.Drawing.Size(34, 34)
        Me.btnZoomPantalla.TabIndex = 1
        '
        'btnZoomBajar
        '
        Me.btnZoomBajar.BackColor = System.Drawing.Color.Transparent
        Me.btnZoomBajar.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnZoomBajar.BorderWidth = 1
        Me.btnZoomBajar.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZoomBajar.ButtonImage = My.Resources.ZoomBajar_24x24
        Me.btnZoomBajar.ButtonImageDisabled = Nothing
        Me.btnZoomBajar.ButtonText = ""
        Me.btnZoomBajar.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnZoomBajar.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnZoomBajar.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnZoomBajar.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnZoomBajar.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnZoomBajar.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZoomBajar.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnZoomBajar.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZoomBajar.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnZoomBajar.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnZoomBajar.IsSelected = False
        Me.btnZoomBajar.Location = New System.Drawing.Point(152, 54)
        Me.btnZoomBajar.Margin = New System.Windows.Forms.Padding(0)
        Me.btnZoomBajar.Name = "btnZoomBajar"
        Me.btnZoomBajar.RadiusLowerCorners = 17.0R
        Me.btnZoomBajar.RadiusUpperCorners = 17.0R
        Me.btnZoomBajar.ShortKey = System.Windows.Forms.Keys.None
        Me.btnZoomBajar.ShowFocusedRectangle = True
        Me.btnZoomBajar.ShowRightBorder = True
        Me.btnZoomBajar.Size = New System.Drawing.Size(34, 34)
        Me.btnZoomBajar.TabIndex = 2
        '
        'frmReporteVistaPrevia
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(681, 397)
        Me.Controls.Add(Me.btnZoomBajar)
        Me.Controls.Add(Me.btnZoomPantalla)
        Me.Controls.Add(Me.btnZoomSubir)
        Me.Controls.Add(Me.rvActualReporte)
        Me.KeyPreview = True
        Me.Name = "frmReporteVistaPrevia"
        Me.Controls.SetChildIndex(Me.rvActualReporte, 0)
        Me.Controls.SetChildIndex(Me.btnZoomSubir, 0)
        Me.Controls.SetChildIndex(Me.btnZoomPantalla, 0)
        Me.Controls.SetChildIndex(Me.btnZoomBajar, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rvActualReporte As PerpetuumSoft.Reporting.View.ReportViewer
    Friend WithEvents btnZoomSubir As MimeNix.GTBoton
    Friend WithEvents btnZoomPantalla As MimeNix.GTBoton
    Friend WithEvents btnZoomBajar As MimeNix.GTBoton
End Class
