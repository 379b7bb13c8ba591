' Supplies shared read-only accessors for the six fields of UsuarioCamposEmpresaMasterEntity. Each
' accessor passes a UsuarioCamposEmpresaMasterFieldIndex member to EntityFieldFactory.Create.
' Unlike the other master classes shown, this one has no Idempresa property. The class keeps no
' state, so its properties can be read in any order.
Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioCamposEmpresaMasterEntity</summary>
Public Class UsuarioCamposEmpresaMasterFields

	''' <summary>Creates a new UsuarioCamposEmpresaMasterEntity.IdusuarioCamposEmpresaMaster field instance</summary>
	Public Shared ReadOnly Property IdusuarioCamposEmpresaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' This name matches a property of UsuarioCamposEmpresaMasterEmpresaFields, but this
			' one is built from this entity's own index enum.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEmpresaMasterFieldIndex.IdusuarioCamposEmpresaMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEmpresaMasterEntity.SecuenciaUsuarioCamposEmpresaMaster field instance</summary>
	Public Shared ReadOnly Property SecuenciaUsuarioCamposEmpresaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Each read calls the factory again, because nothing is cached here.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEmpresaMasterFieldIndex.SecuenciaUsuarioCamposEmpresaMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEmpresaMasterEntity.NombreUsuarioCamposEmpresaMaster field instance</summary>
	Public Shared ReadOnly Property NombreUsuarioCamposEmpresaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The property name and the enum member name match one to one. Keep them aligned when
			' renaming.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEmpresaMasterFieldIndex.NombreUsuarioCamposEmpresaMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEmpresaMasterEntity.NotasUsuarioCamposEmpresaMaster field instance</summary>
	Public Shared ReadOnly Property NotasUsuarioCamposEmpresaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The getter has no branches. Its only job is to forward the index to the factory.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEmpresaMasterFieldIndex.NotasUsuarioCamposEmpresaMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEmpresaMasterEntity.EsRequeridoUsuarioCamposEmpresaMaster field instance</summary>
	Public Shared ReadOnly Property EsRequeridoUsuarioCamposEmpresaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The enum member selects the column, so swapping it would silently retarget every
			' caller.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEmpresaMasterFieldIndex.EsRequeridoUsuarioCamposEmpresaMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEmpresaMasterEntity.EsBorradoUsuarioCamposEmpresaMaster field instance</summary>
	Public Shared ReadOnly Property EsBorradoUsuarioCamposEmpresaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Reads of the different properties are independent of each other, and no call order
			' is needed.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEmpresaMasterFieldIndex.EsBorradoUsuarioCamposEmpresaMaster)
		End Get
	End Property


End Class

End Namespace
