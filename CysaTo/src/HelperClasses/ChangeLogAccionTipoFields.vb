' Gives callers EntityField objects for the four fields of ChangeLogAccionTipoEntity exposed here,
' with one Shared read-only property for each ChangeLogAccionTipoFieldIndex member passed to
' EntityFieldFactory.Create. The class has no state and no instance members, so nothing needs to
' be set up before a property is read.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity ChangeLogAccionTipoEntity</summary>
	Public Class ChangeLogAccionTipoFields
		Public Shared ReadOnly Property IdchangeLogAccionTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' ChangeLogFields also exposes IdchangeLogAccionTipo, but resolves it through
				' ChangeLogFieldIndex.
				Return EntityFieldFactory.Create(ChangeLogAccionTipoFieldIndex.IdchangeLogAccionTipo)
			End Get
		End Property

		Public Shared ReadOnly Property IdidiomaChangeLogAccionTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ChangeLogAccionTipoFieldIndex.IdidiomaChangeLogAccionTipo)
			End Get
		End Property

		Public Shared ReadOnly Property NombreChangeLogAccionTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ChangeLogAccionTipoFieldIndex.NombreChangeLogAccionTipo)
			End Get
		End Property

		Public Shared ReadOnly Property NotasChangeLogAccionTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ChangeLogAccionTipoFieldIndex.NotasChangeLogAccionTipo)
			End Get
		End Property

	End Class

End Namespace
