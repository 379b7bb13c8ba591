' Hosts a month-view calendar plug-in where the user browses a company's non-working days and
' opens add, edit, delete, view and change-log screens for them. LlevarCalendario rebuilds the
' calendar from the selected company's cached non-working day entities, and each entity is shown
' as a calendar holiday whose Tag holds it. Toolbar tools, key actions and double-clicks all lead
' into the Manejar* methods. Each of those opens a non-modal form, records it in
' _frmActualPantalla and _actualPantallaAccion, and broadcasts that a plug-in screen is open;
' _FormClosed then dispatches on that action to apply the result. The _bActualizaCalendario flag
' lets only programmatic selection changes through and stops the calendar handlers from
' re-entering each other.
Option Explicit On
Option Strict On

Imports RalvoNia

Public Class ctrlPlugInConfiguracionDiasNoLaborables
    Inherits ctrlPlugInBase

    ''' <summary>
    ''' Tool keys are added to the base class list in InicializarHerramientas and matched again in
    ''' HerramientaActivada and in the tool refresh. Each string must equal its toolbar tool's key
    ''' exactly, prefix included, or clicks and enable states will not reach this control.
    ''' </summary>
    Private Const HER_DiasNoLaborablesAgregar As String = "btnDiasNoLaborablesAgregar"
    Private Const HER_DiasNoLaborablesEditar As String = "btnDiasNoLaborablesEditar"
    Private Const HER_DiasNoLaborablesEliminar As String = "btnDiasNoLaborablesEliminar"
    Private Const HER_DiasNoLaborablesVisualizar As String = "btnDiasNoLaborablesVisualizar"
    Private Const HER_DiasNoLaborablesVisualizarLogs As String = "DiasNoLaborablesVisualizarLogs"

    ''' <summary>
    ''' Key under which LlevarTituloDeMes hands the month caption to _fondoDeControl. Every call
    ''' passes the same key, so each call writes to the same caption slot.
    ''' </summary>
    Private Const TEXTO_TituloDeMes As String = "TituloDeMes"

    ''' <summary>
    ''' Background painter installed as ControlBackgroundPaint. LlevarTituloDeMes draws through it,
    ''' so it must exist before any layout or caption code runs. That is why the constructor builds
    ''' it early and _Resize waits for EsInicializar.
    ''' </summary>
    Private _fondoDeControl As DorraVik.BackgroundSkinPlugIn = Nothing

    ''' <summary>
    ''' Four appearance objects shared by reference across many day looks. The selected pair goes on
    ''' the active day and the hover pair on the day under the mouse, each split into working and
    ''' non-working variants. CalendarioEstiloNormal replaces them with new instances and
    ''' LlevarColores fills in their colours, so a change to one of these objects shows on every day
    ''' that currently points at it.
    ''' </summary>
    Private _diaLaborableSelectedAppearance As Infragistics.Win.Appearance = Nothing
    Private _diaNoLaborableSelectedAppearance As Infragistics.Win.Appearance = Nothing
    Private _diaLaborableHooverAppearance As Infragistics.Win.Appearance = Nothing
    Private _diaNoLaborableHooverAppearance As Infragistics.Win.Appearance = Nothing

    ''' <summary>
    ''' True while this code itself changes the selection or the active day.
    ''' _uciNavegacionBeforeSelectedDateRangeChange lets range changes through only while it is set.
    ''' The AfterActiveDayChanged and AfterSelectedHolidaysChange handlers return at once while it
    ''' is set, so they do not recurse into each other.
    ''' </summary>
    Private _bActualizaCalendario As Boolean = False

    ''' <summary>
    ''' Key action decoded in PreviewKeyDown and acted on by the following KeyDown and
    ''' ManejarKeyAccion. KeyDown puts it back to NONE after every action it handles.
    ''' </summary>
    Private _actualKeyAction As AlroVio.enKeyAccion = AlroVio.enKeyAccion.NONE
    ''' <summary>
    ''' Set by ManejarKeyAccion when the new active day falls outside the visible 35-day window.
    ''' While it is set, BeforeScroll cancels every scroll, so changing ActiveDay cannot move the
    ''' view on its own. It is cleared just before ManejarKeyAccion scrolls explicitly.
    ''' </summary>
    Private _bManualScroll As Boolean = False
    ''' <summary>
    ''' Raised around the explicit ScrollDayIntoView calls in ManejarKeyAccion. While it is up,
    ''' AfterScroll skips its remapping of the active day, so the day the key chose is kept.
    ''' </summary>
    Private _bIgnoreScrollAutomation As Boolean = False

    ''' <summary>
    ''' Form opened by the most recent Manejar* call. _FormClosed reads its result and then disposes
    ''' it, unless a picker's follow-up form has already taken its place.
    ''' </summary>
    Private _frmActualPantalla As Form = Nothing
    ''' <summary>
    ''' Records which kind of form _frmActualPantalla is, so _FormClosed runs the matching result
    ''' handler.
    ''' </summary>
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

    ''' <summary>
    ''' Creation filter that rewrites the text of each day-number header in the month view. Day 1 of
    ''' every month and the first visible day get a long label with the month and year, so month
    ''' starts and the top-left cell show where the view is. All other days get a plain two-digit
    ''' number.
    ''' </summary>
    Private Class DiaLocalizado
        Implements Infragistics.Win.IUIElementCreationFilter

        ''' <summary>
        ''' Month view whose FirstVisibleDay each header's day is compared with.
        ''' </summary>
        Private _umvsTarget As Infragistics.Win.UltraWinSchedule.UltraMonthViewSingle = Nothing

        Public Sub New(ByVal umvsTarget As Infragistics.Win.UltraWinSchedule.UltraMonthViewSingle)

            _umvsTarget = umvsTarget

        End Sub

        ''' <summary>
        ''' Only DayNumberUIElement parents are touched, and only when they contain a TextUIElement.
        ''' The day comes from the element's context, not from its text.
        ''' </summary>
        Public Sub AfterCreateChildElements(ByVal parent As Infragistics.Win.UIElement) Implements Infragistics.Win.IUIElementCreationFilter.AfterCreateChildElements
            If TypeOf parent Is Infragistics.Win.UltraWinSchedule.MonthViewSingle.DayNumberUIElement Then
                Dim dDateMonthFirstDay As Infragistics.Win.UltraWinSchedule.Day = Nothing
                Dim tueHeader As Infragistics.Win.TextUIElement = Nothing

                tueHeader = DirectCast(parent.GetDescendant(GetType(Infragistics.Win.TextUIElement)), Infragistics.Win.TextUIElement)
                If Not tueHeader Is Nothing Then
                    dDateMonthFirstDay = DirectCast(parent.GetContext(GetType(Infragistics.Win.UltraWinSchedule.Day)), Infragistics.Win.UltraWinSchedule.Day)
                    ' Worked example: with 27 January 2020 as the first visible day, its header
                    ' reads "27. ", then the short name ObtenerMesDelAnoCorto returns for month 1,
                    ' then " 2020". 5 February reads "05". 1 February reads "01. " followed by the
                    ' short name for month 2 and " 2020".
                    If dDateMonthFirstDay.DayNumber = 1 Or _umvsTarget.FirstVisibleDay Is dDateMonthFirstDay Then
                        tueHeader.Text = _
                            Format(dDateMonthFirstDay.DayNumber, "#00") & ". " & _
                            CalendarioInfo.ObtenerMesDelAnoCorto(dDateMonthFirstDay.Date.Month) & " " & _
                            dDateMonthFirstDay.Date.Year.ToString
                    Else
                        tueHeader.Text = Format(dDateMonthFirstDay.DayNumber, "#00")
                    End If
                End If
            End If

        End Sub

        ''' <summary>
        ''' Returning False leaves child creation to the control, so AfterCreateChildElements finds
        ''' the text element already built.
        ''' </summary>
        Public Function BeforeCreateChildElements(ByVal parent As Infragistics.Win.UIElement) As Boolean Implements Infragistics.Win.IUIElementCreationFilter.BeforeCreateChildElements

            Return False

        End Function

    End Class

    ''' <summary>
    ''' Agregar to Eliminar mark a form opened directly for one day or one holiday. The four
    ''' Selecionado values mark the picker shown when the active day has several holidays; closing
    ''' the picker leads on to the matching direct form. Nada is the idle value. _FormClosed has a
    ''' branch for Agregar, Editar, Eliminar and all four Selecionado values. Visualizar and
    ''' VisualizarLogs have none, so closing those forms only disposes them.
    ''' </summary>
    Private Enum enActualPantallaAccion
        Nada = 0

        Agregar = 1
        Editar = 2
        Visualizar = 3
        VisualizarLogs = 4
        Eliminar = 5

        EditarSelecionado = 6
        EliminarSelecionado = 7
        VisualizarSelecionado = 8
        VisualizarLogsSelecionado = 9
    End Enum

    ''' <summary>
    ''' Steps run in dependency order. The background painter exists before anything that draws the
    ''' caption. InicializarControles creates the four appearance objects before LlevarColores
    ''' colours them. EsInicializar is set last, so Resize, scroll, key and range-change handlers
    ''' guarded by it do nothing during setup.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.Dock = DockStyle.Fill

        InicializarHerramientas()
        InicializarFondoDeControl()
        InicializarTitulos()
        InicializarCDS()
        InicializarControles()
        InicializarEventosDeControles()

        ' LlevarColores dereferences the four appearance fields, which stay Nothing until
        ' CalendarioEstiloNormal, called through InicializarControles, creates them.
        LlevarColores()

        ' From here on, the guarded event handlers start acting, and
        ' _uciNavegacionBeforeSelectedDateRangeChange begins cancelling selection changes the user
        ' starts.
        EsInicializar = True

    End Sub

    Private Sub InicializarHerramientas()

        _lsToolbarElementKey.Add(HER_DiasNoLaborablesAgregar)
        _lsToolbarElementKey.Add(HER_DiasNoLaborablesEditar)
        _lsToolbarElementKey.Add(HER_DiasNoLaborablesEliminar)
        _lsToolbarElementKey.Add(HER_DiasNoLaborablesVisualizar)
        _lsToolbarElementKey.Add(HER_DiasNoLaborablesVisualizarLogs)

    End Sub

    Private Sub InicializarFondoDeControl()

        _fondoDeControl = New DorraVik.BackgroundSkinPlugIn
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 5, -1, 0, -1)

        Me.ControlBackgroundPaint = _fondoDeControl

    End Sub

    Private Sub InicializarTitulos()

        Me.HeaderImageLarge = My.Resources.DiasNoLaborables_48x48
        Me.HeaderImageSmall = My.Resources.DiasNoLaborables_16x16

    End Sub

    ''' <summary>
    ''' Subscribes to broadcast notifications. Company change, company modification and period
    ''' updates share one handler that rebuilds the calendar.
    ''' ACTUALES_PLUGIN_PANTALLA_ABIERTA_Modificado is also the notification this control sends when
    ''' it opens or finishes a form.
    ''' </summary>
    Private Sub InicializarCDS()

        AgregarCDS(AlroVio.enCDS.IDIOMA_Modificado, AddressOf _CDS_ActIdioma)
        AgregarCDS(AlroVio.enCDS.USUARIO_Conectar_Desconectar, AddressOf _CDS_ActUsuarioConectado)
        AgregarCDS(AlroVio.enCDS.ACTUALES_EMPRESA_Cambiar, AddressOf _CDS_ActEmpresaCambiar_ModEmpresaAct_ModPeriodos)
        AgregarCDS(AlroVio.enCDS.PERIODOS_Actualizado, AddressOf _CDS_ActEmpresaCambiar_ModEmpresaAct_ModPeriodos)

        AgregarCDS(AlroVio.enCDS.ACTUALES_PLUGIN_PANTALLA_ABIERTA_Modificado, AddressOf _CDS_ActPlugInPantallaAbierta)

        AgregarCDS(AlroVio.enCDS.EMPRESA_ACTUAL_Modificada, AddressOf _CDS_ActEmpresaCambiar_ModEmpresaAct_ModPeriodos)

        AgregarCDS(AlroVio.enCDS.USUARIOS_Actualizado, AddressOf _CDS_ModUsuarioActPermisos)
        AgregarCDS(AlroVio.enCDS.USUARIO_PRESENTACION_Colores_DiasNoLaborables_Actualizada, AddressOf _CDS_ModUsuarioActColorDiasNoLaborables)
        AgregarCDS(AlroVio.enCDS.USUARIO_PRESENTACION_Visual_Actualizado, AddressOf _CDS_ModUsuarioActPresentacionVisual)

        AgregarCDS(AlroVio.enCDS.PLUGIN_DIAS_NOLABORABLE_DIA_Nuevo, AddressOf _CDS_ActDiaNuevo)

    End Sub

    Private Sub InicializarControles()

        CalendarioEstiloNormal()

    End Sub

    ''' <summary>
    ''' Handlers are attached with AddHandler after InitializeComponent has created the controls.
    ''' The constructor calls this method once, so each event has a single subscription.
    ''' </summary>
    Private Sub InicializarEventosDeControles()

        AddHandler Me.Resize, AddressOf _Resize

        AddHandler btnGridDiaPrevio.OnButtonClicked, AddressOf _btnGridDiaPrevioOnButtonClicked
        AddHandler btnGridDiaSiguiente.OnButtonClicked, AddressOf _btnGridDiaSiguienteOnButtonClicked
        AddHandler btnGridDiaHoy.OnButtonClicked, AddressOf _btnGridDiaHoyOnButtonClicked

        AddHandler uciDiasNoLaborables.BeforeSelectedDateRangeChange, AddressOf _uciNavegacionBeforeSelectedDateRangeChange
        AddHandler uciDiasNoLaborables.AfterActiveDayChanged, AddressOf _uciCommonAfterActiveDayChanged
        AddHandler uciDiasNoLaborables.AfterSelectedHolidaysChange, AddressOf _uciCommonAfterSelectedHolidaysChange

        AddHandler umvsDiasNoLaborables.GotFocus, AddressOf _umvsDiasNoLaborablesGotFocus
        AddHandler umvsDiasNoLaborables.LostFocus, AddressOf _umvsDiasNoLaborablesLostFocus
        AddHandler umvsDiasNoLaborables.DoubleClick, AddressOf _umvsDiasNoLaborablesDoubleClick
        AddHandler umvsDiasNoLaborables.KeyDown, AddressOf _umvsDiasNoLaborablesKeyDown

        AddHandler umvsDiasNoLaborables.MouseEnterElement, AddressOf _umvsDiasNoLaborablesMouseEnterElement
        AddHandler umvsDiasNoLaborables.MouseLeaveElement, AddressOf _umvsDiasNoLaborablesMouseLeaveElement

        AddHandler umvsDiasNoLaborables.AfterScroll, AddressOf _umvsDiasNoLaborablesAfterScroll
        AddHandler umvsDiasNoLaborables.BeforeScroll, AddressOf _umvsDiasNoLaborablesBeforeScroll

        AddHandler umvsDiasNoLaborables.PreviewKeyDown, AddressOf _umvsDiasNoLaborablesPreviewKeyDown

    End Sub

    ''' <summary>
    ''' Applies language texts: the header name, then short and long names for all seven weekdays.
    ''' The month caption is recomputed last because it also uses month names from CalendarioInfo.
    ''' </summary>
    Private Sub LlevarTexto()

        Me.HeaderName = MitaVo.SoporteDeIdiomas.TomarTexto(4211)

        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Monday).ShortDescription = CalendarioInfo.ObtenerDiaDeLaSemanaCorto(DayOfWeek.Monday)
        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Monday).LongDescription = CalendarioInfo.ObtenerDiaDeLaSemanaLargo(DayOfWeek.Monday)

        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Tuesday).ShortDescription = CalendarioInfo.ObtenerDiaDeLaSemanaCorto(DayOfWeek.Tuesday)
        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Tuesday).LongDescription = CalendarioInfo.ObtenerDiaDeLaSemanaLargo(DayOfWeek.Tuesday)

        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Wednesday).ShortDescription = CalendarioInfo.ObtenerDiaDeLaSemanaCorto(DayOfWeek.Wednesday)
        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Wednesday).LongDescription = CalendarioInfo.ObtenerDiaDeLaSemanaLargo(DayOfWeek.Wednesday)

        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Thursday).ShortDescription = CalendarioInfo.ObtenerDiaDeLaSemanaCorto(DayOfWeek.Thursday)
        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Thursday).LongDescription = CalendarioInfo.ObtenerDiaDeLaSemanaLargo(DayOfWeek.Thursday)

        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Friday).ShortDescription = CalendarioInfo.ObtenerDiaDeLaSemanaCorto(DayOfWeek.Friday)
        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Friday).LongDescription = CalendarioInfo.ObtenerDiaDeLaSemanaLargo(DayOfWeek.Friday)

        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Saturday).ShortDescription = CalendarioInfo.ObtenerDiaDeLaSemanaCorto(DayOfWeek.Saturday)
        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Saturday).LongDescription = CalendarioInfo.ObtenerDiaDeLaSemanaLargo(DayOfWeek.Saturday)

        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Sunday).ShortDescription = CalendarioInfo.ObtenerDiaDeLaSemanaCorto(DayOfWeek.Sunday)
        uciDiasNoLaborables.DaysOfWeek(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Sunday).LongDescription = CalendarioInfo.ObtenerDiaDeLaSemanaLargo(DayOfWeek.Sunday)


        LlevarTituloDeMes()

    End Sub

    ''' <summary>
    ''' Colours the shared appearance objects and the calendar look from the current colour scheme
    ''' and the connected user's settings, then repaints. Selected appearances use alpha 135 and
    ''' hover ones alpha 75 on the same two gradient colours, so hovering gives a paler version of
    ''' the selection. Holiday looks take their foreground from the user's colour for non-working
    ''' days.
    ''' </summary>
    Private Sub LlevarColores()

        Dim uEmpresaSeleccionada As AlroVio.UsuarioConectado = Nothing

        uEmpresaSeleccionada = AlroVio.SistemaPreferencias.UsuarioConectado

        ' The local is read as the connected user, so the non-working foreground colours below
        ' follow that user's choice.
        _diaLaborableSelectedAppearance.BackColor = _
            System.Drawing.Color.FromArgb(135, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1)
        _diaNoLaborableSelectedAppearance.BackColor = _
            System.Drawing.Color.FromArgb(135, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1)
        _diaLaborableHooverAppearance.BackColor = _
            System.Drawing.Color.FromArgb(75, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1)
        _diaNoLaborableHooverAppearance.BackColor = _
            System.Drawing.Color.FromArgb(75, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1)

        _diaLaborableSelectedAppearance.BackColor2 = _
            System.Drawing.Color.FromArgb(135, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2)
        _diaNoLaborableSelectedAppearance.BackColor2 = _
            System.Drawing.Color.FromArgb(135, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2)
        _diaLaborableHooverAppearance.BackColor2 = _
            System.Drawing.Color.FromArgb(75, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2)
        _diaNoLaborableHooverAppearance.BackColor2 = _
            System.Drawing.Color.FromArgb(75, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2)

        ' Maps the scheme's LinearGradientMode onto the matching Infragistics gradient style. Any
        ' other value leaves the style each appearance already had.
        Select Case DorraVik.ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
            Case Drawing2D.LinearGradientMode.Vertical
                _diaLaborableSelectedAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
                _diaNoLaborableSelectedAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
                _diaLaborableHooverAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
                _diaNoLaborableHooverAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

            Case Drawing2D.LinearGradientMode.Horizontal
                _diaLaborableSelectedAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
                _diaNoLaborableSelectedAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
                _diaLaborableHooverAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
                _diaNoLaborableHooverAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal

            Case Drawing2D.LinearGradientMode.ForwardDiagonal
                _diaLaborableSelectedAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
                _diaNoLaborableSelectedAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
                _diaLaborableHooverAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
                _diaNoLaborableHooverAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal

            Case Drawing2D.LinearGradientMode.BackwardDiagonal
                _diaLaborableSelectedAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
                _diaNoLaborableSelectedAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
                _diaLaborableHooverAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
                _diaNoLaborableHooverAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal

        End Select

        ' Border alpha here is 175; the focus handlers reuse 175 when they swap the border colour,
        ' so focusing changes only the hue.
        umvsDiasNoLaborables.Appearance.BorderColor = _
            Color.FromArgb(175, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)

        uclDiasNoLaborables.DayAppearance.BorderColor = _
            Color.FromArgb(200, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)

        uclDiasNoLaborables.DayAppearance.BackColor = _
            Color.FromArgb(225, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1)
        uclDiasNoLaborables.DayAppearance.ForeColor = System.Drawing.Color.Black
        uclDiasNoLaborables.DayAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
        uclDiasNoLaborables.DayAppearance.Cursor = System.Windows.Forms.Cursors.Hand

        uclDiasNoLaborables.AlternateMonthDayAppearance.BorderColor = _
            Color.FromArgb(200, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)

        ' Days of the alternate month get a pale fill from the basic border colour, so adjacent
        ' months stay distinguishable in the continuous view.
        uclDiasNoLaborables.AlternateMonthDayAppearance.BackColor = _
            Color.FromArgb(75, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)

        uclDiasNoLaborables.AlternateMonthDayAppearance.ForeColor = System.Drawing.Color.Black
        uclDiasNoLaborables.AlternateMonthDayAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
        uclDiasNoLaborables.AlternateMonthDayAppearance.Cursor = System.Windows.Forms.Cursors.Hand

        ' With the built-in selected-day look cleared, selection styling comes only from the
        ' per-day appearances assigned in _uciNavegacionBeforeSelectedDateRangeChange.
        uclDiasNoLaborables.SelectedDayAppearance = Nothing

        uclDiasNoLaborables.DayOfWeekHeaderAppearance.BackColor = _
            System.Drawing.Color.FromArgb(125, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)

        uclDiasNoLaborables.HolidayAppearance.BorderColor = _
            Color.FromArgb(175, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)

        uclDiasNoLaborables.HolidayAppearance.BackColor = _
            Color.FromArgb(75, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)

        ' Holiday bars and selected holiday bars both use the user's non-working colour as text
        ' colour; they differ in border colour.
        uclDiasNoLaborables.HolidayAppearance.ForeColor = uEmpresaSeleccionada.ColorParaLosDiasNoLaborables
        uclDiasNoLaborables.HolidayAppearance.Cursor = System.Windows.Forms.Cursors.Hand

        uclDiasNoLaborables.SelectedHolidayAppearance.BorderColor = _
            Color.FromArgb(175, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2)

        uclDiasNoLaborables.SelectedHolidayAppearance.BackColor = _
            Color.FromArgb(75, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)
        uclDiasNoLaborables.SelectedHolidayAppearance.ForeColor = uEmpresaSeleccionada.ColorParaLosDiasNoLaborables
        uclDiasNoLaborables.SelectedHolidayAppearance.Cursor = System.Windows.Forms.Cursors.Hand

        ttMain.SetToolTip(btnGridDiaPrevio, MitaVo.SoporteDeIdiomas.TomarTexto(6301))
        ttMain.SetToolTip(btnGridDiaHoy, MitaVo.SoporteDeIdiomas.TomarTexto(6300))
        ttMain.SetToolTip(btnGridDiaSiguiente, MitaVo.SoporteDeIdiomas.TomarTexto(6302))

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Resets the base calendar style. Monday becomes the first day in both the calendar info and
    ''' the month view. New instances of the four shared appearances get their fixed text colour and
    ''' bold setting, with the non-working pair in the user's colour and bold. Every call creates
    ''' fresh appearance objects plus fresh draw and creation filters. LlevarColores must therefore
    ''' run afterwards to give the new appearances their background colours.
    ''' </summary>
    Private Sub CalendarioEstiloNormal()

        Dim uEmpresaSeleccionada As AlroVio.UsuarioConectado = Nothing

        uEmpresaSeleccionada = AlroVio.SistemaPreferencias.UsuarioConectado

        uciDiasNoLaborables.FirstDayOfWeek = Infragistics.Win.UltraWinSchedule.FirstDayOfWeek.Monday

        uclDiasNoLaborables.DayOfWeekHeaderAppearance.ForeColor = System.Drawing.Color.Black
        uclDiasNoLaborables.DayOfWeekHeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

        _diaLaborableSelectedAppearance = New Infragistics.Win.Appearance
        _diaLaborableSelectedAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        _diaLaborableSelectedAppearance.ForeColor = System.Drawing.Color.Black
        _diaLaborableSelectedAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False

        _diaNoLaborableSelectedAppearance = New Infragistics.Win.Appearance
        _diaNoLaborableSelectedAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        _diaNoLaborableSelectedAppearance.ForeColor = uEmpresaSeleccionada.ColorParaLosDiasNoLaborables
        _diaNoLaborableSelectedAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

        _diaLaborableHooverAppearance = New Infragistics.Win.Appearance
        _diaLaborableHooverAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        _diaLaborableHooverAppearance.ForeColor = System.Drawing.Color.Black
        _diaLaborableHooverAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False

        _diaNoLaborableHooverAppearance = New Infragistics.Win.Appearance
        _diaNoLaborableHooverAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        _diaNoLaborableHooverAppearance.ForeColor = uEmpresaSeleccionada.ColorParaLosDiasNoLaborables
        _diaNoLaborableHooverAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

        ' The draw filter comes from RalvoNia and replaces any filter set by an earlier call.
        umvsDiasNoLaborables.DrawFilter = New RalvoNia.NoFocusRectangle
        umvsDiasNoLaborables.CalendarInfo.FirstDayOfWeek = Infragistics.Win.UltraWinSchedule.FirstDayOfWeek.Monday

        ' The creation filter receives the month view so it can compare each header's day with
        ' FirstVisibleDay.
        umvsDiasNoLaborables.CreationFilter = New DiaLocalizado(umvsDiasNoLaborables)

        RalvoNia.UltraMonthViewSingleSkinNormal.UltraMonthViewSingleSkin(umvsDiasNoLaborables)

    End Sub

    ''' <summary>
    ''' Applies the font scheme. Day cells take the content font size and the month view itself the
    ''' title size. The month caption is redrawn first with the header font.
    ''' </summary>
    Private Sub LlevarEstiloTexto()

        LlevarTituloDeMes()

        uclDiasNoLaborables.DayAppearance.FontData.Name = _
            DorraVik.SchemaFuente.FuenteNombre
        uclDiasNoLaborables.DayAppearance.FontData.SizeInPoints = _
            DorraVik.SchemaFuente.FuenteCamposContenido.SizeInPoints

        umvsDiasNoLaborables.Appearance.FontData.Name = _
            DorraVik.SchemaFuente.FuenteNombre
        umvsDiasNoLaborables.Appearance.FontData.SizeInPoints = _
            DorraVik.SchemaFuente.FuenteCamposTitulos.SizeInPoints

        Me.Invalidate()

    End Sub

    '******************************************************************************************************************************
    'CDS IN --> start
    '******************************************************************************************************************************
    Private Sub _CDS_ActIdioma(ByVal obj As Object)

        ' A language change only needs texts; colours and calendar contents stay as they are.
        LlevarTexto()

    End Sub

    ''' <summary>
    ''' On user connect or disconnect everything user-dependent is redone in this order: layout,
    ''' fresh appearances, their colours, calendar contents, texts and fonts. LlevarCalendario comes
    ''' after the appearances exist because restoring the active day repaints the selection with
    ''' them.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado(ByVal data As Object)

        HandleControlPositions()
        CalendarioEstiloNormal()
        LlevarColores()
        LlevarCalendario()
        LlevarTexto()
        LlevarEstiloTexto()

    End Sub

    ''' <summary>
    ''' Company or period changes alter MinDate, MaxDate and the non-working data, so the calendar
    ''' is rebuilt before the texts and tool states that depend on it.
    ''' </summary>
    Private Sub _CDS_ActEmpresaCambiar_ModEmpresaAct_ModPeriodos(ByVal data As Object)

        LlevarCalendario()
        LlevarTexto()

        ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)

        ' Stores the broadcast open-screen flag in PlugInPantallaAbierta. On the next tool refresh
        ' every Permite* flag becomes False, and KeyDown ignores keys while it is True.
        Me.PlugInPantallaAbierta = CBool(data)

        ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)

        ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    ''' <summary>
    ''' A new colour for non-working days needs new appearances, recoloured looks and a rebuilt
    ''' calendar, so every marked day header takes the new colour.
    ''' </summary>
    Private Sub _CDS_ModUsuarioActColorDiasNoLaborables(ByVal data As Object)

        CalendarioEstiloNormal()
        LlevarColores()
        LlevarCalendario()

    End Sub

    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)

        LlevarEstiloTexto()

    End Sub

    Private Sub _CDS_ActDiaNuevo(ByVal data As Object)

        ' A newly added day only affects which navigation buttons are enabled here.
        LlevarBotonesEnabled()

    End Sub
    '******************************************************************************************************************************
    'CDS In --> finish
    '******************************************************************************************************************************


    '******************************************************************************************************************************
    'IPlugIn --> start
    '******************************************************************************************************************************
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()

        ' Recomputes visibility, enabled state and tooltips of the five tools. It also stores the
        ' Permite* flags that the double-click and key handlers read. Edit, delete and view need
        ' an active day with at least one holiday; add and logs don't. Every enabled state also
        ' requires that no plug-in form is open.
        Dim bHabilitar As Boolean = False
        Dim bHabilitarUiElement As Boolean = False

        Dim sToolTipTexto As String = String.Empty
        Dim sToolTipTextoAyuda As String = String.Empty

        Dim uEmpresaSeleccionada As AlroVio.UsuarioConectado = Nothing

        ' Nothing is computed while the control is hidden or loading; the Permite* flags keep
        ' their previous values until the next call.
        If Not Me.EsVisible Or Me.IsLoading Then
            Return
        End If

        uEmpresaSeleccionada = AlroVio.SistemaPreferencias.UsuarioConectado

        If Not uciDiasNoLaborables.ActiveDay Is Nothing Then
            ' bHabilitar is True only when an active day exists and has at least one holiday; with
            ' no active day it stays False.
            bHabilitar = uciDiasNoLaborables.ActiveDay.Holidays.Count > 0
        Else
            bHabilitar = False
        End If

        '******************************************
        If uEmpresaSeleccionada.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.AgregarEliminarEditarDiasNoLaborables) Or _
            uEmpresaSeleccionada.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.AgregarDiasNoLaborables) Then
            ' Add is shown with either the full or the add-only permission. While a form is open
            ' it stays visible but disabled, with a help text explaining why.
            bHabilitarUiElement = True
            Me.PermiteAgregar = Not Me.PlugInPantallaAbierta

            sToolTipTexto = MitaVo.SoporteDeIdiomas.TomarTexto(30200)
            sToolTipTextoAyuda = String.Empty

            If Me.PlugInPantallaAbierta Then
                sToolTipTextoAyuda = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bHabilitarUiElement = False
            Me.PermiteAgregar = False

            sToolTipTexto = String.Empty
            sToolTipTextoAyuda = String.Empty
        End If

        ' Shortcut keys are F3 for add, F2 for edit, F4 for delete, F2 for view and F7 for logs.
        ' Edit and view share F2, but the view branch tests the exact negation of edit's
        ' permission, so only one of the two is shown at any time.
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_DiasNoLaborablesAgregar, bHabilitarUiElement, Me.PermiteAgregar, sToolTipTexto, sToolTipTextoAyuda, Shortcut.F3)

        '******************************************
        If uEmpresaSeleccionada.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.AgregarEliminarEditarDiasNoLaborables) Then
            bHabilitarUiElement = True
            ' And is evaluated without short-circuit here; both operands are plain Booleans, so
            ' the result is the same as AndAlso.
            Me.PermiteEditar = Not Me.PlugInPantallaAbierta And bHabilitar

            sToolTipTexto = MitaVo.SoporteDeIdiomas.TomarTexto(30201)
            sToolTipTextoAyuda = String.Empty

            ' Two help texts apply, checked in this order: one when the active day has no holiday,
            ' another when a form is open. The missing-holiday reason wins when both hold.
            If Not bHabilitar Then
                sToolTipTextoAyuda = MitaVo.SoporteDeIdiomas.TomarTexto(31200)
            ElseIf Me.PlugInPantallaAbierta Then
                sToolTipTextoAyuda = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bHabilitarUiElement = False
            Me.PermiteEditar = False

            sToolTipTexto = String.Empty
            sToolTipTextoAyuda = String.Empty
        End If

        ActualizarHabilitacionYTooltipsParaHerramientas(HER_DiasNoLaborablesEditar, bHabilitarUiElement, Me.PermiteEditar, sToolTipTexto, sToolTipTextoAyuda, Shortcut.F2)

        '******************************************
        If uEmpresaSeleccionada.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.AgregarEliminarEditarDiasNoLaborables) Then
            bHabilitarUiElement = True
            Me.PermiteEliminar = Not Me.PlugInPantallaAbierta And bHabilitar

            sToolTipTexto = MitaVo.SoporteDeIdiomas.TomarTexto(30202)
            sToolTipTextoAyuda = String.Empty

            If Not bHabilitar Then
                sToolTipTextoAyuda = MitaVo.SoporteDeIdiomas.TomarTexto(31200)
            ElseIf Me.PlugInPantallaAbierta Then
                sToolTipTextoAyuda = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bHabilitarUiElement = False
            Me.PermiteEliminar = False

            sToolTipTexto = String.Empty
            sToolTipTextoAyuda = String.Empty
        End If

        ActualizarHabilitacionYTooltipsParaHerramientas(HER_DiasNoLaborablesEliminar, bHabilitarUiElement, Me.PermiteEliminar, sToolTipTexto, sToolTipTextoAyuda, Shortcut.F4)

        '******************************************
        If Not uEmpresaSeleccionada.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.AgregarEliminarEditarDiasNoLaborables) Then
            ' View is offered only to users without the full permission. Users with it get Edit
            ' instead, which opens the same form in edit mode.
            bHabilitarUiElement = True
            Me.PermiteVisualizar = Not Me.PlugInPantallaAbierta And bHabilitar

            sToolTipTexto = MitaVo.SoporteDeIdiomas.TomarTexto(30203)
            sToolTipTextoAyuda = String.Empty

            If Not bHabilitar Then
                sToolTipTextoAyuda = MitaVo.SoporteDeIdiomas.TomarTexto(31200)
            ElseIf Me.PlugInPantallaAbierta Then
                sToolTipTextoAyuda = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bHabilitarUiElement = False
            Me.PermiteVisualizar = False

            sToolTipTexto = String.Empty
            sToolTipTextoAyuda = String.Empty
        End If

        ActualizarHabilitacionYTooltipsParaHerramientas(HER_DiasNoLaborablesVisualizar, bHabilitarUiElement, Me.PermiteVisualizar, sToolTipTexto, sToolTipTextoAyuda, Shortcut.F2)

        '******************************************
        If uEmpresaSeleccionada.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.VisualizarLogs) And AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeDiasNoLaborables Then
            ' Logs need the VisualizarLogs permission and the company's logging parameter for
            ' non-working days. Unlike edit, they don't depend on the active day having a holiday,
            ' though ManejarDiasNoLaborablesVisualizarLogs still exits when it has none.
            bHabilitarUiElement = True
            Me.PermiteVisualizarLogs = Not Me.PlugInPantallaAbierta

            sToolTipTexto = MitaVo.SoporteDeIdiomas.TomarTexto(30204)
            sToolTipTextoAyuda = String.Empty

            If Me.PlugInPantallaAbierta Then
                sToolTipTextoAyuda = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bHabilitarUiElement = False
            Me.PermiteVisualizarLogs = False

            sToolTipTexto = String.Empty
            sToolTipTextoAyuda = String.Empty
        End If

        ActualizarHabilitacionYTooltipsParaHerramientas(HER_DiasNoLaborablesVisualizarLogs, bHabilitarUiElement, Me.PermiteVisualizarLogs, sToolTipTexto, sToolTipTextoAyuda, Shortcut.F7)

    End Sub

    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)

        ' Dispatches a toolbar click by its key; any key not listed here is ignored.
        Select Case strNombreDeHerramienta

            Case HER_DiasNoLaborablesAgregar
                ManejarDiasNoLaborablesAgregar()

            Case HER_DiasNoLaborablesEditar
                ManejarDiasNoLaborablesEditar()

            Case HER_DiasNoLaborablesEliminar
                ManejarDiasNoLaborablesEliminar()

            Case HER_DiasNoLaborablesVisualizar
                ManejarDiasNoLaborablesVisualizar()

            Case HER_DiasNoLaborablesVisualizarLogs
                ManejarDiasNoLaborablesVisualizarLogs()

        End Select

    End Sub

    Private Sub ManejarDiasNoLaborablesAgregar()

        ' Opens the add form in Alta mode, prefilled with the active day's date; with no active
        ' day nothing opens. The form is shown non-modal with this control as owner. Its result is
        ' handled later in FormClosedAgregarDiasNoLaborables, reached through _FormClosed.
        If Not Me.uciDiasNoLaborables.ActiveDay Is Nothing Then
            _frmActualPantalla = New ElviLin.frmDiasNoLaborablesAgregarEditarVisualizar _
                (DorraVik.IBackgroundSkinBase.enModoPantalla.Alta, Me.uciDiasNoLaborables.ActiveDay.Date)
            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Agregar

            ' The handler is attached after Show; the form only raises FormClosed once the user
            ' closes it.
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            ' Broadcasts that a plug-in form is open. _FormClosed sends False once the chain of
            ' forms ends.
            Call _CDSEnviar(AlroVio.enCDS.ACTUALES_PLUGIN_PANTALLA_ABIERTA_Modificado, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Opens the edit form. A holiday passed in goes straight to the form. Otherwise the active day
    ''' decides: when the company's NroDiaNoLaborable returns 1 for that date, the day's first
    ''' holiday is edited. In every other case a picker lists the day's holidays, and its close
    ''' continues in FormClosedEditarSelecionadoDiasNoLaborables. That continuation passes False for
    ''' bActPlugInPantallaAbierta because the open flag was never cleared in between.
    ''' </summary>
    Private Sub ManejarDiasNoLaborablesEditar(Optional ByVal holiday As Infragistics.Win.UltraWinSchedule.Holiday = Nothing, Optional ByVal bActPlugInPantallaAbierta As Boolean = True)

        ' Without an explicit holiday, the active day must exist and hold at least one holiday, or
        ' nothing opens.
        If Me.uciDiasNoLaborables.ActiveDay Is Nothing And holiday Is Nothing Then Return
        If Me.uciDiasNoLaborables.ActiveDay.Holidays.Count = 0 And holiday Is Nothing Then Return

        If Not holiday Is Nothing Then
            _frmActualPantalla = New ElviLin.frmDiasNoLaborablesAgregarEditarVisualizar _
                (DorraVik.IBackgroundSkinBase.enModoPantalla.Modificar, CType(holiday.Tag, CysaTo.EntityClasses.DiaNoLaborableMasterEntity))
            ' The Holiday travels in the form's Tag so FormClosedEditarDiasNoLaborables can find
            ' and update the calendar item it came from.
            _frmActualPantalla.Tag = holiday
            _actualPantallaAccion = enActualPantallaAccion.Editar
        Else
            If AlroVio.SistemaPreferencias.EmpresaSeleccionada.NroDiaNoLaborable(Me.uciDiasNoLaborables.ActiveDay.Date) = 1 Then
                _frmActualPantalla = New ElviLin.frmDiasNoLaborablesAgregarEditarVisualizar _
                    (DorraVik.IBackgroundSkinBase.enModoPantalla.Modificar, CType(Me.uciDiasNoLaborables.ActiveDay.Holidays(0).Tag, CysaTo.EntityClasses.DiaNoLaborableMasterEntity))
                _frmActualPantalla.Tag = Me.uciDiasNoLaborables.ActiveDay.Holidays(0)
                _actualPantallaAccion = enActualPantallaAccion.Editar
            Else
                ' The picker receives the whole Day so it can list every holiday on it; the chosen
                ' one comes back through its Holiday property.
                _frmActualPantalla = New ElviLin.frmDiasNoLaborablesSelecionado _
                    (ElviLin.frmDiasNoLaborablesSelecionado.enModoSelecionado.Editar, Me.uciDiasNoLaborables.ActiveDay)
                _actualPantallaAccion = enActualPantallaAccion.EditarSelecionado
            End If
        End If

        _frmActualPantalla.Show(Me)

        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        If bActPlugInPantallaAbierta Then
            Call _CDSEnviar(AlroVio.enCDS.ACTUALES_PLUGIN_PANTALLA_ABIERTA_Modificado, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation before deleting. With an explicit holiday, or exactly one holiday on
    ''' the active day, a Yes/No message box names the holiday and its date or date range. With
    ''' several holidays, a picker chooses first, and FormClosedEliminarSelecionadoDiasNoLaborables
    ''' then re-enters here with the chosen holiday.
    ''' </summary>
    Private Sub ManejarDiasNoLaborablesEliminar(Optional ByVal holiday As Infragistics.Win.UltraWinSchedule.Holiday = Nothing, Optional ByVal bActPlugInPantallaAbierta As Boolean = True)

        Dim dndlm As CysaTo.EntityClasses.DiaNoLaborableMasterEntity = Nothing
        Dim strAviso As String = String.Empty

        If Me.uciDiasNoLaborables.ActiveDay Is Nothing And holiday Is Nothing Then Return
        If Me.uciDiasNoLaborables.ActiveDay.Holidays.Count = 0 And holiday Is Nothing Then Return

        If Me.uciDiasNoLaborables.ActiveDay.Holidays.Count = 1 Or Not holiday Is Nothing Then

            If Not holiday Is Nothing Then
                dndlm = DirectCast(holiday.Tag, CysaTo.EntityClasses.DiaNoLaborableMasterEntity)
            Else
                dndlm = DirectCast(Me.uciDiasNoLaborables.ActiveDay.Holidays(0).Tag, _
                    CysaTo.EntityClasses.DiaNoLaborableMasterEntity)
            End If

            ' Multi-day entries get a message with the name, first date and last date; single-day
            ' entries get the name and the one date. Example: an entry from 24 to 26 December uses
            ' the three-argument text, while one starting and ending on 1 May uses the
            ' two-argument text.
            If dndlm.FechaInicioDiaNoLaborableMaster < dndlm.FechaUltimoDiaNoLaborableMaster Then
                strAviso = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(31603, _
                    dndlm.NombreDiaNoLaborableMaster.Trim, _
                    CalendarioInfo.ObtenerFechaCorto(dndlm.FechaInicioDiaNoLaborableMaster), _
                    CalendarioInfo.ObtenerFechaCorto(dndlm.FechaUltimoDiaNoLaborableMaster))
            Else
                strAviso = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(31601, _
                    dndlm.NombreDiaNoLaborableMaster.Trim, _
                    CalendarioInfo.ObtenerFechaCorto(dndlm.FechaInicioDiaNoLaborableMaster))
            End If

            _frmActualPantalla = New ElviLin.frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(30202), _
                strAviso, _
                ElviLin.frmMsgBox.enMsgBoxTipo.Pregunta, _
                ElviLin.frmMsgBox.enMsgBoxBotones.SiNo)
            ' The message box's Tag carries the Holiday, so FormClosedEliminarDiasNoLaborables can
            ' reach the calendar item and, through the Holiday's own Tag, the entity.
            If Not holiday Is Nothing Then
                _frmActualPantalla.Tag = holiday
            Else
                _frmActualPantalla.Tag = Me.uciDiasNoLaborables.ActiveDay.Holidays(0)
            End If

            _actualPantallaAccion = enActualPantallaAccion.Eliminar
        Else
            _frmActualPantalla = New ElviLin.frmDiasNoLaborablesSelecionado _
                (ElviLin.frmDiasNoLaborablesSelecionado.enModoSelecionado.Eliminar, Me.uciDiasNoLaborables.ActiveDay)
            _actualPantallaAccion = enActualPantallaAccion.EliminarSelecionado
        End If

        _frmActualPantalla.Show(Me)

        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        Call _CDSEnviar(AlroVio.enCDS.ACTUALES_PLUGIN_PANTALLA_ABIERTA_Modificado, True, True)

    End Sub

    ''' <summary>
    ''' Follows the same choice as delete: explicit holiday, single holiday, or a picker when there
    ''' are several. Every path needs an active day with at least one holiday, even when a holiday
    ''' is passed in. The shared form opens in Visualizar mode, and _FormClosed has no result
    ''' handler for this action, so closing it writes nothing back.
    ''' </summary>
    Private Sub ManejarDiasNoLaborablesVisualizar(Optional ByVal holiday As Infragistics.Win.UltraWinSchedule.Holiday = Nothing, Optional ByVal bActPlugInPantallaAbierta As Boolean = True)

        If Me.uciDiasNoLaborables.ActiveDay Is Nothing Then Exit Sub
        If Me.uciDiasNoLaborables.ActiveDay.Holidays.Count = 0 Then Exit Sub

        If Not holiday Is Nothing Then
            _frmActualPantalla = New ElviLin.frmDiasNoLaborablesAgregarEditarVisualizar _
                (DorraVik.IBackgroundSkinBase.enModoPantalla.Visualizar, CType(holiday.Tag, CysaTo.EntityClasses.DiaNoLaborableMasterEntity))
            _frmActualPantalla.Tag = holiday
            _actualPantallaAccion = enActualPantallaAccion.Visualizar
        Else
            If Me.uciDiasNoLaborables.ActiveDay.Holidays.Count = 1 Then
                _frmActualPantalla = New ElviLin.frmDiasNoLaborablesAgregarEditarVisualizar _
                    (DorraVik.IBackgroundSkinBase.enModoPantalla.Visualizar, CType(Me.uciDiasNoLaborables.ActiveDay.Holidays(0).Tag, CysaTo.EntityClasses.DiaNoLaborableMasterEntity))
                _frmActualPantalla.Tag = Me.uciDiasNoLaborables.ActiveDay.Holidays(0)
                _actualPantallaAccion = enActualPantallaAccion.Visualizar
            Else
                _frmActualPantalla = New ElviLin.frmDiasNoLaborablesSelecionado _
                    (ElviLin.frmDiasNoLaborablesSelecionado.enModoSelecionado.Visualizar, Me.uciDiasNoLaborables.ActiveDay)
                _actualPantallaAccion = enActualPantallaAccion.VisualizarSelecionado
            End If
        End If

        _frmActualPantalla.Show(Me)

        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        If bActPlugInPantallaAbierta Then
            Call _CDSEnviar(AlroVio.enCDS.ACTUALES_PLUGIN_PANTALLA_ABIERTA_Modificado, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Opens the change-log viewer for the holiday's entity id in the non-working days log area.
    ''' Several holidays on the active day lead first to the picker in view mode. Afterwards only
    ''' _actualPantallaAccion being VisualizarLogsSelecionado tells it apart from a plain view.
    ''' </summary>
    Private Sub ManejarDiasNoLaborablesVisualizarLogs(Optional ByVal holiday As Infragistics.Win.UltraWinSchedule.Holiday = Nothing, Optional ByVal bActPlugInPantallaAbierta As Boolean = True)

        If Me.uciDiasNoLaborables.ActiveDay Is Nothing Then Exit Sub
        If Me.uciDiasNoLaborables.ActiveDay.Holidays.Count = 0 Then Exit Sub

        If Not holiday Is Nothing Then
            _frmActualPantalla = New ElviLin.frmLogsVisualizar _
                (GTAccesoCapaDatosSoporte.enDBChangeLogArea.DiasNoLaborables, CType(holiday.Tag, CysaTo.EntityClasses.DiaNoLaborableMasterEntity).IddiaNoLaborableMaster, True)
            _actualPantallaAccion = enActualPantallaAccion.VisualizarLogs
        Else
            If Me.uciDiasNoLaborables.ActiveDay.Holidays.Count = 1 Then
                _frmActualPantalla = New ElviLin.frmLogsVisualizar _
                    (GTAccesoCapaDatosSoporte.enDBChangeLogArea.DiasNoLaborables, CType(Me.uciDiasNoLaborables.ActiveDay.Holidays(0).Tag, CysaTo.EntityClasses.DiaNoLaborableMasterEntity).IddiaNoLaborableMaster, True)
                _actualPantallaAccion = enActualPantallaAccion.VisualizarLogs
            Else
                _frmActualPantalla = New ElviLin.frmDiasNoLaborablesSelecionado _
                    (ElviLin.frmDiasNoLaborablesSelecionado.enModoSelecionado.Visualizar, Me.uciDiasNoLaborables.ActiveDay)
                _actualPantallaAccion = enActualPantallaAccion.VisualizarLogsSelecionado
            End If
        End If

        _frmActualPantalla.Show(Me)

        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        If bActPlugInPantallaAbierta Then
            Call _CDSEnviar(AlroVio.enCDS.ACTUALES_PLUGIN_PANTALLA_ABIERTA_Modificado, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Runs when the form recorded in _frmActualPantalla closes. The handler is detached first,
    ''' because a Selecionado handler may replace _frmActualPantalla with a follow-up form and
    ''' attach this handler to it. Those handlers return True when they opened a follow-up;
    ''' borrarFrmActualPantalla is then False, so the new form is neither disposed nor reported
    ''' closed. In all other cases the closed form is disposed and the open-screen flag is broadcast
    ''' as False.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        Dim borrarFrmActualPantalla As Boolean = True

        RemoveHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        Select Case _actualPantallaAccion

            Case enActualPantallaAccion.Agregar
                FormClosedAgregarDiasNoLaborables()

            Case enActualPantallaAccion.Editar
                FormClosedEditarDiasNoLaborables()

            Case enActualPantallaAccion.EditarSelecionado
                borrarFrmActualPantalla = Not FormClosedEditarSelecionadoDiasNoLaborables()

            Case enActualPantallaAccion.Eliminar
                FormClosedEliminarDiasNoLaborables()

            Case enActualPantallaAccion.EliminarSelecionado
                borrarFrmActualPantalla = Not FormClosedEliminarSelecionadoDiasNoLaborables()

            Case enActualPantallaAccion.VisualizarSelecionado
                borrarFrmActualPantalla = Not FormClosedVisualizarSelecionadoDiasNoLaborables()

            Case enActualPantallaAccion.VisualizarLogsSelecionado
                borrarFrmActualPantalla = Not FormClosedVisualizarLogsSelecionadoDiasNoLaborables()

        End Select

        ' This is the only place where the False open-screen notice is sent, so it is sent once at
        ' the end of a picker-and-form chain.
        If borrarFrmActualPantalla Then
            _frmActualPantalla.Dispose()
            _frmActualPantalla = Nothing

            Call _CDSEnviar(AlroVio.enCDS.ACTUALES_PLUGIN_PANTALLA_ABIERTA_Modificado, False, True)
        End If

    End Sub

    ''' <summary>
    ''' On Ok, stores the new entity in the company cache, adds a calendar holiday tagged with it
    ''' and marks each of its days. A cancelled form changes nothing.
    ''' </summary>
    Private Sub FormClosedAgregarDiasNoLaborables()

        Dim frmDiasNoLaborables As ElviLin.frmDiasNoLaborablesAgregarEditarVisualizar = Nothing
        Dim dia As Infragistics.Win.UltraWinSchedule.Holiday
        Dim nroDias As Integer = -1
        Dim dndlm As CysaTo.EntityClasses.DiaNoLaborableMasterEntity = Nothing
        Dim totalDiasNoLaborables As Integer = -1
        Dim dateActual As Date

        dia = Nothing : dndlm = Nothing : totalDiasNoLaborables = -1 : dateActual = Nothing
        frmDiasNoLaborables = DirectCast(_frmActualPantalla, ElviLin.frmDiasNoLaborablesAgregarEditarVisualizar)

        If frmDiasNoLaborables.ResultadoDePantalla = ElviLin.enResultadoDePantalla.Ok Then
            dndlm = frmDiasNoLaborables.DiaNoLaborable
            AlroVio.SistemaPreferencias.EmpresaSeleccionada.AgregarDiaNoLaborable(dndlm)

            ' Worked example: when ObtenerPrimerDelDia gives 10 and 12 March for the entity's
            ' first and last dates, DateDiff returns 2, so nroDias is 3 and the holiday covers the
            ' 10th, 11th and 12th.
            nroDias = 1 + CType(DateDiff(DateInterval.Day, CalendarioInfo.ObtenerPrimerDelDia(dndlm.FechaInicioDiaNoLaborableMaster), CalendarioInfo.ObtenerPrimerDelDia(dndlm.FechaUltimoDiaNoLaborableMaster)), Integer)
            dia = uciDiasNoLaborables.Holidays.Add(CalendarioInfo.ObtenerPrimerDelDia(dndlm.FechaInicioDiaNoLaborableMaster), nroDias, dndlm.NombreDiaNoLaborableMaster)
            dia.Tag = dndlm

            For totalDiasNoLaborables = 0 To nroDias - 1
                dateActual = dia.Day.Date.AddDays(totalDiasNoLaborables)
                ' The active day takes the shared selected non-working appearance so it still
                ' looks selected. Other days get the non-working colour at alpha 200 in bold, the
                ' same mark LlevarCalendario gives.
                If uciDiasNoLaborables.ActiveDay.Date = dateActual Then
                    uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance = _diaNoLaborableSelectedAppearance
                Else
                    uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance.ForeColor = _
                        System.Drawing.Color.FromArgb(200, AlroVio.SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables)
                    uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                End If
            Next
            ' Moving the active day to the holiday's first day runs AfterActiveDayChanged, which
            ' repaints the selection and refreshes the tool states for a day that now has a
            ' holiday.
            If uciDiasNoLaborables.ActiveDay IsNot dia.Day Then
                uciDiasNoLaborables.ActiveDay = dia.Day
            End If

            ' Other plug-ins learn of the change through this broadcast. The change-log notice is
            ' sent only when the form reports that it wrote a log.
            Call _CDSEnviar(AlroVio.enCDS.DIAS_NOLABORABLES_Actualizado, Nothing, True)
            If frmDiasNoLaborables.EstaActualizadoLog Then
                Call _CDSEnviar(AlroVio.enCDS.CHANGELOG_Nuevos_PlugIn, GTAccesoCapaDatosSoporte.enDBChangeLogArea.DiasNoLaborables, True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' On Ok, updates the cached entity, passing the old range read from the Holiday. It then
    ''' un-marks days of the old range that are no longer non-working and marks every day of the new
    ''' range. Finally it moves the Holiday to the new start, length and name. The old range must be
    ''' read from the Holiday before StartDate and NumberOfDays are overwritten at the end.
    ''' </summary>
    Private Sub FormClosedEditarDiasNoLaborables()

        Dim frmDiasNoLaborables As ElviLin.frmDiasNoLaborablesAgregarEditarVisualizar = Nothing
        Dim dia As Infragistics.Win.UltraWinSchedule.Holiday
        Dim nroDias As Integer = -1
        Dim dndlm As CysaTo.EntityClasses.DiaNoLaborableMasterEntity = Nothing
        Dim totalDiasNoLaborables As Integer = -1
        Dim dateActual As Date

        dia = Nothing : dndlm = Nothing : totalDiasNoLaborables = -1 : dateActual = Nothing
        frmDiasNoLaborables = DirectCast(_frmActualPantalla, ElviLin.frmDiasNoLaborablesAgregarEditarVisualizar)

        If frmDiasNoLaborables.ResultadoDePantalla = ElviLin.enResultadoDePantalla.Ok Then
            dndlm = frmDiasNoLaborables.DiaNoLaborable

            dia = DirectCast(frmDiasNoLaborables.Tag, Infragistics.Win.UltraWinSchedule.Holiday)
            ' The old first and last dates come from the Holiday's StartDate and NumberOfDays, so
            ' the cache can locate the entry as it was before editing.
            AlroVio.SistemaPreferencias.EmpresaSeleccionada.EditarDiaNoLaborable(dndlm, dia.StartDate, dia.StartDate.AddDays(dia.NumberOfDays - 1))

            nroDias = 1 + CType(DateDiff(DateInterval.Day, CalendarioInfo.ObtenerPrimerDelDia(dia.StartDate), CalendarioInfo.ObtenerPrimerDelDia(dia.StartDate.AddDays(dia.NumberOfDays))), Integer)

            For totalDiasNoLaborables = 0 To nroDias - 1

                dateActual = dia.Day.Date.AddDays(totalDiasNoLaborables)
                ' A day can stay non-working through another entry or a fixed date, so only days
                ' the company no longer reports as non-working lose their header mark.
                If Not AlroVio.SistemaPreferencias.EmpresaSeleccionada.EsDiaNoLaborable(dateActual) Then
                    uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance = Nothing
                End If

            Next

            ' nroDias is recomputed for the new range; the same value also becomes the Holiday's
            ' NumberOfDays below.
            nroDias = 1 + CType(DateDiff(DateInterval.Day, CalendarioInfo.ObtenerPrimerDelDia(dndlm.FechaInicioDiaNoLaborableMaster), CalendarioInfo.ObtenerPrimerDelDia(dndlm.FechaUltimoDiaNoLaborableMaster)), Integer)
            For totalDiasNoLaborables = 0 To nroDias - 1

                dateActual = dndlm.FechaInicioDiaNoLaborableMaster.AddDays(totalDiasNoLaborables)
                If uciDiasNoLaborables.ActiveDay.Date = dateActual Then
                    uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance = _diaNoLaborableSelectedAppearance
                Else
                    uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance.ForeColor = _
                        System.Drawing.Color.FromArgb(200, AlroVio.SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables)
                    uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                End If

            Next

            ' The Holiday is changed in place, so its Tag and any reference held elsewhere stay
            ' valid.
            dia.StartDate = dndlm.FechaInicioDiaNoLaborableMaster
            dia.NumberOfDays = nroDias
            dia.Name = dndlm.NombreDiaNoLaborableMaster

            If uciDiasNoLaborables.ActiveDay IsNot dia.Day Then
                uciDiasNoLaborables.ActiveDay = dia.Day
            End If

            Call _CDSEnviar(AlroVio.enCDS.DIAS_NOLABORABLES_Actualizado, Nothing, True)
            If frmDiasNoLaborables.EstaActualizadoLog Then
                Call _CDSEnviar(AlroVio.enCDS.CHANGELOG_Nuevos_PlugIn, GTAccesoCapaDatosSoporte.enDBChangeLogArea.DiasNoLaborables, True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Picker closed for edit. On Ok, the picker is disposed, the chosen holiday opens straight in
    ''' the edit form without re-sending the open flag, and True tells _FormClosed that the
    ''' follow-up now owns _frmActualPantalla. On cancel it returns False, so _FormClosed disposes
    ''' the picker and clears the flag.
    ''' </summary>
    Private Function FormClosedEditarSelecionadoDiasNoLaborables() As Boolean

        Dim bBorrarFrmActualPantalla As Boolean = False
        Dim frmDiasNoLaborables As ElviLin.frmDiasNoLaborablesSelecionado = Nothing
        Dim dia As Infragistics.Win.UltraWinSchedule.Holiday = Nothing

        frmDiasNoLaborables = DirectCast(_frmActualPantalla, ElviLin.frmDiasNoLaborablesSelecionado)

        If frmDiasNoLaborables.ResultadoDePantalla = ElviLin.enResultadoDePantalla.Ok Then
            dia = frmDiasNoLaborables.Holiday

            ' The picker is disposed here, before the call that stores the follow-up form in
            ' _frmActualPantalla, because _FormClosed will not dispose anything when True is
            ' returned.
            _frmActualPantalla.Dispose()
            _frmActualPantalla = Nothing

            '******************************
            ManejarDiasNoLaborablesEditar(dia, False)
            bBorrarFrmActualPantalla = True

        Else
            bBorrarFrmActualPantalla = False
        End If

        Return bBorrarFrmActualPantalla

    End Function

    ''' <summary>
    ''' Acts only when the message box answer is Si. It deletes the entity in the database, removes
    ''' it from the company cache, repaints every day of the holiday, removes the Holiday and
    ''' broadcasts the update. It then handles change logs according to the company's parameters.
    ''' </summary>
    Private Sub FormClosedEliminarDiasNoLaborables()

        Dim dia As Infragistics.Win.UltraWinSchedule.Holiday = Nothing
        Dim dndlm As CysaTo.EntityClasses.DiaNoLaborableMasterEntity = Nothing

        Dim nroDias As Integer = -1
        Dim i As Integer = -1
        Dim dateActual As Date = Nothing
        Dim lIddiaNoLaborableMaster As Integer = -1

        Dim excError As System.Exception = Nothing
        Dim strExceptionMsj As String = String.Empty

        Dim uEmpresaSeleccionada As AlroVio.EmpresaSeleccionada = Nothing

        uEmpresaSeleccionada = AlroVio.SistemaPreferencias.EmpresaSeleccionada

        ' The message box is read through IPantallaStandard; a confirmation reports Si rather than
        ' the Ok used by the other forms.
        If DirectCast(_frmActualPantalla, ElviLin.IPantallaStandard).ResultadoDePantalla = ElviLin.enResultadoDePantalla.Si Then
            dia = DirectCast(_frmActualPantalla.Tag, Infragistics.Win.UltraWinSchedule.Holiday)
            dndlm = DirectCast(dia.Tag, CysaTo.EntityClasses.DiaNoLaborableMasterEntity)
            ' The id is kept before deletion because the log steps below still need it.
            lIddiaNoLaborableMaster = dndlm.IddiaNoLaborableMaster

            Try
                ' The second argument is True when the company does not keep logs for deleted
                ' items.
                GTAccesoCapaDatosSoporte.SoporteDiaNoLaborable.EliminarDiaNoLaborable(dndlm, Not uEmpresaSeleccionada.ParametroLogsMantenerLogParaItemEliminados)
                uEmpresaSeleccionada.EliminarDiaNoLaborable(dndlm)

                ' Days are repainted after the cache update, so EsDiaNoLaborable already reflects
                ' the removal. A day also covered by another entry or a fixed date keeps its
                ' non-working style.
                nroDias = 1 + CType(DateDiff(DateInterval.Day, CalendarioInfo.ObtenerPrimerDelDia(dia.StartDate), CalendarioInfo.ObtenerPrimerDelDia(dia.StartDate.AddDays(dia.NumberOfDays))), Integer)
                For i = 0 To nroDias - 1
                    dateActual = dia.Day.Date.AddDays(i)
                    ' The active day keeps a selected look and switches between the working and
                    ' non-working variant. Every other day is reset and, if still non-working,
                    ' gets the coloured bold header again.
                    If Me.uciDiasNoLaborables.ActiveDay Is Me.uciDiasNoLaborables.GetDay(dateActual, True) Then
                        If uEmpresaSeleccionada.EsDiaNoLaborable(dateActual) Then
                            uclDiasNoLaborables.GetDayLook(dateActual, True).Appearance = _diaNoLaborableSelectedAppearance
                            uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance = _diaNoLaborableSelectedAppearance
                        Else
                            uclDiasNoLaborables.GetDayLook(dateActual, True).Appearance = _diaLaborableSelectedAppearance
                            uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance = _diaLaborableSelectedAppearance
                        End If
                    Else
                        uclDiasNoLaborables.GetDayLook(dateActual, True).Appearance = Nothing
                        uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance = Nothing

                        If uEmpresaSeleccionada.EsDiaNoLaborable(dateActual) Then
                            uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance.ForeColor = _
                                System.Drawing.Color.FromArgb(200, AlroVio.SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables)
                            uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        End If
                    End If
                Next
                ' The Holiday is removed only after the repaint loop, which still reads its
                ' StartDate, NumberOfDays and Day.
                uciDiasNoLaborables.Holidays.Remove(dia)

                Call _CDSEnviar(AlroVio.enCDS.DIAS_NOLABORABLES_Actualizado, Nothing, True)

                ' Log handling applies only when the company logs non-working days. It either adds
                ' a deletion entry naming the removed holiday or drops the item's existing logs;
                ' both paths broadcast a change-log notice.
                If uEmpresaSeleccionada.ParametroLogsDeDiasNoLaborables Then
                    If uEmpresaSeleccionada.ParametroLogsMantenerLogParaItemEliminados Then
                        ' The description is the marker pattern with the number put in place of n,
                        ' followed by the trimmed name in square brackets and a full stop.
                        GTAccesoCapaDatosSoporte.SoporteChangeLog.AgregarChangeLog(uEmpresaSeleccionada.Empresa.Idempresa, _
                            AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, _
                            lIddiaNoLaborableMaster, _
                            GTAccesoCapaDatosSoporte.enDBChangeLogArea.DiasNoLaborables, _
                            GTAccesoCapaDatosSoporte.enDBChangeLogAccionTipo.Borrado, _
                            "##**n**##".Replace("n", CStr(30000)) & " [" & dndlm.NombreDiaNoLaborableMaster.Trim & "].", Nothing)
                        Call _CDSEnviar(AlroVio.enCDS.CHANGELOG_Nuevos_PlugIn, GTAccesoCapaDatosSoporte.enDBChangeLogArea.DiasNoLaborables, True)
                    Else
                        GTAccesoCapaDatosSoporte.SoporteChangeLog.EliminarChangeLogsParaItem(GTAccesoCapaDatosSoporte.enDBChangeLogArea.DiasNoLaborables, lIddiaNoLaborableMaster, Nothing)
                        Call _CDSEnviar(AlroVio.enCDS.CHANGELOG_Nuevos_PlugIn, GTAccesoCapaDatosSoporte.enDBChangeLogArea.DiasNoLaborables, True)
                    End If
                End If

            Catch excError
                ' Any exception from the database delete, cache update, repaint or logging ends
                ' the sequence at that step. It is reported in a modal error box with the
                ' innermost exception message appended after two line breaks.
                strExceptionMsj = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(excError)

                ElviLin.AyudaPantalla.MostrarMensajeModal(Me, MitaVo.SoporteDeIdiomas.TomarTexto(30202), _
                    MitaVo.SoporteDeIdiomas.TomarTextoConArgs(31602, strExceptionMsj), _
                    ElviLin.frmMsgBox.enMsgBoxTipo.Error, ElviLin.frmMsgBox.enMsgBoxBotones.Ok, "", "", "")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same flow as FormClosedEditarSelecionadoDiasNoLaborables, continuing with the delete
    ''' confirmation for the chosen holiday; that confirmation is then handled by
    ''' FormClosedEliminarDiasNoLaborables.
    ''' </summary>
    Private Function FormClosedEliminarSelecionadoDiasNoLaborables() As Boolean

        Dim bBorrarFrmActualPantalla As Boolean = False
        Dim frmDiasNoLaborables As ElviLin.frmDiasNoLaborablesSelecionado = Nothing
        Dim dia As Infragistics.Win.UltraWinSchedule.Holiday = Nothing

        frmDiasNoLaborables = DirectCast(_frmActualPantalla, ElviLin.frmDiasNoLaborablesSelecionado)

        If frmDiasNoLaborables.ResultadoDePantalla = ElviLin.enResultadoDePantalla.Ok Then
            dia = frmDiasNoLaborables.Holiday

            _frmActualPantalla.Dispose()
            _frmActualPantalla = Nothing

            '******************************
            ManejarDiasNoLaborablesEliminar(dia, False)
            bBorrarFrmActualPantalla = True

        Else
            bBorrarFrmActualPantalla = False
        End If

        Return bBorrarFrmActualPantalla

    End Function

    ''' <summary>
    ''' Same flow as the edit picker, continuing with the read-only form for the chosen holiday.
    ''' </summary>
    Private Function FormClosedVisualizarSelecionadoDiasNoLaborables() As Boolean

        Dim bBorrarFrmActualPantalla As Boolean = False
        Dim frmDiasNoLaborables As ElviLin.frmDiasNoLaborablesSelecionado = Nothing
        Dim dia As Infragistics.Win.UltraWinSchedule.Holiday = Nothing

        frmDiasNoLaborables = DirectCast(_frmActualPantalla, ElviLin.frmDiasNoLaborablesSelecionado)

        If frmDiasNoLaborables.ResultadoDePantalla = ElviLin.enResultadoDePantalla.Ok Then
            dia = frmDiasNoLaborables.Holiday

            _frmActualPantalla.Dispose()
            _frmActualPantalla = Nothing

            '******************************
            ManejarDiasNoLaborablesVisualizar(dia, False)
            bBorrarFrmActualPantalla = True

        Else
            bBorrarFrmActualPantalla = False
        End If

        Return bBorrarFrmActualPantalla

    End Function

    ''' <summary>
    ''' Same flow as the edit picker, continuing with the change-log viewer for the chosen holiday's
    ''' entity.
    ''' </summary>
    Private Function FormClosedVisualizarLogsSelecionadoDiasNoLaborables() As Boolean

        Dim bBorrarFrmActualPantalla As Boolean = False
        Dim frmDiasNoLaborables As ElviLin.frmDiasNoLaborablesSelecionado = Nothing
        Dim dia As Infragistics.Win.UltraWinSchedule.Holiday = Nothing

        frmDiasNoLaborables = DirectCast(_frmActualPantalla, ElviLin.frmDiasNoLaborablesSelecionado)

        If frmDiasNoLaborables.ResultadoDePantalla = ElviLin.enResultadoDePantalla.Ok Then
            dia = frmDiasNoLaborables.Holiday

            _frmActualPantalla.Dispose()
            _frmActualPantalla = Nothing

            '******************************
            ManejarDiasNoLaborablesVisualizarLogs(dia, False)
            bBorrarFrmActualPantalla = True

        Else
            bBorrarFrmActualPantalla = False
        End If

        Return bBorrarFrmActualPantalla

    End Function
    '******************************************************************************************************************************
    'IPlugIn --> finish
    '******************************************************************************************************************************


    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Resize can fire during InitializeComponent and when Dock is set, before the painter and
        ' calendar are ready, so layout waits until the constructor has finished.
        If EsInicializar Then
            HandleControlPositions()
        End If

    End Sub

    ''' <summary>
    ''' Scrolls back four weeks, clamped to MinDate. Example: with 3 February as first visible day
    ''' the target is 6 January; if MinDate were 15 January, 15 January would be used. AfterScroll
    ''' then moves the active day into the newly shown month.
    ''' </summary>
    Private Sub _btnGridDiaPrevioOnButtonClicked(ByVal sender As MimeNix.GTBoton)

        Dim dateFirstVisibleDay As Date = Nothing

        dateFirstVisibleDay = Nothing

        dateFirstVisibleDay = Me.umvsDiasNoLaborables.FirstVisibleDay.Date.AddDays(-28)

        If dateFirstVisibleDay < uciDiasNoLaborables.MinDate Then dateFirstVisibleDay = uciDiasNoLaborables.MinDate
        Me.umvsDiasNoLaborables.ScrollDayIntoView(dateFirstVisibleDay, True)

    End Sub

    ''' <summary>
    ''' Scrolls forward four weeks but keeps the target at least 28 days before MaxDate. Example:
    ''' with 6 January 2020 as first visible day the target is 3 February. If MaxDate were 20
    ''' February, 3 February plus 28 days is 2 March, past MaxDate, so 23 January is used.
    ''' </summary>
    Private Sub _btnGridDiaSiguienteOnButtonClicked(ByVal sender As MimeNix.GTBoton)

        Dim dateFirstVisibleDay As Date = Nothing

        dateFirstVisibleDay = Nothing

        dateFirstVisibleDay = Me.umvsDiasNoLaborables.FirstVisibleDay.Date.AddDays(28)

        If dateFirstVisibleDay.AddDays(28) > uciDiasNoLaborables.MaxDate Then
            dateFirstVisibleDay = uciDiasNoLaborables.MaxDate.AddDays(-28)
        End If
        Me.umvsDiasNoLaborables.ScrollDayIntoView(dateFirstVisibleDay, True)
    End Sub

    ''' <summary>
    ''' Makes today's day active; AfterActiveDayChanged then repaints the selection and updates the
    ''' navigation buttons.
    ''' </summary>
    Private Sub _btnGridDiaHoyOnButtonClicked(ByVal sender As MimeNix.GTBoton)

        If Me.uciDiasNoLaborables.ActiveDay.Date <> Date.Now Then
            Me.uciDiasNoLaborables.ActiveDay = Me.uciDiasNoLaborables.GetDay(Date.Now, True)
        End If

    End Sub

    ''' <summary>
    ''' Turns a click on a holiday bar into activating its first day. The holiday selection is
    ''' cleared inside the _bActualizaCalendario guard, so the event raised by Clear returns early.
    ''' The guard is lowered before ActiveDay is set so that AfterActiveDayChanged runs and
    ''' repaints.
    ''' </summary>
    Private Sub _uciCommonAfterSelectedHolidaysChange(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim h As Infragistics.Win.UltraWinSchedule.Holiday = Nothing

        'Tenemos que controlar el disparo del evento cuando solo actualizamos la navegacion del calendario.
        If Me._bActualizaCalendario Then Return

        'Aqui vamos a manejar el intention setting del calendario.
        Me._bActualizaCalendario = True

        ' Only the first selected holiday counts; its StartDate picks the day to activate.
        If Me.uciDiasNoLaborables.SelectedHolidays.Count > 0 Then
            h = Me.uciDiasNoLaborables.SelectedHolidays(0)
        End If

        Me.uciDiasNoLaborables.SelectedHolidays.Clear()

        Me._bActualizaCalendario = False

        If Me.uciDiasNoLaborables.ActiveDay IsNot Me.uciDiasNoLaborables.GetDay(h.StartDate, True) Then
            Me.uciDiasNoLaborables.ActiveDay = Me.uciDiasNoLaborables.GetDay(h.StartDate, True)
        End If

    End Sub

    ''' <summary>
    ''' Enforces a one-day selection on the new active day. The guard is raised first for two
    ''' reasons: the range Clear and Add must pass _uciNavegacionBeforeSelectedDateRangeChange,
    ''' which repaints the old and new days, and setting ActiveDay again inside must not re-enter
    ''' this handler. Afterwards it clears the holiday selection, refreshes tools and navigation
    ''' buttons, and lowers the guard.
    ''' </summary>
    Private Sub _uciCommonAfterActiveDayChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinSchedule.AfterActiveDayChangedEventArgs)

        'Tenemos que controlar el disparo del evento cuando solo actualizamos la navegacion del calendario.
        If Me._bActualizaCalendario Then Return

        'Aqui vamos a manejar el intention setting del calendario.
        Me._bActualizaCalendario = True

        Me.uciDiasNoLaborables.SelectedDateRanges.Clear()
        Me.uciDiasNoLaborables.SelectedDateRanges.Add(e.Day.Date, 0)
        ' ActiveDay is set to the first day of the new range, so the active day and the painted
        ' selection are always the same day.
        Me.uciDiasNoLaborables.ActiveDay = Me.uciDiasNoLaborables.SelectedDateRanges(0).Days(0)

        Me.uciDiasNoLaborables.SelectedHolidays.Clear()

        ' Tools are refreshed here because edit, delete and view depend on whether the new active
        ' day has holidays.
        ActualizarHabilitacionYTooltipsParaHerramientas()
        umvsDiasNoLaborables.Invalidate()

        LlevarBotonesEnabled()

        Me._bActualizaCalendario = False

    End Sub

    ''' <summary>
    ''' Filters and paints selection changes. Until the constructor ends, every change passes
    ''' untouched. After that, changes the user starts (guard down) are cancelled, so mouse drags
    ''' cannot select ranges. Changes made by this code (guard up) go through and repaint: days of
    ''' the old first range return to default with their non-working mark, and days of the new first
    ''' range take the selected appearance for their kind.
    ''' </summary>
    Private Sub _uciNavegacionBeforeSelectedDateRangeChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinSchedule.BeforeSelectedDateRangeChangeEventArgs)

        Dim day As Infragistics.Win.UltraWinSchedule.Day = Nothing

        'Tenemos que controlar el disparo del evento cuando el componente se encuentre en el proceso de carga.
        If Not EsInicializar Then
            Return

            'Tenemos que controlar el disparo del evento cuando solo actualizamos la navegacion del calendario.
        ElseIf Not Me._bActualizaCalendario Then

            e.Cancel = True

            'Aqui vamos a manejar el intention setting del calendario.
        Else
            'Remover lo ultimo 
            If Me.uciDiasNoLaborables.SelectedDateRanges.Count > 0 Then
                ' Resetting to Nothing and then restyling the header keeps the non-working mark on
                ' days that leave the selection.
                For Each day In Me.uciDiasNoLaborables.SelectedDateRanges(0).Days
                    Me.uclDiasNoLaborables.GetDayLook(day.Date, True).Appearance = Nothing
                    Me.uclDiasNoLaborables.GetDayLook(day.Date, True).HeaderAppearance = Nothing

                    If AlroVio.SistemaPreferencias.EmpresaSeleccionada.EsDiaNoLaborable(day.Date) Then
                        Me.uclDiasNoLaborables.GetDayLook(day.Date, True).HeaderAppearance.ForeColor = _
                            System.Drawing.Color.FromArgb(200, AlroVio.SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables)
                        Me.uclDiasNoLaborables.GetDayLook(day.Date, True).HeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    End If
                Next
            End If

            ' Only the first range is painted; AfterActiveDayChanged always leaves a single range
            ' anyway.
            If e.NewSelectedDateRanges.Count > 0 Then
                For Each day In e.NewSelectedDateRanges(0).Days
                    If AlroVio.SistemaPreferencias.EmpresaSeleccionada.EsDiaNoLaborable(day.Date) Then
                        Me.uclDiasNoLaborables.GetDayLook(day.Date, True).Appearance = Me._diaNoLaborableSelectedAppearance
                        Me.uclDiasNoLaborables.GetDayLook(day.Date, True).HeaderAppearance = Me._diaNoLaborableSelectedAppearance
                    Else
                        Me.uclDiasNoLaborables.GetDayLook(day.Date, True).Appearance = Me._diaLaborableSelectedAppearance
                        Me.uclDiasNoLaborables.GetDayLook(day.Date, True).HeaderAppearance = Me._diaLaborableSelectedAppearance
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' The focus border uses the scheme's focused colour at the same alpha as the normal border;
    ''' LostFocus restores the basic colour set in LlevarColores.
    ''' </summary>
    Private Sub _umvsDiasNoLaborablesGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.umvsDiasNoLaborables.Appearance.BorderColor = _
            Color.FromArgb(175, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado2)

    End Sub

    Private Sub _umvsDiasNoLaborablesLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.umvsDiasNoLaborables.Appearance.BorderColor = _
            Color.FromArgb(175, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)

    End Sub

    ''' <summary>
    ''' Acts on the element the mouse last entered. A holiday bar opens edit, or view when editing
    ''' is not allowed; a day cell opens add. The Permite* flags from the last tool refresh decide,
    ''' so nothing opens while a plug-in form is open.
    ''' </summary>
    Private Sub _umvsDiasNoLaborablesDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not Me.umvsDiasNoLaborables.UIElement.LastElementEntered Is Nothing Then
            If Not Me.umvsDiasNoLaborables.UIElement.LastElementEntered.SelectableItem Is Nothing Then
                If TypeOf Me.umvsDiasNoLaborables.UIElement.LastElementEntered.SelectableItem Is Infragistics.Win.UltraWinSchedule.Holiday Then
                    If Me.PermiteEditar Then
                        ManejarDiasNoLaborablesEditar(CType(Me.umvsDiasNoLaborables.UIElement.LastElementEntered.SelectableItem, Infragistics.Win.UltraWinSchedule.Holiday), True)
                    ElseIf Me.PermiteVisualizar Then
                        ManejarDiasNoLaborablesVisualizar(CType(Me.umvsDiasNoLaborables.UIElement.LastElementEntered.SelectableItem, Infragistics.Win.UltraWinSchedule.Holiday), True)
                    End If

                ElseIf TypeOf Me.umvsDiasNoLaborables.UIElement.LastElementEntered.SelectableItem Is Infragistics.Win.UltraWinSchedule.Day Then
                    If Me.PermiteAgregar Then ManejarDiasNoLaborablesAgregar()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Acts on the key action stored by PreviewKeyDown, and only when no plug-in form is open and
    ''' setup has finished. Enter picks edit, then view, then add, according to what is allowed.
    ''' Delete deletes. The listed modified Enter, Delete and Insert combinations are swallowed
    ''' without effect. Everything else goes to ManejarKeyAccion for navigation.
    ''' </summary>
    Private Sub _umvsDiasNoLaborablesKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If Not Me.PlugInPantallaAbierta And _
            Me.EsInicializar Then

            If Not _actualKeyAction = AlroVio.enKeyAccion.NONE Then

                Select Case _actualKeyAction

                    Case AlroVio.enKeyAccion.Enter
                        If Me.PermiteEditar Then
                            ManejarDiasNoLaborablesEditar(, True)
                        ElseIf Me.PermiteVisualizar Then
                            ManejarDiasNoLaborablesVisualizar(, True)
                        ElseIf Me.PermiteAgregar Then
                            ManejarDiasNoLaborablesAgregar()
                        End If

                    Case AlroVio.enKeyAccion.Delete_Supr
                        If Me.PermiteEliminar Then ManejarDiasNoLaborablesEliminar(, True)

                    Case AlroVio.enKeyAccion.Alt_Enter, _
                        AlroVio.enKeyAccion.Ctrl_Enter, _
                        AlroVio.enKeyAccion.Shift_Enter, _
                        AlroVio.enKeyAccion.Alt_Delete_Supr, _
                        AlroVio.enKeyAccion.Ctrl_Delete_Supr, _
                        AlroVio.enKeyAccion.Shift_Delete_Supr, _
                        AlroVio.enKeyAccion.Insert_Ins, _
                        AlroVio.enKeyAccion.Alt_Insert_Ins, _
                        AlroVio.enKeyAccion.Ctrl_Insert_Ins, _
                        AlroVio.enKeyAccion.Shift_Insert_Ins
                        'Las siguientes teclas no hacen nada aplicables a este control.

                    Case Else
                        Call ManejarKeyAccion()

                End Select

                ' Every stored action is reset to NONE and marked handled, including the swallowed
                ' combinations, so a later key cannot reuse it.
                _actualKeyAction = AlroVio.enKeyAccion.NONE

                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hover feedback. A holiday bar gets the hover border colour; an unselected day cell gets the
    ''' shared hover appearance for working or non-working days. Selected days are skipped so their
    ''' selection look is not overwritten.
    ''' </summary>
    Private Sub _umvsDiasNoLaborablesMouseEnterElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs)

        Dim h As Infragistics.Win.UltraWinSchedule.Holiday = Nothing
        Dim d As Infragistics.Win.UltraWinSchedule.Day = Nothing

        If Not e.Element.SelectableItem Is Nothing Then

            If TypeOf e.Element.SelectableItem Is Infragistics.Win.UltraWinSchedule.Holiday Then
                h = DirectCast(e.Element.SelectableItem, Infragistics.Win.UltraWinSchedule.Holiday)
                h.Appearance.BorderColor = _
                    Color.FromArgb(200, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2)

            ElseIf TypeOf Me.umvsDiasNoLaborables.UIElement.LastElementEntered.SelectableItem Is Infragistics.Win.UltraWinSchedule.Day Then
                d = DirectCast(Me.umvsDiasNoLaborables.UIElement.LastElementEntered.SelectableItem, Infragistics.Win.UltraWinSchedule.Day)

                If Not d.Selected Then
                    If AlroVio.SistemaPreferencias.EmpresaSeleccionada.EsDiaNoLaborable(d.Date) Then
                        uclDiasNoLaborables.GetDayLook(d.Date, True).Appearance = Me._diaNoLaborableHooverAppearance
                        uclDiasNoLaborables.GetDayLook(d.Date, True).HeaderAppearance = Me._diaNoLaborableHooverAppearance
                    Else
                        uclDiasNoLaborables.GetDayLook(d.Date, True).Appearance = Me._diaLaborableHooverAppearance
                        uclDiasNoLaborables.GetDayLook(d.Date, True).HeaderAppearance = Me._diaLaborableHooverAppearance
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Undoes the hover. Holiday bars get the basic border colour back; unselected days return to
    ''' the default appearance and, if non-working, get the coloured bold header used everywhere
    ''' else.
    ''' </summary>
    Private Sub _umvsDiasNoLaborablesMouseLeaveElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs)

        Dim h As Infragistics.Win.UltraWinSchedule.Holiday = Nothing
        Dim d As Infragistics.Win.UltraWinSchedule.Day = Nothing

        If TypeOf e.Element.SelectableItem Is Infragistics.Win.UltraWinSchedule.Holiday Then
            h = DirectCast(e.Element.SelectableItem, Infragistics.Win.UltraWinSchedule.Holiday)
            h.Appearance.BorderColor = _
                Color.FromArgb(200, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico)

        ElseIf TypeOf Me.umvsDiasNoLaborables.UIElement.LastElementEntered.SelectableItem Is Infragistics.Win.UltraWinSchedule.Day Then
            d = DirectCast(Me.umvsDiasNoLaborables.UIElement.LastElementEntered.SelectableItem, Infragistics.Win.UltraWinSchedule.Day)

            If Not d.Selected Then
                Me.uclDiasNoLaborables.GetDayLook(d.Date, True).Appearance = Nothing
                Me.uclDiasNoLaborables.GetDayLook(d.Date, True).HeaderAppearance = Nothing

                If AlroVio.SistemaPreferencias.EmpresaSeleccionada.EsDiaNoLaborable(d.Date) Then
                    Me.uclDiasNoLaborables.GetDayLook(d.Date, True).HeaderAppearance.ForeColor = _
                        System.Drawing.Color.FromArgb(200, AlroVio.SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables)
                    Me.uclDiasNoLaborables.GetDayLook(d.Date, True).HeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unless _bIgnoreScrollAutomation is set, keeps the active day's day number in the month the
    ''' view now shows, clamped to that month's length. Title and navigation buttons are refreshed
    ''' after every scroll.
    ''' </summary>
    Private Sub _umvsDiasNoLaborablesAfterScroll(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinSchedule.AfterScrollEventArgs)

        Dim dDate As Date = Nothing
        dDate = Nothing

        If Not Me.EsInicializar Then Return

        If Not Me._bIgnoreScrollAutomation Then
            dDate = Me.umvsDiasNoLaborables.FirstVisibleDay.Date

            ' When the first visible day is past the active day number, that month's copy of the
            ' day is off screen, so the following month is used. Examples: first visible 3
            ' February 2020 with active day 30 gives 29 February 2020; first visible 27 January
            ' 2020 with active day 15 gives 15 February 2020.
            If Me.uciDiasNoLaborables.ActiveDay.DayNumber >= dDate.Day Then
                If Date.DaysInMonth(dDate.Year, dDate.Month) < Me.uciDiasNoLaborables.ActiveDay.DayNumber Then
                    Me.uciDiasNoLaborables.ActiveDay = Me.uciDiasNoLaborables.GetDay(New Date(dDate.Year, dDate.Month, Date.DaysInMonth(dDate.Year, dDate.Month)), True)
                Else
                    Me.uciDiasNoLaborables.ActiveDay = Me.uciDiasNoLaborables.GetDay(New Date(dDate.Year, dDate.Month, Me.uciDiasNoLaborables.ActiveDay.DayNumber), True)
                End If

            Else
                If Date.DaysInMonth(dDate.Year, dDate.Month) < Me.uciDiasNoLaborables.ActiveDay.DayNumber Then
                    Me.uciDiasNoLaborables.ActiveDay = Me.uciDiasNoLaborables.GetDay(New Date(dDate.Year, dDate.Month, Date.DaysInMonth(dDate.Year, dDate.Month)).AddMonths(1), True)
                Else
                    Me.uciDiasNoLaborables.ActiveDay = Me.uciDiasNoLaborables.GetDay(New Date(dDate.Year, dDate.Month, Me.uciDiasNoLaborables.ActiveDay.DayNumber).AddMonths(1), True)
                End If

            End If
        End If

        LlevarTituloDeMes()
        LlevarBotonesEnabled()

    End Sub

    ''' <summary>
    ''' Cancels scrolls while ManejarKeyAccion has _bManualScroll set, so moving ActiveDay to a day
    ''' out of view cannot scroll by itself before ManejarKeyAccion scrolls to its own chosen
    ''' position.
    ''' </summary>
    Private Sub _umvsDiasNoLaborablesBeforeScroll(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinSchedule.BeforeScrollEventArgs)

        If Me.EsInicializar Then
            If Me._bManualScroll Then e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Decodes the key into a key action and stores it for KeyDown. Marking it as an input key
    ''' keeps arrows and similar keys from being taken for focus navigation, so KeyDown receives
    ''' them.
    ''' </summary>
    Private Sub _umvsDiasNoLaborablesPreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)

        Dim keyAction As AlroVio.enKeyAccion = AlroVio.enKeyAccion.NONE

        keyAction = AlroVio.enKeyAccion.NONE
        If Me.EsInicializar Then
            keyAction = DorraVik.AyudaEventos.ObtenerKeyAccionParaPreviewKeyDown(e)

            If Not keyAction = AlroVio.enKeyAccion.NONE Then
                _actualKeyAction = keyAction
                e.IsInputKey = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the calendar from the selected company: date limits, header marks for non-working
    ''' dates, weekend column styling, and one holiday per non-working entry, each tagged with its
    ''' entity. The guard stays up during the rebuild so selection events neither cancel nor
    ''' repaint. The active day and first visible day are remembered beforehand and restored
    ''' afterwards, with today as the fallback.
    ''' </summary>
    Private Sub LlevarCalendario()

        Dim dnlm As CysaTo.EntityClasses.DiaNoLaborableMasterEntity = Nothing

        Dim uDiaActivo As Infragistics.Win.UltraWinSchedule.Day = Nothing
        Dim dateActual As Date = Nothing
        dateActual = Nothing
        Dim uRefreshDiaActivo As Infragistics.Win.UltraWinSchedule.Day = Nothing
        Dim uEmpresaSeleccionada As AlroVio.EmpresaSeleccionada = Nothing
        Dim uHoliday As Infragistics.Win.UltraWinSchedule.Holiday = Nothing
        Dim nroDias As Integer = -1


        Dim uPresentacionVisualColor As AlroVio.UsuarioConectado = Nothing

        Me._bActualizaCalendario = True

        uEmpresaSeleccionada = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        uPresentacionVisualColor = AlroVio.SistemaPreferencias.UsuarioConectado

        If Not Me.uciDiasNoLaborables.ActiveDay Is Nothing Then uDiaActivo = Me.uciDiasNoLaborables.ActiveDay
        If Not Me.umvsDiasNoLaborables.FirstVisibleDay Is Nothing Then uRefreshDiaActivo = Me.umvsDiasNoLaborables.FirstVisibleDay

        ' Selection and holidays are cleared before MinDate and MaxDate change, so no remaining
        ' item lies outside the new range.
        Me.uciDiasNoLaborables.SelectedDateRanges.Clear()
        Me.uciDiasNoLaborables.Holidays.Clear()

        uciDiasNoLaborables.MinDate = uEmpresaSeleccionada.FechaSaldoInicial
        uciDiasNoLaborables.MaxDate = uEmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia

        ' Every date from MinDate to MaxDate gets its header reset, so this loop's cost grows with
        ' the length of the company's date range.
        dateActual = Me.uciDiasNoLaborables.MinDate
        While dateActual <= Me.uciDiasNoLaborables.MaxDate
            uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance = Nothing
            dateActual = dateActual.AddDays(1)
        End While

        ' *** Sunday
        uclDiasNoLaborables.DaysOfWeekLook(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Sunday).Appearance.ForeColor = _
            System.Drawing.Color.FromArgb(200, uPresentacionVisualColor.ColorParaLosDiasNoLaborables)
        uclDiasNoLaborables.DaysOfWeekLook(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Sunday).Appearance.FontData.Bold = _
            Infragistics.Win.DefaultableBoolean.True

            ' *** Saturday
        If uEmpresaSeleccionada.ParametroSabadoEsDiaNoLaboral Then
            ' Saturday's column is styled as non-working only when the company says so; otherwise
            ' its colour and bold setting are reset. Sunday's column is styled as non-working in
            ' every case.
            uclDiasNoLaborables.DaysOfWeekLook(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Saturday).Appearance.ForeColor = _
                System.Drawing.Color.FromArgb(200, uPresentacionVisualColor.ColorParaLosDiasNoLaborables)
            uclDiasNoLaborables.DaysOfWeekLook(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Saturday).Appearance.FontData.Bold = _
                Infragistics.Win.DefaultableBoolean.True

        Else
            uclDiasNoLaborables.DaysOfWeekLook(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Saturday).Appearance.ForeColor = Nothing
            uclDiasNoLaborables.DaysOfWeekLook(Infragistics.Win.UltraWinSchedule.DayOfWeekEnum.Saturday).Appearance.FontData.Bold = _
                Infragistics.Win.DefaultableBoolean.False
        End If

        ' DiaNoLaborableDia yields the single dates that get a header mark; DiaNoLaborableMaster
        ' below yields the entries drawn as holiday bars.
        For Each dateActual In uEmpresaSeleccionada.DiaNoLaborableDia
            uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance.ForeColor = _
                System.Drawing.Color.FromArgb(200, uPresentacionVisualColor.ColorParaLosDiasNoLaborables)
            uclDiasNoLaborables.GetDayLook(dateActual, True).HeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        Next

        For Each dnlm In uEmpresaSeleccionada.DiaNoLaborableMaster

            ' Same inclusive count as in FormClosedAgregarDiasNoLaborables: first and last dates
            ' two days apart give a three-day holiday.
            nroDias = 1 + CType(DateDiff(DateInterval.Day, CalendarioInfo.ObtenerPrimerDelDia(dnlm.FechaInicioDiaNoLaborableMaster), CalendarioInfo.ObtenerPrimerDelDia(dnlm.FechaUltimoDiaNoLaborableMaster)), Integer)
            uHoliday = Me.uciDiasNoLaborables.Holidays.Add(CalendarioInfo.ObtenerPrimerDelDia(dnlm.FechaInicioDiaNoLaborableMaster), nroDias, dnlm.NombreDiaNoLaborableMaster)

            uHoliday.Tag = dnlm
        Next

        Me._bActualizaCalendario = False

        ' The guard is lowered before these assignments so AfterActiveDayChanged runs. Assigning a
        ' different day first makes the following assignment a change even when the remembered day
        ' is the one already active, so the selection is rebuilt and repainted.
        Me.uciDiasNoLaborables.ActiveDay = Me.uciDiasNoLaborables.GetDay(CalendarioInfo.ObtenerPrimerDelDia(New Date(1900, 1, 1)), True)

        If Not uDiaActivo Is Nothing Then
            Me.uciDiasNoLaborables.ActiveDay = uDiaActivo
        Else
            Me.uciDiasNoLaborables.ActiveDay = Me.uciDiasNoLaborables.GetDay(CalendarioInfo.ObtenerPrimerDelDia(Date.Today), True)
        End If

        ' The view returns to the remembered first visible day when one existed; otherwise it
        ' scrolls to the active day.
        If Not uRefreshDiaActivo Is Nothing Then
            Me.umvsDiasNoLaborables.ScrollDayIntoView(uRefreshDiaActivo.Date, True)
        Else
            Me.umvsDiasNoLaborables.ScrollDayIntoView(Me.uciDiasNoLaborables.ActiveDay.Date, True)
        End If

        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Lays out the controls at fixed offsets: the month view fills the control less its margins,
    ''' and the three buttons sit in a row, 1.5 button widths apart. Example: with the previous
    ''' button at left 52 and each button 30 wide, Hoy sits at 97 and Siguiente at 142, and
    ''' LlevarTituloDeMes starts the caption at 187.
    ''' </summary>
    Private Sub HandleControlPositions()

        Me.umvsDiasNoLaborables.Left = 53
        Me.umvsDiasNoLaborables.Top = 78
        Me.umvsDiasNoLaborables.Width = Me.Width - 105
        Me.umvsDiasNoLaborables.Height = Me.Height - 130

        Me.btnGridDiaPrevio.Top = 40
        Me.btnGridDiaPrevio.Left = 52
        Me.btnGridDiaHoy.Top = 40
        Me.btnGridDiaHoy.Left = Convert.ToInt32((Me.btnGridDiaPrevio.Left + (Me.btnGridDiaPrevio.Width * 1.5)))
        Me.btnGridDiaSiguiente.Top = 40
        Me.btnGridDiaSiguiente.Left = Convert.ToInt32((Me.btnGridDiaHoy.Left + (Me.btnGridDiaHoy.Width * 1.5)))

        LlevarTituloDeMes()

    End Sub

    ''' <summary>
    ''' Builds the month caption from the week days shown. Day +6 is the last day of the first
    ''' visible week, and day +27 the last day of the fourth. Example: first visible 10 February
    ''' 2020 gives +6 = 16 February and +27 = 8 March, so the caption is the long name for month 2
    ''' with 2020, then " - ", then the long name for month 3 with 2020. With first visible 27
    ''' January 2020, both fall in February, so only February is shown.
    ''' </summary>
    Private Sub LlevarTituloDeMes()

        Dim strMes As String = String.Empty
        Dim dateFirstVisibleDay As Date = Nothing
        Dim rectTituloMes As System.Drawing.RectangleF = Nothing

        strMes = String.Empty
        dateFirstVisibleDay = Nothing
        rectTituloMes = Nothing


        dateFirstVisibleDay = Me.umvsDiasNoLaborables.FirstVisibleDay.Date

        strMes = CalendarioInfo.ObtenerMesDelAnoLargo(dateFirstVisibleDay.AddDays(6).Month) & " " & _
            dateFirstVisibleDay.AddDays(6).Year.ToString

        If dateFirstVisibleDay.AddDays(6).Month <> dateFirstVisibleDay.AddDays(27).Month Then
            strMes &= " - " & CalendarioInfo.ObtenerMesDelAnoLargo(dateFirstVisibleDay.AddDays(27).Month) & " " & _
                dateFirstVisibleDay.AddDays(27).Year.ToString
        End If

        ' The caption box starts 1.5 button widths after the next button and runs to the right
        ' edge of the control; its height is 0.
        rectTituloMes = New System.Drawing.RectangleF(Convert.ToInt32((Me.btnGridDiaSiguiente.Left + (Me.btnGridDiaSiguiente.Width * 1.5))), 46, Me.Width - Convert.ToInt32((Me.btnGridDiaSiguiente.Left + (Me.btnGridDiaSiguiente.Width * 1.5))), 0)

        Call Me._fondoDeControl.LlevarTextoLibre(TEXTO_TituloDeMes, strMes, rectTituloMes, _
             StringAlignment.Near, DorraVik.SchemaFuente.FuenteGridCabecera, Brushes.Black)

        ' Refresh repaints at once so the painter's new caption shows without waiting for the next
        ' paint.
        Call Me.Refresh()

    End Sub

    ''' <summary>
    ''' The code treats FirstVisibleDay plus 34 days as the last day on screen, the same window
    ''' ManejarKeyAccion uses. Previous is enabled while the first visible day is after MinDate,
    ''' Today while the active day is not today, and Next while that last visible day is before
    ''' MaxDate.
    ''' </summary>
    Private Sub LlevarBotonesEnabled()

        Me.btnGridDiaPrevio.Enabled = CalendarioInfo.ObtenerPrimerDelDia(Me.umvsDiasNoLaborables.FirstVisibleDay.Date) > Me.uciDiasNoLaborables.MinDate
        Me.btnGridDiaHoy.Enabled = CalendarioInfo.ObtenerPrimerDelDia(Me.uciDiasNoLaborables.ActiveDay.Date) <> Date.Today
        Me.btnGridDiaSiguiente.Enabled = CalendarioInfo.ObtenerPrimerDelDia(Me.umvsDiasNoLaborables.FirstVisibleDay.Date).AddDays(34) < Me.uciDiasNoLaborables.MaxDate

    End Sub

    ''' <summary>
    ''' Turns a navigation key action into a new active day, clamps it to MinDate and MaxDate, sets
    ''' it, and scrolls when it lies outside the visible window. Actions not listed return without
    ''' changing anything.
    ''' </summary>
    Private Sub ManejarKeyAccion()

        Dim dNewActiveDay As Date = Nothing
        dNewActiveDay = Nothing

        Select Case _actualKeyAction

            Case AlroVio.enKeyAccion.ArrowLeft
                dNewActiveDay = Me.uciDiasNoLaborables.ActiveDay.Date.AddDays(-1)

            Case AlroVio.enKeyAccion.Shift_ArrowLeft, _
                AlroVio.enKeyAccion.Ctrl_ArrowLeft
                ' Goes to the first day of the active day's week as CalendarioInfo computes it; if
                ' already there, goes one more week back. Example with weeks starting Monday:
                ' Wednesday 18 March 2020 goes to Monday 16 March, and from there to Monday 9
                ' March. The right-arrow variant mirrors this with the week's last day.
                dNewActiveDay = CalendarioInfo.ObtenerPrimerDiaDelSemana(Me.uciDiasNoLaborables.ActiveDay.Date)

                If dNewActiveDay = Me.uciDiasNoLaborables.ActiveDay.Date Then
                    dNewActiveDay = dNewActiveDay.AddDays(-7)
                End If

            Case AlroVio.enKeyAccion.ArrowRight
                dNewActiveDay = Me.uciDiasNoLaborables.ActiveDay.Date.AddDays(1)

            Case AlroVio.enKeyAccion.Shift_ArrowRight, AlroVio.enKeyAccion.Ctrl_ArrowRight
                dNewActiveDay = CalendarioInfo.ObtenerUltimoDiaDelSemana(Me.uciDiasNoLaborables.ActiveDay.Date)

                If dNewActiveDay = Me.uciDiasNoLaborables.ActiveDay.Date Then
                    dNewActiveDay = dNewActiveDay.AddDays(7)
                End If

            Case AlroVio.enKeyAccion.ArrowUp
                dNewActiveDay = Me.uciDiasNoLaborables.ActiveDay.Date.AddDays(-7)

            Case AlroVio.enKeyAccion.Shift_ArrowUp
                ' Shift moves by a month and Ctrl by a year, with the calendar's AddMonths and
                ' AddYears rules for shorter months.
                dNewActiveDay = Me.uciDiasNoLaborables.ActiveDay.Date.AddMonths(-1)

            Case AlroVio.enKeyAccion.Ctrl_ArrowUp
                dNewActiveDay = Me.uciDiasNoLaborables.ActiveDay.Date.AddYears(-1)


            Case AlroVio.enKeyAccion.ArrowDown
                dNewActiveDay = Me.uciDiasNoLaborables.ActiveDay.Date.AddDays(7)

            Case AlroVio.enKeyAccion.Shift_ArrowDown
                dNewActiveDay = Me.uciDiasNoLaborables.ActiveDay.Date.AddMonths(1)

            Case AlroVio.enKeyAccion.Ctrl_ArrowDown
                dNewActiveDay = Me.uciDiasNoLaborables.ActiveDay.Date.AddYears(1)


            Case AlroVio.enKeyAccion.PageUp_RePag, _
                AlroVio.enKeyAccion.Ctrl_PageUp_RePag, AlroVio.enKeyAccion.Shift_PageUp_RePag

                ' Page keys move four weeks whatever modifier is held.
                dNewActiveDay = Me.uciDiasNoLaborables.ActiveDay.Date.AddDays(-28)

            Case AlroVio.enKeyAccion.PageDown_AvPag, _
                AlroVio.enKeyAccion.Ctrl_PageDown_AvPag, _
                AlroVio.enKeyAccion.Shift_PageDown_AvPag

                dNewActiveDay = Me.uciDiasNoLaborables.ActiveDay.Date.AddDays(28)

            Case AlroVio.enKeyAccion.Home_Inicio
                dNewActiveDay = CalendarioInfo.ObtenerPrimerDiaDelSemana(Me.uciDiasNoLaborables.ActiveDay.Date)

            Case AlroVio.enKeyAccion.Shift_Home_Inicio
                ' Shift+Home goes to the first visible day and Shift+End to the last day of the
                ' 35-day window.
                dNewActiveDay = Me.umvsDiasNoLaborables.FirstVisibleDay.Date

            Case AlroVio.enKeyAccion.Ctrl_Home_Inicio
                dNewActiveDay = Me.uciDiasNoLaborables.MinDate


            Case AlroVio.enKeyAccion.End_Fin
                dNewActiveDay = CalendarioInfo.ObtenerUltimoDiaDelSemana(Me.uciDiasNoLaborables.ActiveDay.Date)

            Case AlroVio.enKeyAccion.Shift_End_Fin

                dNewActiveDay = Me.umvsDiasNoLaborables.FirstVisibleDay.Date.AddDays(34)

            Case AlroVio.enKeyAccion.Ctrl_End_Fin
                dNewActiveDay = Me.uciDiasNoLaborables.MaxDate

            Case Else
                Return

        End Select

        ' Clamping comes before the window tests, so scrolling is always aimed at a day inside the
        ' calendar's range.
        If dNewActiveDay < Me.uciDiasNoLaborables.MinDate Then dNewActiveDay = Me.uciDiasNoLaborables.MinDate
        If dNewActiveDay > Me.uciDiasNoLaborables.MaxDate Then dNewActiveDay = Me.uciDiasNoLaborables.MaxDate

        ' When the new day is outside the visible window, BeforeScroll cancels any scroll the
        ' ActiveDay change could start, leaving positioning to the explicit scroll below.
        If _
            (dNewActiveDay < Me.umvsDiasNoLaborables.FirstVisibleDay.Date) Or _
            (dNewActiveDay > Me.umvsDiasNoLaborables.FirstVisibleDay.Date.AddDays(34)) Then

            Me._bManualScroll = True
        End If

        If dNewActiveDay <> Me.uciDiasNoLaborables.ActiveDay.Date Then Me.uciDiasNoLaborables.ActiveDay = Me.uciDiasNoLaborables.GetDay(dNewActiveDay, True)

        ' For a day before the window, the day itself is scrolled into view, with
        ' _bIgnoreScrollAutomation raised so AfterScroll leaves the active day alone.
        If dNewActiveDay < Me.umvsDiasNoLaborables.FirstVisibleDay.Date Then
            Me._bManualScroll = False
            Me._bIgnoreScrollAutomation = True
            Me.umvsDiasNoLaborables.ScrollDayIntoView(dNewActiveDay, True)
            Me._bIgnoreScrollAutomation = False
        End If

        ' For a day after the window, the view scrolls so the day's week becomes the fifth row.
        ' Example with weeks starting Monday: for Wednesday 18 March 2020 the week starts on 16
        ' March, the scroll target is 17 February, and that window runs to 22 March, which
        ' contains the 18th.
        If dNewActiveDay > Me.umvsDiasNoLaborables.FirstVisibleDay.Date.AddDays(34) Then
            Me._bManualScroll = False
            Me._bIgnoreScrollAutomation = True
            Me.umvsDiasNoLaborables.ScrollDayIntoView(CalendarioInfo.ObtenerPrimerDiaDelSemana(dNewActiveDay).AddDays(-28), True)
            Me._bIgnoreScrollAutomation = False
        End If

    End Sub

End Class
