' Exposes the three columns of UsuarioCamposProveedorMasterProveedorEntity as shared read-only
' properties. Each getter forwards the matching UsuarioCamposProveedorMasterProveedorFieldIndex
' member to EntityFieldFactory.Create and keeps no state.
Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioCamposProveedorMasterProveedorEntity</summary>
Public Class UsuarioCamposProveedorMasterProveedorFields

	''' <summary>Creates a new UsuarioCamposProveedorMasterProveedorEntity.Idproveedor field instance</summary>
	Public Shared ReadOnly Property Idproveedor As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' ProveedorFields also has an Idproveedor, but it is built from ProveedorFieldIndex.
			' This one uses this entity's own enum.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposProveedorMasterProveedorFieldIndex.Idproveedor)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposProveedorMasterProveedorEntity.IdusuarioCamposProveedorMaster field instance</summary>
	Public Shared ReadOnly Property IdusuarioCamposProveedorMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' This name matches the key property of UsuarioCamposProveedorMasterFields, but the
			' field is created from this entity's index.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposProveedorMasterProveedorFieldIndex.IdusuarioCamposProveedorMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposProveedorMasterProveedorEntity.ValorUsuarioCamposProveedorMasterProveedor field instance</summary>
	Public Shared ReadOnly Property ValorUsuarioCamposProveedorMasterProveedor As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Each read makes a fresh factory call, because nothing is cached between reads.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposProveedorMasterProveedorFieldIndex.ValorUsuarioCamposProveedorMasterProveedor)
		End Get
	End Property


End Class

End Namespace
