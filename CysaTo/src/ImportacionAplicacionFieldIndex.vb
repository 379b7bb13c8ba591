'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase ImportacionAplicacion
'===================================================================
''' <summary>
''' Four fields at indices 0 to 3; AmountOfFields therefore equals 4.
''' </summary>
Public Enum ImportacionAplicacionFieldIndex
	IdimportacionAplicacion
	NombreAplicacionImportacionAplicacion
	DefaultSeparadorImportacionAplicacion
	ActivaImportacionAplicacion
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
