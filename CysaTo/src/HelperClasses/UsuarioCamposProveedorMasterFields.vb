' Supplies shared read-only accessors for the seven fields of UsuarioCamposProveedorMasterEntity.
' Each accessor passes a UsuarioCamposProveedorMasterFieldIndex member to
' EntityFieldFactory.Create and returns the result. The class holds no state, so the properties
' can be read in any order. The returned fields let LLBLGen filters, sorts and projections refer
' to this entity's columns.
Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioCamposProveedorMasterEntity</summary>
Public Class UsuarioCamposProveedorMasterFields

	''' <summary>Creates a new UsuarioCamposProveedorMasterEntity.IdusuarioCamposProveedorMaster field instance</summary>
	Public Shared ReadOnly Property IdusuarioCamposProveedorMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' UsuarioCamposProveedorMasterProveedorFields has a property with the same name, but
			' that one is built from its own index enum.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposProveedorMasterFieldIndex.IdusuarioCamposProveedorMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposProveedorMasterEntity.Idempresa field instance</summary>
	Public Shared ReadOnly Property Idempresa As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' This Idempresa must keep using UsuarioCamposProveedorMasterFieldIndex.
			' ProveedorFields has its own Idempresa, built from a different enum.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposProveedorMasterFieldIndex.Idempresa)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposProveedorMasterEntity.SecuenciaUsuarioCamposProveedorMaster field instance</summary>
	Public Shared ReadOnly Property SecuenciaUsuarioCamposProveedorMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Nothing is cached, so each read calls the factory again.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposProveedorMasterFieldIndex.SecuenciaUsuarioCamposProveedorMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposProveedorMasterEntity.NombreUsuarioCamposProveedorMaster field instance</summary>
	Public Shared ReadOnly Property NombreUsuarioCamposProveedorMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The property name mirrors the enum member name. Keep the two aligned when renaming.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposProveedorMasterFieldIndex.NombreUsuarioCamposProveedorMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposProveedorMasterEntity.NotasUsuarioCamposProveedorMaster field instance</summary>
	Public Shared ReadOnly Property NotasUsuarioCamposProveedorMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The getter performs no checks. It returns whatever the factory gives for this index.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposProveedorMasterFieldIndex.NotasUsuarioCamposProveedorMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposProveedorMasterEntity.EsRequeridoUsuarioCamposProveedorMaster field instance</summary>
	Public Shared ReadOnly Property EsRequeridoUsuarioCamposProveedorMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Reads of the different properties do not depend on each other, and no call order is
			' required.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposProveedorMasterFieldIndex.EsRequeridoUsuarioCamposProveedorMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposProveedorMasterEntity.EsBorradoUsuarioCamposProveedorMaster field instance</summary>
	Public Shared ReadOnly Property EsBorradoUsuarioCamposProveedorMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Changing this enum member would change the column that every caller of the property
			' uses.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposProveedorMasterFieldIndex.EsBorradoUsuarioCamposProveedorMaster)
		End Get
	End Property


End Class

End Namespace
