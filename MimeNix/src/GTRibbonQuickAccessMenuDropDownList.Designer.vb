<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GTRibbonQuickAccessMenuDropDownList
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
            ' The list goes with its owner also when it is still in the popup (left open), so the
            ' popup's host does not dispose it later from the finalizer, off the UI thread. The popup
            ' itself is not disposed: Mono may still hold it as the strip that has the keyboard.
            If disposing Then lbComboBoxItems.Dispose()
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GTRibbonQuickAccessMenuDropDownList))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utQuickAccessToolbarButton")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool(MENU_QuickAccessToolbar)
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool(MENU_QuickAccessToolbar)
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.lbComboBoxItems = New MimeNix.GTListBox()
        Me.panToolBackground = New DALNENIAPanelDoubleBuffered()
        Me.btnDropDown = New MimeNix.GTBoton()
        Me._panToolBackground_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmQuickAccessToolbarButton = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._panToolBackground_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._panToolBackground_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._panToolBackground_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.panToolBackground.SuspendLayout()
        CType(Me.utmQuickAccessToolbarButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbComboBoxItems
        '
        Me.lbComboBoxItems.BackColor = System.Drawing.Color.Transparent
        Me.lbComboBoxItems.Enabled = False
        Me.lbComboBoxItems.ItemHeight = 15
        Me.lbComboBoxItems.Location = New System.Drawing.Point(0, 69)
        Me.lbComboBoxItems.Name = "lbComboBoxItems"
        Me.lbComboBoxItems.NroItemsMostrar = 8
        Me.lbComboBoxItems.SelectedIndex = -1
        Me.lbComboBoxItems.SelectedItem = Nothing
        Me.lbComboBoxItems.Size = New System.Drawing.Size(126, 128)
        Me.lbComboBoxItems.TabIndex = 4
        Me.lbComboBoxItems.TabIsInputKey = False
        Me.lbComboBoxItems.TabStop = False
        '
        'panToolBackground
        '
        Me.panToolBackground.Controls.Add(Me.btnDropDown)
        Me.panToolBackground.Controls.Add(Me._panToolBackground_Toolbars_Dock_Area_Left)
        Me.panToolBackground.Controls.Add(Me._panToolBackground_Toolbars_Dock_Area_Right)
        Me.panToolBackground.Controls.Add(Me._panToolBackground_Toolbars_Dock_Area_Top)
        Me.panToolBackground.Controls.Add(Me._panToolBackground_Toolbars_Dock_Area_Bottom)
        Me.panToolBackground.EsInicializado = False
        Me.panToolBackground.Location = New System.Drawing.Point(-1, -2)
        Me.panToolBackground.Name = "panToolBackground"
        Me.panToolBackground.Size = New System.Drawing.Size(244, 41)
        Me.panToolBackground.TabIndex = 0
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
        Me.btnDropDown.FillColor2 = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.btnDropDown.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.btnDropDown.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnDropDown.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDropDown.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDropDown.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDropDown.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDropDown.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnDropDown.FocusedRectangleColor = System.Drawing.Color.Transparent
        Me.btnDropDown.IsSelected = False
        Me.btnDropDown.Location = New System.Drawing.Point(204, 4)
        Me.btnDropDown.Name = "btnDropDown"
        Me.btnDropDown.RadiusLowerCorners = 1.0R
        Me.btnDropDown.RadiusUpperCorners = 1.0R
        Me.btnDropDown.ShortKey = System.Windows.Forms.Keys.None
        Me.btnDropDown.ShowFocusedRectangle = False
        Me.btnDropDown.ShowRightBorder = True
        Me.btnDropDown.Size = New System.Drawing.Size(21, 26)
        Me.btnDropDown.TabIndex = 2
        Me.btnDropDown.TabStop = False
        '
        '_panToolBackground_Toolbars_Dock_Area_Left
        '
        Me._panToolBackground_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panToolBackground_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._panToolBackground_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._panToolBackground_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panToolBackground_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 34)
        Me._panToolBackground_Toolbars_Dock_Area_Left.Name = "_panToolBackground_Toolbars_Dock_Area_Left"
        Me._panToolBackground_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 7)
        Me._panToolBackground_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmQuickAccessToolbarButton
        '
        'utmQuickAccessToolbarButton
        '
        Me.utmQuickAccessToolbarButton.DesignerFlags = 1
        Me.utmQuickAccessToolbarButton.DockWithinContainer = Me.panToolBackground
        Me.utmQuickAccessToolbarButton.ImageSizeSmall = New System.Drawing.Size(20, 20)
        Me.utmQuickAccessToolbarButton.ShowFullMenusDelay = 500
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1})
        Appearance19.BorderAlpha = Infragistics.Win.Alpha.Opaque
        Appearance19.BorderColor = System.Drawing.Color.Transparent
        Appearance19.BorderColor2 = System.Drawing.Color.Transparent
        UltraToolbar1.Settings.Appearance = Appearance19
        UltraToolbar1.Text = "utQuickAccessToolbarButton"
        Me.utmQuickAccessToolbarButton.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmQuickAccessToolbarButton.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.BorderStyleDocked = Infragistics.Win.UIElementBorderStyle.None
        Me.utmQuickAccessToolbarButton.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmQuickAccessToolbarButton.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.Hidden
        CType(Me.utmQuickAccessToolbarButton.ToolbarSettings, Infragistics.Win.UltraWinToolbars.ToolbarSettings).PaddingBottom = 1
        CType(Me.utmQuickAccessToolbarButton.ToolbarSettings, Infragistics.Win.UltraWinToolbars.ToolbarSettings).PaddingLeft = 1
        CType(Me.utmQuickAccessToolbarButton.ToolbarSettings, Infragistics.Win.UltraWinToolbars.ToolbarSettings).PaddingRight = 1
        CType(Me.utmQuickAccessToolbarButton.ToolbarSettings, Infragistics.Win.UltraWinToolbars.ToolbarSettings).PaddingTop = 1
        CType(Me.utmQuickAccessToolbarButton.ToolbarSettings, Infragistics.Win.UltraWinToolbars.ToolbarSettings).ToolDisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(244, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer))
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        ButtonTool3.SharedProps.AppearancesSmall.Appearance = Appearance16
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(227, Byte), Integer))
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(137, Byte), Integer))
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        ButtonTool3.SharedProps.AppearancesSmall.HotTrackAppearance = Appearance17
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(236, Byte), Integer))
        Appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        ButtonTool3.SharedProps.AppearancesSmall.PressedAppearance = Appearance18
        ButtonTool3.SharedProps.Caption = "Nadaaaaaaaaaaaaaaa1"
        ButtonTool3.SharedProps.ToolTipText = "Blaaaaaaaaaaaaaaaa"
        Me.utmQuickAccessToolbarButton.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool3})
        '
        '_panToolBackground_Toolbars_Dock_Area_Right
        '
        Me._panToolBackground_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panToolBackground_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._panToolBackground_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._panToolBackground_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panToolBackground_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(244, 34)
        Me._panToolBackground_Toolbars_Dock_Area_Right.Name = "_panToolBackground_Toolbars_Dock_Area_Right"
        Me._panToolBackground_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 7)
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
        Me._panToolBackground_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(244, 34)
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
        Me._panToolBackground_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(244, 0)
        Me._panToolBackground_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmQuickAccessToolbarButton
        '
        'GTRibbonQuickAccessMenuDropDownList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lbComboBoxItems)
        Me.Controls.Add(Me.panToolBackground)
        Me.Name = "GTRibbonQuickAccessMenuDropDownList"
        Me.Size = New System.Drawing.Size(289, 259)
        Me.panToolBackground.ResumeLayout(False)
        CType(Me.utmQuickAccessToolbarButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panToolBackground As DALNENIAPanelDoubleBuffered
    Friend WithEvents _panToolBackground_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmQuickAccessToolbarButton As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _panToolBackground_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _panToolBackground_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _panToolBackground_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents btnDropDown As GTBoton
    Friend WithEvents lbComboBoxItems As GTListBox

End Class
