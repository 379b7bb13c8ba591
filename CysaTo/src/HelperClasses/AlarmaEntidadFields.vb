' Exposes the two fields of the AlarmaEntidad entity as Shared read-only properties. Each read
' calls EntityFieldFactory.Create with the AlarmaEntidadFieldIndex member of the same name and
' returns its result, with nothing cached in this class.
Imports CysaTo.FactoryClasses
Namespace HelperClasses
	''' <summary>Field Creation Class for entity AlarmaEntidadEntity</summary>
	Public Class AlarmaEntidadFields
		' __LLBLGENPRO_USER_CODE_REGION_START CustomFields
		' __LLBLGENPRO_USER_CODE_REGION_END
#Region "Class Property Declarations"
		Public Shared ReadOnly Property Idalarma() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaEntidadFieldIndex.Idalarma)
			End Get
		End Property
		Public Shared ReadOnly Property Identidad() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(AlarmaEntidadFieldIndex.Identidad)
			End Get
		End Property
#End Region
	End Class
End Namespace
