Imports CysaTo.EntityClasses
Imports AlroVio
Imports RalvoNia
Imports MitaVo
Imports GTAccesoCapaDatosSoporte
Imports GTReportes
Imports Xunit

''' <summary>
''' The payments forecast (GTReportes) on a catalog with a company, its bank and cash and their
''' entries: it lists the pending payments, their total and the per-account summary, and its export writes them.
''' </summary>
<Collection("DALNENIA")>
Public Class ReportePrevisionPagosPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    <Fact>
    Public Sub ReportePrevisionPagos_LlevaLosPagosPendientesSuTotalYElSumarioPorCuenta()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim objProveedor As New ProveedorEntity() With {.NombreProveedor = "Proveedor 1", .Nifproveedor = "B1", .CodigoProveedor = "P1", .CuentaProveedor = "", .NotasProveedor = ""}
        SoporteProveedores.AgregarProveedor(objEmpresa.Idempresa, objProveedor, Nothing)
        ' A third payment, of 60 on the cash, to the supplier and with an invoice number.
        SoporteApunte.AgregarApunte(New ApunteEntity() With {.IdapunteTipo = enDBApunteTipo.Pago, .IdapunteEstatus = enDBApunteEstatus.Pendiente, .IdentidadDestino = objEmpresa.Entidad.Single(Function(e) e.NombreEntidad = "Caja 1").Identidad,
            .Idproveedor = objProveedor.Idproveedor, .ConceptoApunte = "Compra", .SaldoApunte = 60, .FacturaApunte = "G-1", .FechaApunte = Today, .NotasApunte = ""}, objEmpresa.Idempresa, Nothing)
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime

        ' As the form hands it with every supplier, type, account and status checked (the lists as Nothing), landscape, no colours.
        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReportePrevisionPagos.CrearReportePrevisionPagos(Today, Today, Nothing, Nothing, Nothing, Nothing, strNombre, dtFecha, True, False, False)
        Dim lsFilas As List(Of String()) = FilasExportadas(rsSlot)

        ' Each payment's row (the status column of the layout is 15 wide), the total, and one summary row
        ' per account, where the code turns the payments' sign.
        Dim strFecha As String = CalendarioInfo.ObtenerFechaCorto(Today)
        Dim strConcepto As String = "Varios: " & enDBApunteTipo.Pago.ToString
        Dim strEstatus As String = Left(SoporteDeIdiomas.TomarTexto(SoporteApunte.ObtenerApunteEstatuses().Single(Function(s) s.IdapunteEstatus = enDBApunteEstatus.Pendiente).IdidiomaApunteEstatus), 15).Trim()
        Assert.Equal({({strFecha, "-", strConcepto, "Banco 1", "-", PresentacionNumeros.GetDoubleAsMoneyString(120.5), strEstatus}),
                      ({strFecha, "-", strConcepto, "Caja 1", "-", PresentacionNumeros.GetDoubleAsMoneyString(40), strEstatus}),
                      ({strFecha, "Proveedor 1", "Compra", "Caja 1", "G-1", PresentacionNumeros.GetDoubleAsMoneyString(60), strEstatus})}, lsFilas.Where(Function(f) f.Length = 7 AndAlso f(0) = strFecha))
        Assert.Contains({SoporteDeIdiomas.TomarTexto(12040), PresentacionNumeros.GetDoubleAsMoneyString(220.5)}, lsFilas)
        Assert.Equal({({"1", SoporteDeIdiomas.TomarTexto(10014), "Banco 1", PresentacionNumeros.GetDoubleAsMoneyString(-120.5)}),
                      ({"1", SoporteDeIdiomas.TomarTexto(10015), "Caja 1", PresentacionNumeros.GetDoubleAsMoneyString(-100)})}, lsFilas.Where(Function(f) f.Length = 4 AndAlso f(0) = "1"))
    End Sub

End Class
