' Gives callers EntityField objects for the two fields of ConceptoApunteTipoEntity, Idconcepto and
' IdapunteTipo. Each Shared property passes its ConceptoApunteTipoFieldIndex member to
' EntityFieldFactory.Create.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity ConceptoApunteTipoEntity</summary>
	Public Class ConceptoApunteTipoFields
		Public Shared ReadOnly Property Idconcepto() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConceptoApunteTipoFieldIndex.Idconcepto)
			End Get
		End Property

		Public Shared ReadOnly Property IdapunteTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConceptoApunteTipoFieldIndex.IdapunteTipo)
			End Get
		End Property

	End Class

End Namespace
