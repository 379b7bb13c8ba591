' A user control that wraps a single Infragistics toolbar tool as one quick access button for a
' ribbon. It keeps a fixed height of 31 and sizes its width to the tool. The activated flag
' governs behaviour: it picks the pressed colours, cancels tool activation and suppresses
' OnToolClick when false. Setting the image, caption or tooltip re-runs the resize logic and
' repaints, so the control's width follows the tool's new width.
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports DorraVik

Public Class GTRibbonQuickAccessMenuButton

#Region "Constantes"
    ''' <summary>
    ''' Key of the tool looked up in the toolbar manager; every property, the colour setup and the
    ''' resize handler depend on a tool with this key existing.
    ''' </summary>
    Private Const MENU_QuickAccessToolbar As String = "btnQuickAccessToolbar"
#End Region

#Region "Variables"
    ''' <summary>
    ''' Starts true, so a new control paints the pressed gradient and raises clicks until EsActivado
    ''' is set to false.
    ''' </summary>
    Private _bEsActivado As Boolean = True
#End Region

#Region "Constructor"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Same height that the Resize handler enforces on every resize.
        Me.Height = 31

        LlevarColores()

    End Sub

    ''' <summary>
    ''' Styles the tool's shared small appearances; it runs from the constructor and again whenever
    ''' the activated flag actually changes.
    ''' </summary>
    Private Sub LlevarColores()

        Dim AparienciaBoton As ToolAppearances = Nothing
        Me.BackColor = Color.FromArgb(154, 179, 213)
        AparienciaBoton = utmQuickAccessToolbarButton.Tools.Item(MENU_QuickAccessToolbar).SharedProps.AppearancesSmall
        AparienciaBoton.Appearance.BackColorAlpha = Alpha.UseAlphaLevel
        AparienciaBoton.Appearance.BackColor = Color.FromArgb(220, 230, 244)
        AparienciaBoton.Appearance.BackColor2 = Color.FromArgb(214, 227, 244)
        AparienciaBoton.Appearance.BackGradientStyle = GradientStyle.Vertical

        AparienciaBoton.HotTrackAppearance.BackColorAlpha = Alpha.UseAlphaLevel

        AparienciaBoton.HotTrackAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        AparienciaBoton.HotTrackAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2

        AparienciaBoton.HotTrackAppearance.BackGradientStyle = GradientStyle.Vertical

        'El pressed de los botones
        AparienciaBoton.PressedAppearance.BackColorAlpha = Alpha.UseAlphaLevel
        AparienciaBoton.PressedAppearance.BorderAlpha = Alpha.Transparent

        ' When deactivated, the pressed colours equal the normal ones, so a press gives no visual
        ' feedback.
        If _bEsActivado Then
            AparienciaBoton.PressedAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado1
            AparienciaBoton.PressedAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado2
        Else
            AparienciaBoton.PressedAppearance.BackColor = Color.FromArgb(220, 230, 244)
            AparienciaBoton.PressedAppearance.BackColor2 = Color.FromArgb(214, 227, 244)
        End If
        AparienciaBoton.PressedAppearance.BackGradientStyle = GradientStyle.Vertical


    End Sub

#End Region

#Region "Exposed Property"

    Public Property EsActivado() As Boolean
        Get
            EsActivado = _bEsActivado
        End Get
        Set(ByVal Value As Boolean)
            ' Only a real change restyles, so assigning the same value does no work.
            If _bEsActivado <> Value Then
                _bEsActivado = Value
                LlevarColores()
            End If
        End Set
    End Property

    Public Property ButtonImage() As Image
        Get
            ' Reads the tool instance on the first toolbar, while caption and tooltip go through
            ' the tool's shared props.
            Return utmQuickAccessToolbarButton.Toolbars.Item(0).Tools.Item(MENU_QuickAccessToolbar).InstanceProps.AppearancesSmall.Appearance.Image
        End Get
        Set(ByVal Value As Image)
            utmQuickAccessToolbarButton.Toolbars.Item(0).Tools.Item(MENU_QuickAccessToolbar).InstanceProps.AppearancesSmall.Appearance.Image = Value
            ' OnResize raises Resize, so the handler below recomputes the width for the new
            ' content.
            OnResize(New System.EventArgs)
            Me.Invalidate()
        End Set
    End Property

    Public Property ButtonText() As String
        Get
            Return utmQuickAccessToolbarButton.Tools.Item(MENU_QuickAccessToolbar).SharedProps.Caption
        End Get
        Set(ByVal Value As String)
            utmQuickAccessToolbarButton.Tools.Item(MENU_QuickAccessToolbar).SharedProps.Caption = Value
            OnResize(New System.EventArgs)
            Me.Invalidate()
        End Set
    End Property

    Public Property ButtonToolTipText() As String
        Get
            Return utmQuickAccessToolbarButton.Tools.Item(MENU_QuickAccessToolbar).SharedProps.ToolTipText
        End Get
        Set(ByVal Value As String)
            utmQuickAccessToolbarButton.Tools.Item(MENU_QuickAccessToolbar).SharedProps.ToolTipText = Value
            OnResize(New System.EventArgs)
            Me.Invalidate()
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Handles the control's own Resize event despite its name.
    ''' </summary>
    Private Sub ctrlAlarma_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.Height <> 31 Then
            Me.Height = 31
        End If
        ' For a tool 40 wide, the panel becomes 42 wide starting at x = -1 and the control 41
        ' wide, so only the panel's leftmost column and top two rows fall outside the control.
        panToolBackground.Width = utmQuickAccessToolbarButton.Toolbars.Item(0).Tools.Item(MENU_QuickAccessToolbar).InstanceProps.Width + 2
        panToolBackground.Left = -1
        panToolBackground.Top = -2
        Me.Width = panToolBackground.Width - 1
    End Sub


#Region "Toolbar manager Ribbon Menu"

    Private Sub utmQuickAccessToolbarButton_BeforeToolActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.CancelableToolEventArgs) Handles utmQuickAccessToolbarButton.BeforeToolActivate
        ' Cancelling activation while deactivated keeps the tool from being activated.
        e.Cancel = Not _bEsActivado
    End Sub


    Public Event OnToolClick(ByVal sender As GTRibbonQuickAccessMenuButton)

    Private Sub utmQuickAccessToolbarButton_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmQuickAccessToolbarButton.ToolClick
        ' Checks the flag again, so no OnToolClick is raised while deactivated.
        If _bEsActivado Then
            RaiseEvent OnToolClick(Me)
        End If
    End Sub
#End Region

End Class
