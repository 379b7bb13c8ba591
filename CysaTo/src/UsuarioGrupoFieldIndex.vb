'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase UsuarioGrupo
'===================================================================
''' <summary>
''' Four fields at indices 0 to 3; AmountOfFields therefore equals 4.
''' </summary>
Public Enum UsuarioGrupoFieldIndex
	IdusuarioGrupo
	NombreUsuarioGrupo
	NotasUsuarioGrupo
	EsBorradoUsuarioGrupo
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
