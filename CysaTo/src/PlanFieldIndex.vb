'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase Plan
'===================================================================
''' <summary>
''' Eighteen fields at indices 0 to 17, so AmountOfFields is 18. Inserting a field shifts every
''' later index.
''' </summary>
Public Enum PlanFieldIndex
	Idplan
	IdapunteTipo
	IdplanFrecuenciaTipo
	IdentidadDestino
	Idempresa
	Idcliente
	Idproveedor
	ConceptoPlan
	NroApuntesPlan
	FechaInicialPlan
	FechaUltimoPlan
	PeriodicosIndefinidosPlan
	SaldoDefaultPlan
	FacturaApuntePlan
	PorcentajePlan
	InformacionAdicionalPlan
	NotasPlan
	EsBorradoPlan
	', no incluir nada a partir de este valor.
	AmountOfFields
	''' <summary>Nombres con los que otras partes llaman a campos de Plan.</summary>
	IdclienteCliente = Idcliente : IdproveedorProveedor = Idproveedor
End Enum
