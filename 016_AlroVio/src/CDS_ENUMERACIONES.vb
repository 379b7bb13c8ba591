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
    Medio = 2
    Alto = 3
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
    Medio = 2
    Alto = 3
End Enum

Public Enum enEntidadTipoTransferencia
    BancoABanco = 1
    BancoACaja = 2
    CajaABanco = 3
    CajaACaja = 4
End Enum


Public Enum enSeperator
    TAB = 1
    SemiColon = 2
    Colon = 3
    Comma = 4
    Dot = 5
End Enum

Public Enum enModoImporte

    Cliente = 1
    Proveedor = 2
End Enum

Public Enum enModoL
    Blq = 1
    Trl = 2
    Li = 3
End Enum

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

    ModUsuarioAct = 400
    ModUsuarioActPermisos = 401
    ModUsuarioActPresentacionVisual = 402
    ModUsuarioActColorRemanentesNegativos = 403
    ModUsuarioActColorDiasNoLaborables = 404

    ModEmpresaAct = 500
    ModEmpresaActSabadoDiaLaborable = 501

    VisPantallaAbout = 900
    VisBBDDRespaldo = 901
    VisBBDDRestauracion = 902
    VisCambiarEmpresa = 903

End Enum
