'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase UsuarioGrupoUsuarioPermiso
'===================================================================
''' <summary>
''' Two fields: IdusuarioGrupo is index 0, IdusuarioPermiso is 1, and AmountOfFields is 2.
''' </summary>
Public Enum UsuarioGrupoUsuarioPermisoFieldIndex
	IdusuarioGrupo
	IdusuarioPermiso
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
