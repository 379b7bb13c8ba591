' Exposes the three columns of UsuarioCamposEmpresaMasterEmpresaEntity as shared read-only
' properties. Each getter delegates to EntityFieldFactory.Create with the matching
' UsuarioCamposEmpresaMasterEmpresaFieldIndex member and keeps no state.
Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioCamposEmpresaMasterEmpresaEntity</summary>
Public Class UsuarioCamposEmpresaMasterEmpresaFields

	''' <summary>Creates a new UsuarioCamposEmpresaMasterEmpresaEntity.Idempresa field instance</summary>
	Public Shared ReadOnly Property Idempresa As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Idempresa also exists on other entities. The index enum used here is what ties this
			' property to this entity's column.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEmpresaMasterEmpresaFieldIndex.Idempresa)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEmpresaMasterEmpresaEntity.IdusuarioCamposEmpresaMaster field instance</summary>
	Public Shared ReadOnly Property IdusuarioCamposEmpresaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' This name matches the key property of UsuarioCamposEmpresaMasterFields, but the
			' field is built from this entity's own index.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEmpresaMasterEmpresaFieldIndex.IdusuarioCamposEmpresaMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEmpresaMasterEmpresaEntity.ValorEmpresaUsuarioCamposEmpresaMaster field instance</summary>
	Public Shared ReadOnly Property ValorEmpresaUsuarioCamposEmpresaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Each read makes a fresh factory call. Nothing is stored between reads.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEmpresaMasterEmpresaFieldIndex.ValorEmpresaUsuarioCamposEmpresaMaster)
		End Get
	End Property


End Class

End Namespace
