Option Strict On
Option Explicit On 

Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinScrollBar
Imports RalvoNia
Imports DorraVik

Public Class GTListBoxCheck

#Region "COMENTARIOS-DEFINICIONES"

    'Constantes
    Private Const UCE_CheckBoxName As String = "uceCheckBox"

#End Region 'COMENTARIOS-DEFINICIONES

#Region "ATRIBUTOS"
    'CONTROL
    Private _bEsInitializado As Boolean = False
    ''' <summary>
    ''' Set by the focus handlers of the control, the scroll bar, the hidden label and every row
    ''' editor; OnPaint reads it to choose the focused border.
    ''' </summary>
    Private _bTieneFocus As Boolean = False

    'MANEJO TECLADO
    Private _actualKeyAccion As AlroVio.enKeyAccion = Nothing

    'UI
    Private _hooverAppearance As Appearance = Nothing

    'DATOS
    Private _bEsActualizadoChecked As Boolean = False
    ''' <summary>
    ''' Set when Spacebar is pressed on a row editor and consumed by
    ''' _CheckBoxBeforeCheckStateChanged, which cancels the editor's own toggle and toggles the
    ''' selected item instead. The neighbouring _bEsActualizadoChecked is the guard that makes the
    ''' check handlers ignore changes made by this class's own code.
    ''' </summary>
    Private _bCheckActualItem As Boolean = False
    Private _lsItems As List(Of SimpleItemCheckList) = Nothing
    ''' <summary>
    ''' Row editor pool; LlevarUIItems keeps its count equal to _iNroItemsMostrar, and row i
    ''' displays _lsItems(_iIndexPrimerItemVisulizar + i).
    ''' </summary>
    Private _lsUIItems As List(Of UltraCheckEditor) = Nothing
    ''' <summary>
    ''' Index of the data item shown in the top row; kept equal to usbScroll.Value - 1 because the
    ''' scroll range starts at 1.
    ''' </summary>
    Private _iIndexPrimerItemVisulizar As Integer = 0
    ''' <summary>
    ''' -1 means no item is selected.
    ''' </summary>
    Private _iIndexItemSeleccionado As Integer = -1
    ''' <summary>
    ''' Starts False and the constructor applies it, so the control begins disabled and out of the
    ''' tab order until Enabled is set.
    ''' </summary>
    Private _bEsEnabled As Boolean = False

    ''' <summary>
    ''' Number of row editors and the basis of the control height: with the defaults, 8 * 15 + 8 =
    ''' 128 pixels.
    ''' </summary>
    Private _iNroItemsMostrar As Integer = 8 '8-30
    Private _iItemHeight As Integer = 15
    ''' <summary>
    ''' When False, Tab and Shift+Tab are left as dialog keys, so focus moves out of the control.
    ''' </summary>
    Private _bTabIsInputKey As Boolean = False
    ''' <summary>
    ''' True between BeginUpdate and EndUpdate; adding and removing items then skip the UI refresh.
    ''' </summary>
    Private _bEsActualizado As Boolean = False

    ''' <summary>
    ''' When True, OnPaint draws none of its own border or fill.
    ''' </summary>
    Private _bEsHacking As Boolean = False

    'ITEM TODOS
    Private _bItemTodosLlevar As Boolean = False
    Private _bItemTodosMostrar As Boolean = False
    Private _strItemTodosTexto As String = "["

#End Region 'ATRIBUTOS

#Region "EVENTOS"
    ''' <summary>
    ''' Raised from the timer tick after a check change, carrying the item whose change started
    ''' LlevarItemChecked.
    ''' </summary>
    Public Event OnItemCheck(ByVal sender As GTListBoxCheck, ByVal item As SimpleItemCheckList)
    ''' <summary>
    ''' Raised every time a data item reports OnItemChanged through _OnItemChanged.
    ''' </summary>
    Public Event OnItemDataChanged(ByVal sender As GTListBoxCheck, ByVal item As SimpleItemCheckList)
#End Region 'EVENTOS

#Region "METODOS DE INICIALIZACION"
    ''' <summary>
    ''' The lists must exist before LlevarDimenciones and LlevarEnabled loop over them, and
    ''' _bEsInitializado is set last so that events raised during setup are ignored. No row editors
    ''' exist yet; they are first created by EndUpdate, AgregarItem or the NroItemsMostrar and
    ''' ItemHeight setters.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The border is drawn around the whole client rectangle, so a resize must repaint
        ' everything, not only the newly exposed area.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True

        _lsItems = New List(Of SimpleItemCheckList)
        _lsUIItems = New List(Of UltraCheckEditor)

        InitalizarColores()
        LlevarDimenciones()
        LlevarEnabled()
        InicializarNoItemTieneFocus()
        InicializarEventosDeControl()

        _bEsInitializado = True
    End Sub

    Private Sub InitalizarColores()
        usbScroll.ButtonAppearance.BorderAlpha = Alpha.Transparent
        usbScroll.ButtonAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        usbScroll.ButtonAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        usbScroll.ButtonAppearance.BackGradientStyle = GradientStyle.Vertical
        usbScroll.ThumbAppearance.BorderAlpha = Alpha.UseAlphaLevel
        usbScroll.ThumbAppearance.BorderColor = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        usbScroll.ThumbAppearance.BorderColor2 = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
        usbScroll.ThumbAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        usbScroll.ThumbAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        usbScroll.ThumbAppearance.BackGradientStyle = GradientStyle.Vertical
        usbScroll.TrackAppearance.BorderAlpha = Alpha.Transparent
        usbScroll.TrackAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        usbScroll.TrackAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
        usbScroll.TrackAppearance.BackGradientStyle = GradientStyle.Vertical

        ' Hover look for rows: the two scheme colours at alpha 40 of 255, so the row text stays
        ' readable through the tint.
        _hooverAppearance = New Appearance()
        _hooverAppearance.BackColorAlpha = Alpha.UseAlphaLevel
        _hooverAppearance.BackColor = Color.FromArgb(40, ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1)
        _hooverAppearance.BackColor2 = Color.FromArgb(40, ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2)
        _hooverAppearance.BackGradientStyle = GradientStyle.Horizontal

    End Sub

    ''' <summary>
    ''' The label is moved off-screen but stays visible, because a hidden control cannot take focus.
    ''' It holds keyboard focus for the control when no row editor has it, and TabStop False means
    ''' only code focuses it.
    ''' </summary>
    Private Sub InicializarNoItemTieneFocus()
        lblNoItemTieneFocus.Left = -1000
        lblNoItemTieneFocus.Top = -1000
        lblNoItemTieneFocus.Visible = True
        lblNoItemTieneFocus.TabStop = False
    End Sub

    Private Sub InicializarEventosDeControl()
        'CONTROL
        AddHandler Me.Resize, AddressOf _ControlResize
        AddHandler Me.FontChanged, AddressOf _ControlFontChanged
        AddHandler Me.GotFocus, AddressOf _ControlGotFocus
        AddHandler Me.LostFocus, AddressOf _ControlLostFocus
        AddHandler Me.PreviewKeyDown, AddressOf _ControlPreviewKeyDown
        AddHandler Me.KeyPress, AddressOf _KeyPress
        'SCROLL
        AddHandler usbScroll.GotFocus, AddressOf _ControlGotFocus
        AddHandler usbScroll.LostFocus, AddressOf _ControlLostFocus
        AddHandler usbScroll.ValueChanged, AddressOf _usbScrollValueChanged
        AddHandler usbScroll.KeyDown, AddressOf _usbScrollKeyDown
        AddHandler usbScroll.KeyPress, AddressOf _KeyPress
        'LABEL NO TIENE FOCO
        AddHandler lblNoItemTieneFocus.GotFocus, AddressOf _ControlGotFocus
        AddHandler lblNoItemTieneFocus.LostFocus, AddressOf _ControlLostFocus
        ' The label routes its keys through the same item handlers as the editors, so navigation
        ' works before any row editor has been clicked.
        AddHandler lblNoItemTieneFocus.PreviewKeyDown, AddressOf _ItemPreviewKeyDown
        AddHandler lblNoItemTieneFocus.KeyDown, AddressOf _ItemKeyDown
        AddHandler lblNoItemTieneFocus.KeyPress, AddressOf _KeyPress

        'ITEM CHECK
        AddHandler tmrOnItemCheck.Tick, AddressOf _tmrOnItemCheckTick
    End Sub

#End Region 'METODOS DE INICIALIZACION

#Region "EVENTOS CONTROL"

    ''' <summary>
    ''' BackColor is forced to Transparent so the area outside the rounded border shows the parent.
    ''' The comparison avoids setting the property again, and so invalidating again, on every paint.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        If Me.BackColor <> Color.Transparent Then
            Me.BackColor = Color.Transparent
        End If
        MyBase.OnPaintBackground(e)
    End Sub

    ''' <summary>
    ''' Chooses one of three looks: disabled uses the panel fill, focused uses three layered passes,
    ''' and the normal state uses a single bordered fill.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If Not _bEsHacking Then
            Dim RCD As New RoundedCornersDrawing
            If Not _bEsEnabled Then
                RCD.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), ColorYFuenteSchemaAntes.ColorFondoPanel, ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
            ElseIf _bTieneFocus Then
                ' The focused look draws the outer border, then an inner fill inset by one pixel
                ' with an alpha-75 tint, then the border again at alpha 200 so the edge sits on
                ' top of the fill.
                RCD.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), Color.Transparent, ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
                'MANEJO ESPECIAL PARA EL LLENADO DE LA FORMA CON GRADIENT EN DEGRADADO
                RCD.DrawRectangle(e.Graphics, New Rectangle(1, 1, Me.ClientRectangle.Width - 3, Me.ClientRectangle.Height - 3), ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, Color.FromArgb(75, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1, 2)
                'PINTAR EL BORDE CON FOCUS
                RCD.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), Color.Transparent, Color.FromArgb(200, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1, 3)
            Else
                RCD.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
            End If
        End If
    End Sub

    ''' <summary>
    ''' LlevarDimenciones also resets Me.Height from the row count, so any height the caller sets is
    ''' replaced by the computed one.
    ''' </summary>
    Private Sub _ControlResize(ByVal sender As Object, ByVal e As System.EventArgs)
        LlevarDimenciones()
    End Sub

    ''' <summary>
    ''' Each editor keeps its own Infragistics font data, so the control font is copied into it
    ''' field by field; editors created later take the font in CrearUIItem.
    ''' </summary>
    Private Sub _ControlFontChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CB As UltraCheckEditor = Nothing
        For Each CB In _lsUIItems
            CB.Appearance.FontData.Name = Me.Font.Name
            CB.Appearance.FontData.SizeInPoints = Me.Font.SizeInPoints
            If Me.Font.Bold Then
                CB.Appearance.FontData.Bold = DefaultableBoolean.True
            Else
                CB.Appearance.FontData.Bold = DefaultableBoolean.False
            End If
            If Me.Font.Italic Then
                CB.Appearance.FontData.Italic = DefaultableBoolean.True
            Else
                CB.Appearance.FontData.Italic = DefaultableBoolean.False
            End If
        Next
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' When the control itself gets focus, focus is handed on to the hidden label so that keys
    ''' reach _ItemPreviewKeyDown and _ItemKeyDown.
    ''' </summary>
    Private Sub _ControlGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender Is Me Then
            lblNoItemTieneFocus.Focus()
        End If
        _bTieneFocus = True
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Moving focus between two inner controls runs LostFocus on the old one before GotFocus on the
    ''' new one, so the flag briefly drops and comes back.
    ''' </summary>
    Private Sub _ControlLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        _bTieneFocus = False
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Only decides whether Tab is an input key; every other key keeps the default handling.
    ''' </summary>
    Private Sub _ControlPreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        Dim EKA As AlroVio.enKeyAccion = Nothing
        EKA = AyudaEventos.ObtenerKeyAccionParaPreviewKeyDown(e)

        'VALIDAR MANERJO DE INPUTKEYS
        Select Case EKA
            Case AlroVio.enKeyAccion.TabAdelante, AlroVio.enKeyAccion.TabReversa
                e.IsInputKey = _bTabIsInputKey
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Typed characters jump to the next item whose name starts with that character.
    ''' </summary>
    Private Sub _KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        SeleccionarParaKeyInput(CStr(e.KeyChar))
    End Sub

#Region "EVENTOS ITEM"

    ''' <summary>
    ''' Stores the decoded action for _ItemKeyDown. For Spacebar on an editor, the action is cleared
    ''' so _ItemKeyDown does not toggle as well, and _bCheckActualItem lets the editor's
    ''' BeforeCheckStateChanged toggle the selected item instead. On the label, Spacebar stays
    ''' stored and _ItemKeyDown toggles. When enabled, every other key is marked as input so arrows,
    ''' Home and Page keys reach KeyDown.
    ''' </summary>
    Private Sub _ItemPreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        _actualKeyAccion = AyudaEventos.ObtenerKeyAccionParaPreviewKeyDown(e)

        Select Case _actualKeyAccion
            Case AlroVio.enKeyAccion.TabAdelante, AlroVio.enKeyAccion.TabReversa
                e.IsInputKey = _bTabIsInputKey
                Exit Sub
            Case AlroVio.enKeyAccion.Spacebar
                ' The comparison is on the exact type, so only a genuine UltraCheckEditor sender
                ' takes this path.
                If sender.GetType.Equals(GetType(UltraWinEditors.UltraCheckEditor)) Then
                    _actualKeyAccion = Nothing
                    _bCheckActualItem = True
                End If
        End Select

        'VALIDAR QUE SE DEJA LA KEY PASAR DEPENDIENDO DE LA PROPIEDAD _bEsEnabled
        If Not _bEsEnabled Then Exit Sub

        'ENVIAMOS EL KEY PRESS AL CONTROL PADRE
        e.IsInputKey = True

    End Sub

    ''' <summary>
    ''' Runs the list navigation for the stored action; every move goes through
    ''' LlevarSelectedItemChanged, which also scrolls the new selection into view.
    ''' </summary>
    Private Sub _ItemKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim iIndex As Integer = -1

        Dim bCastKeyDownBaseClass As Boolean = False

        ' Only these actions are forwarded to MyBase.OnKeyDown, which raises the control's own
        ' KeyDown event for its subscribers; navigation keys are consumed here.
        If _actualKeyAccion <> AlroVio.enKeyAccion.None Then
            Select Case _actualKeyAccion
                Case AlroVio.enKeyAccion.TabAdelante, _
                     AlroVio.enKeyAccion.TabReversa, _
                     AlroVio.enKeyAccion.BackSpace, _
                     AlroVio.enKeyAccion.CtrlBackSpace, _
                     AlroVio.enKeyAccion.ShiftBackSpace, _
                     AlroVio.enKeyAccion.AltArrowUp, _
                     AlroVio.enKeyAccion.AltArrowDown, _
                     AlroVio.enKeyAccion.Delete

                    bCastKeyDownBaseClass = True
            End Select
        End If

        'VALIDAR QUE SE DEJA LA KEY PASAR DEPENDIENDO DE LA PROPIEDAD _bEsEnabled
        If Not _bEsEnabled Then
            ' While disabled, only the forwarded keys are passed on and no navigation happens; the
            ' stored action is not reset on this path.
            If bCastKeyDownBaseClass Then MyBase.OnKeyDown(e)
            Exit Sub
        End If

        If _actualKeyAccion <> AlroVio.enKeyAccion.None Then

            Select Case _actualKeyAccion

                Case AlroVio.enKeyAccion.Spacebar

                    ' Spacebar toggles the selected data item; LlevarItemChecked then pushes the
                    ' new state to the rows and raises the events.
                    If _iIndexItemSeleccionado >= 0 Then
                        _lsItems(_iIndexItemSeleccionado).ItemChecked = Not _lsItems(_iIndexItemSeleccionado).ItemChecked
                        LlevarItemChecked(_lsItems(_iIndexItemSeleccionado))
                    End If

                ' Moves up one item and stops at index 0; ArrowDown mirrors this and stops at the
                ' last item.
                Case AlroVio.enKeyAccion.ArrowUp, AlroVio.enKeyAccion.ArrowLeft
                    If _iIndexItemSeleccionado = -1 Then
                        'POSIBLEMENTE ESTO NUNCA PASARIA
                        LlevarSelectedItemChanged(0)
                    ElseIf _iIndexItemSeleccionado > 0 Then
                        LlevarSelectedItemChanged(_iIndexItemSeleccionado - 1)
                    End If
                Case AlroVio.enKeyAccion.ArrowDown, AlroVio.enKeyAccion.ArrowRight
                    If _iIndexItemSeleccionado = -1 Then
                        'ESTO POSIBLEMENTE NUNCA PASARIA
                        LlevarSelectedItemChanged(0)
                    ElseIf _iIndexItemSeleccionado < _lsItems.Count - 1 Then
                        LlevarSelectedItemChanged(_iIndexItemSeleccionado + 1)
                    End If

                ' Home goes to the top visible row, not to the start of the list; CtrlHome goes to
                ' index 0.
                Case AlroVio.enKeyAccion.Home, _
                     AlroVio.enKeyAccion.ShiftHome
                    'VA A LA PRIMERA POSICION, EL PRIMER ITEM VISUALIZADO
                    LlevarSelectedItemChanged(_iIndexPrimerItemVisulizar)

                Case AlroVio.enKeyAccion.CtrlHome
                    LlevarSelectedItemChanged(0)

                Case AlroVio.enKeyAccion.End, _
                     AlroVio.enKeyAccion.ShiftEnd

                    ' Last visible row: with the first visible item at 10 and 8 rows, index 17,
                    ' clamped to the last item.
                    iIndex = _iIndexPrimerItemVisulizar + _iNroItemsMostrar - 1

                    If iIndex > _lsItems.Count - 1 Then iIndex = _lsItems.Count - 1

                    LlevarSelectedItemChanged(iIndex)


                Case AlroVio.enKeyAccion.CtrlEnd
                    LlevarSelectedItemChanged(_lsItems.Count - 1)

                Case AlroVio.enKeyAccion.PageUp, _
                     AlroVio.enKeyAccion.CtrlPageUp, _
                     AlroVio.enKeyAccion.ShiftPageUp, _
                     AlroVio.enKeyAccion.CtrlArrowUp, _
                     AlroVio.enKeyAccion.ShiftArrowUp, _
                     AlroVio.enKeyAccion.CtrlArrowLeft, _
                     AlroVio.enKeyAccion.ShiftArrowLeft

                    ' If the top visible row is already selected, it jumps back a page while
                    ' keeping one row of overlap: top 10 and 8 rows give 3, and VisualizarItems
                    ' then makes 3 the top row. Otherwise it just selects the top row.
                    If _iIndexItemSeleccionado = _iIndexPrimerItemVisulizar Then
                        iIndex = _iIndexPrimerItemVisulizar - _iNroItemsMostrar + 1
                    Else
                        iIndex = _iIndexPrimerItemVisulizar
                    End If

                    If iIndex < 0 Then iIndex = 0

                    LlevarSelectedItemChanged(iIndex)

                Case AlroVio.enKeyAccion.PageDown, _
                     AlroVio.enKeyAccion.CtrlPageDown, _
                     AlroVio.enKeyAccion.ShiftPageDown, _
                     AlroVio.enKeyAccion.CtrlArrowDown, _
                     AlroVio.enKeyAccion.ShiftArrowDown, _
                     AlroVio.enKeyAccion.CtrlArrowRight, _
                     AlroVio.enKeyAccion.ShiftArrowRight

                    ' If the bottom visible row is already selected, it jumps forward a page: top
                    ' 10 and 8 rows give 10 + 7 * 2 = 24, and VisualizarItems makes 24 the bottom
                    ' row (top becomes 17). Otherwise it selects the bottom row, 17.
                    If _iIndexItemSeleccionado = _iIndexPrimerItemVisulizar + _iNroItemsMostrar - 1 Then
                        iIndex = _iIndexPrimerItemVisulizar + (_iNroItemsMostrar - 1) * 2
                    Else
                        iIndex = _iIndexPrimerItemVisulizar + _iNroItemsMostrar - 1
                    End If

                    If iIndex > _lsItems.Count - 1 Then iIndex = _lsItems.Count - 1

                    LlevarSelectedItemChanged(iIndex)

            End Select

        End If

        ' Resets the action stored by _ItemPreviewKeyDown once this key has been handled.
        _actualKeyAccion = Nothing

        'LA CLASE BASE
        If bCastKeyDownBaseClass Then
            MyBase.OnKeyDown(e)
        End If

    End Sub

#End Region 'EVENTOS ITEM

    Private Sub _OnItemChanged(ByVal item As SimpleItemCheckList)
        Dim iItemIndex As Integer = -1
        Dim CB As UltraCheckEditor = Nothing

        iItemIndex = _lsItems.IndexOf(item)

        'HAY QUE TOMAR EN CUENTA SOLO LOS ITEMS QUE ESTAN VISUALIZADOS
        If (iItemIndex >= _iIndexPrimerItemVisulizar And iItemIndex < _iIndexPrimerItemVisulizar + _iNroItemsMostrar) Then
            'ESTA VISUALIZADO SE LE TIENE QUE CAMBIAR EL TITULO SI ES QUE LO TIENE
            CB = _lsUIItems(iItemIndex - _iIndexPrimerItemVisulizar)
            CB.Text = item.NombreItem
            ' Guard on, so the CheckedChanged raised by this assignment is ignored instead of
            ' feeding back into LlevarItemChecked.
            _bEsActualizadoChecked = True
            CB.Checked = item.ItemChecked
            _bEsActualizadoChecked = False

            Me.Invalidate()
        End If

        If _bItemTodosMostrar And Not item.ItemID = -999 Then

            If Me.CheckedItems.Count = _lsItems.Count - 1 And Not _lsItems(0).ItemChecked Then
                _lsItems(0).ItemChecked = True
            ElseIf Me.CheckedItems.Count < _lsItems.Count - 1 And _lsItems(0).ItemChecked Then
                _lsItems(0).ItemChecked = False
            End If

        End If

        RaiseEvent OnItemDataChanged(Me, item)
    End Sub


    ''' <summary>
    ''' Only acts for a Spacebar that _ItemPreviewKeyDown flagged. The editor's own toggle is
    ''' cancelled and the selected data item is toggled instead, so the key always acts on the
    ''' keyboard selection whichever editor holds focus. Mouse clicks leave the flag clear and
    ''' continue to CheckedChanged.
    ''' </summary>
    Private Sub _CheckBoxBeforeCheckStateChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim Item As SimpleItemCheckList = Nothing
        If _bEsInitializado And Not _bEsActualizadoChecked Then

            If _bCheckActualItem Then
                _bCheckActualItem = False

                e.Cancel = True

                If _iIndexItemSeleccionado >= 0 Then
                    Item = _lsItems(_iIndexItemSeleccionado)
                    Item.ItemChecked = Not Item.ItemChecked
                    LlevarItemChecked(Item)
                End If
            End If

        End If
    End Sub

    Private Sub _ItemCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Item As SimpleItemCheckList = Nothing
        Dim CB As UltraCheckEditor = Nothing
        If _bEsInitializado And Not _bEsActualizadoChecked Then
            CB = DirectCast(sender, UltraCheckEditor)
            Item = DirectCast(CB.Tag, SimpleItemCheckList)

            If _bItemTodosMostrar And Item.ItemID = -999 Then
                _bItemTodosLlevar = True
            End If

            Item.ItemChecked = CB.Checked

            LlevarItemChecked(Item)

            _bItemTodosLlevar = False
        End If
    End Sub

    Private Sub LlevarItemChecked(ByVal item As SimpleItemCheckList)
        Dim iIndex As Integer = -1
        Dim CB As UltraCheckEditor = Nothing

        If _bEsInitializado And Not _bEsActualizadoChecked Then
            _bEsActualizadoChecked = True
            If _bItemTodosMostrar Then
                'Si marco o desmarco la opcion de Todos
                If item.ItemID = -999 Then
                    If item.ItemChecked Then
                        For iIndex = 0 To _lsItems.Count - 1
                            If Not _lsItems(iIndex).ItemID = -999 Then _lsItems(iIndex).ItemChecked = True
                        Next
                    Else
                        For iIndex = 0 To _lsItems.Count - 1
                            If Not _lsItems(iIndex).ItemID = -999 Then _lsItems(iIndex).ItemChecked = False
                        Next
                    End If
                Else
                    If _lsItems(0).ItemChecked And Not item.ItemChecked Then
                        _lsItems(0).ItemChecked = False
                    End If
                End If
                If Me.CheckedItems.Count = _lsItems.Count - 1 And Not _lsItems(0).ItemChecked Then
                    _lsItems(0).ItemChecked = True
                End If
            End If

            ' OnItemCheck is raised from the tick, after this handling returns; if several changes
            ' happen before the tick, Tag holds only the last item.
            tmrOnItemCheck.Tag = item
            tmrOnItemCheck.Start()

            iIndex = _lsItems.IndexOf(item)

            'ESTO ES DE EXTREMA IMPORTANCIA POR QUE NOS
            'ASEGURA EL DISPARO DE EVENTO TANTO PARA EL CAMBIO DE UI
            'COMO EL DE TRAER ITEM
            If (iIndex <> _iIndexItemSeleccionado) Then
                LlevarSelectedItemChanged(iIndex)
            Else
                VisualizarItems(True)
            End If

            _bEsActualizadoChecked = False
        End If
    End Sub

    ''' <summary>
    ''' Stopping first makes each Start raise the event once; Tag is cleared after the handlers have
    ''' run.
    ''' </summary>
    Private Sub _tmrOnItemCheckTick(ByVal sender As Object, ByVal e As System.EventArgs)
        tmrOnItemCheck.Stop()
        RaiseEvent OnItemCheck(Me, DirectCast(tmrOnItemCheck.Tag, SimpleItemCheckList))
        tmrOnItemCheck.Tag = Nothing
    End Sub

#Region "EVENTOS SCROLL"
    ''' <summary>
    ''' The scroll value is 1-based. The inequality check makes VisualizarItems writing the value
    ''' back a no-op, and passing False lets the user scroll the selection out of view without being
    ''' pulled back.
    ''' </summary>
    Private Sub _usbScrollValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If _bEsInitializado AndAlso _iIndexPrimerItemVisulizar <> usbScroll.Value - 1 Then
            _iIndexPrimerItemVisulizar = usbScroll.Value - 1
            VisualizarItems(False)
        End If
    End Sub

    ''' <summary>
    ''' Keys pressed on the scroll bar reach the control's KeyDown subscribers.
    ''' </summary>
    Private Sub _usbScrollKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
    End Sub
#End Region 'EVENTOS SCROLL

#End Region 'EVENTOS CONTROL

#Region "PROPIEDADES"
#Region "ITEMTODOS"

    Public ReadOnly Property ItemTodosLlevar() As Boolean
        Get
            ItemTodosLlevar = _bItemTodosLlevar
        End Get
    End Property

    Public Property ItemTodosMostrar() As Boolean
        Get
            ItemTodosMostrar = _bItemTodosMostrar
        End Get
        Set(ByVal Value As Boolean)
            _bItemTodosMostrar = Value
        End Set
    End Property

    Public Property ItemTodosTexto() As String
        Get
            ItemTodosTexto = _strItemTodosTexto
        End Get
        Set(ByVal Value As String)
            If _strItemTodosTexto <> Value Then
                _strItemTodosTexto = Value
                If _bItemTodosMostrar And Not _bEsActualizado And _lsItems.Count > 0 Then
                    _lsItems(0).LlevarIdiomaIDyNombre(-1, _strItemTodosTexto)
                End If
            End If
        End Set
    End Property

#End Region 'ITEMTODOS

    ''' <summary>
    ''' When set, OnPaint skips all of its own drawing.
    ''' </summary>
    Public WriteOnly Property EsHacking() As Boolean
        Set(ByVal Value As Boolean)
            _bEsHacking = Value
        End Set
    End Property

#Region "DATOS"
    Public ReadOnly Property EsActualizado() As Boolean
        Get
            EsActualizado = _bEsActualizado
        End Get
    End Property

    Public ReadOnly Property ListItems() As List(Of SimpleItemCheckList)
        Get
            Dim Item As SimpleItemCheckList = Nothing
            Dim ListaItems As List(Of SimpleItemCheckList) = Nothing
            ListaItems = New List(Of SimpleItemCheckList)
            For Each Item In _lsItems
                If Not _bItemTodosMostrar Or Not Item.ItemID = -999 Then
                    ListaItems.Add(Item)
                End If
            Next
            ListItems = ListaItems
        End Get
    End Property

    Public ReadOnly Property CheckedItems() As List(Of SimpleItemCheckList)
        Get
            Dim Item As SimpleItemCheckList = Nothing
            Dim ListaItemsChecked As New List(Of SimpleItemCheckList)
            For Each Item In _lsItems
                If Item.ItemChecked And (Not _bItemTodosMostrar Or Not Item.ItemID = -999) Then
                    ListaItemsChecked.Add(Item)
                End If
            Next
            CheckedItems = ListaItemsChecked
        End Get
    End Property

    Public ReadOnly Property UncheckedItems() As List(Of SimpleItemCheckList)
        Get
            Dim Item As SimpleItemCheckList = Nothing
            Dim ListaItemsUnchecked As New List(Of SimpleItemCheckList)
            For Each Item In _lsItems
                If Not Item.ItemChecked And (Not _bItemTodosMostrar Or Not Item.ItemID = -999) Then
                    ListaItemsUnchecked.Add(Item)
                End If
            Next
            UncheckedItems = ListaItemsUnchecked
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the row pool, height and scroll range, then redraws. ResetearScrollBar sets the
    ''' scroll value to 1, which raises ValueChanged and moves the top index to 0 when it differs,
    ''' before VisualizarItems(True) brings the selection back into view.
    ''' </summary>
    Public Property NroItemsMostrar() As Integer
        Get
            NroItemsMostrar = _iNroItemsMostrar
        End Get
        Set(ByVal Value As Integer)
            If _iNroItemsMostrar <> Value Then
                _iNroItemsMostrar = Value
                If _bEsInitializado Then
                    LlevarUIItems()
                    LlevarDimenciones()
                    ResetearScrollBar()
                    VisualizarItems(True)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Resizes and repositions the rows and the control; the row contents are not redrawn here.
    ''' </summary>
    Public Property ItemHeight() As Integer
        Get
            ItemHeight = _iItemHeight
        End Get
        Set(ByVal Value As Integer)
            If _iItemHeight <> Value Then
                _iItemHeight = Value
                If _bEsInitializado Then
                    LlevarUIItems()
                    LlevarDimenciones()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shadows Control.Enabled, so the base Enabled is left alone and this class decides what
    ''' disabled means: no navigation, disabled editors, no hot tracking, the panel fill and no tab
    ''' stop. Code that reaches the control through a Control reference gets the base property
    ''' instead.
    ''' </summary>
    Public Overloads Property Enabled() As Boolean
        Get
            Enabled = _bEsEnabled
        End Get
        Set(ByVal Value As Boolean)
            If _bEsEnabled <> Value Then
                _bEsEnabled = Value
                LlevarEnabled()
            End If
        End Set
    End Property

    Public Property TabIsInputKey() As Boolean
        Get
            TabIsInputKey = _bTabIsInputKey
        End Get
        Set(ByVal Value As Boolean)
            _bTabIsInputKey = Value
        End Set
    End Property

    Public ReadOnly Property ItemCount(ByVal bIncluirTodo As Boolean) As Integer
        Get
            If bIncluirTodo Then
                ItemCount = _lsItems.Count
            Else
                If _bItemTodosMostrar Then
                    ItemCount = _lsItems.Count - 1
                Else
                    ItemCount = _lsItems.Count
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Any negative value is normalised to -1, which clears the selection.
    ''' </summary>
    Public Property SelectedIndex() As Integer
        Get
            SelectedIndex = _iIndexItemSeleccionado
        End Get
        Set(ByVal Value As Integer)
            If Value <> _iIndexItemSeleccionado Then
                If Value >= 0 Then
                    LlevarSelectedItemChanged(Value)
                Else
                    LlevarSelectedItemChanged(-1)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' IndexOf returns -1 for an item that is not in the list, so setting an unknown item clears
    ''' the selection.
    ''' </summary>
    Public Property SelectedItem() As SimpleItemCheckList
        Get
            If _iIndexItemSeleccionado >= 0 Then
                SelectedItem = _lsItems(_iIndexItemSeleccionado)
            Else
                SelectedItem = Nothing
            End If
        End Get
        Set(ByVal Value As SimpleItemCheckList)
            LlevarSelectedItemChanged(_lsItems.IndexOf(Value))
        End Set
    End Property

    ''' <summary>
    ''' IDs of the checked items, filtered the same way as CheckedItems.
    ''' </summary>
    Public ReadOnly Property CheckedItemsParaIntegerList() As List(Of Integer)
        Get
            Dim Item As SimpleItemCheckList = Nothing
            Dim ListaItemsChecked As New List(Of Integer)
            For Each Item In _lsItems
                If Item.ItemChecked And (Not _bItemTodosMostrar Or Not Item.ItemID = -999) Then
                    ListaItemsChecked.Add(Item.ItemID)
                End If
            Next
            CheckedItemsParaIntegerList = ListaItemsChecked
        End Get
    End Property

    Public ReadOnly Property ItemTodosMostrarSelecionada() As Boolean
        Get
            Return _bItemTodosMostrar AndAlso _lsItems(0).ItemChecked
        End Get
    End Property

    ''' <summary>
    ''' Detaches every item's handler so removed items no longer call back, then hides the editors
    ''' but keeps them pooled. The transparent alpha removes any selection highlight; the scroll bar
    ''' and the top index are not reset here.
    ''' </summary>
    Public Sub Clear()
        Dim Item As SimpleItemCheckList = Nothing
        Dim CB As UltraCheckEditor = Nothing
        For Each Item In _lsItems
            RemoveHandler Item.OnItemChanged, AddressOf _OnItemChanged
        Next
        _lsItems.Clear()
        _iIndexItemSeleccionado = -1
        For Each CB In _lsUIItems
            'SIN COLOR PARA QUE TOME EL DEL CONTROL CONTENEDOR EN EL PINTADO
            CB.Appearance.BackColorAlpha = Alpha.Transparent
            CB.Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Until EndUpdate, adding and removing items change only the data list.
    ''' </summary>
    Public Sub BeginUpdate()
        _bEsActualizado = True
    End Sub

    Public Sub EndUpdate()
        If _bEsActualizado Then
            'Default Item (ITEM TODOS)
            If _bItemTodosMostrar Then
                If _lsItems.Count = 0 Then
                    AgregarItem(-1, New SimpleItemCheckList(-1, _strItemTodosTexto, -999, _lsItems.Count = Me.CheckedItems.Count))
                ElseIf Not _lsItems(0).ItemID = -999 Then
                    AgregarItem(0, New SimpleItemCheckList(-1, _strItemTodosTexto, -999, _lsItems.Count = Me.CheckedItems.Count))
                End If
            Else
                If _lsItems.Count > 0 AndAlso _lsItems(0).ItemID = -999 Then
                    EliminarItem(_lsItems(0))
                End If
            End If

            LlevarUIItems()
            ResetearItems()
            LlevarDimenciones()
            VisualizarItems(True)
        End If
        _bEsActualizado = False
    End Sub

    ''' <summary>
    ''' Attaches the change handler, then inserts at iIndex or appends when it is negative. The
    ''' returned Count - 1 is the new item's position only when it was appended.
    ''' </summary>
    Private Function AgregarItem(ByVal iIndex As Integer, ByVal item As SimpleItemCheckList) As Integer
        'LISTA DE ITEMS
        AddHandler item.OnItemChanged, AddressOf _OnItemChanged
        If iIndex >= 0 Then
            _lsItems.Insert(iIndex, item)
        Else
            _lsItems.Add(item)
        End If

        If Not _bEsActualizado Then
            'ACTUALIZAR USER INTERFASE
            LlevarUIItems()
            ResetearScrollBar()
            LlevarDimenciones()
            VisualizarItems(True)
        End If

        AgregarItem = _lsItems.Count - 1
    End Function

    ''' <summary>
    ''' Always appends, so the return value is the new item's index.
    ''' </summary>
    Public Function AgregarItem(ByVal item As SimpleItemCheckList) As Integer
        AgregarItem(-1, item)
        AgregarItem = _lsItems.Count - 1
    End Function

    ''' <summary>
    ''' Builds the item from the given values and appends it.
    ''' </summary>
    Public Function AgregarItem(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombre As String, ByVal iID As Integer, ByVal bChecked As Boolean, Optional ByVal tag As Object = Nothing) As Integer
        AgregarItem = AgregarItem(New SimpleItemCheckList(iIDIdiomaNombreItem, strNombre, iID, bChecked, tag))
    End Function

    Public Function AgregarItem(ByVal iIDIdiomaNombreItem As Integer, ByVal strNombre As String, ByVal iID As Integer, ByVal bChecked As Boolean, ByVal bEnabled As Boolean, Optional ByVal tag As Object = Nothing) As Integer
        AgregarItem = AgregarItem(New SimpleItemCheckList(iIDIdiomaNombreItem, strNombre, iID, bChecked, bEnabled, tag))
    End Function

    ''' <summary>
    ''' Removes only an item that is in the list and detaches its handler. Outside an update, the
    ''' selection follows the same item: removing the selected one clears the selection, and
    ''' removing an earlier one shifts the index down, so selection 5 becomes 4 when item 2 is
    ''' removed.
    ''' </summary>
    Public Sub EliminarItem(ByVal item As SimpleItemCheckList)
        Dim iIndex As Integer = -1
        If _lsItems.Contains(item) Then
            iIndex = _lsItems.IndexOf(item)
            'LISTA DE ITEMS
            RemoveHandler item.OnItemChanged, AddressOf _OnItemChanged
            _lsItems.Remove(item)
            If Not _bEsActualizado Then
                'ACTUALIZAR USER INTERFASE
                LlevarUIItems()
                ResetearScrollBar()
                LlevarDimenciones()
                If _iIndexItemSeleccionado = iIndex Then
                    LlevarSelectedItemChanged(-1)
                ElseIf iIndex < _iIndexItemSeleccionado Then
                    _iIndexItemSeleccionado -= 1
                    VisualizarItems(True)
                Else
                    VisualizarItems(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Indexes at or past the end are ignored.
    ''' </summary>
    Public Sub EliminarItem(ByVal iIndex As Integer)
        If iIndex < _lsItems.Count Then
            EliminarItem(_lsItems(iIndex))
        End If
    End Sub

    Public Sub OrdenAlfabetico()
        Dim Itemp As SimpleItemCheckList = Nothing
        Dim iItemSelecionado As SimpleItemCheckList = Nothing
        Dim ItemTodos As SimpleItemCheckList = Nothing
        Dim SLALL As SortedList(Of String, SimpleItemCheckList) = Nothing
        SLALL = New SortedList(Of String, SimpleItemCheckList)

        'GUARDAR EL SELECTED ITEM PARA SABER DONDE PONERLO
        If _iIndexItemSeleccionado >= 0 Then
            iItemSelecionado = _lsItems(_iIndexItemSeleccionado)
        End If

        'SACAR EL ITEM TODOS DE LA ORDENACION
        If _bItemTodosMostrar AndAlso _lsItems.Count > 0 Then
            If _lsItems(0).ItemID = -999 Then
                ItemTodos = _lsItems(0)
                _lsItems.RemoveAt(0)
            End If
        End If

        'GUARDAR TODOS LOS ITEMS EN UNA SORTED LIST PARA ORDENARLOS
        For Each Itemp In _lsItems
            ' SortedList rejects duplicate keys, so a repeated name gets the current entry count
            ' appended, or the next number not already in use. For example, "A" seen again with
            ' one entry stored becomes "A1", and it sorts under that key.
            If SLALL.ContainsKey(Itemp.NombreItem) Then
                Dim iSufijo As Integer = SLALL.Count
                Do While SLALL.ContainsKey(Itemp.NombreItem & iSufijo.ToString)
                    iSufijo += 1
                Loop
                SLALL.Add(Itemp.NombreItem & iSufijo.ToString, Itemp)
            Else
                SLALL.Add(Itemp.NombreItem, Itemp)
            End If
        Next

        _lsItems.Clear()

        'SI HAY ITEM TODOS VA PRIMERO
        If Not ItemTodos Is Nothing Then _lsItems.Add(ItemTodos)

        'AGREGAR LOS ITEMS ORDENADOS
        For Each Itemp In SLALL.Values
            _lsItems.Add(Itemp)
        Next

        'DEVOLVER EL _iIndexItemSeleccionado AL ITEM SELECCIONADO EN SU NUEVA POSICION
        If Not iItemSelecionado Is Nothing Then _iIndexItemSeleccionado = _lsItems.IndexOf(iItemSelecionado)

        'LO MANDAMOS A VISUALIZAR PARA QUE REVISE LOS DATOS
        VisualizarItems(True)

    End Sub

    ''' <summary>
    ''' Searches case-insensitively, via ToUpper, for a name starting with the text. It looks first
    ''' after the selection, then wraps from 0 to just before it, so the selected item itself is
    ''' never matched. With Ana, Beto and Bruno and Beto selected, "b" selects Bruno, and a second
    ''' "b" wraps back to Beto. With no selection, the first loop covers the whole list.
    ''' </summary>
    Public Sub SeleccionarParaKeyInput(ByVal strCharacter As String)
        'OBSERVAR QUE SI ES MAYUS O MINUS LO PASAN IGUAL
        Dim bEcontroMatch As Boolean = Nothing
        Dim iIndex As Integer = -1
        Dim iIndexItem As Integer = -1
        Dim SCIC As SimpleItemCheckList = Nothing
        iIndex = -1
        iIndexItem = -1

        bEcontroMatch = False

        ' An empty string selects nothing; after Exit For, iIndex still holds the matching
        ' position, and bEcontroMatch guards the case where a loop ran to its end.
        If strCharacter.Length > 0 Then

            'PRIMERO BUSCAMOS HACIA ABAJO EL PROXIMO ITEM CON ESA LETRA
            For iIndex = _iIndexItemSeleccionado + 1 To _lsItems.Count - 1
                SCIC = _lsItems(iIndex)
                If SCIC.NombreItem.ToUpper.StartsWith(strCharacter.ToUpper) Then
                    bEcontroMatch = True
                    Exit For
                End If
            Next

            'SI NO ENCONTRO NADA SE BUSCA DESDE EL PRINCIPIO
            If Not bEcontroMatch Then
                For iIndex = 0 To _iIndexItemSeleccionado - 1
                    SCIC = _lsItems(iIndex)
                    If SCIC.NombreItem.ToUpper.StartsWith(strCharacter.ToUpper) Then
                        bEcontroMatch = True
                        Exit For
                    End If
                Next
            End If


            'VALIDAMOS SI HAY MATCH
            If bEcontroMatch Then LlevarSelectedItemChanged(iIndex)


        End If

    End Sub


#End Region 'DATOS

#End Region 'PROPIEDADES

#Region "METODOS"

#Region "UI ITEMS"

#Region "CONTROL"

    ''' <summary>
    ''' Trims editors from the end or appends new ones until the pool matches the row count, then
    ''' lays out every row again.
    ''' </summary>
    Private Sub LlevarUIItems()
        'AJUSTA EL NUMERO DE UI ITEMS AL NRO DE ITEMS A VISUALIZAR

        Dim iIndex As Integer = -1

        If _lsUIItems.Count > _iNroItemsMostrar Then
            For iIndex = _lsUIItems.Count - 1 To _iNroItemsMostrar Step -1
                EliminarUIItem(iIndex)
            Next
        ElseIf _lsUIItems.Count < _iNroItemsMostrar Then
            For iIndex = _lsUIItems.Count To _iNroItemsMostrar - 1
                CrearUIItem(iIndex)
            Next
        End If

        'LLEVA LAS CARACTERISTICAS DEL UI ITEM CORRESPONDIENTE
        For iIndex = 0 To _iNroItemsMostrar - 1
            LlevarUIItem(iIndex)
        Next

    End Sub

    ''' <summary>
    ''' Places row i at 4 + i * height, so row 2 with height 15 sits at 34. A row is visible when
    ''' the list has more than i items, so 3 items with 8 rows show rows 0 to 2.
    ''' </summary>
    Private Sub LlevarUIItem(ByVal iIndex As Integer)
        Dim CB As UltraCheckEditor = Nothing
        CB = _lsUIItems(iIndex)
        CB.Height = _iItemHeight

        CB.Top = 4 + iIndex * _iItemHeight

        CB.Enabled = _bEsEnabled
        CB.Visible = iIndex < _lsItems.Count
        If _bEsEnabled Then
            CB.HotTrackingAppearance = _hooverAppearance
        Else
            CB.HotTrackingAppearance = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The name suffix is the current pool count, which equals iIndex because LlevarUIItems creates
    ''' rows in order. TabStop False keeps Tab focus on the control rather than on the rows, and the
    ''' handlers attached here are exactly those that EliminarUIItem removes.
    ''' </summary>
    Private Sub CrearUIItem(ByVal iIndex As Integer)
        Dim CB As UltraCheckEditor = Nothing
        CB = New UltraCheckEditor

        CB.Name = UCE_CheckBoxName & _lsUIItems.Count.ToString
        CB.DrawFilter = New NoFocusRectangle

        CB.Appearance.BackColorAlpha = Alpha.Transparent

        CB.Appearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        CB.Appearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
        CB.Appearance.BackGradientStyle = GradientStyle.Horizontal
        CB.HotTrackingAppearance = Nothing

        CB.Appearance.FontData.Name = Me.Font.Name
        CB.Appearance.FontData.SizeInPoints = Me.Font.SizeInPoints
        If Me.Font.Bold Then
            CB.Appearance.FontData.Bold = DefaultableBoolean.True
        Else
            CB.Appearance.FontData.Bold = DefaultableBoolean.False
        End If
        If Me.Font.Italic Then
            CB.Appearance.FontData.Italic = DefaultableBoolean.True
        Else
            CB.Appearance.FontData.Italic = DefaultableBoolean.False
        End If

        CB.ThreeState = False

        CB.UseAppStyling = False
        CB.UseFlatMode = DefaultableBoolean.True
        CB.UseOsThemes = DefaultableBoolean.False
        CB.GlyphInfo = UIElementDrawParams.Office2007CheckBoxGlyphInfo

        CB.Left = 4
        CB.TabStop = False

        AddHandler CB.GotFocus, AddressOf _ControlGotFocus
        AddHandler CB.LostFocus, AddressOf _ControlLostFocus

        AddHandler CB.PreviewKeyDown, AddressOf _ItemPreviewKeyDown
        AddHandler CB.KeyDown, AddressOf _ItemKeyDown
        AddHandler CB.KeyPress, AddressOf _KeyPress

        AddHandler CB.CheckedChanged, AddressOf _ItemCheckedChanged
        AddHandler CB.BeforeCheckStateChanged, AddressOf _CheckBoxBeforeCheckStateChanged

        _lsUIItems.Add(CB)

        Me.Controls.Add(CB)

    End Sub

    ''' <summary>
    ''' Unhooks every handler attached in CrearUIItem and clears Tag before the editor is removed
    ''' and disposed.
    ''' </summary>
    Private Sub EliminarUIItem(ByVal iIndex As Integer)
        Dim CB As UltraCheckEditor = Nothing
        CB = _lsUIItems(iIndex)

        RemoveHandler CB.GotFocus, AddressOf _ControlGotFocus
        RemoveHandler CB.LostFocus, AddressOf _ControlLostFocus

        RemoveHandler CB.PreviewKeyDown, AddressOf _ItemPreviewKeyDown
        RemoveHandler CB.KeyDown, AddressOf _ItemKeyDown
        RemoveHandler CB.KeyPress, AddressOf _KeyPress

        RemoveHandler CB.CheckedChanged, AddressOf _ItemCheckedChanged
        RemoveHandler CB.BeforeCheckStateChanged, AddressOf _CheckBoxBeforeCheckStateChanged

        CB.Tag = Nothing
        Me.Controls.Remove(CB)

        'LO TENGO QUE LIBERAR
        _lsUIItems.Remove(CB)
        CB.Dispose()
        CB = Nothing
    End Sub

#End Region 'CONTROL

#Region "DATA"

    ''' <summary>
    ''' First brings the selection into view: if it is above the window it becomes the top row, and
    ''' if it is below, the bottom row. With top 0, 8 rows and selection 12, 0 + 8 &lt;= 12, so the
    ''' top becomes 5. It then fills rows from the top index up to the smaller of top + rows - 1 and
    ''' the last item.
    ''' </summary>
    Private Sub VisualizarItems(ByVal bEnsureItemSeleccionadoVisualizar As Boolean)
        'ESTO es para visualizar los items debe ser siempre que varia algo
        Dim lIndex As Integer = -1
        Dim iIndexFinal As Integer = -1
        Dim item As SimpleItemCheckList = Nothing
        Dim CB As UltraCheckEditor = Nothing

        ' Guard on, so writing Checked to the editors below does not re-enter the check handlers.
        _bEsActualizadoChecked = True

        'Validamos que el item seleccionado, si no esta en la visualizacion, lo visualizamos
        If bEnsureItemSeleccionadoVisualizar AndAlso _iIndexItemSeleccionado > -1 Then
            If _iIndexPrimerItemVisulizar > _iIndexItemSeleccionado Then
                _iIndexPrimerItemVisulizar = _iIndexItemSeleccionado
            End If
            If _iIndexPrimerItemVisulizar + _iNroItemsMostrar <= _iIndexItemSeleccionado And _iIndexPrimerItemVisulizar < _iIndexItemSeleccionado Then
                _iIndexPrimerItemVisulizar = _iIndexItemSeleccionado - _iNroItemsMostrar + 1
            End If
        End If

        If _lsItems.Count > 0 Then

            If _iIndexPrimerItemVisulizar + _iNroItemsMostrar >= _lsItems.Count Then
                iIndexFinal = _lsItems.Count - 1
            Else
                iIndexFinal = _iIndexPrimerItemVisulizar + _iNroItemsMostrar - 1
            End If

            For lIndex = _iIndexPrimerItemVisulizar To iIndexFinal
                CB = _lsUIItems(lIndex - _iIndexPrimerItemVisulizar)
                item = _lsItems(lIndex)
                CB.Tag = item

                CB.Text = item.NombreItem
                CB.Checked = item.ItemChecked

                ' The selected row shows the editor's opaque gradient from CrearUIItem and default
                ' hot tracking; the other rows are transparent.
                If lIndex = _iIndexItemSeleccionado Then
                    CB.Appearance.BackColorAlpha = Alpha.UseAlphaLevel

                    'Que sea nothing para que asuma el estandar
                    CB.HotTrackingAppearance = Nothing
                Else
                    CB.Appearance.BackColorAlpha = Alpha.Transparent

                    If _bEsEnabled Then
                        CB.HotTrackingAppearance = _hooverAppearance
                    Else
                        CB.HotTrackingAppearance = Nothing
                    End If
                End If
            Next

            ' Pushes the top index back to the scroll bar only when there is a selection; the
            ' ValueChanged handler then finds the values equal and does nothing.
            If _iIndexItemSeleccionado > -1 And Not _iIndexPrimerItemVisulizar = usbScroll.Value - 1 Then
                'SI EL NUEVO VALOR ES IGUAL AL ACTUAL NO SE DISPARA EL CAMBIO DE VALOR
                usbScroll.Value = _iIndexPrimerItemVisulizar + 1
            End If


        End If

        'IMPORTANTE PUEDE DAR PROBLEMAS DE VELOCIDAD
        Me.Refresh()

        _bEsActualizadoChecked = False
    End Sub
#End Region 'DATA

#End Region 'UI ITEMS

#Region "RESET"
    ''' <summary>
    ''' Clears the selection and scrolls to the top; EndUpdate calls it after a bulk load.
    ''' </summary>
    Private Sub ResetearItems()
        ResetearScrollBar()
        _iIndexPrimerItemVisulizar = 0
        _iIndexItemSeleccionado = -1
    End Sub

    ''' <summary>
    ''' Range 1 to Count with LargeChange equal to the smaller of rows and Count: 20 items and 8
    ''' rows give Maximum 20 and LargeChange 8. An empty list collapses everything to 1. Setting
    ''' Value raises ValueChanged, which realigns the top index.
    ''' </summary>
    Private Sub ResetearScrollBar()

        If _lsItems.Count > 0 Then
            usbScroll.Minimum = 1
            usbScroll.Maximum = _lsItems.Count
            usbScroll.Value = 1
            If _iNroItemsMostrar < _lsItems.Count Then
                usbScroll.LargeChange = _iNroItemsMostrar
            Else
                usbScroll.LargeChange = _lsItems.Count
            End If
        Else
            usbScroll.Minimum = 1
            usbScroll.Maximum = 1
            usbScroll.Value = 1
            usbScroll.LargeChange = 1
        End If

    End Sub
#End Region 'RESET

#Region "MANEJO DE METODOS DE ITEMS"

    ''' <summary>
    ''' Single route for changing the selection. It is a no-op for the current index, refuses a
    ''' non-negative index on an empty list, and then scrolls the new selection into view.
    ''' </summary>
    Private Sub LlevarSelectedItemChanged(ByVal iIndexItemSeleccionado As Integer)

        If _iIndexItemSeleccionado <> iIndexItemSeleccionado Then

            If _lsItems.Count = 0 And iIndexItemSeleccionado >= 0 Then
                Exit Sub
            End If

            _iIndexItemSeleccionado = iIndexItemSeleccionado
            VisualizarItems(True)
        End If

    End Sub

#End Region 'MANEJO DE METODOS DE ITEMS

#Region "SETTER PROPIEDADES"

    ''' <summary>
    ''' Height is fixed by the rows: 8 rows of 15 give 128. The 18-pixel scroll bar sits 2 pixels
    ''' inside the right edge and shows only when there are more items than rows. Rows are Width - 8
    ''' wide, less the scroll bar when it shows, so a width of 200 gives 192, or 174 with the bar.
    ''' </summary>
    Private Sub LlevarDimenciones()
        'Debe utilizarse unicamente en los resize y cuando se 
        'agrega un nuevo item

        Dim iWidth As Integer = -1
        Dim CB As UltraCheckEditor = Nothing

        iWidth = -1
        Me.Height = _iNroItemsMostrar * _iItemHeight + 8

        'Posicionar controles
        usbScroll.Top = 2
        usbScroll.Width = 18
        usbScroll.Left = Me.ClientRectangle.Width - (usbScroll.Width + 2)
        usbScroll.Height = Me.ClientRectangle.Height - 4
        usbScroll.Visible = (_lsItems.Count > _iNroItemsMostrar)
        usbScroll.TabStop = False

        iWidth = Me.Width - 8

        If _lsItems.Count > _iNroItemsMostrar Then
            iWidth = iWidth - usbScroll.Width
        End If

        'LOS EDITORS
        For Each CB In _lsUIItems
            CB.Width = iWidth
        Next

    End Sub

    ''' <summary>
    ''' Applies the enabled state to every editor, the focus label and the tab stop; editors created
    ''' later take it in LlevarUIItem.
    ''' </summary>
    Private Sub LlevarEnabled()
        Dim CB As UltraCheckEditor = Nothing
        For Each CB In _lsUIItems
            CB.Enabled = _bEsEnabled
            If _bEsEnabled Then
                CB.HotTrackingAppearance = _hooverAppearance
            Else
                CB.HotTrackingAppearance = Nothing
            End If
        Next
        lblNoItemTieneFocus.Enabled = _bEsEnabled
        Me.TabStop = _bEsEnabled
        Me.Invalidate()
    End Sub

#End Region 'SETTER PROPIEDADES

#End Region 'METODOS
  
End Class
