' A date-picker combo box: a label shows the selected date next to a drop-down button, and a
' calendar control opens in a popup below it. While the popup is closed, keys typed on the control
' move the date by a day, month or year, or jump to the minimum or maximum date. Every change goes
' through DiaActivoCambiar into DiaActivoPresentar, which rewrites the label, pushes the date to a
' linked combo and raises OnFechaCambiar. One of the Initialize overloads must run to set up the
' calendar, and the date is pushed to the linked combo only after that. A click-outside listener
' closes the popup.
Imports RalvoNia


Public Class GTComboBoxCalendario
    ''' <summary>
    ''' Raised by DiaActivoPresentar each time the display is refreshed, including Initialize,
    ''' LlevarTexto and min/max changes, so it can fire even when the date is unchanged.
    ''' </summary>
    Public Event OnFechaCambiar(ByVal sender As GTComboBoxCalendario, ByVal dtFechaNeuvo As Date)
#Region " Variables "
    ''' <summary>
    ''' Hosts ctrlCalendario while the popup is open; it is created once in the constructor and
    ''' reused for every drop-down.
    ''' </summary>
    Private _popUp As DALNENIAPopup = Nothing
    ''' <summary>
    ''' Fixed height in pixels: LlevarDimenciones forces Height to it, and painting, child layout
    ''' and the popup offset are all computed from it.
    ''' </summary>
    Private _iHeightFixed As Integer = 22
    ''' <summary>
    ''' True while the calendar popup is open and changed only by ManejarSwitchDropDown; while it is
    ''' true, navigation keys on the control itself are ignored.
    ''' </summary>
    Private _bEsDroppedDown As Boolean = False
    ''' <summary>
    ''' Set at the end of each Initialize; until then DiaActivoPresentar does not push dates to the
    ''' linked combo.
    ''' </summary>
    Private _bEsInicializada As Boolean = False
    ''' <summary>
    ''' Backing for the shadowed Enabled; the base Enabled is never set here, so this flag alone
    ''' drives painting, TabStop, child enablement and the click handlers.
    ''' </summary>
    Private _bEsEnabled As Boolean = True
    Private _bTieneFocus As Boolean = False
    ''' <summary>
    ''' Re-entrancy guard: setting Height inside LlevarDimenciones raises Resize, whose handler
    ''' calls LlevarDimenciones again.
    ''' </summary>
    Private _bLlevarDimenciones As Boolean = False
    ''' <summary>
    ''' Reports mouse clicks outside this control; it listens only between StartListen and
    ''' StopListen in ManejarSwitchDropDown.
    ''' </summary>
    Private _clickOutsideControl As ClickOutsideControl = Nothing
    ''' <summary>
    ''' Role of this combo toward _calendarioRelacionado: Nada turns linking off, while FechaInicial
    ''' and FachaUltimo decide which direction the date is pushed in DiaActivoPresentar.
    ''' </summary>
    Private _calendarioRelacionadoTipo As enCalendarioRelacionadoTipo = enCalendarioRelacionadoTipo.Nada
    Private _calendarioRelacionado As GTComboBoxCalendario = Nothing
#End Region

#Region " Inicializacion "
    Public Sub New()
        InitializeComponent()
        ' ResizeRedraw repaints the whole rounded border on any size change, and double buffering
        ' keeps the layered rectangles from flickering.
        SetStyle(ControlStyles.ResizeRedraw, True)
        DoubleBuffered = True

        _popUp = New DALNENIAPopup

        ' The listener must exist before InicializarEventosDeControles attaches its
        ' OnMouseClickOutsideControl handler.
        InicializarClickOutsideControl()
        InicializarControles()
        InicializarEventosDeControles()

        ' Sets the initial layout from _iHeightFixed; LlevarEnabled then applies the default
        ' enabled state to the children and TabStop.
        LlevarDimenciones()
        LlevarEnabled()
        If lblItemSelecionada.Enabled = True Then
            lblItemSelecionada.Focus()
        End If
    End Sub

    Private Sub InicializarClickOutsideControl()
        _clickOutsideControl = New ClickOutsideControl(Me)
    End Sub

    Private Sub InicializarControles()
        InicializarHighlightLabel()
        InicializarBotonDropDown()
        InicializarComboBoxCalendario()
    End Sub

    Private Sub InicializarEventosDeControles()
        ' These control-level handlers fire for the UserControl itself; the child handlers below
        ' forward their key and focus events into the same base methods.
        AddHandler MyBase.Resize, AddressOf _ControlResize
        AddHandler MyBase.GotFocus, AddressOf _ControlGotFocus
        AddHandler MyBase.LostFocus, AddressOf _ControlLostFocus
        AddHandler MyBase.KeyDown, AddressOf _ControlKeyDown
        AddHandler MyBase.PreviewKeyDown, AddressOf _PreviewKeyDown

        ' _KeyDown calls MyBase.OnKeyDown, which raises this control's KeyDown, so _ControlKeyDown
        ' also handles keys pressed while the label or button has focus.
        AddHandler lblItemSelecionada.KeyDown, AddressOf _KeyDown
        AddHandler lblItemSelecionada.PreviewKeyDown, AddressOf _PreviewKeyDown
        AddHandler lblItemSelecionada.GotFocus, AddressOf _GotFocus
        AddHandler lblItemSelecionada.LostFocus, AddressOf _LostFocus
        AddHandler lblItemSelecionada.OnItemClick, AddressOf _lblItemSelecionadaOnItemClick

        AddHandler btnDropDown.KeyDown, AddressOf _KeyDown
        AddHandler btnDropDown.PreviewKeyDown, AddressOf _PreviewKeyDown
        AddHandler btnDropDown.GotFocus, AddressOf _GotFocus
        AddHandler btnDropDown.LostFocus, AddressOf _LostFocus
        AddHandler btnDropDown.ButtonMouseDown, AddressOf _btnDropDownButtonMouseDown

        ' The calendar is handled separately because it has focus while it sits in the popup; its
        ' KeyDown is forwarded too and then checked for keys that close the popup.
        AddHandler ctrlCalendario.KeyDown, AddressOf _ctrlCalendarioKeyDown
        AddHandler ctrlCalendario.OnDiaActivoCambiar, AddressOf _ctrlCalendarioOnDiaActivoCambiar
        AddHandler ctrlCalendario.OnDiaClickee, AddressOf _ctrlCalendarioOnDiaClickee

        AddHandler _clickOutsideControl.OnMouseClickOutsideControl, AddressOf _clickOutsideControlOnMouseClickOutsideControl
    End Sub
#End Region

#Region " Inicializar Control "
#Region " HighlightLabel "
    Private Sub InicializarHighlightLabel()
        ' The label draws no borders of its own; OnPaint draws the combo's border for both the
        ' focused and the unfocused state.
        lblItemSelecionada.TieneBordeFocus = False
        lblItemSelecionada.TieneBordeNoFocus = False
        lblItemSelecionada.PuedeTienerFocus = False
        lblItemSelecionada.RadiusFondo = 3
        ' Starts inactive; _ControlGotFocus and _ControlLostFocus switch EsActivado on and off.
        lblItemSelecionada.EsActivado = False
        lblItemSelecionada.TieneHoover = True
        lblItemSelecionada.ContenidoMargenIzquerdo = -2
        lblItemSelecionada.Text = String.Empty
    End Sub
#End Region

#Region " BotonDropDown "
    Private Sub InicializarBotonDropDown()
        btnDropDown.ShowFocusedRectangle = False
    End Sub
#End Region

#Region " ComboBoxCalendario "
    Private Sub InicializarComboBoxCalendario()
        ctrlCalendario.BackColor = Color.White
    End Sub
#End Region
#End Region

#Region " Dibujar Control "
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Forces transparency so the parent shows through the rounded corners; assigning only when
        ' the value differs keeps each paint from requesting another repaint.
        If Me.BackColor <> Color.Transparent Then
            Me.BackColor = Color.Transparent
        End If
        MyBase.OnPaintBackground(e)
    End Sub

    ''' <summary>
    ''' Paints one of three looks (disabled, focused or unfocused); each rectangle uses
    ''' _iHeightFixed instead of Height and stops at Width - 1, so it fits inside the client area.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim dibujarBordesRedondeados As DorraVik.RoundedCornersDrawing = Nothing

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        dibujarBordesRedondeados = New DorraVik.RoundedCornersDrawing()
        If _bEsEnabled = False Then
            dibujarBordesRedondeados.DrawRectangle(e.Graphics, New Rectangle(0, 0, Width - 1, _iHeightFixed - 1), DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanel, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
        Else
            If _bTieneFocus = True Then
                ' Focused look has three layers: the outer border, an inner rectangle inset by one
                ' pixel with a faint edge (alpha 75), and the outer outline redrawn in the focus
                ' colour at alpha 200.
                dibujarBordesRedondeados.DrawRectangle(e.Graphics, New Rectangle(0, 0, Width - 1, _iHeightFixed - 1), Color.Transparent, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
                dibujarBordesRedondeados.DrawRectangle(e.Graphics, New Rectangle(1, 1, Width - 3, _iHeightFixed - 3), DorraVik.ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, Color.FromArgb(75, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1, 2)
                dibujarBordesRedondeados.DrawRectangle(e.Graphics, New Rectangle(0, 0, Width - 1, _iHeightFixed - 1), Color.Transparent, Color.FromArgb(200, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1, 3)
            Else
                dibujarBordesRedondeados.DrawRectangle(e.Graphics, New Rectangle(0, 0, Width - 1, _iHeightFixed - 1), DorraVik.ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
            End If
        End If
    End Sub
#End Region

#Region " Eventos De Control "
    Private Sub _ControlResize(ByVal sender As Object, ByVal e As System.EventArgs)
        LlevarDimenciones()
    End Sub

    Private Sub _ControlGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Focus is passed on to the label so that keystrokes reach _KeyDown; the flag and
        ' Invalidate switch OnPaint to the focused border.
        lblItemSelecionada.EsActivado = True
        If lblItemSelecionada.Focused = False Then
            lblItemSelecionada.Focus()
        End If
        _bTieneFocus = True
        Invalidate()
    End Sub


    Private Sub _ControlLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        lblItemSelecionada.EsActivado = False
        _bTieneFocus = False
        Invalidate()
    End Sub

    ''' <summary>
    ''' Runs in two passes: the first closes any open popup and moves focus on Tab or Shift+Tab, and
    ''' the second moves the date. Example: with 31 Jan 2024 selected, Shift+Right calls
    ''' AddMonths(1) and gives 29 Feb 2024, because AddMonths clamps the day, and Ctrl+Left from 29
    ''' Feb 2024 gives 28 Feb 2023.
    ''' </summary>
    Private Sub _ControlKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.Modifiers
            Case Keys.None
                Select Case e.KeyCode
                    Case Keys.Tab
                        ManejarSwitchDropDown(True)
                        ' Arguments are forward, tab stops only, nested and wrap, so the last
                        ' control on the form wraps around to the first.
                        ParentForm.SelectNextControl(Me, True, True, True, True)
                End Select
            Case Keys.Shift
                Select Case e.KeyCode
                    Case Keys.Tab
                        ManejarSwitchDropDown(True)
                        AyudaControles.FocusControlePrevia(Me)
                End Select
        End Select

        Select Case e.Modifiers
            Case Keys.None
                Select Case e.KeyCode
                    Case Keys.Left, Keys.Up
                        ' Exit Select leaves only the inner Select, so the key does nothing while
                        ' the popup is open; _ctrlCalendarioKeyDown handles the keys in that
                        ' state.
                        If _bEsDroppedDown = True Then Exit Select
                        ' Passing True writes the new date into the calendar before the display is
                        ' refreshed.
                        DiaActivoCambiar(ctrlCalendario.DiaSelecionado.AddDays(-1), True)
                    Case Keys.Right, Keys.Down
                        If _bEsDroppedDown = True Then Exit Select
                        DiaActivoCambiar(ctrlCalendario.DiaSelecionado.AddDays(1), True)
                    Case Keys.Home
                        If _bEsDroppedDown = True Then Exit Select
                        DiaActivoCambiar(ctrlCalendario.FechaMin, True)
                    Case Keys.End
                        If _bEsDroppedDown = True Then Exit Select
                        DiaActivoCambiar(ctrlCalendario.FechaMax, True)
                    Case Keys.Space
                        If _bEsDroppedDown = True Then Exit Select
                        ' Space reaches this point only when the popup is closed, so the toggle
                        ' here always opens it.
                        ManejarSwitchDropDown(False)
                End Select
            Case Keys.Shift
                Select Case e.KeyCode
                    Case Keys.Left, Keys.Up
                        If _bEsDroppedDown = True Then Exit Select
                        DiaActivoCambiar(ctrlCalendario.DiaSelecionado.AddMonths(-1), True)
                    Case Keys.Right, Keys.Down
                        If _bEsDroppedDown = True Then Exit Select
                        DiaActivoCambiar(ctrlCalendario.DiaSelecionado.AddMonths(1), True)
                    Case Keys.Home
                        If _bEsDroppedDown = True Then Exit Select
                        DiaActivoCambiar(ctrlCalendario.FechaMin, True)
                    Case Keys.End
                        If _bEsDroppedDown = True Then Exit Select
                        DiaActivoCambiar(ctrlCalendario.FechaMax, True)
                End Select
            Case Keys.Control, Keys.ControlKey
                Select Case e.KeyCode
                    Case Keys.Left, Keys.Up
                        If _bEsDroppedDown = True Then Exit Select
                        DiaActivoCambiar(ctrlCalendario.DiaSelecionado.AddYears(-1), True)
                    Case Keys.Right, Keys.Down
                        If _bEsDroppedDown = True Then Exit Select
                        DiaActivoCambiar(ctrlCalendario.DiaSelecionado.AddYears(1), True)
                    Case Keys.Home
                        If _bEsDroppedDown = True Then Exit Select
                        DiaActivoCambiar(ctrlCalendario.FechaMin, True)
                    Case Keys.End
                        If _bEsDroppedDown = True Then Exit Select
                        DiaActivoCambiar(ctrlCalendario.FechaMax, True)
                End Select
            Case Keys.Alt
                Select Case e.KeyCode
                    Case Keys.Up, Keys.Down
                        If _bEsDroppedDown = True Then Exit Select
                        ManejarSwitchDropDown(False)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Marks Home, End and the arrow keys (with no modifier, Shift or Control) as input keys, so
    ''' the form does not use them to move focus and they reach KeyDown.
    ''' </summary>
    Private Sub _PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        Select Case e.Modifiers
            Case Keys.None, Keys.Shift, Keys.Control, Keys.ControlKey
                Select Case e.KeyCode
                    Case Keys.End, Keys.Home, Keys.Left, Keys.Up, Keys.Right, Keys.Down
                        e.IsInputKey = True
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' These three forwarders re-raise a child's events as the control's own, so a single set of
    ''' control-level handlers covers the label, the button and the control.
    ''' </summary>
    Private Sub _KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
    End Sub

    Private Sub _GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
    End Sub

    Private Sub _LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
    End Sub

    ''' <summary>
    ''' Checks the flag here because the base Enabled stays true, so clicks still arrive when the
    ''' combo is shown as disabled.
    ''' </summary>
    Private Sub _lblItemSelecionadaOnItemClick(ByVal sender As GTHighlightLabel)
        If _bEsEnabled = True Then ManejarSwitchDropDown(False)
    End Sub

    Private Sub _btnDropDownButtonMouseDown(ByVal sender As GTBoton)
        If _bEsEnabled = True Then ManejarSwitchDropDown(False)
    End Sub

    ''' <summary>
    ''' The key is forwarded first, so Tab closes the popup and moves focus through _ControlKeyDown,
    ''' while navigation is skipped there because the popup is open; Escape, Enter or Space then
    ''' close the popup.
    ''' </summary>
    Private Sub _ctrlCalendarioKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)

        Select Case e.Modifiers
            Case Keys.None
                Select Case e.KeyCode
                    Case Keys.Escape, Keys.Enter, Keys.Space
                        ManejarSwitchDropDown(True)
                End Select
            Case Keys.Alt
                Select Case e.KeyCode
                    Case Keys.Up, Keys.Down
                        If _bEsDroppedDown = False Then Exit Select
                        ManejarSwitchDropDown(True)
                End Select
        End Select
    End Sub

    Private Sub _ctrlCalendarioOnDiaClickee(ByVal dtFechaNuevo As Date)
        ' Closes the popup; the date itself is not touched in this handler.
        ManejarSwitchDropDown(True)
    End Sub

    Private Sub _ctrlCalendarioOnDiaActivoCambiar(ByVal dtFechaNuevo As Date)
        ' False because the calendar already holds the new date; only the label, the linked combo
        ' and the event need updating.
        DiaActivoCambiar(dtFechaNuevo, False)
    End Sub

    Private Sub _clickOutsideControlOnMouseClickOutsideControl(ByVal button As System.Windows.Forms.MouseButtons)
        ' Any mouse button closes the popup; the check stops a click while closed from moving
        ' focus to the label.
        If _bEsDroppedDown = True Then
            ManejarSwitchDropDown(True)
        End If
    End Sub
#End Region

#Region " Propiedades "
    Public Property HeightFixed() As Integer
        Get
            Return _iHeightFixed
        End Get
        Set(ByVal value As Integer)
            ' Values below the font size in points are silently dropped: with a 9 pt font, 8 is
            ' ignored and 22 is accepted. An accepted value is laid out and repainted at once.
            If value >= Font.SizeInPoints Then
                _iHeightFixed = value
                LlevarDimenciones()
                Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shadows hides the base member only for code typed as GTComboBoxCalendario; code that goes
    ''' through a Control reference still reaches the base Enabled.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean
        Get
            Return _bEsEnabled
        End Get
        Set(ByVal value As Boolean)
            _bEsEnabled = value
            LlevarEnabled()
        End Set
    End Property

    Public ReadOnly Property EsDroppedDown() As Boolean
        Get
            Return _bEsDroppedDown
        End Get
    End Property

    Public Shadows Property [Text]() As String
        Get
            ' Returns the label text as DiaActivoPresentar last formatted it.
            Return lblItemSelecionada.Text
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Property [DiaSelecionado]() As Date
        Get
            Return ctrlCalendario.DiaSelecionado
        End Get
        Set(ByVal value As Date)
            ' Acting only on a real change also stops linked combos from bouncing back and forth.
            ' If A (FechaInicial) moves to 10 Mar and pushes it to B, and B (FachaUltimo) pushes
            ' 10 Mar back to A, A's guard sees an equal date and stops.
            If value <> ctrlCalendario.DiaSelecionado Then
                DiaActivoCambiar(value, True)
            End If
        End Set
    End Property

    Public Property [FechaMin]() As Date
        Get
            Return ctrlCalendario.FechaMin
        End Get
        Set(ByVal value As Date)
            ' After the bound changes, the current day is shown again with False, so it is not
            ' written back; this also refreshes the label and raises OnFechaCambiar.
            If value <> ctrlCalendario.FechaMin Then
                ctrlCalendario.FechaMin = value
                DiaActivoCambiar(ctrlCalendario.DiaSelecionado, False)
            End If
        End Set
    End Property

    Public Property [FechaMax]() As Date
        Get
            Return ctrlCalendario.FechaMax
        End Get
        Set(ByVal value As Date)
            If value <> ctrlCalendario.FechaMax Then
                ctrlCalendario.FechaMax = value
                DiaActivoCambiar(ctrlCalendario.DiaSelecionado, False)
            End If
        End Set
    End Property

    Public WriteOnly Property DiaNoLaborables() As List(Of Date)
        Set(ByVal value As List(Of Date))
            ctrlCalendario.DiaNoLaborables = value
        End Set
    End Property

    Public Property SabadoEsDiaNoLaboral() As Boolean
        Get
            Return ctrlCalendario.SabadoEsDiaNoLaboral
        End Get
        Set(ByVal value As Boolean)
            ctrlCalendario.SabadoEsDiaNoLaboral = value
        End Set
    End Property

    Public ReadOnly Property TipoDeCalendario() As GTCalendarioBox.enTipoDeCalendario
        Get
            Return ctrlCalendario.TipoDeCalendario
        End Get
    End Property

    Public Enum enCalendarioRelacionadoTipo
        ''' <summary>
        ''' Nada turns linking off; the other names below are aliases of these three values.
        ''' </summary>
        Nada = 0
        FechaInicial = 1
        FachaUltimo = 2
        ''' <summary>
        ''' Names the callers also use: None, Ninguno, CalendarioSinRelacion and ENIGUAL are Nada;
        ''' CalendarioInicial and Inicial are FechaInicial; CalendarioUltimo and Ultimo are FachaUltimo.
        ''' </summary>
        None = Nada
        Ninguno = Nada
        CalendarioSinRelacion = Nada
        ENIGUAL = Nada
        CalendarioInicial = FechaInicial
        Inicial = FechaInicial
        CalendarioUltimo = FachaUltimo
        Ultimo = FachaUltimo
    End Enum

    ''' <summary>
    ''' Setting a link on one combo does not set it on the other; each side needs its own
    ''' CalendarioRelacionado and CalendarioTipo for linking both ways.
    ''' </summary>
    Public Property CalendarioRelacionado() As GTComboBoxCalendario
        Get
            Return _calendarioRelacionado
        End Get
        Set(ByVal value As GTComboBoxCalendario)
            _calendarioRelacionado = value
        End Set
    End Property

    Public Property CalendarioTipo() As enCalendarioRelacionadoTipo
        Get
            Return _calendarioRelacionadoTipo
        End Get
        Set(ByVal value As enCalendarioRelacionadoTipo)
            _calendarioRelacionadoTipo = value
        End Set
    End Property
#End Region

#Region " Metodos Publicos "
    ''' <summary>
    ''' Calls Inicializar with the Medio type and one visible month the first time, and
    ''' LlevarCalendario on later calls. This overload makes the date also the minimum and maximum,
    ''' so the range is a single day.
    ''' </summary>
    Public Sub Initialize(ByVal dtFecha As Date)
        If ctrlCalendario.EsInitializado = True Then
            ctrlCalendario.LlevarCalendario(dtFecha, dtFecha, dtFecha, New List(Of Date), True)
        Else
            ctrlCalendario.Inicializar(dtFecha, dtFecha, dtFecha, New List(Of Date), True, GTCalendarioBox.enTipoDeCalendario.Medio)
            ctrlCalendario.NroMessesMostrar = 1
        End If
        ' Runs before _bEsInicializada is set, so the first Initialize raises OnFechaCambiar
        ' without pushing to the linked combo; later calls do push.
        DiaActivoPresentar()
        _bEsInicializada = True
    End Sub

    ''' <summary>
    ''' Selects the minimum date, passes no non-working days and treats Saturday as non-working.
    ''' </summary>
    Public Sub Initialize(ByVal dtFechaMin As Date, ByVal dtFechaMax As Date)
        If ctrlCalendario.EsInitializado = True Then
            ctrlCalendario.LlevarCalendario(dtFechaMin, dtFechaMin, dtFechaMax, New List(Of Date), True)
        Else
            ctrlCalendario.Inicializar(dtFechaMin, dtFechaMin, dtFechaMax, New List(Of Date), True, GTCalendarioBox.enTipoDeCalendario.Medio)
            ctrlCalendario.NroMessesMostrar = 1
        End If
        DiaActivoPresentar()
        _bEsInicializada = True
    End Sub

    Public Sub Initialize(ByVal dtFecha As Date, ByVal dtFechaMin As Date, ByVal dtFechaMax As Date)
        If ctrlCalendario.EsInitializado = True Then
            ctrlCalendario.LlevarCalendario(dtFecha, dtFechaMin, dtFechaMax, New List(Of Date), True)
        Else
            ctrlCalendario.Inicializar(dtFecha, dtFechaMin, dtFechaMax, New List(Of Date), True, GTCalendarioBox.enTipoDeCalendario.Medio)
            ctrlCalendario.NroMessesMostrar = 1
        End If
        DiaActivoPresentar()
        _bEsInicializada = True
    End Sub

    Public Sub Initialize( _
    ByVal dtFecha As Date, _
    ByVal dtFechaMin As Date, _
    ByVal dtFechaMax As Date, _
    ByVal lsDiaNoLaborableDia As List(Of Date), _
    ByVal bParametroSabadoEsDiaNoLaboral As Boolean _
)
        ' The only overload that passes the caller's non-working days and Saturday flag on to the
        ' calendar.
        If ctrlCalendario.EsInitializado = True Then
            ctrlCalendario.LlevarCalendario(dtFecha, dtFechaMin, dtFechaMax, lsDiaNoLaborableDia, bParametroSabadoEsDiaNoLaboral)
        Else
            ctrlCalendario.Inicializar(dtFecha, dtFechaMin, dtFechaMax, lsDiaNoLaborableDia, bParametroSabadoEsDiaNoLaboral, GTCalendarioBox.enTipoDeCalendario.Medio)
            ctrlCalendario.NroMessesMostrar = 1
        End If
        DiaActivoPresentar()
        _bEsInicializada = True
    End Sub

    ''' <summary>
    ''' Keeps only the day and month, fixed to 1999 with a full-year range: 15 Aug 2023 becomes 15
    ''' Aug 1999. The MesYDia type is passed only on the first, Inicializar call.
    ''' </summary>
    Public Sub InitializeMesYDia(ByVal dtFecha As Date, ByVal bParametroSabadoEsDiaNoLaboral As Boolean)
        If ctrlCalendario.EsInitializado = True Then
            ctrlCalendario.LlevarCalendario(New Date(1999, dtFecha.Month, dtFecha.Day), New Date(1999, 1, 1), New Date(1999, 12, 31), New List(Of Date), bParametroSabadoEsDiaNoLaboral)
        Else
            ctrlCalendario.Inicializar(New Date(1999, dtFecha.Month, dtFecha.Day), New Date(1999, 1, 1), New Date(1999, 12, 31), New List(Of Date), bParametroSabadoEsDiaNoLaboral, GTCalendarioBox.enTipoDeCalendario.MesYDia)
            ctrlCalendario.NroMessesMostrar = 1
        End If
        DiaActivoPresentar()
        _bEsInicializada = True
    End Sub

    ''' <summary>
    ''' Refreshes the calendar's texts, then formats the label again; this also raises
    ''' OnFechaCambiar.
    ''' </summary>
    Public Sub LlevarTexto()
        ctrlCalendario.LlevarTexto()
        DiaActivoPresentar()
    End Sub

    Public Sub LlevarColorTextoDiaNoLaborables()
        ctrlCalendario.LlevarColorTextoDiaNoLaborables()
    End Sub

    Public Sub LlevarHoy()
        ctrlCalendario.LlevarHoy()
    End Sub
#End Region

#Region " Metodos Privados "
    Private Sub DiaActivoPresentar()
        ' Grande and Medio show the short date, while MesYDia shows a two-digit day and the long
        ' month name, so day 5 shows as "05 " followed by the month. Any other type leaves the
        ' label text as it was.
        Select Case ctrlCalendario.TipoDeCalendario
            Case GTCalendarioBox.enTipoDeCalendario.Grande, GTCalendarioBox.enTipoDeCalendario.Medio
                lblItemSelecionada.Text = CalendarioInfo.ObtenerFechaCorto(ctrlCalendario.DiaSelecionado)
            Case GTCalendarioBox.enTipoDeCalendario.MesYDia
                lblItemSelecionada.Text = Format(ctrlCalendario.DiaSelecionado.Day, "#00") & " " & CalendarioInfo.ObtenerMesDelAnoLargo(ctrlCalendario.DiaSelecionado.Month)
        End Select
        lblItemSelecionada.Refresh()

        ' Example with this combo as FechaInicial at 10 Mar: a linked combo at 8 Mar or 10 Mar is
        ' set to 10 Mar, and one at 12 Mar is left alone. As FachaUltimo, a linked combo at 12 Mar
        ' is pulled back to 10 Mar.
        If _bEsInicializada = True And _calendarioRelacionadoTipo <> enCalendarioRelacionadoTipo.Nada And _calendarioRelacionado IsNot Nothing Then
            If _calendarioRelacionadoTipo = enCalendarioRelacionadoTipo.FechaInicial And _calendarioRelacionado.DiaSelecionado <= ctrlCalendario.DiaSelecionado Then
                ' Assigning through the linked combo's DiaSelecionado runs its own
                ' DiaActivoCambiar, so its label, its own link and its OnFechaCambiar are updated
                ' as well.
                _calendarioRelacionado.DiaSelecionado = ctrlCalendario.DiaSelecionado
            ElseIf _calendarioRelacionadoTipo = enCalendarioRelacionadoTipo.FachaUltimo And _calendarioRelacionado.DiaSelecionado >= ctrlCalendario.DiaSelecionado Then
                _calendarioRelacionado.DiaSelecionado = ctrlCalendario.DiaSelecionado
            End If
        End If

        RaiseEvent OnFechaCambiar(Me, ctrlCalendario.DiaSelecionado)
    End Sub

    Private Sub DiaActivoCambiar(ByVal dtFechaNuevo As Date, ByVal bActualizarCalendario As Boolean)
        ' False is used when the calendar is already the source of the date, as in
        ' _ctrlCalendarioOnDiaActivoCambiar and the min/max setters.
        If bActualizarCalendario = True Then
            ctrlCalendario.DiaSelecionado = dtFechaNuevo
        End If
        DiaActivoPresentar()
    End Sub

    ''' <summary>
    ''' With True the popup is only closed, and nothing happens if it is already closed; with False
    ''' the popup state is toggled. The listener covers the header row plus the calendar below it.
    ''' </summary>
    Private Sub ManejarSwitchDropDown(ByVal bForceNoEsDroppedDown As Boolean)
        Dim bEsDroppedDownOld As Boolean = False
        Dim pntLocation As Point = Nothing

        bEsDroppedDownOld = _bEsDroppedDown
        pntLocation = New Point()
        If bForceNoEsDroppedDown = True Then
            If _bEsDroppedDown = False Then Exit Sub
            _bEsDroppedDown = False
        Else
            _bEsDroppedDown = Not _bEsDroppedDown
        End If

        If _bEsDroppedDown = True Then
            _clickOutsideControl.StartListen(New Size(ctrlCalendario.Width, _iHeightFixed + ctrlCalendario.Height))
        Else
            _clickOutsideControl.StopListen()
        End If

        If _bEsDroppedDown <> bEsDroppedDownOld Then
            ' When the calendar is wider than the control, the strip beside the header row is
            ' passed as ExcludeArea: Width 120, calendar width 200 and height 22 give
            ' Rectangle(120, 0, 80, 22).
            If _bEsDroppedDown = True And ctrlCalendario.Width > Width Then
                _clickOutsideControl.ExcludeArea = New Rectangle(Width, 0, ctrlCalendario.Width - Width, _iHeightFixed)
            Else
                _clickOutsideControl.ExcludeArea = Rectangle.Empty
            End If
        End If

        If _bEsDroppedDown = True Then
            ' Location is in the Parent's coordinates, so the popup is placed in Parent just under
            ' the header; the calendar leaves this control's Controls while it is shown elsewhere
            ' and is added back hidden on close.
            pntLocation = Location
            pntLocation.Y += _iHeightFixed
            Controls.Remove(ctrlCalendario)
            _popUp.PopupShow(ctrlCalendario, Parent, pntLocation)
            ctrlCalendario.Visible = True
            ctrlCalendario.Focus()
        Else
            _popUp.PopupClose()
            Controls.Add(ctrlCalendario)
            ctrlCalendario.Visible = False
            lblItemSelecionada.Focus()
        End If
    End Sub

    Private Sub LlevarDimenciones()
        If _bLlevarDimenciones = True Then Exit Sub
        _bLlevarDimenciones = True

        ' Setting Height raises Resize while the guard is set, so the nested call returns at once.
        Height = _iHeightFixed

        btnDropDown.Top = 2
        btnDropDown.Height = _iHeightFixed - 4
        ' The button is a square inset by 2 pixels, with its width forced to an odd number: a
        ' height of 22 gives 18, trimmed to 17, placed at Width - 19. The label then gets a height
        ' of 19 and a width of Width - 20.
        btnDropDown.Width = _iHeightFixed - 4
        If btnDropDown.Width Mod 2 = 0 Then
            btnDropDown.Width -= 1
        End If
        btnDropDown.Left = (Width - (btnDropDown.Width + 2))

        lblItemSelecionada.Top = 1
        lblItemSelecionada.Height = _iHeightFixed - 3
        lblItemSelecionada.Width = (Width - (btnDropDown.Width + 3))
        lblItemSelecionada.Left = 1

        ' Setting sizes can move focus, so focus is put back on the calendar if the popup is open,
        ' or on the label if focus was anywhere inside the control.
        If _bEsDroppedDown = True Then
            ctrlCalendario.Focus()
        ElseIf ContainsFocus = True Then
            lblItemSelecionada.Focus()
        End If

        _bLlevarDimenciones = False
    End Sub

    Private Sub LlevarEnabled()
        ' Applies the flag to the children and TabStop, so Tab skips a disabled combo; Invalidate
        ' repaints it with the disabled look.
        lblItemSelecionada.Enabled = _bEsEnabled
        ctrlCalendario.Enabled = _bEsEnabled
        TabStop = _bEsEnabled
        Invalidate()
    End Sub
#End Region
End Class
