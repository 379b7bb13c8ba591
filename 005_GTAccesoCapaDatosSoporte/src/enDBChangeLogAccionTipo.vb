''' <summary>
''' Add, change and delete actions; zero is not a defined action.
''' </summary>
Public Enum enDBChangeLogAccionTipo
    Agregar = 1
    Cambiar = 2
    Eliminar = 3
End Enum
