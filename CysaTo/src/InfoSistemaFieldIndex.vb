'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase InfoSistema
'===================================================================
''' <summary>
''' Four fields at indices 0 to 3; AmountOfFields therefore equals 4.
''' </summary>
Public Enum InfoSistemaFieldIndex
	IdinfoSistema
	NombreInfoSistema
	ValorInfoSistema
	NotasInfoSistema
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
