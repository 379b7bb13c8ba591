'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase UsuarioCamposEntidadCajaMaster
'===================================================================
''' <summary>
''' Idempresa sits at index 1. Seven fields make AmountOfFields equal 7.
''' </summary>
Public Enum UsuarioCamposEntidadCajaMasterFieldIndex
	IdusuarioCamposEntidadCajaMaster
	Idempresa
	SecuenciaUsuarioCamposEntidadCajaMaster
	NombreUsuarioCamposEntidadCajaMaster
	NotasUsuarioCamposEntidadCajaMaster
	EsRequeridoUsuarioCamposEntidadCajaMaster
	EsBorradoUsuarioCamposEntidadCajaMaster
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
