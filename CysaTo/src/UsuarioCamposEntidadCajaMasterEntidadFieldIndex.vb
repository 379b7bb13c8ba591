'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase UsuarioCamposEntidadCajaMasterEntidad
'===================================================================
''' <summary>
''' Identidad is index 0 and the master id is index 1. AmountOfFields is 3.
''' </summary>
Public Enum UsuarioCamposEntidadCajaMasterEntidadFieldIndex
	Identidad
	IdusuarioCamposEntidadCajaMaster
	ValorUsuarioCamposEntidadCajaMasterEntidad
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
