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
    ' Other names the callers use for the same criteria.
    iniciales = InicialesUsuario
    nombreCompleto = NombreUsuario
    idioma = IdiomaUsuario
    email = EmailUsuario
    usuarioGrupo = GrupoUsuario
    empresa = Empresas
    notas = NotasUsuario
End Enum
