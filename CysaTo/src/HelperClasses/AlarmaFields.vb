' Exposes each field of the Alarma entity as a Shared read-only property, for code that needs an
' EntityField object for that field. Every getter calls EntityFieldFactory.Create with the
' AlarmaFieldIndex member of the same name. The class holds no fields, so two reads of one
' property make two separate factory calls.
Imports CysaTo.FactoryClasses
Namespace HelperClasses
	''' <summary>Field Creation Class for entity AlarmaEntity</summary>
	Public Class AlarmaFields
		' __LLBLGENPRO_USER_CODE_REGION_START CustomFields
		' __LLBLGENPRO_USER_CODE_REGION_END
#Region "Class Property Declarations"
		''' <summary>
		''' Properties map one to one onto AlarmaFieldIndex members. A field added to that enum is
		''' reachable through this class only after a matching property is added here.
		''' </summary>
		Public Shared ReadOnly Property Idalarma() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaFieldIndex.Idalarma)
			End Get
		End Property
		Public Shared ReadOnly Property IdalarmaIcon() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaFieldIndex.IdalarmaIcon)
			End Get
		End Property
		Public Shared ReadOnly Property Idempresa() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaFieldIndex.Idempresa)
			End Get
		End Property
		Public Shared ReadOnly Property IdalarmaTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaFieldIndex.IdalarmaTipo)
			End Get
		End Property
		Public Shared ReadOnly Property IdalarmaGrupo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaFieldIndex.IdalarmaGrupo)
			End Get
		End Property
		Public Shared ReadOnly Property NombreAlarma() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaFieldIndex.NombreAlarma)
			End Get
		End Property
		Public Shared ReadOnly Property NivelAlarma() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaFieldIndex.NivelAlarma)
			End Get
		End Property
		Public Shared ReadOnly Property NotasAlarma() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaFieldIndex.NotasAlarma)
			End Get
		End Property
#End Region
	End Class
End Namespace
