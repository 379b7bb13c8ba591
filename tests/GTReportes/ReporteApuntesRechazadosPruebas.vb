Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports MitaVo
Imports GTReportes
Imports Xunit

''' <summary>
''' The rejected entries report (GTReportes) on a catalog with a company, its bank and cash and their
''' entries, two of them rejected: it lists those two with their figures, the total and the summary per
''' account, and its export writes them.
''' </summary>
<Collection("DALNENIA")>
Public Class ReporteApuntesRechazadosPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    <Fact>
    Public Sub ReporteApuntesRechazados_ListaLosRechazadosConSuTotalYSumarioYSeExporta()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim objCliente As New ClienteEntity() With {.NombreCliente = "Cliente Uno", .Nifcliente = "C1X", .CodigoCliente = "C1", .CuentaCliente = "430C1", .NotasCliente = String.Empty}
        Dim dtInicial As New Date(Today.Year, Today.Month, 1)
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime
        Dim Moneda As Func(Of Double, String) = AddressOf PresentacionNumeros.GetDoubleAsMoneyString

        ' The client form adds the client; the entry form rejects the receipt of 500 (now with its
        ' client) and the cash payment of 40: status Rechazado, entry saved.
        SoporteClientes.AgregarCliente(objEmpresa.Idempresa, objCliente, Nothing)
        For Each objApunte As ApunteEntity In SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, Today, Today).Where(Function(a) a.SaldoApunte = 500 OrElse a.SaldoApunte = 40)
            If objApunte.IdapunteTipo = enDBApunteTipo.Cobro Then objApunte.Idcliente = objCliente.Idcliente
            objApunte.IdapunteEstatus = enDBApunteEstatus.Rechazado
            SoporteApunte.EditarApunte(objApunte, Nothing)
        Next

        ' As the form sends it: every filter on "all" (Nothing); portrait, with the summary per account.
        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReporteApuntesRechazados.CrearReporteApunteRechazado(dtInicial, dtInicial.AddMonths(1).AddDays(-1), Nothing, Nothing, Nothing, Nothing, Nothing, True, strNombre, dtFecha, True, False)
        Dim lsFilas As List(Of String()) = FilasExportadas(rsSlot)

        ' The rejected entries only: client/supplier, concept, account, document, amount.
        Assert.Equal({"Cliente Uno|Varios: Recibo|Banco 1|-|" & Moneda(500), "|Varios: Egreso|Caja 1|-|" & Moneda(-40)},
                     lsFilas.Where(Function(f) f.Length = 7 AndAlso f(3).StartsWith("Varios")).Select(Function(f) String.Join("|", f.Skip(2))).ToArray())
        Assert.Equal(Moneda(500 - 40), lsFilas.Single(Function(f) f.Length = 2 AndAlso f(0) = SoporteDeIdiomas.TomarTexto(12040))(1))
        ' Per account: rejected receipts, rejected payments and their sum.
        Assert.Equal({"Banco 1|" & Moneda(500) & "|" & Moneda(0) & "|" & Moneda(500), "Caja 1|" & Moneda(0) & "|" & Moneda(-40) & "|" & Moneda(-40)},
                     lsFilas.Where(Function(f) f.Length = 6 AndAlso {"Banco 1", "Caja 1"}.Contains(f(2))).Select(Function(f) String.Join("|", f.Skip(2))).ToArray())
    End Sub

End Class
