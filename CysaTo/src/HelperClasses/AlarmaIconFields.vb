' Exposes each field of the AlarmaIcon entity as a Shared read-only property. Each getter passes
' the AlarmaIconFieldIndex member of the same name to EntityFieldFactory.Create and returns the
' result. Nothing is stored in the class, so each read is a new factory call.
Imports CysaTo.FactoryClasses
Namespace HelperClasses
	''' <summary>Field Creation Class for entity AlarmaIconEntity</summary>
	Public Class AlarmaIconFields
		' __LLBLGENPRO_USER_CODE_REGION_START CustomFields
		' __LLBLGENPRO_USER_CODE_REGION_END
#Region "Class Property Declarations"
		''' <summary>
		''' Each getter names its enum member explicitly rather than by position, so reordering
		''' AlarmaIconFieldIndex does not change which member a property passes.
		''' </summary>
		Public Shared ReadOnly Property IdalarmaIcon() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaIconFieldIndex.IdalarmaIcon)
			End Get
		End Property
		Public Shared ReadOnly Property NombreBajoAlarmaIcon() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaIconFieldIndex.NombreBajoAlarmaIcon)
			End Get
		End Property
		Public Shared ReadOnly Property NombreMedioAlarmaIcon() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaIconFieldIndex.NombreMedioAlarmaIcon)
			End Get
		End Property
		Public Shared ReadOnly Property NombreAltoAlarmaIcon() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaIconFieldIndex.NombreAltoAlarmaIcon)
			End Get
		End Property
		Public Shared ReadOnly Property NombreRibbonAlarmaIcon() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaIconFieldIndex.NombreRibbonAlarmaIcon)
			End Get
		End Property
#End Region
	End Class
End Namespace
