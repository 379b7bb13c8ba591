' Gives callers EntityField objects for the four fields of ChangeLogAreaEntity. Each Shared
' property passes one ChangeLogAreaFieldIndex member to EntityFieldFactory.Create and returns the
' result without keeping it.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity ChangeLogAreaEntity</summary>
	Public Class ChangeLogAreaFields
		Public Shared ReadOnly Property IdchangeLogArea() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' The property of the same name on ChangeLogFields is built from
				' ChangeLogFieldIndex, so the two properties select their fields through different
				' enums.
				Return EntityFieldFactory.Create(ChangeLogAreaFieldIndex.IdchangeLogArea)
			End Get
		End Property

		Public Shared ReadOnly Property IdidiomaChangeLogArea() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ChangeLogAreaFieldIndex.IdidiomaChangeLogArea)
			End Get
		End Property

		Public Shared ReadOnly Property NombreChangeLogArea() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ChangeLogAreaFieldIndex.NombreChangeLogArea)
			End Get
		End Property

		Public Shared ReadOnly Property NotasChangeLogArea() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ChangeLogAreaFieldIndex.NotasChangeLogArea)
			End Get
		End Property

	End Class

End Namespace
