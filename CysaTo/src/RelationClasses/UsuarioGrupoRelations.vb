Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''<summary>Implements the relations factory for the entity: UsuarioGrupo. </summary>
	Public Class UsuarioGrupoRelations
		''<summary>CTor</summary>
		Public Sub New()
		End Sub

		''<summary>Returns all relations of the UsuarioGrupoEntity as a List of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Both relations start from the group's key. The list follows the order the properties
			' are declared in.
			Dim toReturn As New List(Of IEntityRelation)()
			toReturn.Add(Me.UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioGrupo)
			toReturn.Add(Me.UsuarioUsuarioGrupoEntityUsingIdusuarioGrupo)
			Return toReturn
		End Function

#Region "Class Property Declarations"

		''<summary>Returns a new IEntityRelation object, between UsuarioGrupoEntity and UsuarioGrupoUsuarioPermisoEntity over the 1:n relation they have, using the relation between the fields: UsuarioGrupo.IdusuarioGrupo - UsuarioGrupoUsuarioPermiso.IdusuarioGrupo</summary>
		Public Overridable ReadOnly Property UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioGrupo() As IEntityRelation
			Get
				' One group, many permission links. True puts the group on the primary key side.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "UsuarioGrupoUsuarioPermiso", True)
				relation.AddEntityFieldPair(UsuarioGrupoFields.IdusuarioGrupo, UsuarioGrupoUsuarioPermisoFields.IdusuarioGrupo)

				' Entities are looked up by name string, so renaming an entity means changing
				' these literals as well.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioGrupoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioGrupoUsuarioPermisoEntity", False)
				Return relation
			End Get
		End Property

		''<summary>Returns a new IEntityRelation object, between UsuarioGrupoEntity and UsuarioUsuarioGrupoEntity over the 1:n relation they have, using the relation between the fields: UsuarioGrupo.IdusuarioGrupo - UsuarioUsuarioGrupo.IdusuarioGrupo</summary>
		Public Overridable ReadOnly Property UsuarioUsuarioGrupoEntityUsingIdusuarioGrupo() As IEntityRelation
			Get
				' Uses the same group key as the permission relation, so a group can reach both
				' its users and its permissions.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "UsuarioUsuarioGrupo", True)
				relation.AddEntityFieldPair(UsuarioGrupoFields.IdusuarioGrupo, UsuarioUsuarioGrupoFields.IdusuarioGrupo)

				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioGrupoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioUsuarioGrupoEntity", False)
				Return relation
			End Get
		End Property

#End Region

		''<summary>Gets a IEntityRelation from this entity to the given sub type.</summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			' Always Nothing, so callers must handle a missing subtype relation.
			Return Nothing
		End Function


		''<summary>Gets a IEntityRelation from this entity T to it's super type.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			' Always Nothing, so no supertype join is ever added for this entity.
			Return Nothing
		End Function

	End Class
End Namespace
