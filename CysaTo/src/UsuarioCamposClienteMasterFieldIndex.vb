'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase UsuarioCamposClienteMaster
'===================================================================
''' <summary>
''' Seven fields with Idempresa at index 1, so AmountOfFields equals 7.
''' </summary>
Public Enum UsuarioCamposClienteMasterFieldIndex
	IdusuarioCamposClienteMaster
	Idempresa
	SecuenciaUsuarioCamposClienteMaster
	NombreUsuarioCamposClienteMaster
	NotasUsuarioCamposClienteMaster
	EsRequeridoUsuarioCamposClienteMaster
	EsBorradoUsuarioCamposClienteMaster
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
