' Gives callers EntityField objects for the six fields of DiaNoLaborableMasterEntity exposed here.
' Each Shared read-only property hands one DiaNoLaborableMasterFieldIndex member to
' EntityFieldFactory.Create and returns the result. The class keeps nothing between calls, so the
' getters are independent of one another.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity DiaNoLaborableMasterEntity</summary>
	Public Class DiaNoLaborableMasterFields
		Public Shared ReadOnly Property IddiaNoLaborableMaster() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(DiaNoLaborableMasterFieldIndex.IddiaNoLaborableMaster)
			End Get
		End Property

		Public Shared ReadOnly Property Idempresa() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' The Idempresa properties of ApunteFields, ChangeLogFields, ClienteFields and
				' ConceptoGrupoFields match this one by name only, because each passes its own
				' entity's index enum.
				Return EntityFieldFactory.Create(DiaNoLaborableMasterFieldIndex.Idempresa)
			End Get
		End Property

		Public Shared ReadOnly Property NombreDiaNoLaborableMaster() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(DiaNoLaborableMasterFieldIndex.NombreDiaNoLaborableMaster)
			End Get
		End Property

		Public Shared ReadOnly Property FechaInicioDiaNoLaborableMaster() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' The two date getters pass two distinct enum members. If their arguments were
				' exchanged, the code would still compile but each getter would return the other
				' field.
				Return EntityFieldFactory.Create(DiaNoLaborableMasterFieldIndex.FechaInicioDiaNoLaborableMaster)
			End Get
		End Property

		Public Shared ReadOnly Property FechaUltimoDiaNoLaborableMaster() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(DiaNoLaborableMasterFieldIndex.FechaUltimoDiaNoLaborableMaster)
			End Get
		End Property

		Public Shared ReadOnly Property NotasDiaNoLaborableMaster() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(DiaNoLaborableMasterFieldIndex.NotasDiaNoLaborableMaster)
			End Get
		End Property

	End Class

End Namespace
