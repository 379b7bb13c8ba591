' Shows a list of SimpleItem entries through a fixed pool of GTHighlightLabel rows that are reused
' as the visible window moves. Items can be selected with a scroll bar, mouse clicks, navigation
' keys and type-ahead. The data list _lsItems and the row pool _lsUIItems are linked by
' _iIndexPrimerItemVisulizar: row r shows item _iIndexPrimerItemVisulizar + r, VisualizarItems
' copies the data into the rows, and the scroll bar value is kept one above that index. Most
' selection changes go through LlevarSelectedItemChanged, which scrolls the selected item into
' view and then raises OnSelectedItemChanged. Keys are handled in two steps: a PreviewKeyDown
' handler stores the key action, and the following KeyDown handler acts on it and clears it.
' Adding, inserting and removing items rebuild the rows, scroll bar, size and view at once, unless
' BeginUpdate was called, in which case EndUpdate does the rebuild and leaves the list scrolled to
' the top with nothing selected.
Imports DorraVik
Imports RalvoNia

Public Class GTListBox
    ''' <summary>
    ''' Prefix for the names of the row controls; CrearUIItem appends the current pool count, so the
    ''' first row is named hlLabel0.
    ''' </summary>
    Private Const UCE_ItemUIName As String = "hlLabel"

#Region "Variables"

    ''' <summary>
    ''' Set only at the end of the constructor. Until then the NroItemsMostrar and ItemHeight
    ''' setters just store the value and scroll bar changes are ignored, so nothing is rebuilt while
    ''' InitializeComponent runs.
    ''' </summary>
    Private _bEsInitializado As Boolean = False
    ''' <summary>
    ''' True while the control, its scroll bar, the hidden focus label or any row has focus; OnPaint
    ''' uses it to choose the focused look.
    ''' </summary>
    Private _bTieneFocus As Boolean = False
    ''' <summary>
    ''' Key action saved by _ItemPreviewKeyDown and consumed by _ItemKeyDown, which resets it to
    ''' KeyAccionNONE after each key.
    ''' </summary>
    Private _actualKeyAccion As AlroVio.enKeyAccion = AlroVio.enKeyAccion.KeyAccionNONE

    ''' <summary>
    ''' Every item in the list, in display order; each one is subscribed to through OnItemChanged
    ''' while it is here.
    ''' </summary>
    Private _lsItems As List(Of SimpleItem) = Nothing
    ''' <summary>
    ''' Row controls, created or disposed by LlevarUIItems until their count equals
    ''' _iNroItemsMostrar; they are reused for whichever items are in view.
    ''' </summary>
    Private _lsUIItems As List(Of GTHighlightLabel) = Nothing

    ''' <summary>
    ''' Index of the item shown in the top row; ResetearItems sets it to 0 and scrolling changes it.
    ''' </summary>
    Private _iIndexPrimerItemVisulizar As Integer = -1
    ''' <summary>
    ''' Index into _lsItems of the selected item, or -1 when nothing is selected.
    ''' </summary>
    Private _iIndexItemSeleccionado As Integer = -1

    ''' <summary>
    ''' Backs the shadowed Enabled property. It starts False, so a new control ignores clicks and
    ''' navigation keys, paints the disabled look and has TabStop off until Enabled is set to True.
    ''' </summary>
    Private _bEsEnabled As Boolean = False
    ''' <summary>
    ''' Number of rows shown at once; it also fixes the control height, by default 8 * 15 + 8 = 128
    ''' pixels.
    ''' </summary>
    Private _iNroItemsMostrar As Integer = 8
    Private _iItemHeight As Integer = 15
    ''' <summary>
    ''' When True, Tab and Shift+Tab are reported as input keys, so they reach KeyDown instead of
    ''' moving focus out of the control.
    ''' </summary>
    Private _bTabIsInputKey As Boolean = False
    ''' <summary>
    ''' True between BeginUpdate and EndUpdate; while set, adding, inserting and removing items skip
    ''' the rebuild of rows, scroll bar and view.
    ''' </summary>
    Private _bEsActualizado As Boolean = False
    ''' <summary>
    ''' While True, OnPaint draws nothing.
    ''' </summary>
    Private _bEsHacking As Boolean = False
#End Region

#Region "EventoNotificacions"

    ''' <summary>
    ''' Raised when a row is clicked, after the clicked item has become the selection. Also raised
    ''' when Enter, F4 or their Ctrl/Shift forms are pressed while an item is selected.
    ''' </summary>
    Public Event OnItemClick(ByVal sender As GTListBox, ByVal item As SimpleItem)
    ''' <summary>
    ''' Raised by LlevarSelectedItemChanged with the new selected item, or with Nothing when the
    ''' selection is cleared.
    ''' </summary>
    Public Event OnSelectedItemChanged(ByVal sender As GTListBox, ByVal item As SimpleItem)
    ''' <summary>
    ''' Raised when the selected item reports a change through its OnItemChanged event while it is
    ''' in view.
    ''' </summary>
    Public Event OnSelectedItemDataChanged(ByVal sender As GTListBox, ByVal item As SimpleItem)

#End Region

#Region "Constructer"

    ''' <summary>
    ''' Both lists must exist before LlevarDimenciones and LlevarEnabled run, since they read the
    ''' item count and walk the row pool. No rows are created here; they are first created by a call
    ''' to AgregarItem, InsertarItem or EndUpdate, or by a change to NroItemsMostrar or ItemHeight.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' ResizeRedraw repaints the whole rounded frame on every resize instead of only the
        ' uncovered strip, and double buffering keeps the layered drawing in OnPaint from
        ' flickering.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True

        _lsItems = New List(Of SimpleItem)
        _lsUIItems = New List(Of GTHighlightLabel)

        Me.InitalizarColores()
        Me.LlevarDimenciones()
        Me.LlevarEnabled()
        Me.InicializarNoItemTieneFocus()
        Me.InicializarEventosDeControl()

        'El constructer es indicashivo para que trabaje bien el OnRezise()
        _bEsInitializado = True
    End Sub

    ''' <summary>
    ''' Gives the scroll bar's buttons, thumb and track vertical gradients taken from
    ''' DorraVik.ColorYFuenteSchemaAntes; the buttons and track have transparent borders, while the
    ''' thumb keeps an opaque one.
    ''' </summary>
    Private Sub InitalizarColores()

        Me.usbScroll.ButtonAppearance.BorderAlpha = Infragistics.Win.Alpha.Transparent
        Me.usbScroll.ButtonAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.usbScroll.ButtonAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.usbScroll.ButtonAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

        Me.usbScroll.ThumbAppearance.BorderAlpha = Infragistics.Win.Alpha.Opaque
        Me.usbScroll.ThumbAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        Me.usbScroll.ThumbAppearance.BorderColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2

        Me.usbScroll.ThumbAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.usbScroll.ThumbAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.usbScroll.ThumbAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

        Me.usbScroll.TrackAppearance.BorderAlpha = Infragistics.Win.Alpha.Transparent
        Me.usbScroll.TrackAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        Me.usbScroll.TrackAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
        Me.usbScroll.TrackAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

    End Sub

    ''' <summary>
    ''' The label is placed far outside the client area but left visible, because a hidden control
    ''' cannot take focus. It receives focus whenever the control itself does, so key handling still
    ''' works when no row is focusable. TabStop is off so the tab order never lands on it directly.
    ''' </summary>
    Private Sub InicializarNoItemTieneFocus()
        Me.lblNoItemTieneFocus.Left = -1000
        Me.lblNoItemTieneFocus.Top = -1000
        Me.lblNoItemTieneFocus.Visible = True
        Me.lblNoItemTieneFocus.TabStop = False
    End Sub

    ''' <summary>
    ''' The same focus handlers are attached to the control, the scroll bar, the hidden label and,
    ''' in CrearUIItem, each row, so _bTieneFocus reflects focus anywhere inside; the hidden label
    ''' also gets the row key handlers.
    ''' </summary>
    Private Sub InicializarEventosDeControl()

        AddHandler Me.Resize, AddressOf _ControlResize
        AddHandler Me.FontChanged, AddressOf _ControlFontChanged
        AddHandler Me.GotFocus, AddressOf _ControlGotFocus
        AddHandler Me.LostFocus, AddressOf _ControlLostFocus
        AddHandler Me.PreviewKeyDown, AddressOf _ControlPreviewKeyDown
        AddHandler Me.KeyPress, AddressOf Me._KeyPress

        'Scroll
        AddHandler Me.usbScroll.GotFocus, AddressOf _ControlGotFocus
        AddHandler Me.usbScroll.LostFocus, AddressOf _ControlLostFocus
        AddHandler Me.usbScroll.ValueChanged, AddressOf _usbScrollValueChanged
        AddHandler Me.usbScroll.KeyDown, AddressOf _usbScrollKeyDown
        AddHandler Me.usbScroll.KeyPress, AddressOf _KeyPress

        'No Item Actualizado (Para Tab/ShiftTab)
        AddHandler Me.lblNoItemTieneFocus.GotFocus, AddressOf _ControlGotFocus
        AddHandler Me.lblNoItemTieneFocus.LostFocus, AddressOf _ControlLostFocus
        AddHandler Me.lblNoItemTieneFocus.PreviewKeyDown, AddressOf _ItemPreviewKeyDown
        AddHandler Me.lblNoItemTieneFocus.KeyDown, AddressOf _ItemKeyDown
        AddHandler Me.lblNoItemTieneFocus.KeyPress, AddressOf _KeyPress

    End Sub

#End Region

#Region "Events"

    'Dibuja el background
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)

        'forzamos a que sea transparente
        If Me.BackColor <> Color.Transparent Then
            ' Any other BackColor assigned from outside is replaced by Transparent on the next
            ' background paint.
            Me.BackColor = Color.Transparent
        End If

        MyBase.OnPaintBackground(e)

    End Sub

    'Control OnPaint
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        If _bEsHacking = False Then

            ' The frame has three looks: disabled (panel fill), focused (three stacked rounded
            ' rectangles) and normal (inner-layer fill). Each rectangle is one pixel narrower and
            ' shorter than the client area so its right and bottom border stay inside.
            Dim objRoundedCornersDrawing As New DorraVik.RoundedCornersDrawing

            'dibujamos el control
            If Me._bEsEnabled = False Then

                'Disabled
                objRoundedCornersDrawing.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), _
                                                       DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanel, _
                                                       DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)

            ElseIf _bTieneFocus Then

                'Focused
                'Back
                objRoundedCornersDrawing.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), _
                                                       Color.Transparent, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)

                'Front2
                objRoundedCornersDrawing.DrawRectangle(e.Graphics, New Rectangle(1, 1, Me.ClientRectangle.Width - 3, Me.ClientRectangle.Height - 3), _
                                                       DorraVik.ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, _
                                                       Color.FromArgb(75, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), _
                                                       1, 2)

                'Front1
                objRoundedCornersDrawing.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), _
                                                       Color.Transparent, Color.FromArgb(200, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), _
                                                       1, 3)

            Else

                ' Enabled without focus: inner-layer fill with the plain border colour.
                objRoundedCornersDrawing.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), _
                                                       DorraVik.ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, _
                                                       DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)

            End If

        End If

    End Sub

    'Control OnResize
    Private Sub _ControlResize(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' LlevarDimenciones sets Height from the row count, so any height given from outside is
        ' overwritten. That assignment raises Resize again, but the second pass sets the same
        ' height and stops there.
        Me.LlevarDimenciones()

    End Sub

    'Control FontChange
    Private Sub _ControlFontChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Recorremos todos los objetos Highlights para cambiar su font
        Dim objItemUI As GTHighlightLabel = Nothing

        ' Rows follow the control's font, then the frame is repainted.
        For Each objItemUI In _lsUIItems
            objItemUI.Font = Me.Font
        Next

        Me.Invalidate()

    End Sub

    Private Sub _ControlGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Focus given to the control itself is passed on to the hidden label so that keys arrive
        ' through _ItemPreviewKeyDown and _ItemKeyDown; the label's own GotFocus then runs this
        ' handler again with the label as sender.
        If sender Is Me Then Me.lblNoItemTieneFocus.Focus()

        _bTieneFocus = True
        Me.Invalidate()

    End Sub

    Private Sub _ControlLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Losing focus in one inner part clears the flag. If focus moves to another inner part,
        ' its GotFocus follows and sets the flag again, since Windows delivers the loss before the
        ' gain.
        _bTieneFocus = False
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' For the control itself, only Tab and Shift+Tab are decided here, using the action
    ''' AyudaEventos returns for the key.
    ''' </summary>
    Private Sub _ControlPreviewKeyDown(ByVal sender As System.Object, ByVal e As PreviewKeyDownEventArgs)

        Dim enKeyAccion As AlroVio.enKeyAccion = AlroVio.enKeyAccion.KeyAccionNONE

        enKeyAccion = AyudaEventos.ObtenerKeyAccionParaPreviewKeyDown(e)

        Select Case enKeyAccion
            Case AlroVio.enKeyAccion.TabKeyAccion, AlroVio.enKeyAccion.ShiftTabKeyAccion
                e.IsInputKey = _bTabIsInputKey
        End Select

    End Sub

    ''' <summary>
    ''' The scroll bar, the hidden label and every row share this handler, so typing a character
    ''' anywhere in the control runs the type-ahead search; the Char is widened to a one-character
    ''' String.
    ''' </summary>
    Private Sub _KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        SeleccionarParaKeyInput(e.KeyChar)

    End Sub

    ''' <summary>
    ''' The item comes from the clicked row's ItemDato. The selection is moved before OnItemClick is
    ''' raised, so handlers already see the clicked item as SelectedItem.
    ''' </summary>
    Private Sub _OnItemClick(ByVal sender As MimeNix.GTHighlightLabel)

        Dim objSimpleItem As SimpleItem = Nothing

        'Control Enabled
        If _bEsEnabled = False Then Exit Sub

        'click al item
        objSimpleItem = sender.ItemDato
        Me.LlevarSelectedItemChanged(_lsItems.IndexOf(objSimpleItem))

        RaiseEvent OnItemClick(Me, sender.ItemDato)

    End Sub

    ''' <summary>
    ''' Tab and Shift+Tab return early, leaving focus movement to TabIsInputKey. When enabled, every
    ''' other key is marked as input so arrows, Home, End and Page keys reach _ItemKeyDown instead
    ''' of being taken for dialog navigation; when disabled, they are left as they are.
    ''' </summary>
    Private Sub _ItemPreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)

        _actualKeyAccion = AyudaEventos.ObtenerKeyAccionParaPreviewKeyDown(e)

        Select Case _actualKeyAccion
            Case AlroVio.enKeyAccion.TabKeyAccion, AlroVio.enKeyAccion.ShiftTabKeyAccion
                e.IsInputKey = _bTabIsInputKey
                Exit Sub
        End Select

        'Control Enabled
        If Me._bEsEnabled = False Then Exit Sub

        e.IsInputKey = True 'para poder capturar todas las demas teclas

    End Sub

    ''' <summary>
    ''' Acts on the action stored by _ItemPreviewKeyDown, not on e, so it depends on that handler
    ''' having run first for the same key. bItemRaise decides whether the key is passed to
    ''' MyBase.OnKeyDown, which raises this control's own KeyDown for outside handlers; navigation
    ''' keys move the selection and are not passed on.
    ''' </summary>
    Private Sub _ItemKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim iTask As Integer = -1
        Dim bItemRaise As Boolean = False

        'Task
        Select Case _actualKeyAccion
            Case AlroVio.enKeyAccion.TabKeyAccion, _
                 AlroVio.enKeyAccion.ShiftTabKeyAccion, _
                 AlroVio.enKeyAccion.EnterKeyAccion, _
                 AlroVio.enKeyAccion.CntrlEnterKeyAccion, _
                 AlroVio.enKeyAccion.ShiftEnterKeyAccion, _
                 AlroVio.enKeyAccion.AltIzquierdaKeyAccion, _
                 AlroVio.enKeyAccion.AltDerechaKeyAccion, _
                 AlroVio.enKeyAccion.EscKeyAccion, _
                 AlroVio.enKeyAccion.F4KeyAccion, _
                 AlroVio.enKeyAccion.CntrlF4KeyAccion, _
                 AlroVio.enKeyAccion.ShiftF4KeyAccion

                ' These actions are passed on by default. Esc, Alt+Left and Alt+Right keep that
                ' even when enabled, and the Enter/F4 group is reconsidered below.
                bItemRaise = True

        End Select

        'Control Enabled
        If Me._bEsEnabled = False Then
            ' While disabled, only the actions listed above reach outside handlers, and the
            ' selection never moves.
            If bItemRaise Then
                MyBase.OnKeyDown(e)
            End If
            Exit Sub
        End If

        ' KeyAccionNONE means the preview did not recognise the key, so there is nothing to do.
        If _actualKeyAccion <> AlroVio.enKeyAccion.KeyAccionNONE Then

            Select Case _actualKeyAccion
                Case AlroVio.enKeyAccion.TabKeyAccion, _
                     AlroVio.enKeyAccion.ShiftTabKeyAccion

                    bItemRaise = True

                Case AlroVio.enKeyAccion.EnterKeyAccion, _
                     AlroVio.enKeyAccion.F4KeyAccion, _
                     AlroVio.enKeyAccion.CntrlEnterKeyAccion, _
                     AlroVio.enKeyAccion.CntrlF4KeyAccion, _
                     AlroVio.enKeyAccion.ShiftEnterKeyAccion, _
                     AlroVio.enKeyAccion.ShiftF4KeyAccion

                    ' With a selection, Enter or F4 acts like a click on the selected item,
                    ' without changing the selection, and the key is not passed on; with no
                    ' selection, it goes to outside handlers.
                    If Me._iIndexItemSeleccionado >= 0 Then

                        'Task Comun 
                        RaiseEvent OnItemClick(Me, _lsItems(Me._iIndexItemSeleccionado))
                        bItemRaise = False

                    Else
                        bItemRaise = True
                    End If

                ' With nothing selected, the first item is selected; otherwise the previous one
                ' is, stopping at index 0.
                Case AlroVio.enKeyAccion.UpKeyAccion, AlroVio.enKeyAccion.IzquierdaKeyAccion
                    'item Anterior

                    If Me._iIndexItemSeleccionado = -1 Then
                        'No hay Selected
                        Me.LlevarSelectedItemChanged(0)
                    Else

                        'Hay Selected item
                        If Me._iIndexItemSeleccionado > 0 Then
                            Me.LlevarSelectedItemChanged(Me._iIndexItemSeleccionado - 1)
                        End If

                    End If

                ' With nothing selected, the first item is selected; otherwise the next one is,
                ' stopping at the last index. On an empty list, the call to select 0 is refused by
                ' LlevarSelectedItemChanged.
                Case AlroVio.enKeyAccion.AbajoKeyAccion, AlroVio.enKeyAccion.DerechaKeyAccion
                    'proximo Item

                    If Me._iIndexItemSeleccionado = -1 Then
                        'No hay Selected
                        Me.LlevarSelectedItemChanged(0)
                    Else

                        'Hay Selected item
                        If Me._iIndexItemSeleccionado < (Me._lsItems.Count - 1) Then
                            Me.LlevarSelectedItemChanged(Me._iIndexItemSeleccionado + 1)
                        End If
                    End If

                ' Home selects the item in the top visible row rather than the first item of the
                ' list.
                Case AlroVio.enKeyAccion.InicioKeyAccion, AlroVio.enKeyAccion.ShiftInicioKeyAccion
                    'Inicio

                    Me.LlevarSelectedItemChanged(Me._iIndexPrimerItemVisulizar)

                Case AlroVio.enKeyAccion.CntrlInicioKeyAccion
                    'inicio absulto

                    Me.LlevarSelectedItemChanged(0)

                ' End selects the bottom visible row, limited to the last item: top row 10 with 8
                ' rows gives 17, cut to 14 when there are 15 items.
                Case AlroVio.enKeyAccion.FinKeyAccion, AlroVio.enKeyAccion.ShiftFinKeyAccion
                    'Fin

                    iTask = Me._iIndexPrimerItemVisulizar + Me._iNroItemsMostrar - 1
                    If iTask > _lsItems.Count - 1 Then iTask = _lsItems.Count - 1

                    Me.LlevarSelectedItemChanged(iTask)

                Case AlroVio.enKeyAccion.CntrlFinKeyAccion
                    'Ultimo

                    Me.LlevarSelectedItemChanged(Me._lsItems.Count - 1)

                ' If the selection is already on the top row, it goes back one page less one row;
                ' otherwise it jumps to the top row. The result is limited to 0. With 8 rows and
                ' top row 10, selected 12 gives 10 and selected 10 gives 3; with top row 2 and
                ' selected 2, the result is -5, cut to 0.
                Case AlroVio.enKeyAccion.PaginaPrevKeyAccion, _
                     AlroVio.enKeyAccion.CntrlUpKeyAccion, _
                     AlroVio.enKeyAccion.CntrlIzquierdaKeyAccion, _
                     AlroVio.enKeyAccion.CntrlPaginaPrevKeyAccion, _
                     AlroVio.enKeyAccion.ShiftUpKeyAccion, _
                     AlroVio.enKeyAccion.ShiftIzquierdaKeyAccion, _
                     AlroVio.enKeyAccion.ShiftPaginaPrevKeyAccion
                    'Avance Vista

                    If Me._iIndexItemSeleccionado = Me._iIndexPrimerItemVisulizar Then
                        'Estamos en el inicio de le pagina
                        iTask = Me._iIndexPrimerItemVisulizar - Me._iNroItemsMostrar + 1
                    Else
                        iTask = Me._iIndexPrimerItemVisulizar
                    End If

                    If iTask < 0 Then iTask = 0

                    'llevamos el index que deveria de ser seleccionado
                    Me.LlevarSelectedItemChanged(iTask)

                ' If the selection is already on the bottom row, it moves to the top index plus
                ' two pages less two rows; otherwise it jumps to the bottom row. The result is
                ' limited to the last index. With 8 rows and top row 0, selected 3 gives 7 and
                ' selected 7 gives 14; VisualizarItems then scrolls so 14 is the bottom row, with
                ' 7 on top.
                Case AlroVio.enKeyAccion.PaginaNextKeyAccion, _
                     AlroVio.enKeyAccion.CntrlAbajoKeyAccion, _
                     AlroVio.enKeyAccion.CntrlDerechaKeyAccion, _
                     AlroVio.enKeyAccion.CntrlPaginaNextKeyAccion, _
                     AlroVio.enKeyAccion.ShiftAbajoKeyAccion, _
                     AlroVio.enKeyAccion.ShiftDerechaKeyAccion, _
                     AlroVio.enKeyAccion.ShiftPaginaNextKeyAccion
                    'Page Vista

                    If Me._iIndexItemSeleccionado = (Me._iIndexPrimerItemVisulizar + Me._iNroItemsMostrar - 1) Then
                        'Estamos al final de le pagina
                        iTask = Me._iIndexPrimerItemVisulizar + ((Me._iNroItemsMostrar - 1) * 2)
                    Else
                        iTask = Me._iIndexPrimerItemVisulizar + Me._iNroItemsMostrar - 1
                    End If

                    If iTask > (Me._lsItems.Count - 1) Then iTask = Me._lsItems.Count - 1

                    'llevamos el index que deveria de ser seleccionado
                    Me.LlevarSelectedItemChanged(iTask)

            End Select
        End If

        ' Clearing the stored action keeps a later KeyDown without a matching preview from
        ' repeating this key.
        _actualKeyAccion = AlroVio.enKeyAccion.KeyAccionNONE

        ' Passes the key on to outside KeyDown handlers of this control.
        If bItemRaise Then
            MyBase.OnKeyDown(e)
        End If

    End Sub

    ''' <summary>
    ''' Runs when an item in the list reports a change. Only a visible item updates its row, and
    ''' only the row text; icon and tooltip wait for the next VisualizarItems. Example: with top row
    ''' 5 and 8 rows, a change to item 9 rewrites row 4, and raises OnSelectedItemDataChanged if
    ''' item 9 is selected.
    ''' </summary>
    Private Sub _OnItemChanged(ByVal item As SimpleItem)

        Dim iIndex As Integer = -1

        'encontramos el index
        iIndex = _lsItems.IndexOf(item)

        'Es visible
        If iIndex >= Me._iIndexPrimerItemVisulizar And iIndex < (Me._iIndexPrimerItemVisulizar + Me._iNroItemsMostrar) Then
            Me._lsUIItems(iIndex - Me._iIndexPrimerItemVisulizar).Text = item.NombreItem
            Me.Invalidate()

            'Es mismo que selected item
            If iIndex = Me._iIndexItemSeleccionado Then RaiseEvent OnSelectedItemDataChanged(Me, item)
        End If

    End Sub

    ''' <summary>
    ''' The scroll value is one-based, so value 6 puts item 5 in the top row. The view is redrawn
    ''' without pulling it back to the selection, so the selected item may scroll out of sight.
    ''' </summary>
    Private Sub _usbScrollValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If _bEsInitializado Then

            If Me._iIndexPrimerItemVisulizar <> (Me.usbScroll.Value - 1) Then
                Me._iIndexPrimerItemVisulizar = Me.usbScroll.Value - 1
                VisualizarItems(False)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Keys pressed on the scroll bar go straight to this control's KeyDown for outside handlers
    ''' and never move the selection.
    ''' </summary>
    Private Sub _usbScrollKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        MyBase.OnKeyDown(e)

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Write-only switch that suppresses the frame drawn by OnPaint.
    ''' </summary>
    Public WriteOnly Property EsHacking() As Boolean
        Set(ByVal value As Boolean)
            _bEsHacking = value
        End Set
    End Property

    ''' <summary>
    ''' True between BeginUpdate and EndUpdate.
    ''' </summary>
    Public ReadOnly Property EsActualizado() As Boolean
        Get
            Return _bEsActualizado
        End Get
    End Property

    ''' <summary>
    ''' Returns a new list holding the same item objects. Adding or removing through it leaves the
    ''' control unchanged, while changes made to the items themselves are shared.
    ''' </summary>
    Public ReadOnly Property ListItems() As List(Of SimpleItem)
        Get

            Dim lsItems As List(Of SimpleItem) = Nothing
            Dim objSimpeItem As SimpleItem = Nothing

            lsItems = New List(Of SimpleItem)

            For Each objSimpeItem In _lsItems
                lsItems.Add(objSimpeItem)
            Next

            Return lsItems

        End Get
    End Property

    ''' <summary>
    ''' After a change, and only once construction has ended, the row pool is resized first so that
    ''' LlevarDimenciones can size the new rows and the height. The scroll bar then gets its new
    ''' page size and returns to the top, and VisualizarItems brings the selection back into view.
    ''' </summary>
    Public Property NroItemsMostrar() As Integer
        Get
            Return _iNroItemsMostrar
        End Get
        Set(ByVal value As Integer)

            If _iNroItemsMostrar <> value Then
                _iNroItemsMostrar = value

                If _bEsInitializado Then
                    Me.LlevarUIItems()
                    Me.LlevarDimenciones()
                    Me.ResetearScrollBar()
                    Me.VisualizarItems(True)
                End If

            End If

        End Set
    End Property

    ''' <summary>
    ''' Re-lays the rows and the height for the new row height; the items shown do not change.
    ''' </summary>
    Public Property ItemHeight() As Integer
        Get
            Return _iItemHeight
        End Get
        Set(ByVal value As Integer)
            If _iItemHeight <> value Then
                _iItemHeight = value
                If _bEsInitializado Then
                    Me.LlevarUIItems()
                    Me.LlevarDimenciones()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shadows Control.Enabled, so the base property is left as it is and the control still takes
    ''' focus and mouse input. This flag is what blocks clicks and navigation keys, and
    ''' LlevarEnabled copies it to each row. Code that reaches the control through a Control
    ''' reference sets the base property instead.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean
        Get
            Return _bEsEnabled
        End Get
        Set(ByVal value As Boolean)
            If _bEsEnabled <> value Then
                _bEsEnabled = value
                Me.LlevarEnabled()
            End If
        End Set
    End Property

    Public Property TabIsInputKey() As Boolean
        Get
            Return _bTabIsInputKey
        End Get
        Set(ByVal value As Boolean)
            _bTabIsInputKey = value
        End Set
    End Property

    Public ReadOnly Property ItemCount() As Integer
        Get
            Return _lsItems.Count
        End Get
    End Property

    ''' <summary>
    ''' Any negative value is stored as -1, so -5 clears the selection; other values go unchanged to
    ''' LlevarSelectedItemChanged.
    ''' </summary>
    Public Property SelectedIndex() As Integer
        Get
            Return _iIndexItemSeleccionado
        End Get
        Set(ByVal value As Integer)
            If value <> _iIndexItemSeleccionado Then
                If value >= 0 Then
                    Me.LlevarSelectedItemChanged(value)
                Else
                    Me.LlevarSelectedItemChanged(-1)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' IndexOf returns -1 for Nothing or for an item not in the list, so setting either clears the
    ''' selection.
    ''' </summary>
    Public Property SelectedItem() As SimpleItem
        Get

            If _iIndexItemSeleccionado >= 0 Then
                Return _lsItems(Me._iIndexItemSeleccionado)
            End If

            Return Nothing

        End Get
        Set(ByVal value As SimpleItem)
            Me.LlevarSelectedItemChanged(_lsItems.IndexOf(value))
        End Set
    End Property

#End Region

#Region "Functions"

    ''' <summary>
    ''' Measures only the row controls, so it reflects the texts they currently hold rather than
    ''' every item in the list. The widest AnchoParaFullTexto gets 8 pixels of margin added,
    ''' matching the 4-pixel inset on each side: 120 becomes 128. With no rows, or with all widths
    ''' 0, it returns 0.
    ''' </summary>
    Public Function MinimoAnchoParaFullTexto() As Integer

        MinimoAnchoParaFullTexto = 0

        For Each objItemUI As GTHighlightLabel In _lsUIItems
            If objItemUI.AnchoParaFullTexto > MinimoAnchoParaFullTexto Then
                MinimoAnchoParaFullTexto = objItemUI.AnchoParaFullTexto
            End If
        Next

        If MinimoAnchoParaFullTexto > 0 Then
            MinimoAnchoParaFullTexto += 8 'margen
        End If

        Return MinimoAnchoParaFullTexto

    End Function

    ''' <summary>
    ''' Item handlers are removed before the list is emptied so the dropped items no longer reach
    ''' _OnItemChanged. The selection is cleared through LlevarSelectedItemChanged, which raises
    ''' OnSelectedItemChanged with Nothing if something was selected. Rows are hidden and made
    ''' unfocusable but kept, and the scroll bar is left as it was.
    ''' </summary>
    Public Sub Clear()

        Dim objSimpleItem As SimpleItem = Nothing
        Dim objItemUI As GTHighlightLabel = Nothing

        'Eliminamos items
        For Each objSimpleItem In _lsItems
            RemoveHandler objSimpleItem.OnItemChanged, AddressOf _OnItemChanged
        Next

        _lsItems.Clear()
        Me.LlevarSelectedItemChanged(-1)

        'Ocultamos items
        For Each objItemUI In _lsUIItems
            objItemUI.PuedeTienerFocus = False
            objItemUI.Visible = False
        Next

    End Sub

    ''' <summary>
    ''' Starts a batch: item changes are stored but not shown until EndUpdate.
    ''' </summary>
    Public Sub BeginUpdate()

        Me._bEsActualizado = True

    End Sub

    ''' <summary>
    ''' Calling it without a prior BeginUpdate does nothing. Otherwise the rows are rebuilt and
    ''' ResetearItems scrolls to the top and sets the selection to -1 directly, so no
    ''' OnSelectedItemChanged is raised for that reset.
    ''' </summary>
    Public Sub EndUpdate()

        If Me._bEsActualizado Then
            Me.LlevarUIItems()
            Me.ResetearItems()
            Me.LlevarDimenciones()
            Me.VisualizarItems(True)
        End If

        Me._bEsActualizado = False

    End Sub

    ''' <summary>
    ''' Returns the new item's index, Count - 1. The selection does not change; outside an update,
    ''' the rows, scroll bar (back to the top), size and view are rebuilt, with the selected item
    ''' scrolled back into view.
    ''' </summary>
    Public Function AgregarItem(ByVal item As SimpleItem) As Integer

        'agregamos el item
        AddHandler item.OnItemChanged, AddressOf _OnItemChanged
        _lsItems.Add(item)

        If Me._bEsActualizado = False Then
            Me.LlevarUIItems()
            Me.ResetearScrollBar()
            Me.LlevarDimenciones()
            Me.VisualizarItems(True)
        End If

        'Retornamos el index
        Return _lsItems.Count - 1

    End Function

    ''' <summary>
    ''' Inserting at or before the selected index shifts that index by one so the same item stays
    ''' selected: with 4 selected, an insert at 2 makes the selection 5. The index goes to
    ''' List.Insert, which throws for values below 0 or above Count.
    ''' </summary>
    Public Function InsertarItem(ByVal iIndex As Integer, ByVal item As SimpleItem) As Integer

        'agregamos el item
        AddHandler item.OnItemChanged, AddressOf _OnItemChanged
        _lsItems.Insert(iIndex, item)
        If iIndex <= Me._iIndexItemSeleccionado Then Me._iIndexItemSeleccionado += 1

        If Me._bEsActualizado = False Then
            Me.LlevarUIItems()
            Me.ResetearScrollBar()
            Me.LlevarDimenciones()
            Me.VisualizarItems(True)
        End If

        'Retornamos el index
        Return iIndex

    End Function

    ''' <summary>
    ''' Builds a SimpleItem from the given values and adds it through the other overload.
    ''' </summary>
    Public Function AgregarItem(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombre As String, ByVal iID As Integer, Optional ByVal tag As Object = Nothing) As Integer
        AgregarItem = Me.AgregarItem(New SimpleItem(iIDIdiomaNombreItem, strNombre, iID, tag))
    End Function

    ''' <summary>
    ''' The index is read before removal so the selection can be adjusted afterwards. Removing the
    ''' selected item clears the selection and raises the event; removing an earlier item only
    ''' lowers the index, since the same item stays selected. During an update none of this runs,
    ''' and EndUpdate later clears the selection.
    ''' </summary>
    Public Sub EliminarItem(ByVal item As SimpleItem)

        Dim iIndexItem As Integer = -1

        'Eliminamos el item
        If _lsItems.Contains(item) Then

            'evitamos que cambie nada sobre el selected item bs lo eliminado mas abajo
            iIndexItem = _lsItems.IndexOf(item)

            'eliminamos el item
            RemoveHandler item.OnItemChanged, AddressOf _OnItemChanged
            _lsItems.Remove(item)

            If Me._bEsActualizado = False Then

                Me.LlevarUIItems()
                Me.ResetearScrollBar()
                Me.LlevarDimenciones()

                If Me._iIndexItemSeleccionado = iIndexItem Then
                    'El elegido fue remobido
                    Me.LlevarSelectedItemChanged(-1)
                ElseIf iIndexItem < Me._iIndexItemSeleccionado Then
                    'El elegido cambio de index
                    Me._iIndexItemSeleccionado -= 1 '-> por que aseguramos mas abajo que este visible
                    Me.VisualizarItems(True)
                Else
                    Me.VisualizarItems(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Indices at or past the end are ignored; a negative index reaches the list indexer, which
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub EliminarItem(ByVal iIndex As Integer)
        If iIndex < _lsItems.Count Then Me.EliminarItem(_lsItems(iIndex))
    End Sub

    ''' <summary>
    ''' Sorts the items by NombreItem through a SortedList and rebuilds _lsItems from its values in
    ''' key order. The selected item is found again by reference, so it stays selected at its new
    ''' index without raising OnSelectedItemChanged, and VisualizarItems scrolls it into view.
    ''' </summary>
    Public Sub OrdenAlfabetico()

        Dim objItem As SimpleItem = Nothing
        Dim objTagItemActual As SimpleItem = Nothing
        Dim lsOrdenAlfabetico As New SortedList(Of String, SimpleItem)

        'Ordenamos los items
        For Each objItem In _lsItems
            ' Names are sorted with the default string comparer. A repeated name is stored with
            ' the current key count appended: a second "Ana" after 3 keys becomes "Ana3". If that
            ' key is taken, the number counts up until the key is free.
            If lsOrdenAlfabetico.ContainsKey(objItem.NombreItem) Then
                Dim iSufijo As Integer = lsOrdenAlfabetico.Count
                Do While lsOrdenAlfabetico.ContainsKey(objItem.NombreItem & iSufijo.ToString)
                    iSufijo += 1
                Loop
                lsOrdenAlfabetico.Add(objItem.NombreItem & iSufijo.ToString, objItem)
            Else
                lsOrdenAlfabetico.Add(objItem.NombreItem, objItem)
            End If
        Next

        'Tomamos el TagItem
        If Me._iIndexItemSeleccionado >= 0 Then
            ' Kept by reference because its index is about to change.
            objTagItemActual = _lsItems(Me._iIndexItemSeleccionado)
        End If

        'tomamos la nueva lista de Items
        _lsItems.Clear()

        For Each objItem In lsOrdenAlfabetico.Values
            _lsItems.Add(objItem)
        Next

        'busamos el TagItem
        If Not objTagItemActual Is Nothing Then
            Me._iIndexItemSeleccionado = _lsItems.IndexOf(objTagItemActual)
        End If

        VisualizarItems(True)

    End Sub

    ''' <summary>
    ''' Type-ahead: looks for the next item whose name starts with the text, ignoring case. It
    ''' searches first from after the selection to the end, then from the start up to just before
    ''' the selection. With Ana, Beto, Bruno, Carla and Beto selected, B selects Bruno, and B again
    ''' wraps to Beto. With nothing selected, only the first pass runs, over the whole list; empty
    ''' text does nothing.
    ''' </summary>
    Public Sub SeleccionarParaKeyInput(ByVal strCharacter As String)

        Dim objSimpleItem As SimpleItem = Nothing
        Dim i1 As Integer = -1
        Dim i2 As Integer = -1
        Dim bItemEncontrado As Boolean = False

        If strCharacter.Length > 0 Then

            i1 = Me._iIndexItemSeleccionado + 1
            For i1 = i1 To _lsItems.Count - 1
                objSimpleItem = _lsItems(i1)

                If objSimpleItem.NombreItem.ToUpper.StartsWith(strCharacter.ToUpper) Then
                    'Encontrado
                    bItemEncontrado = True
                    Exit For
                End If

            Next

            If bItemEncontrado = False Then

                i1 = 0
                For i1 = i1 To Me._iIndexItemSeleccionado - 1

                    objSimpleItem = _lsItems(i1)

                    If objSimpleItem.NombreItem.ToUpper.StartsWith(strCharacter.ToUpper) Then
                        'Encontrado
                        bItemEncontrado = True
                        Exit For
                    End If
                Next
            End If

            If bItemEncontrado Then
                ' i1 still holds the index where Exit For left the loop.
                Me.LlevarSelectedItemChanged(i1)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Selects the first item whose whole name equals the text, ignoring case; no match and empty
    ''' text both clear the selection.
    ''' </summary>
    Public Sub SeleccionarParaTexto(ByVal strTexto As String)

        Dim objSimpleItem As SimpleItem = Nothing
        Dim i1 As Integer = -1
        Dim i2 As Integer = -1
        Dim bItemEncontrado As Boolean = False

        If strTexto.Length > 0 Then

            For i1 = 0 To _lsItems.Count - 1
                objSimpleItem = _lsItems(i1)

                If objSimpleItem.NombreItem.ToUpper = strTexto.ToUpper Then
                    'Encontrado
                    bItemEncontrado = True
                    Exit For
                End If

            Next

            If bItemEncontrado Then
                Me.LlevarSelectedItemChanged(i1)
            Else
                Me.LlevarSelectedItemChanged(-1)
            End If

        Else
            Me.LlevarSelectedItemChanged(-1)
        End If


    End Sub

    ''' <summary>
    ''' Extra rows are disposed from the end and missing ones are appended. Then every row gets its
    ''' height, position, enabled state and visibility again.
    ''' </summary>
    Private Sub LlevarUIItems()

        Dim iIndex As Integer = -1

        'Check si hay que eliminar o crear UI Items
        If _lsUIItems.Count > Me._iNroItemsMostrar Then

            'eliminamos Items UI
            For iIndex = _lsUIItems.Count - 1 To Me._iNroItemsMostrar Step -1
                Me.EliminarUIItem(iIndex)
            Next

        ElseIf _lsUIItems.Count < Me._iNroItemsMostrar Then

            'Creamos nuevo Items UI
            For iIndex = _lsUIItems.Count To Me._iNroItemsMostrar - 1
                Me.CrearUIItem(iIndex)
            Next

        End If

        'Llevamos dimenciones y datos
        For iIndex = 0 To Me._iNroItemsMostrar - 1
            Me.LlevarUIItem(iIndex)
        Next

    End Sub

    ''' <summary>
    ''' Rows sit 4 pixels below the top and stack by ItemHeight: row 2 at height 15 has Top 34. A
    ''' row is visible only while the list has more items than its row index, so 3 items leave rows
    ''' 3 to 7 of 8 hidden.
    ''' </summary>
    Private Sub LlevarUIItem(ByVal iIndex As Integer)

        Dim objItemUI As GTHighlightLabel = Nothing

        objItemUI = _lsUIItems(iIndex)

        'llevamos las dimenciones
        objItemUI.Height = _iItemHeight
        objItemUI.Top = 4 + (iIndex * _iItemHeight)

        'Llevamos la visibility
        objItemUI.Enabled = Me._bEsEnabled
        objItemUI.Visible = iIndex < _lsItems.Count

    End Sub

    ''' <summary>
    ''' Each row is inset 4 pixels like the frame, left out of the tab order, and given the click
    ''' handler plus the same focus and key handlers as the hidden label. Its width comes later from
    ''' LlevarDimenciones and its content from VisualizarItems.
    ''' </summary>
    Private Sub CrearUIItem(ByVal iIndex As Integer)

        Dim objItemUI As GTHighlightLabel = Nothing

        'Creamos el item
        objItemUI = New GTHighlightLabel
        objItemUI.Name = UCE_ItemUIName & _lsUIItems.Count.ToString
        objItemUI.TieneHoover = True
        objItemUI.Left = 4
        objItemUI.TabStop = False

        AddHandler objItemUI.OnItemClick, AddressOf Me._OnItemClick
        AddHandler objItemUI.GotFocus, AddressOf Me._ControlGotFocus
        AddHandler objItemUI.LostFocus, AddressOf Me._ControlLostFocus
        AddHandler objItemUI.PreviewKeyDown, AddressOf Me._ItemPreviewKeyDown
        AddHandler objItemUI.KeyDown, AddressOf Me._ItemKeyDown
        AddHandler objItemUI.KeyPress, AddressOf Me._KeyPress

        'Creamos el item
        _lsUIItems.Add(objItemUI)
        Me.Controls.Add(objItemUI)

    End Sub

    ''' <summary>
    ''' Handlers are removed and ItemDato cleared so the row is detached from this control and from
    ''' its item before it leaves the Controls collection and is disposed.
    ''' </summary>
    Private Sub EliminarUIItem(ByVal iIndex As Integer)

        Dim objItemUI As GTHighlightLabel = Nothing

        objItemUI = _lsUIItems(iIndex)

        RemoveHandler objItemUI.OnItemClick, AddressOf Me._OnItemClick
        RemoveHandler objItemUI.GotFocus, AddressOf Me._ControlGotFocus
        RemoveHandler objItemUI.LostFocus, AddressOf Me._ControlLostFocus
        RemoveHandler objItemUI.PreviewKeyDown, AddressOf Me._ItemPreviewKeyDown
        RemoveHandler objItemUI.KeyDown, AddressOf Me._ItemKeyDown
        RemoveHandler objItemUI.KeyPress, AddressOf Me._KeyPress

        objItemUI.ItemDato = Nothing

        'Eliminamos el item
        Me.Controls.Remove(objItemUI)
        _lsUIItems.Remove(objItemUI)
        objItemUI.Dispose()
        objItemUI = Nothing

    End Sub

    ''' <summary>
    ''' With the flag set, the top row moves just enough to show the selection: with 8 rows, top 0
    ''' and 12 selected, the top becomes 12 - 8 + 1 = 5, showing 5 to 12; a selection above the top
    ''' becomes the top. Rows are then filled from the top index to the last item or last row,
    ''' whichever comes first, and only the selected row is made focusable and activated. Refresh
    ''' paints at once rather than later.
    ''' </summary>
    Private Sub VisualizarItems(ByVal bEnsureItemSeleccionadoVisualizar As Boolean)

        Dim objItemUI As GTHighlightLabel = Nothing
        Dim i1 As Integer = -1
        Dim i2 As Integer = -1

        If bEnsureItemSeleccionadoVisualizar Then

            If Me._iIndexItemSeleccionado > -1 Then
                If Me._iIndexPrimerItemVisulizar > Me._iIndexItemSeleccionado Then Me._iIndexPrimerItemVisulizar = Me._iIndexItemSeleccionado
                If (Me._iIndexPrimerItemVisulizar + Me._iNroItemsMostrar) <= Me._iIndexItemSeleccionado And Me._iIndexPrimerItemVisulizar < Me._iIndexItemSeleccionado Then Me._iIndexPrimerItemVisulizar = Me._iIndexItemSeleccionado - Me._iNroItemsMostrar + 1
            End If

        End If

        If _lsItems.Count > 0 Then

            'Buscamos el ultimo indexd
            If (Me._iIndexPrimerItemVisulizar + Me._iNroItemsMostrar) >= _lsItems.Count Then
                i2 = _lsItems.Count - 1
            Else
                i2 = Me._iIndexPrimerItemVisulizar + Me._iNroItemsMostrar - 1
            End If

            'visualizamos items
            For i1 = Me._iIndexPrimerItemVisulizar To i2
                objItemUI = _lsUIItems(i1 - Me._iIndexPrimerItemVisulizar)

                'llevamos los datos
                objItemUI.ItemDato = _lsItems(i1)
                objItemUI.Text = objItemUI.ItemDato.NombreItem
                objItemUI.Icono = objItemUI.ItemDato.ItemIcono
                objItemUI.ToolTip = objItemUI.ItemDato.ToolTip

                If i1 = Me._iIndexItemSeleccionado Then
                    objItemUI.PuedeTienerFocus = True
                    objItemUI.EsActivado = True
                Else
                    objItemUI.PuedeTienerFocus = False
                End If

            Next

            'visualizamos el scroll bar
            If Me._iIndexItemSeleccionado > -1 And Me._iIndexPrimerItemVisulizar <> (Me.usbScroll.Value - 1) Then
                Me.usbScroll.Value = Me._iIndexPrimerItemVisulizar + 1
            End If

        End If

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Goes back to the top with no selection; the selection is cleared without
    ''' LlevarSelectedItemChanged, so no event is raised.
    ''' </summary>
    Private Sub ResetearItems()

        'Cambia la manera de visualizar los items
        ResetearScrollBar()
        Me._iIndexPrimerItemVisulizar = 0
        Me._iIndexItemSeleccionado = -1

    End Sub

    ''' <summary>
    ''' The range is 1 to the item count, and Value returns to 1. LargeChange is the smaller of the
    ''' row count and the item count: 20 items with 8 rows gives Maximum 20 and LargeChange 8. An
    ''' empty list sets all four to 1. If Value actually changes, the scroll handler moves the top
    ''' row back to index 0.
    ''' </summary>
    Private Sub ResetearScrollBar()

        If _lsItems.Count > 0 Then
            Me.usbScroll.Minimum = 1
            Me.usbScroll.Maximum = _lsItems.Count
            Me.usbScroll.Value = 1
            If Me._iNroItemsMostrar < _lsItems.Count Then
                Me.usbScroll.LargeChange = Me._iNroItemsMostrar
            Else
                Me.usbScroll.LargeChange = _lsItems.Count
            End If
        Else
            Me.usbScroll.Minimum = 1
            Me.usbScroll.Maximum = 1
            Me.usbScroll.Value = 1
            Me.usbScroll.LargeChange = 1
        End If

    End Sub

    ''' <summary>
    ''' Does nothing when the index is already selected, and on an empty list accepts only -1. The
    ''' index is stored and made visible before the event is raised, so handlers see the control
    ''' already scrolled to the new selection.
    ''' </summary>
    Private Sub LlevarSelectedItemChanged(ByVal iIndexItemSeleccionado As Integer)

        'llevamos el selected index
        If Me._iIndexItemSeleccionado <> iIndexItemSeleccionado Then

            'Caso que no hay mas items
            If _lsItems.Count = 0 And iIndexItemSeleccionado >= 0 Then Exit Sub

            Me._iIndexItemSeleccionado = iIndexItemSeleccionado

            'Visualizamos
            Me.VisualizarItems(True)

            'Llevamos el event de selected index
            If Me._iIndexItemSeleccionado >= 0 Then
                RaiseEvent OnSelectedItemChanged(Me, _lsItems(Me._iIndexItemSeleccionado))
            Else
                RaiseEvent OnSelectedItemChanged(Me, Nothing)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Height is rows times ItemHeight plus 8, a 4-pixel margin above and below: 8 rows of 15 give
    ''' 128. The scroll bar is 18 pixels wide, 2 pixels from the right, top and bottom, and is shown
    ''' only when there are more items than rows. Rows span the width less 8, and 18 less again when
    ''' the scroll bar shows: width 200 with 20 items and 8 rows gives 174.
    ''' </summary>
    Private Sub LlevarDimenciones()

        Dim iAnchoUIItems As Integer = -1
        Dim objItemUI As GTHighlightLabel = Nothing

        'Llevamos height
        Me.Height = (Me._iNroItemsMostrar * Me._iItemHeight) + 8

        'usbScroll
        Me.usbScroll.Top = 2
        Me.usbScroll.Width = 18
        Me.usbScroll.Left = Me.ClientRectangle.Width - (Me.usbScroll.Width + 2)
        Me.usbScroll.Height = Me.ClientRectangle.Height - 4
        Me.usbScroll.Visible = _lsItems.Count > Me._iNroItemsMostrar
        Me.usbScroll.TabStop = False

        'llevamos dimenciones items items
        iAnchoUIItems = Me.Width - 8
        If _lsItems.Count > Me._iNroItemsMostrar Then
            iAnchoUIItems -= Me.usbScroll.Width
        End If

        For Each objItemUI In _lsUIItems
            objItemUI.Width = iAnchoUIItems
        Next

    End Sub

    ''' <summary>
    ''' Copies the flag to every row and to the hidden label, turns TabStop on or off with it, and
    ''' repaints so OnPaint switches between the disabled and normal looks.
    ''' </summary>
    Private Sub LlevarEnabled()

        Dim objItemUI As GTHighlightLabel = Nothing

        For Each objItemUI In _lsUIItems
            objItemUI.Enabled = Me._bEsEnabled
        Next

        Me.lblNoItemTieneFocus.Enabled = Me._bEsEnabled
        Me.TabStop = Me._bEsEnabled
        Me.Invalidate()

    End Sub

#End Region

End Class
