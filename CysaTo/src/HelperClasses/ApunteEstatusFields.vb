' Gives callers EntityField objects for the fields of ApunteEstatusEntity through Shared read-only
' properties. Each property passes one ApunteEstatusFieldIndex member to EntityFieldFactory.Create
' and returns whatever the factory builds. The class holds no state, so the properties need no
' instance, no setup and no particular call order.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity ApunteEstatusEntity</summary>
	Public Class ApunteEstatusFields
		Public Shared ReadOnly Property IdapunteEstatus() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' Nothing is cached here, so every read of a property is a separate call to the
				' factory, and two reads of the same property make two calls.
				Return EntityFieldFactory.Create(ApunteEstatusFieldIndex.IdapunteEstatus)
			End Get
		End Property

		Public Shared ReadOnly Property IdidiomaApunteEstatus() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteEstatusFieldIndex.IdidiomaApunteEstatus)
			End Get
		End Property

		Public Shared ReadOnly Property SecuenciaApunteEstatus() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteEstatusFieldIndex.SecuenciaApunteEstatus)
			End Get
		End Property

		Public Shared ReadOnly Property NombreApunteEstatus() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteEstatusFieldIndex.NombreApunteEstatus)
			End Get
		End Property

		Public Shared ReadOnly Property NotasApunteEstatus() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteEstatusFieldIndex.NotasApunteEstatus)
			End Get
		End Property

	End Class

End Namespace
