' Supplies shared read-only accessors for the seven fields of
' UsuarioCamposEntidadCajaMasterEntity. Each accessor forwards a
' UsuarioCamposEntidadCajaMasterFieldIndex member to EntityFieldFactory.Create. The class keeps no
' state and needs no particular order of calls. The returned fields let LLBLGen predicates, sort
' clauses and projections refer to this entity's columns.
Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioCamposEntidadCajaMasterEntity</summary>
Public Class UsuarioCamposEntidadCajaMasterFields

	''' <summary>Creates a new UsuarioCamposEntidadCajaMasterEntity.IdusuarioCamposEntidadCajaMaster field instance</summary>
	Public Shared ReadOnly Property IdusuarioCamposEntidadCajaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' UsuarioCamposEntidadCajaMasterEntidadFields has a property with the same name, but
			' it is built from that entity's own index enum.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadCajaMasterFieldIndex.IdusuarioCamposEntidadCajaMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadCajaMasterEntity.Idempresa field instance</summary>
	Public Shared ReadOnly Property Idempresa As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Idempresa exists on several entities. The enum used here is what ties this property
			' to this entity's column.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadCajaMasterFieldIndex.Idempresa)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadCajaMasterEntity.SecuenciaUsuarioCamposEntidadCajaMaster field instance</summary>
	Public Shared ReadOnly Property SecuenciaUsuarioCamposEntidadCajaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Each read makes a new factory call, because nothing is stored.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadCajaMasterFieldIndex.SecuenciaUsuarioCamposEntidadCajaMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadCajaMasterEntity.NombreUsuarioCamposEntidadCajaMaster field instance</summary>
	Public Shared ReadOnly Property NombreUsuarioCamposEntidadCajaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The property name and the enum member name match exactly. Keep them aligned when
			' renaming.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadCajaMasterFieldIndex.NombreUsuarioCamposEntidadCajaMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadCajaMasterEntity.NotasUsuarioCamposEntidadCajaMaster field instance</summary>
	Public Shared ReadOnly Property NotasUsuarioCamposEntidadCajaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The getter has no branching. It only forwards the index to the factory.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadCajaMasterFieldIndex.NotasUsuarioCamposEntidadCajaMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadCajaMasterEntity.EsRequeridoUsuarioCamposEntidadCajaMaster field instance</summary>
	Public Shared ReadOnly Property EsRequeridoUsuarioCamposEntidadCajaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Reads of the different properties are independent of each other, so any order works.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadCajaMasterFieldIndex.EsRequeridoUsuarioCamposEntidadCajaMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadCajaMasterEntity.EsBorradoUsuarioCamposEntidadCajaMaster field instance</summary>
	Public Shared ReadOnly Property EsBorradoUsuarioCamposEntidadCajaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Swapping this enum member would retarget every filter or sort built from the
			' property.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadCajaMasterFieldIndex.EsBorradoUsuarioCamposEntidadCajaMaster)
		End Get
	End Property


End Class

End Namespace
