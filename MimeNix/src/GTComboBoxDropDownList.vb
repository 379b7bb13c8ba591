' A drop-down list control built from three parts: a highlight label that shows the chosen item, a
' small drop-down button, and a list box that holds the items. Opening the list takes the list box
' out of this control's Controls, shows it in a popup just below the control, and starts a
' click-outside listener; closing reverses each step. Keyboard handling runs in two phases:
' PreviewKeyDown turns the key into an enKeyAccion and stores it in _actualKeyAccion, then KeyDown
' acts on that stored value and clears it. When the list box's selection changes, the label's text
' and icon are updated and OnSelectedItemChanged is raised. The constructor must create the popup
' and the click-outside helper before wiring events, because handlers are attached to the helper.
Imports System.Windows.Forms.Control
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports DorraVik.ColorYFuenteSchemaAntes
Imports System.Runtime.InteropServices.Marshal
Imports MimeNix.GTDibCtrlPreferencias
Imports AlroVio

Imports RalvoNia

Public Class GTComboBoxDropDownList
    Inherits System.Windows.Forms.UserControl

#Region " Declaracion de Variables de Clase "
    ''' <summary>
    ''' Popup host; ManejarSwitchDropDown shows lbComboBoxItems in it when opening and closes it
    ''' when closing.
    ''' </summary>
    Private _popUp As DALNENIAPopup = Nothing
    ''' <summary>
    ''' Set only at the end of the constructor; the key and label-click handlers do nothing while it
    ''' is False, so events raised during setup are ignored.
    ''' </summary>
    Private _bEsInitializado As Boolean = False
    ''' <summary>
    ''' Besides Me.Height, LlevarDimenciones sizes the button and label from this value, and OnPaint
    ''' draws only this height, not ClientRectangle.Height.
    ''' </summary>
    Private _iHeightFixed As Integer = 22    'El alto del control no es auto calculado.  Este es el alto del control
    ''' <summary>
    ''' True while the list box is in the popup; while it is True, arrow, Home/End and page keys do
    ''' not change the selection.
    ''' </summary>
    Private _bEsDroppedDown As Boolean = False
    Private _iItemHeight As Integer = 17
    Private _iNroItemsMostrar As Integer = 8 'Nro Items a mostrar en la lista desplegable
    Private _bEsEnabled As Boolean = True
    Private _bTieneFocus As Boolean = False

    ''' <summary>
    ''' Reentrancy guard: LlevarDimenciones sets Me.Height, which raises Resize, which calls
    ''' LlevarDimenciones again.
    ''' </summary>
    Private _bLlevarDimenciones As Boolean = False
    ''' <summary>
    ''' Makes the list-box workaround in EndUpdate run only on the first EndUpdate of each instance.
    ''' </summary>
    Private _bEsHacked As Boolean = False

    ''' <summary>
    ''' Filled by _ControlPreviewKeyDown (or by _lbComboBoxItemsKeyDown) and read by the next
    ''' _ControlKeyDown, which always resets it to 0.
    ''' </summary>
    Private _actualKeyAccion As enKeyAccion = 0
    ''' <summary>
    ''' True only during EndUpdate, so focus events raised while the list box is briefly shown do
    ''' not move focus to the label or repaint the focus frame.
    ''' </summary>
    Private _bSupressFocus As Boolean = False
    ''' <summary>
    ''' Built with Me as its argument; while it is listening, it raises OnMouseClickOutsideControl,
    ''' which closes the list.
    ''' </summary>
    Private _clickOutsideControl As ClickOutsideControl = Nothing
#End Region

#Region " Clases Eventos "
    '--------------------------------------------
    ' ON_SELECTED_ITEM_CHANGED EVENT deb hacerse en manera especial para tener acceso a dos datos de la clase virtual (los datos de lbComboBoxItems y lblItemSeleccionada)
    Public Event OnSelectedItemChanged(ByVal sender As GTComboBoxDropDownList, ByVal item As SimpleItem)
#End Region

#Region "   Inicializacion del Control "
    Private Sub InicializarPopUp()
        _popUp = New DALNENIAPopup()
    End Sub
    Private Sub InicializarClickOutsideControl()
        _clickOutsideControl = New ClickOutsideControl(Me)
    End Sub

    ''' <summary>
    ''' Sets up the label, then the button, then the list box; LlevarDimenciones later lays out all
    ''' three.
    ''' </summary>
    Private Sub InicializarControles()
        Call InicializarHighlightLabel()
        Call InicializarBotonDropDown()
        Call InicializarComboBoxItems()
    End Sub
    'Aca se inicializar TODOS los eventos de los controles del DALNENIAComboBoxDropDownList
    Private Sub InicializarEventosDeControles()
        ' *** Eventos de Combobox
        AddHandler Me.Resize, AddressOf _ControlResize
        ' Focus and key events of the control, the label and the button go to the same handlers,
        ' so focus on any part gives one focus state and one key path.
        AddHandler Me.GotFocus, AddressOf _ControlGotFocus
        AddHandler Me.LostFocus, AddressOf _ControlLostFocus
        AddHandler Me.PreviewKeyDown, AddressOf _ControlPreviewKeyDown
        AddHandler Me.KeyDown, AddressOf _ControlKeyDown
        AddHandler Me.KeyPress, AddressOf _ControlKeyPress
        AddHandler lblItemSelecionada.GotFocus, AddressOf _ControlGotFocus
        AddHandler lblItemSelecionada.LostFocus, AddressOf _ControlLostFocus
        AddHandler lblItemSelecionada.PreviewKeyDown, AddressOf _ControlPreviewKeyDown
        AddHandler lblItemSelecionada.KeyDown, AddressOf _ControlKeyDown
        AddHandler lblItemSelecionada.KeyPress, AddressOf _ControlKeyPress
        AddHandler lblItemSelecionada.OnItemClick, AddressOf _lblItemSelecionadaOnItemClick
        AddHandler btnDropDown.KeyDown, AddressOf _ControlKeyDown
        AddHandler btnDropDown.KeyPress, AddressOf _ControlKeyPress
        AddHandler btnDropDown.PreviewKeyDown, AddressOf _ControlPreviewKeyDown
        AddHandler btnDropDown.GotFocus, AddressOf _ControlGotFocus
        AddHandler btnDropDown.LostFocus, AddressOf _ControlLostFocus
        AddHandler btnDropDown.ButtonMouseDown, AddressOf _btnDropDownButtonMouseDown
        ' The list box has its own KeyDown handler because, while it is dropped down, it holds
        ' focus inside the popup.
        AddHandler lbComboBoxItems.KeyDown, AddressOf _lbComboBoxItemsKeyDown
        AddHandler lbComboBoxItems.OnItemClick, AddressOf _lbComboBoxItemsOnItemClick
        AddHandler lbComboBoxItems.OnSelectedItemChanged, AddressOf _lbComboBoxItemsOnSelectedItemChanged
        AddHandler lbComboBoxItems.OnSelectedItemDataChanged, AddressOf _lbComboBoxItemsOnSelectedItemDataChanged
        ' Needs _clickOutsideControl to already exist; that is why the constructor calls
        ' InicializarClickOutsideControl before this method.
        AddHandler _clickOutsideControl.OnMouseClickOutsideControl, AddressOf _clickOutsideControlOnMouseClickOutsideControl
    End Sub

    ''' <summary>
    ''' The label draws no focus border of its own because OnPaint draws the control's focus frame.
    ''' The -2 left margin is the no-icon value that LlevarItemSelecionadaPresentacion also uses.
    ''' </summary>
    Private Sub InicializarHighlightLabel()
        lblItemSelecionada.TieneBordeFocus = False
        lblItemSelecionada.TieneBordeNoFocus = False
        lblItemSelecionada.PuedeTienerFocus = False
        lblItemSelecionada.RadiusFondo = 3
        lblItemSelecionada.EsActivado = False
        lblItemSelecionada.TieneHoover = True
        lblItemSelecionada.ContenidoMargenIzquerdo = -2
        lblItemSelecionada.Text = String.Empty

    End Sub

    Private Sub InicializarBotonDropDown()
        btnDropDown.ShowFocusedRectangle = False
    End Sub

    Private Sub InicializarComboBoxItems()
        ' Starts the list box with the field defaults (17 px rows, 8 visible rows); the ItemHeight
        ' and NroItemsMostrar properties push later changes.
        Me.lbComboBoxItems.ItemHeight = _iItemHeight
        Me.lbComboBoxItems.NroItemsMostrar = _iNroItemsMostrar
        Me.lbComboBoxItems.TabIsInputKey = True
    End Sub
#End Region

#Region "    Metodos Constructores "
    Public Sub New()
        InitializeComponent()
        ' General options
        Me.ResizeRedraw = True
        ' Double buffering together with ResizeRedraw keeps the rounded border from flickering
        ' when the width changes.
        Me.DoubleBuffered = True

        ' Order matters: the helpers before event wiring, and the event wiring before
        ' LlevarDimenciones, so the Resize raised by setting Height reaches a handler that the
        ' reentrancy flag stops.
        Call InicializarPopUp()
        Call InicializarClickOutsideControl()
        Call InicializarControles()
        Call InicializarEventosDeControles()
        Call LlevarDimenciones()
        Call LlevarEnabled()

        ' Set last, so any key or label-click event fired by the setup above is ignored.
        _bEsInitializado = True
    End Sub

#End Region

#Region " Dibujar Control "
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        ' Forces a transparent back color on every background paint, so the parent shows outside
        ' the rounded corners that OnPaint draws.
        If Me.BackColor <> Color.Transparent Then
            Me.BackColor = Color.Transparent
        End If
        MyBase.OnPaintBackground(e)
    End Sub

    ''' <summary>
    ''' Picks one of three looks. Disabled: the panel color inside a plain border. Focused: three
    ''' passes, which are an outer border, an inner rectangle inset by 1 px with radius 2 and a
    ''' translucent (alpha 75) focus edge, and then the outer border redrawn in the focus color at
    ''' alpha 200. Unfocused: the basic fill. For a 120-px-wide control with height 22, the outer
    ''' rectangle is 0,0,119,21 and the inner one is 1,1,117,19.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim oRoundedCornersDrawing As DorraVik.RoundedCornersDrawing = Nothing

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        oRoundedCornersDrawing = New DorraVik.RoundedCornersDrawing()

        If Not _bEsEnabled Then
            oRoundedCornersDrawing.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, _iHeightFixed - 1), ColorFondoPanel, ColorBordeBasicoDegrado2, 1, 3)
        Else
            If (_bTieneFocus) Then
                oRoundedCornersDrawing.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, _iHeightFixed - 1), Color.Transparent, ColorBordeBasicoDegrado2, 1, 3)
                oRoundedCornersDrawing.DrawRectangle(e.Graphics, New Rectangle(1, 1, Me.ClientRectangle.Width - 3, _iHeightFixed - 3), ColorFondoPantallasBasicoCapaInternal, Color.FromArgb(75, ColorFondoPanelFocusedDegradado1), 1, 2)
                oRoundedCornersDrawing.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, _iHeightFixed - 1), Color.Transparent, Color.FromArgb(200, ColorFondoPanelFocusedDegradado1), 1, 3)
            Else
                oRoundedCornersDrawing.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, _iHeightFixed - 1), ColorFondoPantallasBasicoCapaInternal, ColorBordeBasicoDegrado2, 1, 3)
            End If
        End If
    End Sub


#End Region

#Region "  Eventos "
    Private Sub _ControlResize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call LlevarDimenciones()
    End Sub

    ''' <summary>
    ''' Moves focus to the label whichever part was focused, so key events come through the label
    ''' handlers wired above. Checking Focused avoids calling Focus again when the label itself
    ''' raised the event.
    ''' </summary>
    Private Sub _ControlGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not _bSupressFocus Then
            lblItemSelecionada.EsActivado = True
            If Not (lblItemSelecionada.Focused) Then
                lblItemSelecionada.Focus()
            End If
            _bTieneFocus = True
            Me.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Has no suppression check, so the focus frame is cleared even during EndUpdate.
    ''' </summary>
    Private Sub _ControlLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lblItemSelecionada.EsActivado = False
        _bTieneFocus = False
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Acts on the action stored by PreviewKeyDown, not on e. The reset at the end runs on every
    ''' path, so a stale action is never reused by a later key.
    ''' </summary>
    Private Sub _ControlKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim objKeyAccion As enKeyAccion
        Dim objLastItemPosicion As Integer
        objLastItemPosicion = -1

        If _bEsInitializado Then
            objKeyAccion = _actualKeyAccion
            Select Case objKeyAccion
                ' TerminacionLlenado closes the list and moves to the next control in tab order;
                ' the Backwards variant below moves to the previous control.
                Case enKeyAccion.TerminacionLlenado
                    Call ManejarSwitchDropDown(True)
                    Me.ParentForm.SelectNextControl(Me, True, True, True, True)
                Case enKeyAccion.TerminacionLlenadoBackwards
                    Call ManejarSwitchDropDown(True)
                    Call AyudaControles.FocusControlePrevia(Me)

                ' Steps up one item: from no selection (-1) it goes to 0, and at 0 it stays.
                Case enKeyAccion.Arriba, enKeyAccion.Izquierda
                    If _bEsEnabled And Not _bEsDroppedDown Then
                        If lbComboBoxItems.ItemCount <> 0 Then
                            If lbComboBoxItems.SelectedIndex = -1 Then
                                lbComboBoxItems.SelectedIndex = 0
                            ElseIf lbComboBoxItems.SelectedIndex > 0 Then
                                lbComboBoxItems.SelectedIndex -= 1
                            End If
                        End If
                    End If

                ' Steps down one item: -1 becomes 0, and at the last index it stays. For example,
                ' with 5 items an index of 4 does not change.
                Case enKeyAccion.Abajo, enKeyAccion.Derecha
                    If _bEsEnabled And Not _bEsDroppedDown Then
                        If lbComboBoxItems.ItemCount <> 0 Then
                            If lbComboBoxItems.SelectedIndex < lbComboBoxItems.ItemCount - 1 Then
                                lbComboBoxItems.SelectedIndex += 1
                            End If
                        End If
                    End If

                Case enKeyAccion.Home, enKeyAccion.HomeDeComboBox
                    If _bEsEnabled And Not _bEsDroppedDown Then
                        If lbComboBoxItems.ItemCount <> 0 Then
                            If lbComboBoxItems.SelectedIndex = -1 Then
                                lbComboBoxItems.SelectedIndex = 0
                            ElseIf lbComboBoxItems.SelectedIndex > 0 Then
                                lbComboBoxItems.SelectedIndex = 0
                            End If
                        End If
                    End If

                ' Uses ListItems.Count for the last index; ItemCount is only checked to be
                ' nonzero.
                Case enKeyAccion.End, enKeyAccion.EndDeComboBox
                    If _bEsEnabled And Not _bEsDroppedDown Then
                        If lbComboBoxItems.ItemCount <> 0 Then
                            If lbComboBoxItems.SelectedIndex = -1 Then
                                lbComboBoxItems.SelectedIndex = lbComboBoxItems.ListItems.Count - 1
                            ElseIf lbComboBoxItems.SelectedIndex < lbComboBoxItems.ListItems.Count - 1 Then
                                lbComboBoxItems.SelectedIndex = lbComboBoxItems.ListItems.Count - 1
                            End If
                        End If
                    End If

                ' Page up by one screen less one row, clamped at 0. With NroItemsMostrar 8, index
                ' 10 goes to 3, and index 5 gives -2, which becomes 0. An empty list yields -1.
                ' The index is assigned only when it differs, as the existing comment explains.
                Case enKeyAccion.HomeBackwards, enKeyAccion.ArribaDeComboBox, enKeyAccion.ArribaBackwards, enKeyAccion.IzquierdaDeComboBox, enKeyAccion.IzquierdaBackwards, enKeyAccion.PgUp, enKeyAccion.PgUpDeComboBox, enKeyAccion.PgUpBackwards
                    If _bEsEnabled And Not _bEsDroppedDown Then
                        If lbComboBoxItems.ItemCount = 0 Then
                            objLastItemPosicion = -1
                        ElseIf lbComboBoxItems.SelectedIndex = -1 Then
                            objLastItemPosicion = 0
                        ElseIf lbComboBoxItems.SelectedIndex > 0 Then
                            objLastItemPosicion = lbComboBoxItems.SelectedIndex - (lbComboBoxItems.NroItemsMostrar - 1)
                            If objLastItemPosicion < 0 Then
                                objLastItemPosicion = 0
                            End If
                        Else
                            objLastItemPosicion = 0
                        End If
                        'Antes de setear el Top Index preguntamos si es diferente del actual ya que le setearlo siempre
                        '   nos puede traer dificultades debido a que hay la posibiblidad que le estemos seteando lo mismo
                        '   y tenemos riesgo de overflow.
                        If lbComboBoxItems.SelectedIndex <> objLastItemPosicion Then lbComboBoxItems.SelectedIndex = objLastItemPosicion
                    End If

                ' Page down by NroItemsMostrar-1 rows, clamped to the last item. With 6 items and
                ' NroItemsMostrar 8, index 2 gives 9, which becomes 5; no selection gives 0.
                Case enKeyAccion.EndBackwards, enKeyAccion.AbajoDeComboBox, enKeyAccion.AbajoBackwards, enKeyAccion.DerechaDeComboBox, enKeyAccion.DerechaBackwards, enKeyAccion.PgDn, enKeyAccion.PgDnDeComboBox, enKeyAccion.PgDnBackwards
                    If _bEsEnabled And Not _bEsDroppedDown Then
                        If lbComboBoxItems.ItemCount = 0 Then
                            objLastItemPosicion = -1
                        ElseIf lbComboBoxItems.SelectedIndex = -1 Then
                            objLastItemPosicion = 0
                        ElseIf lbComboBoxItems.SelectedIndex < lbComboBoxItems.ListItems.Count - 1 Then
                            objLastItemPosicion = lbComboBoxItems.SelectedIndex + (lbComboBoxItems.NroItemsMostrar - 1)
                        Else
                            objLastItemPosicion = lbComboBoxItems.SelectedIndex
                        End If
                        If objLastItemPosicion > lbComboBoxItems.ItemCount - 1 Then
                            objLastItemPosicion = lbComboBoxItems.ItemCount - 1
                        End If
                        'Antes de setear el Top Index preguntamos si es diferente del actual ya que le setearlo siempre
                        '   nos puede traer dificultades debido a que hay la posibiblidad que le estemos seteando lo mismo
                        '   y tenemos riesgo de overflow.
                        If lbComboBoxItems.SelectedIndex <> objLastItemPosicion Then lbComboBoxItems.SelectedIndex = objLastItemPosicion
                    End If
                ' Toggles the list: opens it when closed, closes it when open.
                Case enKeyAccion.DropDown, enKeyAccion.DropDownDeComboBox, enKeyAccion.DropDownBackwards, enKeyAccion.AltUp, enKeyAccion.AltDown
                    If Not _bEsDroppedDown Then
                        Call ManejarSwitchDropDown(False)
                    Else
                        Call ManejarSwitchDropDown(True)
                    End If
                ' Any other key from the label or the button is passed to the base OnKeyDown, so
                ' subscribers to this control's KeyDown see it. When sender is Me, the event
                ' already is the control's own KeyDown and is not raised again.
                Case Else
                    If sender IsNot Me Then
                        _actualKeyAccion = 0
                        Call MyBase.OnKeyDown(e)
                    End If
            End Select
        End If
        _actualKeyAccion = 0
    End Sub

    ''' <summary>
    ''' Every typed character from any part goes to the list box, which picks an item from that key.
    ''' </summary>
    Private Sub _ControlKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Me.lbComboBoxItems.SeleccionarParaKeyInput(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Marks the listed actions as input keys so they reach KeyDown instead of being used for form
    ''' navigation. Every other action leaves IsInputKey unchanged, but _actualKeyAccion still holds
    ''' it for KeyDown.
    ''' </summary>
    Private Sub _ControlPreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        _actualKeyAccion = DorraVik.AyudaEventos.ObtenerKeyAccionParaPreviewKeyDown(e)
        Select Case _actualKeyAccion
            Case enKeyAccion.TerminacionLlenado, enKeyAccion.TerminacionLlenadoBackwards
            Case enKeyAccion.Arriba, enKeyAccion.Abajo, enKeyAccion.Izquierda, enKeyAccion.Derecha
            Case enKeyAccion.ArribaDeComboBox, enKeyAccion.AbajoDeComboBox, enKeyAccion.IzquierdaDeComboBox, enKeyAccion.DerechaDeComboBox
            Case enKeyAccion.ArribaBackwards, enKeyAccion.AbajoBackwards, enKeyAccion.IzquierdaBackwards, enKeyAccion.DerechaBackwards
            Case enKeyAccion.AltUp, enKeyAccion.AltDown, enKeyAccion.AltLeft, enKeyAccion.AltRight
            Case enKeyAccion.Escape
            Case Else
                Exit Sub
        End Select
        e.IsInputKey = True
    End Sub
#End Region

#Region " Eventos lblItemSeleccionada "
    ''' <summary>
    ''' Clicking the label toggles the list in the same way as the button.
    ''' </summary>
    Private Sub _lblItemSelecionadaOnItemClick(ByVal sender As MimeNix.GTHighlightLabel)
        If _bEsInitializado Then Call ManejarSwitchDropDown(False)
    End Sub
#End Region

#Region " Eventos btnDropDown "
    ''' <summary>
    ''' The button responds on mouse down, and only when the control is enabled.
    ''' </summary>
    Private Sub _btnDropDownButtonMouseDown(ByVal sender As MimeNix.GTBoton)
        If _bEsInitializado And _bEsEnabled Then Call ManejarSwitchDropDown(False)
    End Sub
#End Region

#Region "  Evento del Object lbComboBoxItems "
    ''' <summary>
    ''' Runs while the list box has focus in the popup. For TerminacionLlenado, it stores the action
    ''' and raises the control's KeyDown; that call reaches _ControlKeyDown with sender Me, which
    ''' closes the list and moves focus. Enter, Escape and the drop-down keys only close the list.
    ''' </summary>
    Private Sub _lbComboBoxItemsKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim objKeyAccion As enKeyAccion
        objKeyAccion = DorraVik.AyudaEventos.ObtenerKeyAccionParaKeyDown(e)

        Select Case objKeyAccion
            Case enKeyAccion.TerminacionLlenado, enKeyAccion.TerminacionLlenadoBackwards
                _actualKeyAccion = objKeyAccion
                MyBase.OnKeyDown(e)
            Case enKeyAccion.Enter, enKeyAccion.EnterDeComboBox, enKeyAccion.EnterBackwards, enKeyAccion.DropDown, enKeyAccion.DropDownDeComboBox, enKeyAccion.DropDownBackwards, enKeyAccion.AltUp, enKeyAccion.AltDown, enKeyAccion.Escape
                If _bEsDroppedDown Then Call ManejarSwitchDropDown(True)
        End Select


    End Sub

    ''' <summary>
    ''' Clicking an item closes the list; the selection change itself comes through
    ''' OnSelectedItemChanged.
    ''' </summary>
    Private Sub _lbComboBoxItemsOnItemClick(ByVal sender As GTListBox, ByVal item As SimpleItem)
        Call ManejarSwitchDropDown(True)
    End Sub

    ''' <summary>
    ''' The label is updated before the event is raised, so handlers already see the new Text and
    ''' Icono.
    ''' </summary>
    Private Sub _lbComboBoxItemsOnSelectedItemChanged(ByVal sender As GTListBox, ByVal item As SimpleItem)
        ' Llevar Item Selecionada
        Call LlevarItemSelecionadaPresentacion()
        'Disparar DALNENIAComboBoxDropDownList.OnSelectItemChanged
        RaiseEvent OnSelectedItemChanged(Me, item)
    End Sub

    ''' <summary>
    ''' A change to the selected item's data only refreshes the label; OnSelectedItemChanged is not
    ''' raised.
    ''' </summary>
    Private Sub _lbComboBoxItemsOnSelectedItemDataChanged(ByVal sender As GTListBox, ByVal item As SimpleItem)
        Call LlevarItemSelecionadaPresentacion()
    End Sub

#End Region

    ''' <summary>
    ''' Does nothing when the list is already closed, so stray outside clicks are harmless.
    ''' </summary>
    Private Sub _clickOutsideControlOnMouseClickOutsideControl(ByVal button As MouseButtons)
        If _bEsDroppedDown Then Call ManejarSwitchDropDown(True)
    End Sub


#Region "    Propiedades de Clase "
    ''' <summary>
    ''' Values below the font's point size are ignored; with a 9 pt font, setting 6 leaves the
    ''' height unchanged. An accepted value re-lays out the parts and repaints at once.
    ''' </summary>
    Property HeightFixed() As Integer
        Get
            Return _iHeightFixed
        End Get
        Set(ByVal Value As Integer)
            If Value >= Me.Font.SizeInPoints Then
                _iHeightFixed = Value
                Call LlevarDimenciones()
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Changes only the stored flag, the children's Enabled and TabStop. Key handling and painting
    ''' check _bEsEnabled instead of the control's own Enabled state.
    ''' </summary>
    Property Enabled() As Boolean
        Get
            Return _bEsEnabled
        End Get
        Set(ByVal Value As Boolean)
            _bEsEnabled = Value
            Call LlevarEnabled()
        End Set
    End Property

    ''' <summary>
    ''' Setting the current value does nothing; any other value calls the toggle form of
    ''' ManejarSwitchDropDown.
    ''' </summary>
    Property EsDroppedDown() As Boolean
        Get
            Return _bEsDroppedDown
        End Get
        Set(ByVal Value As Boolean)
            If _bEsDroppedDown <> Value Then ManejarSwitchDropDown(False)
        End Set
    End Property

    Property ItemHeight() As Integer
        Get
            Return _iItemHeight
        End Get
        Set(ByVal Value As Integer)
            _iItemHeight = Value
            Me.lbComboBoxItems.ItemHeight = _iItemHeight
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the requested count, but the list box gets the count limited to the items
    ''' present, and 1 when the list is empty. Requesting 8 with 3 items gives 3, with 0 items gives
    ''' 1, and with 20 items gives 8. The list box is written only when its value differs.
    ''' </summary>
    Property NroItemsMostrar() As Integer
        Get
            Return Me._iNroItemsMostrar
        End Get
        Set(ByVal Value As Integer)
            'Cuando el LB tiene menos de iProposedvalue items bajarlo al numero de items
            Dim iValueFinal As Integer = -1
            Dim iItemCount As Integer = -1
            _iNroItemsMostrar = Value
            iItemCount = Me.lbComboBoxItems.ItemCount
            If (iItemCount > 0) And (iItemCount < _iNroItemsMostrar) Then
                iValueFinal = iItemCount
            ElseIf iItemCount = 0 Then
                iValueFinal = 1
            Else
                iValueFinal = _iNroItemsMostrar
            End If
            If Me.lbComboBoxItems.NroItemsMostrar <> iValueFinal Then Me.lbComboBoxItems.NroItemsMostrar = iValueFinal
        End Set
    End Property

    ''' <summary>
    ''' The selection lives in the list box; setting it fires the list box's change event, which
    ''' refreshes the label.
    ''' </summary>
    Property SelectedItem() As SimpleItem
        Get
            Return Me.lbComboBoxItems.SelectedItem
        End Get
        Set(ByVal Value As SimpleItem)
            Me.lbComboBoxItems.SelectedItem = Value
        End Set
    End Property

    Property SelectedIndex() As Integer
        Get
            Return Me.lbComboBoxItems.SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            Me.lbComboBoxItems.SelectedIndex = Value
        End Set
    End Property

    ReadOnly Property ItemCount() As Integer
        Get
            Return Me.lbComboBoxItems.ItemCount
        End Get
    End Property

    ''' <summary>
    ''' Returns the list box's own list object.
    ''' </summary>
    ReadOnly Property ListItems() As List(Of SimpleItem)
        Get
            Return Me.lbComboBoxItems.ListItems
        End Get
    End Property

    ''' <summary>
    ''' Writes the label directly; the next selection change overwrites this text through
    ''' LlevarItemSelecionadaPresentacion.
    ''' </summary>
    Property Text() As String
        Get
            Return Me.lblItemSelecionada.Text
        End Get
        Set(ByVal stNewText As String)
            Me.lblItemSelecionada.Text = stNewText
        End Set
    End Property

    Property Icono() As Image
        Get
            Return Me.lblItemSelecionada.Icono
        End Get
        Set(ByVal NewIcon As Image)
            Me.lblItemSelecionada.Icono = NewIcon
        End Set
    End Property

#End Region

#Region " Metodos Publicos de Clase "
    Public Sub OrdenAlfabetico()
        Me.lbComboBoxItems.OrdenAlfabetico()
    End Sub

    ''' <summary>
    ''' Pair with EndUpdate, which also recomputes the visible row count and clears a stale icon.
    ''' </summary>
    Public Sub BeginUpdate()
        Me.lbComboBoxItems.BeginUpdate()
    End Sub

    ''' <summary>
    ''' Runs the list box's EndUpdate with focus handling suppressed. If nothing is selected
    ''' afterwards, it clears the label icon. It then reapplies NroItemsMostrar for the new item
    ''' count, and on the first call it runs the workaround described below.
    ''' </summary>
    Public Sub EndUpdate()
        Dim iLeft As Integer = -1
        Dim iTop As Integer = -1
        _bSupressFocus = True
        Me.lbComboBoxItems.EndUpdate()
        If Me.lbComboBoxItems.SelectedItem Is Nothing Then
            Me.lblItemSelecionada.Icono = Nothing
        End If
        Me.NroItemsMostrar = _iNroItemsMostrar
        If Not _bEsHacked Then
            'Esta es una solucion al problema que el listbox se selecciona first item
            '   que ocurre en XP, pero no en Vista.  Por eso, en xp, obliga el seleccionar
            '   del usuario.  Para evitar esto hacemos el fangeo.
            'Hacking the selected item to -1
            iLeft = Me.lbComboBoxItems.Left : iTop = Me.lbComboBoxItems.Top
            Me.lbComboBoxItems.EsHacking = True
            Me.lbComboBoxItems.Visible = True
            ' Shows the list box mostly off the left edge, with only 5 px inside the control, and
            ' refreshes it with EsHacking set before restoring its position and hiding it. A
            ' 120-px-wide list goes to Left = -115.
            Me.lbComboBoxItems.Left = -Me.lbComboBoxItems.Width + 5
            Me.lbComboBoxItems.Top = 0
            Me.lbComboBoxItems.Refresh()
            Me.lbComboBoxItems.Top = iTop : Me.lbComboBoxItems.Left = iLeft
            Me.lbComboBoxItems.Visible = False
            Me.lbComboBoxItems.EsHacking = False
            _bEsHacked = True
        End If

        _bSupressFocus = False
    End Sub

    Public Sub Clear()
        Me.lbComboBoxItems.Clear()
    End Sub

    Public Function EliminarItem(ByVal item As SimpleItem) As Integer
        Call Me.lbComboBoxItems.EliminarItem(item)
    End Function

    Public Function EliminarItem(ByVal iIndex As Integer) As Integer
        Call Me.lbComboBoxItems.EliminarItem(iIndex)
    End Function

    ''' <summary>
    ''' Returns the index given by the list box. The visible row count is recomputed unless the list
    ''' box reports EsActualizado; EndUpdate recomputes it in any case.
    ''' </summary>
    Public Function AgregarItem(ByVal item As SimpleItem) As Integer
        Dim iIndexAgregado As Integer = -1
        iIndexAgregado = Me.lbComboBoxItems.AgregarItem(item)
        'Debemos llamar a NroItemsMostrar para que calcule si el top index estra apto
        If Not Me.lbComboBoxItems.EsActualizado Then Me.NroItemsMostrar = _iNroItemsMostrar
        Return iIndexAgregado
    End Function

    ''' <summary>
    ''' Same as the item overload, but the list box builds the item from the language name id, the
    ''' name, the id and an optional tag.
    ''' </summary>
    Public Function AgregarItem(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombre As String, ByVal iID As Integer, Optional ByVal tag As Object = Nothing) As Integer
        Dim iIndexAgregado As Integer = -1
        iIndexAgregado = Me.lbComboBoxItems.AgregarItem(iIDIdiomaNombreItem, strNombre, iID, tag)
        'Debemos llamar a NroItemsMostrar para que calcule si el top index estra apto
        If Not Me.lbComboBoxItems.EsActualizado Then Me.NroItemsMostrar = _iNroItemsMostrar
        Return iIndexAgregado
    End Function

    ''' <summary>
    ''' Inserts at iIndex and applies the same row-count recalculation as AgregarItem.
    ''' </summary>
    Public Function InsertarItem(ByVal iIndex As Integer, ByVal item As SimpleItem) As Integer
        Dim iIndexInsertado As Integer = -1
        iIndexInsertado = Me.lbComboBoxItems.InsertarItem(iIndex, item)
        'Debemos llamar a NroItemsMostrar para que calcule si el top index estra apto
        If Not Me.lbComboBoxItems.EsActualizado Then Me.NroItemsMostrar = _iNroItemsMostrar
        Return iIndexInsertado
    End Function

#End Region

#Region "    Metodos Privados de Clase "

    ''' <summary>
    ''' Copies the selected item's name and icon to the label. The left margin is 0 when there is an
    ''' icon and -2 without one or with no selection. Refresh repaints the label at once, not on the
    ''' next message loop.
    ''' </summary>
    Private Sub LlevarItemSelecionadaPresentacion()
        Dim itemselect As SimpleItem = Nothing
        itemselect = Me.lbComboBoxItems.SelectedItem
        If Not itemselect Is Nothing Then
            Me.lblItemSelecionada.Text = itemselect.NombreItem
            Me.lblItemSelecionada.Icono = itemselect.ItemIcono
            If Not itemselect.ItemIcono Is Nothing Then
                Me.lblItemSelecionada.ContenidoMargenIzquerdo = 0
            Else
                Me.lblItemSelecionada.ContenidoMargenIzquerdo = -2
            End If
        Else
            Me.lblItemSelecionada.Text = String.Empty
            Me.lblItemSelecionada.Icono = Nothing
            Me.lblItemSelecionada.ContenidoMargenIzquerdo = -2
        End If
        Me.lblItemSelecionada.Refresh()
    End Sub

    ''' <summary>
    ''' False toggles the list; True only closes it, and returns early if the list is already
    ''' closed, so closing twice never calls PopupClose or Controls.Add twice. The listener area
    ''' covers the control plus the list below it, so clicks on the list itself do not count as
    ''' outside.
    ''' </summary>
    Private Sub ManejarSwitchDropDown(ByVal bForceNoEsDroppedDown As Boolean)
        Dim poPosicionComboBoxItems As Point = New Point()
        If Not bForceNoEsDroppedDown Then
            _bEsDroppedDown = Not _bEsDroppedDown    'intercambio
        ElseIf _bEsDroppedDown Then
            _bEsDroppedDown = False
        Else : Exit Sub
        End If

        If _bEsDroppedDown Then
            _clickOutsideControl.StartListen(New System.Drawing.Size(Me.Width, _iHeightFixed + Me.lbComboBoxItems.Height))
        Else
            _clickOutsideControl.StopListen()
        End If

        If _bEsDroppedDown Then
            ' Me.Location is in the parent's coordinates, which is why the popup is given
            ' Me.Parent. A control at (10,40) with height 22 places the list at (10,62).
            poPosicionComboBoxItems = Me.Location
            poPosicionComboBoxItems.Y += _iHeightFixed
            ' The list box is removed from this control before the popup takes it, and it is added
            ' back on close, so it has one parent at a time.
            Me.Controls.Remove(Me.lbComboBoxItems)
            _popUp.PopupShow(Me.lbComboBoxItems, Me.Parent, poPosicionComboBoxItems)
            lbComboBoxItems.Visible = True
            lbComboBoxItems.Focus()
        Else
            _popUp.PopupClose()
            Me.Controls.Add(Me.lbComboBoxItems)
            lbComboBoxItems.Visible = False
            ' Focus returns to the label, so key handling goes back to the control's handlers.
            Me.lblItemSelecionada.Focus()
        End If

    End Sub
    ''' <summary>
    ''' With height 22 and width 120: the button is 18 high and 18 wide, made odd as 17, at Left
    ''' 120-19=101. The label is 19 high, 100 wide, at Left 1. The list box matches the control's
    ''' 120 width.
    ''' </summary>
    Private Sub LlevarDimenciones()
        If Not _bLlevarDimenciones Then
            _bLlevarDimenciones = True
            Me.Height = _iHeightFixed

            btnDropDown.Top = 2
            btnDropDown.Height = _iHeightFixed - 4
            btnDropDown.Width = _iHeightFixed - 4
            If btnDropDown.Width Mod 2 = 0 Then btnDropDown.Width -= 1
            btnDropDown.Left = Me.Width - (btnDropDown.Width + 2)

            lblItemSelecionada.Top = 1
            lblItemSelecionada.Height = _iHeightFixed - 3
            lblItemSelecionada.Width = Me.Width - (btnDropDown.Width + 3)
            lblItemSelecionada.Left = 1

            lbComboBoxItems.Width = Me.Width
            _bLlevarDimenciones = False
        End If
    End Sub

    ''' <summary>
    ''' TabStop follows the flag, so a disabled control is skipped by Tab; the repaint switches
    ''' OnPaint to the disabled look.
    ''' </summary>
    Private Sub LlevarEnabled()
        lblItemSelecionada.Enabled = _bEsEnabled
        lbComboBoxItems.Enabled = _bEsEnabled
        Me.TabStop = _bEsEnabled
        Me.Invalidate()
    End Sub


#End Region

End Class
