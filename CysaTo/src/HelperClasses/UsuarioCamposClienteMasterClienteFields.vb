' Exposes the three columns of UsuarioCamposClienteMasterClienteEntity as shared read-only
' properties. Each getter builds its EntityField on demand by passing the matching
' UsuarioCamposClienteMasterClienteFieldIndex member to EntityFieldFactory.Create, and no state is
' kept between calls.
Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioCamposClienteMasterClienteEntity</summary>
Public Class UsuarioCamposClienteMasterClienteFields

	''' <summary>Creates a new UsuarioCamposClienteMasterClienteEntity.Idcliente field instance</summary>
	Public Shared ReadOnly Property Idcliente As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Nothing is cached here, so every read of this property makes a fresh factory call.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposClienteMasterClienteFieldIndex.Idcliente)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposClienteMasterClienteEntity.IdusuarioCamposClienteMaster field instance</summary>
	Public Shared ReadOnly Property IdusuarioCamposClienteMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' UsuarioCamposClienteMasterFields has a property with the same name, but this one
			' must stay bound to this entity's own index enum.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposClienteMasterClienteFieldIndex.IdusuarioCamposClienteMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposClienteMasterClienteEntity.ValorUsuarioCamposClienteMasterCliente field instance</summary>
	Public Shared ReadOnly Property ValorUsuarioCamposClienteMasterCliente As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The enum member alone decides the column, so passing a different member would make
			' this property return another column's field.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposClienteMasterClienteFieldIndex.ValorUsuarioCamposClienteMasterCliente)
		End Get
	End Property


End Class

End Namespace
