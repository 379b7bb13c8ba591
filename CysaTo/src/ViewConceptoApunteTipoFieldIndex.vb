'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase ViewConceptoApunteTipo
'===================================================================
''' <summary>
''' Four view columns at indices 0 to 3, so AmountOfFields equals 4.
''' </summary>
Public Enum ViewConceptoApunteTipoFieldIndex
Idconcepto
IdapunteTipo
IdidiomaApunteTipo
SecuenciaApunteTipo
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
