''' <summary>
''' Values are explicit and start at 1, so zero, the enum default, is not a member.
''' </summary>
Public Enum enAreaCamposDeUsuarios
    Clientes = 1
    Empresas = 2
    Proveedores = 3
    EntidadBancos = 4
    EntidadCajas = 5
End Enum
