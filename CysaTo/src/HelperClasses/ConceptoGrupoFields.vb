' Gives callers EntityField objects for the four fields of ConceptoGrupoEntity, with one Shared
' property for each ConceptoGrupoFieldIndex member handed to EntityFieldFactory.Create. No state
' is kept between reads.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity ConceptoGrupoEntity</summary>
	Public Class ConceptoGrupoFields
		Public Shared ReadOnly Property IdconceptoGrupo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' ConceptoFields also has an IdconceptoGrupo property, indexed by
				' ConceptoFieldIndex instead.
				Return EntityFieldFactory.Create(ConceptoGrupoFieldIndex.IdconceptoGrupo)
			End Get
		End Property

		Public Shared ReadOnly Property Idempresa() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConceptoGrupoFieldIndex.Idempresa)
			End Get
		End Property

		Public Shared ReadOnly Property NombreConceptoGrupo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConceptoGrupoFieldIndex.NombreConceptoGrupo)
			End Get
		End Property

		Public Shared ReadOnly Property NotasConceptoGrupo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConceptoGrupoFieldIndex.NotasConceptoGrupo)
			End Get
		End Property

	End Class

End Namespace
