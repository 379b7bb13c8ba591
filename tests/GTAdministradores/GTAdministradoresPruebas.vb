Imports System.Reflection
Imports System.Windows.Forms
Imports AlroVio
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports GTAdministradores
Imports GTPlugIn
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinToolbars
Imports Xunit

''' <summary>
''' The main window's administrators: PlugInAdministrador loads the plug-ins into the panel that
''' holds them (start-up, frmAplicacion), TiempoAdministrador raises the new day (B1) and moves the
''' company's periods on (B2).
''' </summary>
<Collection("DALNENIA")>
Public Class GTAdministradoresPruebas

    Public Sub New()
        ' As Aplicacion.Main: the language texts' base name, then a new catalog and the first user.
        MitaVo.SoporteDeIdiomas.CulturaNombreBase = "GestionTesoreria"
        CatalogoNuevo()
        SistemaPreferencias.UsuarioConectado.LlevarUsuario(SoporteLogin.ObtenerUsuariosParaNombreOInicial("ADM")(0))
    End Sub

    ''' <summary>
    ''' A company of the first user, selected as frmAplicacion.ManejarLogin selects it.
    ''' </summary>
    Private Shared Sub EmpresaSeleccionar(ByVal dtFechaPeriodoInicial As Date, ByVal dtUltimoControl As Date)
        Dim objEmpresa As New EmpresaEntity() With {.NombreEmpresa = "Empresa", .Nifempresa = "B12345678", .EsActivoEmpresa = True,
                                                     .MonedaEmpresa = "EUR", .ParametrizacionEmpresa = 0, .FechaPeriodoInicialEmpresa = dtFechaPeriodoInicial,
                                                     .PeriodosHistoricosEmpresa = 1, .PeriodosEnEstudioEmpresa = 1, .NotasEmpresa = String.Empty,
                                                     .TiempoUltimoControlPeriodoEmpresa = dtUltimoControl}
        With objEmpresa.GetMultiEmpresaUsuario(False).AddNew
            .Idusuario = SistemaPreferencias.UsuarioConectado.Usuario.Idusuario
            .EsEmpresaAdministrador = True
        End With
        SoporteEmpresas.AgregarEmpresa(objEmpresa, Nothing)

        SistemaPreferencias.EmpresaSeleccionada.LlevarEmpresa(SoporteEmpresas.ObtenerEmpresa(objEmpresa.Idempresa))
        SistemaPreferencias.ActualPeriodo = New TesoreriaPeriodo(SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia, SistemaPreferencias.EmpresaSeleccionada.Empresa)
    End Sub

    <Fact>
    Public Sub CargarPlugIns_CadaMenuMuestraSuPlugInParaElPrimerUsuario()
        Dim panHolder As New Panel()
        Dim uebMenu As New UltraExplorerBar()
        Dim utmHerramientas As New UltraToolbarsManager()
        Dim administrador As New PlugInAdministrador()
        Dim dicMenu As New Dictionary(Of String, String()) From {
            {"mnuMiTesoreria", {"Escritorio", "ConsolidacionDeTesorerias", "Planificaciones", "Notificaciones", "Periodos", "Clientes", "Proveedores", "Logs"}},
            {"mnuConfiguracion", {"Empresas", "Entidades", "Conceptos", "Alarmas", "DiasNoLaborables", "Usuarios", "GruposUsuarios", "CamposDeUsuarios", "MisPreferencias", "PreferenciasDelSistema"}},
            {"mnuSoporte", {"SoporteEmail", "SoporteOtros"}}}

        EmpresaSeleccionar(New Date(2026, 1, 1), Date.Now)

        ' The explorer bar and the plug-in toolbar as frmAplicacion's designer fills them.
        For Each strGrupo As String In dicMenu.Keys
            Dim grupo As New UltraExplorerBarGroup() With {.Key = strGrupo}
            grupo.Items.AddRange(dicMenu(strGrupo).Select(Function(s) New UltraExplorerBarItem() With {.Key = strGrupo & s}).ToArray())
            uebMenu.Groups.Add(grupo)
        Next
        For Each campo As FieldInfo In GetType(ctrlPlugInBase).Assembly.GetTypes().SelectMany(Function(t) t.GetFields(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static))
            If campo.IsLiteral AndAlso campo.Name.StartsWith("HER_") AndAlso Not utmHerramientas.Tools.Exists(CStr(campo.GetValue(Nothing))) Then
                utmHerramientas.Tools.Add(New ButtonTool(CStr(campo.GetValue(Nothing))))
            End If
        Next

        administrador.CargarPlugIns(New MimeNix.GTPlugInHeader(), uebMenu, utmHerramientas, panHolder)
        ' The log-on message of frmAplicacion.ManejarLogin: the first user may open every plug-in
        ' and lands on the desktop.
        administrador._CDS(Nothing, enCDS.CDS104_PrimerVezPorIniciarSistema, Nothing, False)
        Assert.IsType(Of ctrlPlugInMiTesoreriaEscritorio)(Assert.Single(panHolder.Controls.OfType(Of ctrlPlugInBase)))

        ' Every item shows its plug-in, but the e-mail support one: a new catalog has no
        ' maintenance record (InfoSistema 4 and 5), so Maint keeps it hidden.
        For Each grupo As UltraExplorerBarGroup In uebMenu.Groups
            For Each item As UltraExplorerBarItem In grupo.Items
                Assert.Equal(item.Key <> "mnuSoporteSoporteEmail", item.Visible)
                If Not item.Visible Then Continue For
                item.Active = True
                Assert.Equal(("ctrlPlugIn" & item.Key.Substring(3)).ToLowerInvariant(), Assert.Single(panHolder.Controls.OfType(Of ctrlPlugInBase)).GetType().Name.ToLowerInvariant())
            Next
        Next
    End Sub

    <Fact>
    Public Sub TiempoAdministrador_DiaNuevo_EnviaSuMensaje()
        Dim lstCDS As New List(Of enCDS)
        Dim tiempo As New TiempoAdministrador(New Form())

        EmpresaSeleccionar(New Date(2026, 1, 1), Date.Now)
        AddHandler tiempo.OnCDS, Sub(cds As enCDS, data As Object) lstCDS.Add(cds)

        ' The first check only records the time.
        tiempo.StartTiempoControl()
        Assert.Empty(lstCDS)

        ' The timer ticks after midnight: the last check was yesterday.
        GetType(TiempoAdministrador).GetField("_dtUltimoTiempoControl", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(tiempo, Date.Now.AddDays(-1))
        GetType(TiempoAdministrador).GetMethod("_Elapsed", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tiempo, New Object() {Nothing, EventArgs.Empty})
        tiempo.MataMe()

        ' DiaNuevo is the message frmAplicacion handles as ActDiaNuevo.
        Assert.Equal(New enCDS() {enCDS.ActDiaNuevo}, lstCDS.ToArray())
    End Sub

    <Fact>
    Public Sub TiempoAdministrador_AniversarioDelPeriodo_LlevaLosPeriodosYSellaLaEmpresa()
        Dim tiempo As New TiempoAdministrador(New Form())

        ' Periods start on 1 January; the last check was in the previous period.
        EmpresaSeleccionar(New Date(Date.Today.Year - 1, 1, 1), New Date(Date.Today.Year - 1, 6, 1))

        tiempo.StartTiempoControl()
        tiempo.MataMe()

        ' The worker moved the periods on without error, so the check stamp was written.
        Assert.Equal(Date.Today, SoporteEmpresas.ObtenerEmpresa(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa).TiempoUltimoControlPeriodoEmpresa.Date)
    End Sub

    <Fact>
    Public Sub TiempoAdministrador_AniversarioHoy_LlevaLosPeriodos()
        Dim lstCDS As New List(Of enCDS)
        Dim tiempo As New TiempoAdministrador(New Form())

        ' Periods start on today's date; the program ran yesterday, in the same period year.
        EmpresaSeleccionar(Date.Today.AddYears(-2), Date.Now)
        AddHandler tiempo.OnCDS, Sub(cds As enCDS, data As Object) lstCDS.Add(cds)
        tiempo.StartTiempoControl()

        SistemaPreferencias.EmpresaSeleccionada.Empresa.TiempoUltimoControlPeriodoEmpresa = Date.Today.AddDays(-1)
        GetType(TiempoAdministrador).GetMethod("_Elapsed", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tiempo, New Object() {Nothing, EventArgs.Empty})
        tiempo.MataMe()

        Assert.Equal(New enCDS() {enCDS.PeriodosLlevados}, lstCDS.ToArray())
    End Sub

    ''' <summary>
    ''' The ribbon as frmAplicacion builds it: the administrator over a toolbars manager holding the
    ''' ribbon's menu tools (its MENURIBBON_* keys).
    ''' </summary>
    Private Shared Function RibbonNuevo(ByVal utmRibbon As UltraToolbarsManager) As RibbonAdministrador
        For Each campo As FieldInfo In GetType(RibbonAdministrador).GetFields(BindingFlags.NonPublic Or BindingFlags.Static)
            If campo.IsLiteral AndAlso campo.Name.StartsWith("MENURIBBON_") Then utmRibbon.Tools.Add(New ButtonTool(CStr(campo.GetValue(Nothing))))
        Next
        Return New RibbonAdministrador(utmRibbon)
    End Function

    ''' <summary>The caption of the ribbon's notifications counter.</summary>
    Private Shared Function Notificaciones(ByVal utmRibbon As UltraToolbarsManager) As String
        Return CType(CType(utmRibbon.Tools("ccNotificacione"), ControlContainerTool).Control, MimeNix.GTRibbonQuickAccessMenuButton).ButtonText
    End Function

    ''' <summary>
    ''' Alfa has two entries due today, Beta one. The user changes from Alfa to Beta and
    ''' frmAplicacion sends ActEmpresa: the ribbon counts Beta's notifications.
    ''' </summary>
    <Fact>
    Public Sub Ribbon_CambioDeEmpresa_MuestraLasNotificacionesDeLaNuevaEmpresa()
        Dim objAlfa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", 1)
        Dim objBeta As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Beta", 1)
        Dim objBancoAlfa As EntidadEntity = EntidadAgregar(objAlfa, enDBEntidadTipo.Banco, "Banco Alfa", 0)
        ApunteAgregar(objAlfa.Idempresa, enDBApunteTipo.Cobro, objBancoAlfa.Identidad, 100)
        ApunteAgregar(objAlfa.Idempresa, enDBApunteTipo.Cobro, objBancoAlfa.Identidad, 100)
        ApunteAgregar(objBeta.Idempresa, enDBApunteTipo.Cobro, EntidadAgregar(objBeta, enDBEntidadTipo.Banco, "Banco Beta", 0).Identidad, 50)
        PlugInsVentana.Sesion(New UsuarioEntity(1), objAlfa)

        Using utmRibbon As New UltraToolbarsManager()
            Dim ribbon As RibbonAdministrador = RibbonNuevo(utmRibbon)
            ribbon._CDS(enCDS.ActUsuarioConectado, Nothing)
            Assert.Equal(MitaVo.SoporteDeIdiomas.TomarTextoConArgs(5500, New String() {"2"}), Notificaciones(utmRibbon))

            ' frmAplicacion.FormClosedRibbonCambiarEmpresa: the new company, then its message.
            SistemaPreferencias.EmpresaSeleccionada.LlevarEmpresa(SoporteEmpresas.ObtenerEmpresa(objBeta.Idempresa))
            ribbon._CDS(enCDS.ActEmpresa, Nothing)
            ribbon.MataMe()

            Assert.Equal(MitaVo.SoporteDeIdiomas.TomarTextoConArgs(5501, New String() {"1"}), Notificaciones(utmRibbon))
        End Using
    End Sub

    ''' <summary>
    ''' After midnight an entry that was not due yesterday is due today (here one added after
    ''' the ribbon last counted). The timer sends DiaNuevo: the ribbon counts it.
    ''' </summary>
    <Fact>
    Public Sub Ribbon_DiaNuevo_CuentaLasNotificacionesDelDia()
        Dim objAlfa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", 1)
        Dim objBanco As EntidadEntity = EntidadAgregar(objAlfa, enDBEntidadTipo.Banco, "Banco Alfa", 0)
        ApunteAgregar(objAlfa.Idempresa, enDBApunteTipo.Cobro, objBanco.Identidad, 100)
        PlugInsVentana.Sesion(New UsuarioEntity(1), objAlfa)

        Using utmRibbon As New UltraToolbarsManager()
            Dim ribbon As RibbonAdministrador = RibbonNuevo(utmRibbon)
            ribbon._CDS(enCDS.ActUsuarioConectado, Nothing)
            Assert.Equal(MitaVo.SoporteDeIdiomas.TomarTextoConArgs(5501, New String() {"1"}), Notificaciones(utmRibbon))

            ApunteAgregar(objAlfa.Idempresa, enDBApunteTipo.Pago, objBanco.Identidad, 30)
            ribbon._CDS(enCDS.DiaNuevo, Nothing)
            ribbon.MataMe()

            Assert.Equal(MitaVo.SoporteDeIdiomas.TomarTextoConArgs(5500, New String() {"2"}), Notificaciones(utmRibbon))
        End Using
    End Sub

End Class
