''' <summary>
''' Values are explicit from 1, so zero is not a defined criterion.
''' </summary>
Public Enum enDBCriterioBusquedaUsuario
    InicialesUsuario = 1
    NombreUsuario = 2
    IdiomaUsuario = 3
    EmailUsuario = 4
    GrupoUsuario = 5
    Empresas = 6
    NotasUsuario = 7
End Enum
