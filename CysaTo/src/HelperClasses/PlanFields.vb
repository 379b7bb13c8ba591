Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity PlanEntity</summary>
	Public Class PlanFields

		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.Idplan field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Idplan() As EntityField
			Get
				' PlanFields exposes one getter per PlanFieldIndex member used here. All of them
				' are Shared, so no instance is needed.
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.Idplan), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.IdapunteTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdapunteTipo() As EntityField
			Get
				' Each read calls EntityFieldFactory.Create again, so keep the result in a local
				' when the same field object must be reused within one query.
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.IdapunteTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.IdplanFrecuenciaTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdplanFrecuenciaTipo() As EntityField
			Get
				' This has the same name as PlanFrecuenciaTipoFields.IdplanFrecuenciaTipo but is
				' taken from PlanFieldIndex, so it names this entity's column. Relating the two
				' needs one property from each class.
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.IdplanFrecuenciaTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.IdentidadDestino field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdentidadDestino() As EntityField
			Get
				' The property name matches its enum member, but only the member passed to the
				' factory decides the column.
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.IdentidadDestino), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.Idempresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Idempresa() As EntityField
			Get
				' This is not the same field as EmpresaFields.Idempresa or the other same-named
				' properties, which resolve through their own index enums.
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.Idempresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.Idcliente field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Idcliente() As EntityField
			Get
				' A getter that passes the wrong PlanFieldIndex member still compiles. A slip
				' between neighbouring members such as Idcliente and Idproveedor shows up only as
				' wrong query results.
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.Idcliente), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.Idproveedor field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Idproveedor() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.Idproveedor), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.ConceptoPlan field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property ConceptoPlan() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.ConceptoPlan), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.NroApuntesPlan field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NroApuntesPlan() As EntityField
			Get
				' CType throws InvalidCastException at run time, not at compile time, when the
				' factory returns something other than an EntityField.
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.NroApuntesPlan), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.FechaInicialPlan field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property FechaInicialPlan() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.FechaInicialPlan), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.FechaUltimoPlan field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property FechaUltimoPlan() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.FechaUltimoPlan), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.PeriodicosIndefinidosPlan field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property PeriodicosIndefinidosPlan() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.PeriodicosIndefinidosPlan), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.SaldoDefaultPlan field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property SaldoDefaultPlan() As EntityField
			Get
				' The property is read-only with no setter. Callers get a field object, never a
				' way to change which column this property maps to.
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.SaldoDefaultPlan), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.FacturaApuntePlan field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property FacturaApuntePlan() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.FacturaApuntePlan), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.PorcentajePlan field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property PorcentajePlan() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.PorcentajePlan), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.InformacionAdicionalPlan field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property InformacionAdicionalPlan() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.InformacionAdicionalPlan), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.NotasPlan field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NotasPlan() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.NotasPlan), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFieldIndex.EsBorradoPlan field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property EsBorradoPlan() As EntityField
			Get
				' Like the others, this only builds a field for use in a query and does not filter
				' anything by itself.
				Return CType(EntityFieldFactory.Create(PlanFieldIndex.EsBorradoPlan), EntityField)
			End Get
		End Property


	End Class
End Namespace
