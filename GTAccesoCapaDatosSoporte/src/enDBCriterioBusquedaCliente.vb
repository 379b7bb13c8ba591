''' <summary>
''' Criteria for searching clients, numbered 1 to 6.
''' </summary>
Public Enum enDBCriterioBusquedaCliente
    NombreCliente = 1
    CodigoCliente = 2
    NIFCliente = 3
    CuentaCliente = 4
    NotasCliente = 5
    CampoUsuario = 6
End Enum
