'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase EntidadTipo
'===================================================================
''' <summary>
''' Five fields at indices 0 to 4 give AmountOfFields a value of 5.
''' </summary>
Public Enum EntidadTipoFieldIndex
	IdentidadTipo
	IdidiomaEntidadTipo
	SecuenciaEntidadTipo
	NombreEntidadTipo
	NotasEntidadTipo
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
