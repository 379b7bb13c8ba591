Imports CysaTo.EntityClasses
Imports AlroVio
Imports RalvoNia
Imports MitaVo.SoporteDeIdiomas
Imports GTReportes
Imports Xunit

''' <summary>
''' The summary report of the accounts (GTReportes) on a catalog with a company, its bank and cash and
''' their entries: one row per account with what it received, paid, moved and adjusted in the period.
''' </summary>
<Collection("DALNENIA")>
Public Class ReporteEntidadesSumarialPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    <Fact>
    Public Sub ReporteEntidadesSumarial_LlevaLosTotalesDeCadaCuentaYSeExporta()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        ' The company's current year as frmReporteEntidades lists it; every list left at "all" (Nothing).
        Dim dtInicio As Date = objEmpresa.FechaPeriodoInicialEmpresa
        Dim objPeriodo As New SimpleItem(-1, PeriodoInfo.ObtenerPeriodoPresentacionLargo(dtInicio), 0, dtInicio, False)
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime

        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReporteEntidadesSumarial.CrearReporteEntidadesSumarial(objPeriodo, dtInicio, Today, _
                                                    Nothing, Nothing, Nothing, Nothing, strNombre, dtFecha, False, False)
        Assert.NotNull(rsSlot.Document)

        ' Each account's row: number, type, name, receipts, payments, transfers, adjustments and total.
        Dim M As Func(Of Double, String) = AddressOf PresentacionNumeros.GetDoubleAsMoneyString
        Dim strEsperado() As String = {String.Join(" | ", "1", TomarTexto(10014), "Banco 1", M(500), M(-120.5), M(0), M(0), M(379.5)), _
                                       String.Join(" | ", "1", TomarTexto(10015), "Caja 1", M(0), M(-40), M(0), M(30), M(-10))}
        Assert.Equal(strEsperado, FilasExportadas(rsSlot).Where(Function(f) f.Length = 8 AndAlso {"Banco 1", "Caja 1"}.Contains(f(2))).Select(Function(f) String.Join(" | ", f)).ToArray())
    End Sub

End Class
