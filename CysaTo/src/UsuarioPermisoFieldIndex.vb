'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase UsuarioPermiso
'===================================================================
''' <summary>
''' Five fields at indices 0 to 4, so AmountOfFields equals 5.
''' </summary>
Public Enum UsuarioPermisoFieldIndex
	IdusuarioPermiso
	IdidiomaUsuarioPermiso
	NombreUsuarioPermiso
	NotasUsuarioPermiso
	GrupoUsuarioPermiso
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
