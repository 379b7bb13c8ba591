' Gives callers EntityField objects for the five fields of ApunteTipoEntity exposed here, with
' each Shared property handing one ApunteTipoFieldIndex member to EntityFieldFactory.Create. There
' is no stored state, so the getters can be read in any order without an instance.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity ApunteTipoEntity</summary>
	Public Class ApunteTipoFields
		Public Shared ReadOnly Property IdapunteTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' The property and the enum member share a name, so a rename in
				' ApunteTipoFieldIndex has to be mirrored in this argument for the file to
				' compile.
				Return EntityFieldFactory.Create(ApunteTipoFieldIndex.IdapunteTipo)
			End Get
		End Property

		Public Shared ReadOnly Property IdidiomaApunteTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteTipoFieldIndex.IdidiomaApunteTipo)
			End Get
		End Property

		Public Shared ReadOnly Property SecuenciaApunteTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteTipoFieldIndex.SecuenciaApunteTipo)
			End Get
		End Property

		Public Shared ReadOnly Property NombreApunteTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteTipoFieldIndex.NombreApunteTipo)
			End Get
		End Property

		Public Shared ReadOnly Property NotasApunteTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteTipoFieldIndex.NotasApunteTipo)
			End Get
		End Property

	End Class

End Namespace
