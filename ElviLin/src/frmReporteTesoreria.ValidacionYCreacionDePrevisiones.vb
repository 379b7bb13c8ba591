' Manages three of the treasury report parameter panels (rejected entries, summary entities,
' detailed entities), validates the options chosen for whichever report is current, and builds the
' payment and collection forecast reports. A show routine initialises its panel on first use, sets
' which fields are required and makes the panel current. The matching hide routine undoes every
' flag and error. Validar and Aceptar both branch on _actualReporte, so they act on the same
' report. Each build routine hands the filters to a worker object on a new thread while a modal
' wait dialog blocks the form, then opens a preview or reports an error.
Imports CysaTo
Imports DorraVik
Imports RalvoNia
Imports GTReportes
Imports AlroVio.Preferencias
Imports MitaVo

Partial Public Class frmReporteTesoreria
    Inherits frmBase

#Region "Manejar el reporte en UI"

#Region "Reporte de Apuntes Rechazados"
    ''' <summary>
    ''' Shows the rejected-entries panel and sets which of its fields are required, based on the
    ''' checklists' current state.
    ''' </summary>
    Private Sub ManejarMostrarReporteApuntesRechazados()
        Dim verReqClientes As Boolean = False
        Dim verReqProveedores As Boolean = False

        ' Lazy setup: the panel's controls are filled only the first time it is shown, and later
        ' shows reuse them.
        If panApuntesRechazados.EsInicializado = False Then
            InicializarApuntesRechazados()
        End If

        'requeridos
        verReqClientes = cbcApuntesRechazadosClientes.CheckedItems.Count > 0 Or Not cbcApuntesRechazadosProveedores.CheckedItems.Count > 0
        ' Together with the line above, exactly one of the two checklists ends up required. With
        ' nothing checked, or with both checked, clients is required. With only providers checked,
        ' providers is required. With only clients checked, clients stays required.
        verReqProveedores = (cbcApuntesRechazadosProveedores.CheckedItems.Count > 0 And Not cbcApuntesRechazadosClientes.CheckedItems.Count > 0)

        CampoValidacionEsRequeridoLlevar(cbcApuntesRechazadosClientes, verReqClientes)
        CampoValidacionEsRequeridoLlevar(cbcApuntesRechazadosProveedores, verReqProveedores)

        ' The panel title for each checklist is given the same flag as its validation state, so
        ' what the user sees matches what is enforced.
        DirectCast(panApuntesRechazados.PanelBackgroundPaint, BackgroundSkinBase).LlevarTextoTitulo(cbcApuntesRechazadosClientes, verReqClientes)
        DirectCast(panApuntesRechazados.PanelBackgroundPaint, BackgroundSkinBase).LlevarTextoTitulo(cbcApuntesRechazadosProveedores, verReqProveedores)

        ' Unlike the two entity reports, the entity checklist here is required whether or not any
        ' entity type is checked.
        CampoValidacionEsRequeridoLlevar(cbcApuntesRechazadosEntidadTipo, True)
        CampoValidacionEsRequeridoLlevar(cbcApuntesRechazadosEntidad, True)
        CampoValidacionEsRequeridoLlevar(cbcApuntesRechazadosApunteTipo, True)
        CampoValidacionEsRequeridoLlevar(cboApuntesRechazadosIncluyeSumarioEntidades, True)

        panApuntesRechazados.Visible = True
        ' Recorded only after the panel is visible, so _panActual always points at the panel on
        ' screen.
        _panActual = panApuntesRechazados
    End Sub
    ''' <summary>
    ''' Reverses everything the show routine set. Each field loses its required flag and any error
    ''' text left by an earlier validation, so a hidden panel keeps no pending errors.
    ''' </summary>
    Private Sub ManejarOcultarReporteApuntesRechazados()
        CampoValidacionEsRequeridoLlevar(cbcApuntesRechazadosClientes, False)
        CampoValidacionSetError(cbcApuntesRechazadosClientes, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcApuntesRechazadosProveedores, False)
        CampoValidacionSetError(cbcApuntesRechazadosProveedores, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcApuntesRechazadosEntidadTipo, False)
        CampoValidacionSetError(cbcApuntesRechazadosEntidadTipo, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcApuntesRechazadosEntidad, False)
        CampoValidacionSetError(cbcApuntesRechazadosEntidad, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcApuntesRechazadosApunteTipo, False)
        CampoValidacionSetError(cbcApuntesRechazadosApunteTipo, String.Empty)

        CampoValidacionEsRequeridoLlevar(cboApuntesRechazadosIncluyeSumarioEntidades, False)
        CampoValidacionSetError(cboApuntesRechazadosIncluyeSumarioEntidades, String.Empty)

        panApuntesRechazados.Visible = False
    End Sub
#End Region

#Region "Reporte de Entidades Sumarial"
    ''' <summary>
    ''' Same client/provider rule as the rejected-entries panel, with a required period as well. The
    ''' entity checklist is required only while at least one entity type is checked.
    ''' </summary>
    Private Sub ManejarMostrarReporteEntidadesSumarial()
        Dim verReqClientes As Boolean = False
        Dim verReqProveedores As Boolean = False

        If panEntidadesSumarial.EsInicializado = False Then
            InicializarEntidadesSumarial()
        End If

        'requeridos
        verReqClientes = cbcEntidadesSumarialClientes.CheckedItems.Count > 0 Or Not cbcEntidadesSumarialProveedores.CheckedItems.Count > 0
        ' With no providers checked, clients is required even if it is empty too. That way one of
        ' the pair always has to be filled.
        verReqProveedores = (cbcEntidadesSumarialProveedores.CheckedItems.Count > 0 And Not cbcEntidadesSumarialClientes.CheckedItems.Count > 0)

        CampoValidacionEsRequeridoLlevar(cboEntidadesSumarialPeriodo, True)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialClientes, verReqClientes)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialProveedores, verReqProveedores)

        DirectCast(panEntidadesSumarial.PanelBackgroundPaint, BackgroundSkinBase).LlevarTextoTitulo(cbcEntidadesSumarialClientes, verReqClientes)
        DirectCast(panEntidadesSumarial.PanelBackgroundPaint, BackgroundSkinBase).LlevarTextoTitulo(cbcEntidadesSumarialProveedores, verReqProveedores)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialEntidadTipo, True)
        ' Re-evaluated each time the panel is shown, so the flag reflects the entity types checked
        ' at that moment.
        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialEntidad, (cbcEntidadesSumarialEntidadTipo.CheckedItems.Count > 0))

        panEntidadesSumarial.Visible = True
        _panActual = panEntidadesSumarial
    End Sub
    ''' <summary>
    ''' Clears the required flags and errors on all five fields the show routine configured before
    ''' the panel is hidden.
    ''' </summary>
    Private Sub ManejarOcultarReporteEntidadesSumarial()
        CampoValidacionEsRequeridoLlevar(cboEntidadesSumarialPeriodo, False)
        CampoValidacionSetError(cboEntidadesSumarialPeriodo, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialClientes, False)
        CampoValidacionSetError(cbcEntidadesSumarialClientes, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialProveedores, False)
        CampoValidacionSetError(cbcEntidadesSumarialProveedores, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialEntidadTipo, False)
        CampoValidacionSetError(cbcEntidadesSumarialEntidadTipo, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialEntidad, False)
        CampoValidacionSetError(cbcEntidadesSumarialEntidad, String.Empty)

        panEntidadesSumarial.Visible = False
    End Sub
#End Region

#Region "Reporte de Entidades Detallado"
    ''' <summary>
    ''' Like the summary entities panel, plus two required combo boxes for view type and chart
    ''' inclusion.
    ''' </summary>
    Private Sub ManejarMostrarReporteEntidadesDetallado()
        Dim verReqClientes As Boolean = False
        Dim verReqProveedores As Boolean = False

        If panEntidadesDetallado.EsInicializado = False Then
            InicializarEntidadesDetallado()
        End If

        'requeridos
        verReqClientes = cbcEntidadesDetalladoClientes.CheckedItems.Count > 0 Or Not cbcEntidadesDetalladoProveedores.CheckedItems.Count > 0
        ' Truth table: clients only or both checked makes clients required; providers only makes
        ' providers required; neither makes clients required.
        verReqProveedores = (cbcEntidadesDetalladoProveedores.CheckedItems.Count > 0 And Not cbcEntidadesDetalladoClientes.CheckedItems.Count > 0)

        CampoValidacionEsRequeridoLlevar(cboEntidadesDetalladoPeriodo, True)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoClientes, verReqClientes)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoProveedores, verReqProveedores)

        DirectCast(panEntidadesDetallado.PanelBackgroundPaint, BackgroundSkinBase).LlevarTextoTitulo(cbcEntidadesDetalladoClientes, verReqClientes)
        DirectCast(panEntidadesDetallado.PanelBackgroundPaint, BackgroundSkinBase).LlevarTextoTitulo(cbcEntidadesDetalladoProveedores, verReqProveedores)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoEntidadTipo, True)
        ' The entity list becomes required only once an entity type is picked; with no type
        ' checked it may stay empty.
        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoEntidad, (cbcEntidadesDetalladoEntidadTipo.CheckedItems.Count > 0))

        CampoValidacionEsRequeridoLlevar(cboEntidadesDetalladoVistaTipo, True)
        CampoValidacionEsRequeridoLlevar(cboEntidadesDetalladoIncluyeChart, True)

        panEntidadesDetallado.Visible = True
        _panActual = panEntidadesDetallado
    End Sub
    ''' <summary>
    ''' Undoes all seven required flags and error texts set for this panel, then hides it.
    ''' </summary>
    Private Sub ManejarOcultarReporteEntidadesDetallado()
        CampoValidacionEsRequeridoLlevar(cboEntidadesDetalladoPeriodo, False)
        CampoValidacionSetError(cboEntidadesDetalladoPeriodo, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoClientes, False)
        CampoValidacionSetError(cbcEntidadesDetalladoClientes, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoProveedores, False)
        CampoValidacionSetError(cbcEntidadesDetalladoProveedores, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoEntidadTipo, False)
        CampoValidacionSetError(cbcEntidadesDetalladoEntidadTipo, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoEntidad, False)
        CampoValidacionSetError(cbcEntidadesDetalladoEntidad, String.Empty)

        CampoValidacionEsRequeridoLlevar(cboEntidadesDetalladoVistaTipo, False)
        CampoValidacionSetError(cboEntidadesDetalladoVistaTipo, String.Empty)

        CampoValidacionEsRequeridoLlevar(cboEntidadesDetalladoIncluyeChart, False)
        CampoValidacionSetError(cboEntidadesDetalladoIncluyeChart, String.Empty)

        panEntidadesDetallado.Visible = False
    End Sub
#End Region

#End Region

#Region "Manejar validacion de reportes"

    ''' <summary>
    ''' Runs in two stages. Generic field validation comes first, and the report-specific checks run
    ''' only if it passed.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim resultado As Boolean = True

        'validar primer nivel
        resultado = CampoValidacionValidarPrimerNivel()

        'validar campos
        If resultado Then
            ' The report-specific check's result replaces the first-stage result. A report value
            ' with no case here keeps the first-stage result.
            Select Case _actualReporte
                Case enReporte.MovimientoDeTesoreria : resultado = ValidarMovimientosDeTesoreria()
                Case enReporte.PrevisionPagos : resultado = ValidarPrevisionPagos()
                Case enReporte.PrevisionCobros : resultado = ValidarPrevisionCobros()
                Case enReporte.PrevisionesDeTesoreria : resultado = ValidarPrevisionesDeTesoreria()
                Case enReporte.TransferenciaIncrementoDecremento : resultado = ValidarTransferenciaIncrementoDecremento()
                Case enReporte.ApuntesRechazados : resultado = ValidarApuntesRechazados()
                Case enReporte.EntidadesSumarial : resultado = ValidarEntidadesSumarial()
                Case enReporte.EntidadesDetallado : resultado = ValidarEntidadesDetallado()
            End Select
        End If

        Return resultado
    End Function

    ''' <summary>
    ''' The end date may be at most one year minus one day after the start. Starting on the 1st of a
    ''' month, the last day of the previous month a year later is accepted, and the 1st of the start
    ''' month a year later is rejected.
    ''' </summary>
    Private Function ValidarMovimientosDeTesoreria() As Boolean
        Dim resultado As Boolean = True

        ' Both calls run, because VB's And does not short-circuit. The range is compared only when
        ' both date fields passed their own validation, so an invalid date never reaches the
        ' comparison.
        If CampoValidacionPassedValidacion(dtpMovimientosTesoreriaFechaInicial) And CampoValidacionPassedValidacion(dtpMovimientosTesoreriaFechaUltimo) Then
            If dtpMovimientosTesoreriaFechaInicial.DiaSelecionado.AddYears(1).AddDays(-1) < dtpMovimientosTesoreriaFechaUltimo.DiaSelecionado Then
                ' The error is attached to the end date field, since that is the value judged out
                ' of range.
                CampoValidacionSetError(dtpMovimientosTesoreriaFechaUltimo, SoporteDeIdiomas.TomarTexto(67602))
                resultado = False
            End If
        End If

        Return resultado
    End Function
    ''' <summary>
    ''' Same one-year range rule as the treasury movements report, applied to the payment forecast
    ''' dates.
    ''' </summary>
    Private Function ValidarPrevisionPagos() As Boolean
        Dim resultado As Boolean = True

        If CampoValidacionPassedValidacion(dtpPrevisionPagosFechaInicial) And CampoValidacionPassedValidacion(dtpPrevisionPagosFechaUltimo) Then
            If dtpPrevisionPagosFechaInicial.DiaSelecionado.AddYears(1).AddDays(-1) < dtpPrevisionPagosFechaUltimo.DiaSelecionado Then
                CampoValidacionSetError(dtpPrevisionPagosFechaUltimo, SoporteDeIdiomas.TomarTexto(67602))
                resultado = False
            End If
        End If

        Return resultado
    End Function
    ''' <summary>
    ''' Same one-year range rule, applied to the collection forecast dates.
    ''' </summary>
    Private Function ValidarPrevisionCobros() As Boolean
        Dim resultado As Boolean = True

        If CampoValidacionPassedValidacion(dtpPrevisionCobrosFechaInicial) And CampoValidacionPassedValidacion(dtpPrevisionCobrosFechaUltimo) Then
            If dtpPrevisionCobrosFechaInicial.DiaSelecionado.AddYears(1).AddDays(-1) < dtpPrevisionCobrosFechaUltimo.DiaSelecionado Then
                CampoValidacionSetError(dtpPrevisionCobrosFechaUltimo, SoporteDeIdiomas.TomarTexto(67602))
                resultado = False
            End If
        End If

        Return resultado
    End Function
    ''' <summary>
    ''' No report-specific rule for this report, so its validity rests on the first stage alone.
    ''' </summary>
    Private Function ValidarPrevisionesDeTesoreria() As Boolean
        Dim resultado As Boolean = True

        Return resultado
    End Function
    ''' <summary>
    ''' Same one-year range rule, applied to the transfer increment/decrement dates.
    ''' </summary>
    Private Function ValidarTransferenciaIncrementoDecremento() As Boolean
        Dim resultado As Boolean = True

        If CampoValidacionPassedValidacion(dtpTransferenciaIncrementoDecrementoFechaInicial) And CampoValidacionPassedValidacion(dtpTransferenciaIncrementoDecrementoFechaUltimo) Then
            If dtpTransferenciaIncrementoDecrementoFechaInicial.DiaSelecionado.AddYears(1).AddDays(-1) < dtpTransferenciaIncrementoDecrementoFechaUltimo.DiaSelecionado Then
                CampoValidacionSetError(dtpTransferenciaIncrementoDecrementoFechaUltimo, SoporteDeIdiomas.TomarTexto(67602))
                resultado = False
            End If
        End If

        Return resultado
    End Function
    ''' <summary>
    ''' Same one-year range rule, applied to the rejected-entries dates.
    ''' </summary>
    Private Function ValidarApuntesRechazados() As Boolean
        Dim resultado As Boolean = True

        If CampoValidacionPassedValidacion(dtpApuntesRechazadosFechaInicial) And CampoValidacionPassedValidacion(dtpApuntesRechazadosFechaUltimo) Then
            If dtpApuntesRechazadosFechaInicial.DiaSelecionado.AddYears(1).AddDays(-1) < dtpApuntesRechazadosFechaUltimo.DiaSelecionado Then
                CampoValidacionSetError(dtpApuntesRechazadosFechaUltimo, SoporteDeIdiomas.TomarTexto(67602))
                resultado = False
            End If
        End If

        Return resultado
    End Function
    ''' <summary>
    ''' Applies the one-year range rule, then may show an information message. The message never
    ''' changes the result.
    ''' </summary>
    Private Function ValidarEntidadesSumarial() As Boolean
        Dim resultado As Boolean = True

        If CampoValidacionPassedValidacion(dtpEntidadesSumarialFechaInicial) And CampoValidacionPassedValidacion(dtpEntidadesSumarialFechaUltimo) Then
            If dtpEntidadesSumarialFechaInicial.DiaSelecionado.AddYears(1).AddDays(-1) < dtpEntidadesSumarialFechaUltimo.DiaSelecionado Then
                CampoValidacionSetError(dtpEntidadesSumarialFechaUltimo, SoporteDeIdiomas.TomarTexto(67602))
                resultado = False
            End If

            ' The message appears only when the dates passed and either the clients or the
            ' providers checklist is not set to all. The user sees it, but validation still
            ' succeeds.
            If resultado = True And (cbcEntidadesSumarialClientes.ItemTodosMostrarSelecionada = False Or cbcEntidadesSumarialProveedores.ItemTodosMostrarSelecionada = False) Then
                AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(67604, "XXX"), frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK, String.Empty, String.Empty, String.Empty)
            End If
        End If

        Return resultado
    End Function
    ''' <summary>
    ''' Same logic as the summary entities check: the date range can fail validation, while the
    ''' partial-selection message is only informational.
    ''' </summary>
    Private Function ValidarEntidadesDetallado() As Boolean
        Dim resultado As Boolean = True

        If CampoValidacionPassedValidacion(dtpEntidadesDetalladoFechaInicial) And CampoValidacionPassedValidacion(dtpEntidadesDetalladoFechaUltimo) Then
            If dtpEntidadesDetalladoFechaInicial.DiaSelecionado.AddYears(1).AddDays(-1) < dtpEntidadesDetalladoFechaUltimo.DiaSelecionado Then
                CampoValidacionSetError(dtpEntidadesDetalladoFechaUltimo, SoporteDeIdiomas.TomarTexto(67602))
                resultado = False
            End If

            If resultado = True And (cbcEntidadesDetalladoClientes.ItemTodosMostrarSelecionada = False Or cbcEntidadesDetalladoProveedores.ItemTodosMostrarSelecionada = False) Then
                AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(67604, "XXX"), frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK, String.Empty, String.Empty, String.Empty)
            End If
        End If

        Return resultado
    End Function

#End Region

#Region "Manejar creacion de reportes"
    ''' <summary>
    ''' Dispatches on the same _actualReporte used by Validar. Only the matching build routine runs,
    ''' and it shows its own preview or error dialogs.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim resultado As Boolean = False

        Select Case _actualReporte
            Case enReporte.MovimientoDeTesoreria : ManejarCrearReporteMovimientoDeTesoreria()
            Case enReporte.PrevisionPagos : ManejarCrearReportePrevisionPagos()
            Case enReporte.PrevisionCobros : ManejarCrearReportePrevisionCobros()
            Case enReporte.PrevisionesDeTesoreria : ManejarCrearReportePrevisionesDeTesoreria()
            Case enReporte.TransferenciaIncrementoDecremento : ManejarCrearReporteTransferenciaIncrementoDecremento()
            Case enReporte.ApuntesRechazados : ManejarCrearReporteApuntesRechazados()
            Case enReporte.EntidadesSumarial : ManejarCrearReporteEntidadesSumarial()
            Case enReporte.EntidadesDetallado : ManejarCrearReporteEntidadesDetallado()
        End Select

        Return resultado
    End Function

    ''' <summary>
    ''' Builds the payment forecast. It collects the filters, runs the worker on a background thread
    ''' behind a modal wait dialog, and then shows the preview. It returns False on any failure,
    ''' after the user has seen an error message.
    ''' </summary>
    Private Function ManejarCrearReportePrevisionPagos() As Boolean
        Dim resultado As Boolean = True

        'variables de ui
        Dim threadProc As Threading.Thread = Nothing
        ' The worker object carries both inputs and outputs. After the thread finishes, its
        ' success flag, error text and report data are read from it.
        Dim procIniciador As ThreadCrearReportePrevisionPagos = Nothing
        Dim verMensajeEspera As frmEspera = Nothing
        Dim mensajeError As String = String.Empty
        Dim verReporteVistaPrevia As frmReporteVistaPrevia = Nothing

        'definir filtros
        Dim filtProveedores As List(Of SimpleItemCheckList) = Nothing
        Dim filtEntidadesTipos As List(Of SimpleItemCheckList) = Nothing
        Dim filtEntidades As List(Of SimpleItemCheckList) = Nothing
        Dim filtEstatus As List(Of SimpleItemCheckList) = Nothing

        Dim Inicio As DateTime
        Dim Fin As DateTime

        Try
            Inicio = dtpPrevisionPagosFechaInicial.DiaSelecionado
            Fin = dtpPrevisionPagosFechaUltimo.DiaSelecionado

            'tomar items checklist

            If cbcPrevisionPagosProveedores.ItemTodosMostrarSelecionada Then filtProveedores = Nothing Else filtProveedores = cbcPrevisionPagosProveedores.CheckedItems
            ' For each checklist, Nothing is passed when its "all" item is selected, and otherwise
            ' the checked items. This convention means an all-selected list is sent as Nothing
            ' rather than as a full list.
            If cbcPrevisionPagosEntidadTipo.ItemTodosMostrarSelecionada Then filtEntidadesTipos = Nothing Else filtEntidadesTipos = cbcPrevisionPagosEntidadTipo.CheckedItems
            If cbcPrevisionPagosEntidad.ItemTodosMostrarSelecionada Then filtEntidades = Nothing Else filtEntidades = cbcPrevisionPagosEntidad.CheckedItems
            If cbcPrevisionPagosEstatus.ItemTodosMostrarSelecionada Then filtEstatus = Nothing Else filtEstatus = cbcPrevisionPagosEstatus.CheckedItems

            'iniciar ui
            verMensajeEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(66002))

            'iniciar thread
            procIniciador = New ThreadCrearReportePrevisionPagos(verMensajeEspera, _
                                                                  Inicio, _
                                                                  Fin, _
                                                                  filtProveedores, _
                                                                  filtEntidadesTipos, _
                                                                  filtEntidades, _
                                                                  filtEstatus, _
                                                                  cboPrevisionPagosIncluyeSumarioEntidades.SelectedItem.ItemTag, _
                                                                  cboOrientacion.SelectedItem.ItemTag, _
                                                                  cboColoresNegativos.SelectedItem.ItemTag)

            ' The thread must be started before ShowDialog, because ShowDialog blocks this method
            ' until the wait dialog closes.
            threadProc = New Threading.Thread(AddressOf procIniciador.IniciarThread)
            threadProc.Start()

            ' The worker received this dialog in its constructor, and nothing here closes it. The
            ' worker's results are read only after this call returns.
            verMensajeEspera.ShowDialog(Me)

            ' On success the preview is built from the worker's report data, name and date. On
            ' failure the worker's error text is appended after two line breaks to the localised
            ' error message.
            If procIniciador.BaseThreadExitoso Then
                verReporteVistaPrevia = New frmReporteVistaPrevia(frmReporteVistaPrevia.enReporteModo.ReporteTesoreria, procIniciador.ReportSlot, procIniciador.NombreDeReporte, procIniciador.FechaDeReporte)
                verReporteVistaPrevia.ShowDialog(Me)
            Else
                mensajeError = System.Environment.NewLine & System.Environment.NewLine & procIniciador.MsjError
                AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(67601, mensajeError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, String.Empty, String.Empty, String.Empty)
                resultado = False
            End If
        Catch ex As Exception
            ' Any exception, including one from reading SelectedItem.ItemTag on an empty combo
            ' box, is reported with the innermost exception's message.
            mensajeError = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(67601, mensajeError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, String.Empty, String.Empty, String.Empty)
            resultado = False
        Finally
            threadProc = Nothing
            procIniciador = Nothing
            ' Each Dispose has its own empty handler, so a failure disposing the wait dialog
            ' cannot skip disposing the preview or escape the Finally.
            If verMensajeEspera Is Nothing = False Then
                Try : verMensajeEspera.Dispose() : verMensajeEspera = Nothing : Catch : End Try
            End If
            If verReporteVistaPrevia Is Nothing = False Then
                Try : verReporteVistaPrevia.Dispose() : verReporteVistaPrevia = Nothing : Catch : End Try
            End If
        End Try

        Return resultado
    End Function
    ''' <summary>
    ''' Mirrors the payment forecast routine but filters by clients instead of providers, with its
    ''' own wait text and worker class.
    ''' </summary>
    Private Function ManejarCrearReportePrevisionCobros() As Boolean
        Dim resultado As Boolean = True

        'variables de ui
        Dim threadProc As Threading.Thread = Nothing
        Dim procIniciador As ThreadCrearReportePrevisionCobros = Nothing
        Dim verMensajeEspera As frmEspera = Nothing
        Dim mensajeError As String = String.Empty
        Dim verReporteVistaPrevia As frmReporteVistaPrevia = Nothing

        'definir filtros
        Dim filtClientes As List(Of SimpleItemCheckList) = Nothing
        Dim filtEntidadesTipos As List(Of SimpleItemCheckList) = Nothing
        Dim filtEntidades As List(Of SimpleItemCheckList) = Nothing
        Dim filtEstatus As List(Of SimpleItemCheckList) = Nothing

        Dim Inicio As DateTime
        Dim Fin As DateTime

        Try
            Inicio = dtpPrevisionCobrosFechaInicial.DiaSelecionado
            Fin = dtpPrevisionCobrosFechaUltimo.DiaSelecionado

            'tomar items checklist

            If cbcPrevisionCobrosClientes.ItemTodosMostrarSelecionada Then filtClientes = Nothing Else filtClientes = cbcPrevisionCobrosClientes.CheckedItems
            ' As with payments, a checklist with its "all" item selected is passed as Nothing, and
            ' otherwise its checked items are passed.
            If cbcPrevisionCobrosEntidadTipo.ItemTodosMostrarSelecionada Then filtEntidadesTipos = Nothing Else filtEntidadesTipos = cbcPrevisionCobrosEntidadTipo.CheckedItems
            If cbcPrevisionCobrosEntidad.ItemTodosMostrarSelecionada Then filtEntidades = Nothing Else filtEntidades = cbcPrevisionCobrosEntidad.CheckedItems
            If cbcPrevisionCobrosEstatus.ItemTodosMostrarSelecionada Then filtEstatus = Nothing Else filtEstatus = cbcPrevisionCobrosEstatus.CheckedItems

            'iniciar ui
            verMensajeEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(66003))

            'iniciar thread
            procIniciador = New ThreadCrearReportePrevisionCobros(verMensajeEspera, _
                                                                  Inicio, _
                                                                  Fin, _
                                                                  filtClientes, _
                                                                  filtEntidadesTipos, _
                                                                  filtEntidades, _
                                                                  filtEstatus, _
                                                                  cboPrevisionCobrosIncluyeSumarioEntidades.SelectedItem.ItemTag, _
                                                                  cboOrientacion.SelectedItem.ItemTag, _
                                                                  cboColoresNegativos.SelectedItem.ItemTag)

            ' The thread starts before the blocking ShowDialog so the worker can run while the
            ' wait dialog is modal.
            threadProc = New Threading.Thread(AddressOf procIniciador.IniciarThread)
            threadProc.Start()

            verMensajeEspera.ShowDialog(Me)

            ' Worker results are read only after the wait dialog has closed. Success opens the
            ' preview, and failure shows the worker's error text.
            If procIniciador.BaseThreadExitoso Then
                verReporteVistaPrevia = New frmReporteVistaPrevia(frmReporteVistaPrevia.enReporteModo.ReporteTesoreria, procIniciador.ReportSlot, procIniciador.NombreDeReporte, procIniciador.FechaDeReporte)
                verReporteVistaPrevia.ShowDialog(Me)
            Else
                mensajeError = System.Environment.NewLine & System.Environment.NewLine & procIniciador.MsjError
                AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(67601, mensajeError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, String.Empty, String.Empty, String.Empty)
                resultado = False
            End If
        Catch ex As Exception
            ' The handler shows the innermost exception message in the same localised error
            ' template used for worker failures.
            mensajeError = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(67601, mensajeError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, String.Empty, String.Empty, String.Empty)
            resultado = False
        Finally
            threadProc = Nothing
            procIniciador = Nothing
            ' Both dialogs are disposed independently, each guarded, whether the build succeeded,
            ' failed or threw.
            If verMensajeEspera Is Nothing = False Then
                Try : verMensajeEspera.Dispose() : verMensajeEspera = Nothing : Catch : End Try
            End If
            If verReporteVistaPrevia Is Nothing = False Then
                Try : verReporteVistaPrevia.Dispose() : verReporteVistaPrevia = Nothing : Catch : End Try
            End If
        End Try

        Return resultado
    End Function
#End Region


End Class
