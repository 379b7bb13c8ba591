'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase ImportacionTipo
'===================================================================
''' <summary>
''' Five fields at indices 0 to 4, so AmountOfFields equals 5.
''' </summary>
Public Enum ImportacionTipoFieldIndex
	IdImportacionTipo
	IdimportacionAplicacion
	IdIdiomaImportacionTipo
	NombreImportacionTipo
	OrdenImportacionTipo
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
