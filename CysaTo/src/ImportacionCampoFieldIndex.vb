'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase ImportacionCampo
'===================================================================
''' <summary>
''' Seven fields at indices 0 to 6, making AmountOfFields equal 7.
''' </summary>
Public Enum ImportacionCampoFieldIndex
	IdImportacionCampo
	IdImportacionTipo
	IdImportacionCampoTipo
	NombreImportacionCampo
	EsRequeridoImportacionCampo
	FormatImportacionCampo
	LongitudMaximaImportacionCampo
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
