Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports RalvoNia
Imports GTReportes
Imports Xunit

''' <summary>
''' The notifications report (GTReportes) on a company whose entries are pending: one row per entry
''' of the chosen period due by today, and the totals of their receipts and payments.
''' </summary>
<Collection("DALNENIA")>
Public Class ReporteNotificacionesPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    <Fact>
    Public Sub ReporteNotificaciones_LlevaLosApuntesVencidosYSusTotales()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim objCliente As New ClienteEntity With {.NombreCliente = "Cliente 1", .Nifcliente = "", .CodigoCliente = "C1", .CuentaCliente = "", .NotasCliente = ""}
        SoporteClientes.AgregarCliente(objEmpresa.Idempresa, objCliente, Nothing)
        ' A receipt of the client due today (a notification) and a payment due tomorrow (not yet one), on the bank.
        For Each objApunte As ApunteEntity In {New ApunteEntity With {.IdapunteTipo = enDBApunteTipo.Cobro, .Idcliente = objCliente.Idcliente, .SaldoApunte = 75, .FechaApunte = Today, .FacturaApunte = "F-7", .ConceptoApunte = "Cobro cliente"},
                                               New ApunteEntity With {.IdapunteTipo = enDBApunteTipo.Pago, .SaldoApunte = 60, .FechaApunte = Today.AddDays(1), .FacturaApunte = "", .ConceptoApunte = "Pago futuro"}}
            objApunte.IdapunteEstatus = enDBApunteEstatus.Pendiente
            objApunte.IdentidadDestino = objEmpresa.Entidad(0).Identidad
            objApunte.NotasApunte = String.Empty
            SoporteApunte.AgregarApunte(objApunte, objEmpresa.Idempresa, Nothing)
        Next
        ' The period as frmReporteNotificaciones lists it: its name, and its first day in ItemTag.
        Dim dtPeriodo As Date = SistemaPreferencias.EmpresaSeleccionada.FechaPrimerDiaPeriodoEnCurso
        Dim lsPeriodos As New List(Of SimpleItemCheckList) From {New SimpleItemCheckList(-1, PeriodoInfo.ObtenerPeriodoPresentacionCorto(dtPeriodo, True), 1, True, dtPeriodo)}
        Dim strNombre As String = String.Empty
        Dim dtFecha As Date

        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReporteNotificaciones.CrearReporteNotificaciones(lsPeriodos, strNombre, dtFecha, True, False)

        ' Each receipt and payment due: account, concept, client or supplier, document, signed amount.
        Dim lsFilas As List(Of String) = FilasExportadas(rsSlot).Select(Function(f) String.Join("|", If(f.Length = 8, f.Skip(2).Take(5), f))).ToList()
        Dim M As Func(Of Double, String) = AddressOf PresentacionNumeros.GetDoubleAsMoneyString
        For Each strFila As String In {"Banco 1|Varios: " & enDBApunteTipo.Cobro.ToString & "|||" & M(500), "Banco 1|Cobro cliente|Cliente 1|F-7|" & M(75),
                                       "Banco 1|Varios: " & enDBApunteTipo.Pago.ToString & "|||" & M(-120.5), "Caja 1|Varios: " & enDBApunteTipo.Pago.ToString & "|||" & M(-40)}
            Assert.Contains(strFila, lsFilas)
        Next
        ' The totals: receipts, payments, bank, cash and receipts less payments.
        Assert.Contains(String.Join("|", {M(575), M(-160.5), M(500 + 75 - 120.5), M(-40), M(575 - 160.5)}), lsFilas)
    End Sub

    ''' <summary>
    ''' The report names a pending entry's status (1) as the entry screens and grids name it,
    ''' by the status's own text (ApunteEstatus.IDIdiomaApunteEstatus).
    ''' </summary>
    <Fact>
    Public Sub ReporteNotificaciones_ApuntePendiente_LlevaElNombreDeSuEstado()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim dtPeriodo As Date = SistemaPreferencias.EmpresaSeleccionada.FechaPrimerDiaPeriodoEnCurso
        Dim lsPeriodos As New List(Of SimpleItemCheckList) From {New SimpleItemCheckList(-1, PeriodoInfo.ObtenerPeriodoPresentacionCorto(dtPeriodo, True), 1, True, dtPeriodo)}
        Dim strNombre As String = String.Empty
        Dim dtFecha As Date

        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReporteNotificaciones.CrearReporteNotificaciones(lsPeriodos, strNombre, dtFecha, True, False)

        Dim strPendiente As String = MitaVo.SoporteDeIdiomas.TomarTexto(New ApunteEstatusEntity(enDBApunteEstatus.Pendiente).IdidiomaApunteEstatus)
        Assert.Contains(strPendiente, FilasExportadas(rsSlot).Single(Function(f) f.Contains("Varios: " & enDBApunteTipo.Cobro.ToString)))
    End Sub

End Class
