' Builds a treasury forecast report. It fills a DataSet, whose tables come from an XML schema,
' with localized captions, a configuration row, one row per day, week or month of a treasury
' period, a header row, a totals row and, optionally, a per-entity summary. It then binds that
' DataSet to a report manager and renders the first report. CrearReportePrevisionTesoreria is the
' only public entry point; it calls ManejarReportePrevisionTesoreriaDataset, which sends the
' chosen view to one of three period builders. Each builder appends rows through AgregarPeriodo
' and ends with AgregarCabacera and AgregarSaldoTotal. Money cells hold ValorConColor objects that
' pair the number, its money-formatted text and a colour, so negative amounts can be highlighted
' on request.
Imports System.IO
Imports PerpetuumSoft.Reporting.Components
Imports Infragistics.Win.UltraWinSchedule
Imports MitaVo
Imports RalvoNia
Imports AlroVio
Imports GTAccesoCapaDatosSoporte
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses

''' <summary>
''' Holds only Shared members, so it is used without creating an instance; the fields below are
''' never reassigned after initialisation.
''' </summary>
Public Class ReportePrevisionTesoreria

  ''' <summary>
  ''' Name under which the DataSet is registered with the report manager; the report layouts must
  ''' refer to their data by this name.
  ''' </summary>
  Private Const RPTDS_PrevisionTesoreria As String = "dsPrevisionTesoreria"
  ''' <summary>
  ''' Table names (RPTT_) must match the tables declared in the XML schema loaded in
  ''' ManejarReportePrevisionTesoreriaDataset; DataSet.Tables returns Nothing for an unknown name,
  ''' so a mismatch fails at the first NewRow call on that table.
  ''' </summary>
  Private Const RPTT_Texto As String = "Texto"
  Private Const RPTT_Configuracion As String = "Configuracion"
  Private Const RPTT_PrevisionTesoreriaCabacera As String = "PrevisionTesoreriaCabacera"
  Private Const RPTT_PrevisionTesoreria As String = "PrevisionTesoreria"
  Private Const RPTT_PrevisionTesoreriaTotal As String = "PrevisionTesoreriaTotal"
  Private Const RPTT_EntidadSumario As String = "EntidadSumario"

  ''' <summary>
  ''' Column names (RPTI_) inside those tables; each must exist in the schema, since setting a
  ''' DataRow item by an unknown column name throws ArgumentException.
  ''' </summary>
  Private Const RPTI_TextoPrevisionTesoreria As String = "TextoPrevisionTesoreria"
  Private Const RPTI_TextoPeriodo As String = "TextoPeriodo"
  Private Const RPTI_TextoCobros As String = "TextoCobros"
  Private Const RPTI_TextoPagos As String = "TextoPagos"
  Private Const RPTI_TextoTotal As String = "TextoTotal"
  Private Const RPTI_TextoBanco As String = "TextoBanco"
  Private Const RPTI_TextoCaja As String = "TextoCaja"
  Private Const RPTI_TextoRemanente As String = "TextoRemanente"
  Private Const RPTI_TextoTotalSaldo As String = "TextoTotalSaldo"
  Private Const RPTI_TextoAxisY As String = "TextoAxisY"
  Private Const RPTI_TextoEntidadesSumario As String = "TextoEntidadesSumario"
  Private Const RPTI_TextoNro As String = "TextoNro"
  Private Const RPTI_TextoTipo As String = "TextoTipo"
  Private Const RPTI_TextoNombre As String = "TextoNombre"
  Private Const RPTI_TextoTransferencias As String = "TextoTransferencias"
  Private Const RPTI_TextoAjustes As String = "TextoAjustes"
  Private Const RPTI_IncluyeGrafico As String = "IncluyeGrafico"
  Private Const RPTI_NroRows As String = "NroRows"
  Private Const RPTI_Vista As String = "Vista"
  Private Const RPTI_Periodo As String = "Periodo"
  Private Const RPTI_PeriodoCorta As String = "PeriodoCorta"
  Private Const RPTI_NroRow As String = "NroRow"
  Private Const RPTI_Cobro As String = "Cobro"
  Private Const RPTI_Pago As String = "Pago"
  Private Const RPTI_Total As String = "Total"
  Private Const RPTI_Banco As String = "Banco"
  Private Const RPTI_Caja As String = "Caja"
  Private Const RPTI_Remanente As String = "Remanente"
  Private Const RPTI_CobroTotal As String = "CobroTotal"
  Private Const RPTI_PagoTotal As String = "PagoTotal"
  Private Const RPTI_TotalTotal As String = "TotalTotal"
  Private Const RPTI_BancoTotal As String = "BancoTotal"
  Private Const RPTI_CajaTotal As String = "CajaTotal"
  Private Const RPTI_RemanenteTotal As String = "RemanenteTotal"
  Private Const RPTI_IDEntidad As String = "IDEntidad"
  Private Const RPTI_Nro As String = "Nro"
  Private Const RPTI_EntidadTipo As String = "EntidadTipo"
  Private Const RPTI_Nombre As String = "Nombre"
  Private Const RPTI_Pagos As String = "Pagos"
  Private Const RPTI_Cobros As String = "Cobros"
  Private Const RPTI_Transferencias As String = "Transferencias"
  Private Const RPTI_Ajustes As String = "Ajustes"
  Private Const RPTI_IncluyeSumarioEntidades As String = "IncluyeSumarioEntidades"

  ''' <summary>
  ''' Report granularity. These numbers are compared directly with the ItemID of the view item the
  ''' caller passes and are written into the header row, so they must keep the values 1, 2 and 3.
  ''' </summary>
  Private Enum enVista
    Mensual = 1
    Semanal = 2
    Diario = 3
  End Enum

  ''' <summary>
  ''' Folder of report files beside the executable, computed once when the class is first used; the
  ''' schema name below gets ".xml" appended and is combined with this path.
  ''' </summary>
  Private Shared _strFilePath As String = Application.StartupPath & "\RepDef"

  ''' <summary>
  ''' Base names of the report layout files passed to AuydaDeReportes.CrearReportSlot: one detail
  ''' layout per orientation and one chart layout per view and orientation; the data-model name is
  ''' the XML schema file.
  ''' </summary>
  Private Shared _strReportePrevisionTesoreriaVerticalNombreDeArchivo As String = "ReportePrevisionTesoreriaVertical"
  Private Shared _strReportePrevisionTesoreriaHorizontalNombreDeArchivo As String = "ReportePrevisionTesoreriaHorizontal"
  Private Shared _strReportePrevisionTesoreriaModeloDeDatosNombreDeArchivo As String = "ReportePrevisionTesoreriaModeloDeDatos"
  Private Shared _strReportePrevisionTesoreriaChartsDiarioVerticalNombreDeArchivo As String = "ReportePrevisionTesoreriaChartsDiarioVertical"
  Private Shared _strReportePrevisionTesoreriaChartsDiarioHorizontalNombreDeArchivo As String = "ReportePrevisionTesoreriaChartsDiarioHorizontal"
  Private Shared _strReportePrevisionTesoreriaChartsSemanalVerticalNombreDeArchivo As String = "ReportePrevisionTesoreriaChartsSemanalVertical"
  Private Shared _strReportePrevisionTesoreriaChartsSemanalHorizontalNombreDeArchivo As String = "ReportePrevisionTesoreriaChartsSemanalHorizontal"
  Private Shared _strReportePrevisionTesoreriaChartsMensualVerticalNombreDeArchivo As String = "ReportePrevisionTesoreriaChartsMensualVertical"
  Private Shared _strReportePrevisionTesoreriaChartsMensualHorizontalNombreDeArchivo As String = "ReportePrevisionTesoreriaChartsMensualHorizontal"

  ''' <summary>
  ''' Builds the data, adds the detail report and, if requested, the chart report matching the view
  ''' and orientation, renders the first report and returns it. strNombreDeReporte and
  ''' dtFechaDeReporte are outputs, set to the localized title and the current time. periodo.ItemTag
  ''' must convert with CDate to the period start date, and vista.ItemID should be an enVista value;
  ''' any other ID adds no chart and leaves the period tables empty.
  ''' </summary>
  Public Shared Function CrearReportePrevisionTesoreria(ByVal periodo As SimpleItem, ByVal lsEstatus As List(Of SimpleItemCheckList), ByVal vista As SimpleItem, ByVal bIncluyeGrafico As Boolean, ByRef strNombreDeReporte As String, ByRef dtFechaDeReporte As DateTime, ByVal bIncluyeSumarioEntidades As Boolean, ByVal bEsVertical As Boolean, ByVal bColoresNegativos As Boolean) As ReportSlot
    Dim rm As ReportManager = Nothing
    Dim rs As ReportSlot = Nothing
    Dim rsGrafico As ReportSlot = Nothing
    Dim dsPrevisionTesoreria As DataSet = Nothing
    Dim heEncabezados As Dictionary(Of String, String) = Nothing

    Dim strFilePath As String = String.Empty
    Try
      strNombreDeReporte = SoporteDeIdiomas.TomarTexto(66203)
      dtFechaDeReporte = DateTime.Now
      heEncabezados = New Dictionary(Of String, String)
      ' Header lines shown on the report, keyed by localized captions; Dictionary.Add throws if
      ' two of those captions translate to the same text.
      heEncabezados.Add(SoporteDeIdiomas.TomarTexto(12006), periodo.NombreItem)
      heEncabezados.Add(SoporteDeIdiomas.TomarTexto(66400), vista.NombreItem)
      heEncabezados.Add(SoporteDeIdiomas.TomarTexto(12025), ColeccionarEstatusSeleccionados(lsEstatus))
      ' The dataset is filled before the report manager is created because the no-data flag passed
      ' next comes from the row count of the PrevisionTesoreria table.
      dsPrevisionTesoreria = ManejarReportePrevisionTesoreriaDataset(CDate(periodo.ItemTag), lsEstatus, CType(vista.ItemID, enVista), bIncluyeGrafico, bIncluyeSumarioEntidades, bColoresNegativos)
      ' Passes True as the no-data flag when no period rows were produced, along with the selected
      ' company's name and logo and the orientation.
      rm = AuydaDeReportes.CrearReporteGeneral(strNombreDeReporte, dtFechaDeReporte, (dsPrevisionTesoreria.Tables(RPTT_PrevisionTesoreria).Rows.Count = 0), heEncabezados, SistemaPreferencias.EmpresaSeleccionada.Empresa.NombreEmpresa, SistemaPreferencias.EmpresaSeleccionada.EmpresaLogo, False, bEsVertical)
      ' The detail slot is added before any chart slot, so in rm.Reports a chart always follows
      ' the detail report.
      If bEsVertical Then
        rs = AuydaDeReportes.CrearReportSlot(_strReportePrevisionTesoreriaVerticalNombreDeArchivo, "RepDetalles")
      Else
        rs = AuydaDeReportes.CrearReportSlot(_strReportePrevisionTesoreriaHorizontalNombreDeArchivo, "RepDetalles")
      End If
      rm.Reports.Add(rs)
      ' The chart layout is picked by view and then by orientation; a view ID outside enVista
      ' matches no Case, so no chart is added even when bIncluyeGrafico is True.
      If bIncluyeGrafico Then
        Select Case vista.ItemID
          Case CInt(enVista.Diario)
            If bEsVertical Then
              rsGrafico = AuydaDeReportes.CrearReportSlot(_strReportePrevisionTesoreriaChartsDiarioVerticalNombreDeArchivo, "RepCharts")
            Else
              rsGrafico = AuydaDeReportes.CrearReportSlot(_strReportePrevisionTesoreriaChartsDiarioHorizontalNombreDeArchivo, "RepCharts")
            End If
            rm.Reports.Add(rsGrafico)
          Case CInt(enVista.Semanal)
            If bEsVertical Then
              rsGrafico = AuydaDeReportes.CrearReportSlot(_strReportePrevisionTesoreriaChartsSemanalVerticalNombreDeArchivo, "RepCharts")
            Else
              rsGrafico = AuydaDeReportes.CrearReportSlot(_strReportePrevisionTesoreriaChartsSemanalHorizontalNombreDeArchivo, "RepCharts")
            End If
            rm.Reports.Add(rsGrafico)
          Case CInt(enVista.Mensual)
            If bEsVertical Then
              rsGrafico = AuydaDeReportes.CrearReportSlot(_strReportePrevisionTesoreriaChartsMensualVerticalNombreDeArchivo, "RepCharts")
            Else
              rsGrafico = AuydaDeReportes.CrearReportSlot(_strReportePrevisionTesoreriaChartsMensualHorizontalNombreDeArchivo, "RepCharts")
            End If
            rm.Reports.Add(rsGrafico)
        End Select
      End If
      ' The dataset is registered only after all slots are in place, and only the first report is
      ' rendered explicitly.
      rm.DataSources.Add(RPTDS_PrevisionTesoreria, dsPrevisionTesoreria)
      rm.Reports(0).RenderDocument()
    Catch ex As Exception
      ' Callers receive a plain Exception that carries the original message and the original's
      ' inner exception, not the original exception's type or stack trace.
      Throw New Exception(ex.Message, ex.InnerException)
    End Try
    ' Reached only when no exception occurred; returns the first report of the manager, already
    ' rendered.
    Return rm.Reports(0)
  End Function

  ''' <summary>
  ''' Builds the status header text. Nothing gives the bracketed localized text, an empty list gives
  ''' an empty string, and otherwise the item names are joined with ", ", so items A, B and C give
  ''' "A, B, C".
  ''' </summary>
  Private Shared Function ColeccionarEstatusSeleccionados(ByVal lsEstatus As List(Of SimpleItemCheckList)) As String
    Dim strEstatus As String = String.Empty
    Dim sic As SimpleItemCheckList = Nothing
    If lsEstatus Is Nothing Then
      strEstatus = "[" + SoporteDeIdiomas.TomarTexto(17000) + "]"
    Else
      For Each sic In lsEstatus
        If strEstatus.Length = 0 Then
          strEstatus = sic.NombreItem
        Else
          strEstatus += ", " + sic.NombreItem
        End If
      Next
    End If
    Return strEstatus
  End Function

  ''' <summary>
  ''' Creates a DataSet whose structure comes from the XML schema and fills it in a fixed order:
  ''' captions, configuration, the period rows with the header and totals for the chosen view, and
  ''' the entity summary last when requested. The schema must be read first, because every later
  ''' step looks up tables and columns by name.
  ''' </summary>
  Private Shared Function ManejarReportePrevisionTesoreriaDataset(ByVal dtFechaInicial As Date, ByVal lsEstatus As List(Of SimpleItemCheckList), ByVal vista As enVista, ByVal bIncluyeChart As Boolean, ByVal bIncluyeSumarioEntidades As Boolean, ByVal bColoresNegativos As Boolean) As DataSet
    Dim ds As DataSet = Nothing
    Dim periodoTesoreria As TesoreriaPeriodo = Nothing
    ds = New DataSet
    ds.ReadXmlSchema(Path.Combine(_strFilePath, _strReportePrevisionTesoreriaModeloDeDatosNombreDeArchivo) & ".xml")
    AgregarReporteTextos(ds, vista)
    AgregarConfiguracion(ds, bIncluyeSumarioEntidades)
    ' Reuses the period already loaded in preferences when it starts on the same day; otherwise it
    ' builds a new TesoreriaPeriodo for the start date and the selected company.
    If SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia = dtFechaInicial Then
      periodoTesoreria = SistemaPreferencias.ActualPeriodo
    Else
      periodoTesoreria = New TesoreriaPeriodo(dtFechaInicial, SistemaPreferencias.EmpresaSeleccionada.Empresa)
    End If
    ' A view outside enVista matches no Case, so the period, header and totals tables stay empty.
    Select Case vista
      Case enVista.Diario
        ManejarReportePrevisionTesoreriaDiariosDataset(ds, periodoTesoreria, bIncluyeChart, bColoresNegativos)
        Exit Select
      Case enVista.Semanal
        ManejarReportePrevisionTesoreriaSemanalDataset(ds, periodoTesoreria, bIncluyeChart, bColoresNegativos)
        Exit Select
      Case enVista.Mensual
        ManejarReportePrevisionTesoreriaMensualDataset(ds, periodoTesoreria, bIncluyeChart, bColoresNegativos)
        Exit Select
    End Select
    ' The summary uses the same period object as the rows, so both sections cover the same dates.
    If bIncluyeSumarioEntidades Then ManejarReportePrevisionTesoreriaEntidadSumario(ds, periodoTesoreria, bColoresNegativos)
    Return ds
  End Function

  ''' <summary>
  ''' Daily view: adds one row per day, in the order of periodoTesoreria.Dias. Receipts, payments
  ''' and the day total are summed for the totals row, while bank, cash and remaining amounts are
  ''' not summed; the totals row takes them from the last day.
  ''' </summary>
  Private Shared Sub ManejarReportePrevisionTesoreriaDiariosDataset(ByRef ds As DataSet, ByVal periodoTesoreria As TesoreriaPeriodo, ByVal bIncluyeChart As Boolean, ByVal bColoresNegativos As Boolean)
    Dim dia As TesoreriaDia = Nothing
    Dim empresa As EmpresaSeleccionada = Nothing
    Dim strPeriodo As String = String.Empty
    Dim strPeriodoCorta As String = String.Empty
    Dim iCobroTotal As Double = -1
    Dim iPagoTotal As Double = -1
    Dim iTotalTotal As Double = -1
    Dim iBanco As Double = -1
    Dim iCaja As Double = -1
    Dim iRemanente As Double = -1
    empresa = SistemaPreferencias.EmpresaSeleccionada
    iCobroTotal = 0
    iPagoTotal = 0
    iTotalTotal = 0
    iBanco = 0
    iCaja = 0
    iRemanente = 0
    For Each dia In periodoTesoreria.Dias
      strPeriodo = CalendarioInfo.ObtenerDiaDeLaSemanaLargo(dia.Fecha.DayOfWeek) + " (" + CalendarioInfo.ObtenerFechaCorto(dia.Fecha) + ")"
      ' The short axis label is filled only for the first and last day, so a 30-day chart shows
      ' two dates; IndexOf gives the current day's position in the list.
      If (periodoTesoreria.Dias.IndexOf(dia) = 0 Or periodoTesoreria.Dias.IndexOf(dia) = periodoTesoreria.Dias.Count - 1) Then
        strPeriodoCorta = CalendarioInfo.ObtenerFechaMuyCorto(dia.Fecha)
      Else
        strPeriodoCorta = String.Empty
      End If
      ' Days before the company's opening-balance date get a placeholder row of dashes and add
      ' nothing to the totals, but they still count as rows.
      If dia.Fecha >= empresa.FechaSaldoInicial Then
        AgregarPeriodo(ds, strPeriodo, strPeriodoCorta, dia.Cobro, dia.Pago, dia.DiaTotal, dia.Banco, dia.Caja, dia.Remanente, bColoresNegativos, False)
        iCobroTotal += dia.Cobro
        iPagoTotal += dia.Pago
        iTotalTotal += dia.DiaTotal
      Else
        AgregarPeriodo(ds, strPeriodo, strPeriodoCorta, 0, 0, 0, 0, 0, 0, bColoresNegativos, True)
      End If
    Next
    ' dia is declared outside the loop, so after For Each it still refers to the last day; its
    ' bank, cash and remaining values become the closing balances in the totals row.
    iBanco = dia.Banco
    iCaja = dia.Caja
    iRemanente = dia.Remanente
    ' The header row count is the number of days, which matches the rows just added because every
    ' day adds exactly one row.
    AgregarCabacera(ds, bIncluyeChart, periodoTesoreria.Dias.Count, enVista.Diario)
    AgregarSaldoTotal(ds, iCobroTotal, iPagoTotal, iTotalTotal, iBanco, iCaja, iRemanente, bColoresNegativos)
  End Sub

  ''' <summary>
  ''' Weekly view: the first group runs from the period start to the date
  ''' CalendarioInfo.ObtenerUltimoDiaDelSemana gives for it, and each later group spans seven days,
  ''' cut at the period end. Each group becomes one row holding the receipts and payments summed
  ''' over its dates and the bank, cash and remaining values of its last day.
  ''' </summary>
  Private Shared Sub ManejarReportePrevisionTesoreriaSemanalDataset(ByRef ds As DataSet, ByVal periodoTesoreria As TesoreriaPeriodo, ByVal bIncluyeChart As Boolean, ByVal bColoresNegativos As Boolean)
    Dim dtFechaInicialSemana As New DateTime
    Dim dtFechaUltimaSemana As New DateTime
    Dim bPeriodoCompleto As Boolean = False
    Dim iBanco As Double
    Dim iCaja As Double
    Dim iRemanente As Double
    Dim iCobroTotal As Double
    Dim iPagoTotal As Double
    Dim iTotalTotal As Double
    Dim iBancoTotal As Double
    Dim iCajaTotal As Double
    Dim iRemanenteTotal As Double
    Dim empresa As EmpresaSeleccionada = Nothing
    Dim strPeriodo As String = String.Empty
    Dim strPeriodoCorta As String = String.Empty
    Dim iNroSemana As Integer = -1
    Dim iNroGrupoSemana As Integer = -1
    Dim bSalto As Boolean = False
    ' Week numbers come from an UltraCalendarInfo whose weeks start on Sunday, and both the full
    ' and short labels use that numbering.
    Dim infoFechas As UltraCalendarInfo = Nothing
    Dim iCobroGrupoSemana As Double = -1
    Dim iPagoGrupoSemana As Double = -1
    Dim iTotalGrupoSemana As Double = -1
    Dim iBancoGrupoSemana As Double = -1
    Dim iCajaGrupoSemana As Double = -1
    Dim iRemanenteGrupoSemana As Double = -1
    empresa = SistemaPreferencias.EmpresaSeleccionada

    iCobroTotal = 0
    iPagoTotal = 0
    iTotalTotal = 0
    iBancoTotal = 0
    iCajaTotal = 0
    iRemanenteTotal = 0
    dtFechaInicialSemana = periodoTesoreria.FechaPeriodoInicialDia
    dtFechaUltimaSemana = CalendarioInfo.ObtenerUltimoDiaDelSemana(dtFechaInicialSemana)
    bPeriodoCompleto = False
    iNroGrupoSemana = 0
    infoFechas = New UltraCalendarInfo
    infoFechas.FirstDayOfWeek = Infragistics.Win.UltraWinSchedule.FirstDayOfWeek.Sunday
    ' Short labels go on every other week, starting with the first. If the first week number is
    ' even, even weeks get labels (14, 16, 18…); if it is odd, odd weeks do (15, 17, 19…). Other
    ' weeks get an empty short label.
    bSalto = (infoFechas.GetWeekNumberForDate(dtFechaInicialSemana) Mod 2 = 0)

    While (Not bPeriodoCompleto)
      iNroSemana = infoFechas.GetWeekNumberForDate(dtFechaInicialSemana)

      ' The full label is the week number padded to two digits followed by the start and end dates
      ' in parentheses, so week 5 shows as "05 (…)".
      strPeriodo = Format(iNroSemana, "#00") + " (" + CalendarioInfo.ObtenerFechaCorto(dtFechaInicialSemana) + " - " + CalendarioInfo.ObtenerFechaCorto(dtFechaUltimaSemana) + ")"
      If bSalto Then
        If (iNroSemana Mod 2 = 0) Then
          strPeriodoCorta = Format(infoFechas.GetWeekNumberForDate(dtFechaInicialSemana), "#00")
        Else
          strPeriodoCorta = String.Empty
        End If
      Else
        If (iNroSemana Mod 2 = 1) Then
          strPeriodoCorta = Format(infoFechas.GetWeekNumberForDate(dtFechaInicialSemana), "#00")
        Else
          strPeriodoCorta = String.Empty
        End If
      End If
      ' A week gets figures when its last day is on or after the company's opening-balance date,
      ' so a week that straddles that date still shows amounts; only weeks that end before it get
      ' dashes.
      If dtFechaUltimaSemana >= empresa.FechaSaldoInicial Then
        iCobroGrupoSemana = periodoTesoreria.ObtenerPeriodoCobro(dtFechaInicialSemana, dtFechaUltimaSemana)
        iPagoGrupoSemana = periodoTesoreria.ObtenerPeriodoPago(dtFechaInicialSemana, dtFechaUltimaSemana)
        ' The week's net figure is the plain sum of the two amounts, so payments lower it only to
        ' the extent that ObtenerPeriodoPago returns them negative.
        iTotalGrupoSemana = iCobroGrupoSemana + iPagoGrupoSemana
        ' Bank and cash are read on the week's last day, or on the period's last day when the week
        ' runs past it. Only the first group can run past it, because every later end is clamped
        ' below.
        If dtFechaUltimaSemana > periodoTesoreria.FechaPeriodoUltimoDia Then
          iBancoGrupoSemana = periodoTesoreria.Dia(periodoTesoreria.FechaPeriodoUltimoDia).Banco
          iCajaGrupoSemana = periodoTesoreria.Dia(periodoTesoreria.FechaPeriodoUltimoDia).Caja
        Else
          iBancoGrupoSemana = periodoTesoreria.Dia(dtFechaUltimaSemana).Banco
          iCajaGrupoSemana = periodoTesoreria.Dia(dtFechaUltimaSemana).Caja
        End If
        iRemanenteGrupoSemana = periodoTesoreria.Dia(dtFechaUltimaSemana).Remanente
        AgregarPeriodo(ds, strPeriodo, strPeriodoCorta, iCobroGrupoSemana, iPagoGrupoSemana, iTotalGrupoSemana, iBancoGrupoSemana, iCajaGrupoSemana, iRemanenteGrupoSemana, bColoresNegativos, False)
        iCobroTotal += iCobroGrupoSemana
        iPagoTotal += iPagoGrupoSemana
        iTotalTotal += iTotalGrupoSemana
      Else
        AgregarPeriodo(ds, strPeriodo, strPeriodoCorta, 0, 0, 0, 0, 0, 0, bColoresNegativos, True)
      End If

      ' Advances one week: the next start is the day after the current end, and the next end is
      ' seven days after the current end. When that end passes the period end it is clamped, and
      ' if the clamped end falls before the new start the loop stops. For a period ending on the
      ' 31st, a week ending on the 28th leads to the 29th–31st; the next start is the 1st of the
      ' following month, the end clamps back to the 31st, and the loop ends.
      iNroGrupoSemana += 1
      dtFechaInicialSemana = dtFechaUltimaSemana.AddDays(1)
      dtFechaUltimaSemana = dtFechaUltimaSemana.AddDays(7)
      If dtFechaUltimaSemana > periodoTesoreria.FechaPeriodoUltimoDia Then
        dtFechaUltimaSemana = periodoTesoreria.FechaPeriodoUltimoDia
        If dtFechaUltimaSemana < dtFechaInicialSemana Then bPeriodoCompleto = True
      End If
    End While
    ' The totals row takes bank, cash and remaining from the last group processed, i.e. the
    ' closing balances; receipts, payments and net are the sums over the weeks that were reported
    ' with figures.
    iBanco = iBancoGrupoSemana
    iCaja = iCajaGrupoSemana
    iRemanente = iRemanenteGrupoSemana
    ' iNroGrupoSemana counts every week row, placeholder weeks included.
    AgregarCabacera(ds, bIncluyeChart, iNroGrupoSemana, enVista.Semanal)
    AgregarSaldoTotal(ds, iCobroTotal, iPagoTotal, iTotalTotal, iBanco, iCaja, iRemanente, bColoresNegativos)
  End Sub

  ''' <summary>
  ''' Monthly view: follows the weekly scheme with calendar months. The first month starts on the
  ''' period start, and each later month runs from the 1st to its last day, cut at the period end.
  ''' For a period from 15 January to 14 April, the rows are 15–31 Jan, Feb, Mar and 1–14 Apr, so
  ''' iNroMes ends at 4.
  ''' </summary>
  Private Shared Sub ManejarReportePrevisionTesoreriaMensualDataset(ByRef ds As DataSet, ByVal periodoTesoreria As TesoreriaPeriodo, ByVal bIncluyeChart As Boolean, ByVal bColoresNegativos As Boolean)
    Dim dtFechaInicialMes As New DateTime
    Dim dtFechaUltimoMes As New DateTime
    Dim bPeriodoCompleto As Boolean = False
    Dim iBanco As Double
    Dim iCaja As Double
    Dim iRemanente As Double
    Dim iCobroTotal As Double
    Dim iPagoTotal As Double
    Dim iTotalTotal As Double
    Dim iBancoTotal As Double
    Dim iCajaTotal As Double
    Dim iRemanenteTotal As Double
    Dim empresa As EmpresaSeleccionada = Nothing
    Dim strPeriodo As String = String.Empty
    Dim strPeriodoCorta As String = String.Empty
    Dim iNroMes As Integer = -1
    Dim iCobroGrupoMes As Double = -1
    Dim iPagoGrupoMes As Double = -1
    Dim iTotalGrupoMes As Double = -1
    Dim iBancoGrupoMes As Double = -1
    Dim iCajaGrupoMes As Double = -1
    Dim iRemanenteGrupoMes As Double = -1
    empresa = SistemaPreferencias.EmpresaSeleccionada
    iCobroTotal = 0
    iPagoTotal = 0
    iTotalTotal = 0
    iBancoTotal = 0
    iCajaTotal = 0
    iRemanenteTotal = 0
    dtFechaInicialMes = periodoTesoreria.FechaPeriodoInicialDia
    dtFechaUltimoMes = CalendarioInfo.ObtenerUltimoDiaDelMes(dtFechaInicialMes)
    bPeriodoCompleto = False
    iNroMes = 0
    While (Not bPeriodoCompleto)
      strPeriodo = CalendarioInfo.ObtenerMesDelAnoLargo(dtFechaInicialMes.Month) + " (" + CalendarioInfo.ObtenerFechaCorto(dtFechaInicialMes) + " - " + CalendarioInfo.ObtenerFechaCorto(dtFechaUltimoMes) + ")"
      ' Every month gets its short month name as an axis label, whereas the daily and weekly views
      ' label only some rows.
      strPeriodoCorta = CalendarioInfo.ObtenerMesDelAnoCorto(dtFechaInicialMes.Month)
      ' A month gets figures when it ends on or after the opening-balance date; months ending
      ' before that date get dashes and add nothing to the totals.
      If dtFechaUltimoMes >= empresa.FechaSaldoInicial Then
        iCobroGrupoMes = periodoTesoreria.ObtenerPeriodoCobro(dtFechaInicialMes, dtFechaUltimoMes)
        iPagoGrupoMes = periodoTesoreria.ObtenerPeriodoPago(dtFechaInicialMes, dtFechaUltimoMes)
        iTotalGrupoMes = iCobroGrupoMes + iPagoGrupoMes
        ' Only the first month can end after the period end, because every later end is clamped;
        ' bank and cash then fall back to the period's last day.
        If dtFechaUltimoMes > periodoTesoreria.FechaPeriodoUltimoDia Then
          iBancoGrupoMes = periodoTesoreria.Dia(periodoTesoreria.FechaPeriodoUltimoDia).Banco
          iCajaGrupoMes = periodoTesoreria.Dia(periodoTesoreria.FechaPeriodoUltimoDia).Caja
        Else
          iBancoGrupoMes = periodoTesoreria.Dia(dtFechaUltimoMes).Banco
          iCajaGrupoMes = periodoTesoreria.Dia(dtFechaUltimoMes).Caja
        End If
        iRemanenteGrupoMes = periodoTesoreria.Dia(dtFechaUltimoMes).Remanente
        AgregarPeriodo(ds, strPeriodo, strPeriodoCorta, iCobroGrupoMes, iPagoGrupoMes, iTotalGrupoMes, iBancoGrupoMes, iCajaGrupoMes, iRemanenteGrupoMes, bColoresNegativos, False)
        iCobroTotal += iCobroGrupoMes
        iPagoTotal += iPagoGrupoMes
        iTotalTotal += iTotalGrupoMes
      Else
        AgregarPeriodo(ds, strPeriodo, strPeriodoCorta, 0, 0, 0, 0, 0, 0, bColoresNegativos, True)
      End If
      iNroMes += 1
      ' The loop stops either when the month just written ended exactly on the period's last day,
      ' or when clamping puts the next end before the next start.
      If dtFechaUltimoMes <> periodoTesoreria.FechaPeriodoUltimoDia Then
        dtFechaInicialMes = dtFechaUltimoMes.AddDays(1)
        dtFechaUltimoMes = CalendarioInfo.ObtenerUltimoDiaDelMes(dtFechaInicialMes)
        If dtFechaUltimoMes > periodoTesoreria.FechaPeriodoUltimoDia Then
          dtFechaUltimoMes = periodoTesoreria.FechaPeriodoUltimoDia
          If dtFechaUltimoMes < dtFechaInicialMes Then bPeriodoCompleto = True
        End If
      Else
        bPeriodoCompleto = True
      End If
    End While
    ' The last month processed supplies the closing bank, cash and remaining balances for the
    ' totals row.
    iBanco = iBancoGrupoMes
    iCaja = iCajaGrupoMes
    iRemanente = iRemanenteGrupoMes
    AgregarCabacera(ds, bIncluyeChart, iNroMes, enVista.Mensual)
    AgregarSaldoTotal(ds, iCobroTotal, iPagoTotal, iTotalTotal, iBanco, iCaja, iRemanente, bColoresNegativos)
  End Sub

  ''' <summary>
  ''' Per-entity summary: starts from the bank and cash entities with their opening balances, then
  ''' walks every entry (apunte) of the period and adds it to the matching entity according to its
  ''' type. Finally it writes one row per entity. Entry types other than the five handled here are
  ''' ignored.
  ''' </summary>
  Private Shared Sub ManejarReportePrevisionTesoreriaEntidadSumario(ByRef ds As DataSet, ByVal periodoTesoreria As TesoreriaPeriodo, ByVal bColoresNegativos As Boolean)
    Dim heEntidades As Dictionary(Of Integer, EntidadParaReporte) = Nothing
    Dim apuntes As List(Of ApunteEntity) = Nothing
    Dim ap As ApunteEntity = Nothing
    Dim entidadReporte As EntidadParaReporte = Nothing
    heEntidades = ObtenerEntidadesPorSumario(periodoTesoreria)
    apuntes = periodoTesoreria.ObtenerPeriodoApuntes()
    For Each ap In apuntes
      ' Receipts add to the destination entity's Cobros, and payments are subtracted so that Pagos
      ' builds up as a negative figure. A transfer of 200 from entity 3 to entity 5 adds 200 to
      ' entity 5's Transferencia and subtracts 200 from entity 3's. DesbalanceAjusteSaldoMas adds
      ' to Ajuste and DesbalanceAjusteSaldoMenos subtracts from it. Every referenced entity must
      ' be in heEntidades, since a missing key throws KeyNotFoundException, and a transfer needs
      ' IdentidadOrigen to have a value.
      Select Case ap.IdapunteTipo
        Case enApunteTipo.Cobro
          entidadReporte = heEntidades(ap.IdentidadDestino)
          entidadReporte.Cobros += ap.SaldoApunte
        Case enApunteTipo.Pago
          entidadReporte = heEntidades(ap.IdentidadDestino)
          entidadReporte.Pagos -= ap.SaldoApunte
        Case enApunteTipo.Transferencia
          entidadReporte = heEntidades(ap.IdentidadDestino)
          entidadReporte.Transferencia += ap.SaldoApunte
          entidadReporte = heEntidades(ap.IdentidadOrigen.Value)
          entidadReporte.Transferencia -= ap.SaldoApunte
        Case enApunteTipo.DesbalanceAjusteSaldoMas
          entidadReporte = heEntidades(ap.IdentidadDestino)
          entidadReporte.Ajuste += ap.SaldoApunte
        Case enApunteTipo.DesbalanceAjusteSaldoMenos
          entidadReporte = heEntidades(ap.IdentidadDestino)
          entidadReporte.Ajuste -= ap.SaldoApunte
      End Select
    Next
    For Each entidadReporte In heEntidades.Values
      AgregarEntidadSumario(ds, entidadReporte, bColoresNegativos)
    Next
  End Sub

  ''' <summary>
  ''' Fills the single Texto row with the localized captions the layouts use; only the period column
  ''' caption depends on the view.
  ''' </summary>
  Private Shared Sub AgregarReporteTextos(ByRef ds As DataSet, ByVal vista As enVista)
    Dim rowTexto As DataRow = ds.Tables(RPTT_Texto).NewRow
    Select Case vista
      Case enVista.Diario
        rowTexto(RPTI_TextoPeriodo) = SoporteDeIdiomas.TomarTexto(36402)
      Case enVista.Semanal
        rowTexto(RPTI_TextoPeriodo) = SoporteDeIdiomas.TomarTexto(36400)
      Case enVista.Mensual
        rowTexto(RPTI_TextoPeriodo) = SoporteDeIdiomas.TomarTexto(36401)
    End Select
    rowTexto(RPTI_TextoPrevisionTesoreria) = SoporteDeIdiomas.TomarTexto(66412)
    rowTexto(RPTI_TextoCobros) = SoporteDeIdiomas.TomarTexto(12002)
    rowTexto(RPTI_TextoPagos) = SoporteDeIdiomas.TomarTexto(12001)
    rowTexto(RPTI_TextoBanco) = SoporteDeIdiomas.TomarTexto(10014)
    rowTexto(RPTI_TextoCaja) = SoporteDeIdiomas.TomarTexto(10015)
    rowTexto(RPTI_TextoRemanente) = SoporteDeIdiomas.TomarTexto(12030)
    rowTexto(RPTI_TextoTotalSaldo) = SoporteDeIdiomas.TomarTexto(12040)
    rowTexto(RPTI_TextoAxisY) = SoporteDeIdiomas.TomarTexto(12026)
    rowTexto(RPTI_TextoEntidadesSumario) = SoporteDeIdiomas.TomarTexto(66408)
    rowTexto(RPTI_TextoNro) = SoporteDeIdiomas.TomarTexto(10030)
    rowTexto(RPTI_TextoTipo) = SoporteDeIdiomas.TomarTexto(12017)
    rowTexto(RPTI_TextoNombre) = SoporteDeIdiomas.TomarTexto(12015)
    rowTexto(RPTI_TextoCobros) = SoporteDeIdiomas.TomarTexto(12002)
    rowTexto(RPTI_TextoTransferencias) = SoporteDeIdiomas.TomarTexto(10031)
    rowTexto(RPTI_TextoAjustes) = SoporteDeIdiomas.TomarTexto(10032)
    rowTexto(RPTI_TextoTotal) = SoporteDeIdiomas.TomarTexto(12029)
    ds.Tables(RPTT_Texto).Rows.Add(rowTexto)
  End Sub

  ''' <summary>
  ''' Single configuration row recording whether the entity summary section is requested.
  ''' </summary>
  Private Shared Sub AgregarConfiguracion(ByRef ds As DataSet, ByVal bIncluyeSumarioEntidades As Boolean)
    Dim rowConfiguracion As DataRow = ds.Tables(RPTT_Configuracion).NewRow
    rowConfiguracion(RPTI_IncluyeSumarioEntidades) = bIncluyeSumarioEntidades
    ds.Tables(RPTT_Configuracion).Rows.Add(rowConfiguracion)
  End Sub

  ''' <summary>
  ''' Builds the summary dictionary keyed by entity ID, adding first the entities from the bank
  ''' query and then those from the cash query. Inactive entities are kept, with their names shown
  ''' in brackets. An ID returned by both queries would make Dictionary.Add throw ArgumentException.
  ''' </summary>
  Private Shared Function ObtenerEntidadesPorSumario(ByVal periodoTesoreria As TesoreriaPeriodo) As Dictionary(Of Integer, EntidadParaReporte)
    Dim heEntidades As Dictionary(Of Integer, EntidadParaReporte) = Nothing
    Dim entidades As EntidadCollection = Nothing
    Dim entidad As EntidadEntity = Nothing
    Dim strEntidadSumario As String = String.Empty
    Dim strTipoEntidadBanco As String = String.Empty
    Dim strTipoEntidadCaja As String = String.Empty
    strTipoEntidadBanco = SoporteDeIdiomas.TomarTexto(10014)
    strTipoEntidadCaja = SoporteDeIdiomas.TomarTexto(10015)
    heEntidades = New Dictionary(Of Integer, EntidadParaReporte)
    entidades = SoporteEntidades.ObtenerEntidades(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Banco, True, True)
    For Each entidad In entidades
      ' The type caption comes from each entity's own IdentidadTipo and reuses the localized bank
      ' and cash captions read above.
      Select Case entidad.IdentidadTipo
        Case enDBEntidadTipo.Banco
          strEntidadSumario = strTipoEntidadBanco
        Case enDBEntidadTipo.Caja
          strEntidadSumario = strTipoEntidadCaja
      End Select
      If entidad.EsActivoEntidad Then
        heEntidades.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, entidad.SecuenciaEntidad, strEntidadSumario, entidad.NombreEntidad))
      Else
        heEntidades.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, entidad.SecuenciaEntidad, strEntidadSumario, "[" + entidad.NombreEntidad + "]"))
      End If
      ' An opening balance counts only for an entity whose start date falls inside the period.
      ' Zero or positive goes to Cobros; negative goes to Pagos, where adding keeps it negative,
      ' so an account opened mid-period with -500 starts with Pagos = -500.
      If entidad.FechaInicialEntidad >= periodoTesoreria.FechaPeriodoInicialDia And entidad.FechaInicialEntidad <= periodoTesoreria.FechaPeriodoUltimoDia Then
        If entidad.SaldoInicialEntidad >= 0 Then
          heEntidades(entidad.Identidad).Cobros += entidad.SaldoInicialEntidad
        Else
          heEntidades(entidad.Identidad).Pagos += entidad.SaldoInicialEntidad
        End If
      End If
    Next

    ' Second pass, with the same rules, for the cash entities.
    entidades = SoporteEntidades.ObtenerEntidades(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Caja, True, True)
    For Each entidad In entidades
      Select Case entidad.IdentidadTipo
        Case enDBEntidadTipo.Banco
          strEntidadSumario = strTipoEntidadBanco
        Case enDBEntidadTipo.Caja
          strEntidadSumario = strTipoEntidadCaja
      End Select
      If entidad.EsActivoEntidad Then
        heEntidades.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, entidad.SecuenciaEntidad, strEntidadSumario, entidad.NombreEntidad))
      Else
        heEntidades.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, entidad.SecuenciaEntidad, strEntidadSumario, "[" + entidad.NombreEntidad + "]"))
      End If
      If entidad.FechaInicialEntidad >= periodoTesoreria.FechaPeriodoInicialDia And entidad.FechaInicialEntidad <= periodoTesoreria.FechaPeriodoUltimoDia Then
        If entidad.SaldoInicialEntidad >= 0 Then
          heEntidades(entidad.Identidad).Cobros += entidad.SaldoInicialEntidad
        Else
          heEntidades(entidad.Identidad).Pagos += entidad.SaldoInicialEntidad
        End If
      End If
    Next

    Return heEntidades
  End Function

  ''' <summary>
  ''' Appends one period row. NroRow is the row's 1-based position, taken from the row count before
  ''' the add. Placeholder rows ignore the amounts and store 0 with a dash in black. Otherwise each
  ''' amount is formatted as money and gets the user's negative colour only when it is below zero
  ''' and bColoresNegativos is set; zero stays black.
  ''' </summary>
  Private Shared Sub AgregarPeriodo(ByRef ds As DataSet, ByVal strPeriodo As String, ByVal strPeriodoCorta As String, ByVal dCobro As Double, ByVal dPago As Double, ByVal dTotal As Double, ByVal dBanco As Double, ByVal dCaja As Double, ByVal dRemanente As Double, ByVal bColoresNegativos As Boolean, ByVal bPeriodoAntesEmpresaInicialFecha As Boolean)
    Dim row As DataRow = Nothing
    Dim dValor As Double = 0
    Dim usuario As UsuarioConectado = SistemaPreferencias.UsuarioConectado
    row = ds.Tables(RPTT_PrevisionTesoreria).NewRow
    row(RPTI_Periodo) = strPeriodo
    row(RPTI_PeriodoCorta) = strPeriodoCorta
    row(RPTI_NroRow) = ds.Tables(RPTT_PrevisionTesoreria).Rows.Count + 1
    If bPeriodoAntesEmpresaInicialFecha Then
      row(RPTI_Cobro) = New ValorConColor(0, "-", Color.Black)
      row(RPTI_Pago) = New ValorConColor(0, "-", Color.Black)
      row(RPTI_Total) = New ValorConColor(0, "-", Color.Black)
      row(RPTI_Banco) = New ValorConColor(0, "-", Color.Black)
      row(RPTI_Caja) = New ValorConColor(0, "-", Color.Black)
      row(RPTI_Remanente) = New ValorConColor(0, "-", Color.Black)
    Else
      dValor = dCobro
      If dValor < 0 And bColoresNegativos Then
        row(RPTI_Cobro) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), usuario.ColorParaRemanentesNegativos)
      Else
        row(RPTI_Cobro) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), Color.Black)
      End If
      dValor = dPago
      If dValor < 0 And bColoresNegativos Then
        row(RPTI_Pago) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), usuario.ColorParaRemanentesNegativos)
      Else
        row(RPTI_Pago) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), Color.Black)
      End If
      dValor = dTotal
      If dValor < 0 And bColoresNegativos Then
        row(RPTI_Total) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), usuario.ColorParaRemanentesNegativos)
      Else
        row(RPTI_Total) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), Color.Black)
      End If
      dValor = dBanco
      If dValor < 0 And bColoresNegativos Then
        row(RPTI_Banco) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), usuario.ColorParaRemanentesNegativos)
      Else
        row(RPTI_Banco) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), Color.Black)
      End If
      dValor = dCaja
      If dValor < 0 And bColoresNegativos Then
        row(RPTI_Caja) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), usuario.ColorParaRemanentesNegativos)
      Else
        row(RPTI_Caja) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), Color.Black)
      End If
      dValor = dRemanente
      If dValor < 0 And bColoresNegativos Then
        row(RPTI_Remanente) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), usuario.ColorParaRemanentesNegativos)
      Else
        row(RPTI_Remanente) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), Color.Black)
      End If
    End If

    ds.Tables(RPTT_PrevisionTesoreria).Rows.Add(row)
  End Sub

  ''' <summary>
  ''' Single header row holding the chart flag, the number of period rows and the view as its
  ''' integer value.
  ''' </summary>
  Private Shared Sub AgregarCabacera(ByRef ds As DataSet, ByVal bIncluyeGrafico As Boolean, ByVal iNroRows As Integer, ByVal vista As enVista)
    Dim row As DataRow = Nothing
    row = ds.Tables(RPTT_PrevisionTesoreriaCabacera).NewRow
    row(RPTI_IncluyeGrafico) = bIncluyeGrafico
    row(RPTI_NroRows) = iNroRows
    row(RPTI_Vista) = Convert.ToInt32(CInt(vista))
    ds.Tables(RPTT_PrevisionTesoreriaCabacera).Rows.Add(row)
  End Sub

  ''' <summary>
  ''' Single totals row. The first three values are sums over the reported periods and the last
  ''' three are the closing balances passed in; all follow the same negative-colour rule as
  ''' AgregarPeriodo.
  ''' </summary>
  Private Shared Sub AgregarSaldoTotal(ByRef ds As DataSet, ByVal dCobrosTotales As Double, ByVal dPagosTotales As Double, ByVal dTotalTotales As Double, ByVal dBancoTotales As Double, ByVal dCajaTotales As Double, ByVal dRemanentesTotales As Double, ByVal bColoresNegativos As Boolean)
    Dim row As DataRow = Nothing
    Dim dValor As Double = 0
    Dim usuario As UsuarioConectado = SistemaPreferencias.UsuarioConectado
    row = ds.Tables(RPTT_PrevisionTesoreriaTotal).NewRow
    dValor = dCobrosTotales
    If dValor < 0 And bColoresNegativos Then
      row(RPTI_CobroTotal) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), usuario.ColorParaRemanentesNegativos)
    Else
      row(RPTI_CobroTotal) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), Color.Black)
    End If
    dValor = dPagosTotales
    If dValor < 0 And bColoresNegativos Then
      row(RPTI_PagoTotal) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), usuario.ColorParaRemanentesNegativos)
    Else
      row(RPTI_PagoTotal) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), Color.Black)
    End If
    dValor = dTotalTotales
    If dValor < 0 And bColoresNegativos Then
      row(RPTI_TotalTotal) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), usuario.ColorParaRemanentesNegativos)
    Else
      row(RPTI_TotalTotal) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), Color.Black)
    End If
    dValor = dBancoTotales
    If dValor < 0 And bColoresNegativos Then
      row(RPTI_BancoTotal) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), usuario.ColorParaRemanentesNegativos)
    Else
      row(RPTI_BancoTotal) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), Color.Black)
    End If
    dValor = dCajaTotales
    If dValor < 0 And bColoresNegativos Then
      row(RPTI_CajaTotal) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), usuario.ColorParaRemanentesNegativos)
    Else
      row(RPTI_CajaTotal) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), Color.Black)
    End If
    dValor = dRemanentesTotales
    If dValor < 0 And bColoresNegativos Then
      row(RPTI_RemanenteTotal) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), usuario.ColorParaRemanentesNegativos)
    Else
      row(RPTI_RemanenteTotal) = New ValorConColor(dValor, PresentacionNumeros.GetDoubleAsMoneyString(dValor), Color.Black)
    End If
    ds.Tables(RPTT_PrevisionTesoreriaTotal).Rows.Add(row)
  End Sub

  ''' <summary>
  ''' Writes one summary row. Entities with a sequence number of zero or less show "-" in the number
  ''' column. The total is Cobros + Pagos + Transferencia + Ajuste, and since Pagos is already
  ''' negative, 1000 + (-400) + 200 + 0 gives 800.
  ''' </summary>
  Private Shared Sub AgregarEntidadSumario(ByRef ds As DataSet, ByVal entidadSumario As EntidadParaReporte, ByVal bColoresNegativos As Boolean)
    Dim row As DataRow = Nothing
    Dim usuario As UsuarioConectado = SistemaPreferencias.UsuarioConectado
    row = ds.Tables(RPTT_EntidadSumario).NewRow
    row(RPTI_IDEntidad) = entidadSumario.EntidadID
    If entidadSumario.Nro > 0 Then
      row(RPTI_Nro) = entidadSumario.Nro.ToString
    Else
      row(RPTI_Nro) = "-"
    End If
    row(RPTI_EntidadTipo) = entidadSumario.EntidadTipo
    row(RPTI_Nombre) = entidadSumario.Nombre

    If entidadSumario.Cobros < 0 And bColoresNegativos Then
      row(RPTI_Cobros) = New ValorConColor(entidadSumario.Cobros, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros), usuario.ColorParaRemanentesNegativos)
    Else
      row(RPTI_Cobros) = New ValorConColor(entidadSumario.Cobros, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros), Color.Black)
    End If
    If entidadSumario.Pagos < 0 And bColoresNegativos Then
      row(RPTI_Pagos) = New ValorConColor(entidadSumario.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Pagos), usuario.ColorParaRemanentesNegativos)
    Else
      row(RPTI_Pagos) = New ValorConColor(entidadSumario.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Pagos), Color.Black)
    End If
    If entidadSumario.Transferencia < 0 And bColoresNegativos Then
      row(RPTI_Transferencias) = New ValorConColor(entidadSumario.Transferencia, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Transferencia), usuario.ColorParaRemanentesNegativos)
    Else
      row(RPTI_Transferencias) = New ValorConColor(entidadSumario.Transferencia, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Transferencia), Color.Black)
    End If
    If entidadSumario.Ajuste < 0 And bColoresNegativos Then
      row(RPTI_Ajustes) = New ValorConColor(entidadSumario.Ajuste, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Ajuste), usuario.ColorParaRemanentesNegativos)
    Else
      row(RPTI_Ajustes) = New ValorConColor(entidadSumario.Ajuste, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Ajuste), Color.Black)
    End If
    ' The total is recomputed from the four amounts and gets the negative colour only when that
    ' sum is below zero and bColoresNegativos is set.
    If (entidadSumario.Cobros + entidadSumario.Pagos + entidadSumario.Transferencia + entidadSumario.Ajuste) < 0 And bColoresNegativos Then
      row(RPTI_Total) = New ValorConColor(entidadSumario.Cobros + entidadSumario.Pagos + entidadSumario.Transferencia + entidadSumario.Ajuste, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros + entidadSumario.Pagos + entidadSumario.Transferencia + entidadSumario.Ajuste), usuario.ColorParaRemanentesNegativos)
    Else
      row(RPTI_Total) = New ValorConColor(entidadSumario.Cobros + entidadSumario.Pagos + entidadSumario.Transferencia + entidadSumario.Ajuste, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros + entidadSumario.Pagos + entidadSumario.Transferencia + entidadSumario.Ajuste), Color.Black)
    End If
    ds.Tables(RPTT_EntidadSumario).Rows.Add(row)
  End Sub

End Class
