Imports CysaTo.EntityClasses
Imports AlroVio
Imports RalvoNia
Imports GTReportes
Imports Xunit

''' <summary>
''' The consolidation report (GTReportes) on a catalog with a company, its bank and cash and their
''' entries: it builds and carries the company's figures, and its export writes them.
''' </summary>
<Collection("DALNENIA")>
Public Class GTReportesPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    <Fact>
    Public Sub ReporteConsolidacion_LlevaLasCifrasDeLaEmpresaYSeExporta()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim lsEmpresas As New List(Of SimpleItemCheckList) From {New SimpleItemCheckList(0, objEmpresa.NombreEmpresa, objEmpresa.Idempresa, True, CObj(objEmpresa))}
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime

        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReporteConsolidacionDeEmpresa.CrearReporteConsolidacion(lsEmpresas, strNombre, dtFecha, True, False)
        Assert.NotNull(rsSlot.Document)

        ' The company's row: name, periods, receipts, payments, their total, bank, cash and what remains.
        Dim strFila() As String = FilasExportadas(rsSlot).Single(Function(f) f.Length = 8 AndAlso f(0) = "Empresa Reportes")
        Dim dblEsperado() As Double = {500.0, -160.5, 500.0 - 160.5, 1000 + 500 - 120.5, 200 - 40 + 30}
        Assert.Equal(dblEsperado.Select(Function(d) PresentacionNumeros.GetDoubleAsMoneyString(d)).ToArray(), strFila.Skip(2).Take(5).ToArray())
    End Sub

End Class
