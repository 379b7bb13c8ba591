' Wraps an Infragistics month view in a user control that selects a day, a week or a month between
' a minimum and a maximum date. It adds previous, today and next buttons, non-working days,
' optional inactive days before a start date, and selections split at a yearly period start. Setup
' runs through Inicializar, and later changes go through LlevarCalendario and the properties.
' Selection changes from keys, mouse, buttons and code go through ManejarCambiarDiaActivo while
' _bActualizaCalendario is set, and outside that bracket BeforeSelectedDateRangeChange cancels
' them. _bEsInitializado holds the handlers off until setup ends, and layout measures one month
' with the hidden twin umvCalc.
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win


''' <summary>
''' Callers must call one of the Inicializar overloads before relying on the control. Until then
''' _bEsInitializado is False, and the resize, button and calendar handlers and the DiaSelecionado
''' setter do nothing.
''' </summary>
Public Class GTCalendarioBox
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Creation filter that replaces the month header caption with the long month name from
    ''' RalvoNia.CalendarioInfo after the header's child elements are built.
    ''' </summary>
    Private Class MesLocalizado
        Implements IUIElementCreationFilter

        ''' <summary>
        ''' Runs for every element whose children were just built, but acts only on a month header
        ''' area. It takes the first text element below the header and the Month object from the
        ''' header's context, then overwrites the caption with the long month name for that month
        ''' number (1 to 12). It is installed only for MesYDia in InicializarInternal, where
        ''' LlevarTexto leaves the calendar's own month names untouched.
        ''' </summary>
        Public Sub AfterCreateChildElements(ByVal parent As UIElement) Implements Infragistics.Win.IUIElementCreationFilter.AfterCreateChildElements
            If TypeOf parent Is MonthViewMulti.MonthHeaderAreaUIElement Then
                Dim monthMes As Month = Nothing
                Dim tuiMesCaption As TextUIElement = Nothing

                tuiMesCaption = CType(parent.GetDescendant(GetType(TextUIElement)), TextUIElement)

                If Not tuiMesCaption Is Nothing Then
                    monthMes = CType(parent.GetContext(GetType(UltraWinSchedule.Month)), UltraWinSchedule.Month)

                    tuiMesCaption.Text = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(monthMes.MonthNumber)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Returning False lets the control build the header's child elements as usual, so
        ''' AfterCreateChildElements finds the default caption element to rewrite.
        ''' </summary>
        Public Function BeforeCreateChildElements(ByVal parent As Infragistics.Win.UIElement) As Boolean Implements Infragistics.Win.IUIElementCreationFilter.BeforeCreateChildElements
            Return False
        End Function
    End Class

#Region "Enums"
    ''' <summary>
    ''' The numeric values 1 to 3 are what the Select Case blocks in the control test. The alias
    ''' members carry the same values, so a caller passing an alias takes the same branch.
    ''' </summary>
    Public Enum enTipoDeCalendario
        Grande = 1
        Medio = 2
        MesYDia = 3
        ''' <summary>
        ''' Names the callers also use: MoreOneCalendar (the desktop's several months) is Grande,
        ''' FechaCortoInvertido (day, then month name) is MesYDia.
        ''' </summary>
        MoreOneCalendar = Grande
        FechaCortoInvertido = MesYDia
    End Enum
    ''' <summary>
    ''' Decides how ManejarCambiarDiaActivo shapes a selection: Diaria selects one day, Semanal a
    ''' week and Meses a calendar month. The aliases compare equal to these three.
    ''' </summary>
    Public Enum enActualCalendarioVista
        Diaria = 1
        Semanal = 2
        Meses = 3
        ''' <summary>
        ''' Names the callers also use for the same three views.
        ''' </summary>
        Dia = Diaria
        Dias = Diaria
        Semana = Semanal
        Mes = Meses
    End Enum
#End Region

#Region "Eventos"
    ''' <summary>
    ''' Raised by ManejarCambiarDiaActivo after a selection change when its caller asks for it
    ''' (arrow keys, calendar clicks, the today button). It carries the active day, which in week
    ''' and month view is the first day of the selected range.
    ''' </summary>
    Public Event OnDiaActivoCambiar(ByVal dtFechaNuevo As Date)
    ''' <summary>
    ''' Raised on mouse release after a left press on an in-range day. The today button also raises
    ''' it in Medio and MesYDia, where it carries today's date even when today lies outside the
    ''' limits.
    ''' </summary>
    Public Event OnDiaClickee(ByVal dtFechaNuevo As Date)
#End Region

#Region "Variables"
    ''' <summary>
    ''' False during construction and while Inicializar or LlevarCalendario reconfigure. Handlers
    ''' and several setters check it and do nothing until the configuration is complete.
    ''' </summary>
    Private _bEsInitializado As Boolean = False
    ''' <summary>
    ''' Re-entrancy guard for LlevarControlSizeYPosiciones. That method's own changes to Width and
    ''' Height raise Resize, which would call it again.
    ''' </summary>
    Private _bEsResizing As Boolean = False
    ''' <summary>
    ''' Holds the state the Enabled property sets. OnPaint reads it to choose the disabled frame.
    ''' </summary>
    Private _bEsEnabled As Boolean = True
    Private _bTieneFocus As Boolean = False

    Private _diaLaborableSelectedAppearance As Infragistics.Win.Appearance = Nothing
    Private _diaNoLaborableSelectedAppearance As Infragistics.Win.Appearance = Nothing
    Private _diaNoActivado As Infragistics.Win.Appearance = Nothing
    ''' <summary>
    ''' Base alpha for the theme colours. LlevarEstilo subtracts 100, 50 and 40 from it, so
    ''' AlphaLevel keeps it within 101..255 to leave every derived alpha between 1 and 215.
    ''' </summary>
    Private _iAlphaLevel As Integer = 175

    Private _dtFechaMin As Date = Nothing
    Private _dtFechaMax As Date = Nothing
    ''' <summary>
    ''' Days from _dtFechaMin up to, but not including, this date are drawn as inactive. This
    ''' happens only when the longer Inicializar overload sets _bUsarFechaMinActivo.
    ''' </summary>
    Private _dtFechaMinActivo As Date = Nothing
    ''' <summary>
    ''' Active day after the last selection change. Arrow-key steps and the limit guards in _KeyDown
    ''' are measured from it, not from the date the keys compute.
    ''' </summary>
    Private _dtFechaUltimoSeleccionado As Date = Nothing
    ''' <summary>
    ''' Only its month and day are used. The week and month handlers turn it into the next
    ''' anniversary on or after the range being built, and split any selection that would cross it.
    ''' </summary>
    Private _dtFechaPeridoStart As Date = Nothing

    Private _bUsarFechaMinActivo As Boolean = False
    Private _bUsarPeriodos As Boolean = False

    ''' <summary>
    ''' Set on a left press over a day inside the limits, then read and cleared on release, so one
    ''' click raises OnDiaClickee once.
    ''' </summary>
    Private _bMouseDown As Boolean = False

    ''' <summary>
    ''' Extra non-working dates. EsDiaNoLaborable and the day-look loops iterate it directly, so it
    ''' must hold a list, not Nothing, whenever styling runs.
    ''' </summary>
    Private _lsDiaNoLaborableDia As List(Of Date) = Nothing
    Private _bSabadoEsDiaNoLaboral As Boolean = True

    ''' <summary>
    ''' Direction flags for an unmodified arrow key. _KeyDown sets one before calling
    ''' ManejarCambiarDiaActivo, the per-view handlers read it to step from
    ''' _dtFechaUltimoSeleccionado, and _umvNavegacionKeyUp clears all four on release. Any
    ''' selection made while a flag is still set is stepped the same way.
    ''' </summary>
    Private _bCalendarioDownSelecionado As Boolean = False
    Private _bCalendarioUpSelecionado As Boolean = False
    Private _bCalendarioLeftSelecionado As Boolean = False
    Private _bCalendarioRightSelecionado As Boolean = False

    ''' <summary>
    ''' Bracket flag for programmatic calendar changes. While it is True,
    ''' BeforeSelectedDateRangeChange lets changes through and restyles days, and
    ''' AfterActiveDayChanged does not re-enter ManejarCambiarDiaActivo. While it is False and the
    ''' control is initialized, selection changes are cancelled.
    ''' </summary>
    Private _bActualizaCalendario As Boolean = False

    ''' <summary>
    ''' View that decides the shape of each selection. Only LlevarActualCalendarioVista changes it.
    ''' </summary>
    Private _actualCalendarioVista As enActualCalendarioVista = enActualCalendarioVista.Diaria
    ''' <summary>
    ''' Layout family fixed by Inicializar. It picks fonts, button sizes, tab order, painting and
    ''' the sizing rules throughout the control.
    ''' </summary>
    Private _tipoDeCalendario As enTipoDeCalendario = enTipoDeCalendario.Grande
#End Region

#Region "Contrucción"
    ''' <summary>
    ''' Creates the designer controls first, then configures both month views and wires the
    ''' handlers. The control stays uninitialized, so resizing and input are ignored until
    ''' Inicializar supplies the dates.
    ''' </summary>
    Sub New()
        '
        ' Requerido para el Diseñador de Windows Forms
        '
        InitializeComponent()

        ' Enable double buffering while resizing
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        ' ResizeRedraw plus double buffering make the frame drawn in OnPaint repaint completely on
        ' each resize, drawn through a back buffer.
        Me.DoubleBuffered = True

        '
        ' Después de la llamada a InitializeComponent
        '
        _bEsInitializado = False

        ' Inicializar el calendario
        InicializarCalendario()
        ' Inicializar los eventos de todos los controles
        InicializarEventosDeControles()
    End Sub
#End Region

#Region "Inicializaciones"
    ''' <summary>
    ''' Gives the visible month view and umvCalc the same fixed look: no popups, scroll buttons,
    ''' tips or trailing days, numeric days with week numbers, and one month each. umvCalc must
    ''' match, so that its Height stands for the height of one displayed month in
    ''' LlevarControlSizeYPosiciones.
    ''' </summary>
    Private Sub InicializarCalendario()
        With umvCalendario
            .AllowMonthPopup = False
            .AllowMonthSelection = False
            .AllowWeekSelection = False
            .AutoAppointmentDialog = False
            .BorderStyle = UIElementBorderStyle.Solid
            .BorderStyleCalendar = UIElementBorderStyle.None
            .BorderStyleDay = UIElementBorderStyle.None
            .BorderStyleMonthHeader = UIElementBorderStyle.None
            .BorderStyleMonthPopup = UIElementBorderStyle.None
            .ButtonStyle = UIElementButtonStyle.Flat
            .CalendarAlign = ContentAlignment.MiddleCenter
            .DayDisplayStyle = DayDisplayStyle.Numeric
            .DayOfWeekCaptionStyle = DayOfWeekCaptionStyle.ShortDescription
            .DayOfWeekDisplayStyle = DayOfWeekDisplayStyle.Captions
            .MonthHeaderCaptionStyle = MonthHeaderCaptionStyle.MonthOnly
            .MonthOrientation = MonthOrientation.Horizontal
            .OverrideFontSettings = True
            .PlaceHoldersVisible = False
            .ResizeMode = ResizeMode.None
            .MonthScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.False
            .YearScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.False
            .TipStyle = TipStyleDay.Disabled
            .TrailingDaysVisible = False
            .UseAlternateMonthAppearances = False
            .UseAlternateSelectedDateRanges = False
            .UseAppStyling = False
            .UseFlatMode = Infragistics.Win.DefaultableBoolean.True
            .UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
            .UseWaitCursor = False
            .WeekNumbersVisible = True

            .DrawFilter = New RalvoNia.NoFocusRectangle()
            .MonthDimensions = New Size(1, 1)
        End With

        With umvCalc
            .AllowMonthPopup = False
            .AllowMonthSelection = False
            .AllowWeekSelection = False
            .AutoAppointmentDialog = False
            .BorderStyle = UIElementBorderStyle.None
            .BorderStyleCalendar = UIElementBorderStyle.None
            .BorderStyleDay = UIElementBorderStyle.None
            .BorderStyleMonthHeader = UIElementBorderStyle.None
            .BorderStyleMonthPopup = UIElementBorderStyle.None
            .ButtonStyle = UIElementButtonStyle.Flat
            .CalendarAlign = ContentAlignment.MiddleCenter
            .DayDisplayStyle = DayDisplayStyle.Numeric
            .DayOfWeekCaptionStyle = DayOfWeekCaptionStyle.ShortDescription
            .DayOfWeekDisplayStyle = DayOfWeekDisplayStyle.Captions
            .MonthHeaderCaptionStyle = MonthHeaderCaptionStyle.MonthOnly
            .MonthOrientation = MonthOrientation.Horizontal
            .OverrideFontSettings = True
            .PlaceHoldersVisible = False
            .ResizeMode = ResizeMode.None
            .MonthScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.False
            .YearScrollButtonsVisible = Infragistics.Win.DefaultableBoolean.False
            .TipStyle = TipStyleDay.Disabled
            .TrailingDaysVisible = False
            .UseAlternateMonthAppearances = False
            .UseAlternateSelectedDateRanges = False
            .UseAppStyling = False
            .UseFlatMode = Infragistics.Win.DefaultableBoolean.True
            .UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
            .UseWaitCursor = False
            .WeekNumbersVisible = True

            .DrawFilter = New RalvoNia.NoFocusRectangle()
            ' umvCalc is never shown or tabbed to; it serves only as the measuring twin.
            ' InicializarInternal keeps its day size, week numbers and day captions in step with
            ' umvCalendario.
            .Visible = False
            .TabStop = False
            .MonthDimensions = New Size(1, 1)
        End With

        ' Monday starts the week in the calendar info. The week-number lookup and the
        ' FirstDayOfWeek checks in ManejarCambiarDiaActivoSemanales both read this setting.
        uciCalendario.FirstDayOfWeek = FirstDayOfWeek.Monday
    End Sub
    ''' <summary>
    ''' Wires the three buttons and the month view to one shared set of key and focus handlers, so
    ''' Tab at the edges, arrows and focus behave the same whichever child has focus. Only the
    ''' constructor calls it; a second call would attach every handler twice.
    ''' </summary>
    Private Sub InicializarEventosDeControles()
        AddHandler Me.Resize, AddressOf _ControlResize

        AddHandler Me.GotFocus, AddressOf _ControlGotFocus
        AddHandler Me.LostFocus, AddressOf _ControlLostFocus
        AddHandler Me.FontChanged, AddressOf _FontChanged

        AddHandler umvCalendario.PreviewKeyDown, AddressOf _PreviewKeyDown
        AddHandler btnNacigacionPrevia.PreviewKeyDown, AddressOf _PreviewKeyDown
        AddHandler btnNacigacionHoy.PreviewKeyDown, AddressOf _PreviewKeyDown
        AddHandler btnNacigacionSiguiente.PreviewKeyDown, AddressOf _PreviewKeyDown

        AddHandler umvCalendario.KeyDown, AddressOf _KeyDown
        AddHandler btnNacigacionPrevia.KeyDown, AddressOf _KeyDown
        AddHandler btnNacigacionHoy.KeyDown, AddressOf _KeyDown
        AddHandler btnNacigacionSiguiente.KeyDown, AddressOf _KeyDown

        AddHandler umvCalendario.KeyUp, AddressOf _umvNavegacionKeyUp
        AddHandler btnNacigacionPrevia.KeyUp, AddressOf _umvNavegacionKeyUp
        AddHandler btnNacigacionHoy.KeyUp, AddressOf _umvNavegacionKeyUp
        AddHandler btnNacigacionSiguiente.KeyUp, AddressOf _umvNavegacionKeyUp

        ' Forwarding child focus changes to MyBase.OnGotFocus and OnLostFocus raises this
        ' control's own focus events. Those reach _ControlGotFocus and _ControlLostFocus, which
        ' repaint the outer frame.
        AddHandler umvCalendario.GotFocus, AddressOf Me._GotFocus
        AddHandler umvCalendario.LostFocus, AddressOf Me._LostFocus
        AddHandler btnNacigacionPrevia.GotFocus, AddressOf Me._GotFocus
        AddHandler btnNacigacionPrevia.LostFocus, AddressOf Me._LostFocus
        AddHandler btnNacigacionHoy.GotFocus, AddressOf Me._GotFocus
        AddHandler btnNacigacionHoy.LostFocus, AddressOf Me._LostFocus
        AddHandler btnNacigacionSiguiente.GotFocus, AddressOf Me._GotFocus
        AddHandler btnNacigacionSiguiente.LostFocus, AddressOf Me._LostFocus

        AddHandler btnNacigacionPrevia.OnButtonClicked, AddressOf _btnNacigacionPreviaOnButtonClicked
        AddHandler btnNacigacionHoy.OnButtonClicked, AddressOf _btnNacigacionHoyOnButtonClicked
        AddHandler btnNacigacionSiguiente.OnButtonClicked, AddressOf _btnNacigacionSiguienteOnButtonClicked

        AddHandler Me.umvCalendario.AfterMonthScroll, AddressOf _umvNavegacionAfterMonthScroll
        ' umvCalendario.GotFocus and LostFocus each get a second handler here, which tints the
        ' month background while the grid itself has focus.
        AddHandler umvCalendario.GotFocus, AddressOf _umvNavegacionGotFocus
        AddHandler umvCalendario.LostFocus, AddressOf _umvNavegacionLostFocus
        AddHandler umvCalendario.MouseDown, AddressOf _umvCalendarioMouseDown
        AddHandler umvCalendario.MouseUp, AddressOf _umvCalendarioMouseUp

        AddHandler uciCalendario.AfterActiveDayChanged, AddressOf _uciNavegacionAfterActiveDayChanged
        AddHandler uciCalendario.BeforeSelectedDateRangeChange, AddressOf _uciNavegacionBeforeSelectedDateRangeChange

        ' Each start of the timer leads to a single refresh, because the tick handler stops the
        ' timer before refreshing.
        AddHandler tmrCalendarioHack.Tick, AddressOf _tmrCalendarioHackTick
    End Sub
    ''' <summary>
    ''' Shared body of both Inicializar overloads, and the order matters. Fonts and day sizes for
    ''' the type come first, then the date limits with _bActualizaCalendario set, then LlevarEstilo.
    ''' LlevarEstilo must precede the day styling, because it creates the Appearance objects those
    ''' steps read. Layout then recounts the months from the current height. Only after that is
    ''' _bEsInitializado set, so the final ManejarCambiarDiaActivo call gets full restyling without
    ''' raising OnDiaActivoCambiar.
    ''' </summary>
    Private Sub InicializarInternal(ByVal dtFechaSelecionado As Date, ByVal dtFechaMin As Date, ByVal dtFechaMax As Date,
                                    ByVal dtFechaMinActivo As Date, ByVal dtFechaPeridoStart As Date, ByVal lsDiaNoLaborableDia As List(Of Date),
                                    ByVal bSabadoEsDiaNoLaboral As Boolean, ByVal tipoDeCalendario As enTipoDeCalendario)
        _bEsInitializado = False

        _dtFechaMin = dtFechaMin
        _dtFechaMax = dtFechaMax
        _dtFechaMinActivo = dtFechaMinActivo
        _dtFechaPeridoStart = dtFechaPeridoStart
        _lsDiaNoLaborableDia = lsDiaNoLaborableDia
        _bSabadoEsDiaNoLaboral = bSabadoEsDiaNoLaboral
        _tipoDeCalendario = tipoDeCalendario

        ' These font sizes match the ones _FontChanged enforces. Setting Me.Font raises that
        ' handler, which changes nothing when size and style already agree.
        Select Case _tipoDeCalendario
            Case enTipoDeCalendario.Grande
                Me.Font = New Font(Me.Font.Name, 9.75, FontStyle.Regular, GraphicsUnit.Point)
                umvCalendario.MinimumDaySize = New Size(25, 20)
                umvCalc.MinimumDaySize = New Size(25, 20)
            Case enTipoDeCalendario.Medio
                Me.Font = New Font(Me.Font.Name, 9.0, FontStyle.Regular, GraphicsUnit.Point)
                ' Medio shows the trailing days of neighbouring months, and
                ' CalendarioSelecionadoSeguroVisible also keeps them on for Medio.
                umvCalendario.TrailingDaysVisible = True
                umvCalc.TrailingDaysVisible = True

                umvCalendario.MinimumDaySize = New Size(25, 18)
                umvCalc.MinimumDaySize = New Size(25, 18)
            Case enTipoDeCalendario.MesYDia
                Me.Font = New Font(Me.Font.Name, 9.0, FontStyle.Regular, GraphicsUnit.Point)
                ' MesYDia drops week numbers and shows day-of-week text. Its header caption comes
                ' from MesLocalizado instead of the calendar's month names.
                umvCalendario.WeekNumbersVisible = False
                umvCalc.WeekNumbersVisible = False
                umvCalendario.DayOfWeekDisplayStyle = DayOfWeekDisplayStyle.Text
                umvCalc.DayOfWeekDisplayStyle = DayOfWeekDisplayStyle.Text
                umvCalendario.MinimumDaySize = New Size(25, 18)
                umvCalc.MinimumDaySize = New Size(25, 18)

                umvCalendario.CreationFilter = New MesLocalizado()
        End Select

        ' If setting MinDate or MaxDate moves the calendar's selection or active day, the bracket
        ' flag makes the handlers keep that change. Without it the change would be cancelled or
        ' sent back into ManejarCambiarDiaActivo.
        _bActualizaCalendario = True
        uciCalendario.MinDate = _dtFechaMin
        uciCalendario.MaxDate = _dtFechaMax
        _bActualizaCalendario = False

        LlevarEstilo()

        LlevarTexto()

        InicializarBotones()

        InicializarDiasNoActivo()
        InicializarDiasNoLaborables()

        ' True, so the number of stacked months is computed from the height the host gave the
        ' control.
        LlevarControlSizeYPosiciones(True)

        _bEsInitializado = True

        ManejarCambiarDiaActivo(dtFechaSelecionado, False)
    End Sub
    ''' <summary>
    ''' Sets sizes, images and tab order per type. Grande uses 34-pixel round buttons (radius 17,
    ''' half the side) in the order previous, today, next, month view. Medio and MesYDia use
    ''' 24-pixel buttons (radius 12) and put the today button last, after the month view; MesYDia
    ''' also hides it. EsPrimerControl and EsUltimoControl encode the same orders, so the two places
    ''' must change together.
    ''' </summary>
    Private Sub InicializarBotones()
        Select Case _tipoDeCalendario
            Case enTipoDeCalendario.Grande
                btnNacigacionPrevia.TabIndex = 0
                btnNacigacionPrevia.Size = New Size(34, 34)
                btnNacigacionPrevia.RadiusLowerCorners = CType(17.0, Double)
                btnNacigacionPrevia.RadiusUpperCorners = CType(17.0, Double)
                btnNacigacionPrevia.BorderWidth = 1
                btnNacigacionPrevia.ButtonImage = My.Resources.NavegacionPrevia_24x24
                btnNacigacionPrevia.ButtonImageDisabled = My.Resources.NavegacionPreviaDes_24x24

                btnNacigacionHoy.TabIndex = 1
                btnNacigacionHoy.Size = New Size(34, 34)
                btnNacigacionHoy.RadiusLowerCorners = CType(17.0, Double)
                btnNacigacionHoy.RadiusUpperCorners = CType(17.0, Double)
                btnNacigacionHoy.BorderWidth = 2
                btnNacigacionHoy.ButtonImage = My.Resources.NavegacionHoy_20x20
                btnNacigacionHoy.ButtonImageDisabled = My.Resources.NavegacionHoyDes_20x20

                btnNacigacionSiguiente.TabIndex = 2
                btnNacigacionSiguiente.Size = New Size(34, 34)
                btnNacigacionSiguiente.RadiusLowerCorners = CType(17.0, Double)
                btnNacigacionSiguiente.RadiusUpperCorners = CType(17.0, Double)
                btnNacigacionSiguiente.BorderWidth = 1
                btnNacigacionSiguiente.ButtonImage = My.Resources.NavegacionSiguiente_24x24
                btnNacigacionSiguiente.ButtonImageDisabled = My.Resources.NavegacionSiguienteDes_24x24

                umvCalendario.TabIndex = 3
            Case enTipoDeCalendario.Medio
                btnNacigacionPrevia.TabIndex = 0
                btnNacigacionPrevia.Size = New Size(24, 24)
                btnNacigacionPrevia.RadiusLowerCorners = CType(12.0, Double)
                btnNacigacionPrevia.RadiusUpperCorners = CType(12.0, Double)
                btnNacigacionPrevia.BorderWidth = 1
                btnNacigacionPrevia.ButtonImage = My.Resources.NavegacionPrevia_16x16
                btnNacigacionPrevia.ButtonImageDisabled = My.Resources.NavegacionPreviaDes_16x16

                btnNacigacionSiguiente.TabIndex = 1
                btnNacigacionSiguiente.Size = New Size(24, 24)
                btnNacigacionSiguiente.RadiusLowerCorners = CType(12.0, Double)
                btnNacigacionSiguiente.RadiusUpperCorners = CType(12.0, Double)
                btnNacigacionSiguiente.BorderWidth = 1
                btnNacigacionSiguiente.ButtonImage = My.Resources.NavegacionSiguiente_16x16
                btnNacigacionSiguiente.ButtonImageDisabled = My.Resources.NavegacionSiguienteDes_16x16

                umvCalendario.TabIndex = 2

                btnNacigacionHoy.TabIndex = 3
                btnNacigacionHoy.Size = New Size(24, 24)
                btnNacigacionHoy.RadiusLowerCorners = CType(12.0, Double)
                btnNacigacionHoy.RadiusUpperCorners = CType(12.0, Double)
                btnNacigacionHoy.BorderWidth = 1
                btnNacigacionHoy.ButtonImage = My.Resources.NavegacionHoy_14x14
                btnNacigacionHoy.ButtonImageDisabled = My.Resources.NavegacionHoyDes_14x14
            Case enTipoDeCalendario.MesYDia
                btnNacigacionPrevia.TabIndex = 0
                btnNacigacionPrevia.Size = New Size(24, 24)
                btnNacigacionPrevia.RadiusLowerCorners = CType(12.0, Double)
                btnNacigacionPrevia.RadiusUpperCorners = CType(12.0, Double)
                btnNacigacionPrevia.BorderWidth = 1
                btnNacigacionPrevia.ButtonImage = My.Resources.NavegacionPrevia_16x16
                btnNacigacionPrevia.ButtonImageDisabled = My.Resources.NavegacionPreviaDes_16x16

                btnNacigacionSiguiente.TabIndex = 1
                btnNacigacionSiguiente.Size = New Size(24, 24)
                btnNacigacionSiguiente.RadiusLowerCorners = CType(12.0, Double)
                btnNacigacionSiguiente.RadiusUpperCorners = CType(12.0, Double)
                btnNacigacionSiguiente.BorderWidth = 1
                btnNacigacionSiguiente.ButtonImage = My.Resources.NavegacionSiguiente_16x16
                btnNacigacionSiguiente.ButtonImageDisabled = My.Resources.NavegacionSiguienteDes_16x16

                umvCalendario.TabIndex = 2

                btnNacigacionHoy.TabIndex = 3
                btnNacigacionHoy.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Acts only when _bUsarFechaMinActivo is set. It colours each day from _dtFechaMin up to the
    ''' day before _dtFechaMinActivo with the inactive fore colour, not bold. With the minimum on
    ''' day 1 and the active start on day 4 of a month, days 1 to 3 change. It needs _diaNoActivado
    ''' from LlevarEstilo.
    ''' </summary>
    Private Sub InicializarDiasNoActivo()
        Dim dtDia As Date = New Date()

        If Not _bUsarFechaMinActivo Then Exit Sub
        If _dtFechaMin < _dtFechaMinActivo Then
            dtDia = _dtFechaMin
            While dtDia < _dtFechaMinActivo
                uclCalendario.GetDayLook(dtDia, True).Appearance.ForeColor = _diaNoActivado.ForeColor
                uclCalendario.GetDayLook(dtDia, True).Appearance.FontData.Bold = DefaultableBoolean.[False]

                dtDia = dtDia.AddDays(1)
            End While
        End If
    End Sub
    ''' <summary>
    ''' Sunday is always marked bold with the non-working colour, and Saturday too when
    ''' _bSabadoEsDiaNoLaboral is set. Otherwise Saturday gets the default empty Color and no bold.
    ''' Each date in the list then gets the same look on its own day. LlevarEstilo must have run
    ''' first.
    ''' </summary>
    Private Sub InicializarDiasNoLaborables()
        Dim dtDia As Date = New Date()
        Dim colorColor As Color = New Color()

        uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Sunday).Appearance.ForeColor = _diaNoLaborableSelectedAppearance.ForeColor
        uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Sunday).Appearance.FontData.Bold = DefaultableBoolean.True
        If _bSabadoEsDiaNoLaboral Then
            uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Saturday).Appearance.ForeColor = _diaNoLaborableSelectedAppearance.ForeColor
            uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Saturday).Appearance.FontData.Bold = DefaultableBoolean.True
        Else
            uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Saturday).Appearance.ForeColor = colorColor
            uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Saturday).Appearance.FontData.Bold = DefaultableBoolean.[False]
        End If

        For Each dtDia In _lsDiaNoLaborableDia
            uclCalendario.GetDayLook(dtDia, True).Appearance.ForeColor = _diaNoLaborableSelectedAppearance.ForeColor
            uclCalendario.GetDayLook(dtDia, True).Appearance.FontData.Bold = DefaultableBoolean.True
        Next
    End Sub
#End Region
    
#Region "Eventos Generales"
    ''' <summary>
    ''' Grande paints nothing of its own. The other types draw a rounded frame through
    ''' DorraVik.RoundedCornersDrawing. When disabled it is a filled panel, and when enabled without
    ''' focus a plain frame. With focus, a transparent outer border, an inset panel with a faint
    ''' focus-coloured edge and a stronger focus border are drawn on top of each other, in that
    ''' order.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim gtrRoundedCornerDrawing As DorraVik.RoundedCornersDrawing = Nothing
        Dim iLine As Integer = -1
        Dim strCalendarioFechaHoyText As String = String.Empty
        Dim fuente As Font = Nothing

        If _tipoDeCalendario <> enTipoDeCalendario.Grande Then
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            gtrRoundedCornerDrawing = New DorraVik.RoundedCornersDrawing()

            If Not _bEsEnabled Then
                gtrRoundedCornerDrawing.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanel, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
            Else
                If _bTieneFocus Then
                    gtrRoundedCornerDrawing.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), Color.Transparent, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
                    gtrRoundedCornerDrawing.DrawRectangle(e.Graphics, New Rectangle(1, 1, Me.ClientRectangle.Width - 3, Me.ClientRectangle.Height - 3), DorraVik.ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, Color.FromArgb(75, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1, 2)
                    gtrRoundedCornerDrawing.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), Color.Transparent, Color.FromArgb(200, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1, 3)
                Else
                    gtrRoundedCornerDrawing.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), DorraVik.ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
                End If
            End If

            If _tipoDeCalendario = enTipoDeCalendario.Medio Then
                ' Medio paints text 6300 from MitaVo.SoporteDeIdiomas, the same text as the today
                ' button's tooltip, beside that button. Today's short date follows it in brackets.
                strCalendarioFechaHoyText = MitaVo.SoporteDeIdiomas.TomarTexto(6300) & " (" & RalvoNia.CalendarioInfo.ObtenerFechaCorto(Date.Today) & ")"

                fuente = New Font(Me.Font.Name, Me.Font.SizeInPoints, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)

                iLine = CType(e.Graphics.MeasureString(strCalendarioFechaHoyText, fuente).Height, Integer)
                ' The text starts half the button's left offset past its right edge and is centred
                ' on the button vertically. With Left 9 and Width 24, x = 13.5 + 24 = 37.5, which
                ' the Integer conversion rounds to 38. With a 24-pixel button and text 16 high, y
                ' = Top + 12 - 8.
                e.Graphics.DrawString(strCalendarioFechaHoyText, fuente, Brushes.Black, CType(btnNacigacionHoy.Left * 1.5 + btnNacigacionHoy.Width, Integer), CType(btnNacigacionHoy.Top + ((btnNacigacionHoy.Height / 2) - (iLine / 2)), Integer))
                ' The bold italic font is created on each paint and disposed here, so repeated
                ' repaints do not accumulate font objects.
                fuente.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Repaints the frame for the focused state. Medio and MesYDia also start the timer, so the
    ''' month view is redrawn once more a moment later.
    ''' </summary>
    Private Sub _ControlGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _bTieneFocus = True

        Select Case _tipoDeCalendario
            Case enTipoDeCalendario.Grande
                Me.Invalidate()
            Case enTipoDeCalendario.Medio, enTipoDeCalendario.MesYDia
                Me.Invalidate()
                tmrCalendarioHack.Start()
        End Select
    End Sub
    ''' <summary>
    ''' Clears the flag and repaints, so OnPaint draws the unfocused frame.
    ''' </summary>
    Private Sub _ControlLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _bTieneFocus = False
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Ignored until initialized. When the host resizes the control, this recounts how many months
    ''' fit and rescrolls so the selection stays visible with the new month count.
    ''' </summary>
    Private Sub _ControlResize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _bEsInitializado Then
            LlevarControlSizeYPosiciones(True)
            CalendarioSelecionadoSeguroVisible()
        End If
    End Sub
    ''' <summary>
    ''' Decides which keys reach KeyDown instead of dialog navigation. Tab is kept as input only on
    ''' the last child, and Shift+Tab only on the first, and only outside Grande, so that _KeyDown
    ''' can hand it to the host. In Grande the form moves focus normally. Escape and Space always
    ''' count as input, Enter only from the month view, and the four arrows with any modifier, so
    ''' arrows do not move focus between children.
    ''' </summary>
    Private Sub _PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Tab And (e.Modifiers = Keys.None Or e.Modifiers = Keys.Shift) Then
            If e.Modifiers = Keys.None Then
                e.IsInputKey = EsUltimoControl(sender) And (Not (_tipoDeCalendario = enTipoDeCalendario.Grande))
                Exit Sub
            ElseIf e.Modifiers = Keys.Shift Then
                e.IsInputKey = EsPrimerControl(sender) And (Not (_tipoDeCalendario = enTipoDeCalendario.Grande))
                Exit Sub
            End If
        End If

        If e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Escape, Keys.Space
                    e.IsInputKey = True
                    Exit Sub
                Case Keys.Enter
                    If sender Is umvCalendario Then
                        e.IsInputKey = True
                        Exit Sub
                    End If
            End Select
        End If

        Select Case e.KeyCode
            Case Keys.Up, Keys.Left, Keys.Down, Keys.Right
                e.IsInputKey = True
        End Select
    End Sub
    ''' <summary>
    ''' Keys the control does not handle itself go to MyBase.OnKeyDown, which raises this control's
    ''' KeyDown for the host: Tab at the edges, Escape, Space, Enter from the month view, and Alt+Up
    ''' or Alt+Down. Arrows then step the selection: unmodified by one unit of the current view,
    ''' Shift by a month, Control by a year. Control+Home and Control+End jump to the limits. The
    ''' guards compare only _dtFechaUltimoSeleccionado with the limits; ManejarCambiarDiaActivo
    ''' clamps the target later.
    ''' </summary>
    Private Sub _KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Tab And (e.Modifiers = Keys.None Or e.Modifiers = Keys.Shift) Then
            If e.Modifiers = Keys.None Then
                If EsUltimoControl(sender) Then
                    MyBase.OnKeyDown(e)
                    Exit Sub
                End If
            ElseIf e.Modifiers = Keys.Shift Then
                If EsPrimerControl(sender) Then
                    MyBase.OnKeyDown(e)
                    Exit Sub
                End If
            End If
        End If

        If e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Escape, Keys.Space
                    MyBase.OnKeyDown(e)
                    Exit Sub
                Case Keys.Enter
                    If sender Is umvCalendario Then
                        MyBase.OnKeyDown(e)
                        Exit Sub
                    End If
            End Select
        End If

        If e.Modifiers = Keys.Alt Then
            Select Case e.KeyCode
                Case Keys.Up, Keys.Down
                    MyBase.OnKeyDown(e)
                    Exit Sub
            End Select
        End If

        If e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                ' Unmodified arrows pass the unchanged last date plus a direction flag. The view
                ' handler turns the flag into the step: 7 or 1 days in day view, otherwise the
                ' next or previous week or month.
                Case Keys.Up
                    If _dtFechaUltimoSeleccionado > _dtFechaMin Then
                        _bCalendarioUpSelecionado = True
                        ManejarCambiarDiaActivo(_dtFechaUltimoSeleccionado, True)
                    End If
                    e.Handled = True
                Case Keys.Down
                    If _dtFechaUltimoSeleccionado < _dtFechaMax Then
                        _bCalendarioDownSelecionado = True
                        ManejarCambiarDiaActivo(_dtFechaUltimoSeleccionado, True)
                    End If
                    e.Handled = True
                Case Keys.Left
                    If _dtFechaUltimoSeleccionado > _dtFechaMin Then
                        _bCalendarioLeftSelecionado = True
                        ManejarCambiarDiaActivo(_dtFechaUltimoSeleccionado, True)
                    End If
                    e.Handled = True
                Case Keys.Right
                    If _dtFechaUltimoSeleccionado < _dtFechaMax Then
                        _bCalendarioRightSelecionado = True
                        ManejarCambiarDiaActivo(_dtFechaUltimoSeleccionado, True)
                    End If
                    e.Handled = True
            End Select
        End If

        ' Shift passes a date one month away without a flag, so in week or month view the handler
        ' snaps it to the start of that week or month. Up and Left both go back; Down and Right
        ' both go forward.
        If e.Modifiers = Keys.Shift Or e.Modifiers = Keys.ShiftKey Then
            Select Case e.KeyCode
                Case Keys.Up
                    If _dtFechaUltimoSeleccionado > _dtFechaMin Then
                        ManejarCambiarDiaActivo(_dtFechaUltimoSeleccionado.AddMonths(-1), True)
                    End If
                    e.Handled = True
                Case Keys.Down
                    If _dtFechaUltimoSeleccionado < _dtFechaMax Then
                        ManejarCambiarDiaActivo(_dtFechaUltimoSeleccionado.AddMonths(1), True)
                    End If
                    e.Handled = True
                Case Keys.Left
                    If _dtFechaUltimoSeleccionado > _dtFechaMin Then
                        ManejarCambiarDiaActivo(_dtFechaUltimoSeleccionado.AddMonths(-1), True)
                    End If
                    e.Handled = True
                Case Keys.Right
                    If _dtFechaUltimoSeleccionado < _dtFechaMax Then
                        ManejarCambiarDiaActivo(_dtFechaUltimoSeleccionado.AddMonths(1), True)
                    End If
                    e.Handled = True
            End Select
        End If

        ' Control moves by a year in the same way. Home and End jump to the limits and leave
        ' e.Handled unset.
        If e.Modifiers = Keys.Control Or e.Modifiers = Keys.ControlKey Then
            Select Case e.KeyCode
                Case Keys.Up
                    If _dtFechaUltimoSeleccionado > _dtFechaMin Then
                        ManejarCambiarDiaActivo(_dtFechaUltimoSeleccionado.AddYears(-1), True)
                    End If
                    e.Handled = True
                Case Keys.Down
                    If _dtFechaUltimoSeleccionado < _dtFechaMax Then
                        ManejarCambiarDiaActivo(_dtFechaUltimoSeleccionado.AddYears(1), True)
                    End If
                    e.Handled = True
                Case Keys.Left
                    If _dtFechaUltimoSeleccionado > _dtFechaMin Then
                        ManejarCambiarDiaActivo(_dtFechaUltimoSeleccionado.AddYears(-1), True)
                    End If
                    e.Handled = True
                Case Keys.Right
                    If _dtFechaUltimoSeleccionado < _dtFechaMax Then
                        ManejarCambiarDiaActivo(_dtFechaUltimoSeleccionado.AddYears(1), True)
                    End If
                    e.Handled = True
                Case Keys.Home
                    If _dtFechaUltimoSeleccionado > _dtFechaMin Then
                        ManejarCambiarDiaActivo(_dtFechaMin, True)
                    End If
                Case Keys.[End]
                    If _dtFechaUltimoSeleccionado < _dtFechaMax Then
                        ManejarCambiarDiaActivo(_dtFechaMax, True)
                    End If
            End Select
        End If
    End Sub
    Private Sub _GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
    End Sub
    Private Sub _LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
    End Sub
    ''' <summary>
    ''' Stops the timer first, so each start produces exactly one delayed refresh of the month view.
    ''' </summary>
    Private Sub _tmrCalendarioHackTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tmrCalendarioHack.Stop()
        umvCalendario.Refresh()
    End Sub
#End Region

#Region "Events - Calendario Calendar Control (umvNavegacion)"
    ''' <summary>
    ''' After a month scroll, the month view is refreshed once more on the next timer tick.
    ''' </summary>
    Private Sub _umvNavegacionAfterMonthScroll(ByVal sender As Object, ByVal e As EventArgs)
        tmrCalendarioHack.Start()
    End Sub
    Private Sub _umvNavegacionKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If _bEsInitializado Then

        End If
    End Sub
    ''' <summary>
    ''' Releasing any key on a child clears all direction flags, ending the step that _KeyDown
    ''' armed. Without this, a later click or programmatic selection would still be shifted by a
    ''' stale flag.
    ''' </summary>
    Private Sub _umvNavegacionKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        _bCalendarioUpSelecionado = False
        _bCalendarioDownSelecionado = False
        _bCalendarioLeftSelecionado = False
        _bCalendarioRightSelecionado = False
    End Sub

    Private Sub _umvNavegacionGotFocus(ByVal sender As Object, ByVal e As EventArgs)
        ' Alpha 20 gives a faint focus tint behind the months. LostFocus resets the back colour to
        ' Nothing.
        uclCalendario.MonthAppearance.BackColor = Color.FromArgb(20, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1)
    End Sub
    Private Sub _umvNavegacionLostFocus(ByVal sender As Object, ByVal e As EventArgs)
        uclCalendario.MonthAppearance.BackColor = Nothing
    End Sub
#End Region

#Region "Events - Calendario Calendar Info (uciNavegacion)"
    ''' <summary>
    ''' A user click changes the active day without the bracket flag. This handler routes it into
    ''' ManejarCambiarDiaActivo, which rebuilds the selection for the current view and raises
    ''' OnDiaActivoCambiar. Changes made inside the bracket, including ManejarCambiarDiaActivo's
    ''' own, are skipped to avoid recursion.
    ''' </summary>
    Private Sub _uciNavegacionAfterActiveDayChanged(ByVal sender As Object, ByVal e As AfterActiveDayChangedEventArgs)
        If _bEsInitializado And Not _bActualizaCalendario Then
            ManejarCambiarDiaActivo(e.Day.Date, True)
        End If
    End Sub
    ''' <summary>
    ''' Before initialization every change passes through unstyled. Afterwards, changes outside the
    ''' bracket flag are cancelled, so the selection changes only through ManejarCambiarDiaActivo.
    ''' Inside the bracket, days of the old first range lose their look and get back the inactive or
    ''' non-working colour. Days of the new first range receive one of the three shared selected
    ''' appearances. Because those objects are shared, replacements made by LlevarEstilo show only
    ''' after a reselection.
    ''' </summary>
    Private Sub _uciNavegacionBeforeSelectedDateRangeChange(ByVal sender As Object, ByVal e As BeforeSelectedDateRangeChangeEventArgs)
        Dim days As Day = Nothing

        If _bEsInitializado Then
            If Not _bActualizaCalendario Then
                e.Cancel = True
            Else
                If uciCalendario.SelectedDateRanges.Count > 0 Then
                    For Each days In uciCalendario.SelectedDateRanges(0).Days
                        uclCalendario.GetDayLook(days.Date, True).Appearance = Nothing

                        ' When both apply, inactive days take precedence over non-working days.
                        If _bUsarFechaMinActivo And (days.Date < _dtFechaMinActivo) Then
                            uclCalendario.GetDayLook(days.Date, True).Appearance.ForeColor = _diaNoActivado.ForeColor
                            uclCalendario.GetDayLook(days.Date, True).Appearance.FontData.Bold = DefaultableBoolean.[False]
                        ElseIf EsDiaNoLaborable(days.Date) Then
                            uclCalendario.GetDayLook(days.Date, True).Appearance.ForeColor = _diaNoLaborableSelectedAppearance.ForeColor
                            uclCalendario.GetDayLook(days.Date, True).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If
                    Next
                End If

                If e.NewSelectedDateRanges.Count > 0 Then
                    For Each days In e.NewSelectedDateRanges(0).Days
                        If _bUsarFechaMinActivo And (days.Date < _dtFechaMinActivo) Then
                            uclCalendario.GetDayLook(days.Date, True).Appearance = _diaNoActivado
                        Else
                            If EsDiaNoLaborable(days.Date) Then
                                uclCalendario.GetDayLook(days.Date, True).Appearance = _diaNoLaborableSelectedAppearance
                            Else
                                uclCalendario.GetDayLook(days.Date, True).Appearance = _diaLaborableSelectedAppearance
                            End If
                        End If
                    Next
                End If
            End If
        End If
    End Sub
#End Region

#Region "Events - Calendario Botones"
    ''' <summary>
    ''' Scrolls the view back one month without touching the selection. Month 1 of a year wraps to
    ''' month 12 of the year before, and the buttons are then re-enabled or disabled for the new
    ''' first month.
    ''' </summary>
    Private Sub _btnNacigacionPreviaOnButtonClicked(ByVal sender As GTBoton)
        Dim monthAfter As Month = Nothing

        If _bEsInitializado Then
            If umvCalendario.FirstMonth.MonthNumber = 1 Then
                monthAfter = uciCalendario.GetMonth(New Date(umvCalendario.FirstMonth.Year.YearNumber - 1, 12, 1))
            Else
                monthAfter = uciCalendario.GetMonth(New Date(umvCalendario.FirstMonth.Year.YearNumber, umvCalendario.FirstMonth.MonthNumber - 1, 1))
            End If

            umvCalendario.FirstMonth = monthAfter
            CalendarioLlevarBotonesVisible()
        End If
    End Sub
    ''' <summary>
    ''' Selects today only when it differs from the active day and lies within the limits. Grande
    ''' then moves focus to the month view. The other types raise OnDiaClickee with today even when
    ''' nothing was selected.
    ''' </summary>
    Private Sub _btnNacigacionHoyOnButtonClicked(ByVal sender As GTBoton)
        Dim dtHoy As Date = New Date()

        If _bEsInitializado Then
            dtHoy = Date.Today
            If (Not (dtHoy = uciCalendario.ActiveDay.Date)) And (dtHoy >= _dtFechaMin) And (dtHoy <= _dtFechaMax) Then
                ManejarCambiarDiaActivo(dtHoy, True)
            End If

            If TipoDeCalendario = enTipoDeCalendario.Grande Then
                umvCalendario.Focus()
            Else
                RaiseEvent OnDiaClickee(dtHoy)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Forward counterpart of the previous-month button: month 12 wraps to month 1 of the next
    ''' year.
    ''' </summary>
    Private Sub _btnNacigacionSiguienteOnButtonClicked(ByVal sender As GTBoton)
        Dim monthAfter As Month = Nothing

        If _bEsInitializado Then
            If umvCalendario.FirstMonth.MonthNumber = 12 Then
                monthAfter = uciCalendario.GetMonth(New Date(umvCalendario.FirstMonth.Year.YearNumber + 1, 1, 1))
            Else
                monthAfter = uciCalendario.GetMonth(New Date(umvCalendario.FirstMonth.Year.YearNumber, umvCalendario.FirstMonth.MonthNumber + 1, 1))
            End If

            umvCalendario.FirstMonth = monthAfter
            CalendarioLlevarBotonesVisible()
        End If
    End Sub
#End Region

#Region "Eventos - Calendario Calendar"
    ''' <summary>
    ''' Records whether the press landed on a day between the limits. A press outside any day leaves
    ''' the flag as MouseUp last set it, which is False.
    ''' </summary>
    Private Sub _umvCalendarioMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If (Not umvCalendario.GetDayFromPoint(e.Location) Is Nothing) Then
                _bMouseDown = umvCalendario.GetDayFromPoint(e.Location).Date >= _dtFechaMin And umvCalendario.GetDayFromPoint(e.Location).Date <= _dtFechaMax
            End If
        End If
    End Sub
    Private Sub _umvCalendarioMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Reports the active day at release time. In week or month view this is the start of the
        ' selected range, not the clicked day.
        If _bMouseDown Then RaiseEvent OnDiaClickee(uciCalendario.ActiveDay.Date)
        _bMouseDown = False
    End Sub
#End Region

#Region "Eventos - Font Changed cuando el UltrraWin_Calendario llama"
    Private Sub _FontChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The font is set only when its size or style differs: Mono raises FontChanged again for an
        ' equal new font, which would never end.
        Select Case _tipoDeCalendario
            Case enTipoDeCalendario.Grande
                If Me.Font.Size <> 9.75F Or Me.Font.Style <> FontStyle.Regular Then Me.Font = New Font(Me.Font.Name, 9.75, FontStyle.Regular, GraphicsUnit.Point)
            Case enTipoDeCalendario.Medio, enTipoDeCalendario.MesYDia
                If Me.Font.Size <> 9.0F Or Me.Font.Style <> FontStyle.Regular Then Me.Font = New Font(Me.Font.Name, 9.0, FontStyle.Regular, GraphicsUnit.Point)
        End Select
    End Sub
#End Region

#Region "Methodos para Actualizar"
    ''' <summary>
    ''' Derives every colour from DorraVik.ColorYFuenteSchemaAntes and _iAlphaLevel, and creates
    ''' three fresh Appearance objects for selected working, non-working and inactive days. With the
    ''' default 175, the month background has alpha 75, the header 125 and the selected day
    ''' backgrounds 135. A reselection must follow so the new objects reach the days, which
    ''' AlphaLevel and both initialization paths provide.
    ''' </summary>
    Private Sub LlevarEstilo()
        Select Case _tipoDeCalendario
            Case enTipoDeCalendario.Grande
                umvCalendario.BorderStyle = UIElementBorderStyle.Solid
                umvCalendario.Appearance.BorderColor = Color.FromArgb(_iAlphaLevel, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)
            Case enTipoDeCalendario.Medio
                umvCalendario.BorderStyle = UIElementBorderStyle.None
                uclCalendario.TrailingDayAppearance.ForeColor = Color.FromArgb(150, Color.Black)
            Case enTipoDeCalendario.MesYDia
                umvCalendario.BorderStyle = UIElementBorderStyle.None
        End Select

        ' Todo
        umvCalendario.Appearance.BackColor = Color.FromArgb(_iAlphaLevel - 100, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1)
        umvCalendario.Appearance.BackColor2 = Color.FromArgb(_iAlphaLevel - 100, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2)
        uclCalendario.DayAppearance.ForeColor = Color.FromArgb(60, 60, 60)
        If _tipoDeCalendario = enTipoDeCalendario.Medio Then uclCalendario.DayAppearance.ForeColorDisabled = Color.FromArgb(&HFF, 200, 200, 200)
        uclCalendario.MonthHeaderAppearance.BackColor = Color.FromArgb(_iAlphaLevel - 50, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)
        uclCalendario.MonthHeaderAppearance.ForeColor = Color.Black
        uclCalendario.MonthHeaderAppearance.FontData.Bold = DefaultableBoolean.True

        _diaLaborableSelectedAppearance = New Infragistics.Win.Appearance()
        _diaLaborableSelectedAppearance.BorderAlpha = Alpha.Transparent
        _diaLaborableSelectedAppearance.ForeColor = Color.Black
        _diaLaborableSelectedAppearance.FontData.Bold = DefaultableBoolean.False
        _diaLaborableSelectedAppearance.BackColor = Color.FromArgb(_iAlphaLevel - 40, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1)
        _diaLaborableSelectedAppearance.BackColor2 = Color.FromArgb(_iAlphaLevel - 40, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2)

        _diaNoLaborableSelectedAppearance = New Infragistics.Win.Appearance()
        _diaNoLaborableSelectedAppearance.BorderAlpha = Alpha.Transparent
        _diaNoLaborableSelectedAppearance.FontData.Bold = DefaultableBoolean.True
        _diaNoLaborableSelectedAppearance.BackColor = Color.FromArgb(_iAlphaLevel - 40, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1)
        _diaNoLaborableSelectedAppearance.BackColor2 = Color.FromArgb(_iAlphaLevel - 40, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2)

        _diaNoActivado = New Infragistics.Win.Appearance()
        _diaNoActivado.BorderAlpha = Alpha.Transparent
        _diaNoActivado.ForeColor = Color.YellowGreen
        _diaNoActivado.FontData.Bold = DefaultableBoolean.[False]
        _diaNoActivado.BackColor = Color.FromArgb(_iAlphaLevel - 40, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1)
        _diaNoActivado.BackColor2 = Color.FromArgb(_iAlphaLevel - 40, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2)

        ' The theme's gradient direction maps one-to-one onto the Infragistics gradient style for
        ' all three appearances. Any other mode leaves the style as created.
        Select Case DorraVik.ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
            Case System.Drawing.Drawing2D.LinearGradientMode.Vertical
                _diaLaborableSelectedAppearance.BackGradientStyle = GradientStyle.Vertical
                _diaNoLaborableSelectedAppearance.BackGradientStyle = GradientStyle.Vertical
                _diaNoActivado.BackGradientStyle = GradientStyle.Vertical
            Case System.Drawing.Drawing2D.LinearGradientMode.Horizontal
                _diaLaborableSelectedAppearance.BackGradientStyle = GradientStyle.Horizontal
                _diaNoLaborableSelectedAppearance.BackGradientStyle = GradientStyle.Horizontal
                _diaNoActivado.BackGradientStyle = GradientStyle.Horizontal
            Case System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
                _diaLaborableSelectedAppearance.BackGradientStyle = GradientStyle.ForwardDiagonal
                _diaNoLaborableSelectedAppearance.BackGradientStyle = GradientStyle.ForwardDiagonal
                _diaNoActivado.BackGradientStyle = GradientStyle.ForwardDiagonal
            Case System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal
                _diaLaborableSelectedAppearance.BackGradientStyle = GradientStyle.BackwardDiagonal
                _diaNoLaborableSelectedAppearance.BackGradientStyle = GradientStyle.BackwardDiagonal
                _diaNoActivado.BackGradientStyle = GradientStyle.BackwardDiagonal
        End Select

        btnNacigacionPrevia.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico
        btnNacigacionPrevia.FillGradientMode = DorraVik.ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
        btnNacigacionPrevia.FillColor1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        btnNacigacionPrevia.FillColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        btnNacigacionPrevia.FillColorHoover1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        btnNacigacionPrevia.FillColorHoover2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        btnNacigacionPrevia.FillColorMouseDown1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        btnNacigacionPrevia.FillColorMouseDown2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        btnNacigacionPrevia.FillColorSelected1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        btnNacigacionPrevia.FillColorSelected2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        btnNacigacionPrevia.FocusedRectangleColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1

        btnNacigacionHoy.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico
        btnNacigacionHoy.FillGradientMode = DorraVik.ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
        btnNacigacionHoy.FillColor1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        btnNacigacionHoy.FillColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        btnNacigacionHoy.FillColorHoover1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        btnNacigacionHoy.FillColorHoover2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        btnNacigacionHoy.FillColorMouseDown1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        btnNacigacionHoy.FillColorMouseDown2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        btnNacigacionHoy.FillColorSelected1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        btnNacigacionHoy.FillColorSelected2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        btnNacigacionHoy.FocusedRectangleColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1

        btnNacigacionSiguiente.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico
        btnNacigacionSiguiente.FillGradientMode = DorraVik.ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
        btnNacigacionSiguiente.FillColor1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        btnNacigacionSiguiente.FillColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        btnNacigacionSiguiente.FillColorHoover1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        btnNacigacionSiguiente.FillColorHoover2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        btnNacigacionSiguiente.FillColorMouseDown1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        btnNacigacionSiguiente.FillColorMouseDown2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        btnNacigacionSiguiente.FillColorSelected1 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        btnNacigacionSiguiente.FillColorSelected2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        btnNacigacionSiguiente.FocusedRectangleColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1

        ' Outside Grande, the arrow buttons get a translucent border-colour background (alpha 125
        ' at the default level). The today button stays transparent over the painted frame.
        If (_tipoDeCalendario <> enTipoDeCalendario.Grande) Then
            btnNacigacionPrevia.BackColor = Color.FromArgb(_iAlphaLevel - 50, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)
            btnNacigacionSiguiente.BackColor = Color.FromArgb(_iAlphaLevel - 50, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)
            btnNacigacionHoy.BackColor = Color.Transparent
        End If
    End Sub
    ''' <summary>
    ''' Places the buttons and month view for the type, then sets the size. With True it fits the
    ''' month count to the height; with False it fits the height to the month count. It sets the
    ''' width last. _bEsResizing turns the nested calls, caused by the Resize events these
    ''' assignments raise, into no-ops. Medio and MesYDia read Me.Parent.Width, so the control must
    ''' already have a parent when this runs.
    ''' </summary>
    Public Sub LlevarControlSizeYPosiciones(ByVal bRecalcMesDimensiones As Boolean)
        Dim nroDeMeses As Integer = -1
        Dim iMargenes As Integer = -1

        If Not _bEsResizing Then
            _bEsResizing = True
            Select Case _tipoDeCalendario
                Case enTipoDeCalendario.Grande
                    ' Grande spreads the buttons along the top at 1/5.5, 1/2 and 4.5/5.5 of the
                    ' width, each centred on its point. At width 220 with 34-pixel buttons, Left
                    ' is 23, 93 and 163.
                    btnNacigacionPrevia.Left = CType(((Me.Width / 5.5) * 1) - btnNacigacionPrevia.Width / 2, Integer)
                    btnNacigacionPrevia.Top = 0

                    btnNacigacionHoy.Left = CType((Me.Width / 2) - btnNacigacionHoy.Width / 2, Integer)
                    btnNacigacionHoy.Top = 0

                    btnNacigacionSiguiente.Left = CType(((Me.Width / 5.5) * 4.5) - btnNacigacionSiguiente.Width / 2, Integer)
                    btnNacigacionSiguiente.Top = 0

                    umvCalendario.Left = 0
                    ' The month grid starts 48 pixels down, below the 34-pixel buttons.
                    umvCalendario.Top = 48
                Case enTipoDeCalendario.Medio
                    btnNacigacionPrevia.Left = 12
                    btnNacigacionPrevia.Top = 5

                    btnNacigacionHoy.Left = 9
                    btnNacigacionHoy.Top = 5

                    btnNacigacionSiguiente.Left = Me.Width - (btnNacigacionSiguiente.Width + 12)
                    btnNacigacionSiguiente.Top = 5

                    umvCalendario.Left = 3
                    umvCalendario.Top = 3
                Case enTipoDeCalendario.MesYDia
                    btnNacigacionPrevia.Left = 12
                    btnNacigacionPrevia.Top = 5

                    btnNacigacionSiguiente.Left = Me.Width - (btnNacigacionSiguiente.Width + 12)
                    btnNacigacionSiguiente.Top = 5

                    umvCalendario.Left = 3
                    umvCalendario.Top = 3
            End Select


            If bRecalcMesDimensiones Then
                If umvCalendario.BorderStyle <> UIElementBorderStyle.None Then
                    ' A solid border takes two extra pixels. Example: height 500, top 48 and a
                    ' 150-pixel month give Floor((500 - 50) / 150) = 3 months. Any result below 1
                    ' becomes 1.
                    nroDeMeses = CInt(Math.Floor((Me.Height - (umvCalendario.Top + 2)) / umvCalc.Height))
                Else
                    nroDeMeses = CInt(Math.Floor((Me.Height - umvCalendario.Top) / umvCalc.Height))
                End If

                If nroDeMeses < 1 Then nroDeMeses = 1

                umvCalendario.MonthDimensions = New Size(1, nroDeMeses)
            Else
                Select Case _tipoDeCalendario
                    Case enTipoDeCalendario.Grande, enTipoDeCalendario.MesYDia
                        ' The reverse direction: height is one month's height times the month
                        ' count, plus the top offset and two pixels. Medio also leaves room for
                        ' the today button, with 3 pixels above and below it.
                        Me.Height = umvCalc.Height * umvCalendario.MonthDimensions.Height + umvCalendario.Top + 2
                    Case enTipoDeCalendario.Medio
                        Me.Height = umvCalc.Height * umvCalendario.MonthDimensions.Height + umvCalendario.Top + 3 + btnNacigacionHoy.Height + 3
                End Select
            End If

            Select Case _tipoDeCalendario
                Case enTipoDeCalendario.Grande
                    Me.Width = umvCalendario.Width
                Case enTipoDeCalendario.Medio
                    ' If the parent is no wider than the grid plus 6 pixels of frame, the control
                    ' hugs the grid. Otherwise it fills the parent and shifts the grid and buttons
                    ' right by half the spare width. A 300-pixel parent and a 200-pixel grid give
                    ' (300 - 206) / 2 = 47.
                    If Me.Parent.Width <= umvCalendario.Width + 6 Then
                        Me.Width = umvCalendario.Width + 6

                        ' In Medio the today button sits at the bottom, 5 pixels above the edge,
                        ' next to the date text OnPaint draws.
                        btnNacigacionHoy.Top = Me.Height - (btnNacigacionHoy.Height + 5)
                    Else
                        Me.Width = Me.Parent.Width

                        iMargenes = CType((Me.Parent.Width - (umvCalendario.Width + 6)) / 2, Integer)
                        umvCalendario.Left = 3 + iMargenes
                        btnNacigacionPrevia.Left = 12 + iMargenes
                        btnNacigacionSiguiente.Left = Me.Width - (btnNacigacionSiguiente.Width + 12 + iMargenes)
                        btnNacigacionHoy.Left = 9 + iMargenes
                        btnNacigacionHoy.Top = Me.Height - (btnNacigacionHoy.Height + 5)
                    End If
                Case enTipoDeCalendario.MesYDia
                    If Me.Parent.Width <= umvCalendario.Width + 6 Then
                        Me.Width = umvCalendario.Width + 6
                    Else
                        Me.Width = Me.Parent.Width

                        iMargenes = CType((Me.Parent.Width - (umvCalendario.Width + 6)) / 2, Integer)
                        umvCalendario.Left = 3 + iMargenes
                        btnNacigacionPrevia.Left = 12 + iMargenes
                        btnNacigacionSiguiente.Left = Me.Width - (btnNacigacionSiguiente.Width + 12 + iMargenes)
                    End If
            End Select

            _bEsResizing = False
        End If
    End Sub
    ''' <summary>
    ''' Recomputes which navigation buttons are enabled. Previous turns off once the first shown
    ''' month is at or before the minimum's month. Next turns off once the first month reaches the
    ''' one that still shows the maximum in the last slot: with 3 months shown and the maximum in
    ''' month 12, that is month 10. Today is on when today is within the limits and the active day
    ''' differs from today, from today's week start or from its month start, depending on the view.
    ''' </summary>
    Private Sub CalendarioLlevarBotonesVisible()
        Dim bFirstControl As Boolean = False
        Dim bLastControl As Boolean = False
        Dim bFirstFocused As Boolean = False
        Dim bLastFocused As Boolean = False
        Dim bExtraFocused As Boolean = False
        Dim dtUltimoDiaDeLaSemanaFecha As Date = Nothing
        Dim nofMesesMostrar As Integer = -1

        nofMesesMostrar = umvCalendario.MonthDimensions.Height

        If umvCalendario.FirstMonth <= uciCalendario.GetMonth(_dtFechaMin) Then
            bFirstControl = True
        Else
            bFirstControl = False
        End If
        If umvCalendario.FirstMonth >= uciCalendario.GetMonth(_dtFechaMax.AddMonths(-(nofMesesMostrar - 1))) Then
            bLastControl = True
        Else
            bLastControl = False
        End If

        btnNacigacionPrevia.Enabled = Not bFirstControl
        btnNacigacionSiguiente.Enabled = Not bLastControl

        bExtraFocused = False
        Select Case _actualCalendarioVista
            Case enActualCalendarioVista.Diaria
                bExtraFocused = (Not (uciCalendario.ActiveDay.Date = Date.Today)) And (Date.Today >= _dtFechaMin) And (Date.Today <= _dtFechaMax)
            Case enActualCalendarioVista.Semanal
                ' A week or month start of today that falls before _dtFechaMin is raised to it,
                ' matching how the view handlers clamp a selection that starts before the minimum.
                dtUltimoDiaDeLaSemanaFecha = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelSemana(Date.Today)
                If dtUltimoDiaDeLaSemanaFecha < _dtFechaMin Then dtUltimoDiaDeLaSemanaFecha = _dtFechaMin
                bExtraFocused = (Not (uciCalendario.ActiveDay.Date = dtUltimoDiaDeLaSemanaFecha)) And (Date.Today >= _dtFechaMin) And (Date.Today <= _dtFechaMax)
            Case enActualCalendarioVista.Meses
                dtUltimoDiaDeLaSemanaFecha = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelMes(Date.Today)
                If dtUltimoDiaDeLaSemanaFecha < _dtFechaMin Then dtUltimoDiaDeLaSemanaFecha = _dtFechaMin
                bExtraFocused = (Not (uciCalendario.ActiveDay.Date = dtUltimoDiaDeLaSemanaFecha)) And (Date.Today >= _dtFechaMin) And (Date.Today <= _dtFechaMax)
        End Select
        btnNacigacionHoy.Enabled = bExtraFocused
    End Sub
    ''' <summary>
    ''' Scrolls the month view so the first selected range is visible, inside the window the limits
    ''' allow. The span is counted in months, and a range crossing a year end counts as two. The
    ''' first shown month becomes: the minimum's month if the view starts earlier; the last window
    ''' still showing the maximum if it starts later; the range's first month if the view starts
    ''' after it; one month further if the range's last day has just run past the view. Otherwise it
    ''' stays.
    ''' </summary>
    Private Sub CalendarioSelecionadoSeguroVisible()
        Dim dtDia1 As Date = New Date()
        Dim dtDia2 As Date = New Date
        Dim itotalCuantosMeses As Integer = -1
        Dim iCuantosMeses As Integer = -1
        Dim monthAfter As Month = Nothing

        If uciCalendario.SelectedDateRanges.Count > 0 Then
            dtDia1 = uciCalendario.SelectedDateRanges(0).Days(0).Date
            dtDia2 = uciCalendario.SelectedDateRanges(0).Days(uciCalendario.SelectedDateRanges(0).Days.Count - 1).Date
            itotalCuantosMeses = umvCalendario.MonthDimensions.Height
            If dtDia2.Year = dtDia1.Year Then
                iCuantosMeses = 1 + (dtDia2.Month - dtDia1.Month)
            Else
                iCuantosMeses = 2
            End If

            If Not (umvCalendario.FirstMonth >= uciCalendario.GetMonth(_dtFechaMin)) Then
                monthAfter = uciCalendario.GetMonth(_dtFechaMin)
            ElseIf Not (umvCalendario.FirstMonth <= uciCalendario.GetMonth(_dtFechaMax.AddMonths(-(itotalCuantosMeses - 1)))) Then
                monthAfter = uciCalendario.GetMonth(_dtFechaMax.AddMonths(-(itotalCuantosMeses - 1)))
            Else
                If umvCalendario.FirstMonth > uciCalendario.GetMonth(dtDia1) Then
                    monthAfter = uciCalendario.GetMonth(dtDia1)
                Else
                    ' Example: one month shown, starting at month 3, and a week ending in month 4.
                    ' Month 4 minus 1 is month 3, which matches, so the view moves to month 4
                    ' minus 0, that is month 4, and the end of the week becomes visible.
                    If umvCalendario.FirstMonth.Equals(uciCalendario.GetMonth(dtDia2.AddMonths(-itotalCuantosMeses))) Then
                        monthAfter = uciCalendario.GetMonth(dtDia2.AddMonths(-(itotalCuantosMeses - 1)))
                    Else
                        monthAfter = umvCalendario.FirstMonth
                    End If
                End If
            End If
            ' Trailing days are shown when a single visible month must hold a range spanning two
            ' months, so the neighbouring days stay visible. They are always shown in Medio.
            If (itotalCuantosMeses = 1 And iCuantosMeses = 2) Or _tipoDeCalendario = enTipoDeCalendario.Medio Then
                umvCalendario.TrailingDaysVisible = True
            Else
                umvCalendario.TrailingDaysVisible = False
            End If
            umvCalendario.FirstMonth = monthAfter

            CalendarioLlevarBotonesVisible()
        End If
    End Sub
    ''' <summary>
    ''' Central selection path. It clamps the target into the limits, lets the current view build
    ''' the selection, scrolls it into view, records the new active day as the keyboard anchor and
    ''' repaints. The bracket flag is cleared before OnDiaActivoCambiar, so a handler that sets
    ''' DiaSelecionado starts a fresh, normal update.
    ''' </summary>
    Private Sub ManejarCambiarDiaActivo(ByVal dtNuevoDiaActivo As Date, ByVal bRaiseEventOnDiaActivoCambiar As Boolean)
        _bActualizaCalendario = True

        If dtNuevoDiaActivo < _dtFechaMin Then
            dtNuevoDiaActivo = _dtFechaMin
        ElseIf dtNuevoDiaActivo > _dtFechaMax Then
            dtNuevoDiaActivo = _dtFechaMax
        End If

        Select Case _actualCalendarioVista
            Case enActualCalendarioVista.Diaria
                ManejarCambiarDiaActivoDiariosYTesoreriaDiaria(dtNuevoDiaActivo)
            Case enActualCalendarioVista.Semanal
                ManejarCambiarDiaActivoSemanales(dtNuevoDiaActivo)
            Case enActualCalendarioVista.Meses
                ManejarCambiarDiaActivoMeses(dtNuevoDiaActivo)
        End Select
        CalendarioSelecionadoSeguroVisible()
        _dtFechaUltimoSeleccionado = uciCalendario.ActiveDay.Date
        umvCalendario.Refresh()

        _bActualizaCalendario = False

        If bRaiseEventOnDiaActivoCambiar Then RaiseEvent OnDiaActivoCambiar(uciCalendario.ActiveDay.Date)
    End Sub
    ''' <summary>
    ''' Day view. An armed arrow flag replaces the target with the anchor moved 7 days (Up or Down)
    ''' or 1 day (Left or Right). The result is clamped again because the step can cross the limits,
    ''' and that single day becomes both the whole selection and the active day.
    ''' </summary>
    Private Sub ManejarCambiarDiaActivoDiariosYTesoreriaDiaria(ByVal dtNuevoDiaActivo As Date)
        If _bCalendarioUpSelecionado Then
            dtNuevoDiaActivo = _dtFechaUltimoSeleccionado.AddDays(-7)
        ElseIf _bCalendarioLeftSelecionado Then
            dtNuevoDiaActivo = _dtFechaUltimoSeleccionado.AddDays(-1)
        ElseIf _bCalendarioDownSelecionado Then
            dtNuevoDiaActivo = _dtFechaUltimoSeleccionado.AddDays(7)
        ElseIf _bCalendarioRightSelecionado Then
            dtNuevoDiaActivo = _dtFechaUltimoSeleccionado.AddDays(1)
        End If

        If dtNuevoDiaActivo < _dtFechaMin Then
            dtNuevoDiaActivo = _dtFechaMin
        ElseIf dtNuevoDiaActivo > _dtFechaMax Then
            dtNuevoDiaActivo = _dtFechaMax
        End If

        uciCalendario.SelectedDateRanges.Clear()
        ' A count of 0 after the start day gives a one-day range. The week and month handlers pass
        ' 6, or days-in-month minus 1, for whole ranges.
        uciCalendario.SelectedDateRanges.Add(dtNuevoDiaActivo, 0)
        uciCalendario.ActiveDay = uciCalendario.SelectedDateRanges(0).Days(0)
    End Sub
    ''' <summary>
    ''' Week view. It selects the week containing the target or, with periods, only the part of that
    ''' week on one side of the period start, so no selection crosses into a new period. Arrow flags
    ''' step from the anchor. An anchor that is not a week start goes to the neighbouring week
    ''' boundary. An anchor on a week start moves 7 days, or stops at a period start that falls
    ''' inside its week.
    ''' </summary>
    Private Sub ManejarCambiarDiaActivoSemanales(ByVal dtNuevoDiaActivo As Date)
        Dim dtActual As Date = New Date()
        Dim dtPeriodoStart As Date = New Date()
        Dim dtActualStart As Date = New Date()

        uciCalendario.SelectedDateRanges.Clear()
        ' Up and Left start from the previous week, Down and Right from the anchor's week, and no
        ' flag from the target's week. This start feeds the period calculation, and is replaced
        ' below when a flag is set.
        If _bCalendarioUpSelecionado Or _bCalendarioLeftSelecionado Then
            dtActualStart = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelSemana(_dtFechaUltimoSeleccionado.AddDays(-7))
        ElseIf _bCalendarioDownSelecionado Or _bCalendarioRightSelecionado Then
            dtActualStart = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelSemana(_dtFechaUltimoSeleccionado)
        Else
            dtActualStart = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelSemana(dtNuevoDiaActivo)
        End If
        dtActual = dtActualStart

        If _bUsarPeriodos Then
            ' Builds the next period start on or after the week start. With the period starting on
            ' day 1 of month 4, a week starting in month 3 uses that year's day, and a week
            ' starting in month 5 uses the next year's.
            If ((dtActual.Month < _dtFechaPeridoStart.Month) Or (dtActual.Month = _dtFechaPeridoStart.Month And dtActual.Day <= _dtFechaPeridoStart.Day)) Then
                dtPeriodoStart = New Date(dtActual.Year, _dtFechaPeridoStart.Month, _dtFechaPeridoStart.Day)
            Else
                dtPeriodoStart = New Date(dtActual.Year + 1, _dtFechaPeridoStart.Month, _dtFechaPeridoStart.Day)
            End If
        End If

        If _bCalendarioRightSelecionado Or _bCalendarioDownSelecionado Then
            ' Right or Down from an anchor that is not a week start (a period start or a clamped
            ' minimum) goes to the following week's start. From a week start, it stops at a period
            ' start inside the anchor's week, and otherwise moves 7 days.
            If _dtFechaUltimoSeleccionado.DayOfWeek <> CType(uciCalendario.FirstDayOfWeek, System.DayOfWeek) Then
                dtActual = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelSemana(_dtFechaUltimoSeleccionado.AddDays(7))
            Else
                If _dtFechaUltimoSeleccionado < dtPeriodoStart And _dtFechaUltimoSeleccionado.AddDays(6) >= dtPeriodoStart Then
                    dtActual = dtPeriodoStart
                Else
                    dtActual = _dtFechaUltimoSeleccionado.AddDays(7)
                End If
            End If
        End If
        If _bCalendarioLeftSelecionado Or _bCalendarioUpSelecionado Then
            ' Left or Up mirrors this. From a mid-week anchor it goes back to its own week start.
            ' From a week start it goes back 7 days, unless the previous week holds the period
            ' start, which is then chosen.
            If _dtFechaUltimoSeleccionado.DayOfWeek <> CType(uciCalendario.FirstDayOfWeek, System.DayOfWeek) Then
                dtActual = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelSemana(_dtFechaUltimoSeleccionado)
            Else
                If _dtFechaUltimoSeleccionado.AddDays(-7) < dtPeriodoStart And _dtFechaUltimoSeleccionado.AddDays(-1) >= dtPeriodoStart Then
                    dtActual = dtPeriodoStart
                Else
                    dtActual = _dtFechaUltimoSeleccionado.AddDays(-7)
                End If
            End If
        End If

        If dtActual < _dtFechaMin Then
            dtActual = _dtFechaMin
        ElseIf dtActual > _dtFechaMax Then
            ' Past the maximum, the selection falls back to the week containing the maximum. Below
            ' the minimum, it starts at the minimum itself.
            dtActual = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelSemana(_dtFechaMax)
        End If

        If _bUsarPeriodos Then
            If (_bCalendarioUpSelecionado Or _bCalendarioDownSelecionado Or _bCalendarioLeftSelecionado Or _bCalendarioRightSelecionado) Then
                ' With a key step, a week start selects the whole week, or only the days before
                ' the period start when that falls later in the week. A mid-week date selects from
                ' the period start to that week's end. Example: a period start three days after
                ' the week start gives 2 extra days for the first part. For the second part, a
                ' week start 3 days back gives 6 - 3 = 3 extra days.
                If dtActual.DayOfWeek = CType(uciCalendario.FirstDayOfWeek, System.DayOfWeek) Then
                    If dtActual < dtPeriodoStart And dtActual.AddDays(6) >= dtPeriodoStart Then
                        uciCalendario.SelectedDateRanges.Add(dtActual, CType(DateDiff(DateInterval.Day, dtActual, dtPeriodoStart.AddDays(-1)), Integer))
                    Else
                        uciCalendario.SelectedDateRanges.Add(dtActual, 6)
                    End If
                Else
                    uciCalendario.SelectedDateRanges.Add(dtPeriodoStart, CType(6 - DateDiff(DateInterval.Day, RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelSemana(dtPeriodoStart), dtPeriodoStart), Integer))
                End If
            Else
                ' Without a key, a straddling week is split by which side of the period start the
                ' target falls on. On or after the period start, the selection runs from it to the
                ' week's end. Before it, the selection covers the days up to the period start.
                If dtActual < dtPeriodoStart And dtActual.AddDays(6) >= dtPeriodoStart Then
                    If dtNuevoDiaActivo >= dtPeriodoStart Then
                        uciCalendario.SelectedDateRanges.Add(dtPeriodoStart, CType(6 - DateDiff(DateInterval.Day, RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelSemana(dtPeriodoStart), dtPeriodoStart), Integer))
                    Else
                        uciCalendario.SelectedDateRanges.Add(dtActual, CType(DateDiff(DateInterval.Day, dtActual, dtPeriodoStart.AddDays(-1)), Integer))
                    End If
                Else
                    uciCalendario.SelectedDateRanges.Add(dtActual, 6)
                End If
            End If
        Else
            ' Without periods, every selection is a full seven-day week from the computed start.
            uciCalendario.SelectedDateRanges.Add(dtActual, 6)
        End If

        uciCalendario.ActiveDay = uciCalendario.SelectedDateRanges(0).Days(0)
    End Sub
    ''' <summary>
    ''' Month view follows the week logic with calendar months. It selects the month containing the
    ''' target, split at a period start that falls inside it. Arrow steps go from the anchor to the
    ''' adjacent month, or to the period start.
    ''' </summary>
    Private Sub ManejarCambiarDiaActivoMeses(ByVal dtNuevoDiaActivo As Date)
        Dim dtActual As Date = New Date()
        Dim dtPeriodoStart As Date = New Date()

        uciCalendario.SelectedDateRanges.Clear()
        If _bCalendarioUpSelecionado Or _bCalendarioLeftSelecionado Then
            dtActual = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelMes(_dtFechaUltimoSeleccionado.AddMonths(-1))
        ElseIf _bCalendarioDownSelecionado Or _bCalendarioRightSelecionado Then
            dtActual = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelMes(_dtFechaUltimoSeleccionado)
        Else
            dtActual = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelMes(dtNuevoDiaActivo)
        End If

        If _bUsarPeriodos Then
            ' Same next-anniversary rule as the week view, applied to the first day of the month.
            If ((dtActual.Month < _dtFechaPeridoStart.Month) Or (dtActual.Month = _dtFechaPeridoStart.Month And dtActual.Day <= _dtFechaPeridoStart.Day)) Then
                dtPeriodoStart = New Date(dtActual.Year, _dtFechaPeridoStart.Month, _dtFechaPeridoStart.Day)
            Else
                dtPeriodoStart = New Date(dtActual.Year + 1, _dtFechaPeridoStart.Month, _dtFechaPeridoStart.Day)
            End If
        End If

        If _bCalendarioRightSelecionado Or _bCalendarioDownSelecionado Then
            If _dtFechaUltimoSeleccionado.Day <> 1 Then
                dtActual = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelMes(_dtFechaUltimoSeleccionado.AddMonths(1))
            Else
                ' When dtActual is day 1, dtActual.AddMonths(1).AddDays(-1) is the month's last
                ' day. This therefore tests whether the period start falls inside that month.
                If dtActual < dtPeriodoStart And dtActual.AddMonths(1).AddDays(-1) >= dtPeriodoStart Then
                    dtActual = dtPeriodoStart
                Else
                    dtActual = _dtFechaUltimoSeleccionado.AddMonths(1)
                End If
            End If
        End If
        If _bCalendarioLeftSelecionado Or _bCalendarioUpSelecionado Then
            If _dtFechaUltimoSeleccionado.Day <> 1 Then
                dtActual = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelMes(_dtFechaUltimoSeleccionado)
            Else
                If (dtActual < dtPeriodoStart) And (dtActual.AddMonths(1).AddDays(-1) >= dtPeriodoStart) Then
                    dtActual = dtPeriodoStart
                Else
                    dtActual = _dtFechaUltimoSeleccionado.AddMonths(-1)
                End If
            End If
        End If

        If dtActual < _dtFechaMin Then
            dtActual = _dtFechaMin
        ElseIf dtActual > _dtFechaMax Then
            ' Past the maximum, the selection falls back to the month containing the maximum.
            dtActual = RalvoNia.CalendarioInfo.ObtenerPrimerDiaDelMes(_dtFechaMax)
        End If

        If _bUsarPeriodos Then
            If (_bCalendarioUpSelecionado Or _bCalendarioDownSelecionado Or _bCalendarioLeftSelecionado Or _bCalendarioRightSelecionado) Then
                If (dtActual.Day = 1) Then
                    If (dtActual < dtPeriodoStart) And (dtActual.AddMonths(1).AddDays(-1) >= dtPeriodoStart) Then
                        ' A period start on day 15 gives 15 - 2 = 13 extra days, days 1 to 14. The
                        ' second half, from the period start, adds days-in-month minus its day: in
                        ' a 30-day month, 30 - 15 = 15 extra days, days 15 to 30.
                        uciCalendario.SelectedDateRanges.Add(dtActual, dtPeriodoStart.Day - 2)
                    Else
                        uciCalendario.SelectedDateRanges.Add(dtActual, DateTime.DaysInMonth(dtActual.Year, dtActual.Month) - 1)
                    End If
                Else
                    uciCalendario.SelectedDateRanges.Add(dtPeriodoStart, DateTime.DaysInMonth(dtPeriodoStart.Year, dtPeriodoStart.Month) - dtPeriodoStart.Day)
                End If
            Else
                ' Without a key, the month is split by which side of the period start the target
                ' falls on. This test uses <=, so a period start on day 1 counts as inside the
                ' month.
                If (dtActual <= dtPeriodoStart) And (dtActual.AddDays(DateTime.DaysInMonth(dtActual.Year, dtActual.Month) - 1) >= dtPeriodoStart) Then
                    If dtNuevoDiaActivo >= dtPeriodoStart Then
                        uciCalendario.SelectedDateRanges.Add(CType(dtPeriodoStart, Date), CType(DateTime.DaysInMonth(dtActual.Year, dtActual.Month) - dtPeriodoStart.Day, Integer))
                    Else
                        uciCalendario.SelectedDateRanges.Add(dtActual, CType(DateDiff(DateInterval.Day, dtActual, dtPeriodoStart.AddDays(-1)), Integer))
                    End If
                Else
                    uciCalendario.SelectedDateRanges.Add(dtActual, CType(DateTime.DaysInMonth(dtActual.Year, dtActual.Month) - 1, Integer))
                End If
            End If
        Else
            ' Without periods, the whole calendar month is selected.
            uciCalendario.SelectedDateRanges.Add(dtActual, CType(DateTime.DaysInMonth(dtActual.Year, dtActual.Month) - 1, Integer))
        End If

        uciCalendario.ActiveDay = uciCalendario.SelectedDateRanges(0).Days(0)
    End Sub
    ''' <summary>
    ''' Sunday is always non-working, and Saturday only with _bSabadoEsDiaNoLaboral. Other dates
    ''' match when the list holds the value RalvoNia.CalendarioInfo.ObtenerPrimerDelDia returns for
    ''' them, so list entries must be stored in that form.
    ''' </summary>
    Private Function EsDiaNoLaborable(ByVal dtFecha As Date) As Boolean
        If (dtFecha.DayOfWeek = System.DayOfWeek.Sunday) Or (dtFecha.DayOfWeek = System.DayOfWeek.Saturday And _bSabadoEsDiaNoLaboral) Then
            Return True
        End If
        Return _lsDiaNoLaborableDia.Contains(RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(dtFecha))
    End Function
    ''' <summary>
    ''' Sets the month view and all three buttons to the stored state. OnPaint picks the frame from
    ''' the same flag.
    ''' </summary>
    Private Sub LlevarEnabled()
        umvCalendario.Enabled = _bEsEnabled

        btnNacigacionPrevia.Enabled = _bEsEnabled
        btnNacigacionSiguiente.Enabled = _bEsEnabled
        btnNacigacionHoy.Enabled = _bEsEnabled
    End Sub
    ''' <summary>
    ''' True when no enabled control comes before the sender in the tab order set by
    ''' InicializarBotones, so Shift+Tab from it should leave the control. That order is previous,
    ''' today, next, grid in Grande, and previous, next, grid, today in the others. The previous
    ''' button always counts as first; the today button outside Grande never does.
    ''' </summary>
    Private Function EsPrimerControl(ByVal objTarget As Object) As Boolean
        Dim bFirstControl As Boolean = False

        If objTarget Is btnNacigacionPrevia Then
            bFirstControl = True
        End If
        If objTarget Is btnNacigacionHoy Then
            If _tipoDeCalendario = enTipoDeCalendario.Grande Then
                bFirstControl = Not (btnNacigacionPrevia.Enabled)
            Else
                bFirstControl = False
            End If
        End If
        If objTarget Is btnNacigacionSiguiente Then
            If _tipoDeCalendario = enTipoDeCalendario.Grande Then
                bFirstControl = Not (btnNacigacionPrevia.Enabled Or btnNacigacionHoy.Enabled)
            Else
                bFirstControl = Not (btnNacigacionPrevia.Enabled)
            End If
        End If
        If objTarget Is umvCalendario Then
            If _tipoDeCalendario = enTipoDeCalendario.Grande Then
                bFirstControl = Not (btnNacigacionPrevia.Enabled Or btnNacigacionHoy.Enabled Or btnNacigacionSiguiente.Enabled)
            Else
                bFirstControl = Not (btnNacigacionPrevia.Enabled Or btnNacigacionSiguiente.Enabled)
            End If
        End If

        Return bFirstControl
    End Function
    ''' <summary>
    ''' The grid is last unless the type is Medio with an enabled today button after it. The today
    ''' button is last only in Medio, and the arrow buttons never are.
    ''' </summary>
    Private Function EsUltimoControl(ByVal objTarget As Object) As Boolean
        Dim bLastControl As Boolean = False

        If objTarget Is umvCalendario Then
            bLastControl = Not (_tipoDeCalendario = enTipoDeCalendario.Medio) Or Not (btnNacigacionHoy.Enabled)
        End If
        If objTarget Is btnNacigacionHoy Then
            bLastControl = (_tipoDeCalendario = enTipoDeCalendario.Medio)
        End If

        Return bLastControl
    End Function
    ''' <summary>
    ''' Moves the inactive span. It first clears the looks of days from the previous minimum up to
    ''' the previous active start, then paints the new span from the current minimum to the new
    ''' active start. Unless the longer Inicializar overload enabled inactive days, it does nothing
    ''' and leaves _dtFechaMinActivo unchanged.
    ''' </summary>
    Private Sub LlevarDiasNoActivo(ByVal dtFechaMinActivoNuevo As Date, ByVal dtFechaMinAntes As Date)
        Dim dtDia As Date = New Date()
        Dim dtFechaMinActivoOld As Date = New Date()

        If Not _bUsarFechaMinActivo Then Exit Sub

        dtFechaMinActivoOld = _dtFechaMinActivo
        _dtFechaMinActivo = dtFechaMinActivoNuevo
        If dtFechaMinAntes < dtFechaMinActivoOld Then
            dtDia = dtFechaMinAntes
            While dtDia < dtFechaMinActivoOld
                uclCalendario.GetDayLook(dtDia, True).Appearance = Nothing

                dtDia = dtDia.AddDays(1)
            End While
        End If
        If _dtFechaMin < _dtFechaMinActivo Then
            dtDia = _dtFechaMin
            While dtDia < _dtFechaMinActivo
                uclCalendario.GetDayLook(dtDia, True).Appearance.ForeColor = _diaNoActivado.ForeColor
                uclCalendario.GetDayLook(dtDia, True).Appearance.FontData.Bold = DefaultableBoolean.[False]

                dtDia = dtDia.AddDays(1)
            End While
        End If
    End Sub
    ''' <summary>
    ''' Restyles only the Saturday column header look, from the current flag and the non-working
    ''' appearance's fore colour.
    ''' </summary>
    Private Sub LlevarSabadoEsDiaNoLaboral()
        Dim colorColor As Color = New Color()
        If _bSabadoEsDiaNoLaboral Then
            uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Saturday).Appearance.ForeColor = _diaNoLaborableSelectedAppearance.ForeColor
            uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Saturday).Appearance.FontData.Bold = DefaultableBoolean.True
        Else
            uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Saturday).Appearance.ForeColor = colorColor
            uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Saturday).Appearance.FontData.Bold = DefaultableBoolean.[False]
        End If
    End Sub
    ''' <summary>
    ''' Repaints the non-working looks after the list may have changed. It clears the looks of old
    ''' entries on or after the active start (earlier ones keep their inactive colour), refreshes
    ''' the Sunday and Saturday columns, adopts the new list and paints its dates. Last, the active
    ''' day alone gets its selected appearance back, since the clearing may have removed it.
    ''' </summary>
    Private Sub LlevarDiasNoLaborables(ByVal lsDiaNoLaborables As List(Of Date))
        Dim dtDia As Date = New Date()
        Dim colorColor As Color = New Color()

        uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Sunday).Appearance.ForeColor = _diaNoLaborableSelectedAppearance.ForeColor
        uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Sunday).Appearance.FontData.Bold = DefaultableBoolean.True

        For Each dtDia In _lsDiaNoLaborableDia
            If dtDia >= _dtFechaMinActivo Then
                uclCalendario.GetDayLook(dtDia, True).Appearance = Nothing
            End If
        Next
        If _bSabadoEsDiaNoLaboral Then
            uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Saturday).Appearance.ForeColor = _diaNoLaborableSelectedAppearance.ForeColor
            uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Saturday).Appearance.FontData.Bold = DefaultableBoolean.True
        Else
            uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Saturday).Appearance.ForeColor = colorColor
            uclCalendario.DaysOfWeekLook(DayOfWeekEnum.Saturday).Appearance.FontData.Bold = DefaultableBoolean.[False]
        End If

        ' The field keeps the caller's list object itself, so later changes to that list are seen
        ' by EsDiaNoLaborable, though the day looks are repainted only by another call.
        If Not _lsDiaNoLaborableDia Is lsDiaNoLaborables Then _lsDiaNoLaborableDia = lsDiaNoLaborables
        For Each dtDia In _lsDiaNoLaborableDia
            uclCalendario.GetDayLook(dtDia, True).Appearance.ForeColor = _diaNoLaborableSelectedAppearance.ForeColor
            uclCalendario.GetDayLook(dtDia, True).Appearance.FontData.Bold = DefaultableBoolean.True
        Next

        ' Revisar el estilo del calendario para llevar el color correcto para None activados y no laborables
        If uciCalendario.ActiveDay.Date < _dtFechaMinActivo Then
            uclCalendario.GetDayLook(uciCalendario.ActiveDay.Date, True).Appearance = _diaNoActivado
        Else
            If EsDiaNoLaborable(uciCalendario.ActiveDay.Date) Then
                uclCalendario.GetDayLook(uciCalendario.ActiveDay.Date, True).Appearance = _diaNoLaborableSelectedAppearance
            Else
                uclCalendario.GetDayLook(uciCalendario.ActiveDay.Date, True).Appearance = _diaLaborableSelectedAppearance
            End If
        End If
    End Sub

#Region " Funciones Publicas "
    ''' <summary>
    ''' Setup for callers without an active start. The active start and period start go in as
    ''' Nothing, and _bUsarFechaMinActivo stays False, so no days are painted inactive.
    ''' </summary>
    Public Overloads Sub Inicializar(ByVal dtFechaSelecionado As Date, ByVal dtFechaMin As Date, ByVal dtFechaMax As Date, ByVal lsDiaNoLaborableDia As List(Of Date),
                          ByVal bSabadoEsDiaNoLaboral As Boolean, ByVal tipoDeCalendario As enTipoDeCalendario)
        _bUsarFechaMinActivo = False
        _bUsarPeriodos = True

        InicializarInternal(dtFechaSelecionado, dtFechaMin, dtFechaMax, Nothing, Nothing, lsDiaNoLaborableDia, bSabadoEsDiaNoLaboral, tipoDeCalendario)
    End Sub
    ''' <summary>
    ''' Full setup. Days before dtFechaMinActivo are drawn inactive, and week and month selections
    ''' are split at the yearly period start taken from dtFechaPeridoStart.
    ''' </summary>
    Public Overloads Sub Inicializar(ByVal dtFechaSelecionado As Date, ByVal dtFechaMin As Date, ByVal dtFechaMax As Date,
                                     ByVal dtFechaMinActivo As Date, ByVal dtFechaPeridoStart As Date, ByVal lsDiaNoLaborableDia As List(Of Date),
                                     ByVal bSabadoEsDiaNoLaboral As Boolean, ByVal tipoDeCalendario As enTipoDeCalendario)
        _bUsarFechaMinActivo = True
        _bUsarPeriodos = True

        InicializarInternal(dtFechaSelecionado, dtFechaMin, dtFechaMax, dtFechaMinActivo, dtFechaPeridoStart, lsDiaNoLaborableDia, bSabadoEsDiaNoLaboral, tipoDeCalendario)
    End Sub
    ''' <summary>
    ''' Short form of the reconfiguration below, passing Nothing for the active start and the period
    ''' start.
    ''' </summary>
    Public Overloads Sub LlevarCalendario(ByVal dtFechaSelecionado As Date, ByVal dtFechaMin As Date, ByVal dtFechaMax As Date, ByVal lsDiaNoLaborableDia As List(Of Date), ByVal bSabadoEsDiaNoLaboral As Boolean)
        LlevarCalendario(dtFechaSelecionado, dtFechaMin, dtFechaMax, Nothing, Nothing, lsDiaNoLaborableDia, bSabadoEsDiaNoLaboral)
    End Sub
    ''' <summary>
    ''' Changes the limits, Saturday rule, inactive span and non-working days of a configured
    ''' control without touching its type or layout. The old minimum is kept so LlevarDiasNoActivo
    ''' can clear the old inactive span. _bEsInitializado is held False meanwhile, so calendar
    ''' events raised by these changes are neither styled nor rerouted. The final reselection
    ''' restores the selected looks without raising OnDiaActivoCambiar.
    ''' </summary>
    Public Overloads Sub LlevarCalendario(ByVal dtFechaSelecionado As Date, ByVal dtFechaMin As Date, ByVal dtFechaMax As Date,
                                          ByVal dtFechaMinActivo As Date, ByVal dtFechaPeridoStart As Date, ByVal lsDiaNoLaborableDia As List(Of Date), ByVal bSabadoEsDiaNoLaboral As Boolean)
        Dim dtFechaMinAntes As Date = New Date()

        _bEsInitializado = False

        ' Llevar dia Minimo
        dtFechaMinAntes = _dtFechaMin
        _dtFechaMin = dtFechaMin
        _dtFechaMax = dtFechaMax
        _dtFechaPeridoStart = dtFechaPeridoStart
        _bSabadoEsDiaNoLaboral = bSabadoEsDiaNoLaboral

        _bActualizaCalendario = True
        uciCalendario.MinDate = _dtFechaMin
        uciCalendario.MaxDate = _dtFechaMax
        _bActualizaCalendario = False

        LlevarEstilo()

        LlevarTexto()

        LlevarDiasNoActivo(dtFechaMinActivo, dtFechaMinAntes)
        LlevarDiasNoLaborables(lsDiaNoLaborableDia)

        _bEsInitializado = True

        ManejarCambiarDiaActivo(dtFechaSelecionado, False)
    End Sub
    ''' <summary>
    ''' Sets the button tooltips and weekday captions from the text providers. The short weekday
    ''' text fills both the short and the long description. Month names are set for every type
    ''' except MesYDia, whose header caption comes from MesLocalizado. Being public, it can be
    ''' called again to reapply the texts.
    ''' </summary>
    Public Sub LlevarTexto()
        ttCalendario.SetToolTip(btnNacigacionPrevia, MitaVo.SoporteDeIdiomas.TomarTexto(6301))
        ttCalendario.SetToolTip(btnNacigacionHoy, MitaVo.SoporteDeIdiomas.TomarTexto(6300))
        ttCalendario.SetToolTip(btnNacigacionSiguiente, MitaVo.SoporteDeIdiomas.TomarTexto(6302))

        ' Dia 
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Monday).ShortDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Monday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Monday).LongDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Monday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Tuesday).ShortDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Tuesday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Tuesday).LongDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Tuesday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Wednesday).ShortDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Wednesday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Wednesday).LongDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Wednesday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Thursday).ShortDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Thursday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Thursday).LongDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Thursday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Friday).ShortDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Friday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Friday).LongDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Friday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Saturday).ShortDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Saturday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Saturday).LongDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Saturday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Sunday).ShortDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Sunday)
        uciCalendario.DaysOfWeek(DayOfWeekEnum.Sunday).LongDescription = RalvoNia.CalendarioInfo.ObtenerDiaDeLaSemanaCorto(System.DayOfWeek.Sunday)
        ' Mes
        If Not _tipoDeCalendario = enTipoDeCalendario.MesYDia Then
            uciCalendario.MonthsOfYear(YearMonthEnum.January).LongDescription = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(1)
            uciCalendario.MonthsOfYear(YearMonthEnum.February).LongDescription = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(2)
            uciCalendario.MonthsOfYear(YearMonthEnum.March).LongDescription = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(3)
            uciCalendario.MonthsOfYear(YearMonthEnum.April).LongDescription = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(4)
            uciCalendario.MonthsOfYear(YearMonthEnum.May).LongDescription = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(5)
            uciCalendario.MonthsOfYear(YearMonthEnum.June).LongDescription = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(6)
            uciCalendario.MonthsOfYear(YearMonthEnum.July).LongDescription = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(7)
            uciCalendario.MonthsOfYear(YearMonthEnum.August).LongDescription = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(8)
            uciCalendario.MonthsOfYear(YearMonthEnum.September).LongDescription = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(9)
            uciCalendario.MonthsOfYear(YearMonthEnum.October).LongDescription = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(10)
            uciCalendario.MonthsOfYear(YearMonthEnum.November).LongDescription = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(11)
            uciCalendario.MonthsOfYear(YearMonthEnum.December).LongDescription = RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargo(12)
        End If
    End Sub
    ''' <summary>
    ''' Week numbers come from the calendar info, whose first day of week InicializarCalendario sets
    ''' to Monday.
    ''' </summary>
    Public Function ObtenerNroDeSemanaParaFecha(ByVal dtFecha As Date) As Integer
        Return uciCalendario.GetWeekNumberForDate(dtFecha)
    End Function
    ''' <summary>
    ''' Switching the view rebuilds the selection for the given day in the new shape, without
    ''' raising OnDiaActivoCambiar, then schedules one extra refresh. Before initialization only the
    ''' view is stored. Passing the current view again does nothing, even with a different day.
    ''' </summary>
    Public Sub LlevarActualCalendarioVista(ByVal actualCalendarioVista As enActualCalendarioVista, ByVal dtActualSelecionadaDia As Date)
        If _actualCalendarioVista <> actualCalendarioVista Then
            _actualCalendarioVista = actualCalendarioVista

            If _bEsInitializado Then
                ' Llevar dia actual seleccionado
                ManejarCambiarDiaActivo(dtActualSelecionadaDia, False)
                tmrCalendarioHack.Start()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Re-evaluates the today button against Date.Today, and repaints the Medio date label, which
    ''' also reads Date.Today.
    ''' </summary>
    Public Sub LlevarHoy()
        CalendarioLlevarBotonesVisible()

        Me.Invalidate()
    End Sub
#End Region
#End Region

#Region "Propiedades"
    Public ReadOnly Property TipoDeCalendario() As enTipoDeCalendario
        Get
            Return _tipoDeCalendario
        End Get
    End Property
    Public ReadOnly Property EsInitializado() As Boolean
        Get
            Return _bEsInitializado
        End Get
    End Property
    ''' <summary>
    ''' A maximum set below the minimum drags the minimum down to it, keeping min &lt;= max. The
    ''' active day is then reselected and clamped, without raising OnDiaActivoCambiar.
    ''' </summary>
    Public Property FechaMax() As Date
        Get
            Return _dtFechaMax
        End Get
        Set(ByVal value As Date)
            If value <> _dtFechaMax Then
                _dtFechaMax = value

                _bActualizaCalendario = True

                uciCalendario.MaxDate = _dtFechaMax

                'El dia minimo tambien se hace igual
                If _dtFechaMax < _dtFechaMin Then
                    uciCalendario.MinDate = _dtFechaMax
                    _dtFechaMin = _dtFechaMax
                End If

                _bActualizaCalendario = False

                ManejarCambiarDiaActivo(uciCalendario.ActiveDay.Date, False)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Mirror of FechaMax: a minimum above the maximum pushes the maximum up. With inactive days
    ''' enabled, the old minimum is used to clear the previous inactive span before it and the
    ''' non-working days are repainted.
    ''' </summary>
    Public Property FechaMin() As Date
        Get
            Return _dtFechaMin
        End Get
        Set(ByVal value As Date)
            Dim dtFechaMinAntes As Date = New Date()

            If value <> _dtFechaMin Then
                dtFechaMinAntes = _dtFechaMin
                _dtFechaMin = value

                _bActualizaCalendario = True

                uciCalendario.MinDate = _dtFechaMin

                'El dia Maximo tambien se hace igual
                If _dtFechaMin > _dtFechaMax Then
                    uciCalendario.MaxDate = _dtFechaMin
                    _dtFechaMax = _dtFechaMin
                End If

                _bActualizaCalendario = False

                If _bUsarFechaMinActivo Then
                    LlevarDiasNoActivo(_dtFechaMinActivo, dtFechaMinAntes)
                    LlevarDiasNoLaborables(_lsDiaNoLaborableDia)
                End If

                ManejarCambiarDiaActivo(uciCalendario.ActiveDay.Date, False)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Changes only the Saturday column look. EsDiaNoLaborable reads the flag directly, so
    ''' selections made afterwards follow the new rule.
    ''' </summary>
    Public Property SabadoEsDiaNoLaboral() As Boolean
        Get
            Return _bSabadoEsDiaNoLaboral
        End Get
        Set(ByVal value As Boolean)
            If (_bSabadoEsDiaNoLaboral <> value) Then
                _bSabadoEsDiaNoLaboral = value

                LlevarSabadoEsDiaNoLaboral()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Adopts the given list and repaints through LlevarDiasNoLaborables. It reads the appearances
    ''' LlevarEstilo creates, so it belongs after Inicializar.
    ''' </summary>
    Public WriteOnly Property DiaNoLaborables() As List(Of Date)
        Set(ByVal value As List(Of Date))
            LlevarDiasNoLaborables(value)
        End Set
    End Property
    ''' <summary>
    ''' Returns the active day, which in week or month view is the first day of the selection, not
    ''' necessarily the day that was set. Setting it before initialization is ignored.
    ''' </summary>
    Public Property DiaSelecionado() As Date
        Get
            Return uciCalendario.ActiveDay.Date
        End Get
        Set(ByVal value As Date)
            If _bEsInitializado Then ManejarCambiarDiaActivo(value, False)
        End Set
    End Property
    ''' <summary>
    ''' Counts below 1 become 1. Once initialized, the height is recomputed from the new count,
    ''' which is the reverse of what a resize does.
    ''' </summary>
    Public Property NroMessesMostrar() As Integer
        Get
            Return umvCalendario.MonthDimensions.Height
        End Get
        Set(ByVal value As Integer)
            If value < 1 Then
                umvCalendario.MonthDimensions = New Size(1, 1)
            Else
                umvCalendario.MonthDimensions = New Size(1, value)
            End If

            If _bEsInitializado Then LlevarControlSizeYPosiciones(False)
        End Set
    End Property
    Public ReadOnly Property ActualCalendarioVista() As enActualCalendarioVista
        Get
            Return _actualCalendarioVista
        End Get
    End Property
    ''' <summary>
    ''' Clamped to 101..255 so the derived alphas in LlevarEstilo (minus 100, 50 and 40) stay valid:
    ''' 90 becomes 101, giving alphas 1, 51 and 61. After a change the styles are rebuilt, and the
    ''' selection is reapplied so it picks up the new Appearance objects.
    ''' </summary>
    Public Property AlphaLevel() As Integer
        Get
            Return _iAlphaLevel
        End Get
        Set(ByVal value As Integer)
            If _iAlphaLevel = value Then Exit Property

            If value < 101 Then
                _iAlphaLevel = 101
            ElseIf value > 255 Then
                _iAlphaLevel = 255
            Else
                _iAlphaLevel = value
            End If

            If _bEsInitializado Then
                LlevarEstilo()
                ManejarCambiarDiaActivo(uciCalendario.ActiveDay.Date, False)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Repaints non-working days with the current list and appearances. Ignored before
    ''' initialization.
    ''' </summary>
    Public Sub LlevarColorTextoDiaNoLaborables()
        If _bEsInitializado Then LlevarDiasNoLaborables(_lsDiaNoLaborableDia)
    End Sub

    ''' <summary>
    ''' The setter ignores its value and always sets None. Outside Grande, the only frame is the one
    ''' OnPaint draws.
    ''' </summary>
    Overloads Property BorderStyle() As System.Windows.Forms.BorderStyle
        Get
            Return MyBase.BorderStyle
        End Get
        Set(ByVal Value As System.Windows.Forms.BorderStyle)
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None
        End Set
    End Property
    ''' <summary>
    ''' Hides the base Enabled: the base control's Enabled is not changed here. The children follow
    ''' the stored flag, and OnPaint reads the same flag to draw the disabled frame.
    ''' </summary>
    Overloads Property Enabled() As Boolean
        Get
            Return _bEsEnabled
        End Get
        Set(ByVal value As Boolean)
            _bEsEnabled = value

            LlevarEnabled()
        End Set
    End Property
#End Region

End Class
