'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase Entidad
'===================================================================
''' <summary>
''' Positions follow declaration order from 0 to 9, so AmountOfFields equals 10.
''' </summary>
Public Enum EntidadFieldIndex
	Identidad
	Idempresa
	IdentidadTipo
	SecuenciaEntidad
	NombreEntidad
	FechaInicialEntidad
	SaldoInicialEntidad
	EsPrimariaEntidad
	EsActivoEntidad
	NotasEntidad
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
