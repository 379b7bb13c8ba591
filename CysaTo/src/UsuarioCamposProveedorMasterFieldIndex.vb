'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase UsuarioCamposProveedorMaster
'===================================================================
''' <summary>
''' Idempresa sits at index 1. Seven fields make AmountOfFields equal 7.
''' </summary>
Public Enum UsuarioCamposProveedorMasterFieldIndex
	IdusuarioCamposProveedorMaster
	Idempresa
	SecuenciaUsuarioCamposProveedorMaster
	NombreUsuarioCamposProveedorMaster
	NotasUsuarioCamposProveedorMaster
	EsRequeridoUsuarioCamposProveedorMaster
	EsBorradoUsuarioCamposProveedorMaster
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
