' A combo box control whose editable text box both selects from a full item list and filters it as
' the user types. Each text change restarts a delay timer; its tick copies every item whose name
' contains the typed text, ignoring case, into a second list and opens that list below the text
' box, while the drop-down button and keys toggle the full list instead. Two flags record which
' list is open, and LlevarDimenciones turns them into the control's height, child layout, list
' visibility and focus. _bEsActualizado stops text writes and list selection changes from feeding
' back into each other. Keys are classified in PreviewKeyDown into _actualKeyAccion and acted on
' in KeyDown, and a ClickOutsideControlOLD listener, started and stopped with the open flags,
' closes an open list on clicks elsewhere.
Imports DorraVik
Imports RalvoNia
Imports AlroVio

Public Class GTComboBoxEscribir
    Inherits UserControl

    Public Event OnTextChanged(ByVal sender As GTComboBoxEscribir)

    ''' <summary>
    ''' Set only as the last step of the constructor; _ControlKeyDown and the drop-down button
    ''' ignore input until then.
    ''' </summary>
    Private _bEsInitializado As Boolean = False
    ''' <summary>
    ''' Re-entry guard held while text and list selection are synced, so the TextChanged and
    ''' selection handlers raised by that sync return early instead of writing back.
    ''' </summary>
    Private _bEsActualizado As Boolean = False

    ''' <summary>
    ''' Height in pixels of the closed control; an open list adds its own height below this strip,
    ''' and the button and text box are sized from it.
    ''' </summary>
    Private _iHeightFixed As Integer = 22

    ''' <summary>
    ''' True while the full list is shown below the strip; toggled by ManejarSwitchDropDown(False).
    ''' </summary>
    Private _bEsDroppedDown As Boolean = False
    ''' <summary>
    ''' True while the filtered list is shown; set only by the delay-timer tick and cleared by
    ''' ManejarSwitchDropDown.
    ''' </summary>
    Private _bEsDroppedDownEscribir As Boolean = False
    ''' <summary>
    ''' Pushed into both lists at start-up and again by the ItemHeight setter.
    ''' </summary>
    Private _iItemHeight As Integer = 17
    ''' <summary>
    ''' Upper bound on visible rows; the lists get fewer rows when they hold fewer items (see the
    ''' NroItemsMostrar setter and the timer tick).
    ''' </summary>
    Private _iNroItemsMostrar As Integer = 8

    Private _bEsEnabled As Boolean = True
    Private _bTieneFocus As Boolean = False

    ''' <summary>
    ''' Guard for LlevarDimenciones: setting Height there raises Resize, whose handler calls
    ''' LlevarDimenciones again, and this flag makes that nested call do nothing.
    ''' </summary>
    Private _bLlevarDimenciones As Boolean = False
    ''' <summary>
    ''' Makes the off-screen paint pass in EndUpdate run only on the first EndUpdate.
    ''' </summary>
    Private _bEsHacked As Boolean = False

    ''' <summary>
    ''' Key action recorded by a PreviewKeyDown handler, or preset before re-raising KeyDown, and
    ''' read by _ControlKeyDown, which resets it to Nothing when done.
    ''' </summary>
    Private _actualKeyAccion As enKeyAccion = Nothing

    ''' <summary>
    ''' Raises OnMouseClickOutsideControl for clicks outside this control; listening is started when
    ''' a list opens and stopped when none is open.
    ''' </summary>
    Private _clickOutsideControl As ClickOutsideControlOLD = Nothing

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        SetStyle(ControlStyles.ResizeRedraw, True)
        DoubleBuffered = True

        ' Must run before InicializarEventosDeControles, which subscribes to this object's event;
        ' AddHandler on a Nothing reference would throw.
        InicializarClickOutsideControl()

        InicializarControles()
        InicializarEventosDeControles()

        ' Lays out the closed state without moving focus; the Resize raised by the height change
        ' is absorbed by the _bLlevarDimenciones guard.
        LlevarDimenciones(False)
        LlevarEnabled()

        _bEsInitializado = True
    End Sub
    Private Sub InicializarClickOutsideControl()
        _clickOutsideControl = New ClickOutsideControlOLD(Me)
    End Sub

    Private Sub InicializarControles()
        InicializarHighlightLabel()
        InicializarBotonDropDown()
        InicializarComboBoxItems()
        InicializarComboBoxItemsEscribir()
    End Sub

    ''' <summary>
    ''' Focus events of the control, the text box and the button all reach
    ''' _ControlGotFocus/_ControlLostFocus, so the focused border is drawn whichever child has
    ''' focus; both lists share _ComboBoxKeyDown and _ComboBoxOnItemClick.
    ''' </summary>
    Private Sub InicializarEventosDeControles()
        AddHandler Me.Resize, AddressOf _ControlResize
        AddHandler Me.GotFocus, AddressOf _ControlGotFocus
        AddHandler Me.LostFocus, AddressOf _ControlLostFocus
        AddHandler Me.PreviewKeyDown, AddressOf _ControlPreviewKeyDown
        AddHandler Me.KeyDown, AddressOf _ControlKeyDown
        AddHandler Me.FontChanged, AddressOf _ControlFontChanged

        ' The text box has two GotFocus handlers: this one closes the full list if it is open, and
        ' the next one sets the focus flag and repaints.
        AddHandler txtItemSelecionada.GotFocus, AddressOf _txtItemSelecionadaGotFocus
        AddHandler txtItemSelecionada.GotFocus, AddressOf _ControlGotFocus
        AddHandler txtItemSelecionada.LostFocus, AddressOf _ControlLostFocus
        AddHandler txtItemSelecionada.PreviewKeyDown, AddressOf _txtItemSelecionadaPreviewKeyDown
        AddHandler txtItemSelecionada.KeyDown, AddressOf _txtItemSelecionadaKeyDown
        AddHandler txtItemSelecionada.TextChanged, AddressOf _txtItemSelecionadaTextChanged

        AddHandler btnDropDown.KeyDown, AddressOf _ControlKeyDown
        AddHandler btnDropDown.PreviewKeyDown, AddressOf _ControlPreviewKeyDown
        AddHandler btnDropDown.GotFocus, AddressOf _ControlGotFocus
        AddHandler btnDropDown.LostFocus, AddressOf _ControlLostFocus
        AddHandler btnDropDown.ButtonMouseDown, AddressOf _btnDropDownButtonMouseDown

        AddHandler lbComboBoxItems.KeyDown, AddressOf _ComboBoxKeyDown
        AddHandler lbComboBoxItems.OnItemClick, AddressOf _ComboBoxOnItemClick
        AddHandler lbComboBoxItems.OnSelectedItemChanged, AddressOf _ComboBoxOnSelectedItemChanged
        AddHandler lbComboBoxItems.OnSelectedItemDataChanged, AddressOf _lbComboBoxItemsOnSelectedItemDataChanged

        AddHandler lbComboBoxItemsEscribir.KeyDown, AddressOf _ComboBoxKeyDown
        AddHandler lbComboBoxItemsEscribir.OnItemClick, AddressOf _ComboBoxOnItemClick

        AddHandler _clickOutsideControl.OnMouseClickOutsideControl, AddressOf _clickOutsideControlOnMouseClickOutsideControl

        AddHandler tmrEscribirDropDownDelay.Tick, AddressOf _tmrEscribirDropDownDelayTick
    End Sub

    Private Sub InicializarHighlightLabel()
        txtItemSelecionada.Text = String.Empty
    End Sub

    Private Sub InicializarBotonDropDown()
        btnDropDown.ShowFocusedRectangle = False
    End Sub

    Private Sub InicializarComboBoxItems()
        lbComboBoxItems.ItemHeight = _iItemHeight
        lbComboBoxItems.NroItemsMostrar = _iNroItemsMostrar
        lbComboBoxItems.TabIsInputKey = True
    End Sub

    Private Sub InicializarComboBoxItemsEscribir()
        lbComboBoxItemsEscribir.ItemHeight = _iItemHeight
        lbComboBoxItemsEscribir.NroItemsMostrar = _iNroItemsMostrar
        lbComboBoxItemsEscribir.TabIsInputKey = True
    End Sub

    ''' <summary>
    ''' BackColor is forced to Transparent before every background paint, so the area outside the
    ''' rounded corners shows the parent.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        If Not (BackColor = Color.Transparent) Then
            BackColor = Color.Transparent
        End If

        MyBase.OnPaintBackground(e)
    End Sub

    ''' <summary>
    ''' Only the top strip of _iHeightFixed pixels is painted; the list area below belongs to the
    ''' child lists. Disabled draws one filled rectangle; focused draws the outer border, then an
    ''' inner rectangle inset by one pixel with a border at alpha 75, then the outer border again at
    ''' alpha 200; unfocused draws one filled, bordered rectangle.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim _RoundedCornersDrawing As RoundedCornersDrawing = Nothing

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        _RoundedCornersDrawing = New RoundedCornersDrawing

        If Not (_bEsEnabled) Then
            ' Width and height are reduced by one so the one-pixel border stays inside the client
            ' area.
            _RoundedCornersDrawing.DrawRectangle(e.Graphics, _
                                                New Rectangle(0, 0, ClientRectangle.Width - 1, _iHeightFixed - 1), _
                                                ColorYFuenteSchemaAntes.ColorFondoPanel, _
                                                ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
        ElseIf _bTieneFocus Then
            _RoundedCornersDrawing.DrawRectangle(e.Graphics, _
                                                 New Rectangle(0, 0, ClientRectangle.Width - 1, _iHeightFixed - 1), _
                                                 Color.Transparent, _
                                                 ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)

            _RoundedCornersDrawing.DrawRectangle(e.Graphics, _
                                                 New Rectangle(1, 1, ClientRectangle.Width - 3, _iHeightFixed - 3), _
                                                 ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, _
                                                 Color.FromArgb(75, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1, 2)

            _RoundedCornersDrawing.DrawRectangle(e.Graphics, _
                                                 New Rectangle(0, 0, ClientRectangle.Width - 1, _iHeightFixed - 1), _
                                                 Color.Transparent, _
                                                 Color.FromArgb(200, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1, 3)
        Else
            'no tiene focus
            _RoundedCornersDrawing.DrawRectangle(e.Graphics, _
                                                 New Rectangle(0, 0, ClientRectangle.Width - 1, _iHeightFixed - 1), _
                                                 ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, _
                                                 ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
        End If
    End Sub

    Private Sub _ControlResize(ByVal sender As Object, ByVal e As System.EventArgs)
        LlevarDimenciones(False)
    End Sub

    Private Sub _ControlFontChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The text box follows the control's font, and the layout is redone because the text box's
        ' new height changes its vertical centring.
        txtItemSelecionada.Font = Font
        LlevarDimenciones(False)

        Invalidate()
    End Sub

    ''' <summary>
    ''' Focus given to the control itself or to the text box ends up in the text box; only the
    ''' button keeps focus for itself.
    ''' </summary>
    Private Sub _ControlGotFocus(ByVal sender As Object, ByVal e As EventArgs)
        If Not (sender Is btnDropDown) Then
            txtItemSelecionada.Focus()
        End If

        _bTieneFocus = True

        Invalidate()
    End Sub

    Private Sub _ControlLostFocus(ByVal sender As Object, ByVal e As EventArgs)
        _bTieneFocus = False

        Invalidate()
    End Sub

    ''' <summary>
    ''' Acts on _actualKeyAccion from the preview step rather than on e. Navigation keys only move
    ''' the full list's selection while it is closed; that selection change raises
    ''' OnSelectedItemChanged, which writes the item name into the text box.
    ''' </summary>
    Private Sub _ControlKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim iIndex As Integer = -1

        If (_bEsInitializado) Then
            Select Case _actualKeyAccion
                Case enKeyAccion.ArribaShiftTab
                    ManejarSwitchDropDown(True)
                    ' The list is closed before focus leaves, so an open list never stays expanded
                    ' over neighbouring controls.
                    Me.ParentForm.SelectNextControl(Me, False, True, True, True)

                Case enKeyAccion.AbajoTab
                    ManejarSwitchDropDown(True)
                    Me.ParentForm.SelectNextControl(Me, True, True, True, True)

                Case enKeyAccion.Arriba, enKeyAccion.CtrlArriba
                    If _bEsEnabled And Not _bEsDroppedDown Then
                        If lbComboBoxItems.ItemCount <> 0 Then
                            ' With nothing selected, Up selects the first item; otherwise it moves
                            ' up one and stops at index 0.
                            If lbComboBoxItems.SelectedIndex = -1 Then
                                lbComboBoxItems.SelectedIndex = 0
                            ElseIf lbComboBoxItems.SelectedIndex > 0 Then
                                lbComboBoxItems.SelectedIndex -= 1
                            End If
                        End If
                    End If

                Case enKeyAccion.Abajo, enKeyAccion.CtrlAbajo
                    If _bEsEnabled And Not _bEsDroppedDown Then
                        If lbComboBoxItems.ItemCount <> 0 Then
                            ' Down moves one item towards the end and stops at the last index;
                            ' from -1 it lands on 0.
                            If lbComboBoxItems.SelectedIndex < (lbComboBoxItems.ItemCount - 1) Then
                                lbComboBoxItems.SelectedIndex += 1
                            End If
                        End If
                    End If

                Case enKeyAccion.Home, enKeyAccion.ShiftHome
                    If _bEsEnabled And Not _bEsDroppedDown Then
                        If lbComboBoxItems.ItemCount <> 0 Then
                            If lbComboBoxItems.SelectedIndex = -1 Then
                                lbComboBoxItems.SelectedIndex = 0
                            ElseIf lbComboBoxItems.SelectedIndex > 0 Then
                                lbComboBoxItems.SelectedIndex = 0
                            End If
                        End If
                    End If

                Case enKeyAccion.End1, enKeyAccion.ShiftEnd
                    If _bEsEnabled And Not _bEsDroppedDown Then
                        If lbComboBoxItems.ItemCount <> 0 Then
                            If lbComboBoxItems.SelectedIndex = -1 Then
                                lbComboBoxItems.SelectedIndex = (lbComboBoxItems.ListItems.Count - 1)
                            ElseIf lbComboBoxItems.SelectedIndex < (lbComboBoxItems.ListItems.Count - 1) Then
                                lbComboBoxItems.SelectedIndex = (lbComboBoxItems.ListItems.Count - 1)
                            End If
                        End If
                    End If

                ' Page-up style keys jump back by one less than the visible row count of the full
                ' list. Example: selected 10, 8 rows shown, gives 10 - 7 = 3; selected 4 gives -3,
                ' clamped to 0.
                Case enKeyAccion.PGUp, enKeyAccion.DobleIzquierdo, enKeyAccion.DobleArriba, enKeyAccion.Izquierdo, enKeyAccion.CtrlIzquierdo, enKeyAccion.ShiftPgUp, enKeyAccion.ShiftIzquierdo, enKeyAccion.ShiftArriba
                    If _bEsEnabled And Not _bEsDroppedDown Then
                        If lbComboBoxItems.ItemCount = 0 Then
                            iIndex = -1
                        Else
                            If lbComboBoxItems.SelectedIndex = -1 Then
                                iIndex = 0
                            ElseIf lbComboBoxItems.SelectedIndex > 0 Then
                                iIndex = lbComboBoxItems.SelectedIndex - (lbComboBoxItems.NroItemsMostrar - 1)

                                If iIndex < 0 Then
                                    iIndex = 0
                                End If
                            Else
                                'es 0
                                iIndex = 0
                            End If
                        End If

                        If lbComboBoxItems.SelectedIndex <> iIndex Then
                            lbComboBoxItems.SelectedIndex = iIndex
                        End If
                    End If

                ' Page-down style keys jump forward the same way. Example: 20 items, 8 rows,
                ' selected 3 gives 10; selected 15 gives 22, clamped to 19. With an empty list
                ' iIndex stays -1 and the clamp leaves it unchanged.
                Case enKeyAccion.PGDown, enKeyAccion.DobleDerecha, enKeyAccion.DobleAbajo, enKeyAccion.Derecha, enKeyAccion.CtrlDerecha, enKeyAccion.ShiftPgDn, enKeyAccion.ShiftDerecha, enKeyAccion.ShiftAbajo
                    If _bEsEnabled And Not _bEsDroppedDown Then
                        If lbComboBoxItems.ItemCount = 0 Then
                            iIndex = -1
                        Else
                            If lbComboBoxItems.SelectedIndex = -1 Then
                                iIndex = 0
                            ElseIf lbComboBoxItems.SelectedIndex < (lbComboBoxItems.ListItems.Count - 1) Then
                                iIndex = lbComboBoxItems.SelectedIndex + (lbComboBoxItems.NroItemsMostrar - 1)
                            Else
                                iIndex = lbComboBoxItems.SelectedIndex
                            End If
                        End If

                        If iIndex > (lbComboBoxItems.ItemCount - 1) Then
                            iIndex = lbComboBoxItems.ItemCount - 1
                        End If

                        If lbComboBoxItems.SelectedIndex <> iIndex Then
                            lbComboBoxItems.SelectedIndex = iIndex
                        End If
                    End If

                ' ManejarSwitchDropDown(False) toggles the full list open when nothing is open;
                ' when it is open these keys close it.
                Case enKeyAccion.Enter, enKeyAccion.F4, enKeyAccion.ShiftEnter, enKeyAccion.AltArriba, enKeyAccion.AltAbajo
                    If Not (_bEsDroppedDown) Then
                        ManejarSwitchDropDown(False)
                    Else
                        ManejarSwitchDropDown(True)
                    End If

                Case Else
                    ' Keys arriving from a child are re-raised as this control's KeyDown with the
                    ' action cleared first; the sender check keeps that re-raised call, whose
                    ' sender is Me, from re-raising again.
                    If sender IsNot Me Then
                        _actualKeyAccion = Nothing
                        MyBase.OnKeyDown(e)
                    End If
            End Select
        End If

        ' Cleared so a stale action cannot be replayed by a later KeyDown that had no preview.
        _actualKeyAccion = Nothing
    End Sub

    ''' <summary>
    ''' Every key's action is recorded; only the listed navigation, Tab, Alt-arrow and Esc keys are
    ''' marked as input keys, so they reach KeyDown instead of being used for focus movement.
    ''' </summary>
    Private Sub _ControlPreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        _actualKeyAccion = AyudaEventos.ObtenerKeyAccionParaPreviewKeyDown(e)
        Select Case _actualKeyAccion
            Case enKeyAccion.ArribaShiftTab, enKeyAccion.AbajoTab, enKeyAccion.Arriba, enKeyAccion.Abajo, enKeyAccion.CtrlArriba, enKeyAccion.CtrlAbajo, _
                 enKeyAccion.DobleArriba, enKeyAccion.DobleAbajo, enKeyAccion.CtrlIzquierdo, enKeyAccion.CtrlDerecha, _
                 enKeyAccion.DobleIzquierdo, enKeyAccion.DobleDerecha, enKeyAccion.Izquierdo, enKeyAccion.Derecha, _
                 enKeyAccion.AltArriba, enKeyAccion.AltAbajo, enKeyAccion.AltIzquierdo, enKeyAccion.AltDerecha, enKeyAccion.Esc

                e.IsInputKey = True
        End Select
    End Sub

    ''' <summary>
    ''' One-shot debounce: the tick stops its own timer, and each text change restarts it, so
    ''' filtering runs only after typing pauses.
    ''' </summary>
    Private Sub _tmrEscribirDropDownDelayTick(ByVal sender As Object, ByVal e As EventArgs)
        Dim iNroItemsToMostrar As Integer = -1
        Dim listItemsSelecionados As List(Of SimpleItem) = Nothing
        Dim _Item As SimpleItem = Nothing

        tmrEscribirDropDownDelay.Stop()

        listItemsSelecionados = New List(Of SimpleItem)

        ' Empty text produces no matches, which takes the Else branch below and closes any open
        ' list.
        If (txtItemSelecionada.Text.Length > 0) Then
            For Each _Item In lbComboBoxItems.ListItems
                ' Case-insensitive substring match: typing "AR" matches "Barco" and "Carta"
                ' because both sides are upper-cased.
                If _Item.NombreItem.ToUpper.Contains(txtItemSelecionada.Text.ToUpper) Then
                    listItemsSelecionados.Add(New SimpleItem(_Item.IDIdiomaNombreItem, _Item.NombreItem, _Item.ItemID))
                End If
            Next
        End If

        If (listItemsSelecionados.Count > 0) Then
            lbComboBoxItemsEscribir.Clear()

            lbComboBoxItemsEscribir.BeginUpdate()
            For Each _Item In listItemsSelecionados
                lbComboBoxItemsEscribir.AgregarItem(_Item)
            Next
            lbComboBoxItemsEscribir.EndUpdate()

            ' Rows shown are the match count when it is below the maximum, else the maximum: 3
            ' matches with a maximum of 8 shows 3 rows, and 12 matches shows 8.
            If (listItemsSelecionados.Count > 0) And (listItemsSelecionados.Count < _iNroItemsMostrar) Then
                iNroItemsToMostrar = listItemsSelecionados.Count
            ElseIf (listItemsSelecionados.Count = 0) Then
                iNroItemsToMostrar = 1
            Else
                iNroItemsToMostrar = _iNroItemsMostrar
            End If

            If Not (lbComboBoxItemsEscribir.NroItemsMostrar = iNroItemsToMostrar) Then
                lbComboBoxItemsEscribir.NroItemsMostrar = iNroItemsToMostrar
            End If

            ' The filtered list opens while focus stays in the text box, because LlevarDimenciones
            ' is called with False, so typing can continue.
            _bEsDroppedDownEscribir = True

            _clickOutsideControl.StartListen()

            LlevarDimenciones(False)
        Else
            ManejarSwitchDropDown(True)
        End If
    End Sub

    Private Sub _txtItemSelecionadaTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The base TextChanged is raised for every change, including programmatic ones; only the
        ' code inside the guard is skipped during a sync.
        MyBase.OnTextChanged(e)

        If Not (_bEsActualizado) Then
            _bEsActualizado = True

            ' If this selection raises OnSelectedItemChanged, the guard set above makes
            ' _ComboBoxOnSelectedItemChanged return early, so the typed text is not replaced by
            ' the item's name.
            Me.lbComboBoxItems.SeleccionarParaTexto(txtItemSelecionada.Text)

            ' Stop then Start restarts the delay, so the tick waits a full interval after the last
            ' keystroke.
            tmrEscribirDropDownDelay.Stop()
            tmrEscribirDropDownDelay.Start()

            RaiseEvent OnTextChanged(Me)

            _bEsActualizado = False
        End If
    End Sub

    Private Sub _txtItemSelecionadaGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If _bEsDroppedDown Then
            ManejarSwitchDropDown(True)
        End If
    End Sub

    ''' <summary>
    ''' Extra keys apply only while the filtered list is open; otherwise every key is re-raised as
    ''' this control's KeyDown.
    ''' </summary>
    Private Sub _txtItemSelecionadaKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim _enKeyAccion As enKeyAccion = Nothing

        If (_bEsDroppedDownEscribir) Then
            _enKeyAccion = AyudaEventos.ObtenerKeyAccionParaKeyDown(e)

            Select Case _enKeyAccion
                Case enKeyAccion.Abajo
                    If (lbComboBoxItemsEscribir.ItemCount > 0) Then
                        ' Down with nothing selected picks the first match and Up picks the last;
                        ' focus then moves into the filtered list so further arrows move within
                        ' it.
                        If (lbComboBoxItemsEscribir.SelectedIndex = -1) Then
                            lbComboBoxItemsEscribir.SelectedIndex = 0
                        Else
                            If (lbComboBoxItemsEscribir.SelectedIndex < (lbComboBoxItemsEscribir.ItemCount - 1)) Then
                                lbComboBoxItemsEscribir.SelectedIndex = lbComboBoxItemsEscribir.SelectedIndex + 1
                            End If
                        End If
                    End If
                    lbComboBoxItemsEscribir.Focus()

                Case enKeyAccion.Arriba
                    If (lbComboBoxItemsEscribir.ItemCount > 0) Then
                        If (lbComboBoxItemsEscribir.SelectedIndex = -1) Then
                            lbComboBoxItemsEscribir.SelectedIndex = (lbComboBoxItemsEscribir.ItemCount - 1)
                        Else
                            If (lbComboBoxItemsEscribir.SelectedIndex > 0) Then
                                lbComboBoxItemsEscribir.SelectedIndex = lbComboBoxItemsEscribir.SelectedIndex - 1
                            End If
                        End If
                    End If
                    lbComboBoxItemsEscribir.Focus()

                Case enKeyAccion.ArribaShiftTab, enKeyAccion.AbajoTab
                    ' The action is preset because _ControlKeyDown, reached through the re-raised
                    ' KeyDown, reads _actualKeyAccion to close the list and move focus.
                    _actualKeyAccion = _enKeyAccion
                    MyBase.OnKeyDown(e)
                Case enKeyAccion.Esc
                    ManejarSwitchDropDown(True)
                Case enKeyAccion.Supr, enKeyAccion.ShiftSupr,
                     enKeyAccion.RePag, enKeyAccion.ShiftEnter,
                     enKeyAccion.AltArriba, enKeyAccion.AltAbajo
                    ManejarSwitchDropDown(True)

                Case Else
                    MyBase.OnKeyDown(e)
            End Select
        Else
            MyBase.OnKeyDown(e)
        End If
    End Sub

    ''' <summary>
    ''' Only Tab and Shift+Tab are made input keys for the text box, so the other arrow keys keep
    ''' their text-editing behaviour.
    ''' </summary>
    Private Sub _txtItemSelecionadaPreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        Dim _enKeyAccion As enKeyAccion = Nothing

        _enKeyAccion = AyudaEventos.ObtenerKeyAccionParaPreviewKeyDown(e)
        Select Case _enKeyAccion
            Case enKeyAccion.ArribaShiftTab, enKeyAccion.AbajoTab
                _actualKeyAccion = _enKeyAccion
                e.IsInputKey = True
        End Select
    End Sub

    ''' <summary>
    ''' A mouse press on the button toggles the full list, not the filtered one.
    ''' </summary>
    Private Sub _btnDropDownButtonMouseDown(ByVal sender As GTBoton)
        If (_bEsInitializado And _bEsEnabled) Then
            ManejarSwitchDropDown(False)
        End If
    End Sub

    ''' <summary>
    ''' Shared by both lists. Closing through ManejarSwitchDropDown(True) relayouts with focus, and
    ''' because _bEsDroppedDown is then False, focus returns to the text box.
    ''' </summary>
    Private Sub _ComboBoxKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim _enKeyAccion As enKeyAccion = Nothing

        _enKeyAccion = AyudaEventos.ObtenerKeyAccionParaKeyDown(e)
        Select Case _enKeyAccion
            Case enKeyAccion.ArribaShiftTab, enKeyAccion.AbajoTab
                _actualKeyAccion = _enKeyAccion
                MyBase.OnKeyDown(e)

            Case enKeyAccion.Supr, enKeyAccion.ShiftSupr, enKeyAccion.RePag, _
                 enKeyAccion.Enter, enKeyAccion.F4, enKeyAccion.ShiftEnter, _
                 enKeyAccion.AltArriba, enKeyAccion.AltAbajo, enKeyAccion.Esc
                If (_bEsDroppedDown Or _bEsDroppedDownEscribir) Then
                    ManejarSwitchDropDown(True)
                End If
        End Select
    End Sub

    Private Sub _ComboBoxOnItemClick(ByVal sender As GTListBox, ByVal item As SimpleItem)
        If Not (_bEsActualizado) Then
            _bEsActualizado = True

            ' The text is read while the open flags still say which list is open. Closing first
            ' would leave neither list open, and the text would come from the full list.
            LlevarItemSelecionadaPresentacion()
            ManejarSwitchDropDown(True)

            _bEsActualizado = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the newly selected item's name into the text box under the guard, so the resulting
    ''' TextChanged neither reselects nor restarts the filter timer.
    ''' </summary>
    Private Sub _ComboBoxOnSelectedItemChanged(ByVal sender As GTListBox, ByVal item As SimpleItem)
        If Not (_bEsActualizado) Then
            _bEsActualizado = True
            LlevarItemSelecionadaPresentacion()
            _bEsActualizado = False
        End If
    End Sub

    ''' <summary>
    ''' Not guarded: the text write here goes through the full TextChanged path, including
    ''' reselection and the filter timer.
    ''' </summary>
    Private Sub _lbComboBoxItemsOnSelectedItemDataChanged(ByVal sender As GTListBox, ByVal item As SimpleItem)
        LlevarItemSelecionadaPresentacion()
    End Sub

    Private Sub _clickOutsideControlOnMouseClickOutsideControl(ByVal button As System.Windows.Forms.MouseButtons)
        ' Any outside click closes whichever list is open; with none open it only stops the
        ' listener.
        If (_bEsDroppedDown Or _bEsDroppedDownEscribir) Then
            ManejarSwitchDropDown(True)
        Else
            _clickOutsideControl.StopListen()
        End If
    End Sub

    Public Property HeightFixed() As Integer
        Get
            Return _iHeightFixed
        End Get
        Set(ByVal Value As Integer)
            ' Values below the font size in points are ignored: with a 9-point font, 6 is rejected
            ' and 22 is accepted. Refresh repaints at once instead of waiting for the next paint.
            If Value >= Font.SizeInPoints Then
                _iHeightFixed = Value

                LlevarDimenciones(False)
                Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base Enabled, so the base control stays enabled; disabling is done by
    ''' LlevarEnabled on the children, TabStop and painting, and input handlers check _bEsEnabled.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean
        Get
            Return _bEsEnabled
        End Get
        Set(ByVal Value As Boolean)
            _bEsEnabled = Value

            LlevarEnabled()
        End Set
    End Property

    Public Property ItemHeight() As Integer
        Get
            Return _iItemHeight
        End Get
        Set(ByVal Value As Integer)
            _iItemHeight = Value

            lbComboBoxItems.ItemHeight = _iItemHeight

            lbComboBoxItemsEscribir.ItemHeight = _iItemHeight
        End Set
    End Property

    ''' <summary>
    ''' Stores the maximum but gives the full list only as many rows as it has items, at least one:
    ''' 3 items with a maximum of 8 shows 3 rows, and 0 items shows 1. AgregarItem and EndUpdate
    ''' reassign it to refit rows after the item count changes.
    ''' </summary>
    Public Property NroItemsMostrar() As Integer
        Get
            Return _iNroItemsMostrar
        End Get
        Set(ByVal Value As Integer)
            Dim iNroItemsToMostrar As Integer = -1
            Dim iItemCount As Integer = -1

            _iNroItemsMostrar = Value

            iItemCount = lbComboBoxItems.ItemCount

            If (iItemCount > 0) And (iItemCount < _iNroItemsMostrar) Then
                iNroItemsToMostrar = iItemCount
            ElseIf (iItemCount = 0) Then
                iNroItemsToMostrar = 1
            Else
                iNroItemsToMostrar = _iNroItemsMostrar
            End If

            If Not (lbComboBoxItems.NroItemsMostrar = iNroItemsToMostrar) Then
                lbComboBoxItems.NroItemsMostrar = iNroItemsToMostrar
            End If
        End Set
    End Property

    Public ReadOnly Property ItemCount() As Integer
        Get
            Return lbComboBoxItems.ItemCount
        End Get
    End Property

    Public ReadOnly Property ListItems() As List(Of SimpleItem)
        Get
            Return lbComboBoxItems.ListItems
        End Get
    End Property

    Public Property IgnorarCopia() As Boolean
        Get
            Return txtItemSelecionada.IgnorarCopia
        End Get
        Set(ByVal Value As Boolean)
            txtItemSelecionada.IgnorarCopia = Value
        End Set
    End Property

    Public Property TextAlign() As HorizontalAlignment
        Get
            Return txtItemSelecionada.TextAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            txtItemSelecionada.TextAlign = Value
        End Set
    End Property

    Public Property MaxLength() As Integer
        Get
            Return txtItemSelecionada.MaxLength
        End Get
        Set(ByVal Value As Integer)
            txtItemSelecionada.MaxLength = Value
        End Set
    End Property

    Public Property SelectionStart() As Integer
        Get
            Return txtItemSelecionada.SelectionStart
        End Get
        Set(ByVal Value As Integer)
            txtItemSelecionada.SelectionStart = Value
        End Set
    End Property

    Public Property SelectionLength() As Integer
        Get
            Return txtItemSelecionada.SelectionLength
        End Get
        Set(ByVal Value As Integer)
            txtItemSelecionada.SelectionLength = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> Public Shadows Property Text() As String
        Get
            Return txtItemSelecionada.Text
        End Get
        Set(ByVal Value As String)
            ' The guard makes the resulting TextChanged skip reselection, the filter timer and the
            ' OnTextChanged event; the matching item is then selected here directly.
            _bEsActualizado = True

            txtItemSelecionada.Text = Value
            lbComboBoxItems.SeleccionarParaTexto(Value)

            _bEsActualizado = False
        End Set
    End Property

    Public Property PasswordChar() As Char
        Get
            Return txtItemSelecionada.PasswordChar
        End Get
        Set(ByVal Value As Char)
            txtItemSelecionada.PasswordChar = Value
        End Set
    End Property

    Public Sub SelectAll()
        txtItemSelecionada.SelectAll()
    End Sub

    Public Sub OrdenAlfabetico()
        lbComboBoxItems.OrdenAlfabetico()
    End Sub

    ''' <summary>
    ''' Between BeginUpdate and EndUpdate, AgregarItem skips refitting rows whenever the list
    ''' reports EsActualizado; EndUpdate refits once for the whole batch.
    ''' </summary>
    Public Sub BeginUpdate()
        lbComboBoxItems.BeginUpdate()
    End Sub

    Public Sub EndUpdate()
        Dim iLeft As Integer = -1
        Dim iTop As Integer = -1

        lbComboBoxItems.EndUpdate()

        NroItemsMostrar = _iNroItemsMostrar

        'Hax
        If Not (_bEsHacked) Then
            iLeft = lbComboBoxItems.Left
            iTop = lbComboBoxItems.Top

            lbComboBoxItems.EsHacking = True
            lbComboBoxItems.Visible = True

            lbComboBoxItems.Left = -lbComboBoxItems.Width + 5
            lbComboBoxItems.Top = 0
            lbComboBoxItems.Refresh()

            lbComboBoxItems.Top = iTop
            lbComboBoxItems.Left = iLeft
            lbComboBoxItems.Visible = False
            lbComboBoxItems.EsHacking = False



            lbComboBoxItemsEscribir.EsHacking = True
            lbComboBoxItemsEscribir.Visible = True

            lbComboBoxItemsEscribir.Left = -lbComboBoxItems.Width + 5
            lbComboBoxItemsEscribir.Top = 0
            lbComboBoxItemsEscribir.Refresh()

            lbComboBoxItemsEscribir.Top = iTop
            lbComboBoxItemsEscribir.Left = iLeft
            lbComboBoxItemsEscribir.Visible = False
            lbComboBoxItemsEscribir.EsHacking = False

            _bEsHacked = True
        End If
    End Sub

    Public Sub Clear()
        lbComboBoxItems.Clear()
    End Sub

    Public Function EliminarItem(ByVal item As SimpleItem) As Integer
        lbComboBoxItems.EliminarItem(item)
    End Function

    Public Function EliminarItem(ByVal iIndex As Integer) As Integer
        lbComboBoxItems.EliminarItem(iIndex)
    End Function

    Public Function AgregarItem(ByVal item As SimpleItem) As Integer
        Dim iIndex As Integer = -1

        ' Returns the index reported by the full list; the row count is refitted only when the
        ' list is not in an update batch.
        iIndex = lbComboBoxItems.AgregarItem(item)

        If Not (lbComboBoxItems.EsActualizado) Then
            NroItemsMostrar = _iNroItemsMostrar
        End If

        Return iIndex
    End Function

    Public Function AgregarItem(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombre As String, ByVal iID As Integer, Optional ByVal tag As Object = Nothing) As Integer
        Return AgregarItem(New SimpleItem(iIDIdiomaNombreItem, strNombre, iID, tag))
    End Function

    ''' <summary>
    ''' Chooses the source list from the open flags; the full list is used when nothing is open. A
    ''' found item's name is written and fully selected, so the next keystroke replaces it; no item
    ''' clears the text.
    ''' </summary>
    Private Sub LlevarItemSelecionadaPresentacion()
        Dim _selectedItem As SimpleItem = Nothing

        'responsable por modificar el text sin llamar a lbComboBoxItems.SeleccionarParaTexto
        'poner los texto que resultan de seleccionar/desseleccionar

        If (_bEsDroppedDown) Then
            _selectedItem = lbComboBoxItems.SelectedItem
        ElseIf (_bEsDroppedDownEscribir) Then
            _selectedItem = lbComboBoxItemsEscribir.SelectedItem
        Else
            _selectedItem = lbComboBoxItems.SelectedItem
        End If

        If Not (_selectedItem Is Nothing) Then
            txtItemSelecionada.Text = _selectedItem.NombreItem
            txtItemSelecionada.SelectAll()
        Else
            txtItemSelecionada.Text = String.Empty
        End If

        txtItemSelecionada.Refresh()
    End Sub

    ''' <summary>
    ''' True means close only: with nothing open it returns without relayout or focus change. False
    ''' toggles the full list and always closes the filtered one. The outside-click listener is then
    ''' synced with the flags, and the layout is redone with focus.
    ''' </summary>
    Private Sub ManejarSwitchDropDown(ByVal bForceNoEsDroppedDown As Boolean)
        If (bForceNoEsDroppedDown) Then
            If Not (_bEsDroppedDown Or _bEsDroppedDownEscribir) Then
                Exit Sub
            Else
                _bEsDroppedDown = False
                _bEsDroppedDownEscribir = False
            End If
        Else
            _bEsDroppedDown = Not (_bEsDroppedDown)
            _bEsDroppedDownEscribir = False
        End If

        If (_bEsDroppedDown Or _bEsDroppedDownEscribir) Then
            _clickOutsideControl.StartListen()
        Else
            _clickOutsideControl.StopListen()
        End If

        LlevarDimenciones(True)
    End Sub

    ''' <summary>
    ''' The height grows by the open list's height, and BringToFront lets the list draw over sibling
    ''' controls.
    ''' </summary>
    Private Sub LlevarDimenciones(ByVal bSetFocus As Boolean)
        If Not (_bLlevarDimenciones) Then
            _bLlevarDimenciones = True

            If (_bEsDroppedDown) Then
                Height = (_iHeightFixed + lbComboBoxItems.Height)

                BringToFront()
            ElseIf _bEsDroppedDownEscribir Then
                Height = (_iHeightFixed + lbComboBoxItemsEscribir.Height)

                BringToFront()
            Else
                Height = _iHeightFixed
            End If

            btnDropDown.Top = 2
            btnDropDown.Height = (_iHeightFixed - 4)
            ' The button is square with side _iHeightFixed - 4, forced odd: a height of 22 gives
            ' 18, reduced to 17, placed 2 pixels from the right edge.
            btnDropDown.Width = (_iHeightFixed - 4)

            If (btnDropDown.Width Mod 2 = 0) Then
                btnDropDown.Width -= 1
            End If

            btnDropDown.Left = (Width - (btnDropDown.Width + 2))

            ' Centres the text box vertically in the strip: a 22-pixel strip and a 20-pixel text
            ' box give a Top of 1.
            txtItemSelecionada.Top = Convert.ToInt32((_iHeightFixed - txtItemSelecionada.Height) / 2)
            txtItemSelecionada.Left = 4
            ' Leaves 4 pixels on the left and room for the button and margins on the right: a
            ' width of 150 with a 17-pixel button gives 125.
            txtItemSelecionada.Width = (Width - (btnDropDown.Width + 8))

            lbComboBoxItems.Top = _iHeightFixed
            lbComboBoxItems.Left = 0
            lbComboBoxItems.Width = Width
            ' Both lists sit directly below the strip at full width, and each is visible only
            ' while its own flag is set.
            lbComboBoxItems.Visible = _bEsDroppedDown

            lbComboBoxItemsEscribir.Top = _iHeightFixed
            lbComboBoxItemsEscribir.Left = 0
            lbComboBoxItemsEscribir.Width = Width
            lbComboBoxItemsEscribir.Visible = _bEsDroppedDownEscribir

            ' With focus requested, the full list takes focus when open; otherwise focus goes to
            ' the text box, including when the filtered list is open.
            If (bSetFocus) Then
                If _bEsDroppedDown Then
                    lbComboBoxItems.Focus()
                Else
                    txtItemSelecionada.Focus()
                End If
            End If

            _bLlevarDimenciones = False
        End If
    End Sub

    ''' <summary>
    ''' The disabled look is a panel background with gray read-only text; the lists are disabled,
    ''' TabStop follows the state, and Invalidate redraws the border for the new state.
    ''' </summary>
    Private Sub LlevarEnabled()
        If Not (_bEsEnabled) Then
            txtItemSelecionada.BackColor = ColorYFuenteSchemaAntes.ColorFondoPanel
            txtItemSelecionada.ForeColor = Color.Gray
        Else
            txtItemSelecionada.BackColor = ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal
            txtItemSelecionada.ForeColor = Color.Black
        End If

        txtItemSelecionada.ReadOnly = Not (_bEsEnabled)

        lbComboBoxItems.Enabled = _bEsEnabled
        lbComboBoxItemsEscribir.Enabled = _bEsEnabled

        TabStop = _bEsEnabled
        Invalidate()
    End Sub
End Class
