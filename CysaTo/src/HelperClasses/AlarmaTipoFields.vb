' Exposes each field of the AlarmaTipo entity as a Shared read-only property. Every getter hands
' the AlarmaTipoFieldIndex member of the same name to EntityFieldFactory.Create and returns what
' it builds. No value is cached, so each read calls the factory again.
Imports CysaTo.FactoryClasses
Namespace HelperClasses
	''' <summary>Field Creation Class for entity AlarmaTipoEntity</summary>
	Public Class AlarmaTipoFields
		' __LLBLGENPRO_USER_CODE_REGION_START CustomFields
		' __LLBLGENPRO_USER_CODE_REGION_END
#Region "Class Property Declarations"
		''' <summary>
		''' Property and enum member share a name one to one, so a renamed or removed
		''' AlarmaTipoFieldIndex member shows up as a compile error in the matching getter.
		''' </summary>
		Public Shared ReadOnly Property IdalarmaTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaTipoFieldIndex.IdalarmaTipo)
			End Get
		End Property
		Public Shared ReadOnly Property IdidiomaAlarmaTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaTipoFieldIndex.IdidiomaAlarmaTipo)
			End Get
		End Property
		Public Shared ReadOnly Property SecuenciaAlarmaTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaTipoFieldIndex.SecuenciaAlarmaTipo)
			End Get
		End Property
		Public Shared ReadOnly Property NombreAlarmaTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaTipoFieldIndex.NombreAlarmaTipo)
			End Get
		End Property
		Public Shared ReadOnly Property NotasAlarmaTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaTipoFieldIndex.NotasAlarmaTipo)
			End Get
		End Property
#End Region
	End Class
End Namespace
