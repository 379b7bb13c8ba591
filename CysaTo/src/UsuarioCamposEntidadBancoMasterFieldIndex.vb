'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase UsuarioCamposEntidadBancoMaster
'===================================================================
''' <summary>
''' Idempresa sits at index 1. Seven fields make AmountOfFields equal 7.
''' </summary>
Public Enum UsuarioCamposEntidadBancoMasterFieldIndex
	IdusuarioCamposEntidadBancoMaster
	Idempresa
	SecuenciaUsuarioCamposEntidadBancoMaster
	NombreUsuarioCamposEntidadBancoMaster
	NotasUsuarioCamposEntidadBancoMaster
	EsRequeridoUsuarioCamposEntidadBancoMaster
	EsBorradoUsuarioCamposEntidadBancoMaster
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
