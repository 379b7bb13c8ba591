' Builds a fixed-height quick-access toolbar button with a drop-down arrow that opens a list of
' SimpleItem entries in a popup. Clicking either the toolbar tool or the arrow toggles the list. A
' click outside the listened area, or choosing an item whose tag is set, closes it. The open state
' lives in _bEsDroppedDown, and every open or close goes through ManejarSwitchDropDown, which
' moves lbComboBoxItems between this control and the popup and starts or stops the outside-click
' listener. Items are added through AgregarItem or InsertarItem, optionally batched between
' BeginUpdate and EndUpdate, and each path recomputes how many rows the list shows.
Imports RalvoNia
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars

Public Class GTRibbonQuickAccessMenuDropDownList
    Public Delegate Sub OnToolItemClickEventHandler(item As SimpleItem)

    ''' <summary>
    ''' Raised only for items whose ItemTag is not Nothing, and only after the list has already been
    ''' closed.
    ''' </summary>
    Public Event OnToolItemClick As OnToolItemClickEventHandler

#Region "Constantes"
    ''' <summary>
    ''' Key of the tool inside utmQuickAccessToolbarButton. Every caption, tooltip, image,
    ''' appearance and width lookup depends on it, so renaming the designer tool breaks all of them.
    ''' </summary>
    Private Const MENU_QuickAccessToolbar As String = "btnQuickAccessToolbar"
    ''' <summary>
    ''' Height in pixels that the control is forced back to on every resize. It is also the vertical
    ''' offset of the popup and of the listened area.
    ''' </summary>
    Private Const MENU_HeigthFixed As Integer = 31
#End Region

#Region "Declaraciones"
    Private _popUp As DALNENIAPopup = Nothing
    ''' <summary>
    ''' True while the list is shown in the popup. Only ManejarSwitchDropDown changes it.
    ''' </summary>
    Private _bEsDroppedDown As Boolean = False
    Private _clickOutsideControl As ClickOutsideControl = Nothing
    ''' <summary>
    ''' Makes the positioning pass in EndUpdate run only on the first call.
    ''' </summary>
    Private _bEsHacked As Boolean = False
#End Region

#Region "Inicio"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador.
        InitializeComponent()

        'Establecemos el height fijo
        Me.Height = MENU_HeigthFixed

        'Inicializamos los controles del componente.
        InicializarPopUp()
        InicializarClickOutsideControl()
        InicializarControles()
        ' Handlers are attached only after _popUp and _clickOutsideControl exist, because
        ' AddHandler on a Nothing instance's event would fail. LlevarColores runs last and reads
        ' the tool created by InitializeComponent.
        InicializarEventosDeControles()

        LlevarColores()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Inicializa el Popup
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub InicializarPopUp()
        _popUp = New DALNENIAPopup
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Inicializa el control para que esté pendiente de que hagan click fuera del control
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub InicializarClickOutsideControl()
        _clickOutsideControl = New ClickOutsideControl(Me)
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Inicializa los controles contenidos en el componente.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub InicializarControles()
        InicializarBotonDropDown()
        InicializarComboBoxItems()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Inicializa los eventos de los controles
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub InicializarEventosDeControles()
        AddHandler Me.Resize, AddressOf _Resize

        AddHandler btnDropDown.OnButtonClicked, AddressOf _btnDropDownOnButtonClicked

        AddHandler _clickOutsideControl.OnMouseClickOutsideControl, AddressOf _clickOutsideControlOnMouseClickOutsideControl

        AddHandler lbComboBoxItems.OnItemClick, AddressOf lbComboBoxItemsOnItemClick
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Inicializa el botón dropdown
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub InicializarBotonDropDown()
        btnDropDown.ShowFocusedRectangle = False
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Inicializa el combobox
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub InicializarComboBoxItems()
        ' Defaults of 22-pixel rows and at most 15 visible rows; NroItemsMostrar later lowers the
        ' row count to match the number of items.
        lbComboBoxItems.ItemHeight = 22
        lbComboBoxItems.NroItemsMostrar = 15
        lbComboBoxItems.TabIsInputKey = True
        lbComboBoxItems.Enabled = True
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Lleva los colores de estilo al control
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub LlevarColores()
        Dim apps As ToolAppearances = Nothing

        Me.BackColor = Color.FromArgb(154, 179, 213)

        ' Colors are set on the shared properties of the tool, while ButtonImage writes the
        ' instance properties of the first toolbar. The two must stay consistent when either is
        ' changed.
        apps = utmQuickAccessToolbarButton.Tools(MENU_QuickAccessToolbar).SharedProps.AppearancesSmall
        btnDropDown.FillColor1 = Color.FromArgb(220, 230, 244)
        btnDropDown.FillColor2 = Color.FromArgb(214, 227, 244)
        btnDropDown.FillColorHoover1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        btnDropDown.FillColorHoover2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        apps.Appearance.BackColorAlpha = Alpha.Transparent
        apps.Appearance.BackColor = Color.FromArgb(220, 230, 244)
        apps.Appearance.BackColor2 = Color.FromArgb(214, 227, 244)
        apps.Appearance.BackGradientStyle = GradientStyle.Vertical
        apps.HotTrackAppearance.BackColorAlpha = Alpha.Transparent
        apps.HotTrackAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        apps.HotTrackAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        apps.HotTrackAppearance.BackGradientStyle = GradientStyle.Vertical
        apps.PressedAppearance.BackColorAlpha = Alpha.Transparent
        apps.PressedAppearance.BorderAlpha = Alpha.Opaque
        btnDropDown.FillColorMouseDown1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado1
        btnDropDown.FillColorMouseDown2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado2
        apps.PressedAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado1
        apps.PressedAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado2
        apps.PressedAppearance.BackGradientStyle = GradientStyle.Vertical
        btnDropDown.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
    End Sub
#End Region

#Region "Manejo del Control"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Obtiene o establece la imágen del botón
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property ButtonImage() As Image
        Get
            ' The image goes through the instance of the tool on Toolbars(0), unlike the text and
            ' tooltip, which use the shared tool properties.
            Return utmQuickAccessToolbarButton.Toolbars(0).Tools(MENU_QuickAccessToolbar).InstanceProps.AppearancesSmall.Appearance.Image
        End Get
        Set(ByVal value As Image)
            utmQuickAccessToolbarButton.Toolbars(0).Tools(MENU_QuickAccessToolbar).InstanceProps.AppearancesSmall.Appearance.Image = value
            ' Calling OnResize re-runs _Resize, which reads the tool's instance width to place the
            ' arrow and size the control. Invalidate then repaints.
            OnResize(New EventArgs)
            Invalidate()
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Obtiene o establece el texto del botón
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property ButtonText() As String
        Get
            Return utmQuickAccessToolbarButton.Tools(MENU_QuickAccessToolbar).SharedProps.Caption
        End Get
        Set(ByVal value As String)
            utmQuickAccessToolbarButton.Tools(MENU_QuickAccessToolbar).SharedProps.Caption = value
            OnResize(New EventArgs)
            Invalidate()
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Obtiene o establece el tool tip text del botón
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property ButtonToolTipText() As String
        Get
            Return utmQuickAccessToolbarButton.Tools(MENU_QuickAccessToolbar).SharedProps.ToolTipText
        End Get
        Set(ByVal value As String)
            utmQuickAccessToolbarButton.Tools(MENU_QuickAccessToolbar).SharedProps.ToolTipText = value
            OnResize(New EventArgs)
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Caps the visible rows at the item count. For example, 8 items with value 15 gives 8; 0 items
    ''' gives 1; 20 items gives 15; exactly 15 items falls to the Else branch and gives 15.
    ''' </summary>
    Private WriteOnly Property NroItemsMostrar() As Integer
        Set(ByVal value As Integer)
            Dim iNroItems As Integer = -1
            Dim iNewNroItems As Integer = -1
            iNroItems = lbComboBoxItems.ItemCount
            If iNroItems > 0 And iNroItems < value Then
                iNewNroItems = iNroItems
            ElseIf iNroItems = 0 Then
                iNewNroItems = 1
            Else
                iNewNroItems = value
            End If
            ' Assigns only when the result differs, so repeated adds with an unchanged count leave
            ' the list untouched.
            If lbComboBoxItems.NroItemsMostrar <> iNewNroItems Then
                lbComboBoxItems.NroItemsMostrar = iNewNroItems
            End If
        End Set
    End Property
#End Region

#Region "Manejo de Items"
    Public Sub BeginUpdate()
        lbComboBoxItems.BeginUpdate()
    End Sub
    Public Sub EndUpdate()
        Dim X As Integer = -1
        Dim Y As Integer = -1
        lbComboBoxItems.EndUpdate()

        ' After a batch, the row count is recomputed once with the cap of 15.
        Me.NroItemsMostrar = 15

        If Not _bEsHacked Then
            X = lbComboBoxItems.Left
            Y = lbComboBoxItems.Top

            ' On the first EndUpdate, the list is made visible and refreshed while moved left so
            ' that only 5 pixels remain inside the control. Its original Left and Top are then
            ' restored and it is hidden again, with EsHacking set around the pass.
            lbComboBoxItems.EsHacking = True
            lbComboBoxItems.Visible = True
            lbComboBoxItems.Left = -lbComboBoxItems.Width + 5
            lbComboBoxItems.Top = 0
            lbComboBoxItems.Refresh()
            lbComboBoxItems.Top = Y
            lbComboBoxItems.Left = X
            lbComboBoxItems.Visible = False
            lbComboBoxItems.EsHacking = False

            _bEsHacked = True
        End If
    End Sub
    Public Sub Clear()
        lbComboBoxItems.Clear()
    End Sub
    Public Function AgregarItem(item As SimpleItem) As Integer
        Dim iIndexItem As Integer = -1
        iIndexItem = lbComboBoxItems.AgregarItem(item)
        ' When EsActualizado is False, the row count is recomputed immediately. Otherwise it is
        ' left to EndUpdate, which always recomputes it.
        If lbComboBoxItems.EsActualizado = False Then
            Me.NroItemsMostrar = 15
        End If
        ' Returns the index reported by the list itself.
        Return iIndexItem
    End Function
    Public Function AgregarItem(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombre As String, ByVal iID As Integer, Optional ByVal tag As Object = Nothing) As Integer
        ' Convenience overload that wraps the values in a new SimpleItem and goes through the same
        ' row-count logic.
        Return AgregarItem(New SimpleItem(iIDIdiomaNombreItem, strNombre, iID, tag))
    End Function
    Public Function InsertarItem(ByVal iIndex As Integer, ByVal item As SimpleItem) As Integer
        Dim iIndexItem As Integer = -1
        iIndexItem = lbComboBoxItems.InsertarItem(iIndex, item)
        If lbComboBoxItems.EsActualizado = False Then
            Me.NroItemsMostrar = 15
        End If
        Return iIndexItem
    End Function
#End Region

#Region "Manejo de eventos del control"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Resize del control
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub _Resize(ByVal sender As Object, ByVal e As EventArgs)
        ' Setting Height inside Resize raises Resize again. The comparison stops that second pass
        ' from changing anything once the height is 31.
        If Me.Height <> MENU_HeigthFixed Then
            Me.Height = MENU_HeigthFixed
        End If

        btnDropDown.Top = 2
        btnDropDown.Height = 30
        ' Lays out from the tool width. With a tool width of 40 and an arrow width of 16, the
        ' arrow sits at x 41, the panel is 58 wide at (-1,-2), and the control becomes 57 wide.
        btnDropDown.Left = utmQuickAccessToolbarButton.Toolbars(0).Tools(MENU_QuickAccessToolbar).InstanceProps.Width + 1
        panToolBackground.Width = utmQuickAccessToolbarButton.Toolbars(0).Tools(MENU_QuickAccessToolbar).InstanceProps.Width + btnDropDown.Width + 2
        panToolBackground.Left = -1
        panToolBackground.Top = -2

        Me.Width = panToolBackground.Width - 1
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Se acciona cuando se acciona sobre el botón de la QuickAccessToolbar
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub utmQuickAccessToolbarButton_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmQuickAccessToolbarButton.ToolClick
        ' Both the toolbar tool and the arrow button toggle the list, so a second click closes
        ' what the first opened.
        ManejarSwitchDropDown(False)
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Se acciona cuando se acciona sobre el botón dropdown de la QuickAccessToolbar
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub _btnDropDownOnButtonClicked(ByVal sender As GTBoton)
        ManejarSwitchDropDown(False)
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Se acciona cuando se hace click fuera del control
    ''' </summary>
    ''' <param name="button">Botón del mouse presionado</param>
    ''' -----------------------------------------------------------------------------
    Private Sub _clickOutsideControlOnMouseClickOutsideControl(ByVal button As System.Windows.Forms.MouseButtons)
        ' Closes only an open list; a closed list ignores outside clicks.
        If _bEsDroppedDown Then
            ManejarSwitchDropDown(True)
        End If
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Se acciona cuando se hace click sobre un item en el comboBox y su tag tiene valor
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub lbComboBoxItemsOnItemClick(ByVal sender As GTListBox, ByVal item As SimpleItem)
        ' The list is closed before the event is raised, so handlers already see _bEsDroppedDown
        ' as False and the list back inside this control.
        If _bEsDroppedDown And item.ItemTag IsNot Nothing Then
            ManejarSwitchDropDown(True)
            RaiseEvent OnToolItemClick(item)
        End If
    End Sub
#End Region

#Region "Métodos"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Hace show o close del dropdown
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub ManejarSwitchDropDown(ByVal bForceNoEsDroppedDown As Boolean)
        Dim poPoint As Point = Nothing

        ' With True, it only closes and exits when already closed. With False, it toggles, so a
        ' closed list opens and an open one closes.
        If bForceNoEsDroppedDown Then
            If _bEsDroppedDown Then
                _bEsDroppedDown = False
            Else
                Exit Sub
            End If
        Else
            _bEsDroppedDown = Not _bEsDroppedDown
        End If

        If _bEsDroppedDown Then
            ' The list is widened to fit its longest text plus 20 pixels before the listened size
            ' is computed from that width.
            lbComboBoxItems.Width = lbComboBoxItems.MinimoAnchoParaFullTexto() + 20
            _clickOutsideControl.StartListen(New Size(lbComboBoxItems.Width, MENU_HeigthFixed + lbComboBoxItems.Height))
            ' Excludes the strip to the right of the button row where the wider list overhangs.
            ' For example, with a control width of 60 and a list width of 200, the excluded
            ' rectangle is (60, 0, 140, 31).
            _clickOutsideControl.ExcludeArea = New Rectangle(Me.Width, 0, lbComboBoxItems.Width - Me.Width, MENU_HeigthFixed)
        Else
            _clickOutsideControl.StopListen()
            _clickOutsideControl.ExcludeArea = Rectangle.Empty
        End If

        If _bEsDroppedDown Then
            ' The popup is placed directly below the control by adding the fixed height to the
            ' control's location in the parent's coordinates.
            poPoint = Me.Location
            poPoint.Y = poPoint.Y + MENU_HeigthFixed
            ' The list leaves this control's collection while the popup hosts it and is added back
            ' when it closes, so it always has exactly one parent.
            Me.Controls.Remove(lbComboBoxItems)
            _popUp.PopupShow(lbComboBoxItems, Me.Parent, poPoint)
            lbComboBoxItems.Visible = True
            lbComboBoxItems.Focus()
        Else
            ' Closing restores the hidden list inside this control, clears the selection so the
            ' next open starts unselected, and returns focus to the arrow.
            _popUp.PopupClose()
            Me.Controls.Add(lbComboBoxItems)
            lbComboBoxItems.Visible = False
            lbComboBoxItems.SelectedIndex = -1
            btnDropDown.Focus()
        End If
    End Sub
#End Region
End Class
