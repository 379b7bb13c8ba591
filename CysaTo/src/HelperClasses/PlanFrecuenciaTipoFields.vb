Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity PlanFrecuenciaTipoEntity</summary>
	Public Class PlanFrecuenciaTipoFields

		''' <summary>Creates a new EntityField instance for the PlanFrecuenciaTipoFieldIndex.IdplanFrecuenciaTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdplanFrecuenciaTipo() As EntityField
			Get
				' This is the counterpart of PlanFields.IdplanFrecuenciaTipo. The two come from
				' different index enums and are different fields.
				Return CType(EntityFieldFactory.Create(PlanFrecuenciaTipoFieldIndex.IdplanFrecuenciaTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFrecuenciaTipoFieldIndex.IdidiomaPlanFrequenciaTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdidiomaPlanFrequenciaTipo() As EntityField
			Get
				' Callers must use the spelling IdidiomaPlanFrequenciaTipo as written, which
				' differs from the Frecuencia in the class name.
				Return CType(EntityFieldFactory.Create(PlanFrecuenciaTipoFieldIndex.IdidiomaPlanFrequenciaTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFrecuenciaTipoFieldIndex.NombrePlanFrecuenciaTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NombrePlanFrecuenciaTipo() As EntityField
			Get
				' Each read is a fresh factory call, and CType throws InvalidCastException if the
				' result is not an EntityField.
				Return CType(EntityFieldFactory.Create(PlanFrecuenciaTipoFieldIndex.NombrePlanFrecuenciaTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFrecuenciaTipoFieldIndex.NotasPlanFrecuenciaTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NotasPlanFrecuenciaTipo() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(PlanFrecuenciaTipoFieldIndex.NotasPlanFrecuenciaTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the PlanFrecuenciaTipoFieldIndex.SequenciaFrequenciaTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property SequenciaFrequenciaTipo() As EntityField
			Get
				' SequenciaFrequenciaTipo must likewise be written as it stands, and C# callers
				' also need its exact casing.
				Return CType(EntityFieldFactory.Create(PlanFrecuenciaTipoFieldIndex.SequenciaFrequenciaTipo), EntityField)
			End Get
		End Property


	End Class
End Namespace
