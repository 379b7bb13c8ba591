''' <summary>
''' Numbered separately from enAreaCamposDeUsuarios, so EntidadBancos and EntidadCajas have
''' different values in each.
''' </summary>
Public Enum enDBChangeLogArea
   Empresas = 1
   Apuntes = 2
   Planificacion = 3
   DiasNoLaborables = 4
   Clientes = 5
   Proveedores = 6
   Usuarios = 7
   CamposDeUsuarioEmpresas = 8
   CamposDeUsuarioClientes = 9
   CamposDeUsuarioProveedores = 10
   Entidades = 11
   Conceptos = 12
   CamposDeUsuarioEntidadBancos = 13
   CamposDeUsuarioEntidadCajas = 14
End Enum
