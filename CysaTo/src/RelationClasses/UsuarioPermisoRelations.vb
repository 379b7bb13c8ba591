Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''<summary>Implements the relations factory for the entity: UsuarioPermiso. </summary>
	Public Class UsuarioPermisoRelations
		''<summary>CTor</summary>
		Public Sub New()
		End Sub

		''<summary>Returns all relations of the UsuarioPermisoEntity as a List of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' The only relation: permissions reach groups through the link entity.
			Dim toReturn As New List(Of IEntityRelation)()
			toReturn.Add(Me.UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioPermiso)
			Return toReturn
		End Function

#Region "Class Property Declarations"

		''<summary>Returns a new IEntityRelation object, between UsuarioPermisoEntity and UsuarioGrupoUsuarioPermisoEntity over the 1:n relation they have, using the relation between the fields: UsuarioPermiso.IdusuarioPermiso - UsuarioGrupoUsuarioPermiso.IdusuarioPermiso</summary>
		Public Overridable ReadOnly Property UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioPermiso() As IEntityRelation
			Get
				' One permission, many group links. True puts the permission on the primary key
				' side.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "UsuarioGrupoUsuarioPermiso", True)
				relation.AddEntityFieldPair(UsuarioPermisoFields.IdusuarioPermiso, UsuarioGrupoUsuarioPermisoFields.IdusuarioPermiso)

				' The second argument is True only for the start entity's side, so it matches the
				' constructor flag.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioPermisoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioGrupoUsuarioPermisoEntity", False)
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
