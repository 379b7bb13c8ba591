Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''<summary>Implements the relations factory for the entity: UsuarioGrupoUsuarioPermiso. </summary>
	Public Class UsuarioGrupoUsuarioPermisoRelations
		''<summary>CTor</summary>
		Public Sub New()
		End Sub

		''<summary>Returns all relations of the UsuarioGrupoUsuarioPermisoEntity as a List of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' This entity links groups to permissions, and both of its relations point outwards as
			' many-to-one.
			Dim toReturn As New List(Of IEntityRelation)()
			toReturn.Add(Me.UsuarioGrupoEntityUsingIdusuarioGrupo)
			toReturn.Add(Me.UsuarioPermisoEntityUsingIdusuarioPermiso)
			Return toReturn
		End Function

#Region "Class Property Declarations"

		''<summary>Returns a new IEntityRelation object, between UsuarioGrupoUsuarioPermisoEntity and UsuarioGrupoEntity over the m:1 relation they have, using the relation between the fields: UsuarioGrupoUsuarioPermiso.IdusuarioGrupo - UsuarioGrupo.IdusuarioGrupo</summary>
		Public Overridable ReadOnly Property UsuarioGrupoEntityUsingIdusuarioGrupo() As IEntityRelation
			Get
				' False because this link entity holds the foreign key, so the group is the
				' primary key side.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "UsuarioGrupo", False)
				' The group's key goes first as the primary key field, even though the link entity
				' is the start side.
				relation.AddEntityFieldPair(UsuarioGrupoFields.IdusuarioGrupo, UsuarioGrupoUsuarioPermisoFields.IdusuarioGrupo)

				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioGrupoEntity", False)
				' The start entity is the foreign key side here, so this lookup gets True and the
				' primary key side gets False.
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioGrupoUsuarioPermisoEntity", True)
				Return relation
			End Get
		End Property

		''<summary>Returns a new IEntityRelation object, between UsuarioGrupoUsuarioPermisoEntity and UsuarioPermisoEntity over the m:1 relation they have, using the relation between the fields: UsuarioGrupoUsuarioPermiso.IdusuarioPermiso - UsuarioPermiso.IdusuarioPermiso</summary>
		Public Overridable ReadOnly Property UsuarioPermisoEntityUsingIdusuarioPermiso() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "UsuarioPermiso", False)
				' The permission key goes first because the permission is on the primary key side.
				relation.AddEntityFieldPair(UsuarioPermisoFields.IdusuarioPermiso, UsuarioGrupoUsuarioPermisoFields.IdusuarioPermiso)

				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioPermisoEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioGrupoUsuarioPermisoEntity", True)
				Return relation
			End Get
		End Property

#End Region

		''<summary>Gets a IEntityRelation from this entity to the given sub type.</summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			' Always Nothing, whatever name is passed.
			Return Nothing
		End Function


		''<summary>Gets a IEntityRelation from this entity T to it's super type.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class
End Namespace
