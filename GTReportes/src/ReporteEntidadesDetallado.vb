' Builds the detailed accounts report. It gathers the selected accounts, asks the data-access
' helpers for their amounts and entries, fills a DataSet whose tables come from an XML schema in
' the RepDef folder, and hands that DataSet to a PerpetuumSoft ReportManager that holds a detail
' report slot and, optionally, a chart slot. CrearReporteEntidadesDetallado is the only public
' entry point: it assembles the header parameters and the report slots, and delegates the data to
' ManejarReporteEntidadesDetalladoDataset. That builder writes one caption row and one
' configuration row, then one Entidad row per account. Depending on the view id, it then adds
' monthly, weekly or daily EntidadPeriodo rows, or per-entry EntidadApunte rows, each linked back
' to its account by id. The account dictionary from ObtenerEntidadesPorSumario is state shared by
' all these steps, and its balances and counters change as rows are added, so the steps must keep
' their order.
Imports System.IO
Imports MitaVo.SoporteDeIdiomas
Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports GTAccesoCapaDatosSoporte.SoporteApunte
Imports GTAccesoCapaDatosSoporte.SoporteEntidades
Imports RalvoNia
Imports RalvoNia.FuncionesCALRALIO
Imports RalvoNia.CalendarioInfo
Imports AlroVio
Imports AlroVio.SistemaPreferencias
Imports Infragistics.Win.UltraWinSchedule
Imports PerpetuumSoft.Framework.Localization
Imports PerpetuumSoft.Reporting.Components
''' <summary>
''' Every member is Shared and no instance state exists. Each call to CrearReporteEntidadesDetallado
''' builds its own DataSet, account dictionary and ReportManager, so separate calls share nothing
''' except these constant keys and file names.
''' </summary>
Public Class ReporteEntidadesDetallado

    ' Datasource Key
    Private Const RPTDS_EntidadDetallado As String = "dsEntidadDetallado"


    ' Table Key
    Private Const RPTT_Texto As String = "Texto"
    ''' <summary>
    ''' These are table names in the schema file loaded at run time. DataSet.Tables returns Nothing
    ''' for an unknown name, so a mismatch between these constants and the schema makes the later
    ''' NewRow calls throw.
    ''' </summary>
    Private Const RPTT_Configuracion As String = "Configuracion"
    Private Const RPTT_Entidad As String = "Entidad"
    Private Const RPTT_EntidadPeriodo As String = "EntidadPeriodo"
    Private Const RPTT_EntidadApunte As String = "EntidadApunte"

    ' Column Key
    ' Fila TextoField
    Private Const RPTI_TextoNro As String = "TextoNro"
    ''' <summary>
    ''' These are caption columns of the single Texto row. AgregarReporteTextos fills each of them
    ''' with a localized text, so the report definitions can show headings in the user's language
    ''' without holding any text of their own.
    ''' </summary>
    Private Const RPTI_TextoEntidadTipo As String = "TextoEntidadTipo"
    Private Const RPTI_TextoCobros As String = "TextoCobros"
    Private Const RPTI_TextoPagos As String = "TextoPagos"
    Private Const RPTI_TextoTransferencias As String = "TextoTransferencias"
    Private Const RPTI_TextoAjustes As String = "TextoAjustes"
    Private Const RPTI_TextoTotal As String = "TextoTotal"
    Private Const RPTI_TextoEntidadTotal As String = "TextoEntidadTotal"
    Private Const RPTI_TextoPeriodo As String = "TextoPeriodo"
    Private Const RPTI_TextoRemanente As String = "TextoRemanente"
    Private Const RPTI_TextoFecha As String = "TextoFecha"
    Private Const RPTI_TextoApunteTipo As String = "TextoApunteTipo"
    Private Const RPTI_TextoEstatus As String = "TextoEstatus"
    Private Const RPTI_TextoConcepto As String = "TextoConcepto"
    Private Const RPTI_TextoClienteOProveedor As String = "TextoClienteOProveedor"
    Private Const RPTI_TextoSaldo As String = "TextoSaldo"
    Private Const RPTI_TextoAxisY As String = "TextoAxisY"
    Private Const RPTI_TextoTextoNingunApunteParaElPeriodo As String = "TextoNingunApunteParaElPeriodo"

    ' Fila ConfiguracionField
    Private Const RPTI_IncluyeGrafico As String = "IncluyeGrafico"
    ''' <summary>
    ''' This key names the schema column EsPeriodo. Through AgregarReporteConfiguracion it receives
    ''' True for every view id except 100.
    ''' </summary>
    Private Const RPTI_EsPeridodo As String = "EsPeriodo"

    ' Fila EntidadField
    Private Const RPTI_IDEntidad As String = "IDEntidad"
    ''' <summary>
    ''' These are columns of the per-account Entidad row. IDEntidad is the key that the period and
    ''' entry rows point back to through IDEntidadLink, and NroRows and NroApuntes hold how many
    ''' child rows the account has.
    ''' </summary>
    Private Const RPTI_Nro As String = "Nro"
    Private Const RPTI_EntidadTipo As String = "EntidadTipo"
    Private Const RPTI_Nombre As String = "Nombre"
    Private Const RPTI_NroRows As String = "NroRows"
    Private Const RPTI_NroApuntes As String = "NroApuntes"

    ' Fila EntidadPeriodoField
    Private Const RPTI_Periodo As String = "Periodo"
    ''' <summary>
    ''' NroRow holds the account's own running row number, starting at 1. It comes from
    ''' EntidadParaReporte.NroRows after that counter has been incremented.
    ''' </summary>
    Private Const RPTI_PeriodoCorto As String = "PeriodoCorto"
    Private Const RPTI_NroRow As String = "NroRow"

    ' Fila EntidadApunteField
    Private Const RPTI_IDApunte As String = "IDApunte"
    ''' <summary>
    ''' These are columns of the per-entry EntidadApunte row. Fecha receives a short date string
    ''' already formatted by CalendarioInfo, not a DateTime value.
    ''' </summary>
    Private Const RPTI_Fecha As String = "Fecha"
    Private Const RPTI_Tipo As String = "Tipo"
    Private Const RPTI_Estatus As String = "Estatus"
    Private Const RPTI_Concepto As String = "Concepto"
    Private Const RPTI_ClienteProveedor As String = "ClienteProveedor"
    Private Const RPTI_Saldo As String = "Saldo"

    ' Columnas compartidas entre EntidadField y EntidadPeriodoField
    Private Const RPTI_Pagos As String = "Pagos"
    ''' <summary>
    ''' These amount columns exist in both Entidad and EntidadPeriodo. Each receives a ValorConColor
    ''' that pairs the number and its money text with a display color. IDEntidadLink joins a child
    ''' row to the IDEntidad of its Entidad row.
    ''' </summary>
    Private Const RPTI_Cobros As String = "Cobros"
    Private Const RPTI_Transferencias As String = "Transferencias"
    Private Const RPTI_Ajustes As String = "Ajustes"
    Private Const RPTI_Total As String = "Total"
    Private Const RPTI_IDEntidadLink As String = "IDEntidadLink"

    ' Columnas compartidas entre EntidadField y EntidadPeriodoField y EntidadApunteField
    Private Const RPTI_Remanente As String = "Remanente"

    ' File
    Private Shared _strFilePath As String = Application.StartupPath & "\RepDef"
    ''' <summary>
    ''' These are file names without an extension, resolved under the RepDef folder beside the
    ''' executable. The data model gets ".xml" appended when the schema is read, and the others are
    ''' handed to AuydaDeReportes.CrearReportSlot.
    ''' </summary>
    Private Shared _strReporteEntidadesDetalladoVerticalNombreDeArchivo As String = "ReporteEntidadesDetalladoVertical"
    Private Shared _strReporteEntidadesDetalladoHorizontalNombreDeArchivo As String = "ReporteEntidadesDetalladoHorizontal"
    Private Shared _strReporteEntidadesDetalladoModeloDeDatosNombreDeArchivo As String = "ReporteEntidadesDetalladoModeloDeDatos"

    ''' <summary>
    ''' These are the chart definitions. The daily pair is used for views 3 and 100, and the
    ''' weekly/monthly pair for views 1 and 2. Each pair has a vertical and a horizontal layout,
    ''' chosen by bEsVertical.
    ''' </summary>
    Private Shared _strReporteEntidadesDetalladoChartsDiarioVerticalNombreDeArchivo As String = "ReporteEntidadesDetalladoChartsDiarioVertical"
    Private Shared _strReporteEntidadesDetalladoChartsDiarioHorizontalNombreDeArchivo As String = "ReporteEntidadesDetalladoChartsDiarioHorizontal"
    Private Shared _strReporteEntidadesDetalladoChartsSemanalMensualVerticalNombreDeArchivo As String = "ReporteEntidadesDetalladoChartsSemanalMensualVertical"
    Private Shared _strReporteEntidadesDetalladoChartsSemanalMensualHorizontalNombreDeArchivo As String = "ReporteEntidadesDetalladoChartsSemanalMensualHorizontal"

    '--------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------
    ' Metodos Publicos
    '--------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------

    Public Shared Function CrearReporteEntidadesDetallado(ByVal periodo As SimpleItem, _
                                                         ByVal dtFechaInicial As DateTime, _
                                                         ByVal dtFechaUltimo As DateTime, _
                                                         ByVal lsCliente As List(Of SimpleItemCheckList), _
                                                         ByVal lsProveedor As List(Of SimpleItemCheckList), _
                                                         ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                                                         ByVal lsEntidad As List(Of SimpleItemCheckList), _
                                                         ByVal vista As SimpleItem, _
                                                         ByVal bIncluyeGrafico As Boolean, _
                                                         ByRef strNombreDeReporte As String, _
                                                         ByRef dtFechaDeReporte As DateTime, _
                                                         ByVal bEsVertical As Boolean, _
                                                         ByVal bColoresNegativos As Boolean) As ReportSlot

        ' RepDef
        Dim repDefRDL As ReportManager = Nothing
        ' The chart slot stays Nothing unless a chart is requested and the view id is one of 1, 2,
        ' 3 or 100.
        Dim reportSlot As ReportSlot = Nothing
        Dim reportSlotGraf As ReportSlot = Nothing
        Dim dsReporteDeEntidadDetallado As DataSet = Nothing
        ' The keys are localized captions, not fixed identifiers. Dictionary.Add throws on a
        ' duplicate key, so two caption ids that resolve to the same text would make the whole
        ' report fail.
        Dim diccParametros As Dictionary(Of String, String) = Nothing
        Dim strVendedor As String = String.Empty

        Try
            diccParametros = New Dictionary(Of String, String)
            ' Both values are ByRef outputs. They are set before any data is read, so the caller
            ' receives the title and generation time that are printed in the header.
            strNombreDeReporte = TomarTexto(66208)
            dtFechaDeReporte = Date.Now

            ' ItemTag2 selects between an explicit date range (True) and a named period (False)
            ' whose start date is held in ItemTag. The dataset builder uses the same test to turn
            ' a named period into dates.
            If CType(periodo.ItemTag2, Boolean) Then
                ' A range is shown as "first - last" only when the last date is strictly later.
                ' When the two dates are equal, or the last one is earlier, only the first date is
                ' printed.
                If dtFechaUltimo > dtFechaInicial Then
                    diccParametros.Add(TomarTexto(12016), CalendarioInfo.ObtenerFechaCorto(dtFechaInicial) & " - " & CalendarioInfo.ObtenerFechaCorto(dtFechaUltimo))
                Else
                    diccParametros.Add(TomarTexto(12016), CalendarioInfo.ObtenerFechaCorto(dtFechaInicial))
                End If
            Else
                diccParametros.Add(TomarTexto(12006), periodo.NombreItem)
            End If

            ' Each filter is summarized as one header text by the helper. The lists themselves go
            ' on to the dataset builder, where Nothing means that dimension is not filtered.
            diccParametros.Add(TomarTexto(10010), AuydaDeReportes.ColeccionarClientesSeleccionados(lsCliente))
            diccParametros.Add(TomarTexto(10011), AuydaDeReportes.ColeccionarProveedoresSeleccionados(lsProveedor))
            diccParametros.Add(TomarTexto(66400), vista.NombreItem)

            ' nuevo parametro entidad tipo.
            diccParametros.Add(TomarTexto(12049), AuydaDeReportes.ColeccionarEntidadTiposSeleccionados(lsEntidadTipo))

            ' nuevo parametro entidad.
            diccParametros.Add(TomarTexto(12018), AuydaDeReportes.ColeccionarEntidadesSeleccionados(lsEntidad))

            ' The data is built before the report manager, because the empty-check passed to
            ' CrearReporteGeneral needs the filled Entidad table.
            dsReporteDeEntidadDetallado = ManejarReporteEntidadesDetalladoDataset(periodo, dtFechaInicial, dtFechaUltimo, lsCliente, lsProveedor, lsEntidadTipo, _
                                                                                 lsEntidad, vista, bIncluyeGrafico, bColoresNegativos)

            ' The third argument is True when no account row was produced, which lets the general
            ' report react to an empty result. The company name and logo come from the currently
            ' selected company in SistemaPreferencias.
            repDefRDL = AuydaDeReportes.CrearReporteGeneral(strNombreDeReporte, dtFechaDeReporte, _
                                                          (dsReporteDeEntidadDetallado.Tables(RPTT_Entidad).Rows.Count = 0), _
                                                          diccParametros, SistemaPreferencias.EmpresaSeleccionada.Empresa.NombreEmpresa, _
                                                          SistemaPreferencias.EmpresaSeleccionada.EmpresaLogo, False, bEsVertical)

            ' The orientation picks one of two detail definitions. Both are registered under the
            ' slot name "RepDetalles", so the rest of the code does not depend on the layout.
            If bEsVertical Then
                reportSlot = AuydaDeReportes.CrearReportSlot(_strReporteEntidadesDetalladoVerticalNombreDeArchivo, "RepDetalles")
            Else
                reportSlot = AuydaDeReportes.CrearReportSlot(_strReporteEntidadesDetalladoHorizontalNombreDeArchivo, "RepDetalles")
            End If

            ' The detail slot is added first, and the final Reports(0) calls rely on it being at
            ' index 0.
            repDefRDL.Reports.Add(reportSlot)

            If bIncluyeGrafico Then
                ' Views 1 and 2 share the weekly/monthly chart. Views 3 and 100 share the daily
                ' chart because, when a chart is requested, view 100 also receives daily period
                ' rows from the dataset builder. Any other view id adds no chart slot even when
                ' bIncluyeGrafico is True.
                Select Case vista.ItemID
                    Case 1, 2
                        If bEsVertical Then
                            reportSlotGraf = AuydaDeReportes.CrearReportSlot(_strReporteEntidadesDetalladoChartsSemanalMensualVerticalNombreDeArchivo, "RepCharts")
                        Else
                            reportSlotGraf = AuydaDeReportes.CrearReportSlot(_strReporteEntidadesDetalladoChartsSemanalMensualHorizontalNombreDeArchivo, "RepCharts")
                        End If
                        repDefRDL.Reports.Add(reportSlotGraf)
                    Case 3, 100
                        If bEsVertical Then
                            reportSlotGraf = AuydaDeReportes.CrearReportSlot(_strReporteEntidadesDetalladoChartsDiarioVerticalNombreDeArchivo, "RepCharts")
                        Else
                            reportSlotGraf = AuydaDeReportes.CrearReportSlot(_strReporteEntidadesDetalladoChartsDiarioHorizontalNombreDeArchivo, "RepCharts")
                        End If

                        repDefRDL.Reports.Add(reportSlotGraf)
                End Select
            End If

            ' The DataSet is registered under the name dsEntidadDetallado, which the report
            ' definitions are expected to bind to. It is added after the slots, and it has to be
            ' in place before RenderDocument runs.
            repDefRDL.DataSources.Add(RPTDS_EntidadDetallado, dsReporteDeEntidadDetallado)
            ' Only the detail slot is rendered here. The chart slot, when present, is left in the
            ' manager's Reports collection unrendered.
            repDefRDL.Reports(0).RenderDocument()

        Catch ex As Exception
            ' Any failure is rethrown as a plain Exception. It carries the original message and
            ' the original exception's InnerException, not the original exception itself.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

        ' The caller receives the rendered detail slot. The chart slot can only be reached through
        ' that slot's ReportManager.
        Return repDefRDL.Reports(0)
    End Function

    '--------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------
    ' Metodos Privados
    '--------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------        

    Private Shared Function ManejarReporteEntidadesDetalladoDataset(ByVal periodo As SimpleItem, _
                                                                   ByVal dtFechaInicial As DateTime, _
                                                                   ByVal dtFechaUltimo As DateTime, _
                                                                   ByVal lsCliente As List(Of SimpleItemCheckList), _
                                                                   ByVal lsProveedor As List(Of SimpleItemCheckList), _
                                                                   ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                                                                   ByVal lsEntidad As List(Of SimpleItemCheckList), _
                                                                   ByVal vista As SimpleItem, _
                                                                   ByVal bIncluyeGrafico As Boolean, _
                                                                   ByVal bColoresNegativos As Boolean) As DataSet

        Dim dsEntidadDetallado As DataSet = Nothing
        ' These amount variables receive the results of ObtenerEntidadValoresPorPeriodoPorReporte,
        ' which the code reads back after each call. They start at -1 and are reset to -1 before
        ' the account loop.
        Dim dMontoDeCobros As Double = -1
        Dim dMontoDePagos As Double = -1
        Dim dMontoDeTransferencias As Double = -1
        Dim dMontoDeAjustes As Double = -1
        Dim dTotalDeCobrosPagosAjustes As Double = -1
        Dim dSaldoRemanente As Double = -1
        Dim simpleItemCheckList As SimpleItemCheckList = Nothing
        Dim lsClienteComoId As List(Of Integer) = Nothing
        Dim lsProveedorComoId As List(Of Integer) = Nothing
        Dim lsEntidadComoId As List(Of Integer) = Nothing
        Dim lsEntidadTipoEnum As List(Of enDBEntidadTipo) = Nothing
        Dim dicEntidadDetallado As Dictionary(Of Integer, EntidadParaReporte) = Nothing

        dsEntidadDetallado = New DataSet
        ' Only the schema is read, so every table starts empty with the expected columns. The path
        ' resolves to RepDef\ReporteEntidadesDetalladoModeloDeDatos.xml under the application's
        ' startup folder.
        dsEntidadDetallado.ReadXmlSchema(Path.Combine(_strFilePath, _strReporteEntidadesDetalladoModeloDeDatosNombreDeArchivo) & ".xml")

        ' The caption row and the configuration row are written once, before any account data.
        ' Each of these two tables holds exactly one row.
        AgregarReporteTextos(dsEntidadDetallado, vista)
        ' The third argument is True for every view except 100, which lists entries rather than
        ' periods.
        AgregarReporteConfiguracion(dsEntidadDetallado, bIncluyeGrafico, vista.ItemID <> 100)

        '--------------------------------------------------------------------------------
        ' INICIALIZAR LAS VARIABLES NECESARIAS PARA LA PROCESACION
        '--------------------------------------------------------------------------------
        'Si el reporte es por periodo, transformo el periodo en rango de fecha
        If CType(periodo.ItemTag2, Boolean) = False Then
            ' For a named period, ItemTag holds the first day and the range covers one year.
            ' AddYears(1).AddDays(-1) ends on the day before the same calendar day a year later,
            ' so a period that starts on the first of a month ends on the last day of the previous
            ' month one year on.
            dtFechaInicial = CType(periodo.ItemTag, DateTime)
            dtFechaUltimo = CType(periodo.ItemTag, DateTime).AddYears(1).AddDays(-1)
        End If

        ' Si el reporte es por periodo, transformo el periodo en rango de fecha
        If CType(periodo.ItemTag2, Boolean) = False Then
            dtFechaInicial = CType(periodo.ItemTag, DateTime)
            dtFechaUltimo = CType(periodo.ItemTag, DateTime).AddYears(1).AddDays(-1)
        End If

        ' Filtros del Reporte
        ' 26.09.2007: no hay tratamiento especial para toda la tesoreria, si es toda la tesoreria, 
        ' los valores de MontoDeCobros, etc. deben venir vacios.
        If Not lsCliente Is Nothing Then
            ' A Nothing list stays Nothing and is passed on as "no filter". An empty but non-null
            ' list instead produces an empty id list. The same rule holds for the proveedor,
            ' entity-type and entity lists below.
            lsClienteComoId = New List(Of Integer)
            For Each simpleItemCheckList In lsCliente
                lsClienteComoId.Add(simpleItemCheckList.ItemID)
            Next
        End If

        If Not lsProveedor Is Nothing Then
            lsProveedorComoId = New List(Of Integer)
            For Each simpleItemCheckList In lsProveedor
                lsProveedorComoId.Add(simpleItemCheckList.ItemID)
            Next
        End If

        If Not lsEntidadTipo Is Nothing Then
            ' The item ids are cast directly to the entity-type enum, so the check-list ids must
            ' equal the enum values.
            lsEntidadTipoEnum = New List(Of enDBEntidadTipo)
            For Each simpleItemCheckList In lsEntidadTipo
                lsEntidadTipoEnum.Add(CType(simpleItemCheckList.ItemID, enDBEntidadTipo))
            Next
        End If

        If Not lsEntidad Is Nothing Then
            ' The id list is used only by the view 100 entry query. The original check-list, whose
            ' ItemTag holds the entity itself, is what ObtenerEntidadesPorSumario receives.
            lsEntidadComoId = New List(Of Integer)
            For Each simpleItemCheckList In lsEntidad
                lsEntidadComoId.Add(simpleItemCheckList.ItemID)
            Next
        End If

        ' Inicialización de Variables 
        dMontoDeCobros = -1D
        ' The output variables are reset to -1 before they are reused for each account.
        dMontoDePagos = -1D
        dTotalDeCobrosPagosAjustes = -1D
        dMontoDeTransferencias = -1D
        dMontoDeAjustes = -1D
        dSaldoRemanente = -1D
        simpleItemCheckList = Nothing

        ' The dictionary is keyed by account id, and every later step mutates its entries. Entidad
        ' rows, and the period and entry rows of each account, are written in the dictionary's
        ' enumeration order.
        dicEntidadDetallado = ObtenerEntidadesPorSumario(lsEntidadTipoEnum, lsEntidad, dtFechaInicial, dtFechaUltimo)

        ' Saldo del Periodo
        For Each entidadParaReporte As EntidadParaReporte In dicEntidadDetallado.Values
            ' This gives the whole-range totals for one account, filtered by client and provider
            ' ids. Only the four amounts and the total are kept on the account, and the remaining
            ' balance returned here is discarded.
            ObtenerEntidadValoresPorPeriodoPorReporte(entidadParaReporte.EntidadID, dtFechaInicial, dtFechaUltimo, _
                                                     lsClienteComoId, lsProveedorComoId, _
                                                     dMontoDeCobros, dMontoDePagos, dMontoDeTransferencias, dMontoDeAjustes, _
                                                     dTotalDeCobrosPagosAjustes, dSaldoRemanente)
            entidadParaReporte.Cobros = dMontoDeCobros
            entidadParaReporte.Pagos = dMontoDePagos
            entidadParaReporte.Transferencia = dMontoDeTransferencias
            entidadParaReporte.Ajuste = dMontoDeAjustes
            entidadParaReporte.Total = dTotalDeCobrosPagosAjustes
        Next

        ' Account rows are written in a separate pass after all totals are known. At this point
        ' NroRows is still 0 and NroApuntes holds only what earlier steps counted.
        For Each entidadParaReporte As EntidadParaReporte In dicEntidadDetallado.Values
            AgregarEntidad(dsEntidadDetallado, entidadParaReporte, bColoresNegativos)
        Next

        ' A view id outside 1, 2, 3 and 100 yields a DataSet with only caption, configuration and
        ' account rows.
        Select Case vista.ItemID
            Case 1
                ' 1. Detalle de entidades mensual.
                ManejarReporteEntidadesDetalladoMensualDataset(dsEntidadDetallado, dicEntidadDetallado, dtFechaInicial, dtFechaUltimo, lsClienteComoId, _
                                                               lsProveedorComoId, bColoresNegativos)
            Case 2
                ' 2. Detalle de entidades semanal.
                ManejarReporteEntidadesDetalladoSemanalDataset(dsEntidadDetallado, dicEntidadDetallado, dtFechaInicial, dtFechaUltimo, lsClienteComoId, _
                                                                lsProveedorComoId, bColoresNegativos)
            Case 3
                ' 3. Detalle de entidades diarios.
                ManejarReporteEntidadesDetalladoDiariosDataset(dsEntidadDetallado, dicEntidadDetallado, dtFechaInicial, dtFechaUltimo, lsClienteComoId, _
                                                               lsProveedorComoId, bColoresNegativos)

            Case 100
                ' 4. Detalle de entidades toda la tesoreria.
                ManejarReporteEntidadesDetalladoTodaLaTesoreriaDataset(dsEntidadDetallado, dicEntidadDetallado, dtFechaInicial, dtFechaUltimo, lsClienteComoId, _
                                                               lsProveedorComoId, lsEntidadTipoEnum, lsEntidadComoId, bColoresNegativos)

                ' The daily chart chosen for view 100 needs EntidadPeriodo rows, so the daily
                ' builder also runs here. It runs after the entry rows, and each builder keeps its
                ' own counter, so it does not disturb NroApuntes.
                If bIncluyeGrafico Then
                    ManejarReporteEntidadesDetalladoDiariosDataset(dsEntidadDetallado, dicEntidadDetallado, dtFechaInicial, dtFechaUltimo, lsClienteComoId, _
                                                                   lsProveedorComoId, bColoresNegativos)
                End If
                ' The account rows were written before the entries were counted. This pass copies
                ' the final NroApuntes into them, and only view 100 needs it because only that
                ' view counts entries.
                LlevarEntidadNroApuntes(dsEntidadDetallado, dicEntidadDetallado)

        End Select

        Return dsEntidadDetallado
    End Function

    Private Shared Sub ManejarReporteEntidadesDetalladoTodaLaTesoreriaDataset(ByVal dsEntidadDetallado As DataSet, _
                                                                              ByVal dicEntidadDetallado As Dictionary(Of Integer, EntidadParaReporte), _
                                                                              ByVal dtFechaInicial As DateTime, _
                                                                              ByVal dtFechaUltimo As DateTime, _
                                                                              ByVal lsClienteComoId As List(Of Integer), _
                                                                              ByVal lsProveedorComoId As List(Of Integer), _
                                                                              ByVal lsEntidadTipoEnum As List(Of enDBEntidadTipo), _
                                                                              ByVal lsEntidadComoId As List(Of Integer), _
                                                                              ByVal bColoresNegativos As Boolean)

        Dim entidadesApuntes As ApunteCollection = Nothing
        Dim entidadApunteEstatuses As ApunteEstatusCollection = Nothing
        Dim entidadApunteTipos As ApunteTipoCollection = Nothing
        Dim diccEstatusTextos As Dictionary(Of Integer, String) = Nothing
        Dim diccEstatusColor As Dictionary(Of Integer, String) = Nothing
        Dim entidadApunteTipo As ApunteTipoEntity = Nothing
        Dim entidadTextoEstatus As ApunteEstatusEntity = Nothing
        Dim entidadApunte As ApunteEntity = Nothing
        Dim empresaParaReporte As EmpresaSeleccionada = Nothing
        Dim entidadApunteParaReporte As EntidadParaReporte.EntidadAunte = Nothing
        Dim dicTipoApunteTextoParaReporte As Dictionary(Of Integer, String) = Nothing
        Dim entidadParaReporte As EntidadParaReporte = Nothing

        empresaParaReporte = SistemaPreferencias.EmpresaSeleccionada
        ' This maps each entry-type id to its caption. Ajuste and Rembolso use fixed text ids, and
        ' every other type uses its own language id. A type id repeated in the collection would
        ' make Add throw.
        dicTipoApunteTextoParaReporte = New Dictionary(Of Integer, String)
        entidadApunteTipos = ObtenerApunteTipos()
        For Each entidadApunteTipo In entidadApunteTipos
            Select Case entidadApunteTipo.IdapunteTipo
                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Ajuste
                    dicTipoApunteTextoParaReporte.Add(entidadApunteTipo.IdapunteTipo, TomarTexto(10034))
                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Rembolso
                    dicTipoApunteTextoParaReporte.Add(entidadApunteTipo.IdapunteTipo, TomarTexto(10035))
                Case Else
                    dicTipoApunteTextoParaReporte.Add(entidadApunteTipo.IdapunteTipo, TomarTexto(entidadApunteTipo.IdidiomaApunteTipo))
            End Select
        Next
        ' These sentinel keys are used only by the synthetic opening rows built below. -98 marks
        ' an account whose initial balance date falls inside the range and -97 marks a
        ' carried-over balance; both share one caption, while -99 is a bare "-".
        dicTipoApunteTextoParaReporte.Add(-97, TomarTexto(10041))
        dicTipoApunteTextoParaReporte.Add(-98, TomarTexto(10041))
        dicTipoApunteTextoParaReporte.Add(-99, "-")

        ' This maps each status id to its localized caption. The -99 key added after it gives the
        ' synthetic opening rows a "-" status.
        diccEstatusTextos = New Dictionary(Of Integer, String)
        entidadApunteEstatuses = ObtenerApunteEstatuses()
        For Each entidadTextoEstatus In entidadApunteEstatuses
            diccEstatusTextos.Add(entidadTextoEstatus.IdapunteEstatus, TomarTexto(entidadTextoEstatus.IdidiomaApunteEstatus))
        Next
        diccEstatusTextos.Add(-99, "-")

        ' Client, supplier, type and account filters are applied by the query itself. Rejected
        ' entries are left out, as in the account's totals and balance. Every entry returned
        ' must have a type and a status present in the two dictionaries above, or the lookups
        ' below throw KeyNotFoundException.
        entidadesApuntes = ObtenerApuntesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, dtFechaInicial, dtFechaUltimo, _
                                        Nothing, lsEntidadTipoEnum, lsEntidadComoId, _
                                        New List(Of enDBApunteEstatus)({enDBApunteEstatus.Pendiente, enDBApunteEstatus.Aplicado, enDBApunteEstatus.Retrasado}), _
                                        lsClienteComoId, lsProveedorComoId)

        ' Calculo de los Saldos Iniciales 
        For Each entidadParaReporte In dicEntidadDetallado.Values

            ' Every account gets exactly one opening row before its entries, and that row counts
            ' toward NroApuntes. The flag was set in ObtenerEntidadesPorSumario when the account's
            ' start date lies inside the range.
            If entidadParaReporte.SaldoInicialEsInPerido Then
                ' The opening row is dated on the account's own start date and carries its initial
                ' balance as an amount that moves the running balance. For example, SaldoActual 0
                ' and SaldoInicial 500 give a row with Saldo 500 and Remanente 500.
                entidadApunteParaReporte = New EntidadParaReporte.EntidadAunte(-1, CalendarioInfo.ObtenerFechaCorto(entidadParaReporte.FechaInicial), _
                                                   dicTipoApunteTextoParaReporte(-98), diccEstatusTextos(-99), TomarTexto(10043))
                entidadApunteParaReporte.ClienteProveedor = "-"
                entidadApunteParaReporte.Saldo = entidadParaReporte.SaldoInicial
                entidadParaReporte.SaldoActual += entidadApunteParaReporte.Saldo
                entidadParaReporte.NroApuntes += 1
                entidadApunteParaReporte.Remanente = entidadParaReporte.SaldoActual

                AgregarEntidadApunte(dsEntidadDetallado, entidadParaReporte.EntidadID, entidadApunteParaReporte, bColoresNegativos)
            Else
                ' The opening row is dated on the range start and carries a zero amount, so
                ' SaldoActual, the balance as of the day before the range, passes through
                ' unchanged. For example, a carried balance of 1200 shows Saldo 0 and Remanente
                ' 1200.
                entidadApunteParaReporte = New EntidadParaReporte.EntidadAunte(-1, CalendarioInfo.ObtenerFechaCorto(dtFechaInicial), _
                                                    dicTipoApunteTextoParaReporte(-97), diccEstatusTextos(-99), TomarTexto(66611))
                entidadApunteParaReporte.ClienteProveedor = "-"
                entidadApunteParaReporte.Saldo = 0
                entidadParaReporte.NroApuntes += 1
                entidadApunteParaReporte.Remanente = entidadParaReporte.SaldoActual

                AgregarEntidadApunte(dsEntidadDetallado, entidadParaReporte.EntidadID, entidadApunteParaReporte, bColoresNegativos)
            End If
        Next

        ' One entry can produce two rows: one for the destination account and, for a transfer, one
        ' for the origin account. Either side is skipped when its account is not in the
        ' dictionary. The running balance follows the order in which the query returns the
        ' entries.
        For Each entidadApunte In entidadesApuntes
            ' Proceso Apunte - Origen 
            If dicEntidadDetallado.ContainsKey(entidadApunte.IdentidadDestino) Then
                entidadParaReporte = dicEntidadDetallado(entidadApunte.IdentidadDestino)
                entidadApunteParaReporte = New EntidadParaReporte.EntidadAunte(entidadApunte.Idapunte, CalendarioInfo.ObtenerFechaCorto(entidadApunte.FechaApunte), _
                                                                            dicTipoApunteTextoParaReporte(entidadApunte.IdapunteTipo), diccEstatusTextos(entidadApunte.IdapunteEstatus), _
                                                                            entidadApunte.ConceptoApunte)

                ' The counterpart column shows the client for an income, the provider for an
                ' expense, and the origin account for a transfer. The null checks keep the
                ' navigation properties from being read when the foreign key is empty.
                Select Case entidadApunte.IdapunteTipo
                    Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Ingreso
                        If Not entidadApunte.TestCurrentFieldValueForNull(ApunteFieldIndex.IDCliente) Then
                            entidadApunteParaReporte.ClienteProveedor = entidadApunte.Cliente.NombreCliente
                        End If
                    Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Egreso
                        If Not entidadApunte.TestCurrentFieldValueForNull(ApunteFieldIndex.IDProveedor) Then
                            entidadApunteParaReporte.ClienteProveedor = entidadApunte.Proveedor.NombreProveedor
                        End If
                    Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Transferencia
                        If Not entidadApunte.TestCurrentFieldValueForNull(ApunteFieldIndex.IDEntidadOrigen) Then
                            entidadApunteParaReporte.ClienteProveedor = "[" & TomarTextoConArgs(12054, New String() {entidadApunte.EntidadOrigen.NombreEntidad}) & "]"
                        End If
                End Select

                ' This fallback shows "-" when none of the cases above set a counterpart name, for
                ' example an adjustment or an income without a client.
                If entidadApunteParaReporte.ClienteProveedor.Length = 0 Then
                    entidadApunteParaReporte.ClienteProveedor = "-"
                End If

                ' Income, transfer-in and adjustment amounts add to the balance, while expense and
                ' refund amounts are negated. For example, an expense of 30 becomes Saldo -30.
                Select Case entidadApunte.IdapunteTipo
                    Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Ingreso, GTAccesoCapaDatosSoporte.enDBApunteTipo.Transferencia, GTAccesoCapaDatosSoporte.enDBApunteTipo.Ajuste
                        entidadApunteParaReporte.Saldo = entidadApunte.SaldoApunte
                    Case GTAccesoCapaDatosSoporte.enDBApunteTipo.Egreso, GTAccesoCapaDatosSoporte.enDBApunteTipo.Rembolso
                        entidadApunteParaReporte.Saldo = -entidadApunte.SaldoApunte
                End Select

                ' This advances the running balance and stamps it on the row. For example, a
                ' balance of 100 followed by an expense of 30 gives Remanente 70, and the next
                ' entry starts from 70.
                entidadParaReporte.SaldoActual += entidadApunteParaReporte.Saldo
                entidadParaReporte.NroApuntes += 1
                entidadApunteParaReporte.Remanente = entidadParaReporte.SaldoActual

                AgregarEntidadApunte(dsEntidadDetallado, entidadParaReporte.EntidadID, entidadApunteParaReporte, bColoresNegativos)
            End If

            ' Proceso Apunte - Destino 
            If entidadApunte.IdapunteTipo = GTAccesoCapaDatosSoporte.enDBApunteTipo.Transferencia Then
                ' IdentidadOrigen is nullable. Calling .Value on it throws when it has no value,
                ' so every transfer the query returns must carry an origin account.
                If dicEntidadDetallado.ContainsKey(entidadApunte.IdentidadOrigen.Value) Then
                    entidadParaReporte = dicEntidadDetallado(entidadApunte.IdentidadOrigen.Value)
                    entidadApunteParaReporte = New EntidadParaReporte.EntidadAunte(entidadApunte.Idapunte, CalendarioInfo.ObtenerFechaCorto(entidadApunte.FechaApunte), _
                                                                            dicTipoApunteTextoParaReporte(entidadApunte.IdapunteTipo), diccEstatusTextos(entidadApunte.IdapunteEstatus), _
                                                                            entidadApunte.ConceptoApunte)
                    ' On the origin side, the counterpart text names the destination account
                    ' instead of the origin.
                    entidadApunteParaReporte.ClienteProveedor = "[" & TomarTextoConArgs(12055, New String() {entidadApunte.EntidadDestino.NombreEntidad}) & "]"

                    entidadApunteParaReporte.Saldo = -entidadApunte.SaldoApunte
                    entidadParaReporte.SaldoActual += entidadApunteParaReporte.Saldo
                    entidadParaReporte.NroApuntes += 1
                    entidadApunteParaReporte.Remanente = entidadParaReporte.SaldoActual

                    AgregarEntidadApunte(dsEntidadDetallado, entidadParaReporte.EntidadID, entidadApunteParaReporte, bColoresNegativos)
                End If
            End If
        Next

    End Sub

    Private Shared Sub ManejarReporteEntidadesDetalladoDiariosDataset(ByVal dsEntidadDetallado As DataSet, _
                                                                       ByVal dicEntidadDetallado As Dictionary(Of Integer, EntidadParaReporte), _
                                                                       ByVal dtFechaInicial As DateTime, _
                                                                       ByVal dtFechaUltimo As DateTime, _
                                                                       ByVal lsClienteComoId As List(Of Integer), _
                                                                       ByVal lsProveedorComoId As List(Of Integer), _
                                                                       ByVal bColoresNegativos As Boolean)

        Dim empresaParaReporte As EmpresaSeleccionada = Nothing
        Dim dtFecha As DateTime = New DateTime
        Dim entidadPeriodoParaReporte As EntidadParaReporte.EntidadPeriodo = Nothing
        Dim diaDeLaSemanaPeriodoNombre As String = String.Empty
        Dim dayDePeriodoNombreCorto As String = String.Empty
        Dim dMontoDeCobros As Double = -1
        Dim dMontoDePagos As Double = -1
        Dim dMontoDeTransferencias As Double = -1
        Dim dMontoDeAjustes As Double = -1
        Dim dTotalDeCobrosPagosAjustes As Double = -1
        Dim dSaldoRemanente As Double = -1

        empresaParaReporte = SistemaPreferencias.EmpresaSeleccionada
        ' The loop covers every day from the first date to the last, both inclusive. It produces
        ' no rows when the last date is earlier than the first.
        dtFecha = dtFechaInicial

        While dtFecha <= dtFechaUltimo
            ' Llevo el periodo corto (26.Jun.2007)
            diaDeLaSemanaPeriodoNombre = ObtenerDiaDeLaSemanaLargo(dtFecha.DayOfWeek) & _
                                    " (" & CalendarioInfo.ObtenerFechaCorto(dtFecha) & ")"
            ' An account appears only from its own start date onward, so an account opened in the
            ' middle of the range gets no rows for the days before it.
            For Each entidadParaReporte As EntidadParaReporte In dicEntidadDetallado.Values
                If entidadParaReporte.FechaInicial <= dtFecha Then
                    ' The short axis label is filled only on the account's start day and on the
                    ' last day of the range, leaving the chart's axis mostly unlabeled. The long
                    ' name, with the weekday and date, is set for every day.
                    If entidadParaReporte.FechaInicial = dtFecha Or dtFechaUltimo = dtFecha Then
                        dayDePeriodoNombreCorto = CalendarioInfo.ObtenerFechaMuyCorto(dtFecha)
                    Else
                        dayDePeriodoNombreCorto = String.Empty
                    End If

                    ' A daily period uses the same date as its start and its end.
                    entidadPeriodoParaReporte = _
                        New EntidadParaReporte.EntidadPeriodo(diaDeLaSemanaPeriodoNombre, dayDePeriodoNombreCorto, dtFecha, dtFecha)

                    ' The amounts are queried once per account per day. For example, a 365-day
                    ' range with 5 accounts makes 1825 calls. The results are read back from the
                    ' variables passed to the call.
                    ObtenerEntidadValoresPorPeriodoPorReporte(entidadParaReporte.EntidadID, dtFecha, dtFecha, _
                                             lsClienteComoId, lsProveedorComoId, _
                                             dMontoDeCobros, dMontoDePagos, dMontoDeTransferencias, dMontoDeAjustes, _
                                             dTotalDeCobrosPagosAjustes, dSaldoRemanente)
                    entidadPeriodoParaReporte.Cobros = dMontoDeCobros
                    entidadPeriodoParaReporte.Pagos = dMontoDePagos
                    entidadPeriodoParaReporte.Transferencia = dMontoDeTransferencias
                    entidadPeriodoParaReporte.Ajuste = dMontoDeAjustes
                    entidadPeriodoParaReporte.Total = dTotalDeCobrosPagosAjustes
                    entidadPeriodoParaReporte.Remanente = dSaldoRemanente
                    ' The counter is incremented before the row is added, so NroRow starts at 1
                    ' for each account.
                    entidadParaReporte.NroRows += 1

                    AgregarEntidadPeriodo(dsEntidadDetallado, entidadParaReporte.EntidadID, entidadParaReporte.NroRows, entidadPeriodoParaReporte, bColoresNegativos)
                End If
            Next
            dtFecha = dtFecha.AddDays(1)
        End While
    End Sub

    Private Shared Sub ManejarReporteEntidadesDetalladoSemanalDataset(ByVal dsEntidadDetallado As DataSet, _
                                                                      ByVal dicEntidadDetallado As Dictionary(Of Integer, EntidadParaReporte), _
                                                                      ByVal dtFechaInicial As DateTime, _
                                                                      ByVal dtFechaUltimo As DateTime, _
                                                                      ByVal lsClienteComoId As List(Of Integer), _
                                                                      ByVal lsProveedorComoId As List(Of Integer), _
                                                                      ByVal bColoresNegativos As Boolean)

        Dim empresaParaReporte As EmpresaSeleccionada = Nothing
        Dim dtFechaDesde As DateTime = New DateTime
        Dim dtFechaHasta As DateTime = New DateTime
        Dim bBajoFdT As Boolean = False
        Dim entidadPeriodoParaReporte As EntidadParaReporte.EntidadPeriodo = Nothing
        Dim iNumeroDelaSemana As Integer = -1
        Dim diaDeLaSemanaPeriodoNombre As String = String.Empty
        Dim mesDeLaSemanaPeriodoNombre As String = String.Empty
        Dim diaDeLaSemanaPeriodoNombreCorto As String = String.Empty
        Dim mesDeLaSemanaPeriodoNombreCorto As String = String.Empty
        Dim uciWeek As UltraCalendarInfo = Nothing
        Dim dMontoDeCobros As Double = -1
        Dim dMontoDePagos As Double = -1
        Dim dMontoDeTransferencias As Double = -1
        Dim dMontoDeAjustes As Double = -1
        Dim dTotalDeCobrosPagosAjustes As Double = -1
        Dim dSaldoRemanente As Double = -1

        empresaParaReporte = SistemaPreferencias.EmpresaSeleccionada
        dtFechaDesde = dtFechaInicial
        ' The first window runs from the start date to the week's last day as given by
        ' CalendarioInfo. It is cut back to the range end when that end comes sooner.
        dtFechaHasta = CalendarioInfo.ObtenerUltimoDiaDelSemana(dtFechaInicial)

        If dtFechaHasta > dtFechaUltimo Then
            dtFechaHasta = dtFechaUltimo
        End If

        bBajoFdT = False
        ' Week numbers come from an UltraCalendarInfo set to start weeks on Sunday. Format with
        ' "#00" pads them to two digits, so week 5 becomes "05".
        uciWeek = New UltraCalendarInfo
        uciWeek.FirstDayOfWeek = Infragistics.Win.UltraWinSchedule.FirstDayOfWeek.Sunday
        ' The exit test runs only after a window has been processed, so at least one window is
        ' always emitted, even when the range end is earlier than its start.
        While bBajoFdT = False
            ' Llevo el periodo corto (26.Jun.2007)
            iNumeroDelaSemana = uciWeek.GetWeekNumberForDate(dtFechaDesde)

            diaDeLaSemanaPeriodoNombre = Format(iNumeroDelaSemana, "#00") & " (" & CalendarioInfo.ObtenerFechaCorto(dtFechaDesde) & " - " & CalendarioInfo.ObtenerFechaCorto(dtFechaHasta) & ")"

            For Each entidadParaReporte As EntidadParaReporte In dicEntidadDetallado.Values
                ' An account gets a row for a week only if it had started by that week's last day.
                If entidadParaReporte.FechaInicial <= dtFechaHasta Then
                    ' The week number appears as the short label only on the account's odd rows.
                    ' Rows 1, 3 and 5 show it, while rows 2 and 4 stay blank.
                    If (entidadParaReporte.NroRows + 1) Mod 2 = 1 Then
                        diaDeLaSemanaPeriodoNombreCorto = Format(iNumeroDelaSemana, "#00")
                    Else
                        diaDeLaSemanaPeriodoNombreCorto = String.Empty
                    End If

                    ' When an account starts inside the window, the long label runs from the
                    ' account's start date to the window end and the short label becomes its month
                    ' abbreviation. The amounts are still queried over the whole window.
                    If entidadParaReporte.FechaInicial > dtFechaDesde Then
                        mesDeLaSemanaPeriodoNombre = CalendarioInfo.ObtenerMesDelAnoLargo(entidadParaReporte.FechaInicial.Month) & " (" & CalendarioInfo.ObtenerFechaCorto(entidadParaReporte.FechaInicial) & " - " & CalendarioInfo.ObtenerFechaCorto(dtFechaHasta) & ")"
                        mesDeLaSemanaPeriodoNombreCorto = CalendarioInfo.ObtenerMesDelAnoCorto(entidadParaReporte.FechaInicial.Month)
                    Else
                        mesDeLaSemanaPeriodoNombre = diaDeLaSemanaPeriodoNombre
                        mesDeLaSemanaPeriodoNombreCorto = diaDeLaSemanaPeriodoNombreCorto
                    End If

                    entidadPeriodoParaReporte = New EntidadParaReporte.EntidadPeriodo(mesDeLaSemanaPeriodoNombre, mesDeLaSemanaPeriodoNombreCorto, dtFechaDesde, dtFechaHasta)

                    ObtenerEntidadValoresPorPeriodoPorReporte(entidadParaReporte.EntidadID, dtFechaDesde, dtFechaHasta, _
                                             lsClienteComoId, lsProveedorComoId, _
                                             dMontoDeCobros, dMontoDePagos, dMontoDeTransferencias, dMontoDeAjustes, _
                                             dTotalDeCobrosPagosAjustes, dSaldoRemanente)
                    entidadPeriodoParaReporte.Cobros = dMontoDeCobros
                    entidadPeriodoParaReporte.Pagos = dMontoDePagos
                    entidadPeriodoParaReporte.Transferencia = dMontoDeTransferencias
                    entidadPeriodoParaReporte.Ajuste = dMontoDeAjustes
                    entidadPeriodoParaReporte.Total = dTotalDeCobrosPagosAjustes
                    entidadPeriodoParaReporte.Remanente = dSaldoRemanente
                    entidadParaReporte.NroRows += 1

                    AgregarEntidadPeriodo(dsEntidadDetallado, entidadParaReporte.EntidadID, entidadParaReporte.NroRows, entidadPeriodoParaReporte, bColoresNegativos)
                End If
            Next

            ' Calculo el valor para el nuevo periodo. 
            dtFechaDesde = dtFechaHasta.AddDays(1)
            ' Each following window starts the day after the previous one ends and ends seven days
            ' after the previous end. For example, with a range end three days past a week's end,
            ' that window is cut back to the range end. The window after it ends before it starts,
            ' which sets the exit flag.
            dtFechaHasta = dtFechaHasta.AddDays(7)
            If dtFechaHasta > dtFechaUltimo Then
                dtFechaHasta = dtFechaUltimo
                If dtFechaHasta < dtFechaDesde Then
                    bBajoFdT = True
                End If
            End If
        End While
    End Sub

    Private Shared Sub ManejarReporteEntidadesDetalladoMensualDataset(ByVal dsEntidadDetallado As DataSet, _
                                                                      ByVal dicEntidadDetallado As Dictionary(Of Integer, EntidadParaReporte), _
                                                                      ByVal dtFechaInicial As DateTime, _
                                                                      ByVal dtFechaUltimo As DateTime, _
                                                                      ByVal lsClienteComoId As List(Of Integer), _
                                                                      ByVal lsProveedorComoId As List(Of Integer), _
                                                                      ByVal bColoresNegativos As Boolean)

        Dim empresaParaReporte As EmpresaSeleccionada = Nothing
        Dim dtFechaDesde As DateTime = New DateTime
        Dim dtFechaHasta As DateTime = New DateTime
        Dim bBajoFdT As Boolean = False
        Dim entidadParaReporte As EntidadParaReporte = Nothing
        Dim entidadPeriodoParaReporte As EntidadParaReporte.EntidadPeriodo = Nothing
        Dim mesDeLaSemanaPeriodoNombre As String = String.Empty
        Dim mesDeLaSemanaPeriodoNombreCorto As String = String.Empty
        Dim periodoNombre As String = String.Empty
        Dim periodoNombreCorto As String = String.Empty
        Dim dMontoDeCobros As Double = -1
        Dim dMontoDePagos As Double = -1
        Dim dMontoDeTransferencias As Double = -1
        Dim dMontoDeAjustes As Double = -1
        Dim dTotalDeCobrosPagosAjustes As Double = -1
        Dim dSaldoRemanente As Double = -1

        empresaParaReporte = SistemaPreferencias.EmpresaSeleccionada
        dtFechaDesde = dtFechaInicial
        ' The first window runs from the start date to the last day of its month as given by
        ' CalendarioInfo, cut back to the range end when that end comes sooner.
        dtFechaHasta = CalendarioInfo.ObtenerUltimoDiaDelMes(dtFechaInicial)

        If dtFechaHasta > dtFechaUltimo Then
            dtFechaHasta = dtFechaUltimo
        End If

        bBajoFdT = False
        ' The exit test runs after each window, so at least one month is emitted.
        While bBajoFdT = False
            ' The window is named after the month of its first day and labeled with the window's
            ' actual dates, so a partial first or last month shows its real bounds.
            periodoNombre = CalendarioInfo.ObtenerMesDelAnoLargo(dtFechaDesde.Month) & _
                                                           " (" & CalendarioInfo.ObtenerFechaCorto(dtFechaDesde) & " - " & CalendarioInfo.ObtenerFechaCorto(dtFechaHasta) & ")"
            periodoNombreCorto = CalendarioInfo.ObtenerMesDelAnoCorto(dtFechaDesde.Month)

            For Each entidadParaReporte In dicEntidadDetallado.Values
                ' An account gets a row only if it had started by the end of the month window.
                If entidadParaReporte.FechaInicial <= dtFechaHasta Then
                    ' An account that starts inside the window is labeled from its own start date
                    ' to the window end, under its start month. Its amounts still cover the whole
                    ' window.
                    If entidadParaReporte.FechaInicial > dtFechaDesde Then
                        mesDeLaSemanaPeriodoNombre = CalendarioInfo.ObtenerMesDelAnoLargo(entidadParaReporte.FechaInicial.Month) & " (" & CalendarioInfo.ObtenerFechaCorto(entidadParaReporte.FechaInicial) & " - " & CalendarioInfo.ObtenerFechaCorto(dtFechaHasta) & ")"
                        mesDeLaSemanaPeriodoNombreCorto = CalendarioInfo.ObtenerMesDelAnoCorto(entidadParaReporte.FechaInicial.Month)
                    Else
                        mesDeLaSemanaPeriodoNombre = periodoNombre
                        mesDeLaSemanaPeriodoNombreCorto = periodoNombreCorto
                    End If
                    ' The amounts for the account over this window come from the query just below.
                    ' As with the other views, its results are read back from the variables passed
                    ' to it.
                    entidadPeriodoParaReporte = New EntidadParaReporte.EntidadPeriodo(mesDeLaSemanaPeriodoNombre, mesDeLaSemanaPeriodoNombreCorto, dtFechaDesde, dtFechaHasta)

                    ' Cobros, Pagos
                    ObtenerEntidadValoresPorPeriodoPorReporte(entidadParaReporte.EntidadID, dtFechaDesde, dtFechaHasta, _
                        lsClienteComoId, lsProveedorComoId, _
                         dMontoDeCobros, dMontoDePagos, dMontoDeTransferencias, dMontoDeAjustes, _
                         dTotalDeCobrosPagosAjustes, dSaldoRemanente)
                    entidadPeriodoParaReporte.Cobros = dMontoDeCobros
                    entidadPeriodoParaReporte.Pagos = dMontoDePagos
                    entidadPeriodoParaReporte.Transferencia = dMontoDeTransferencias
                    entidadPeriodoParaReporte.Ajuste = dMontoDeAjustes
                    entidadPeriodoParaReporte.Total = dTotalDeCobrosPagosAjustes
                    entidadPeriodoParaReporte.Remanente = dSaldoRemanente
                    ' The counter is incremented before the row is added, so each account's NroRow
                    ' runs 1, 2, 3 in month order.
                    entidadParaReporte.NroRows += 1

                    AgregarEntidadPeriodo(dsEntidadDetallado, entidadParaReporte.EntidadID, entidadParaReporte.NroRows, entidadPeriodoParaReporte, bColoresNegativos)
                End If
            Next

            ' Calculo el valor para el nuevo periodo. 
            dtFechaDesde = dtFechaHasta.AddDays(1)
            ' The next window is the following full month, cut back to the range end. For example,
            ' a range from mid-month to mid-month two months later gives three windows: the rest
            ' of the first month, one full month, and the start of the last month up to the range
            ' end. The fourth window would end before it starts, which stops the loop.
            dtFechaHasta = CalendarioInfo.ObtenerUltimoDiaDelMes(dtFechaDesde)
            If dtFechaHasta > dtFechaUltimo Then
                dtFechaHasta = dtFechaUltimo
                If dtFechaHasta < dtFechaDesde Then
                    bBajoFdT = True
                End If
            End If

        End While
    End Sub

    Private Shared Sub AgregarReporteTextos(ByRef ds As DataSet, _
                                               ByVal vista As SimpleItem)
        ' The single caption row is read by the report definitions for every heading. Entity type
        ' and entry type share one caption, and so do the balance column and the chart's Y axis.
        Dim row As DataRow = ds.Tables(RPTT_Texto).NewRow
        row.Item(RPTI_TextoNro) = TomarTexto(10030)
        row.Item(RPTI_TextoEntidadTipo) = TomarTexto(12017)
        row.Item(RPTI_TextoCobros) = TomarTexto(12002)
        row.Item(RPTI_TextoPagos) = TomarTexto(12001)
        row.Item(RPTI_TextoTransferencias) = TomarTexto(10031)
        row.Item(RPTI_TextoAjustes) = TomarTexto(10032)
        row.Item(RPTI_TextoTotal) = TomarTexto(12029)
        row.Item(RPTI_TextoEntidadTotal) = TomarTexto(12053)

        ' The period heading depends on the view. View 100 and any other id leave it empty because
        ' they list no periods.
        Select Case vista.ItemID
            Case 1
                row.Item(RPTI_TextoPeriodo) = TomarTexto(36401)
            Case 2
                row.Item(RPTI_TextoPeriodo) = TomarTexto(36400)
            Case 3
                row.Item(RPTI_TextoPeriodo) = TomarTexto(36402)
            Case Else
                row.Item(RPTI_TextoPeriodo) = String.Empty
        End Select

        row.Item(RPTI_TextoRemanente) = TomarTexto(12030)
        row.Item(RPTI_TextoFecha) = TomarTexto(12016)
        row.Item(RPTI_TextoApunteTipo) = TomarTexto(12017)
        row.Item(RPTI_TextoEstatus) = TomarTexto(12025)
        row.Item(RPTI_TextoConcepto) = TomarTexto(12024)
        row.Item(RPTI_TextoClienteOProveedor) = TomarTexto(12021)
        row.Item(RPTI_TextoSaldo) = TomarTexto(12026)

        row.Item(RPTI_TextoAxisY) = TomarTexto(12026)
        row.Item(RPTI_TextoTextoNingunApunteParaElPeriodo) = TomarTexto(66012)

        ds.Tables(RPTT_Texto).Rows.Add(row)
    End Sub

    Private Shared Sub AgregarReporteConfiguracion(ByRef ds As DataSet, _
                                                    ByVal bIncluyeGrafico As Boolean, _
                                                    ByVal bEsPeriodo As Boolean)
        ' This single row tells the report definitions whether a chart is included and whether the
        ' view lists periods.
        Dim row As DataRow = ds.Tables(RPTT_Configuracion).NewRow
        row.Item(RPTI_IncluyeGrafico) = bIncluyeGrafico
        row.Item(RPTI_EsPeridodo) = bEsPeriodo
        ds.Tables(RPTT_Configuracion).Rows.Add(row)
    End Sub

    Private Shared Function ObtenerEntidadesPorSumario(ByVal lsEntidadTipoEnum As List(Of enDBEntidadTipo), _
                                                       ByVal lsEntidad As List(Of SimpleItemCheckList), _
                                                       ByVal dtFechaInicial As DateTime, _
                                                       ByVal dtFechaUltimo As DateTime) As Dictionary(Of Integer, EntidadParaReporte)

        Dim entidadesPorSumario As EntidadCollection = Nothing
        Dim dicEntidadesDetallado As Dictionary(Of Integer, EntidadParaReporte) = Nothing
        Dim entidad As EntidadEntity = Nothing
        Dim lsEntidadTipoEntidad As List(Of enDBEntidadTipo) = Nothing
        Dim strEntidadTipoTextos As String = String.Empty
        Dim strEntidadTipoEmpresarial As String = String.Empty
        Dim strEntidadTipoPersonal As String = String.Empty
        Dim sheckList As SimpleItemCheckList = Nothing
        Dim entidadesSumarioParaReporte As EntidadParaReporte = Nothing

        entidadesPorSumario = Nothing
        entidad = Nothing
        lsEntidadTipoEntidad = Nothing

        ' Both type captions are looked up once and reused for every account.
        strEntidadTipoEmpresarial = TomarTexto(10014)
        strEntidadTipoPersonal = TomarTexto(10015)

        ' Two sources of accounts exist. If an explicit account list is given, it wins and any
        ' type filter is ignored. Otherwise every account of the filtered types, or of both types,
        ' is loaded for the selected company.
        dicEntidadesDetallado = New Dictionary(Of Integer, EntidadParaReporte)
        If Not lsEntidad Is Nothing Then
            For Each sheckList In lsEntidad
                ' Each check-list item must carry its EntidadEntity in ItemTag, otherwise CType
                ' throws.
                entidad = CType(sheckList.ItemTag, EntidadEntity)
                ' An account of any type other than these two keeps whatever type text was last
                ' assigned.
                Select Case entidad.IdentidadTipo
                    Case enDBEntidadTipo.Empresarial
                        strEntidadTipoTextos = strEntidadTipoEmpresarial
                    Case enDBEntidadTipo.Personal
                        strEntidadTipoTextos = strEntidadTipoPersonal
                End Select

                ' Inactive accounts are kept in the report, and their names are shown in square
                ' brackets.
                If entidad.EsActivoEntidad Then
                    dicEntidadesDetallado.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, _
                                                                     entidad.SecuenciaEntidad, _
                                                                     strEntidadTipoTextos, _
                                                                     entidad.NombreEntidad))
                Else
                    dicEntidadesDetallado.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, _
                                                                     entidad.SecuenciaEntidad, _
                                                                     strEntidadTipoTextos, _
                                                                     "[" & entidad.NombreEntidad & "]"))
                End If

                ' Calculo del saldo inicial 
                dicEntidadesDetallado(entidad.Identidad).SaldoActual = ObtenerEntidadSaldoPorFecha(entidad.Identidad, dtFechaInicial.AddDays(-1))
                ' SaldoActual has just been set to the account's balance as of the day before the
                ' range, which is the starting point for view 100's running balance. The dates and
                ' counters below must be set before any view builder reads them.
                dicEntidadesDetallado(entidad.Identidad).FechaInicial = entidad.FechaInicialEntidad
                dicEntidadesDetallado(entidad.Identidad).SaldoInicial = entidad.SaldoInicialEntidad
                dicEntidadesDetallado(entidad.Identidad).NroRows = 0
                ' An account whose start date lies inside the range is flagged, which makes view
                ' 100 emit its initial-balance opening row. In this branch its initial balance is
                ' also added to Cobros when non-negative, or to Pagos when negative.
                If entidad.FechaInicialEntidad >= dtFechaInicial And entidad.FechaInicialEntidad <= dtFechaUltimo Then
                    dicEntidadesDetallado(entidad.Identidad).SaldoInicialEsInPerido = True
                    If entidad.SaldoInicialEntidad >= 0 Then
                        entidadesSumarioParaReporte = dicEntidadesDetallado(entidad.Identidad)
                        entidadesSumarioParaReporte.Cobros += entidad.SaldoInicialEntidad
                    Else
                        entidadesSumarioParaReporte = dicEntidadesDetallado(entidad.Identidad)
                        entidadesSumarioParaReporte.Pagos += entidad.SaldoInicialEntidad
                    End If
                End If
            Next
        Else
            lsEntidadTipoEntidad = New List(Of enDBEntidadTipo)
            ' Without a type filter, both known account types are loaded.
            If lsEntidadTipoEnum Is Nothing Then
                lsEntidadTipoEntidad.Add(enDBEntidadTipo.Empresarial)
                lsEntidadTipoEntidad.Add(enDBEntidadTipo.Personal)
            Else
                lsEntidadTipoEntidad.AddRange(lsEntidadTipoEnum)
            End If

            For Each entidadtipoid As Integer In lsEntidadTipoEntidad
                ' Each type is loaded separately for the selected company. An account returned
                ' under two types would make the Add below throw on its duplicate id.
                entidadesPorSumario = ObtenerEntidades(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, entidadtipoid, True, True)
                For Each entidad In entidadesPorSumario
                    Select Case entidad.IdentidadTipo
                        Case enDBEntidadTipo.Empresarial
                            strEntidadTipoTextos = strEntidadTipoEmpresarial
                        Case enDBEntidadTipo.Personal
                            strEntidadTipoTextos = strEntidadTipoPersonal
                    End Select

                    ' As in the explicit-list branch, inactive accounts are kept, and their names
                    ' are wrapped in brackets.
                    If entidad.EsActivoEntidad Then
                        dicEntidadesDetallado.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, _
                                                                         entidad.SecuenciaEntidad, _
                                                                         strEntidadTipoTextos, _
                                                                         entidad.NombreEntidad))
                    Else
                        dicEntidadesDetallado.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, _
                                                                         entidad.SecuenciaEntidad, _
                                                                         strEntidadTipoTextos, _
                                                                         "[" & entidad.NombreEntidad & "]"))
                    End If

                    ' Saldo inicial en periodo.
                    If entidad.FechaInicialEntidad >= dtFechaInicial And entidad.FechaInicialEntidad <= dtFechaUltimo Then
                        ' Here the flag is set explicitly in both directions, so an account that
                        ' starts outside the range gets the carried-balance opening row in view
                        ' 100.
                        dicEntidadesDetallado(entidad.Identidad).SaldoInicialEsInPerido = True
                    Else
                        dicEntidadesDetallado(entidad.Identidad).SaldoInicialEsInPerido = False
                    End If

                    ' El saldo inicial con valor del dia anterior. 
                    dicEntidadesDetallado(entidad.Identidad).SaldoActual = ObtenerEntidadSaldoPorFecha(entidad.Identidad, dtFechaInicial.AddDays(-1))
                    ' The balance, start date, initial balance and row counter are set as in the
                    ' explicit-list branch. SaldoActual is the balance as of the day before the
                    ' range.
                    dicEntidadesDetallado(entidad.Identidad).FechaInicial = entidad.FechaInicialEntidad
                    dicEntidadesDetallado(entidad.Identidad).SaldoInicial = entidad.SaldoInicialEntidad
                    dicEntidadesDetallado(entidad.Identidad).NroRows = 0
                Next
            Next
        End If
        Return dicEntidadesDetallado
    End Function

''' <summary>
''' This adds one account summary row. A negative amount is shown in the user's negative color only
''' when bColoresNegativos is set, otherwise in black, and zero is always black.
''' </summary>
Private Shared Sub AgregarEntidad(ByRef ds As DataSet, ByVal entidadSumraio As EntidadParaReporte, bColoresNegativos As Boolean)
Dim row As DataRow = Nothing
Dim usuarioConectado As UsuarioConectado = Nothing

' The connected user supplies the color used for negative amounts.
usuarioConectado = SistemaPreferencias.UsuarioConectado

row = ds.Tables(RPTT_Entidad).NewRow
row.Item(RPTI_IDEntidad) = entidadSumraio.EntidadID
' The counts are copied as they stand when the row is created. LlevarEntidadNroApuntes later
' rewrites NroApuntes for view 100.
row.Item(RPTI_NroRows) = entidadSumraio.NroRows
row.Item(RPTI_NroApuntes) = entidadSumraio.NroApuntes

' A sequence of zero or less shows "-" instead of a number.
If entidadSumraio.Nro > 0 Then
row.Item(RPTI_Nro) = entidadSumraio.Nro.ToString
Else
row.Item(RPTI_Nro) = "-"
End If

row.Item(RPTI_EntidadTipo) = entidadSumraio.EntidadTipo
row.Item(RPTI_Nombre) = entidadSumraio.Nombre

' Each ValorConColor carries the raw value, its money text and a color, so the report can both
' format and color the cell.
If entidadSumraio.Cobros < 0 And bColoresNegativos Then
row.Item(RPTI_Cobros) = New ValorConColor(entidadSumraio.Cobros, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumraio.Cobros), usuarioConectado.ColorParaRemanentesNegativos)
Else
row.Item(RPTI_Cobros) = New ValorConColor(entidadSumraio.Cobros, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumraio.Cobros), Color.Black)
End If

If entidadSumraio.Pagos < 0 And bColoresNegativos Then
row.Item(RPTI_Pagos) = New ValorConColor(entidadSumraio.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumraio.Pagos), usuarioConectado.ColorParaRemanentesNegativos)
Else
row.Item(RPTI_Pagos) = New ValorConColor(entidadSumraio.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumraio.Pagos), Color.Black)
End If

If entidadSumraio.Transferencia < 0 And bColoresNegativos Then
row.Item(RPTI_Transferencias) = New ValorConColor(entidadSumraio.Transferencia, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumraio.Transferencia), usuarioConectado.ColorParaRemanentesNegativos)
Else
row.Item(RPTI_Transferencias) = New ValorConColor(entidadSumraio.Transferencia, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumraio.Transferencia), Color.Black)
End If

If entidadSumraio.Ajuste < 0 And bColoresNegativos Then
row.Item(RPTI_Ajustes) = New ValorConColor(entidadSumraio.Ajuste, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumraio.Ajuste), usuarioConectado.ColorParaRemanentesNegativos)
Else
row.Item(RPTI_Ajustes) = New ValorConColor(entidadSumraio.Ajuste, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumraio.Ajuste), Color.Black)
End If

' The total column is the sum of the four amount fields on the account, not its Total property.
' For example, Cobros 100, Pagos -40, Transferencia 0 and Ajuste -5 give 55.
If entidadSumraio.Cobros + entidadSumraio.Pagos + entidadSumraio.Transferencia + entidadSumraio.Ajuste < 0 And bColoresNegativos Then
row.Item(RPTI_Total) = New ValorConColor(entidadSumraio.Cobros + entidadSumraio.Pagos + entidadSumraio.Transferencia + entidadSumraio.Ajuste, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumraio.Cobros + entidadSumraio.Pagos + entidadSumraio.Transferencia + entidadSumraio.Ajuste), usuarioConectado.ColorParaRemanentesNegativos)
Else
row.Item(RPTI_Total) = New ValorConColor(entidadSumraio.Cobros + entidadSumraio.Pagos + entidadSumraio.Transferencia + entidadSumraio.Ajuste, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumraio.Cobros + entidadSumraio.Pagos + entidadSumraio.Transferencia + entidadSumraio.Ajuste), Color.Black)
End If

ds.Tables(RPTT_Entidad).Rows.Add(row)
End Sub

    ''' <summary>
    ''' This finds each account row's dictionary entry by IDEntidad. Every row was created from this
    ''' same dictionary, so the lookup finds a key for each of them.
    ''' </summary>
    Private Shared Sub LlevarEntidadNroApuntes(ByRef ds As DataSet, ByVal dicEntidadDetallado As Dictionary(Of Integer, EntidadParaReporte))
        Dim rowEntidadField As DataRow = Nothing
        Dim entidadParaReporte As EntidadParaReporte = Nothing

        For Each row As DataRow In ds.Tables(RPTT_Entidad).Rows
            entidadParaReporte = dicEntidadDetallado(CType(row.Item(RPTI_IDEntidad), Integer))
            row.Item(RPTI_NroApuntes) = entidadParaReporte.NroApuntes
        Next
    End Sub

    ''' <summary>
    ''' This adds one period row for an account, linked to it through IDEntidadLink. Its six amounts
    ''' follow the same coloring rule as the account row.
    ''' </summary>
    Private Shared Sub AgregarEntidadPeriodo(ByRef ds As DataSet, ByVal iIDEntidad As Integer, ByVal iNroRow As Integer, ByVal entidadPeriodo As EntidadParaReporte.EntidadPeriodo, ByVal bColoresNegativos As Boolean)
        Dim row As DataRow = Nothing
        Dim usuarioConectado As UsuarioConectado = Nothing

        usuarioConectado = SistemaPreferencias.UsuarioConectado

        row = ds.Tables(RPTT_EntidadPeriodo).NewRow
        row.Item(RPTI_IDEntidadLink) = iIDEntidad
        ' The row number is the account's NroRows after the increment, which gives a 1-based
        ' sequence per account.
        row.Item(RPTI_NroRow) = iNroRow
        row.Item(RPTI_Periodo) = entidadPeriodo.PeriodoNombre
        row.Item(RPTI_PeriodoCorto) = entidadPeriodo.PeriodoNombreCorto

        ' Unlike the account row, the total here is the Total value the query returned, not a sum
        ' of the four columns.
        If entidadPeriodo.Cobros < 0 And bColoresNegativos Then
            row.Item(RPTI_Cobros) = New ValorConColor(entidadPeriodo.Cobros, PresentacionNumeros.GetDoubleAsMoneyString(entidadPeriodo.Cobros), usuarioConectado.ColorParaRemanentesNegativos)
        Else
            row.Item(RPTI_Cobros) = New ValorConColor(entidadPeriodo.Cobros, PresentacionNumeros.GetDoubleAsMoneyString(entidadPeriodo.Cobros), Color.Black)
        End If

        If entidadPeriodo.Pagos < 0 And bColoresNegativos Then
            row.Item(RPTI_Pagos) = New ValorConColor(entidadPeriodo.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadPeriodo.Pagos), usuarioConectado.ColorParaRemanentesNegativos)
        Else
            row.Item(RPTI_Pagos) = New ValorConColor(entidadPeriodo.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadPeriodo.Pagos), Color.Black)
        End If

        If entidadPeriodo.Transferencia < 0 And bColoresNegativos Then
            row.Item(RPTI_Transferencias) = New ValorConColor(entidadPeriodo.Transferencia, PresentacionNumeros.GetDoubleAsMoneyString(entidadPeriodo.Transferencia), usuarioConectado.ColorParaRemanentesNegativos)
        Else
            row.Item(RPTI_Transferencias) = New ValorConColor(entidadPeriodo.Transferencia, PresentacionNumeros.GetDoubleAsMoneyString(entidadPeriodo.Transferencia), Color.Black)
        End If

        If entidadPeriodo.Ajuste < 0 And bColoresNegativos Then
            row.Item(RPTI_Ajustes) = New ValorConColor(entidadPeriodo.Ajuste, PresentacionNumeros.GetDoubleAsMoneyString(entidadPeriodo.Ajuste), usuarioConectado.ColorParaRemanentesNegativos)
        Else
            row.Item(RPTI_Ajustes) = New ValorConColor(entidadPeriodo.Ajuste, PresentacionNumeros.GetDoubleAsMoneyString(entidadPeriodo.Ajuste), Color.Black)
        End If

        If entidadPeriodo.Total < 0 And bColoresNegativos Then
            row.Item(RPTI_Total) = New ValorConColor(entidadPeriodo.Total, PresentacionNumeros.GetDoubleAsMoneyString(entidadPeriodo.Total), usuarioConectado.ColorParaRemanentesNegativos)
        Else
            row.Item(RPTI_Total) = New ValorConColor(entidadPeriodo.Total, PresentacionNumeros.GetDoubleAsMoneyString(entidadPeriodo.Total), Color.Black)
        End If

        If entidadPeriodo.Remanente < 0 And bColoresNegativos Then
            row.Item(RPTI_Remanente) = New ValorConColor(entidadPeriodo.Remanente, PresentacionNumeros.GetDoubleAsMoneyString(entidadPeriodo.Remanente), usuarioConectado.ColorParaRemanentesNegativos)
        Else
            row.Item(RPTI_Remanente) = New ValorConColor(entidadPeriodo.Remanente, PresentacionNumeros.GetDoubleAsMoneyString(entidadPeriodo.Remanente), Color.Black)
        End If

        ds.Tables(RPTT_EntidadPeriodo).Rows.Add(row)
    End Sub

    ''' <summary>
    ''' This adds one entry row for an account, including the synthetic opening rows, which use -1
    ''' as their entry id. The amount and the running balance follow the same coloring rule as the
    ''' other rows.
    ''' </summary>
    Private Shared Sub AgregarEntidadApunte(ByRef ds As DataSet, ByVal iIDEntidad As Integer, ByVal entidadApunte As EntidadParaReporte.EntidadAunte, ByVal bColoresNegativos As Boolean)
        Dim row As DataRow = Nothing
        Dim usuarioConectado As UsuarioConectado = Nothing

        usuarioConectado = SistemaPreferencias.UsuarioConectado

        row = ds.Tables(RPTT_EntidadApunte).NewRow
        row.Item(RPTI_IDEntidadLink) = iIDEntidad
        ' A -1 here marks an opening-balance row, not a stored entry.
        row.Item(RPTI_IDApunte) = entidadApunte.IDApunte
        row.Item(RPTI_Fecha) = entidadApunte.Fecha
        row.Item(RPTI_Tipo) = entidadApunte.Tipo
        row.Item(RPTI_Estatus) = entidadApunte.Estatus
        row.Item(RPTI_Concepto) = entidadApunte.Concepto
        row.Item(RPTI_ClienteProveedor) = entidadApunte.ClienteProveedor
        ' A negative amount or a negative running balance gets the user's negative color only when
        ' bColoresNegativos is set.
        If entidadApunte.Saldo < 0 And bColoresNegativos Then
            row.Item(RPTI_Saldo) = New ValorConColor(entidadApunte.Saldo, PresentacionNumeros.GetDoubleAsMoneyString(entidadApunte.Saldo), usuarioConectado.ColorParaRemanentesNegativos)
        Else
            row.Item(RPTI_Saldo) = New ValorConColor(entidadApunte.Saldo, PresentacionNumeros.GetDoubleAsMoneyString(entidadApunte.Saldo), Color.Black)
        End If

        If entidadApunte.Remanente < 0 And bColoresNegativos Then
            row.Item(RPTI_Remanente) = New ValorConColor(entidadApunte.Remanente, PresentacionNumeros.GetDoubleAsMoneyString(entidadApunte.Remanente), usuarioConectado.ColorParaRemanentesNegativos)
        Else
            row.Item(RPTI_Remanente) = New ValorConColor(entidadApunte.Remanente, PresentacionNumeros.GetDoubleAsMoneyString(entidadApunte.Remanente), Color.Black)
        End If

        ds.Tables(RPTT_EntidadApunte).Rows.Add(row)
    End Sub
End Class
