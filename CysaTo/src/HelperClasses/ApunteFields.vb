' Gives callers EntityField objects for each field of ApunteEntity, with one Shared read-only
' property for each ApunteFieldIndex member used. Every getter forwards its index to
' EntityFieldFactory.Create and returns the result unchanged, with no fields, caching or ordering
' between calls. Several property names here also appear in other field classes of this namespace.
' Those properties go through a different index enum, so a matching name alone does not select the
' same field.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity ApunteEntity</summary>
	Public Class ApunteFields
		Public Shared ReadOnly Property Idapunte() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' Each property name matches the ApunteFieldIndex member it passes, so renaming or
				' removing an enum member stops this file compiling until the matching getter is
				' changed.
				Return EntityFieldFactory.Create(ApunteFieldIndex.Idapunte)
			End Get
		End Property

		Public Shared ReadOnly Property IdapunteTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' ApunteTipoFields and ConceptoApunteTipoFields also have an IdapunteTipo
				' property, but they index through ApunteTipoFieldIndex and
				' ConceptoApunteTipoFieldIndex instead of ApunteFieldIndex.
				Return EntityFieldFactory.Create(ApunteFieldIndex.IdapunteTipo)
			End Get
		End Property

		Public Shared ReadOnly Property IdentidadDestino() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' IdentidadDestino and IdentidadOrigen are two separate indices. If the enum
				' members of these two getters were swapped, the code would still compile but each
				' getter would return the other field.
				Return EntityFieldFactory.Create(ApunteFieldIndex.IdentidadDestino)
			End Get
		End Property

		Public Shared ReadOnly Property IdentidadOrigen() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteFieldIndex.IdentidadOrigen)
			End Get
		End Property

		Public Shared ReadOnly Property IdapunteEstatus() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' ApunteEstatusFields has a property of the same name, built from
				' ApunteEstatusFieldIndex rather than this enum.
				Return EntityFieldFactory.Create(ApunteFieldIndex.IdapunteEstatus)
			End Get
		End Property

		Public Shared ReadOnly Property Idempresa() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' ChangeLogFields, ClienteFields, ConceptoGrupoFields and
				' DiaNoLaborableMasterFields also expose Idempresa, each through its own index
				' enum.
				Return EntityFieldFactory.Create(ApunteFieldIndex.Idempresa)
			End Get
		End Property

		Public Shared ReadOnly Property Idcliente() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' ClienteFields.Idcliente is the same-named property of ClienteEntity, reached
				' through ClienteFieldIndex.
				Return EntityFieldFactory.Create(ApunteFieldIndex.Idcliente)
			End Get
		End Property

		Public Shared ReadOnly Property Idproveedor() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteFieldIndex.Idproveedor)
			End Get
		End Property

		Public Shared ReadOnly Property Idplan() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteFieldIndex.Idplan)
			End Get
		End Property

		Public Shared ReadOnly Property ConceptoApunte() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteFieldIndex.ConceptoApunte)
			End Get
		End Property

		Public Shared ReadOnly Property SaldoApunte() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' Like every getter here, this one only forwards the index and adds no type, range
				' or value checks of its own.
				Return EntityFieldFactory.Create(ApunteFieldIndex.SaldoApunte)
			End Get
		End Property

		Public Shared ReadOnly Property FacturaApunte() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteFieldIndex.FacturaApunte)
			End Get
		End Property

		Public Shared ReadOnly Property FechaApunte() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteFieldIndex.FechaApunte)
			End Get
		End Property

		Public Shared ReadOnly Property NotasApunte() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteFieldIndex.NotasApunte)
			End Get
		End Property

		Public Shared ReadOnly Property NroVezPlanApunte() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteFieldIndex.NroVezPlanApunte)
			End Get
		End Property

		Public Shared ReadOnly Property EsCambiarSaldoApunte() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteFieldIndex.EsCambiarSaldoApunte)
			End Get
		End Property

		Public Shared ReadOnly Property FechaFacturaApunte() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ApunteFieldIndex.FechaFacturaApunte)
			End Get
		End Property

		Public Shared ReadOnly Property IdImpExt() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' ClienteFields also has IdImpExt, built from ClienteFieldIndex.
				Return EntityFieldFactory.Create(ApunteFieldIndex.IdImpExt)
			End Get
		End Property

	End Class

End Namespace
