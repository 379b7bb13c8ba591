'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase UsuarioCamposEmpresaMaster
'===================================================================
''' <summary>
''' This enum has no Idempresa, so SecuenciaUsuarioCamposEmpresaMaster is index 1. AmountOfFields is
''' 6.
''' </summary>
Public Enum UsuarioCamposEmpresaMasterFieldIndex
	IdusuarioCamposEmpresaMaster
	SecuenciaUsuarioCamposEmpresaMaster
	NombreUsuarioCamposEmpresaMaster
	NotasUsuarioCamposEmpresaMaster
	EsRequeridoUsuarioCamposEmpresaMaster
	EsBorradoUsuarioCamposEmpresaMaster
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
