' Exposes the three columns of UsuarioCamposEntidadCajaMasterEntidadEntity as shared read-only
' properties. Each getter passes the matching UsuarioCamposEntidadCajaMasterEntidadFieldIndex
' member to EntityFieldFactory.Create and keeps no state.
Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioCamposEntidadCajaMasterEntidadEntity</summary>
Public Class UsuarioCamposEntidadCajaMasterEntidadFields

	''' <summary>Creates a new UsuarioCamposEntidadCajaMasterEntidadEntity.Identidad field instance</summary>
	Public Shared ReadOnly Property Identidad As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' This has the same name as the Banco counterpart's Identidad, but it is bound to this
			' entity's enum, so the two fields are not interchangeable.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadCajaMasterEntidadFieldIndex.Identidad)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadCajaMasterEntidadEntity.IdusuarioCamposEntidadCajaMaster field instance</summary>
	Public Shared ReadOnly Property IdusuarioCamposEntidadCajaMaster As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' This name matches the key property of UsuarioCamposEntidadCajaMasterFields, but the
			' field is built from this entity's own index.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadCajaMasterEntidadFieldIndex.IdusuarioCamposEntidadCajaMaster)
		End Get
	End Property

	''' <summary>Creates a new UsuarioCamposEntidadCajaMasterEntidadEntity.ValorUsuarioCamposEntidadCajaMasterEntidad field instance</summary>
	Public Shared ReadOnly Property ValorUsuarioCamposEntidadCajaMasterEntidad As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Nothing is cached here, so each read calls the factory again.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioCamposEntidadCajaMasterEntidadFieldIndex.ValorUsuarioCamposEntidadCajaMasterEntidad)
		End Get
	End Property


End Class

End Namespace
