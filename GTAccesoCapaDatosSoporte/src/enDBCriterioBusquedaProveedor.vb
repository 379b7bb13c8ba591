''' <summary>
''' CampoUsuario is 6 here, the same as in enDBCriterioBusquedaCliente.
''' </summary>
Public Enum enDBCriterioBusquedaProveedor
    NombreProveedor = 1
    CodigoProveedor = 2
    NIFProveedor = 3
    CuentaProveedor = 4
    NotasProveedor = 5
    CampoUsuario = 6
    ' Other names the callers use for the same criteria.
    Nombre = NombreProveedor
    Codigo = CodigoProveedor
    Numero_De_Identificacion_Fiscal = NIFProveedor
    Cuenta_Bancaria = CuentaProveedor
    Notas = NotasProveedor
    CamposDeUsuario = CampoUsuario
End Enum
