''' <summary>
''' Change-log action stored as 1 for add, 2 for change and 3 for delete. Every other member aliases
''' one of these, so a log cannot tell BajaLogica apart from Eliminar.
''' </summary>
Public Enum enDBChangeLogAccionTipo
    Agregar = 1
    Cambiar = 2
    Eliminar = 3
    ' Other names the callers use for the same three actions.
    Insert = Agregar
    InsertarRegistro = Agregar
    Nuevo = Agregar
    [New] = Agregar
    ImportarAgregar = Agregar
    Update = Cambiar
    CambioDatos = Cambiar
    Editar = Cambiar
    Modificar = Cambiar
    ImportarActualizar = Cambiar
    BorrarRegistro = Eliminar
    Borrado = Eliminar
    Eliminado = Eliminar
    Eliminado_es = Eliminar
    ItemEliminado = Eliminar
    BajaLogica = Eliminar
    EliminarMantenerLogs = Eliminar
    EliminarSinLogs = Eliminar
End Enum
