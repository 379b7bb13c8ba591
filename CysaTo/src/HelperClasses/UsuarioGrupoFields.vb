Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioGrupoEntity</summary>
Public Class UsuarioGrupoFields

	''' <summary>Creates a new UsuarioGrupoEntity.IdusuarioGrupo field instance</summary>
	Public Shared ReadOnly Property IdusuarioGrupo As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' IdusuarioGrupo also exists in UsuarioGrupoUsuarioPermisoFields. This one is built
			' from UsuarioGrupoFieldIndex and belongs to UsuarioGrupoEntity, so comparing the two
			' needs one field from each class.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioGrupoFieldIndex.IdusuarioGrupo)
		End Get
	End Property

	''' <summary>Creates a new UsuarioGrupoEntity.NombreUsuarioGrupo field instance</summary>
	Public Shared ReadOnly Property NombreUsuarioGrupo As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioGrupoFieldIndex.NombreUsuarioGrupo)
		End Get
	End Property

	''' <summary>Creates a new UsuarioGrupoEntity.NotasUsuarioGrupo field instance</summary>
	Public Shared ReadOnly Property NotasUsuarioGrupo As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioGrupoFieldIndex.NotasUsuarioGrupo)
		End Get
	End Property

	''' <summary>Creates a new UsuarioGrupoEntity.EsBorradoUsuarioGrupo field instance</summary>
	Public Shared ReadOnly Property EsBorradoUsuarioGrupo As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioGrupoFieldIndex.EsBorradoUsuarioGrupo)
		End Get
	End Property


End Class

End Namespace
