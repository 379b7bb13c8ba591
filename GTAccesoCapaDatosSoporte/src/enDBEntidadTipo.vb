''' <summary>
''' There are only these two kinds; a default of zero matches neither.
''' </summary>
Public Enum enDBEntidadTipo
    Banco = 1
    Caja = 2
    ' No type chosen yet; no row has this value.
    Ninguna = 0
    ' Other names the callers use for the same two types.
    eBanco = Banco
    BancoTesoreria = Banco
    Cliente = Banco
    Persona = Banco
    Fisica = Banco
    Empresarial = Banco
    Proveedores = Banco
    Empleado = Banco
    Prestador = Banco
    eCaja = Caja
    CajaTesoreria = Caja
    Intitucion = Caja
    Proveedor = Caja
    Entidad = Caja
    Fiscal = Caja
    Personal = Caja
    Clientes = Caja
End Enum
