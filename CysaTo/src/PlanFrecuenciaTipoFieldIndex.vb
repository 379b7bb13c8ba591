'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase PlanFrecuenciaTipo
'===================================================================
''' <summary>
''' Five fields at indices 0 to 4, so AmountOfFields equals 5.
''' </summary>
Public Enum PlanFrecuenciaTipoFieldIndex
	IdplanFrecuenciaTipo
	IdidiomaPlanFrequenciaTipo
	NombrePlanFrecuenciaTipo
	NotasPlanFrecuenciaTipo
	SequenciaFrequenciaTipo
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
