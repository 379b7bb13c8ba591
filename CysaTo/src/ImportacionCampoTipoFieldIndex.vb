'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase ImportacionCampoTipo
'===================================================================
''' <summary>
''' Two fields at indices 0 and 1, so AmountOfFields equals 2.
''' </summary>
Public Enum ImportacionCampoTipoFieldIndex
	IdImportacionCampoTipo
	NombreImportacionCampoTipo
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
