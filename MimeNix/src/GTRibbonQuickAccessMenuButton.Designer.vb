<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GTRibbonQuickAccessMenuButton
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
        Me.components = New System.ComponentModel.Container
        Dim utQuickAccessToolbarButton As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utQuickAccessToolbarButton")
        Dim btnQuickAccessToolbarName As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnQuickAccessToolbar")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnQuickAccessToolbar As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnQuickAccessToolbar")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.panToolBackground = New MimeNix.DALNENIAPanelDoubleBuffered
        Me._panToolBackground_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmQuickAccessToolbarButton = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._panToolBackground_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._panToolBackground_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._panToolBackground_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.panToolBackground.SuspendLayout()
        CType(Me.utmQuickAccessToolbarButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panToolBackground
        '
        Me.panToolBackground.Controls.Add(Me._panToolBackground_Toolbars_Dock_Area_Left)
        Me.panToolBackground.Controls.Add(Me._panToolBackground_Toolbars_Dock_Area_Right)
        Me.panToolBackground.Controls.Add(Me._panToolBackground_Toolbars_Dock_Area_Top)
        Me.panToolBackground.Controls.Add(Me._panToolBackground_Toolbars_Dock_Area_Bottom)
        Me.panToolBackground.EsInicializado = False
        Me.panToolBackground.Location = New System.Drawing.Point(-1, -2)
        Me.panToolBackground.Name = "panToolBackground"
        Me.panToolBackground.Size = New System.Drawing.Size(100, 41)
        Me.panToolBackground.TabIndex = 0
        '
        '_panToolBackground_Toolbars_Dock_Area_Left
        '
        Me._panToolBackground_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panToolBackground_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._panToolBackground_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._panToolBackground_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panToolBackground_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 89)
        Me._panToolBackground_Toolbars_Dock_Area_Left.Name = "_panToolBackground_Toolbars_Dock_Area_Left"
        Me._panToolBackground_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 0)
        Me._panToolBackground_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmQuickAccessToolbarButton
        '
        'utmQuickAccessToolbarButton
        '
        Me.utmQuickAccessToolbarButton.DesignerFlags = 1
        Me.utmQuickAccessToolbarButton.DockWithinContainer = Me.panToolBackground
        Me.utmQuickAccessToolbarButton.ImageSizeSmall = New System.Drawing.Size(20, 20)
        Me.utmQuickAccessToolbarButton.ShowFullMenusDelay = 500
        utQuickAccessToolbarButton.DockedColumn = 0
        utQuickAccessToolbarButton.DockedRow = 0
        utQuickAccessToolbarButton.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnQuickAccessToolbarName})
        Appearance8.BorderAlpha = CType(Infragistics.Win.Alpha.Transparent, Infragistics.Win.Alpha)
        Appearance8.BorderColor = System.Drawing.Color.Transparent
        Appearance8.BorderColor2 = System.Drawing.Color.Transparent
        utQuickAccessToolbarButton.Settings.Appearance = Appearance8
        utQuickAccessToolbarButton.Text = "utQuickAccessToolbarButton"
        Me.utmQuickAccessToolbarButton.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {utQuickAccessToolbarButton})
        Me.utmQuickAccessToolbarButton.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.BorderStyleDocked = Infragistics.Win.UIElementBorderStyle.None
        Me.utmQuickAccessToolbarButton.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Me.utmQuickAccessToolbarButton.ToolbarSettings.PaddingBottom = 1
        Me.utmQuickAccessToolbarButton.ToolbarSettings.PaddingLeft = 1
        Me.utmQuickAccessToolbarButton.ToolbarSettings.PaddingRight = 1
        Me.utmQuickAccessToolbarButton.ToolbarSettings.PaddingTop = 1
        Me.utmQuickAccessToolbarButton.ToolbarSettings.ToolDisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(244, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        btnQuickAccessToolbar.SharedProps.AppearancesSmall.Appearance = Appearance5
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(227, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(137, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        btnQuickAccessToolbar.SharedProps.AppearancesSmall.HotTrackAppearance = Appearance7
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        btnQuickAccessToolbar.SharedProps.AppearancesSmall.PressedAppearance = Appearance9
        btnQuickAccessToolbar.SharedProps.Caption = "Nadaaaaaaaaaaaaaaa1"
        btnQuickAccessToolbar.SharedProps.ToolTipText = "Blaaaaaaaaaaaaaaaa"
        Me.utmQuickAccessToolbarButton.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnQuickAccessToolbar})
        '
        '_panToolBackground_Toolbars_Dock_Area_Right
        '
        Me._panToolBackground_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panToolBackground_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._panToolBackground_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._panToolBackground_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panToolBackground_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(100, 89)
        Me._panToolBackground_Toolbars_Dock_Area_Right.Name = "_panToolBackground_Toolbars_Dock_Area_Right"
        Me._panToolBackground_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 0)
        Me._panToolBackground_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmQuickAccessToolbarButton
        '
        '_panToolBackground_Toolbars_Dock_Area_Top
        '
        Me._panToolBackground_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panToolBackground_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._panToolBackground_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._panToolBackground_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panToolBackground_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._panToolBackground_Toolbars_Dock_Area_Top.Name = "_panToolBackground_Toolbars_Dock_Area_Top"
        Me._panToolBackground_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(100, 89)
        Me._panToolBackground_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmQuickAccessToolbarButton
        '
        '_panToolBackground_Toolbars_Dock_Area_Bottom
        '
        Me._panToolBackground_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panToolBackground_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._panToolBackground_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._panToolBackground_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panToolBackground_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 41)
        Me._panToolBackground_Toolbars_Dock_Area_Bottom.Name = "_panToolBackground_Toolbars_Dock_Area_Bottom"
        Me._panToolBackground_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(100, 0)
        Me._panToolBackground_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmQuickAccessToolbarButton
        '
        'GTRibbonQuickAccessMenuButton
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.panToolBackground)
        Me.Name = "GTRibbonQuickAccessMenuButton"
        Me.Size = New System.Drawing.Size(253, 31)
        Me.panToolBackground.ResumeLayout(False)
        CType(Me.utmQuickAccessToolbarButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panToolBackground As MimeNix.DALNENIAPanelDoubleBuffered
    Friend WithEvents _panToolBackground_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmQuickAccessToolbarButton As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _panToolBackground_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _panToolBackground_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _panToolBackground_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea

End Class
