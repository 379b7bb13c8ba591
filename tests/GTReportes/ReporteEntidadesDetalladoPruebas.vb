Imports CysaTo.EntityClasses
Imports AlroVio
Imports RalvoNia
Imports MitaVo.SoporteDeIdiomas
Imports GTAccesoCapaDatosSoporte
Imports GTReportes
Imports Xunit

''' <summary>
''' The detailed report of the accounts (GTReportes) on a catalog with a company, its bank and cash and
''' their entries, in the view that lists every entry: per account its totals, then its opening balance
''' and each entry with the balance that follows it.
''' </summary>
<Collection("DALNENIA")>
Public Class ReporteEntidadesDetalladoPruebas

    Private ReadOnly M As Func(Of Double, String) = AddressOf PresentacionNumeros.GetDoubleAsMoneyString

    Public Sub New()
        CatalogoNuevo()
    End Sub

    <Fact>
    Public Sub ReporteEntidadesDetallado_LlevaLosApuntesDeCadaCuentaConSuRemanenteYSeExporta()
        Dim lsFilas As List(Of String()) = FilasDelReporte(EmpresaConApuntes(), Nothing)

        Assert.Equal(BancoEsperado(), Bloque(lsFilas, "Banco 1"))
        Assert.Equal({Fila(M(0), M(-40), M(0), M(30), M(-10)), _
                      Fila(TomarTexto(10043), M(200), M(200)), _
                      Fila("Varios: " & enDBApunteTipo.Pago.ToString, M(-40), M(160)), _
                      Fila("Varios: " & enDBApunteTipo.IncrementoCajaOBanco.ToString, M(30), M(190))}, Bloque(lsFilas, "Caja 1"))
    End Sub

    ''' <summary>
    ''' Only the bank chosen in the accounts list: its entries still run on from its opening balance, as
    ''' when every account is listed, and the cash is left out.
    ''' </summary>
    <Fact>
    Public Sub ReporteEntidadesDetallado_SoloLaCuentaElegidaConSuSaldoInicial()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        ' As frmReporteEntidades.LlevarEntidad lists a bank: its id, name and the entity itself.
        Dim objBanco As EntidadEntity = SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.BancoTesoreria, True, True)(0)
        Dim lsEntidad As New List(Of SimpleItemCheckList) From {New SimpleItemCheckList(-1, objBanco.NombreEntidad, objBanco.Identidad, True, objBanco)}
        Dim lsFilas As List(Of String()) = FilasDelReporte(objEmpresa, lsEntidad)

        Assert.Equal(BancoEsperado(), Bloque(lsFilas, "Banco 1"))
        Assert.DoesNotContain(lsFilas, Function(f) f.Contains("Caja 1"))
    End Sub

    ''' <summary>
    ''' A receipt of 90 on the bank, rejected in the entry form: the bank's totals leave it out, and so
    ''' do its lines, which end at the same balance.
    ''' </summary>
    <Fact>
    Public Sub ReporteEntidadesDetallado_ElApunteRechazadoNoEntraEnElRemanente()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim objBanco As EntidadEntity = SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.BancoTesoreria, True, True)(0)
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Cobro, objBanco.Identidad, 90)
        Dim objApunte As ApunteEntity = SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, Today, Today).Single(Function(a) a.SaldoApunte = 90)
        objApunte.IdapunteEstatus = enDBApunteEstatus.Rechazado
        SoporteApunte.EditarApunte(objApunte, Nothing)

        Assert.Equal(BancoEsperado(), Bloque(FilasDelReporte(objEmpresa, Nothing), "Banco 1"))
    End Sub

    ''' <summary>
    ''' The report as frmReporteEntidades builds it for the company's current year, with the view that
    ''' lists every entry (100), no chart, the lists of clients, suppliers and types left at "all".
    ''' </summary>
    Private Function FilasDelReporte(ByVal objEmpresa As EmpresaEntity, ByVal lsEntidad As List(Of SimpleItemCheckList)) As List(Of String())
        Dim dtInicio As Date = objEmpresa.FechaPeriodoInicialEmpresa
        Dim objPeriodo As New SimpleItem(-1, PeriodoInfo.ObtenerPeriodoPresentacionLargo(dtInicio), 0, dtInicio, False)
        Dim objVista As New SimpleItem(10037, TomarTexto(10037), 100)
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime

        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReporteEntidadesDetallado.CrearReporteEntidadesDetallado(objPeriodo, dtInicio, Today, _
                                                    Nothing, Nothing, Nothing, lsEntidad, objVista, False, strNombre, dtFecha, False, False)
        Assert.NotNull(rsSlot.Document)
        Return FilasExportadas(rsSlot)
    End Function

    ''' <summary>
    ''' The bank's totals (receipts, payments, transfers, adjustments, total), its opening balance on the
    ''' period's first day, then its receipt and payment, each with the balance after it.
    ''' </summary>
    Private Function BancoEsperado() As String()
        Return {Fila(M(500), M(-120.5), M(0), M(0), M(379.5)), _
                Fila(TomarTexto(10043), M(1000), M(1000)), _
                Fila("Varios: " & enDBApunteTipo.Cobro.ToString, M(500), M(1500)), _
                Fila("Varios: " & enDBApunteTipo.Pago.ToString, M(-120.5), M(1379.5))}
    End Function

    ''' <summary>
    ''' The account's lines from its title (number, type, name) to the next one: the totals line without
    ''' its caption, then (after the column captions) each entry's concept, amount and balance.
    ''' </summary>
    Private Function Bloque(ByVal lsFilas As List(Of String()), ByVal strNombre As String) As String()
        Dim lsBloque As List(Of String()) = lsFilas.SkipWhile(Function(f) Not (f.Length = 3 AndAlso f(2) = strNombre)).Skip(1) _
                                                   .TakeWhile(Function(f) f.Length <> 3).Where(Function(f) f.Length > 0).ToList()
        Return lsBloque.Take(1).Select(Function(f) Fila(f.Skip(1).ToArray())) _
                       .Concat(lsBloque.Skip(2).Select(Function(f) Fila(f(3), f(5), f(6)))).ToArray()
    End Function

    Private Shared Function Fila(ByVal ParamArray strCeldas() As String) As String
        Return String.Join(" | ", strCeldas)
    End Function

End Class
