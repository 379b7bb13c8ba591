' Manages the application ribbon. It translates six fixed application-menu buttons, shows or
' enables them according to permissions and state, and turns their clicks into OnCDS events for
' the host. It also fills the quick access toolbar with one notification button plus up to ten
' alarm buttons and ten alarm drop-down lists, all created hidden at construction. The host drives
' the class by calling _CDS with change codes, and each code picks which refresh steps run. Alarm
' data is read on a background ThreadLlevarAlarma and returned through the
' IDetenerParaEntrarMainThread callback, where the old alarm tools are cleared and refilled; a 500
' ms one-shot timer retries a refresh asked for while a read is still running. MataMe clears the
' active flag that _CDS, the timer tick and the alarm callback check, then stops the timer and
' waits for the worker before detaching it.
Imports MimeNix
Imports MitaVo
Imports Infragistics.Win.UltraWinToolbars
Imports AlroVio
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte.SoporteAlarmas
Imports GTAccesoCapaDatosSoporte
Imports TelsaTra
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports RalvoNia
Imports GTAyudaDeIconos

Partial Public Class RibbonAdministrador
    Implements TelsaTra.IDetenerParaEntrarMainThread

#Region "Constants"
#Region "Constants Controles - Menues Tool"
    ' Opciones ToolMenu del programa
    Private Const MENURIBBON_RibbonAbout As String = "btnRibbonAbout"
    ''' <summary>
    ''' Like the About key above, these keys are used to look up the application-menu tools in the
    ''' manager's Tools collection and to tell clicks apart in _utmRibbonToolClick, so each must
    ''' equal the key of a tool the ribbon already holds.
    ''' </summary>
    Private Const MENURIBBON_RibbonDesconnectar As String = "btnRibbonDesconnectar"
    Private Const MENURIBBON_RibbonCambiarEmpresa As String = "btnRibbonCambiarEmpresa"
    Private Const MENURIBBON_RibbonSalir As String = "btnRibbonSalir"
    Private Const MENURIBBON_RibbonBBDDRespaldo As String = "btnRibbonBBDDRespaldo"
    Private Const MENURIBBON_RibbonBBDDRestauracion As String = "btnRibbonBBDDRestauracion"
#End Region

#Region "Constants Controles - RibbonQuickAccessMenu"
    ''' <summary>
    ''' Base names for the quick access tools created in code; the alarm names get the suffixes 1 to
    ''' 10 appended. CC_AlarmaNombreButton is a prefix of CC_AlarmaNombreDropDownList, so any
    ''' StartsWith test must check the drop-down name first, or a drop-down would be taken for a
    ''' button.
    ''' </summary>
    Private Const CC_NotificacionesNombre As String = "ccNotificacione"
    Private Const CC_AlarmaNombreDropDownList As String = "ccAlarmaButtonDropDownList"
    Private Const CC_AlarmaNombreButton As String = "ccAlarmaButton"
#End Region
#End Region

#Region "Inherits"
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised towards the host with a change code and an optional payload whenever a click asks for
    ''' an action, such as opening an alarm with its date, changing company or exiting.
    ''' </summary>
    Public Event OnCDS(ByVal cds As enCDS, ByVal data As Object)
#End Region

#Region "Miembros Privados"
    ''' <summary>
    ''' True while a plug-in screen is open; it disables the six application-menu buttons and
    ''' switches their tooltips to one shared text.
    ''' </summary>
    Private _bPlugInPantallaAbierta As Boolean = False
    Private _utmRibbon As UltraToolbarsManager = Nothing
    ''' <summary>
    ''' Worker reused across alarm loads; it is created lazily on the first load and released in
    ''' MataMe.
    ''' </summary>
    Private _threadLlevarAlarma As ThreadLlevarAlarma = Nothing
    ''' <summary>
    ''' One-shot retry timer: started when a load is asked for while the worker is busy, and stopped
    ''' again on its first tick.
    ''' </summary>
    Private _tmrThreadLllevarAlarmaReiniciar As Timer = Nothing
    ''' <summary>
    ''' Gate checked by _CDS, the timer tick and the worker callback. It becomes True only at the
    ''' end of construction and False in MataMe, so calls arriving after teardown do nothing.
    ''' </summary>
    Private _bRibbonAdministradorActivo As Boolean = False
#End Region

#Region "Ctor, pubs, props"
    ''' <summary>
    ''' Order matters: the timer must exist before InicializarEventosDeControles attaches its Tick
    ''' handler, and the quick access tools must be in the manager before any refresh looks them up
    ''' by key.
    ''' </summary>
    Public Sub New(ByVal utmRibbon As UltraToolbarsManager)
        _utmRibbon = utmRibbon

        Call InicializarRibbon()
        Call InicializarRibbonQuickAccessMenues()

        Call InicializarTimer()

        Call InicializarEventosDeControles()

        _bRibbonAdministradorActivo = True
    End Sub

    Private Sub InicializarRibbon()
        ' Assigns this creation filter to the manager, which the toolbars manager consults while
        ' it builds its UI elements.
        _utmRibbon.CreationFilter = New UltraToolBarRemoveCostumizeQuickAccessToolbarButton
    End Sub

    Private Sub InicializarRibbonQuickAccessMenues()
        Call InicializarRibbonQuickAccessMenuButton(CC_NotificacionesNombre)

        ' Ten drop-down lists and ten buttons with suffixes 1 to 10, so at most ten grouped and
        ' ten single alarms can be shown at once; ActalizarAlarmas skips any beyond that.
        For i As Integer = 1 To 10
            Call InicializarRibbonQuickAccessMenuDropDownList(CC_AlarmaNombreDropDownList & i.ToString)
            Call InicializarRibbonQuickAccessMenuButton(CC_AlarmaNombreButton & i.ToString)
        Next
    End Sub

    Private Sub InicializarRibbonQuickAccessMenuDropDownList(ByVal strNombre As String)
        'Creamos el nuevo botón con un contenedor de controles
        Dim ctlContainer As ControlContainerTool = Nothing
        Dim ccMenu As GTRibbonQuickAccessMenuDropDownList = Nothing

        ccMenu = New GTRibbonQuickAccessMenuDropDownList()
        ccMenu.Name = strNombre
        ccMenu.ButtonText = String.Empty
        ccMenu.ButtonToolTipText = String.Empty
        ccMenu.ButtonImage = Nothing
        ccMenu.TabStop = False
        ccMenu.Visible = True

        ' The container key equals the control's Name; later code finds the tool by this key, and
        ' the click handlers recognise the sender by the Name.
        ctlContainer = New ControlContainerTool(strNombre)
        ctlContainer.Control = ccMenu
        ctlContainer.CanSetWidth = True
        ' Created hidden and not placed on the quick access toolbar; ActalizarAlarmas makes it
        ' visible and adds it only when an alarm group is assigned to it.
        ctlContainer.SharedProps.Visible = False
        ctlContainer.SharedProps.KeyTip = String.Empty
        ctlContainer.SharedProps.ShowInCustomizer = False

        'Agregamos el nuevo botón al manager
        _utmRibbon.Tools.Add(ctlContainer)

        'Agregamos los eventos de nuestro control botón en cascada al nuevo control container
        AddHandler ccMenu.OnToolItemClick, AddressOf _ribbonQuickAccessMenuOnToolItemClick
    End Sub

    Private Sub InicializarRibbonQuickAccessMenuButton(ByVal strNombre As String)
        'Creamos el nuevo botón con un contenedor de controles
        Dim ctlContainer As ControlContainerTool = Nothing
        Dim ccMenu As GTRibbonQuickAccessMenuButton = Nothing

        ccMenu = New GTRibbonQuickAccessMenuButton()
        ccMenu.Name = strNombre
        ccMenu.ButtonText = String.Empty
        ccMenu.ButtonToolTipText = String.Empty
        ccMenu.ButtonImage = Nothing
        ccMenu.TabStop = False
        ccMenu.Visible = True

        ctlContainer = New ControlContainerTool(strNombre)
        ctlContainer.Control = ccMenu
        ctlContainer.CanSetWidth = True
        ' Hidden until a refresh fills it; the notification and alarm refreshes make it visible
        ' and put it on the quick access toolbar.
        ctlContainer.SharedProps.Visible = False
        ctlContainer.SharedProps.KeyTip = String.Empty
        ctlContainer.SharedProps.ShowInCustomizer = False

        'Agregamos el nuevo botón al manager
        _utmRibbon.Tools.Add(ctlContainer)

        'Agregamos los eventos de nuestro control botón en cascada al nuevo control container
        AddHandler ccMenu.OnToolClick, AddressOf _ribbonQuickAccessMenuOnToolClick
    End Sub

    Private Sub InicializarTimer()
        _tmrThreadLllevarAlarmaReiniciar = New Timer
        ' 500 ms retry delay; the timer stays stopped until LlevarAlarmas finds the worker busy.
        _tmrThreadLllevarAlarmaReiniciar.Interval = 500
        Call _tmrThreadLllevarAlarmaReiniciar.Stop()
    End Sub

    Private Sub InicializarEventosDeControles()
        AddHandler _utmRibbon.ToolClick, AddressOf _utmRibbonToolClick
        AddHandler _tmrThreadLllevarAlarmaReiniciar.Tick, AddressOf _tmrThreadLllevarAlarmaReiniciarTick
    End Sub

    ''' <summary>
    ''' Teardown for the host. It clears the active flag first, so callbacks and ticks that arrive
    ''' meanwhile do nothing, and it disposes the timer. It then polls every 250 ms until the worker
    ''' reports it has finished, and only after that drops the worker and its form reference. Any
    ''' exception is swallowed.
    ''' </summary>
    Public Sub MataMe()
        Try
            Me._bRibbonAdministradorActivo = False

            If (Not _tmrThreadLllevarAlarmaReiniciar Is Nothing) Then
                Call Me._tmrThreadLllevarAlarmaReiniciar.Stop()
                Call Me._tmrThreadLllevarAlarmaReiniciar.Dispose()
                Me._tmrThreadLllevarAlarmaReiniciar = Nothing
            End If

            If (Not Me._threadLlevarAlarma Is Nothing) Then
                If Me._threadLlevarAlarma.BaseThreadCorriendo = True Then
                    While Me._threadLlevarAlarma.BaseThreadCorriendo = True
                        Call System.Threading.Thread.Sleep(250)
                    End While
                End If
                ' Detaches the callback form from the worker so the worker no longer refers to it
                ' after teardown.
                Me._threadLlevarAlarma.frmDetenerParaEntrarMainThread = Nothing
                Me._threadLlevarAlarma = Nothing
            End If
        Catch
            'Nada para nada... ya me estoy muriendo...
        End Try
    End Sub
#End Region

#Region "Events Controles"
    ''' <summary>
    ''' Tick handler of the retry timer. Stopping first makes it fire once per start; LlevarAlarmas
    ''' starts it again if the worker is still busy, so retries repeat every 500 ms until a load can
    ''' begin.
    ''' </summary>
    Private Sub _tmrThreadLllevarAlarmaReiniciarTick(ByVal sender As System.Object, _
                                                     ByVal e As System.EventArgs)
        Call Me._tmrThreadLllevarAlarmaReiniciar.Stop()
        If Me._bRibbonAdministradorActivo = True Then
            Call LlevarAlarmas()
        End If
    End Sub
#End Region

#Region "Privadas"
    ''' <summary>
    ''' Sets the caption and menu description of the six application-menu buttons from language
    ''' texts: captions 5000 to 5005 and descriptions 5100 to 5105, in the order About,
    ''' Desconnectar, CambiarEmpresa, BBDDRespaldo, BBDDRestauracion, Salir.
    ''' </summary>
    Private Sub LlevarTextos()
        'Traducimos los botones
        'Ribbon boton About
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonAbout).SharedProps.Caption = SoporteDeIdiomas.TomarTexto(5000)
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonAbout).SharedProps.DescriptionOnMenu = SoporteDeIdiomas.TomarTexto(5100)
        'Ribbon boton Desconnectar
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonDesconnectar).SharedProps.Caption = SoporteDeIdiomas.TomarTexto(5001)
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonDesconnectar).SharedProps.DescriptionOnMenu = SoporteDeIdiomas.TomarTexto(5101)
        'Ribbon boton Cambiar Empresa
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonCambiarEmpresa).SharedProps.Caption = SoporteDeIdiomas.TomarTexto(5002)
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonCambiarEmpresa).SharedProps.DescriptionOnMenu = SoporteDeIdiomas.TomarTexto(5102)

        'Ribbon boton BBDD Respaldo
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRespaldo).SharedProps.Caption = SoporteDeIdiomas.TomarTexto(5003)
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRespaldo).SharedProps.DescriptionOnMenu = SoporteDeIdiomas.TomarTexto(5103)

        'Ribbon boton BBDD Restauracion
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRestauracion).SharedProps.Caption = SoporteDeIdiomas.TomarTexto(5004)
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRestauracion).SharedProps.DescriptionOnMenu = SoporteDeIdiomas.TomarTexto(5104)

        'Ribbon boton Salir
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonSalir).SharedProps.Caption = SoporteDeIdiomas.TomarTexto(5005)
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonSalir).SharedProps.DescriptionOnMenu = SoporteDeIdiomas.TomarTexto(5105)

        ' With a plug-in screen open, every button gets the same tooltip, text 5200, matching the
        ' disabling done in _CDSActPlugInPantallaAbierta; otherwise all six tooltips are emptied.
        If Me._bPlugInPantallaAbierta = True Then
            _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonAbout).SharedProps.ToolTipText = SoporteDeIdiomas.TomarTexto(5200)
            _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonDesconnectar).SharedProps.ToolTipText = SoporteDeIdiomas.TomarTexto(5200)
            _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonCambiarEmpresa).SharedProps.ToolTipText = SoporteDeIdiomas.TomarTexto(5200)
            _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonSalir).SharedProps.ToolTipText = SoporteDeIdiomas.TomarTexto(5200)
            _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRespaldo).SharedProps.ToolTipText = SoporteDeIdiomas.TomarTexto(5200)
            _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRestauracion).SharedProps.ToolTipText = SoporteDeIdiomas.TomarTexto(5200)
        Else
            _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonAbout).SharedProps.ToolTipText = String.Empty
            _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonDesconnectar).SharedProps.ToolTipText = String.Empty
            _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonCambiarEmpresa).SharedProps.ToolTipText = String.Empty
            _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonSalir).SharedProps.ToolTipText = String.Empty
            _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRespaldo).SharedProps.ToolTipText = String.Empty
            _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRestauracion).SharedProps.ToolTipText = String.Empty
        End If
    End Sub

    Private Sub LlevarEstiloTexto()
        ' Applies the font name from DorraVik.SchemaFuente and the point size of its content-field
        ' font to the appearance of the whole manager.
        _utmRibbon.Appearance.FontData.Name = DorraVik.SchemaFuente.FuenteNombre
        _utmRibbon.Appearance.FontData.SizeInPoints = DorraVik.SchemaFuente.FuenteCamposContenido.SizeInPoints
    End Sub

    ''' <summary>
    ''' Entry point for change codes from the host; it is ignored once inactive. Language, company,
    ''' day, entry and profile codes re-translate and refresh notifications and alarms. The codes
    ''' for cleared preferences, language switch, completed login and start-up also reapply
    ''' permissions and the font. Codes not listed have no effect.
    ''' </summary>
    Public Sub _CDS(ByVal cds As enCDS, _
                    ByVal data As Object)
        If Me._bRibbonAdministradorActivo = False Then
            Exit Sub
        End If

        Select Case cds
            Case enCDS.Idiomas_cargados, _
                 enCDS.ActEmpresa, enCDS.DiaNuevo, _
                 enCDS.ArranqueFCParaColorState_Completo, _
                 enCDS.ApuntesCambiados, _
                 enCDS.ArranqueFCParaColorStateAEFin_Completo, _
                 enCDS.ArranqueWelcomeFormParaEstiloColores_Completado, _
                 enCDS.ArrancandoWelcomeFormParaConfig, _
                 enCDS.UserPerfilCambiado
                Call LlevarTextos()
                Call _CDSLlevarNotificaciones()
                Call _CDSLlevarAlarmas()

            Case enCDS.EstadoPreferenciasClear, _
                 enCDS.IDiomasCambio, _
                 enCDS.ArranqueFCParaLogin_Completo, _
                 enCDS.ArrancandoAplicativo
                Call LlevarRibbonPermissos()
                Call LlevarTextos()
                Call LlevarEstiloTexto()
                Call _CDSLlevarNotificaciones()
                Call _CDSLlevarAlarmas()

            ' data carries the new open or closed state of the plug-in screen.
            Case enCDS.PlugInPantallaAbierta
                Call _CDSActPlugInPantallaAbierta(data)

            ' These codes refresh only the alarms, leaving texts and notifications as they are.
            Case enCDS.LlevarAlarmas, _
                 enCDS.ApunteReservaDeApuntes
                Call _CDSLlevarAlarmas()

            Case enCDS.EstiloFuenteCambio
                Call LlevarEstiloTexto()
        End Select
    End Sub

    Private Sub _CDSLlevarNotificaciones()
        Call LlevarNotificaciones()
    End Sub

    Private Sub _CDSLlevarAlarmas()
        Call LlevarAlarmas()
    End Sub

    Private Sub _CDSActPlugInPantallaAbierta(ByVal data As Object)
        ' CBool turns Nothing into False but throws InvalidCastException for a value it cannot
        ' convert, so the sender must pass a Boolean-compatible value.
        Me._bPlugInPantallaAbierta = CBool(data)
        ' Texts are refreshed so the tooltips follow the new state; then each of the six buttons
        ' is enabled exactly when no plug-in screen is open.
        Call LlevarTextos()

        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonAbout).SharedProps.Enabled = Not Me._bPlugInPantallaAbierta
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonDesconnectar).SharedProps.Enabled = Not Me._bPlugInPantallaAbierta
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonCambiarEmpresa).SharedProps.Enabled = Not Me._bPlugInPantallaAbierta
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRespaldo).SharedProps.Enabled = Not Me._bPlugInPantallaAbierta
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRestauracion).SharedProps.Enabled = Not Me._bPlugInPantallaAbierta
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonSalir).SharedProps.Enabled = Not Me._bPlugInPantallaAbierta
    End Sub

    ''' <summary>
    ''' The notification button is always removed first. It is rebuilt only when the user may
    ''' create, modify or delete entries, so a user with none of these permissions sees no
    ''' notification button.
    ''' </summary>
    Private Sub LlevarNotificaciones()
        Call ClearNotificaciones()
        If (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ApunteCrear) = True) Or _
            (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ApunteModificar) = True) Or _
            (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ApunteBorrar) = True) Then
            Call ActalizarNotificaciones()
        End If
    End Sub

    Private Sub ClearNotificaciones()
        ' Exists guards the first refresh, before the button has ever been put on the quick access
        ' toolbar.
        If _utmRibbon.Ribbon.QuickAccessToolbar.Tools.Exists(CC_NotificacionesNombre) = True Then
            Call ClearQATToolButton(_utmRibbon.Ribbon.QuickAccessToolbar.Tools.Item(CC_NotificacionesNombre))
        End If
    End Sub

    ''' <summary>
    ''' Shows on the notification button how many entries with notifications the selected company
    ''' has. Example: 3 gives text 5500 and tooltip 5601, both with "3"; exactly 1 gives 5501 and
    ''' 5602 with "1"; 0 gives 5500 with "0" and the fixed tooltip 5600.
    ''' </summary>
    Private Sub ActalizarNotificaciones()
        Dim ctlNotificacioneContainer As ControlContainerTool = Nothing
        Dim dteFecha As System.DateTime = Nothing
        Dim lDiasNotificacion As Long = -1
        Dim ccNotificacione As GTRibbonQuickAccessMenuButton = Nothing

        'Block para acceso condicionado a valores de la base de datos
        'Todos los valores variables de acceso a la bbdd descrita en el mismo lugar
#Region "Manejo de variables de lectura de base de datos"
        dteFecha = Nothing
        lDiasNotificacion = -1
#End Region


        ' Looked up in the manager's Tools, where it exists from construction on, not in the quick
        ' access toolbar, from which ClearNotificaciones has just removed it.
        ctlNotificacioneContainer = _utmRibbon.Tools.Item(RibbonAdministrador.CC_NotificacionesNombre)
        ccNotificacione = ctlNotificacioneContainer.Control
        ' Only the count of the returned entries is used; each refresh queries them again for the
        ' selected company.
        lDiasNotificacion = SoporteNotificaciones.ObtenerApuntesConNotificaciones(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa).Count
        If lDiasNotificacion <= 0 Then
            ccNotificacione.ButtonText = SoporteDeIdiomas.TomarTextoConArgs(5500, New String() {lDiasNotificacion.ToString})
            ccNotificacione.ButtonToolTipText = SoporteDeIdiomas.TomarTexto(5600)
        ElseIf (lDiasNotificacion > 1) Then
            ccNotificacione.ButtonText = SoporteDeIdiomas.TomarTextoConArgs(5500, New String() {lDiasNotificacion.ToString})
            ccNotificacione.ButtonToolTipText = SoporteDeIdiomas.TomarTextoConArgs(5601, New String() {lDiasNotificacion.ToString})
        Else
            ccNotificacione.ButtonText = SoporteDeIdiomas.TomarTextoConArgs(5501, New String() {lDiasNotificacion.ToString})
            ccNotificacione.ButtonToolTipText = SoporteDeIdiomas.TomarTextoConArgs(5602, New String() {lDiasNotificacion.ToString})
        End If

        ccNotificacione.ButtonImage = My.Resources.NotificacionSimbol_24x24
        ' Marked active only with at least one notification; with zero the button is still shown,
        ' but inactive.
        ccNotificacione.EsActivado = lDiasNotificacion > 0

        ctlNotificacioneContainer.SharedProps.Visible = True
        ctlNotificacioneContainer.SharedProps.AllowMultipleInstances = True
        ' Inserted at position 0, so the notification button comes before the alarm tools, which
        ' ActalizarAlarmas appends at the end.
        _utmRibbon.Ribbon.QuickAccessToolbar.Tools.InsertTool(0, ctlNotificacioneContainer.Key)
    End Sub

    ''' <summary>
    ''' Starts loading the selected company's expired alarms on a worker thread; the result comes
    ''' back on the UI thread through _OnDetenerParaEntrarMainThread. While an earlier load is
    ''' still running, the 500 ms timer is started and the load is tried again on its tick.
    ''' </summary>
    Private Sub LlevarAlarmas()
        Dim thrLlevarAlarma As System.Threading.Thread = Nothing

        ' Stop followed by Start restarts the 500 ms countdown, so repeated requests during one
        ' load collapse into a single retry.
        If (Not Me._threadLlevarAlarma Is Nothing) AndAlso (Me._threadLlevarAlarma.BaseThreadCorriendo = True) Then
            Call Me._tmrThreadLllevarAlarmaReiniciar.Stop()
            Call Me._tmrThreadLllevarAlarmaReiniciar.Start()
            Exit Sub
        End If

        ' One worker object and one callback form serve every load; the form is built here, on
        ' the UI thread, so its handle belongs to that thread.
        If Me._threadLlevarAlarma Is Nothing Then
            Me._threadLlevarAlarma = New ThreadLlevarAlarma(New frmDetenerParaEntrarMainThread(Me), _
                                                            SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa)
        Else
            ' A reused worker only needs the current company, which may have changed since the
            ' last load.
            Me._threadLlevarAlarma.IDEmpresa = SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa
        End If

        ' Marked as running before the start, so a second call before the worker begins waits
        ' for the timer instead of starting another load.
        Me._threadLlevarAlarma.BaseThreadCorriendo = True
        thrLlevarAlarma = New System.Threading.Thread(AddressOf Me._threadLlevarAlarma.IniciarThread)
        ' Background thread, so a load still running does not keep the process alive on exit.
        thrLlevarAlarma.IsBackground = True
        thrLlevarAlarma.Start()
    End Sub

    ''' <summary>
    ''' Walks the quick access toolbar backwards because each clear removes a tool, which would
    ''' shift the indexes of the tools after it. The drop-down prefix is tested before the button
    ''' prefix, which also matches drop-down keys.
    ''' </summary>
    Private Sub ClearAlarmas()
        Dim i As Integer = -1
        Dim ctlAlarmasContainer As ControlContainerTool = Nothing
        Dim toolsCollection As ToolsCollection = Nothing

        toolsCollection = _utmRibbon.Ribbon.QuickAccessToolbar.Tools
        For i = toolsCollection.Count - 1 To 0 Step -1
            If toolsCollection.Item(i).Key.StartsWith(RibbonAdministrador.CC_AlarmaNombreDropDownList) = True Then
                Call ClearQATToolDropDownList(toolsCollection.Item(i))
            ElseIf toolsCollection.Item(i).Key.StartsWith(RibbonAdministrador.CC_AlarmaNombreButton) = True Then
                Call ClearQATToolButton(toolsCollection.Item(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Maps each alarm group in dicAlarmas, enumerated in the dictionary's own key order, to a
    ''' quick access tool. A group with more than one expired entry goes to the next drop-down list
    ''' and a single entry goes to the next button, numbered in order of appearance. Example: groups
    ''' A with 3 entries, B with 1 and C with 2 fill ccAlarmaButtonDropDownList1, ccAlarmaButton1
    ''' and ccAlarmaButtonDropDownList2. Expects ClearAlarmas to have run first.
    ''' </summary>
    Private Sub ActalizarAlarmas(ByVal dicAlarmas As Dictionary(Of Integer, List(Of AlarmaExpiradaPorFecha)))
        Dim Empresa As EmpresaEntity = Nothing
        Dim AlarmaExpirada As AlarmaExpiradaPorFecha = Nothing
        Dim ctlAlarmaContainer As ControlContainerTool = Nothing
        Dim iPosDropDownList As Integer = -1
        Dim iPosButton As Integer = -1
        Dim lDiasExpirada As Long = -1
        Dim lstAlarmaExpiradaPorFecha As List(Of AlarmaExpiradaPorFecha) = Nothing
        Dim ccAlarma As GTRibbonQuickAccessMenuButton = Nothing
        Dim ccAlarmaDropDownList As GTRibbonQuickAccessMenuDropDownList = Nothing
        Dim strButtonText As String = String.Empty
        Dim strButtonToolTipText As String = String.Empty

        ccAlarma = Nothing
        lstAlarmaExpiradaPorFecha = Nothing
        AlarmaExpirada = Nothing
        lDiasExpirada = -1
        Empresa = Nothing
        strButtonText = String.Empty
        strButtonToolTipText = String.Empty

        iPosDropDownList = -1
        iPosButton = -1

        Empresa = SistemaPreferencias.EmpresaSeleccionada.Empresa

        iPosDropDownList = 0
        iPosButton = 0
        For Each iIDAlarma As Integer In dicAlarmas.Keys
            lstAlarmaExpiradaPorFecha = dicAlarmas.Item(iIDAlarma)

            ' Counters are raised before the existence check. So once an eleventh group of either
            ' kind is reached, Exists fails for it and for every later group of that kind, and all
            ' of them are skipped.
            If lstAlarmaExpiradaPorFecha.Count > 1 Then
                iPosDropDownList = iPosDropDownList + 1
                If _utmRibbon.Tools.Exists(CC_AlarmaNombreDropDownList & iPosDropDownList.ToString) = False Then
                    Continue For
                End If

                ctlAlarmaContainer = _utmRibbon.Tools.Item(CC_AlarmaNombreDropDownList & iPosDropDownList.ToString)
                ccAlarmaDropDownList = ctlAlarmaContainer.Control
                ' The drop-down's header reflects only the first entry of the group.
                AlarmaExpirada = lstAlarmaExpiradaPorFecha.Item(0)
                If AlarmaExpirada.FechaAlarmaExpirada Is Nothing = False Then
                    ' Day count from the value ObtenerPrimerDelDia gives for today up to the
                    ' expiry. A result of 1 uses text 5503, 0 or less uses the fixed text 6300,
                    ' and 2 or more uses 5504; 5503 and 5504 get the count. Example: a result of 4
                    ' shows 5504 with "4".
                    lDiasExpirada = DateDiff(DateInterval.Day, _
                                             (RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Date.Today)), _
                                             AlarmaExpirada.FechaAlarmaExpirada.Value)
                    ' Tooltip: the alarm name, its level in money format, and then text 5605 with
                    ' the expiry as a long date.
                    ccAlarmaDropDownList.ButtonToolTipText = AlarmaExpirada.NombreAlarma & _
                                                             ": " & _
                                                             PresentacionNumeros.GetDoubleAsMoneyString(AlarmaExpirada.NivelAlarma) & _
                                                             ". " & _
                                                             SoporteDeIdiomas.TomarTextoConArgs(5605, _
                                                                                                New String() {RalvoNia.CalendarioInfo.ObtenerFechaLargo(AlarmaExpirada.FechaAlarmaExpirada.Value)})
                    If lDiasExpirada = 1 Then
                        ccAlarmaDropDownList.ButtonText = SoporteDeIdiomas.TomarTextoConArgs(5503, _
                                                                                             New String() {lDiasExpirada.ToString})
                    ElseIf (lDiasExpirada < 1) Then
                        ccAlarmaDropDownList.ButtonText = SoporteDeIdiomas.TomarTexto(6300)
                    Else
                        ccAlarmaDropDownList.ButtonText = SoporteDeIdiomas.TomarTextoConArgs(5504, _
                                                                                             New String() {lDiasExpirada.ToString})
                    End If
                Else
                    ' Without an expiry date, the header uses the fixed texts 5502 and 5606.
                    ccAlarmaDropDownList.ButtonText = SoporteDeIdiomas.TomarTexto(5502)
                    ccAlarmaDropDownList.ButtonToolTipText = SoporteDeIdiomas.TomarTexto(5606)

                End If

                ' The drop-down image comes from the group's alarm id through IconoParaGrid,
                ' unlike the items below, which use each alarm's own ribbon icon.
                ccAlarmaDropDownList.ButtonImage = GTAyudaDeIconos.IconoParaGrid.ObtenerIconoParaAlarmaGrupo(iIDAlarma, _
                                                                                                             enAlturaDeLaFila.NormalBigIcons, _
                                                                                                             2)
                ' BeginUpdate and EndUpdate bracket the rebuild; Clear drops the items of the
                ' previous refresh so they do not pile up.
                ccAlarmaDropDownList.BeginUpdate()
                ccAlarmaDropDownList.Clear()

                ' One item per entry. Its text is the name, ": " and the same day-count wording as
                ' the header. Its tooltip joins 5607 with the money level and 5604 with the long
                ' date, or, for an undated entry, the name and 5603.
                For Each AlarmaExpirada In lstAlarmaExpiradaPorFecha
                    strButtonText = AlarmaExpirada.NombreAlarma & ": "
                    If AlarmaExpirada.FechaAlarmaExpirada Is Nothing = False Then
                        lDiasExpirada = DateDiff(DateInterval.Day, _
                                                 (RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Date.Today)), _
                                                 AlarmaExpirada.FechaAlarmaExpirada.Value)
                        strButtonToolTipText = SoporteDeIdiomas.TomarTextoConArgs(5607, _
                                                                                  New String() {PresentacionNumeros.GetDoubleAsMoneyString(AlarmaExpirada.NivelAlarma)}) & _
                                                                 SoporteDeIdiomas.TomarTextoConArgs(5604, _
                                                                                       New String() {RalvoNia.CalendarioInfo.ObtenerFechaLargo(AlarmaExpirada.FechaAlarmaExpirada.Value)})
                        If lDiasExpirada = 1 Then
                            strButtonText = strButtonText & _
                                            SoporteDeIdiomas.TomarTextoConArgs(5503, _
                                                                                             New String() {lDiasExpirada.ToString})
                        ElseIf (lDiasExpirada < 1) Then
                            strButtonText = strButtonText & _
                                            SoporteDeIdiomas.TomarTexto(6300)
                        Else
                            strButtonText = strButtonText & _
                                            SoporteDeIdiomas.TomarTextoConArgs(5504, _
                                                                                             New String() {lDiasExpirada.ToString})
                        End If
                    Else
                        strButtonText = strButtonText & _
                                        SoporteDeIdiomas.TomarTexto(5502)
                        strButtonToolTipText = AlarmaExpirada.NombreAlarma & _
                                                ": " & _
                                                SoporteDeIdiomas.TomarTexto(5603)
                    End If

                    If AlarmaExpirada.FechaAlarmaExpirada Is Nothing = False Then
                        ' Dated entries pass True and their expiry as the last argument; undated
                        ' ones pass False and Nothing. The icon is loaded by name from this
                        ' assembly's resources, using the icon name stored for the alarm.
                        ccAlarmaDropDownList.AgregarItem(New SimpleItem(strButtonText, _
                                                             AlarmaExpirada.IDAlarma, _
                                                             strButtonToolTipText, _
                                                             True, _
                                                             Me.GetImageResourceByName(New AlarmaEntity(AlarmaExpirada.IDAlarma).AlarmaIcon.NombreRibbonAlarmaIcon), _
                                                             AlarmaExpirada.FechaAlarmaExpirada.Value))
                    Else
                        ccAlarmaDropDownList.AgregarItem(New SimpleItem(strButtonText, _
                                                             AlarmaExpirada.IDAlarma, _
                                                             strButtonToolTipText, _
                                                             False, _
                                                             Me.GetImageResourceByName(New AlarmaEntity(AlarmaExpirada.IDAlarma).AlarmaIcon.NombreRibbonAlarmaIcon), _
                                                             Nothing))
                    End If
                Next
                ccAlarmaDropDownList.EndUpdate()
            Else
                ' Only single-entry groups reach this branch. The tooltip starts with the name and
                ' money level, and then either 5604 with the date or 5603 is appended.
                iPosButton = iPosButton + 1
                If _utmRibbon.Tools.Exists(CC_AlarmaNombreButton & iPosButton.ToString) = False Then
                    Continue For
                End If

                ctlAlarmaContainer = _utmRibbon.Tools.Item(CC_AlarmaNombreButton & iPosButton.ToString)
                ccAlarma = ctlAlarmaContainer.Control
                AlarmaExpirada = lstAlarmaExpiradaPorFecha.Item(0)
                ccAlarma.ButtonToolTipText = AlarmaExpirada.NombreAlarma & ": " & _
                                             AlroVio.PresentacionNumeros.GetDoubleAsMoneyString(AlarmaExpirada.NivelAlarma) & _
                                             ". "
                If AlarmaExpirada.FechaAlarmaExpirada Is Nothing = False Then
                    lDiasExpirada = DateDiff(DateInterval.Day, _
                                             (RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Date.Today)), _
                                             AlarmaExpirada.FechaAlarmaExpirada.Value)
                    If lDiasExpirada = 1 Then
                        ccAlarma.ButtonText = SoporteDeIdiomas.TomarTextoConArgs(5503, _
                                                                                 New String() {lDiasExpirada.ToString})
                    ElseIf (lDiasExpirada < 1) Then
                        ccAlarma.ButtonText = SoporteDeIdiomas.TomarTexto(6300)
                    Else
                        ccAlarma.ButtonText = SoporteDeIdiomas.TomarTextoConArgs(5504, _
                                                                                 New String() {lDiasExpirada.ToString})
                    End If
                    ccAlarma.ButtonToolTipText = ccAlarma.ButtonToolTipText & _
                                                 SoporteDeIdiomas.TomarTextoConArgs(5604, _
                                                                                    New String() {RalvoNia.CalendarioInfo.ObtenerFechaLargo(AlarmaExpirada.FechaAlarmaExpirada.Value)})
                Else
                    ' -1 marks a missing date so that EsActivado below comes out False.
                    lDiasExpirada = -1
                    ccAlarma.ButtonText = SoporteDeIdiomas.TomarTexto(5502)
                    ccAlarma.ButtonToolTipText = ccAlarma.ButtonToolTipText & _
                                                 SoporteDeIdiomas.TomarTexto(5603)
                End If
                ccAlarma.ButtonImage = Me.GetImageResourceByName(New AlarmaEntity(AlarmaExpirada.IDAlarma).AlarmaIcon.NombreRibbonAlarmaIcon)
                ' Active only for a count of 0 or more; a past expiry gives a negative count, and
                ' like an undated alarm it leaves the button inactive.
                ccAlarma.EsActivado = (lDiasExpirada >= 0)
                If AlarmaExpirada.FechaAlarmaExpirada Is Nothing = False Then
                    ' The expiry date is kept in Tag. _ribbonQuickAccessMenuOnToolClick raises
                    ' AbrirAlarma with it and ignores clicks on a button whose Tag is Nothing.
                    ccAlarma.Tag = AlarmaExpirada.FechaAlarmaExpirada.Value
                Else
                    ccAlarma.Tag = Nothing
                End If
            End If
            ' Reached by both branches with the container just filled; AddTool appends it, so
            ' alarm tools appear in the order the dictionary lists the groups.
            ctlAlarmaContainer.SharedProps.Visible = True
            ctlAlarmaContainer.SharedProps.AllowMultipleInstances = True
            _utmRibbon.Ribbon.QuickAccessToolbar.Tools.AddTool(ctlAlarmaContainer.Key)

        Next
    End Sub

    ''' <summary>
    ''' A drop-down item opens an alarm only when it carries a tag, and that tag is passed on as the
    ''' payload.
    ''' </summary>
    Private Sub _ribbonQuickAccessMenuOnToolItemClick(ByVal item As SimpleItem)
        If Not item.ItemTag Is Nothing Then
            RaiseEvent OnCDS(enCDS.AbrirAlarma, item.ItemTag)
        End If
    End Sub

    ''' <summary>
    ''' Alarm buttons are matched by name prefix. Only buttons reach this handler, because
    ''' drop-downs wire OnToolItemClick instead, so the prefix overlap with drop-down names does not
    ''' matter here. The notification button raises its event with its Tag, which this class only
    ''' ever sets to Nothing.
    ''' </summary>
    Private Sub _ribbonQuickAccessMenuOnToolClick(ByVal sender As GTRibbonQuickAccessMenuButton)
        If sender.Name.StartsWith(RibbonAdministrador.CC_AlarmaNombreButton) Then
            If Not sender.Tag Is Nothing Then
                RaiseEvent OnCDS(enCDS.AbrirAlarma, sender.Tag)
            End If
        ElseIf sender.Name = RibbonAdministrador.CC_NotificacionesNombre Then
            RaiseEvent OnCDS(enCDS.AbrirApunteNotificacion, sender.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Maps each application-menu key to its change code; clicks on any other tool fall through
    ''' with no effect.
    ''' </summary>
    Private Sub _utmRibbonToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        Select Case e.Tool.Key()
            Case RibbonAdministrador.MENURIBBON_RibbonSalir
                RaiseEvent OnCDS(enCDS.Salir, Nothing)

            Case RibbonAdministrador.MENURIBBON_RibbonDesconnectar
                RaiseEvent OnCDS(enCDS.Desconnectar, Nothing)

            Case RibbonAdministrador.MENURIBBON_RibbonCambiarEmpresa
                RaiseEvent OnCDS(enCDS.AbrirChangeEmpresa, Nothing)

            Case RibbonAdministrador.MENURIBBON_RibbonAbout
                RaiseEvent OnCDS(enCDS.AbrirAcercaActiverIcon, Nothing)

            Case RibbonAdministrador.MENURIBBON_RibbonBBDDRespaldo
                RaiseEvent OnCDS(enCDS.AbrirFCBBDDRespaldo, Nothing)

            Case RibbonAdministrador.MENURIBBON_RibbonBBDDRestauracion
                RaiseEvent OnCDS(enCDS.AbrirFCBBDDRestauracion, Nothing)

        End Select
    End Sub

    ''' <summary>
    ''' CambiarEmpresa is visible only when GetMultiEmpresaUsuario(True) returns two or more
    ''' companies, and backup and restore follow their own permissions. If either of those two is
    ''' visible, the right tool area of the application menu is fixed at 200; otherwise it shrinks
    ''' to 1.
    ''' </summary>
    Private Sub LlevarRibbonPermissos()
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonCambiarEmpresa).SharedProps.Visible = SistemaPreferencias.UsuarioConectado.Usuario.GetMultiEmpresaUsuario(True).Count >= 2

        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRespaldo).SharedProps.Visible = SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.UtilAdmFicheroRespaldoBBDDRealizar)
        _utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRestauracion).SharedProps.Visible = SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.UtilAdmFicheroRespaldoBBDDRestaurar)

        If (_utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRespaldo).SharedProps.Visible = True) Or _
            (_utmRibbon.Tools(RibbonAdministrador.MENURIBBON_RibbonBBDDRestauracion).SharedProps.Visible = True) Then
            _utmRibbon.Ribbon.ApplicationMenu.ToolAreaRight.MinWidth = 200
            _utmRibbon.Ribbon.ApplicationMenu.ToolAreaRight.MaxWidth = 200
        Else
            _utmRibbon.Ribbon.ApplicationMenu.ToolAreaRight.MinWidth = 1
            _utmRibbon.Ribbon.ApplicationMenu.ToolAreaRight.MaxWidth = 1
        End If

    End Sub

    ''' <summary>
    ''' Hides the container, takes it off the quick access toolbar and blanks the control's button
    ''' fields, so a later refill starts empty; the drop-down's items are cleared by
    ''' ActalizarAlarmas on refill.
    ''' </summary>
    Private Sub ClearQATToolDropDownList(ByVal ccQATTool As Infragistics.Win.UltraWinToolbars.ControlContainerTool)
        Dim ccDropDownList As GTRibbonQuickAccessMenuDropDownList = Nothing

        ccDropDownList = ccQATTool.Control
        ccQATTool.SharedProps.Visible = False
        ccQATTool.SharedProps.AllowMultipleInstances = True

        _utmRibbon.Ribbon.QuickAccessToolbar.Tools.Remove(ccQATTool)
        ccDropDownList.ButtonText = String.Empty
        ccDropDownList.ButtonToolTipText = String.Empty
        ccDropDownList.ButtonImage = Nothing
        ccDropDownList.Tag = Nothing
    End Sub

    ''' <summary>
    ''' Same clearing for a button. Tag is reset, so a cleared alarm button raises no AbrirAlarma
    ''' until it is refilled.
    ''' </summary>
    Private Sub ClearQATToolButton(ByVal ccQATTool As Infragistics.Win.UltraWinToolbars.ControlContainerTool)
        Dim ccButton As GTRibbonQuickAccessMenuButton = Nothing

        ccButton = ccQATTool.Control
        ccQATTool.SharedProps.Visible = False
        ccQATTool.SharedProps.AllowMultipleInstances = True

        _utmRibbon.Ribbon.QuickAccessToolbar.Tools.Remove(ccQATTool)
        ccButton.ButtonText = String.Empty
        ccButton.ButtonToolTipText = String.Empty
        ccButton.ButtonImage = Nothing
        ccButton.Tag = Nothing
    End Sub

    ''' <summary>
    ''' Builds a ResourceManager over this assembly's GTAdministradores.Resources on every call and
    ''' returns the named object as an Image. GetObject returns Nothing for an unknown name, which
    ''' leaves the control without an image.
    ''' </summary>
    Protected Function GetImageResourceByName(ByVal strName As String) As Image
        Dim img As Image = Nothing
        Dim rm As New System.Resources.ResourceManager("GTAdministradores.Resources", System.Reflection.Assembly.GetExecutingAssembly())

        img = rm.GetObject(strName)
        Return img
    End Function

    ''' <summary>
    ''' Background worker for one alarm load. It reads the expired alarms of the company it was
    ''' given and hands the result, or Nothing, to the callback form. LlevarAlarmas and MataMe poll
    ''' the BaseThread running flag it maintains.
    ''' </summary>
    Private Class ThreadLlevarAlarma
        Inherits BaseThread

        Private _frmDetenerParaEntrarMainThread As frmDetenerParaEntrarMainThread
        Private _iIDEmpresa As Integer = -1

#Region "Ctor, pubs, props"
        Public Sub New(ByVal frmDetenerParaEntrarMainThread As frmDetenerParaEntrarMainThread, _
                       ByVal iIDEmpresa As Integer)
            Me._frmDetenerParaEntrarMainThread = frmDetenerParaEntrarMainThread
            Me._iIDEmpresa = iIDEmpresa
        End Sub

        Public Overrides Sub IniciarThread()
            Dim dicAlarmas As Dictionary(Of Integer, List(Of AlarmaExpiradaPorFecha)) = Nothing

            Try
                MyBase.BaseThreadCorriendo = True

                dicAlarmas = SoporteAlarmas.ObtenerAlarmasExpiradasPorFecha(Me._iIDEmpresa)

                MyBase.BaseThreadExitoso = True
            Catch excExpt As Exception
                MyBase.BaseThreadExitoso = False
                MyBase.MsjError = DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(excExpt)
                dicAlarmas = Nothing
            End Try

            Call Me._frmDetenerParaEntrarMainThread.OnDetenerParaEntrarMainThread(dicAlarmas)

            ' Cleared only after the callback call returns; until then, LlevarAlarmas routes new
            ' requests to the retry timer.
            MyBase.BaseThreadCorriendo = False
        End Sub

        ''' <summary>
        ''' These setters let LlevarAlarmas point the reused worker at the current company and let
        ''' MataMe detach the callback form.
        ''' </summary>
        Public WriteOnly Property IDEmpresa() As Integer
            Set(ByVal iIDEmpresa As Integer)
                Me._iIDEmpresa = iIDEmpresa
            End Set
        End Property

        Public WriteOnly Property frmDetenerParaEntrarMainThread() As frmDetenerParaEntrarMainThread
            Set(ByVal frmDetenerParaEntrarMainThread As frmDetenerParaEntrarMainThread)
                Me._frmDetenerParaEntrarMainThread = frmDetenerParaEntrarMainThread
            End Set
        End Property
#End Region
    End Class

    ''' <summary>
    ''' Receives the dictionary the worker passed to frmDetenerParaEntrarMainThread. Nothing, from a
    ''' failed load, or an inactive ribbon leaves the current alarm tools untouched; otherwise the
    ''' old tools are cleared before the new ones are placed.
    ''' </summary>
    Private Sub _OnDetenerParaEntrarMainThread(ByVal data As Object) Implements IDetenerParaEntrarMainThread.DetenerParaEntrarMainThread
        If (Me._bRibbonAdministradorActivo = True) And (Not data Is Nothing) Then
            Call ClearAlarmas()
            Call ActalizarAlarmas(data)
        End If
    End Sub
#End Region
End Class
