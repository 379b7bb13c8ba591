'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase UsuarioUsuarioGrupo
'===================================================================
''' <summary>
''' Two fields: Idusuario is index 0, IdusuarioGrupo is 1, and AmountOfFields is 2.
''' </summary>
Public Enum UsuarioUsuarioGrupoFieldIndex
	Idusuario
	IdusuarioGrupo
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
