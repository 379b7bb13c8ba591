'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase Importacion
'===================================================================
''' <summary>
''' Six fields at indices 0 to 5; AmountOfFields therefore equals 6.
''' </summary>
Public Enum ImportacionFieldIndex
	IdImportacion
	Idempresa
	IdimportacionAplicacion
	Idusuario
	FechaImportacion
	NombreArchivoImportacion
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
