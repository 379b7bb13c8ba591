''' <summary>
''' Values are explicit and start at 1, so zero, the enum default, is not a member.
''' </summary>
Public Enum enAreaCamposDeUsuarios
    Clientes = 1
    Empresas = 2
    Proveedores = 3
    EntidadBancos = 4
    EntidadCajas = 5
    ' Other names the callers use for the same areas.
    Cliente = Clientes
    Empresa = Empresas
    Proveedor = Proveedores
    EntidadBanco = EntidadBancos
    EntidadesYCuentas_Bancos = EntidadBancos
    EntidadCaja = EntidadCajas
    EntidadesYCuentas_Caja = EntidadCajas
End Enum
