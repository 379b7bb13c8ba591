Imports CysaTo.EntityClasses
Imports AlroVio
Imports RalvoNia
Imports MitaVo
Imports GTAccesoCapaDatosSoporte
Imports GTReportes
Imports Xunit

''' <summary>
''' The treasury forecast report (GTReportes) on a company with its bank, cash and entries: the month
''' of the entries, the totals, the chart and the per-account summary carry the figures, and its export writes them.
''' </summary>
<Collection("DALNENIA")>
Public Class ReportePrevisionTesoreriaPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    <Fact>
    Public Sub ReportePrevisionTesoreria_LlevaElMesLosTotalesYElSumarioDeEntidades()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim dtInicio As Date = SistemaPreferencias.EmpresaSeleccionada.FechaPrimerDiaPeriodoEnCurso
        SistemaPreferencias.ActualPeriodo = New TesoreriaPeriodo(dtInicio, objEmpresa)
        ' The period and the monthly view as frmReporteTesoreria lists them.
        Dim siPeriodo As New SimpleItem(-1, PeriodoInfo.ObtenerPeriodoPresentacionLargo(dtInicio), 0, dtInicio)
        Dim siVista As New SimpleItem(10903, SoporteDeIdiomas.TomarTexto(10903), 1)
        Dim Dinero = Function(d() As Double) d.Select(Function(x) PresentacionNumeros.GetDoubleAsMoneyString(x)).ToArray()
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime

        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReportePrevisionTesoreria.CrearReportePrevisionTesoreria(siPeriodo, Nothing, siVista, True, strNombre, dtFecha, True, True, False)
        Dim lsFilas As List(Of String()) = FilasExportadas(rsSlot)

        ' Period rows (heading, one per month, totals): receipts, payments, their total, bank, cash, remaining.
        Dim lsMeses As List(Of String()) = lsFilas.Where(Function(f) f.Length = 7).ToList()
        Dim strMes() As String = Dinero({500.0, -160.5, 339.5, 1379.5, 190.0, 1569.5})
        Assert.Equal(14, lsMeses.Count)
        Assert.Equal(strMes, lsMeses(Today.Month).Skip(1).ToArray())
        Assert.Equal(strMes, lsMeses.Last().Skip(1).ToArray())
        ' The chart's month row: receipts, payments, remaining.
        Assert.Equal(Dinero({500.0, -160.5, 1569.5}), lsFilas.Where(Function(f) f.Length = 4).ElementAt(Today.Month).Skip(1).ToArray())
        ' Per account: name, receipts (opening balance included), payments, transfers, adjustments, total.
        Dim lsSumario As List(Of String()) = lsFilas.Where(Function(f) f.Length = 8).Skip(1).Select(Function(f) f.Skip(2).ToArray()).ToList()
        Assert.Equal({"Banco 1"}.Concat(Dinero({1500.0, -120.5, 0, 0, 1379.5})).ToArray(), lsSumario(0))
        Assert.Equal({"Caja 1"}.Concat(Dinero({200.0, -40.0, 0, 30.0, 190.0})).ToArray(), lsSumario(1))
    End Sub

End Class
