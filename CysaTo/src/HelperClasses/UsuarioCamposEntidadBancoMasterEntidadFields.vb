' Exposes the three columns of UsuarioCamposEntidadBancoMasterEntidadEntity as shared read-only
' properties. Each getter forwards the matching UsuarioCamposEntidadBancoMasterEntidadFieldIndex
' member to EntityFieldFactory.Create and keeps no state of its own.
Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioCamposEntidadBancoMasterEntidadEntity</summary>
Public Class UsuarioCamposEntidadBancoMasterEntidadFields

	''' <summary>Creates a new UsuarioCamposEntidadBancoMasterEntidadEntity.Identidad field instance</summary>
	Public Shared ReadOnly Property Identidad As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The index comes from this entity's own enum. The Caja counterpart has an Identidad
			' built from a different enum.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.Identidad)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadBancoMasterEntidadEntity.IdusuarioCamposEntidadBancoMaster field instance</summary>
	Public Shared ReadOnly Property IdusuarioCamposEntidadBancoMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' This name matches the key property of UsuarioCamposEntidadBancoMasterFields, but the
			' field is created from this entity's index.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.IdusuarioCamposEntidadBancoMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadBancoMasterEntidadEntity.ValorUsuarioCamposEntidadBancoMasterEntidad field instance</summary>
	Public Shared ReadOnly Property ValorUsuarioCamposEntidadBancoMasterEntidad As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Nothing is cached, so every read produces a new call to the factory.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.ValorUsuarioCamposEntidadBancoMasterEntidad)
		End Get
	End Property


End Class

End Namespace
