Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports MitaVo
Imports GTReportes
Imports Xunit

''' <summary>
''' The treasury movements report (GTReportes) on a catalog with a company, its bank and cash and their
''' entries, one receipt with its client: it lists the receipts and payments with their figures, the
''' total and the summary per account, and its export writes them.
''' </summary>
<Collection("DALNENIA")>
Public Class ReporteMovimientoTesoreriaPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    <Fact>
    Public Sub ReporteMovimientoTesoreria_ListaCobrosYPagosConSuTotalYSumarioYSeExporta()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim objCliente As New ClienteEntity() With {.NombreCliente = "Cliente Uno", .Nifcliente = "C1X", .CodigoCliente = "C1", .CuentaCliente = "430C1", .NotasCliente = String.Empty}
        Dim dtInicial As New Date(Today.Year, Today.Month, 1)
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime
        Dim Moneda As Func(Of Double, String) = AddressOf PresentacionNumeros.GetDoubleAsMoneyString

        ' The client form adds the client; the entry form puts it on the receipt and saves the entry.
        SoporteClientes.AgregarCliente(objEmpresa.Idempresa, objCliente, Nothing)
        Dim objCobro As ApunteEntity = SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, Today, Today).Single(Function(a) a.IdapunteTipo = enDBApunteTipo.Cobro)
        objCobro.Idcliente = objCliente.Idcliente
        SoporteApunte.EditarApunte(objCobro, Nothing)

        ' As the form sends it by default: every filter on "all" (Nothing), landscape; with the summary per account.
        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReporteMovimientoTesoreria.CrearReporteMovimientoTesoreria(dtInicial, dtInicial.AddMonths(1).AddDays(-1), Nothing, Nothing, Nothing, Nothing, Nothing, strNombre, dtFecha, True, False, False)
        Dim lsFilas As List(Of String()) = FilasExportadas(rsSlot)

        ' Receipts and payments only (not the increase): client/supplier, concept, account, document, amount.
        Assert.Equal({"Cliente Uno|Varios: Recibo|Banco 1|-|" & Moneda(500), "|Varios: Egreso|Banco 1|-|" & Moneda(-120.5), "|Varios: Egreso|Caja 1|-|" & Moneda(-40)},
                     lsFilas.Where(Function(f) f.Length = 8 AndAlso f(3).StartsWith("Varios")).Select(Function(f) String.Join("|", f.Skip(2).Take(5))).ToArray())
        Assert.Equal(Moneda(500 - 120.5 - 40), lsFilas.Single(Function(f) f.Length = 2 AndAlso f(0) = SoporteDeIdiomas.TomarTexto(12040))(1))
        ' Per account: receipts, payments and their sum.
        Assert.Equal({"Banco 1|" & Moneda(500) & "|" & Moneda(-120.5) & "|" & Moneda(379.5), "Caja 1|" & Moneda(0) & "|" & Moneda(-40) & "|" & Moneda(-40)},
                     lsFilas.Where(Function(f) f.Length = 6 AndAlso {"Banco 1", "Caja 1"}.Contains(f(2))).Select(Function(f) String.Join("|", f.Skip(2))).ToArray())
    End Sub

End Class
