' Tests the Soporte data-access helpers against a fresh catalog. Small shared helpers add
' companies, bank and cash entities, entries and clients with fixed field values, and each test
' builds its own data on top of them. The tests then check what the lookup, balance, search and
' deletion calls return. Several tests create a second company to show that reads and deletions
' stay within the company whose id they are given.
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports Xunit

''' <summary>
''' The data-access helpers (Soporte*) on a catalog created from GestionTesoreria.sql: login,
''' system settings, a company with its bank, cash and entries, its balances and its deletion,
''' the client search and the deletion of a client user field.
''' </summary>
<Collection("DALNENIA")>
Public Class GTAccesoCapaDatosSoportePruebas

    ''' <summary>
    ''' xUnit builds a new instance for every Fact, so this runs before each test and every test
    ''' starts from its own catalog; the Collection attribute keeps these tests from running in
    ''' parallel with others in that collection.
    ''' </summary>
    Public Sub New()
        CatalogoNuevo()
    End Sub

#Region "Ayudas"
    ''' <summary>
    ''' A company added as frmEmpresaAgregarEditarVisualizar.Agregar adds it, with the first user
    ''' as its administrator.
    ''' </summary>
    Private Shared Function EmpresaAgregar(ByVal strNombre As String) As EmpresaEntity
        ' Fills every company field the add needs with fixed values, so a test only chooses the
        ' name.
        Dim objEmpresa As New EmpresaEntity()
        Dim objEmpresaUsuario As EmpresaUsuarioEntity

        objEmpresa.NombreEmpresa = strNombre
        ' The NIF comes from the name's length padded to eight digits: "Empresa Saldos" has 14
        ' characters and gives "B00000014".
        objEmpresa.Nifempresa = "B" & strNombre.Length.ToString("00000000")
        objEmpresa.EsActivoEmpresa = True
        objEmpresa.MonedaEmpresa = "EUR"
        objEmpresa.ParametrizacionEmpresa = 0
        objEmpresa.FechaPeriodoInicialEmpresa = New Date(2026, 1, 1)
        objEmpresa.PeriodosHistoricosEmpresa = 1
        objEmpresa.PeriodosEnEstudioEmpresa = 1
        objEmpresa.NotasEmpresa = String.Empty
        ' The link to user 1 is already in the company's collection when the company reaches
        ' AgregarEmpresa.
        objEmpresaUsuario = objEmpresa.GetMultiEmpresaUsuario(False).AddNew
        objEmpresaUsuario.Idusuario = 1
        objEmpresaUsuario.EsEmpresaAdministrador = True
        objEmpresa.TiempoUltimoControlPeriodoEmpresa = New Date(2026, 1, 1)

        SoporteEmpresas.AgregarEmpresa(objEmpresa, Nothing)
        ' Callers read Idempresa from the returned object as the company's key, so they rely on
        ' the add filling it in.
        Return objEmpresa
    End Function

    Private Shared Function EntidadAgregar(ByVal objEmpresa As EmpresaEntity, ByVal intTipo As enDBEntidadTipo, ByVal strNombre As String, ByVal dblSaldoInicial As Double) As EntidadEntity
        ' AddNew on the company's Entidad collection creates the entity already attached to that
        ' company.
        Dim objEntidad As EntidadEntity = objEmpresa.Entidad.AddNew()

        ' Every entity gets sequence 1 and is marked primary, even when a company has a bank and a
        ' cash entity.
        objEntidad.SecuenciaEntidad = 1
        objEntidad.NombreEntidad = strNombre
        objEntidad.IdentidadTipo = intTipo
        objEntidad.FechaInicialEntidad = New Date(2026, 1, 1)
        ' The initial balance is the starting point of the balance checks, such as 1000 for the
        ' bank and 200 for the cash.
        objEntidad.SaldoInicialEntidad = dblSaldoInicial
        objEntidad.EsActivoEntidad = True
        objEntidad.EsPrimariaEntidad = True
        objEntidad.NotasEntidad = String.Empty

        SoporteEntidades.AgregarEntidad(objEmpresa.Idempresa, objEntidad, Nothing)
        Return objEntidad
    End Function

    ''' <summary>
    ''' An entry filled as frmApunteAgregarEditarVisualizar fills it; intIDOrigen &lt; 0 leaves
    ''' the origin NULL.
    ''' </summary>
    Private Shared Sub ApunteAgregar(ByVal intIDEmpresa As Integer, ByVal intTipo As enDBApunteTipo, ByVal intEstatus As enDBApunteEstatus, _
                                     ByVal intIDDestino As Integer, ByVal intIDOrigen As Integer, ByVal dblSaldo As Double, ByVal dtFecha As Date)
        Dim objApunte As New ApunteEntity()

        objApunte.IdapunteTipo = intTipo
        objApunte.IdapunteEstatus = intEstatus
        objApunte.IdentidadDestino = intIDDestino
        ' A negative origin means "no origin"; only transfers pass a real id, and the destination
        ' entity is the one whose balance rises by the amount while the origin's falls.
        If intIDOrigen >= 0 Then objApunte.IdentidadOrigen = intIDOrigen Else objApunte.IdentidadOrigen = Nothing
        ' The concept comes from the type's enum name, for example "Varios: Cobro".
        objApunte.ConceptoApunte = "Varios: " & intTipo.ToString
        objApunte.SaldoApunte = dblSaldo
        objApunte.FacturaApunte = String.Empty
        objApunte.FechaApunte = dtFecha
        objApunte.NotasApunte = String.Empty

        SoporteApunte.AgregarApunte(objApunte, intIDEmpresa, Nothing)
    End Sub

    Private Shared Function ClienteAgregar(ByVal intIDEmpresa As Integer, ByVal strCodigo As String, ByVal strNombre As String) As ClienteEntity
        Dim objCliente As New ClienteEntity()

        objCliente.CodigoCliente = strCodigo
        objCliente.NombreCliente = strNombre
        ' NIF and account are derived from the code: "C1" gives "C1X" and "4300C1" is not
        ' produced, the account is "430C1".
        objCliente.Nifcliente = strCodigo & "X"
        objCliente.CuentaCliente = "430" & strCodigo
        objCliente.NotasCliente = String.Empty

        SoporteClientes.AgregarCliente(intIDEmpresa, objCliente, Nothing)
        ' Returned so a test can hand the saved client straight to EliminarCliente.
        Return objCliente
    End Function
#End Region

    <Fact>
    Public Sub Login_PrimerUsuarioTieneTodosLosPermisos()
        ' Looking up "ADM" and looking up "Administrador" must both reach the same single user.
        Dim colUsuarios As CysaTo.CollectionClasses.UsuarioCollection = SoporteLogin.ObtenerUsuariosParaNombreOInicial("ADM", False)

        Assert.Equal(1, colUsuarios.Count)
        Assert.Equal("admin", colUsuarios(0).ContrasenaUsuario)
        Assert.Equal(colUsuarios(0).Idusuario, SoporteLogin.ObtenerUsuariosParaNombreOInicial("Administrador", False)(0).Idusuario)

        Dim lsPermisos As List(Of Integer) = SoporteLogin.ObtenerPermisosUsuario(colUsuarios(0).Idusuario, False)
        ' The full permission list is taken from the group-permission entities, one id per entity.
        Dim lsTodos As List(Of Integer) = SoporteGrupodeUsuarios.ObtenerUsuarioGrupoPermisos().Cast(Of UsuarioPermisoEntity).Select(Function(p) p.IdusuarioPermiso).ToList()

        Assert.Equal(41, lsTodos.Count)
        ' Both lists are sorted before comparing, so only the set of ids matters, not the order
        ' the helpers return them in.
        Assert.Equal(lsTodos.OrderBy(Function(i) i), lsPermisos.OrderBy(Function(i) i))
        Assert.Contains(CInt(enDBUsuarioPermiso.EditarUsuarios), lsPermisos)
    End Sub

    <Fact>
    Public Sub InfoYConfigSistema_EscribenYLeen()
        ' A new catalog reports version "1.1.4" and an empty TULU value; both keys are written
        ' before either is read back, so each write must leave the other key untouched.
        Assert.Equal("1.1.4", SoporteInfoSistema.ObtenerInfoSistema(enDBInfoSistema.DBVersion))
        Assert.Equal(String.Empty, SoporteInfoSistema.ObtenerInfoSistema(enDBInfoSistema.TULU))
        SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.TULU, "marca nueva")
        SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.DBVersion, "1.1.5")
        Assert.Equal("marca nueva", SoporteInfoSistema.ObtenerInfoSistema(enDBInfoSistema.TULU))
        Assert.Equal("1.1.5", SoporteInfoSistema.ObtenerInfoSistema(enDBInfoSistema.DBVersion))

        ' The same write-then-read pattern for two configuration items, starting from the
        ' catalog's "es-ES" and an empty SMTP server.
        Assert.Equal("es-ES", SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.Idioma))
        Assert.Equal(String.Empty, SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.SMTPServer))
        SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.SMTPServer, "smtp.ejemplo.es")
        SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.Idioma, "en-US")
        Assert.Equal("smtp.ejemplo.es", SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.SMTPServer))
        Assert.Equal("en-US", SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.Idioma))
    End Sub

    <Fact>
    Public Sub Empresa_SaldosPorFechaYPorPeriodo()
        Dim objEmpresa As EmpresaEntity = EmpresaAgregar("Empresa Saldos")
        Dim objBanco As EntidadEntity = EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 1", 1000)
        Dim objCaja As EntidadEntity = EntidadAgregar(objEmpresa, enDBEntidadTipo.Caja, "Caja 1", 200)
        Dim intID As Integer = objEmpresa.Idempresa

        ' Of these six entries the 300 receipt is rejected and the last payment is in April; the
        ' others are either pending or applied and all of them count toward balances.
        ApunteAgregar(intID, enDBApunteTipo.Cobro, enDBApunteEstatus.Pendiente, objBanco.Identidad, -1, 500, New Date(2026, 3, 2))
        ApunteAgregar(intID, enDBApunteTipo.Pago, enDBApunteEstatus.Aplicado, objBanco.Identidad, -1, 120.5, New Date(2026, 3, 5))
        ApunteAgregar(intID, enDBApunteTipo.Cobro, enDBApunteEstatus.Rechazado, objBanco.Identidad, -1, 300, New Date(2026, 3, 5))
        ApunteAgregar(intID, enDBApunteTipo.Transferencia, enDBApunteEstatus.Pendiente, objBanco.Identidad, objCaja.Identidad, 50, New Date(2026, 3, 10))
        ApunteAgregar(intID, enDBApunteTipo.IncrementoCajaOBanco, enDBApunteEstatus.Pendiente, objCaja.Identidad, -1, 30, New Date(2026, 3, 12))
        ApunteAgregar(intID, enDBApunteTipo.Pago, enDBApunteEstatus.Pendiente, objCaja.Identidad, -1, 75, New Date(2026, 4, 1))

        ' For a date: the bank after 5 March is 1000 + 500 - 120.5 (the rejected 300 does not count).
        Assert.Equal(1379.5, SoporteEntidades.ObtenerEntidadSaldoPorFecha(objBanco.Identidad, New Date(2026, 3, 5)), 6)
        ' The cash after 12 March is 200 - 50 (sent) + 30.
        Assert.Equal(180.0, SoporteEntidades.ObtenerEntidadSaldoPorFecha(objCaja.Identidad, New Date(2026, 3, 12)), 6)

        ' For March: banks and cash at its end, receipts and payments inside it (April's payment is out).
        Dim dblBanco, dblCaja, dblCobros, dblPagos As Double
        ' The four results come back through ByRef arguments: bank 1000 + 500 - 120.5 + 50 =
        ' 1429.5, cash 200 - 50 + 30 = 180, receipts 500 (the rejected 300 excluded), payments
        ' 120.5 reported as a positive amount.
        SoporteEmpresas.ObtenerEmpresaConsolidacion(intID, New Date(2026, 3, 1), New Date(2026, 3, 31), dblBanco, dblCaja, dblCobros, dblPagos)
        Assert.Equal(1000 + 500 - 120.5 + 50, dblBanco, 6)
        Assert.Equal(200 - 50 + 30, dblCaja, 6)
        Assert.Equal(500.0, dblCobros, 6)
        Assert.Equal(120.5, dblPagos, 6)

        ' The bank's figures for March, as the entity reports read them.
        Dim dblCob, dblPag, dblTra, dblAju, dblTot, dblRem As Double
        ' Payments come back negative here (-120.5), the transfer is +50 because the bank is its
        ' destination, adjustments are 0 because the increment went to the cash, total 500 - 120.5
        ' + 50 = 429.5 and the remaining balance is 1000 + 429.5 = 1429.5.
        SoporteEntidades.ObtenerEntidadValoresPorPeriodoPorReporte(objBanco.Identidad, New Date(2026, 3, 1), New Date(2026, 3, 31), Nothing, Nothing, _
                                                                   dblCob, dblPag, dblTra, dblAju, dblTot, dblRem)
        ' The expected array follows the order of the ByRef arguments above.
        Assert.Equal({500.0, -120.5, 50.0, 0.0, 429.5, 1429.5}, {dblCob, dblPag, dblTra, dblAju, dblTot, dblRem})

        ' One row a day for the main window's period: 5 March carries the payment and the balances that evening.
        Dim dtDias As DataTable = SoporteEmpresas.ObtenerEmpresaSaldoYRemanente(intID, New Date(2026, 3, 1), New Date(2026, 3, 31))
        ' One row per day with both ends of the range included: 31 rows for a 31-day month.
        Assert.Equal(31, dtDias.Rows.Count)
        ' Row index 4 is the fifth day of the range, because row 0 is the first day.
        Dim rwDia As DataRow = dtDias.Rows(4)
        Assert.Equal(New Date(2026, 3, 5), CDate(rwDia("Fecha")).Date)
        ' That day has no counted receipt, since the 300 on it is rejected; the payment shows as
        ' -120.5, and the bank's 1379.5 matches ObtenerEntidadSaldoPorFecha for the same day.
        Assert.Equal({0.0, -120.5, 1379.5, 200.0}, {CDbl(rwDia("Cobro")), CDbl(rwDia("Pago")), CDbl(rwDia("Banco")), CDbl(rwDia("Caja"))})
        ' The last row's balances equal the end-of-period figures from the consolidation above.
        Assert.Equal({1429.5, 180.0}, {CDbl(dtDias.Rows(30)("Banco")), CDbl(dtDias.Rows(30)("Caja"))})
    End Sub

    <Fact>
    Public Sub EliminarEmpresa_QuitaSusDependientes()
        Dim objEmpresa As EmpresaEntity = EmpresaAgregar("Empresa Borrada")
        ' A second company with its own bank and entry shows that the deletion touches only the
        ' company it is given.
        Dim objOtra As EmpresaEntity = EmpresaAgregar("Empresa Que Queda")
        Dim objBanco As EntidadEntity = EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 1", 10)
        Dim objCaja As EntidadEntity = EntidadAgregar(objEmpresa, enDBEntidadTipo.Caja, "Caja 1", 0)
        Dim objBancoOtra As EntidadEntity = EntidadAgregar(objOtra, enDBEntidadTipo.Banco, "Banco 1", 10)
        Dim dtDesde As New Date(2026, 1, 1)
        Dim dtHasta As New Date(2026, 12, 31)

        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Cobro, enDBApunteEstatus.Pendiente, objBanco.Identidad, -1, 5, New Date(2026, 2, 1))
        ' A transfer between the deleted company's own cash and bank, so the deletion has to
        ' remove entries that refer to two of its entities.
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Transferencia, enDBApunteEstatus.Pendiente, objCaja.Identidad, objBanco.Identidad, 3, New Date(2026, 2, 2))
        ApunteAgregar(objOtra.Idempresa, enDBApunteTipo.Cobro, enDBApunteEstatus.Pendiente, objBancoOtra.Identidad, -1, 7, New Date(2026, 2, 1))
        ClienteAgregar(objEmpresa.Idempresa, "C1", "Cliente Borrado")
        ' Confirms both entries exist first, so the Empty checks below cannot pass on data that
        ' was never stored.
        Assert.Equal(2, SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, dtDesde, dtHasta).Count)

        SoporteEmpresas.EliminarEmpresa(objEmpresa.Idempresa, Nothing)

        ' For an id that no longer exists, ObtenerEmpresa is expected to return a new, unsaved
        ' entity rather than Nothing.
        Assert.True(SoporteEmpresas.ObtenerEmpresa(objEmpresa.Idempresa).IsNew)
        Assert.Empty(SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.Banco, True))
        Assert.Empty(SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.Caja, True))
        Assert.Empty(SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, dtDesde, dtHasta))
        Assert.Empty(SoporteClientes.ObtenerClientes(objEmpresa.Idempresa, True))
        ' The other company keeps its own.
        Assert.False(SoporteEmpresas.ObtenerEmpresa(objOtra.Idempresa).IsNew)
        Assert.Single(SoporteEntidades.ObtenerEntidades(objOtra.Idempresa, enDBEntidadTipo.Banco, True))
        Assert.Single(SoporteApunte.ObtenerApuntes(objOtra.Idempresa, dtDesde, dtHasta))
    End Sub

    ''' <summary>
    ''' The plan search as frmPlanificacionBuscar sends it by default, the company's date range,
    ''' with the text "semanal", finds the weekly plan that falls within the range; a search by
    ''' frequency alone finds it when its number of entries reaches the frequency.
    ''' </summary>
    <Fact>
    Public Sub BuscarPlanificaciones_PorTextoEnElRangoDeFechas()
        ' A weekly plan of 4 entries saved with empty entry dictionaries, so the search works on
        ' the plan row alone.
        Dim objEmpresa As EmpresaEntity = EmpresaAgregar("Empresa Planes")
        Dim objBanco As EntidadEntity = EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 1", 1000)
        Dim objPlan As New PlanEntity With {.IdapunteTipo = enDBApunteTipo.Cobro, .IdplanFrecuenciaTipo = enDBPlanFrecuenciaTipo.Semanal, .IdentidadDestino = objBanco.Identidad,
                                           .ConceptoPlan = "Cuota semanal", .NroApuntesPlan = 4, .FechaInicialPlan = New Date(2026, 3, 2), .FechaUltimoPlan = New Date(2026, 3, 23),
                                           .PeriodicosIndefinidosPlan = False, .SaldoDefaultPlan = 50, .FacturaApuntePlan = String.Empty, .PorcentajePlan = 0, .NotasPlan = String.Empty}
        SoportePlanificaciones.AgregarPlan(objPlan, New Dictionary(Of Integer, ApunteEntity), New Dictionary(Of Integer, ApunteCambiar), objEmpresa.Idempresa)

        Dim dicCriterio As New Dictionary(Of enDBCriterioBusquedaPlanificacion, Object) From {
            {enDBCriterioBusquedaPlanificacion.FechaInicio, New Date(2026, 1, 1)},
            {enDBCriterioBusquedaPlanificacion.FechaFinal, New Date(2026, 12, 31)},
            {enDBCriterioBusquedaPlanificacion.Concepto, "semanal"}}
        ' Assert.Single fails unless exactly one plan matches and returns it, so its id can be
        ' compared.
        Assert.Equal(objPlan.Idplan, Assert.Single(SoportePlanificaciones.ObtenerPlanificacionesBusqueda(objEmpresa.Idempresa, dicCriterio, False).Cast(Of PlanEntity)).Idplan)

        ' A frequency with every plan type, and no number of entries, as frmPlanificacionBuscar sends
        ' it: the plan's 4 entries reach a frequency of 3, not one of 5.
        dicCriterio = New Dictionary(Of enDBCriterioBusquedaPlanificacion, Object) From {
            {enDBCriterioBusquedaPlanificacion.FrequencyRange, 3},
            {enDBCriterioBusquedaPlanificacion.PlanFrecuenciaTipos, New List(Of Integer) From {-1}}}
        ' The plan's 4 entries reach a frequency of 3, so it is found.
        Assert.Single(SoportePlanificaciones.ObtenerPlanificacionesBusqueda(objEmpresa.Idempresa, dicCriterio, False))
        ' Only the frequency is replaced; the type list of -1 stays in the criteria.
        dicCriterio(enDBCriterioBusquedaPlanificacion.FrequencyRange) = 5
        ' A frequency of 5 is above the plan's 4 entries, so nothing matches.
        Assert.Empty(SoportePlanificaciones.ObtenerPlanificacionesBusqueda(objEmpresa.Idempresa, dicCriterio, False))
    End Sub

    ''' <summary>
    ''' Deleting a plan as the plans plug-in's worker does removes its pending entries; the
    ''' applied one stays.
    ''' </summary>
    <Fact>
    Public Sub EliminarPlanificacion_QuitaSusApuntesPendientes()
        Dim objEmpresa As EmpresaEntity = EmpresaAgregar("Empresa Planes")
        Dim objBanco As EntidadEntity = EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 1", 1000)
        Dim dicApuntes As New Dictionary(Of Integer, ApunteEntity)
        ' Three monthly entries keyed by occurrence number 1 to 3; only the first is applied, the
        ' other two are pending.
        For i As Integer = 1 To 3
            dicApuntes.Add(i, New ApunteEntity With {.NroVezPlanApunte = i, .IdapunteTipo = enDBApunteTipo.Pago, .IdentidadDestino = objBanco.Identidad, .ConceptoApunte = "Alquiler",
                                                     .IdapunteEstatus = If(i = 1, enDBApunteEstatus.Aplicado, enDBApunteEstatus.Pendiente), .SaldoApunte = 300,
                                                     .FacturaApunte = String.Empty, .FechaApunte = New Date(2026, i, 1), .NotasApunte = String.Empty})
        Next
        Dim objPlan As New PlanEntity With {.IdapunteTipo = enDBApunteTipo.Pago, .IdplanFrecuenciaTipo = enDBPlanFrecuenciaTipo.Mensual, .IdentidadDestino = objBanco.Identidad,
                                           .ConceptoPlan = "Alquiler", .NroApuntesPlan = 3, .FechaInicialPlan = New Date(2026, 1, 1), .FechaUltimoPlan = New Date(2026, 3, 1),
                                           .PeriodicosIndefinidosPlan = False, .SaldoDefaultPlan = 300, .FacturaApuntePlan = String.Empty, .PorcentajePlan = 0, .NotasPlan = String.Empty}
        SoportePlanificaciones.AgregarPlan(objPlan, dicApuntes, New Dictionary(Of Integer, ApunteCambiar), objEmpresa.Idempresa)

        SoportePlanificaciones.EliminarPlanificacion(objPlan, True)

        ' After the deletion exactly one entry is left in the year, and it must be the applied
        ' one.
        Dim objApunte As ApunteEntity = Assert.Single(SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, New Date(2026, 1, 1), New Date(2026, 12, 31)).Cast(Of ApunteEntity))
        Assert.Equal(CInt(enDBApunteEstatus.Aplicado), CInt(objApunte.IdapunteEstatus))
    End Sub

    <Fact>
    Public Sub BuscarClientes_SinYConCriterio()
        Dim objEmpresa As EmpresaEntity = EmpresaAgregar("Empresa Clientes")
        Dim objOtra As EmpresaEntity = EmpresaAgregar("Otra Empresa")
        Dim intID As Integer = objEmpresa.Idempresa

        ' Added out of alphabetical order, so the expected lists below are not in insertion order.
        ClienteAgregar(intID, "C2", "Juan Gomez")
        ClienteAgregar(intID, "C1", "Ana Perez")
        ' Mariana Ruiz is added and deleted at once; her name contains "ana", which tests how the
        ' search treats deleted clients.
        SoporteClientes.EliminarCliente(ClienteAgregar(intID, "C3", "Mariana Ruiz"), False)
        ' The other company reuses code C1 and also has a name containing "ana"; it never appears
        ' in results because every search is for intID.
        ClienteAgregar(objOtra.Idempresa, "C1", "Ana Beltran")

        ' The search form's keys: "1" name, "2" code ... (frmClienteBuscar.Buscar).
        Dim dicVacio As New Dictionary(Of String, Object)
        ' The criterion key is the enum's numeric value written as a string.
        Dim dicNombre As New Dictionary(Of String, Object) From {{CStr(enDBCriterioBusquedaCliente.NombreCliente), "ana"}}

        ' With no criteria every client of the company that is not deleted comes back.
        Assert.Equal({"Ana Perez", "Juan Gomez"}, SoporteClientes.ObtenerClientes(intID, dicVacio, False).Cast(Of ClienteEntity).Select(Function(c) c.NombreCliente).ToArray())
        ' Lowercase "ana" finds "Ana Perez", so the name match ignores case; Mariana is left out
        ' because she is deleted.
        Assert.Equal({"Ana Perez"}, SoporteClientes.ObtenerClientes(intID, dicNombre, False).Cast(Of ClienteEntity).Select(Function(c) c.NombreCliente).ToArray())
        ' With True, deleted clients are included, so Mariana Ruiz matches "ana" as well.
        Assert.Equal({"Ana Perez", "Mariana Ruiz"}, SoporteClientes.ObtenerClientes(intID, dicNombre, True).Cast(Of ClienteEntity).Select(Function(c) c.NombreCliente).ToArray())
    End Sub

    ''' <summary>
    ''' Deleting a client user field as the Campos de usuarios plug-in does (FormClosedEliminarCliente)
    ''' moves the company's fields after it up one place. The client form and the Clientes list read
    ''' ObtenerCamposDeUsuariosCliente and put each field's box, column and value at its sequence.
    ''' Another company's fields keep theirs.
    ''' </summary>
    <Fact>
    Public Sub EliminarCampoDeUsuarioCliente_LosSiguientesSubenUnLugar()
        Dim objEmpresa As EmpresaEntity = EmpresaAgregar("Empresa Campos")
        Dim objOtra As EmpresaEntity = EmpresaAgregar("Otra Empresa")
        ' Names form the outer loop, so each company gets Sector at sequence 1 and Zona at
        ' sequence 2.
        For Each strNombre As String In {"Sector", "Zona"}
            For Each intIDEmpresa As Integer In {objEmpresa.Idempresa, objOtra.Idempresa}
                SoporteCamposDeUsuarios.AgregarCampoDeUsuarionCliente(intIDEmpresa, New UsuarioCamposClienteMasterEntity With {.NombreUsuarioCamposClienteMaster = strNombre, .NotasUsuarioCamposClienteMaster = String.Empty})
            Next
        Next

        ' Index 0 is Sector, the field at sequence 1.
        SoporteCamposDeUsuarios.EliminarCampoDeUsuarionCliente(SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosCliente(objEmpresa.Idempresa)(0), False)

        ' Zona moves up from sequence 2 to 1 once Sector is gone.
        Assert.Equal({"Zona 1"}, SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosCliente(objEmpresa.Idempresa).Cast(Of UsuarioCamposClienteMasterEntity).Select(Function(c) c.NombreUsuarioCamposClienteMaster & " " & c.SecuenciaUsuarioCamposClienteMaster).ToArray())
        ' The other company's fields keep sequences 1 and 2.
        Assert.Equal({"Sector 1", "Zona 2"}, SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosCliente(objOtra.Idempresa).Cast(Of UsuarioCamposClienteMasterEntity).Select(Function(c) c.NombreUsuarioCamposClienteMaster & " " & c.SecuenciaUsuarioCamposClienteMaster).ToArray())
    End Sub

End Class
