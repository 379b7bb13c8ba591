''' <summary>
''' Ids of language texts, for TomarTexto / TomarTextoConArgs. Each value is the text number the
''' other screens use for the same text (the suppliers' counterpart of the clients' number where
''' the text names suppliers); the numbers no screen had yet are new.
''' </summary>
Public Enum enIdiomasTextos As Integer

#Region " Columnas "
    tBorrado = 12000
    tCodigo = 12008
    tNotas = 12014
    tNombre = 12015
    tNIF = 10016
    tCuenta = 12028
    tProveedores = 4206
#End Region

#Region " Tooltips de las columnas de proveedores "
    tTooltipProveedoresNombre = 62400
    tTooltipProveedoresNotas = 62401
    tTooltipProveedoresBorrado = 62402
    tTooltipProveedoresCodigo = 62403
    tTooltipProveedoresCuenta = 15004
#End Region

#Region " Herramientas "
    tToolTSharedPropHerAgregar = 11001
    tToolTSharedPropHerBuscar = 62200
    tToolTSharedPropHerEditar = 62201
    tToolTSharedPropHerEliminar = 62202
    tToolTSharedPropHerVisualizar = 62203
    tToolTSharedPropHerOcultarEliminados = 62204
    tToolTSharedPropHerMostrarEliminados = 62205
    tToolTSharedPropHerVisualizarLogsProveedor = 62206
    tToolTSharedPropHerImportar = 62207

    tToolTInstancePropPantallaBloqueaHerramientas = 14000
    tToolTInstancePropNoHayNadaParaHacer = 14001
    tToolTInstancePropNoHayActivoParaProcesar = 14002
    tToolTInstancePropActivoBorrado = 14003
    tEliminado = 62209
#End Region

#Region " Mensajes y logs "
    tMsgMiTesoreriaProveedorEliminarProveedorNombre = 63605
    tMensajeErrorEliminandoComponente = 63606
    tInfoMiTesoreriaProveedorEliminar = 62001
#End Region

End Enum
