Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioGrupoUsuarioPermisoEntity</summary>
Public Class UsuarioGrupoUsuarioPermisoFields

	''' <summary>Creates a new UsuarioGrupoUsuarioPermisoEntity.IdusuarioGrupo field instance</summary>
	Public Shared ReadOnly Property IdusuarioGrupo As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' This IdusuarioGrupo comes from UsuarioGrupoUsuarioPermisoFieldIndex, not from
			' UsuarioGrupoFieldIndex, so it refers to this entity even though the name matches
			' UsuarioGrupoFields.IdusuarioGrupo.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioGrupoUsuarioPermisoFieldIndex.IdusuarioGrupo)
		End Get
	End Property

	''' <summary>Creates a new UsuarioGrupoUsuarioPermisoEntity.IdusuarioPermiso field instance</summary>
	Public Shared ReadOnly Property IdusuarioPermiso As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioGrupoUsuarioPermisoFieldIndex.IdusuarioPermiso)
		End Get
	End Property


End Class

End Namespace
