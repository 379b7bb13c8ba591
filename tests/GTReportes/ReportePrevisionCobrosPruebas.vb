Imports CysaTo.EntityClasses
Imports AlroVio
Imports RalvoNia
Imports MitaVo
Imports GTAccesoCapaDatosSoporte
Imports GTReportes
Imports Xunit

''' <summary>
''' The receipts forecast (GTReportes) on a catalog with a company, its bank and cash and their
''' entries: it lists the pending receipts, their total and the per-account summary, and its export writes them.
''' </summary>
<Collection("DALNENIA")>
Public Class ReportePrevisionCobrosPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    <Fact>
    Public Sub ReportePrevisionCobros_LlevaLosRecibosPendientesSuTotalYElSumarioPorCuenta()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim objCliente As New ClienteEntity() With {.NombreCliente = "Cliente 1", .Nifcliente = "A1", .CodigoCliente = "C1", .CuentaCliente = "", .NotasCliente = ""}
        SoporteClientes.AgregarCliente(objEmpresa.Idempresa, objCliente, Nothing)
        ' A second receipt, of 75 on the cash, from the client and with an invoice number.
        SoporteApunte.AgregarApunte(New ApunteEntity() With {.IdapunteTipo = enDBApunteTipo.Cobro, .IdapunteEstatus = enDBApunteEstatus.Pendiente, .IdentidadDestino = objEmpresa.Entidad.Single(Function(e) e.NombreEntidad = "Caja 1").Identidad,
            .Idcliente = objCliente.Idcliente, .ConceptoApunte = "Venta", .SaldoApunte = 75, .FacturaApunte = "F-1", .FechaApunte = Today, .NotasApunte = ""}, objEmpresa.Idempresa, Nothing)
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime

        ' As the form hands it with every client, type, account and status checked (the lists as Nothing), landscape, no colours.
        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReportePrevisionCobros.CrearReportePrevisionCobros(Today, Today, Nothing, Nothing, Nothing, Nothing, strNombre, dtFecha, True, False, False)
        Dim lsFilas As List(Of String()) = FilasExportadas(rsSlot)

        ' Each receipt's row (the status column of the layout is 15 wide), the total, and one summary row per account.
        Dim strFecha As String = CalendarioInfo.ObtenerFechaCorto(Today)
        Dim strEstatus As String = Left(SoporteDeIdiomas.TomarTexto(SoporteApunte.ObtenerApunteEstatuses().Single(Function(s) s.IdapunteEstatus = enDBApunteEstatus.Pendiente).IdidiomaApunteEstatus), 15).Trim()
        Assert.Equal({({strFecha, "-", "Varios: " & enDBApunteTipo.Cobro.ToString, "Banco 1", "-", PresentacionNumeros.GetDoubleAsMoneyString(500), strEstatus}),
                      ({strFecha, "Cliente 1", "Venta", "Caja 1", "F-1", PresentacionNumeros.GetDoubleAsMoneyString(75), strEstatus})}, lsFilas.Where(Function(f) f.Length = 7 AndAlso f(0) = strFecha))
        Assert.Contains({SoporteDeIdiomas.TomarTexto(12040), PresentacionNumeros.GetDoubleAsMoneyString(575)}, lsFilas)
        Assert.Equal({({"1", SoporteDeIdiomas.TomarTexto(10014), "Banco 1", PresentacionNumeros.GetDoubleAsMoneyString(500)}),
                      ({"1", SoporteDeIdiomas.TomarTexto(10015), "Caja 1", PresentacionNumeros.GetDoubleAsMoneyString(75)})}, lsFilas.Where(Function(f) f.Length = 4 AndAlso f(0) = "1"))
    End Sub

End Class
