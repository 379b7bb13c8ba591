' Gives callers EntityField objects for the eight fields of ChangeLogEntity exposed here, with
' each Shared read-only property forwarding one ChangeLogFieldIndex member to
' EntityFieldFactory.Create. Several of its property names, such as IdchangeLogArea,
' IdchangeLogAccionTipo and Idusuario, also name properties in ChangeLogAreaFields,
' ChangeLogAccionTipoFields and ConfigUsuarioFields. Those properties are built from their own
' enums, not from ChangeLogFieldIndex.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity ChangeLogEntity</summary>
	Public Class ChangeLogFields
		Public Shared ReadOnly Property IdchangeLog() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ChangeLogFieldIndex.IdchangeLog)
			End Get
		End Property

		Public Shared ReadOnly Property Idempresa() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ChangeLogFieldIndex.Idempresa)
			End Get
		End Property

		Public Shared ReadOnly Property IdchangeLogArea() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ChangeLogFieldIndex.IdchangeLogArea)
			End Get
		End Property

		Public Shared ReadOnly Property IdchangeLogAccionTipo() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' Every getter here takes one enum value and returns one factory result, with no
				' other input, so the properties never depend on each other.
				Return EntityFieldFactory.Create(ChangeLogFieldIndex.IdchangeLogAccionTipo)
			End Get
		End Property

		Public Shared ReadOnly Property Idusuario() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' ConfigUsuarioFields also exposes Idusuario, through ConfigUsuarioFieldIndex
				' rather than this enum.
				Return EntityFieldFactory.Create(ChangeLogFieldIndex.Idusuario)
			End Get
		End Property

		Public Shared ReadOnly Property IditemChangeLog() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ChangeLogFieldIndex.IditemChangeLog)
			End Get
		End Property

		Public Shared ReadOnly Property FechaCambioChangeLog() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ChangeLogFieldIndex.FechaCambioChangeLog)
			End Get
		End Property

		Public Shared ReadOnly Property DetalleChangeLog() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ChangeLogFieldIndex.DetalleChangeLog)
			End Get
		End Property

	End Class

End Namespace
