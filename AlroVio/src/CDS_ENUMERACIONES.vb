''' <summary>
''' Enumeracion para el estilo-tamano de letra predeterminada del usuario
''' </summary>
''' <remarks>>creado 5-3-2008</remarks>
Public Enum enTamanoDeLaFuente
    ''' <summary>
    ''' Members start at 1. UsuarioConectado casts the stored integer straight into this type,
    ''' so a stored 0 or 4 becomes an unnamed value.
    ''' </summary>
    Bajo = 1
    ''' <summary>
    ''' Bajo, Medio and Alto run 1, 2, 3 in size order, so sizes can be compared with &lt; and &gt;.
    ''' Each alias below compares equal to its target, for example Grande = Alto is True.
    ''' </summary>
    Medio = 2
    Alto = 3
    ' Otros nombres de los mismos tamanos (pantallas de preferencias y dibujo).
    Chica = Bajo
    Pequena = Bajo
    Small = Bajo
    Media = Medio
    Medium = Medio
    Grande = Alto
    Large = Alto
End Enum

''' <summary>
''' Enumeracion para la presentacion en altura de las filas en los controles
''' </summary>
''' <remarks>>creado 5-3-2008</remarks>
Public Enum enAlturaDeLaFila
    ''' <summary>
    ''' Same numbering as enTamanoDeLaFuente, and filled by the same unchecked cast from the
    ''' stored user config.
    ''' </summary>
    Bajo = 1
    ''' <summary>
    ''' As in the font enum, the three base heights are 1 to 3 in size order. A stored 3 therefore
    ''' reads back as Alto, and it also equals Grande, Large and NormalBigIcons.
    ''' </summary>
    Medio = 2
    Alto = 3
    ' Otros nombres de las mismas alturas (iconos, grids, preferencias e informes).
    Baja = Bajo
    Chica = Bajo
    Angosta = Bajo
    Pequena = Bajo
    Pequeno = Bajo
    Pequeña = Bajo
    Small = Bajo
    Media = Medio
    Mediana = Medio
    ''' <summary>
    ''' Normal is the middle height, 2. It is not a separate default value.
    ''' </summary>
    Normal = Medio
    Medium = Medio
    Alta = Alto
    Grande = Alto
    Large = Alto
    ' Iconos grandes del ribbon: el tamano mayor.
    NormalBigIcons = Alto
End Enum

''' <summary>
''' There are four transfer kinds, each named origin-A-destination from Banco and Caja. No member
''' has the value 0, so a field of this type that is never assigned holds 0, which matches none of
''' the names.
''' </summary>
Public Enum enEntidadTipoTransferencia
    BancoABanco = 1
    BancoACaja = 2
    CajaABanco = 3
    CajaACaja = 4
End Enum


''' <summary>
''' The five separators are numbered 1 to 5, and no member is 0.
''' </summary>
Public Enum enSeperator
    TAB = 1
    SemiColon = 2
    Colon = 3
    Comma = 4
    Dot = 5
    ''' <summary>
    ''' Each Por name equals the separator before it, for example PorCOMA = Comma = 4. A Select Case
    ''' that puts Comma and PorCOMA in separate Case branches only ever runs the first one.
    ''' </summary>
    PorTAB = TAB
    PorPUNTOYCOMA = SemiColon
    PorPUNTOS = Colon
    PorCOMA = Comma
    PorPUNTO = Dot
End Enum

''' <summary>
''' Only two values exist: Cliente 1 and Proveedor 2. The plural names are aliases and compare equal
''' to them.
''' </summary>
Public Enum enModoImporte

    Cliente = 1
    Proveedor = 2
    Clientes = Cliente
    Proveedores = Proveedor
End Enum

''' <summary>
''' The base values run Blq 1, Trl 2, Li 3. The many aliases below collapse onto these three, so a
''' test against one name matches every name that shares its value. For example, a check for Release
''' is also True for Licensed, All and Autorizable, since all of them are 3.
''' </summary>
Public Enum enModoL
    Blq = 1
    Trl = 2
    Li = 3
    ' Nombres con que la aplicacion y las pantallas de licencia fijan y leen el modo:
    ' Li con licencia, Trl periodo de prueba, Blq prueba vencida o sin licencia.
    LC = Li
    Licensed = Li
    All = Li
    Release = Li
    ValidoMarcarBackup = Li
    Autorizable = Li
    TipoAAdaptPlus = Li
    ''' <summary>
    ''' NL, Demo, Warning and DebugWithInternet are all 2. A mode set through any of them reads back
    ''' equal to Trl.
    ''' </summary>
    NL = Trl
    Demo = Trl
    Warning = Trl
    DebugWithInternet = Trl
    ''' <summary>
    ''' RL, NoLicence, Error and DebugWithLocalNet are all 1, the same value as Blq.
    ''' </summary>
    RL = Blq
    NoLicence = Blq
    [Error] = Blq
    DebugWithLocalNet = Blq
End Enum

''' <summary>
''' The value blocks are fixed by number, not by name prefix. The next free values are 4, 118, 229,
''' 405, 502 and 904, and the 300 and 600 to 800 ranges are unused.
''' </summary>
Public Enum enCDS

    ''' <summary>
    ''' Values are grouped by prefix in blocks of hundreds: Vis at 1 and 900, Act at 100, Mod at
    ''' 200, user at 400, company at 500. Add new members inside their own block so the ranges
    ''' stay apart.
    ''' </summary>
    VisFechaEnEscritorio = 1
    VisNotificaciones = 2
    VisApunte = 3

    ActEmpresaCambiar = 100
    ActDesconnectar = 101
    ActSalir = 102
    ActPlugInPantallaAbierta = 103
    ActUsuarioConectado = 104
    ActIdioma = 105
    ActAL = 106
    ActDiaNuevo = 107
    ActListaUsuariosConectados = 108
    ''' <summary>
    ''' This member and the ones after it take 109 to 117 in the 100 block even though their names
    ''' lack the Act prefix. ComunicarUsuarioLogOn below is an alias for 109.
    ''' </summary>
    ComunicarUsuarioOtroLoggedOn = 109
    cdsActAL_ActArea = 110
    Idiomas_cargados = 111
    ArranqueFCParaColorState_Completo = 112
    ArranqueFCParaColorStateAEFin_Completo = 113
    ArranqueWelcomeFormParaEstiloColores_Completado = 114
    ArrancandoWelcomeFormParaConfig = 115
    EstadoPreferenciasClear = 116
    cnCDSParaPaquetesDeDatosYCDSParaRecibirActualizacionesDesdeElServidor = 117

    ModApuntes = 200
    ModNotificaciones = 201
    ModPeriodos = 202
    ModCampoDeUsusarioCliente = 203
    ModCampoDeUsusarioEmpresa = 204
    ModCampoDeUsusarioProveedor = 205
    ModCampoDeUsusarioEntidadBanco = 206
    ModCampoDeUsusarioEntidadCaja = 207
    ModAlarmas = 208
    ModPresentacionMoneda = 209
    ModDiaNoLaborables = 210
    ModPlanificaciones = 211
    ModClientes = 212
    ModProveedores = 213
    ModUsuario = 214
    ModEmpresa = 215
    ModLogs = 216
    ModConcepto = 217
    ModEntidades = 218
    ModEmpresaActualImportar = 219
    ''' <summary>
    ''' LlevarGrids through ApunteReservaDeApuntes take 220 to 228 inside the 200 block, even though
    ''' their names lack the Mod prefix.
    ''' </summary>
    LlevarGrids = 220
    Entidad_Editar = 221
    Entidad_Eliminar = 222
    cdsModConceptoTagsLimpiar = 223
    cdsLlevarGrids = 224
    cdsLlevarTextoCamposContenidoDeTablas = 225
    cdsLlevarCombosYGrids = 226
    cdsLlevarTextoBoxes = 227
    ApunteReservaDeApuntes = 228

    ModUsuarioAct = 400
    ModUsuarioActPermisos = 401
    ModUsuarioActPresentacionVisual = 402
    ModUsuarioActColorRemanentesNegativos = 403
    ModUsuarioActColorDiasNoLaborables = 404
    ''' <summary>
    ''' cdsModUsuarioGrupoNuevo uses no number of its own. It is 401, the same as
    ''' ModUsuarioActPermisos.
    ''' </summary>
    cdsModUsuarioGrupoNuevo = ModUsuarioActPermisos

    ModEmpresaAct = 500
    ModEmpresaActSabadoDiaLaborable = 501

    VisPantallaAbout = 900
    VisBBDDRespaldo = 901
    VisBBDDRestauracion = 902
    VisCambiarEmpresa = 903

    ' Nombres con que el ribbon, el tiempo, la aplicacion y cada plug-in envian o registran los
    ' mismos mensajes: cada uno tiene el valor del mensaje que sus emisores y receptores comparten.
    AbrirAlarma = VisFechaEnEscritorio
    ''' <summary>
    ''' Every name from here on equals a numbered member above. A sender using any alias therefore
    ''' delivers the same value, and a receiver cannot tell which name was used. Two Case clauses
    ''' naming aliases of one value are legal, but only the first of them runs.
    ''' </summary>
    ChangeConceptoIngAdd = VisFechaEnEscritorio
    ApunteSeleccionar = VisApunte
    ChangeConceptoGtoAdd = VisApunte
    AbrirApunteNotificacion = VisNotificaciones
    ChangeNotificacionAdd = VisNotificaciones
    MiTesoreriaMisPeriodosNotificacionesVerSobrePeriodo = VisNotificaciones
    AbrirChangeEmpresa = VisCambiarEmpresa
    AbrirAcercaActiverIcon = VisPantallaAbout
    AbrirFCBBDDRespaldo = VisBBDDRespaldo
    VisualizarBBDDRespaldo = VisBBDDRespaldo
    AbrirFCBBDDRestauracion = VisBBDDRestauracion
    ''' <summary>
    ''' Fourteen names share 100 with ActEmpresaCambiar. ToString on 100 may yield any of them, so
    ''' logged or saved names are not stable. Enum.GetValues also returns 100 once per name.
    ''' </summary>
    EmpresaCambio = ActEmpresaCambiar
    EmpresaSeleccionada = ActEmpresaCambiar
    EmpresaSeleccionada_Cambiar = ActEmpresaCambiar
    EmpresaSeleccionadaCDS = ActEmpresaCambiar
    EmpresasCambiar = ActEmpresaCambiar
    CDS_ActEmpresaSelCambiar = ActEmpresaCambiar
    cdsActEmpresaCambiar = ActEmpresaCambiar
    ActEmpresa = ActEmpresaCambiar
    CDS100_EmpresaActualModificada = ActEmpresaCambiar
    ACTUALES_EMPRESA_Cambiar = ActEmpresaCambiar
    ModEmpresaActualizar = ActEmpresaCambiar
    cdsActEmpresa = ActEmpresaCambiar
    ModEmpresaSeleccionada = ActEmpresaCambiar
    Desconnectar = ActDesconnectar
    Salir = ActSalir
    cdsActPlugInPantallaAbierta = ActPlugInPantallaAbierta
    PlugInPantallaAbiertaActualizar = ActPlugInPantallaAbierta
    PlugInPantallaAbierta = ActPlugInPantallaAbierta
    CDS_ActPlugInPantallaAbierta = ActPlugInPantallaAbierta
    PlugInPantallaAbierta_Cambiar = ActPlugInPantallaAbierta
    ACTUALES_PLUGIN_PANTALLA_ABIERTA_Modificado = ActPlugInPantallaAbierta
    PlugInPantallaAbiertaCDS = ActPlugInPantallaAbierta
    PluginEstaEnUnaPantallaAbierta = ActPlugInPantallaAbierta
    NotifyPlugInPantallaAbierta = ActPlugInPantallaAbierta
    VisPlugInMiTesoreria = ActPlugInPantallaAbierta
    Updating = ActPlugInPantallaAbierta
    DesbloquearPlugIn = ActPlugInPantallaAbierta
    BloquedarMenu = ActPlugInPantallaAbierta
    UsuarioConectado = ActUsuarioConectado
    cdsActUsuarioConectado = ActUsuarioConectado
    CDS_ActUsuarioConectado = ActUsuarioConectado
    USUARIO_Conectar_Desconectar = ActUsuarioConectado
    UsuarioConectado_Cambiar = ActUsuarioConectado
    UsuarioConectadoCDS = ActUsuarioConectado
    UsuarioConectadoActualizar = ActUsuarioConectado
    ModUsuarioNuevoConectado = ActUsuarioConectado
    ActUsuarioLogeo = ActUsuarioConectado
    CDS104_PrimerVezPorIniciarSistema = ActUsuarioConectado
    ''' <summary>
    ''' Log-on and log-off stay distinguishable only because they map to different values:
    ''' ComunicarUsuarioLogOn is 109 and ComunicarUsuarioLogOff is 104. Because 104 is shared with
    ''' UsuarioConectado and ArrancandoAplicativo, a handler for 104 runs for all of these names.
    ''' </summary>
    ComunicarUsuarioLogOn = ComunicarUsuarioOtroLoggedOn
    ComunicarUsuarioLogOff = ActUsuarioConectado
    ArranqueFCParaLogin_Completo = ActUsuarioConectado
    ArrancandoAplicativo = ActUsuarioConectado
    Idioma = ActIdioma
    cdsActIdioma = ActIdioma
    CDS_ActIdioma = ActIdioma
    IDIOMA_Modificado = ActIdioma
    Idioma_Cambiar = ActIdioma
    IdiomaActualCDS = ActIdioma
    ModIdiomaActualizar = ActIdioma
    ModIdiomaNuevo = ActIdioma
    ComunicarLanguageChange = ActIdioma
    IDiomasCambio = ActIdioma
    ''' <summary>
    ''' ActLicencia, CambioDeHoraCuartoDeHora and the Al_ActMes names all carry 106, the value of
    ''' ActAL.
    ''' </summary>
    ActLicencia = ActAL
    cdsActAL = ActAL
    ActAL_ActMesNuevo = ActAL
    ActAL_ActivarLlevarAlarmas = ActAL
    Al_ActMes_Nuevo = ActAL
    CambioDeHoraCuartoDeHora = ActAL
    cdsActAL_ActDiaYHora = ActAL
    DiaNuevo = ActDiaNuevo
    cdsActDiaNuevo = ActDiaNuevo
    ActAL_ActDiaNuevo = ActDiaNuevo
    Al_ActDia_Nuevo = ActDiaNuevo
    CambioDiaYPeriodoContable = ActDiaNuevo
    cdsActAL_ActDiaNuevo = ActDiaNuevo
    PLUGIN_DIAS_NOLABORABLE_DIA_Nuevo = ActDiaNuevo
    cdsModApunte = ModApuntes
    ApuntesActualizar = ModApuntes
    ApuntesCambiados = ModApuntes
    UpdatingApuntesDeTesorieriaDiaria = ModApuntes
    ModPlanes = ModApuntes
    Apunte = ModNotificaciones
    NotificacionesActualizar = ModNotificaciones
    MiTesoreriaNotificacionesCambia = ModApuntes
    PERIODOS_Actualizado = ModPeriodos
    cdsActFechaPeriodo = ModPeriodos
    PeriodosLlevados = ModPeriodos
    MiTesoreriaPeriodosCambia = ModPeriodos
    CDS_ModCampoDeUsusarioCliente = ModCampoDeUsusarioCliente
    ModCamposDeUsuariosClienteActualizar = ModCampoDeUsusarioCliente
    ModCamposDeUsuariosEmpresaActualizar = ModCampoDeUsusarioEmpresa
    ModCamposDeUsuariosProveedorActualizar = ModCampoDeUsusarioProveedor
    ModCamposDeUsuariosEntidadBancoActualizar = ModCampoDeUsusarioEntidadBanco
    UsuarioCamposEntidadBancoMaster_AgMd = ModCampoDeUsusarioEntidadBanco
    ModCamposDeUsuariosEntidadCajaActualizar = ModCampoDeUsusarioEntidadCaja
    UsuarioCamposEntidadCajaMaster_AgMd = ModCampoDeUsusarioEntidadCaja
    LlevarAlarmas = ModAlarmas
    ''' <summary>
    ''' EntidadCambio is 208, so any receiver that handles ModAlarmas or LlevarAlarmas also handles
    ''' it.
    ''' </summary>
    EntidadCambio = ModAlarmas
    PlugInRecibirPresentacionNumeros = ModPresentacionMoneda
    PresentacionMonedaCDS = ModPresentacionMoneda
    UsuarioMonedaCuenta_Cambiar = ModPresentacionMoneda
    ModConceptoDeUsuarioActivo = ModPresentacionMoneda
    DIAS_NOLABORABLES_Actualizado = ModDiaNoLaborables
    Plan = ModPlanificaciones
    CDS_ModClientes = ModClientes
    Cliente = ModClientes
    Proveedor = ModProveedores
    cdsModUsuario = ModUsuario
    ActEmpresasADM = ModEmpresa
    cdsModUsuarioTieneEmpresasAsignadas = ModEmpresa
    cdsActGrupoEmpresa = ModEmpresa
    Logs = ModLogs
    ModChangeLog = ModLogs
    ModChangeLogs = ModLogs
    CDS_ModLog = ModLogs
    cdsModLog = ModLogs
    ChangeLogActualizar = ModLogs
    CHANGELOG_Nuevos_PlugIn = ModLogs
    ActChangeLogEvento = ModLogs
    Al_AP_Nuevo = ModLogs
    cdsActTipo_ItemSeleccionado = ModLogs
    cdsModConcepto = ModConcepto
    ModConceptos = ModConcepto
    TiposDeApunteAlternativo = ModConcepto
    CategoriasActualizar = ModConcepto
    ''' <summary>
    ''' These five names carry 218, the value of ModEntidades, whereas ModConcepto and its aliases
    ''' above carry 217.
    ''' </summary>
    ModConceptosDeUsuario = ModEntidades
    cdsModConceptoTags = ModEntidades
    Entidad_Agregar = ModEntidades
    Entidad_Agregar_Fin = ModEntidades
    CuentasActualizar = ModEntidades
    ActEmpresaSobreescribirImportada = ModEmpresaActualImportar
    ''' <summary>
    ''' The aliases from here on fall in the 400 user block, and the last four, from
    ''' CDS_ModEmpresaAct, fall in the 500 company block.
    ''' </summary>
    UsuarioConectadoModificadoCDS = ModUsuarioAct
    UserPerfilCambiado = ModUsuarioAct
    cdsModEmpresa_ModUsuarioAct = ModUsuarioAct
    PlugInUsuarioModificoPermisos = ModUsuarioActPermisos
    UsuarioPermisos_Cambiar = ModUsuarioActPermisos
    USUARIOS_Actualizado = ModUsuarioActPermisos
    CDS_ModUsuarioActPermisos = ModUsuarioActPermisos
    cdsModUsuarioActPermisos = ModUsuarioActPermisos
    ModUsuarioPermisos = ModUsuarioActPermisos
    ComunicarPermisosDelUsuarioModificados = ModUsuarioActPermisos
    PlugInRecivirPresentacionVisual = ModUsuarioActPresentacionVisual
    UsuarioPresentacionVisual_Cambiar = ModUsuarioActPresentacionVisual
    USUARIO_PRESENTACION_Visual_Actualizado = ModUsuarioActPresentacionVisual
    CDS_ModUsuarioActPresentacionVisual = ModUsuarioActPresentacionVisual
    cdsModUsuarioActPresentacionVisual = ModUsuarioActPresentacionVisual
    ModUsuarioPresentacionVisual = ModUsuarioActPresentacionVisual
    PresentacionVisualCDS = ModUsuarioActPresentacionVisual
    ComunicarEstiloDeLLevarFuenteCambiado = ModUsuarioActPresentacionVisual
    EstiloFuenteCambio = ModUsuarioActPresentacionVisual
    PresentacionVisualColorRNegativosCDS = ModUsuarioActColorRemanentesNegativos
    USUARIO_PRESENTACION_Colores_DiasNoLaborables_Actualizada = ModUsuarioActColorDiasNoLaborables
    PresentacionVisualColorDNoLaborablesCDS = ModUsuarioActColorDiasNoLaborables
    ''' <summary>
    ''' CDS_ModEmpresaAct, EMPRESA_ACTUAL_Modificada, LlevarControlesAEmpresaActPeriod and
    ''' ReGeneraElGrid are all 500. ModEmpresaActSabadoDiaLaborable, 501, has no aliases.
    ''' </summary>
    CDS_ModEmpresaAct = ModEmpresaAct
    EMPRESA_ACTUAL_Modificada = ModEmpresaAct
    LlevarControlesAEmpresaActPeriod = ModEmpresaAct
    ReGeneraElGrid = ModEmpresaAct

End Enum
