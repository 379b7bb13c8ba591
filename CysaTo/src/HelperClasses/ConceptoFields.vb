' Gives callers EntityField objects for the five fields of ConceptoEntity exposed here. Each
' Shared read-only property forwards one ConceptoFieldIndex member to EntityFieldFactory.Create
' and returns the result without caching it.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity ConceptoEntity</summary>
	Public Class ConceptoFields
		Public Shared ReadOnly Property Idconcepto() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConceptoFieldIndex.Idconcepto)
			End Get
		End Property

		Public Shared ReadOnly Property IdconceptoGrupo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' ConceptoGrupoFields exposes the same name through ConceptoGrupoFieldIndex, while
				' this getter is the ConceptoEntity side and uses ConceptoFieldIndex.
				Return EntityFieldFactory.Create(ConceptoFieldIndex.IdconceptoGrupo)
			End Get
		End Property

		Public Shared ReadOnly Property NombreConcepto() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConceptoFieldIndex.NombreConcepto)
			End Get
		End Property

		Public Shared ReadOnly Property NotasConcepto() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConceptoFieldIndex.NotasConcepto)
			End Get
		End Property

		Public Shared ReadOnly Property EsActivoConcepto() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConceptoFieldIndex.EsActivoConcepto)
			End Get
		End Property

	End Class

End Namespace
