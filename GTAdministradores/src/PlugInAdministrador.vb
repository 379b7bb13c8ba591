' Hosts a fixed set of module controls behind an explorer-bar menu. CargarPlugIns creates one
' control per menu item, keyed by that item's key, and wires the menu's active-item change and the
' toolbar's clicks to this class. Changing the active menu item swaps which control sits in the
' holder panel and is tracked as current, and toolbar clicks go only to that current control.
' Every module's notifications pass through _CDS, which updates menu texts, fonts and per-user
' visibility, forwards the notification to the other permitted modules and may raise OnCDS to the
' host. Item visibility comes from the connected user's permissions, plus a maintenance check on
' two stored system-info rows for the e-mail support item, and CargarPlugIns must run first
' because every other member relies on the dictionary, menu bar and panel it stores.
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports AlroVio
Imports GTPlugIn
Imports MitaVo
Imports RalvoNia
Imports DorraVik
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses

''' <summary>
''' Keeps every created module in _dicPlugIn for its whole lifetime and never disposes one, so a
''' module removed from the panel keeps its state until it is shown again.
''' </summary>
Public Class PlugInAdministrador

    ''' <summary>
    ''' Keys of the three menu groups, used to index _menuBar.Groups.
    ''' </summary>
    Const MENUGRUPO_MiTesoreria As String = "mnuMiTesoreria"
    Const MENUGRUPO_Configuracion As String = "mnuConfiguracion"
    Const MENUGRUPO_Soporte As String = "mnuSoporte"
    ''' <summary>
    ''' Item keys, used both to index the menu bar and as _dicPlugIn keys, which is how a menu item
    ''' finds its module and how MenuTienePermiso picks its rule.
    ''' </summary>
    Const MENUITEM_MiTesoreriaEscritorio As String = "mnuMiTesoreriaEscritorio"
    Const MENUITEM_MiTesoreriaConsolidacionDeTesorerias As String = "mnuMiTesoreriaConsolidacionDeTesorerias"
    Const MENUITEM_MiTesoreriaPlanificaciones As String = "mnuMiTesoreriaPlanificaciones"
    Const MENUITEM_MiTesoreriaNotificaciones As String = "mnuMiTesoreriaNotificaciones"
    Const MENUITEM_MiTesoreriaPeriodos As String = "mnuMiTesoreriaPeriodos"
    Const MENUITEM_MiTesoreriaClientes As String = "mnuMiTesoreriaClientes"
    Const MENUITEM_MiTesoreriaProveedores As String = "mnuMiTesoreriaProveedores"
    Const MENUITEM_MiTesoreriaLogs As String = "mnuMiTesoreriaLogs"
    Const MENUITEM_ConfiguracionEmpresas As String = "mnuConfiguracionEmpresas"
    Const MENUITEM_ConfiguracionEntidades As String = "mnuConfiguracionEntidades"
    Const MENUITEM_ConfiguracionConceptos As String = "mnuConfiguracionConceptos"
    Const MENUITEM_ConfiguracionAlarmas As String = "mnuConfiguracionAlarmas"
    Const MENUITEM_ConfiguracionDiasNoLaborables As String = "mnuConfiguracionDiasNoLaborables"
    Const MENUITEM_ConfiguracionUsuarios As String = "mnuConfiguracionUsuarios"
    Const MENUITEM_ConfiguracionGruposUsuarios As String = "mnuConfiguracionGruposUsuarios"
    Const MENUITEM_ConfiguracionCamposDeUsuarios As String = "mnuConfiguracionCamposDeUsuarios"
    Const MENUITEM_ConfiguracionMisPreferencias As String = "mnuConfiguracionMisPreferencias"
    Const MENUITEM_ConfiguracionPreferenciasDelSistema As String = "mnuConfiguracionPreferenciasDelSistema"
    Const MENUITEM_SoporteSoporteEmail As String = "mnuSoporteSoporteEmail"
    Const MENUITEM_SoporteSoporteOtros As String = "mnuSoporteSoporteOtros"

    ''' <summary>
    ''' Raised at the end of _CDS, after local handling and forwarding to the other modules, and
    ''' only when the caller passes bEnviarASistema as True.
    ''' </summary>
    Public Event OnCDS(ByVal cds As enCDS, ByVal data As Object)

    ''' <summary>
    ''' One module per menu-item key, filled once by CargarPlugIns; it is Nothing until then, so any
    ''' member that reads it fails if called earlier.
    ''' </summary>
    Private _dicPlugIn As Dictionary(Of String, ctrlPlugInBase) = Nothing
    ''' <summary>
    ''' Module now shown in _plugInHolder; its Tag holds the menu item that shows it, which
    ''' FocusActualMenu and LlevarPermisosPorUsuario read back.
    ''' </summary>
    Private _plugInCurrent As ctrlPlugInBase = Nothing
    ''' <summary>
    ''' Panel that receives the current module; modules are added to it and removed from it as the
    ''' active item changes.
    ''' </summary>
    Private _plugInHolder As Panel = Nothing
    Private _menuBar As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar = Nothing
    ''' <summary>
    ''' Result of Maint, recomputed on log-on, other-user log-on and log-off; only the e-mail
    ''' support rule in MenuTienePermiso reads it.
    ''' </summary>
    Private _bMaintenanceAvailable As Boolean = False
    ''' <summary>
    ''' Passed to Lccre.DcrCV and Lccre.EcrCV in Maint, and compared with Now in MenuTienePermiso,
    ''' where the 90-day window is counted from it.
    ''' </summary>
    Private _dtLastMaintenance As Date = Nothing

    ''' <summary>
    ''' Sets each group's and each item's caption and tooltip from SoporteDeIdiomas.TomarTexto,
    ''' using one fixed numeric text id for the caption and another for the tooltip. It runs on a
    ''' language change and after log-off, so the menu follows the current language. The menu bar
    ''' passed to CargarPlugIns must already hold groups and items under these keys.
    ''' </summary>
    Private Sub LlevarTextos()

        _menuBar.Groups(MENUGRUPO_MiTesoreria).Text = SoporteDeIdiomas.TomarTexto(CType(4000, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4400, ULong))

        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaEscritorio).Text = SoporteDeIdiomas.TomarTexto(CType(4200, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaEscritorio).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4403, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaConsolidacionDeTesorerias).Text = SoporteDeIdiomas.TomarTexto(CType(4201, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaConsolidacionDeTesorerias).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4404, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaPlanificaciones).Text = SoporteDeIdiomas.TomarTexto(CType(4202, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaPlanificaciones).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4405, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaNotificaciones).Text = SoporteDeIdiomas.TomarTexto(CType(4203, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaNotificaciones).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4406, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaPeriodos).Text = SoporteDeIdiomas.TomarTexto(CType(4204, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaPeriodos).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4407, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaClientes).Text = SoporteDeIdiomas.TomarTexto(CType(4205, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaClientes).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4408, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaProveedores).Text = SoporteDeIdiomas.TomarTexto(CType(4206, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaProveedores).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4409, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaLogs).Text = SoporteDeIdiomas.TomarTexto(CType(4208, ULong))
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Items.Item(MENUITEM_MiTesoreriaLogs).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4411, ULong))

        _menuBar.Groups(MENUGRUPO_Configuracion).Text = SoporteDeIdiomas.TomarTexto(CType(4001, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4401, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionEmpresas).Text = SoporteDeIdiomas.TomarTexto(CType(4209, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionEmpresas).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4412, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionEntidades).Text = SoporteDeIdiomas.TomarTexto(CType(4219, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionEntidades).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4422, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionConceptos).Text = SoporteDeIdiomas.TomarTexto(CType(4220, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionConceptos).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4423, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionAlarmas).Text = SoporteDeIdiomas.TomarTexto(CType(4210, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionAlarmas).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4413, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionDiasNoLaborables).Text = SoporteDeIdiomas.TomarTexto(CType(4211, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionDiasNoLaborables).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4414, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionUsuarios).Text = SoporteDeIdiomas.TomarTexto(CType(4212, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionUsuarios).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4415, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionGruposUsuarios).Text = SoporteDeIdiomas.TomarTexto(CType(4213, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionGruposUsuarios).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4416, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionCamposDeUsuarios).Text = SoporteDeIdiomas.TomarTexto(CType(4214, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionCamposDeUsuarios).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4417, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionMisPreferencias).Text = SoporteDeIdiomas.TomarTexto(CType(4215, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionMisPreferencias).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4418, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionPreferenciasDelSistema).Text = SoporteDeIdiomas.TomarTexto(CType(4216, ULong))
        _menuBar.Groups(MENUGRUPO_Configuracion).Items.Item(MENUITEM_ConfiguracionPreferenciasDelSistema).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4419, ULong))

        _menuBar.Groups(MENUGRUPO_Soporte).Text = SoporteDeIdiomas.TomarTexto(CType(4002, ULong))
        _menuBar.Groups(MENUGRUPO_Soporte).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4402, ULong))
        ' Items(key) here is the default-property form of the Items.Item(key) used above; both
        ' look an item up by its key.
        _menuBar.Groups(MENUGRUPO_Soporte).Items(MENUITEM_SoporteSoporteEmail).Text = SoporteDeIdiomas.TomarTexto(CType(4217, ULong))
        _menuBar.Groups(MENUGRUPO_Soporte).Items(MENUITEM_SoporteSoporteEmail).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4420, ULong))
        _menuBar.Groups(MENUGRUPO_Soporte).Items(MENUITEM_SoporteSoporteOtros).Text = SoporteDeIdiomas.TomarTexto(CType(4218, ULong))
        _menuBar.Groups(MENUGRUPO_Soporte).Items(MENUITEM_SoporteSoporteOtros).ToolTipText = SoporteDeIdiomas.TomarTexto(CType(4421, ULong))

    End Sub

    ''' <summary>
    ''' Copies the shared font scheme onto the menu bar: items use the content font, and large group
    ''' headers are bold, in the title font's size and in the scheme's font name. Refresh repaints
    ''' the bar so the change shows at once. This runs after log-off and whenever a font-style
    ''' change notification reaches _CDS.
    ''' </summary>
    Private Sub LlevarEstiloTexto()

        _menuBar.Font = SchemaFuente.FuenteCamposContenido
        _menuBar.GroupSettings.AppearancesLarge.HeaderAppearance.FontData.SizeInPoints = SchemaFuente.FuenteCamposTitulos.SizeInPoints
        _menuBar.GroupSettings.AppearancesLarge.HeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        _menuBar.GroupSettings.AppearancesLarge.HeaderAppearance.FontData.Name = SchemaFuente.FuenteNombre
        _menuBar.Refresh()

    End Sub

    ''' <summary>
    ''' Must run before any other member. It keeps the menu bar and holder panel, subscribes to menu
    ''' and toolbar events and creates every module in a fresh dictionary. No module is shown yet.
    ''' The first one reaches the panel when a log-on notification runs LlevarPermisosPorUsuario,
    ''' which finds no current module and picks the first visible item.
    ''' </summary>
    Public Sub CargarPlugIns(ByVal header As MimeNix.GTPlugInHeader, ByVal menuBar As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar, _
                             ByVal toolbar As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager, ByVal plugInHolder As Panel)

        AddHandler menuBar.ActiveItemChanged, AddressOf _MenuBarActiveItemChanged
        AddHandler toolbar.ToolClick, AddressOf _ToolBarToolClick
        _plugInHolder = plugInHolder
        _menuBar = menuBar

        ' A new dictionary on each call; every key added below must be distinct, or Dictionary.Add
        ' throws.
        _dicPlugIn = New Dictionary(Of String, ctrlPlugInBase)

        ' Each call pairs a module type with the key of the item that shows it. This order does
        ' not decide which item is shown first; the call order in LlevarPermisosPorUsuario does.
        CargarPlugIn(GetType(ctrlPlugInMiTesoreriaEscritorio), MENUITEM_MiTesoreriaEscritorio, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInMiTesoreriaConsolidacionDeTesorerias), MENUITEM_MiTesoreriaConsolidacionDeTesorerias, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInMiTesoreriaPlanificaciones), MENUITEM_MiTesoreriaPlanificaciones, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInMiTesoreriaNotificaciones), MENUITEM_MiTesoreriaNotificaciones, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInMiTesoreriaPeriodos), MENUITEM_MiTesoreriaPeriodos, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInMiTesoreriaClientes), MENUITEM_MiTesoreriaClientes, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInMiTesoreriaProveedores), MENUITEM_MiTesoreriaProveedores, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInMiTesoreriaLogs), MENUITEM_MiTesoreriaLogs, header, toolbar)

        CargarPlugIn(GetType(ctrlPlugInConfiguracionEmpresas), MENUITEM_ConfiguracionEmpresas, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInConfiguracionEntidades), MENUITEM_ConfiguracionEntidades, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInConfiguracionConceptos), MENUITEM_ConfiguracionConceptos, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInConfiguracionAlarmas), MENUITEM_ConfiguracionAlarmas, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInConfiguracionDiasNoLaborables), MENUITEM_ConfiguracionDiasNoLaborables, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInConfiguracionUsuarios), MENUITEM_ConfiguracionUsuarios, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInConfiguracionGruposUsuarios), MENUITEM_ConfiguracionGruposUsuarios, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInConfiguracionCamposDeUsuarios), MENUITEM_ConfiguracionCamposDeUsuarios, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInConfiguracionMisPreferencias), MENUITEM_ConfiguracionMisPreferencias, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInConfiguracionPreferenciasDelSistema), MENUITEM_ConfiguracionPreferenciasDelSistema, header, toolbar)

        CargarPlugIn(GetType(ctrlPlugInSoporteSoporteEmail), MENUITEM_SoporteSoporteEmail, header, toolbar)
        CargarPlugIn(GetType(ctrlPlugInSoporteSoporteOtros), MENUITEM_SoporteSoporteOtros, header, toolbar)

    End Sub

    ''' <summary>
    ''' Applies one item's permission to the item's visibility and to its module's TienePermisos. It
    ''' also updates two results shared ByRef across the calls made by LlevarPermisosPorUsuario:
    ''' firstVisibleMenu keeps the first visible item seen, and actualVisibleMenu is cleared when
    ''' the item it points at has just been hidden.
    ''' </summary>
    Private Sub LlevarMenuPermisos(ByVal menu As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem, _
                                   ByRef firstVisibleMenu As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem, _
                                   ByRef actualVisibleMenu As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem)

        Dim bVisible As Boolean = MenuTienePermiso(menu.Key)

        menu.Visible = bVisible

        ' Skips items that have no module; TienePermisos later decides whether _CDS forwards
        ' notifications to that module.
        If _dicPlugIn.ContainsKey(menu.Key) Then
            _dicPlugIn.Item(menu.Key).TienePermisos = bVisible
        End If

        ' Only the first visible item in call order is kept; later visible items leave it
        ' unchanged.
        If bVisible And firstVisibleMenu Is Nothing Then
            firstVisibleMenu = menu
        End If

        ' Clearing it tells LlevarPermisosPorUsuario to leave a module whose item the user can no
        ' longer see.
        If menu Is actualVisibleMenu And Not bVisible Then
            actualVisibleMenu = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Decides one item's visibility from the connected user's permissions. Most cases grant access
    ''' if any one of two or three listed permissions is held. Or evaluates every check instead of
    ''' stopping at the first True. A key with no matching case falls through to False.
    ''' </summary>
    Private Function MenuTienePermiso(ByVal strMenu As String) As Boolean

        Select Case strMenu
            Case MENUITEM_MiTesoreriaEscritorio
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaEscritorioLectura) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaLibrosAuxiliaresLibroNotas) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaBancoConciliacionIngresar))
            Case MENUITEM_MiTesoreriaConsolidacionDeTesorerias
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.EmpresasConsolidacionIngresar) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.EmpresasPuntoEquilibrioLectura))
            ' Checks the same three permissions as the desk item, so the two items are always
            ' shown or hidden together.
            Case MENUITEM_MiTesoreriaNotificaciones
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaEscritorioLectura) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaLibrosAuxiliaresLibroNotas) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaBancoConciliacionIngresar))
            Case MENUITEM_MiTesoreriaPlanificaciones
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaCuentasPlanificarPagos) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaCuentasPlanificarCobros) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaProgramacionPagosCobros))
            Case MENUITEM_MiTesoreriaPeriodos
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaBancoPeriodosLectura) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaLibrosAuxiliaresLectura))
            Case MENUITEM_MiTesoreriaClientes
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaClientesLectura) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ProyectosCrearClienteRapido) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaClientesFacturasLectura))
            Case MENUITEM_MiTesoreriaProveedores
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaProveedoresLectura) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ProyectosCrearProveedoresParaServicios) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ProyectosCrearProveedoresPorConsumos))
            Case MENUITEM_MiTesoreriaLogs
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.MiTesoreriaLogs))
            ' One shared rule for three items, so these items always share their visibility.
            Case MENUITEM_ConfiguracionEmpresas, MENUITEM_ConfiguracionEntidades, MENUITEM_ConfiguracionConceptos
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.EmpresasConsolidacionIngresar) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ConfiguracionEntidadesEmpresasLectura) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.EmpresasPuntoEquilibrioLectura))
            Case MENUITEM_ConfiguracionAlarmas
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.CalendarioAvisosLectura) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ConfiguracionAvisosPeriodicos) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.CalendarioAvisosIngresar))
            Case MENUITEM_ConfiguracionDiasNoLaborables
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ActualizacionTasasCambioLectura) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ConfiguracionDiasFeriadosLectura) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ActualizacionTasasCambioTasaDeCambioIngresar))
            Case MENUITEM_ConfiguracionUsuarios
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ConfiguracionSeguridadLectura) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ConfiguracionSeguridadRestaurarClaves) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ConfiguracionSeguridadIngresar))
            Case MENUITEM_ConfiguracionGruposUsuarios
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ConfiguracionGruposUsuariosLectura) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.EmpresasParticipacionesPorServicio) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.EmpresasCamposConceptosAmpliados))
            Case MENUITEM_ConfiguracionCamposDeUsuarios
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ConfiguracionEntidadesUsuariosCampos) Or _
                        SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ConfiguracionEntidadesUsuariosCamposSeguridad))
            ' Always True. This keeps the configuration group visible and means
            ' LlevarPermisosPorUsuario always finds at least one visible item.
            Case MENUITEM_ConfiguracionMisPreferencias
                Return (True)
            Case MENUITEM_ConfiguracionPreferenciasDelSistema
                Return (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.ConfiguracionPreferenciasDelSistema))
            ' Needs Maint to have passed and a DateDiff in days from _dtLastMaintenance to Now of
            ' at most 90: 90 day boundaries crossed shows the item, 91 hides it. Both values come
            ' from the most recent Maint run, so Maint must run before this check for it to
            ' reflect current data.
            Case MENUITEM_SoporteSoporteEmail
                Return (_bMaintenanceAvailable And DateDiff(DateInterval.Day, _dtLastMaintenance, Now) <= 90)
            ' Always True, so the support group is never hidden.
            Case MENUITEM_SoporteSoporteOtros
                Return (True)
        End Select

        Return (False)

    End Function

    ''' <summary>
    ''' Re-evaluates every item against the current user, hides each group that has no visible item
    ''' left, and makes sure a module is current. If the kept item was hidden, or no item was kept,
    ''' it collapses every group, expands the group of the first visible item and places that item's
    ''' module in the holder. Because the personal-preferences item and the other-support item
    ''' always pass MenuTienePermiso, firstVisibleMenu is always set once the calls finish.
    ''' </summary>
    Private Sub LlevarPermisosPorUsuario(ByVal bKeepActualMenu As Boolean)

        Dim intI As Integer = -1
        Dim objMenuItemLoop As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = Nothing
        Dim firstVisibleMenu As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = Nothing
        Dim actualVisibleMenu As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = Nothing

        If bKeepActualMenu AndAlso Not _plugInCurrent Is Nothing Then
            ' True keeps the current module's menu item, read from its Tag. False, or no current
            ' module, forces the reset below to the first visible entry.
            actualVisibleMenu = CType(_plugInCurrent.Tag, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem)
        End If

        ' Call order decides which item counts as first visible: desk, consolidation,
        ' notifications, then planning, which differs from the creation order in CargarPlugIns.
        ' Example: a user with none of the treasury permissions and none of the configuration
        ' permissions checked ahead of it lands on the personal-preferences item.
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_MiTesoreria).Items(MENUITEM_MiTesoreriaEscritorio), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_MiTesoreria).Items(MENUITEM_MiTesoreriaConsolidacionDeTesorerias), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_MiTesoreria).Items(MENUITEM_MiTesoreriaNotificaciones), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_MiTesoreria).Items(MENUITEM_MiTesoreriaPlanificaciones), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_MiTesoreria).Items(MENUITEM_MiTesoreriaPeriodos), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_MiTesoreria).Items(MENUITEM_MiTesoreriaClientes), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_MiTesoreria).Items(MENUITEM_MiTesoreriaProveedores), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_MiTesoreria).Items(MENUITEM_MiTesoreriaLogs), firstVisibleMenu, actualVisibleMenu)

        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_Configuracion).Items(MENUITEM_ConfiguracionEmpresas), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_Configuracion).Items(MENUITEM_ConfiguracionEntidades), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_Configuracion).Items(MENUITEM_ConfiguracionConceptos), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_Configuracion).Items(MENUITEM_ConfiguracionAlarmas), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_Configuracion).Items(MENUITEM_ConfiguracionDiasNoLaborables), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_Configuracion).Items(MENUITEM_ConfiguracionUsuarios), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_Configuracion).Items(MENUITEM_ConfiguracionGruposUsuarios), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_Configuracion).Items(MENUITEM_ConfiguracionCamposDeUsuarios), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_Configuracion).Items(MENUITEM_ConfiguracionMisPreferencias), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_Configuracion).Items(MENUITEM_ConfiguracionPreferenciasDelSistema), firstVisibleMenu, actualVisibleMenu)

        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_Soporte).Items(MENUITEM_SoporteSoporteEmail), firstVisibleMenu, actualVisibleMenu)
        LlevarMenuPermisos(_menuBar.Groups(MENUGRUPO_Soporte).Items(MENUITEM_SoporteSoporteOtros), firstVisibleMenu, actualVisibleMenu)

        ' A group stays visible only while it has at least one visible item. With the two
        ' always-visible items, the treasury group is the only one of the three that can end up
        ' hidden.
        intI = 0
        For Each objMenuItemLoop In _menuBar.Groups(MENUGRUPO_MiTesoreria).Items
            If objMenuItemLoop.Visible Then
                intI += 1
            End If
        Next
        _menuBar.Groups(MENUGRUPO_MiTesoreria).Visible = (intI > 0)

        intI = 0
        For Each objMenuItemLoop In _menuBar.Groups(MENUGRUPO_Configuracion).Items
            If objMenuItemLoop.Visible Then
                intI += 1
            End If
        Next
        _menuBar.Groups(MENUGRUPO_Configuracion).Visible = (intI > 0)

        intI = 0
        For Each objMenuItemLoop In _menuBar.Groups(MENUGRUPO_Soporte).Items
            If objMenuItemLoop.Visible Then
                intI += 1
            End If
        Next
        _menuBar.Groups(MENUGRUPO_Soporte).Visible = (intI > 0)

        If actualVisibleMenu Is Nothing Then

            ' Si el menu actual no existe, cambiarlo por el primer menu visible

            _menuBar.ActiveItem = Nothing

            ' Clears the active group and collapses all three groups, so only the chosen item's
            ' group is open afterwards.
            _menuBar.ActiveGroup = Nothing
            _menuBar.Groups(MENUGRUPO_MiTesoreria).Expanded = False
            _menuBar.Groups(MENUGRUPO_Configuracion).Expanded = False
            _menuBar.Groups(MENUGRUPO_Soporte).Expanded = False

            ' The chosen group is only expanded here; the item is not made active, and its module
            ' is attached to the holder directly.
            actualVisibleMenu = firstVisibleMenu
            actualVisibleMenu.Group.Expanded = True

            ' Tag links the module back to its item, which FocusActualMenu and the next
            ' keep-current pass rely on.
            _plugInCurrent = _dicPlugIn.Item(actualVisibleMenu.Key)
            _plugInCurrent.Tag = actualVisibleMenu
            _plugInHolder.Controls.Add(_plugInCurrent)

        End If

    End Sub

    ''' <summary>
    ''' Re-activates the current module's menu item from its Tag and gives that module focus; before
    ''' any module is current, it does nothing. It runs after a permission change so the menu
    ''' highlights the item that was kept or newly chosen.
    ''' </summary>
    Public Sub FocusActualMenu()

        If Not _plugInCurrent Is Nothing Then
            DirectCast(_plugInCurrent.Tag, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem).Active = True
            _plugInCurrent.SetFocus()
        End If

    End Sub

    ''' <summary>
    ''' Creates one module by reflection. The type needs a public parameterless constructor and must
    ''' derive from ctrlPlugInBase, or CreateInstance or DirectCast throws. The module gets the
    ''' shared header and toolbar, starts unfocused, sends its notifications into _CDS, and is
    ''' stored under the item key; a repeated key makes Add throw.
    ''' </summary>
    Private Sub CargarPlugIn(ByVal type As Type, ByVal strName As String, ByVal header As MimeNix.GTPlugInHeader, ByVal toolbar As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager)
        Dim plugIn As ctrlPlugInBase = Nothing

        plugIn = DirectCast(Activator.CreateInstance(type), ctrlPlugInBase)
        plugIn.Header = header
        plugIn.ToolBar = toolbar
        plugIn.RemoveFocus()
        AddHandler plugIn.OnCDS, AddressOf _CDS
        _dicPlugIn.Add(strName, plugIn)

    End Sub

    ''' <summary>
    ''' Central notification hub: it reacts locally first, then passes the same notification to the
    ''' other modules that handle it, then may raise OnCDS. Because the local work runs before
    ''' forwarding, other modules see menu visibility and texts already updated.
    ''' </summary>
    Public Sub _CDS(ByVal sender As ctrlPlugInBase, ByVal cds As AlroVio.enCDS, ByVal data As Object, ByVal bEnviarASistema As Boolean)

        Dim p As ctrlPlugInBase = Nothing

        Select Case cds
            ' A newly added concept brings the desk item forward, but only when the user can see
            ' it and it is not already active. The module swap then happens in
            ' _MenuBarActiveItemChanged when the menu bar reports the change.
            Case enCDS.ChangeConceptoIngAdd, enCDS.ChangeConceptoGtoAdd
                If _menuBar.GetItemByKey(MENUITEM_MiTesoreriaEscritorio).Visible And Not _menuBar.GetItemByKey(MENUITEM_MiTesoreriaEscritorio).Active Then
                    _menuBar.Groups(MENUGRUPO_MiTesoreria).Expanded = True
                    _menuBar.GetItemByKey(MENUITEM_MiTesoreriaEscritorio).Active = True
                End If
            ' Same pattern as the concept case, for the notifications item.
            Case enCDS.ChangeNotificacionAdd
                If _menuBar.GetItemByKey(MENUITEM_MiTesoreriaNotificaciones).Visible And Not _menuBar.GetItemByKey(MENUITEM_MiTesoreriaNotificaciones).Active Then
                    _menuBar.Groups(MENUGRUPO_MiTesoreria).Expanded = True
                    _menuBar.GetItemByKey(MENUITEM_MiTesoreriaNotificaciones).Active = True
                End If

            Case enCDS.ComunicarLanguageChange
                LlevarTextos()

            ' Maint must run before LlevarPermisosPorUsuario because the e-mail support rule reads
            ' _bMaintenanceAvailable and _dtLastMaintenance. True keeps the current module while
            ' it stays permitted; on the first log-on there is none, so the first visible item is
            ' loaded.
            Case enCDS.ComunicarUsuarioLogOn, enCDS.ComunicarUsuarioOtroLoggedOn

                _bMaintenanceAvailable = Maint()
                LlevarPermisosPorUsuario(True)

            ' False drops the current item so the next session starts at the first visible entry;
            ' texts and fonts are then reapplied.
            Case enCDS.ComunicarUsuarioLogOff

                _bMaintenanceAvailable = Maint()
                LlevarPermisosPorUsuario(False)
                LlevarTextos()
                LlevarEstiloTexto()

            Case enCDS.ComunicarPermisosDelUsuarioModificados

                ' The current module is kept if still permitted; FocusActualMenu then highlights
                ' whichever item ended up current.
                LlevarPermisosPorUsuario(True)
                FocusActualMenu()

            Case enCDS.ComunicarEstiloDeLLevarFuenteCambiado

                LlevarEstiloTexto()

        End Select

        ' And and AndAlso share one precedence level and evaluate left to right, so a Nothing CDS
        ' table makes the left part False and AndAlso stops before ContainsKey is called. The
        ' sender never receives its own notification, and modules without permission receive only
        ' log-off.
        For Each p In _dicPlugIn.Values

            If Not p Is sender And Not p.CDS Is Nothing And (p.TienePermisos Or cds = enCDS.ComunicarUsuarioLogOff) AndAlso p.CDS.ContainsKey(cds) AndAlso Not p.CDS(cds) Is Nothing Then
                p.CDS(cds).Invoke(data)
            End If

        Next

        ' The sending module decides, for each call, whether the host hears about the
        ' notification.
        If bEnviarASistema Then
            RaiseEvent OnCDS(cds, data)
        End If

    End Sub

    ''' <summary>
    ''' Swaps the module in the holder when the active item changes: the new module gets focus and
    ''' is added before the old one is removed and loses focus. An item with no module, or a cleared
    ''' active item, leaves no module current. Nothing happens when the item maps to the module that
    ''' is already current.
    ''' </summary>
    Private Sub _MenuBarActiveItemChanged(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs)

        Dim plugIn As ctrlPlugInBase = Nothing

        If Not e.Item Is Nothing AndAlso _dicPlugIn.ContainsKey(e.Item.Key) Then
            plugIn = _dicPlugIn.Item(e.Item.Key)
        End If

        If Not plugIn Is _plugInCurrent Then

            If Not plugIn Is Nothing Then
                plugIn.SetFocus()
                _plugInHolder.Controls.Add(plugIn)
            End If

            If Not _plugInCurrent Is Nothing Then
                _plugInHolder.Controls.Remove(_plugInCurrent)
                _plugInCurrent.RemoveFocus()
            End If

            _plugInCurrent = plugIn

            ' Storing the item lets FocusActualMenu and LlevarPermisosPorUsuario find it again
            ' later.
            If Not _plugInCurrent Is Nothing Then
                _plugInCurrent.Tag = e.Item
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toolbar clicks go only to the current module, identified by the tool's key; with no current
    ''' module, a click is ignored.
    ''' </summary>
    Private Sub _ToolBarToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)

        If Not _plugInCurrent Is Nothing Then
            _plugInCurrent.ManejarHerramientaActivada(e.Tool.Key)
        End If

    End Sub

    ''' <summary>
    ''' Reads system-info rows 5 and 4; if either value is empty, it returns False. Otherwise it
    ''' passes row 5 and _dtLastMaintenance to Lccre.DcrCV and builds a value from row 4,
    ''' SistemaPreferencias.FX and _dtLastMaintenance through Lccre.EcrCV. It returns True only when
    ''' the built value equals the stored row-5 text.
    ''' </summary>
    Private Function Maint() As Boolean

        ' Every path below assigns the result again, so this opening True never reaches the
        ' caller.
        Maint = True

        Dim cMAX As String = String.Empty
        Dim cNEW As String = String.Empty
        Dim myMaint As String = String.Empty
        Dim ctrl1 As String = String.Empty

        ctrl1 = TomarInfoSistema(5)
        cMAX = TomarInfoSistema(4)

        If ctrl1.Length > 0 Then

            If ctrl1.Length = 0 Or cMAX.Length = 0 Then
                Maint = False
            Else
                cNEW = SistemaPreferencias.FX
                Lccre.DcrCV(ctrl1, _dtLastMaintenance)
                Lccre.EcrCV(cMAX, cNEW, _dtLastMaintenance, myMaint)
                ' The stored row-5 value is the reference; any difference from the built value
                ' fails the check.
                If myMaint <> ctrl1 Then
                    Maint = False
                Else
                    Maint = True
                End If
            End If

        Else
            Maint = False
        End If

    End Function

    ''' <summary>
    ''' Loads the system-info rows whose id equals idInfoSistema through LLBLGen's GetMulti and
    ''' returns the value only when exactly one row matches. Zero or several matches both give an
    ''' empty string, which Maint treats as missing.
    ''' </summary>
    Private Function TomarInfoSistema(ByVal idInfoSistema As Integer) As String

        Dim strValue As String = String.Empty
        Dim colInfoSistema As InfoSistemaCollection = Nothing
        Dim filtro As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing

        filtro = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
        filtro.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(InfoSistemaFields.IdinfoSistema, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, idInfoSistema))
        colInfoSistema = New InfoSistemaCollection
        colInfoSistema.GetMulti(filtro)

        If colInfoSistema.Count = 1 Then
            strValue = colInfoSistema(0).ValorInfoSistema
        Else
            strValue = String.Empty
        End If

        Return (strValue)

    End Function

End Class
