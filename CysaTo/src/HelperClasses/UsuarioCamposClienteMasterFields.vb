' Supplies shared read-only accessors for the seven fields of UsuarioCamposClienteMasterEntity.
' Each accessor hands a UsuarioCamposClienteMasterFieldIndex member to EntityFieldFactory.Create
' and returns the result. The class holds no state, so its properties can be read in any order.
' The fields it returns are the building blocks LLBLGen uses for predicates, sort clauses and
' projections on this entity.
Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioCamposClienteMasterEntity</summary>
Public Class UsuarioCamposClienteMasterFields

	''' <summary>Creates a new UsuarioCamposClienteMasterEntity.IdusuarioCamposClienteMaster field instance</summary>
	Public Shared ReadOnly Property IdusuarioCamposClienteMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' IdusuarioCamposClienteMaster also appears in
			' UsuarioCamposClienteMasterClienteFields, but there it is built from that entity's
			' index enum, not from this one.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposClienteMasterFieldIndex.IdusuarioCamposClienteMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposClienteMasterEntity.Idempresa field instance</summary>
	Public Shared ReadOnly Property Idempresa As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Several entities expose an Idempresa. This one must keep using
			' UsuarioCamposClienteMasterFieldIndex so that it addresses this entity's column.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposClienteMasterFieldIndex.Idempresa)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposClienteMasterEntity.SecuenciaUsuarioCamposClienteMaster field instance</summary>
	Public Shared ReadOnly Property SecuenciaUsuarioCamposClienteMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' There is no caching here, so each read of the property calls the factory again.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposClienteMasterFieldIndex.SecuenciaUsuarioCamposClienteMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposClienteMasterEntity.NombreUsuarioCamposClienteMaster field instance</summary>
	Public Shared ReadOnly Property NombreUsuarioCamposClienteMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Property names and enum member names match one to one. Keep them aligned when
			' renaming either side.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposClienteMasterFieldIndex.NombreUsuarioCamposClienteMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposClienteMasterEntity.NotasUsuarioCamposClienteMaster field instance</summary>
	Public Shared ReadOnly Property NotasUsuarioCamposClienteMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Reads of different properties are independent of each other, and no order of access
			' is required.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposClienteMasterFieldIndex.NotasUsuarioCamposClienteMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposClienteMasterEntity.EsRequeridoUsuarioCamposClienteMaster field instance</summary>
	Public Shared ReadOnly Property EsRequeridoUsuarioCamposClienteMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The getter adds no checks of its own. It returns whatever the factory gives for this
			' index.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposClienteMasterFieldIndex.EsRequeridoUsuarioCamposClienteMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposClienteMasterEntity.EsBorradoUsuarioCamposClienteMaster field instance</summary>
	Public Shared ReadOnly Property EsBorradoUsuarioCamposClienteMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Changing the enum member here changes the column that every caller of this property
			' filters or sorts on.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposClienteMasterFieldIndex.EsBorradoUsuarioCamposClienteMaster)
		End Get
	End Property


End Class

End Namespace
