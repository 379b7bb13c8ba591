' Implements a drop-down check list. A header label shows the checked items, and clicking the
' label or the button opens or closes a list of check items. While open, that list is moved into a
' popup; when closed, it is put back into this control. Key handling takes two steps: the
' PreviewKeyDown handler classifies the key into _actualKeyAccion and marks it as input, then the
' KeyDown handler acts on that stored action and resets it. Item checks and data changes in the
' list rebuild the header through LlevarPresentacion, and checks are re-raised as OnItemCheck with
' this control as sender.
Imports DorraVik
Imports AlroVio
Imports RalvoNia

Public Class GTComboBoxCheck

    ''' <summary>
    ''' Raised after the header text has been rebuilt, so a handler already sees the updated label.
    ''' </summary>
    Public Event OnItemCheck(ByVal sender As GTComboBoxCheck, ByVal item As SimpleItemCheckList)

    '--- privates vars ---
    Private _popUp As DALNENIAPopup = Nothing
    ''' <summary>
    ''' True while the list is shown in the popup; it is changed only inside ManejarSwitchDropDown.
    ''' </summary>
    Private _bEsDroppedDown As Boolean = False
    ''' <summary>
    ''' Set as the last step of the constructor; the key and click handlers do nothing until then,
    ''' so events raised during setup cannot open the list.
    ''' </summary>
    Private _bEsInitializado As Boolean = False
    Private _bTieneFocus As Boolean = False
    ''' <summary>
    ''' Re-entry guard: LlevarDimenciones sets Height, which raises Resize, which calls
    ''' LlevarDimenciones again; while the flag is set that nested call returns at once.
    ''' </summary>
    Private _bLlevarDimenciones As Boolean = False
    ''' <summary>
    ''' Fixed header text, shown only when MostrarTextoDinamicamente is False.
    ''' </summary>
    Private _strTexto As String = String.Empty
    ''' <summary>
    ''' Set after EndUpdate has run its one-time pass over the list, so later EndUpdate calls skip
    ''' that pass.
    ''' </summary>
    Private _bEsHacked As Boolean = False 'indicador que con hack el control ca ser todo el control su width y falcar en su posicion optima
    ''' <summary>
    ''' Action stored by PreviewKeyDown for the KeyDown that follows; the KeyDown handler puts it
    ''' back to keyQueNoAccion every time.
    ''' </summary>
    Private _actualKeyAccion As enKeyAccion = 0
    Private _clickOutsideControl As ClickOutsideControl = Nothing
    ''' <summary>
    ''' Header text used when dynamic text is on and nothing is checked.
    ''' </summary>
    Private _strNingunItemSeleccionadoText As String = "(Ningun item seleccionado)"

    '--- default consts valors ---
    Private _iHeightFixed As Integer = 22
    Private _iItemHeight As Integer = 17
    ''' <summary>
    ''' Requested number of visible rows; the list may be given fewer when it holds fewer items (see
    ''' NroItemsMostrar).
    ''' </summary>
    Private _iNroItemsMostrar As Integer = 8
    Private _bEsEnabled As Boolean = True
    ''' <summary>
    ''' When True the header is built from the checked items; when False it shows _strTexto.
    ''' </summary>
    Private _bMostrarTextoDinamicamente As Boolean = True

    '--- public properties variables ---
    Private _objTag2 As Object = Nothing

    ''' <summary>
    ''' The order matters: the popup and the click-outside component must exist before
    ''' InicializarEventosDeControles subscribes to them, and _bEsInitializado is set last so no
    ''' handler acts during construction.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' ResizeRedraw makes every resize repaint the whole rounded border, which depends on the
        ' client width.
        SetStyle(ControlStyles.ResizeRedraw, True)
        DoubleBuffered = True 'reduce flickering

        _popUp = New DALNENIAPopup

        InicializarClickOutsideControl()
        InicializarControles()
        InicializarEventosDeControles()

        LlevarDimenciones()
        LlevarEnabled()

        _bEsInitializado = True

    End Sub

    '--- Initializar ClickOutside component ---
    Private Sub InicializarClickOutsideControl()
        _clickOutsideControl = New ClickOutsideControl(Me)
    End Sub

    '--- Initializar Controles
    Private Sub InicializarControles()

        InicializarHighlightLabel()
        InicializarBotonDropDown()

        InicializarComboBoxItems()
    End Sub

    '--- InicializarEventosDeControles ---
    Private Sub InicializarEventosDeControles()

        ' Focus and key events of the container, the label and the button all go to the same
        ' handlers, so the three behave as one focus unit whichever part has focus.
        AddHandler Me.Resize, AddressOf Me._ControlResize
        AddHandler Me.GotFocus, AddressOf Me._ControlGotFocus
        AddHandler Me.LostFocus, AddressOf Me._ControlLostFocus
        AddHandler Me.PreviewKeyDown, AddressOf Me._ControlPreviewKeyDown
        AddHandler Me.KeyDown, AddressOf Me._ControlKeyDown

        AddHandler lblItemSelecionada.GotFocus, AddressOf Me._ControlGotFocus
        AddHandler lblItemSelecionada.LostFocus, AddressOf Me._ControlLostFocus
        AddHandler lblItemSelecionada.PreviewKeyDown, AddressOf Me._ControlPreviewKeyDown
        AddHandler lblItemSelecionada.KeyDown, AddressOf Me._ControlKeyDown
        AddHandler lblItemSelecionada.OnItemClick, AddressOf Me._lblItemSelecionadaOnItemClick

        AddHandler btnDropDown.KeyDown, AddressOf Me._ControlKeyDown
        AddHandler btnDropDown.PreviewKeyDown, AddressOf Me._ControlPreviewKeyDown
        AddHandler btnDropDown.GotFocus, AddressOf Me._ControlGotFocus
        AddHandler btnDropDown.LostFocus, AddressOf Me._ControlLostFocus
        AddHandler btnDropDown.ButtonMouseDown, AddressOf Me._btnDropDownButtonMouseDown


        ' The list gets its own key handler because while open it sits in the popup, outside this
        ' control's Controls collection.
        AddHandler clbComboBoxItems.KeyDown, AddressOf Me._clbComboBoxItemsKeyDown
        AddHandler clbComboBoxItems.OnItemCheck, AddressOf Me._lbComboBoxItemsOnItemCheck
        AddHandler clbComboBoxItems.OnItemDataChanged, AddressOf Me._lbComboBoxItemsOnItemDataChanged

        AddHandler _clickOutsideControl.OnMouseClickOutsideControl, AddressOf Me._clickOutsideControlOnMouseClickOutsideControl

    End Sub

    '--- InitializarHighlightLabel ---
    Private Sub InicializarHighlightLabel()
        ' The label draws no focus border of its own; the focus frame is painted by OnPaint of the
        ' container.
        lblItemSelecionada.TieneBordeFocus = False
        lblItemSelecionada.TieneBordeNoFocus = False
        lblItemSelecionada.PuedeTienerFocus = False
        lblItemSelecionada.RadiusFondo = 3
        ' Toggled later by the focus handlers.
        lblItemSelecionada.EsActivado = False
        lblItemSelecionada.TieneHoover = True
        lblItemSelecionada.ContenidoMargenIzquerdo = -2
        lblItemSelecionada.Text = String.Empty
    End Sub

    '--- InicializarBotonDropDown ---
    Private Sub InicializarBotonDropDown()
        btnDropDown.ShowFocusedRectangle = False
    End Sub

    '--- InicializarComboBoxItems ---
    Private Sub InicializarComboBoxItems()
        ' The list starts with the default row height and row count; the ItemHeight and
        ' NroItemsMostrar setters keep it in step afterwards.
        clbComboBoxItems.ItemHeight = _iItemHeight
        clbComboBoxItems.NroItemsMostrar = _iNroItemsMostrar
        clbComboBoxItems.TabIsInputKey = True
    End Sub

#Region "--- Overrides and event handlers of container user control ---"

    '--- Controller control background ---
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Forces a transparent background on every paint, so the area outside the rounded corners
        ' shows the parent.
        If BackColor <> Color.Transparent Then BackColor = Color.Transparent
        MyBase.OnPaintBackground(e)
    End Sub

    '--- Controller control borders ---
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Three looks are chosen in order, and disabled wins over focus, so a disabled control
        ' never shows the focus frame. Rectangles use Width - 1 and _iHeightFixed - 1 so the
        ' 1-pixel border stays inside the area; a height of 22 gives a rectangle 21 high.
        Dim graphPath As RoundedCornersDrawing = Nothing

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        graphPath = New RoundedCornersDrawing

        If Not _bEsEnabled Then
            graphPath.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, _iHeightFixed - 1), ColorYFuenteSchemaAntes.ColorFondoPanel, ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
        ElseIf _bTieneFocus Then
            ' The focused look is drawn in three layers: the base border, then an inner rectangle
            ' inset by one pixel with an alpha-75 focus border, then the outer border redrawn on
            ' top with alpha 200.
            graphPath.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, _iHeightFixed - 1), Color.Transparent, ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)

            'Focus interior
            graphPath.DrawRectangle(e.Graphics, New Rectangle(1, 1, Me.ClientRectangle.Width - 3, _iHeightFixed - 3), ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, Color.FromArgb(75, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1, 2)

            'Focus externo
            graphPath.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, _iHeightFixed - 1), Color.Transparent, Color.FromArgb(200, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1, 3)
        Else
            graphPath.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, _iHeightFixed - 1), ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
        End If

    End Sub

    '--- Event handlers of container user control ---
    Private Sub _ControlResize(ByVal sender As Object, ByVal e As EventArgs)
        LlevarDimenciones()
    End Sub

    ''' <summary>
    ''' Any part gaining focus hands it to the label, so later keys arrive through the label's
    ''' handlers. The Focused check skips the call when the label already has focus, which is the
    ''' case when the label itself raised this event.
    ''' </summary>
    Private Sub _ControlGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        lblItemSelecionada.EsActivado = True
        If Not lblItemSelecionada.Focused Then lblItemSelecionada.Focus()
        _bTieneFocus = True
        Invalidate()
    End Sub

    ''' <summary>
    ''' Losing focus from any part clears the flag; when focus moves between parts, the GotFocus
    ''' that follows sets it again.
    ''' </summary>
    Private Sub _ControlLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        lblItemSelecionada.EsActivado = False
        _bTieneFocus = False
        Invalidate()
    End Sub

    ''' <summary>
    ''' Acts on the action stored by PreviewKeyDown, not on e. Both open-list actions first force
    ''' the list closed, which does nothing if it is already closed. One then moves focus to the
    ''' next control, the other to the previous one.
    ''' </summary>
    Private Sub _ControlKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim iIndex As Integer = -1

        If _bEsInitializado Then
            Select Case _actualKeyAccion
                Case enKeyAccion.keyAbrirListaItem
                    '--- F4 perssed ---
                    ManejarSwitchDropDown(True)

                    'send focus to next control or previous control
                    ParentForm.SelectNextControl(Me, True, True, True, True)
                Case enKeyAccion.keyAbrirListaItemFocusListaItem
                    '--- F4 perssed ---
                    ManejarSwitchDropDown(True)

                    'send focus to previous control
                    AyudaControles.FocusControlePrevia(Me)
                Case enKeyAccion.keyPrevioItem, enKeyAccion.keyPrevioItemCtrl, enKeyAccion.keySiguienteItem, enKeyAccion.keySiguienteItemCtrl, enKeyAccion.keyNumericUpKey, enKeyAccion.keyNumericUpKeyCtrl, enKeyAccion.keyNumericUpKeyShift, enKeyAccion.keyFirst, enKeyAccion.keyLast
                    ' Navigation keys open a closed list and do nothing while it is open.
                    If Not _bEsDroppedDown Then ManejarSwitchDropDown(False)
                Case Else
                    ' Other keys raised by the label or button are forwarded as this control's own
                    ' KeyDown. That call comes back into this handler with sender Me and is not
                    ' forwarded again. The action is cleared first so the nested call finds no
                    ' stale value.
                    If sender IsNot Me Then
                        _actualKeyAccion = enKeyAccion.keyQueNoAccion
                        MyBase.OnKeyDown(e)
                    End If
            End Select
        End If

        ' Cleared on every path, so a KeyDown that arrives without a PreviewKeyDown before it
        ' finds no stale action.
        _actualKeyAccion = enKeyAccion.keyQueNoAccion
    End Sub

    ''' <summary>
    ''' Setting IsInputKey for these actions keeps WinForms from treating arrows and similar keys as
    ''' dialog navigation, so they reach KeyDown. keySiguienteControl is marked here but falls into
    ''' Case Else in KeyDown and is forwarded.
    ''' </summary>
    Private Sub _ControlPreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        '--- this event occur before the others event
        '--- take care with focus if this constrol or the child control recibe focus and This control has datasource and ReadOnly true
        _actualKeyAccion = AyudaEventos.ObtenerKeyAccionParaPreviewKeyDown(e)

        Select Case _actualKeyAccion
            Case enKeyAccion.keyAbrirListaItem, enKeyAccion.keyAbrirListaItemFocusListaItem, enKeyAccion.keyPrevioItem, enKeyAccion.keyPrevioItemCtrl, enKeyAccion.keySiguienteItem, enKeyAccion.keySiguienteItemCtrl, enKeyAccion.keyNumericUpKey, enKeyAccion.keyNumericUpKeyCtrl, enKeyAccion.keyNumericUpKeyShift, enKeyAccion.keyFirst, enKeyAccion.keyLast, enKeyAccion.keySiguienteControl
                e.IsInputKey = True
        End Select

    End Sub
#End Region

#Region "--- Control events handlers---"
    ''' <summary>
    ''' Clicking the header toggles the list, once construction is finished.
    ''' </summary>
    Private Sub _lblItemSelecionadaOnItemClick(ByVal sender As GTHighlightLabel)
        If _bEsInitializado Then ManejarSwitchDropDown(False)
    End Sub

    ''' <summary>
    ''' The button toggles the list only after construction and while enabled.
    ''' </summary>
    Private Sub _btnDropDownButtonMouseDown(ByVal sender As GTBoton)
        If _bEsInitializado And _bEsEnabled Then ManejarSwitchDropDown(False)
    End Sub

    ''' <summary>
    ''' Handles keys pressed in the open list. Open-list keys are stored and forwarded through this
    ''' control's KeyDown. For example, keyAbrirListaItem sets _actualKeyAccion, then OnKeyDown
    ''' raises KeyDown, and _ControlKeyDown closes the list and selects the next control. The
    ''' numeric-down, first, last and next-control keys close the list directly.
    ''' </summary>
    Private Sub _clbComboBoxItemsKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim accion As enKeyAccion = AyudaEventos.ObtenerKeyAccionParaKeyDown(e)

        Select Case accion
            Case enKeyAccion.keyAbrirListaItem, enKeyAccion.keyAbrirListaItemFocusListaItem
                _actualKeyAccion = accion
                MyBase.OnKeyDown(e)
            Case enKeyAccion.keyNumericDownKey, enKeyAccion.keyNumericDownKeyCtrl, enKeyAccion.keyNumericDownKeyShift, enKeyAccion.keyFirst, enKeyAccion.keyLast, enKeyAccion.keySiguienteControl
                If _bEsDroppedDown Then
                    ManejarSwitchDropDown(True)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The header is rebuilt before the event is raised, so subscribers see the new text.
    ''' </summary>
    Private Sub _lbComboBoxItemsOnItemCheck(ByVal sender As GTListBoxCheck, ByVal item As SimpleItemCheckList)
        LlevarPresentacion()
        RaiseEvent OnItemCheck(Me, item)
    End Sub

    ''' <summary>
    ''' While the list's ItemTodosLlevar is True, item data changes do not rebuild the header.
    ''' </summary>
    Private Sub _lbComboBoxItemsOnItemDataChanged(ByVal sender As GTListBoxCheck, ByVal item As SimpleItemCheckList)
        If Not clbComboBoxItems.ItemTodosLlevar Then LlevarPresentacion()
    End Sub

    ''' <summary>
    ''' The mouse button is ignored; a click outside closes the list only if it is open.
    ''' </summary>
    Private Sub _clickOutsideControlOnMouseClickOutsideControl(ByVal button As System.Windows.Forms.MouseButtons)
        If _bEsDroppedDown Then ManejarSwitchDropDown(True)
    End Sub

#End Region

#Region "--- propiedades de diseñador ---"

    '---------------------- HeightFixed ---------------------- 
    'propiedades del combo
    '---------------------- HeightFixed ---------------------- 
    Public Property HeightFixed() As Integer
        Get
            Return _iHeightFixed
        End Get
        Set(ByVal Value As Integer)
            ' Values below the font size in points are ignored silently; with a 9 pt font, a
            ' height of 8 leaves the old value. Refresh repaints the border at once.
            If Value >= Me.Font.SizeInPoints Then
                _iHeightFixed = Value
                LlevarDimenciones()
                Me.Refresh()
            End If
        End Set
    End Property

    ' Enabled al cambiar
    Public Overloads Property Enabled() As Boolean
        Get
            ' Assigning to the property name sets the getter's result, the same as Return.
            Enabled = _bEsEnabled
        End Get
        Set(ByVal Value As Boolean)
            ' LlevarEnabled runs even when the value is unchanged.
            _bEsEnabled = Value
            LlevarEnabled()
        End Set
    End Property

    Public Property EsDroppedDown() As Boolean
        Get
            Return _bEsDroppedDown
        End Get
        Set(ByVal value As Boolean)
            ' After this guard the new value always differs from the current one, so a single
            ' toggle reaches it.
            If _bEsDroppedDown = value Then Return
            ManejarSwitchDropDown(False)
        End Set
    End Property


    '---------------------- ItemHeight ---------------------- 
    'propiedades del listbox
    '---------------------- ItemHeight ---------------------- 
    Public Property ItemHeight() As Integer
        Get
            Return _iItemHeight
        End Get
        Set(ByVal value As Integer)
            If _iItemHeight = value Then Return

            ' Only forwarded to the list; no layout is redone here.
            _iItemHeight = value
            clbComboBoxItems.ItemHeight = _iItemHeight
        End Set
    End Property

    '---------------------- NroItemsMostrar ---------------------- 
    'propiedades del listbox
    '---------------------- NroItemsMostrar ---------------------- 
    Public Property NroItemsMostrar() As Integer
        Get
            Return _iNroItemsMostrar
        End Get
        Set(ByVal value As Integer)
            ' The list gets the requested count capped by the visible items, with a minimum of
            ' one. With 8 requested: 3 items give 3, 0 items give 1, and 12 items give 8.
            ' _iNroItemsMostrar keeps the request, so adding items later can grow the list back up
            ' to it.
            Dim iValor As Integer = -1
            Dim iVisibles As Integer = -1

            _iNroItemsMostrar = value


            iVisibles = clbComboBoxItems.ItemCount(True)

            If iVisibles > 0 And iVisibles < _iNroItemsMostrar Then
                iValor = iVisibles
            ElseIf iVisibles = 0 Then
                iValor = 1
            Else
                iValor = _iNroItemsMostrar
            End If

            If clbComboBoxItems.NroItemsMostrar <> iValor Then _
                clbComboBoxItems.NroItemsMostrar = iValor

        End Set
    End Property

    Public ReadOnly Property CheckedItems() As List(Of SimpleItemCheckList)
        Get
            Return clbComboBoxItems.CheckedItems
        End Get
    End Property

    Public ReadOnly Property UncheckedItems() As List(Of SimpleItemCheckList)
        Get
            Return clbComboBoxItems.UncheckedItems
        End Get
    End Property

    ''' <summary>
    ''' Builds a new list on every read, holding the ItemID of each checked item in the order of
    ''' CheckedItems; it is empty when nothing is checked.
    ''' </summary>
    Public ReadOnly Property CheckedItemsComoIdList() As List(Of Integer)
        Get
            Dim aIDsList As List(Of Integer) = Nothing

            aIDsList = New List(Of Integer)
            For Each item As SimpleItemCheckList In clbComboBoxItems.CheckedItems
                aIDsList.Add(item.ItemID)
            Next
            Return aIDsList
        End Get
    End Property

    ''' <summary>
    ''' As the default property, it can be read as combo(True) as well as combo.ItemCount(True).
    ''' </summary>
    Default Public ReadOnly Property ItemCount(ByVal bIncluirTodo As Boolean) As Integer
        Get
            Return clbComboBoxItems.ItemCount(bIncluirTodo)
        End Get
    End Property

    Public ReadOnly Property ListItems() As List(Of SimpleItemCheckList)
        Get
            Return clbComboBoxItems.ListItems
        End Get
    End Property

    Public Property ItemTodosTexto() As String
        Get
            Return clbComboBoxItems.ItemTodosTexto
        End Get
        Set(ByVal value As String)
            If clbComboBoxItems.ItemTodosTexto = value Then Return
            clbComboBoxItems.ItemTodosTexto = value
        End Set
    End Property

    '---------------------- ItemTodosMostrar ---------------------- 
    'propiedades del listbox
    '---------------------- ItemTodosMostrar ---------------------- 
    Public Property ItemTodosMostrar() As Boolean
        Get
            Return clbComboBoxItems.ItemTodosMostrar
        End Get
        Set(ByVal value As Boolean)
            If clbComboBoxItems.ItemTodosMostrar = value Then Return
            clbComboBoxItems.ItemTodosMostrar = value
        End Set
    End Property

    Public Property NingunItemSeleccionadoText() As String
        Get
            Return _strNingunItemSeleccionadoText
        End Get
        Set(ByVal value As String)
            If _strNingunItemSeleccionadoText = value Then Return

            _strNingunItemSeleccionadoText = value
            LlevarPresentacion()
        End Set
    End Property

    Public ReadOnly Property ItemTodosMostrarSelecionada() As Boolean
        Get
            Return clbComboBoxItems.ItemTodosMostrarSelecionada
        End Get
    End Property

    ''' <summary>
    ''' Overloads hides the base Text. The value is always stored, but it reaches the label only
    ''' while dynamic text is off.
    ''' </summary>
    Public Overloads Property Text() As String
        Get
            Return _strTexto
        End Get
        Set(ByVal Value As String)
            _strTexto = Value

            If Not _bMostrarTextoDinamicamente Then lblItemSelecionada.Text = _strTexto
        End Set
    End Property

    Public Property MostrarTextoDinamicamente() As Boolean
        Get
            Return _bMostrarTextoDinamicamente
        End Get
        Set(ByVal value As Boolean)
            If _bMostrarTextoDinamicamente = value Then Return
            _bMostrarTextoDinamicamente = value

            ' Turning dynamic text on rebuilds the header from the checks; turning it off shows
            ' the stored text.
            If _bMostrarTextoDinamicamente Then
                Call LlevarPresentacion()
            Else
                lblItemSelecionada.Text = _strTexto
            End If
        End Set
    End Property


    Public Property Tag2() As Object
        Get
            Return _objTag2
        End Get
        Set(ByVal value As Object)
            _objTag2 = value
        End Set
    End Property

#End Region
    Public Sub OrdenAlfabetico()
        clbComboBoxItems.OrdenAlfabetico()
    End Sub

    ''' <summary>
    ''' Pairs with EndUpdate, which recomputes the visible rows and rebuilds the header once for the
    ''' whole batch.
    ''' </summary>
    Public Sub BeginUpdate()
        clbComboBoxItems.BeginUpdate()
    End Sub

    ''' <summary>
    ''' The list's update ends first, so the row count and header below are computed from the final
    ''' items.
    ''' </summary>
    Public Sub EndUpdate()
        Dim iX As Integer = -1
        Dim iY As Integer = -1

        clbComboBoxItems.EndUpdate()

        NroItemsMostrar = _iNroItemsMostrar
        LlevarPresentacion()

        ' Runs on the first call only. With EsHacking set, the list is shown inside this control
        ' and moved so five pixels sit at the left edge, then refreshed. It is then placed at the
        ' right edge and stepped down by _iHeightFixed, repainting each time. With height 136 and
        ' fixed height 22 it starts at Top -114 and takes six steps to 18. Afterwards position,
        ' visibility and EsHacking are restored.
        If Not _bEsHacked Then
            iX = clbComboBoxItems.Left
            iY = clbComboBoxItems.Top

            clbComboBoxItems.EsHacking = True
            clbComboBoxItems.Visible = True
            clbComboBoxItems.Left = -clbComboBoxItems.Width + 5
            clbComboBoxItems.Top = 0
            clbComboBoxItems.Refresh()

            clbComboBoxItems.Left = Me.Width - 5
            clbComboBoxItems.Top = -clbComboBoxItems.Height + _iHeightFixed
            Me.Refresh()

            While clbComboBoxItems.Top < 0
                clbComboBoxItems.Top += _iHeightFixed
                Me.Refresh()
            End While

            clbComboBoxItems.Top = iY
            clbComboBoxItems.Left = iX

            clbComboBoxItems.Visible = False
            clbComboBoxItems.EsHacking = False
            _bEsHacked = True

        End If

    End Sub


    '--- Clear ---
    '--- Clear all items This not is in update basic state ---
    '--- comportature de cada item check y uncheck ---
    Public Sub Clear()
        clbComboBoxItems.Clear()

    End Sub

    '--- EliminarItem ---
    '--- Eliminar el item determinado ---    
    Public Function EliminarItem(ByVal item As SimpleItemCheckList) As Integer
        clbComboBoxItems.EliminarItem(item)

    End Function

    '--- EliminarItem ---
    '--- Eliminar el item en la posicion iIndex  ---    
    Public Function EliminarItem(ByVal iIndex As Integer) As Integer
        clbComboBoxItems.EliminarItem(iIndex)

    End Function
    '--- AgregarItem ---
    '--- Agregar item comprobe si esta en update state ---    
    Public Function AgregarItem(ByVal item As SimpleItemCheckList) As Integer
        Dim iNroItems As Integer = -1

        ' Returns whatever the list's AgregarItem returns. The visible row count is recomputed
        ' only while the list's EsActualizado is False; otherwise EndUpdate does it.
        iNroItems = clbComboBoxItems.AgregarItem(item)

        If Not clbComboBoxItems.EsActualizado Then NroItemsMostrar = _iNroItemsMostrar

        Return iNroItems
    End Function

    Public Sub LimpiarFocusItem()
        clbComboBoxItems.SelectedIndex = -1
    End Sub

    '---  ---- *Overload ----
    '--- LlevarItems
    '--- llevar item a listbox ---
    Public Function AgregarItem(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombre As String, ByVal iID As Integer, ByVal bChecked As Boolean, Optional ByVal tag As Object = Nothing) As Integer
        ' Wraps the values into a new item and goes through the single-item overload, so the
        ' row-count update applies here too.
        Return AgregarItem(New SimpleItemCheckList(iIDIdiomaNombreItem, strNombre, iID, bChecked, tag))
    End Function


    ''' <summary>
    ''' With the list's all-items entry selected, only its text is shown. Otherwise the checked
    ''' names are joined with ", ", each wrapped in brackets unless it already starts with "[".
    ''' Checked "Red" and "[Blue]" give "[Red], [Blue]"; no checks give
    ''' _strNingunItemSeleccionadoText. When dynamic text is off, nothing happens.
    ''' </summary>
    Private Sub LlevarPresentacion()
        Dim strTextoItem As String = String.Empty
        Dim bfText As System.Text.StringBuilder = Nothing
        Dim item As SimpleItemCheckList = Nothing

        If _bMostrarTextoDinamicamente Then
            bfText = New System.Text.StringBuilder

            If clbComboBoxItems.ItemTodosMostrarSelecionada Then
                If clbComboBoxItems.ItemTodosTexto.StartsWith("[") Then
                    bfText.Append(clbComboBoxItems.ItemTodosTexto)
                Else
                    bfText.Append("[" & clbComboBoxItems.ItemTodosTexto & "]")
                End If
            Else

                For Each item In clbComboBoxItems.CheckedItems
                    If item.NombreItem.StartsWith("[") Then
                        strTextoItem = item.NombreItem
                    Else
                        strTextoItem = "[" & item.NombreItem & "]"
                    End If

                    If bfText.Length = 0 Then
                        bfText.Append(strTextoItem)
                    Else
                        bfText.Append(", " & strTextoItem)
                    End If

                Next
            End If

            If bfText.Length > 0 Then
                lblItemSelecionada.Text = bfText.ToString
            Else
                lblItemSelecionada.Text = _strNingunItemSeleccionadoText

            End If

            lblItemSelecionada.Refresh()
        End If
    End Sub

    '--- ManejarSwitchDropDown ---
    '--- Determinar si la lista de sus items es visible o no y la visibilidad del boton dropdown ---
    'bForceNoEsDroppedDown si es true No manejar switch del valor _bEsDroppedDown y hacer listavisible to false
    Private Sub ManejarSwitchDropDown(ByVal bForceNoEsDroppedDown As Boolean)
        Dim ptUbicacion As New Point()

        If bForceNoEsDroppedDown Then
            'esta pide a forzar el combo no dropdown no importa is dropdown or not
            'por lo que para evuitar los calculos de abajo
            If Not _bEsDroppedDown Then Return
            _bEsDroppedDown = False
        Else
            '--- UnDef _bEsDroppedDown
            _bEsDroppedDown = Not _bEsDroppedDown
        End If

        If _bEsDroppedDown Then
            ' The size passed covers the header plus the list height, the whole area the open
            ' control occupies.
            _clickOutsideControl.StartListen(New Size(Me.Width, _iHeightFixed + clbComboBoxItems.Height))
        Else
            _clickOutsideControl.StopListen()
        End If

        If _bEsDroppedDown Then
            'Set real location to new popup
            ptUbicacion = Me.Location
            ' Location is in the parent's coordinates and the parent is handed to the popup, so
            ' the list appears right below the header.
            ptUbicacion.Y += _iHeightFixed

            ' The list is taken out of this control's Controls before the popup gets it. Closing
            ' adds it back, so it always has exactly one owner at a time. It keeps this control's
            ' font, not the popup's, so its names fit its rows.
            clbComboBoxItems.Font = Me.Font
            Me.Controls.Remove(clbComboBoxItems)
            _popUp.PopupShow(clbComboBoxItems, Me.Parent, ptUbicacion)

            ' Focus goes to the list so keys reach _clbComboBoxItemsKeyDown while it is open.
            clbComboBoxItems.Visible = True
            clbComboBoxItems.Focus()

        Else
            ' Closing returns the list to this control, hides it and focuses the label, so keys go
            ' back to the header handlers.
            _popUp.PopupClose()

            Me.Controls.Add(clbComboBoxItems)
            clbComboBoxItems.Visible = False
            lblItemSelecionada.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Lays out the parts from _iHeightFixed and Width. For a height of 22 and width of 150, the
    ''' button is 18, made odd as 17, at left 131. The label is 19 high and 130 wide at left 1. The
    ''' list sits at top 22, the full 150 wide.
    ''' </summary>
    Private Sub LlevarDimenciones()
        If _bLlevarDimenciones Then Return
        _bLlevarDimenciones = True

        '--- llevamos la altura del combo
        Height = _iHeightFixed

        ' --- btnDropDown
        btnDropDown.Top = 2
        btnDropDown.Height = _iHeightFixed - 4
        btnDropDown.Width = _iHeightFixed - 4

        If btnDropDown.Width Mod 2 = 0 Then btnDropDown.Width -= 1

        btnDropDown.Left = Me.Width - (btnDropDown.Width + 2)

        '--- lblItemSelecionada
        lblItemSelecionada.Top = 1
        lblItemSelecionada.Height = _iHeightFixed - 3
        '--- aqui aliniemo a la altura prestablecida
        lblItemSelecionada.Width = Me.Width - (btnDropDown.Width + 3)

        lblItemSelecionada.Left = 1

        '--- clbComboBoxItems
        clbComboBoxItems.Top = _iHeightFixed
        clbComboBoxItems.Left = 0
        clbComboBoxItems.Width = Me.Width
        ' Visibility follows the open state, so a resize while closed keeps the list hidden.
        clbComboBoxItems.Visible = _bEsDroppedDown

        _bLlevarDimenciones = False
    End Sub


    ''' <summary>
    ''' Disabling also drops the tab stop, and Invalidate makes OnPaint draw the disabled look; the
    ''' button is not touched here.
    ''' </summary>
    Private Sub LlevarEnabled()
        lblItemSelecionada.Enabled = _bEsEnabled
        clbComboBoxItems.Enabled = _bEsEnabled
        TabStop = _bEsEnabled
        Invalidate()
    End Sub

End Class
