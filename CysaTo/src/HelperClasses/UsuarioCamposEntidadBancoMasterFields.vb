' Supplies shared read-only accessors for the seven fields of
' UsuarioCamposEntidadBancoMasterEntity. Each accessor hands a
' UsuarioCamposEntidadBancoMasterFieldIndex member to EntityFieldFactory.Create and returns what
' it gets back. The class holds no state, so the properties can be read in any order. The returned
' fields let LLBLGen filters, sorts and projections refer to this entity's columns.
Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioCamposEntidadBancoMasterEntity</summary>
Public Class UsuarioCamposEntidadBancoMasterFields

	''' <summary>Creates a new UsuarioCamposEntidadBancoMasterEntity.IdusuarioCamposEntidadBancoMaster field instance</summary>
	Public Shared ReadOnly Property IdusuarioCamposEntidadBancoMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' UsuarioCamposEntidadBancoMasterEntidadFields has a property with the same name, but
			' that one is built from its own index enum.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadBancoMasterFieldIndex.IdusuarioCamposEntidadBancoMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadBancoMasterEntity.Idempresa field instance</summary>
	Public Shared ReadOnly Property Idempresa As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Several entities expose Idempresa. This property must keep using
			' UsuarioCamposEntidadBancoMasterFieldIndex to address this entity's column.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadBancoMasterFieldIndex.Idempresa)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadBancoMasterEntity.SecuenciaUsuarioCamposEntidadBancoMaster field instance</summary>
	Public Shared ReadOnly Property SecuenciaUsuarioCamposEntidadBancoMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Each read makes a fresh factory call. Nothing is held between reads.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadBancoMasterFieldIndex.SecuenciaUsuarioCamposEntidadBancoMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadBancoMasterEntity.NombreUsuarioCamposEntidadBancoMaster field instance</summary>
	Public Shared ReadOnly Property NombreUsuarioCamposEntidadBancoMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The property name mirrors the enum member name. Keep the two aligned when renaming.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadBancoMasterFieldIndex.NombreUsuarioCamposEntidadBancoMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadBancoMasterEntity.NotasUsuarioCamposEntidadBancoMaster field instance</summary>
	Public Shared ReadOnly Property NotasUsuarioCamposEntidadBancoMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The getter performs no checks of its own. It returns the factory's result for this
			' index.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadBancoMasterFieldIndex.NotasUsuarioCamposEntidadBancoMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadBancoMasterEntity.EsRequeridoUsuarioCamposEntidadBancoMaster field instance</summary>
	Public Shared ReadOnly Property EsRequeridoUsuarioCamposEntidadBancoMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Reads of the different properties do not depend on each other, and no order is
			' required.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadBancoMasterFieldIndex.EsRequeridoUsuarioCamposEntidadBancoMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadBancoMasterEntity.EsBorradoUsuarioCamposEntidadBancoMaster field instance</summary>
	Public Shared ReadOnly Property EsBorradoUsuarioCamposEntidadBancoMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Pointing this at another enum member would change the column used by every caller of
			' the property.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadBancoMasterFieldIndex.EsBorradoUsuarioCamposEntidadBancoMaster)
		End Get
	End Property


End Class

End Namespace
