'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase Usuario
'===================================================================
''' <summary>
''' Eight fields at indices 0 to 7, so AmountOfFields equals 8.
''' </summary>
Public Enum UsuarioFieldIndex
	Idusuario
	NombreUsuario
	InicialesUsuario
	ContrasenaUsuario
	EmailUsuario
	IdiomaUsuario
	NotasUsuario
	EsBorradoUsuario
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
