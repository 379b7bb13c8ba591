Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''<summary>Implements the relations factory for the entity: UsuarioUsuarioGrupo. </summary>
	Public Class UsuarioUsuarioGrupoRelations
		''<summary>CTor</summary>
		Public Sub New()
		End Sub

		''<summary>Returns all relations of the UsuarioUsuarioGrupoEntity as a List of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Both relations point outwards as many-to-one, one to each side of the user-group
			' link.
			Dim toReturn As New List(Of IEntityRelation)()
			toReturn.Add(Me.UsuarioEntityUsingIdusuario)
			toReturn.Add(Me.UsuarioGrupoEntityUsingIdusuarioGrupo)
			Return toReturn
		End Function

#Region "Class Property Declarations"

		''<summary>Returns a new IEntityRelation object, between UsuarioUsuarioGrupoEntity and UsuarioEntity over the m:1 relation they have, using the relation between the fields: UsuarioUsuarioGrupo.Idusuario - Usuario.Idusuario</summary>
		Public Overridable ReadOnly Property UsuarioEntityUsingIdusuario() As IEntityRelation
			Get
				' False because this link entity holds the foreign key, so the user is the primary
				' key side.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Usuario", False)
				' The user's key goes first as the primary key field, even though the link entity
				' is the start side.
				relation.AddEntityFieldPair(UsuarioFields.Idusuario, UsuarioUsuarioGrupoFields.Idusuario)

				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioEntity", False)
				' The start entity is the foreign key side, so this lookup gets True and the
				' primary key side gets False.
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioUsuarioGrupoEntity", True)
				Return relation
			End Get
		End Property

		''<summary>Returns a new IEntityRelation object, between UsuarioUsuarioGrupoEntity and UsuarioGrupoEntity over the m:1 relation they have, using the relation between the fields: UsuarioUsuarioGrupo.IdusuarioGrupo - UsuarioGrupo.IdusuarioGrupo</summary>
		Public Overridable ReadOnly Property UsuarioGrupoEntityUsingIdusuarioGrupo() As IEntityRelation
			Get
				' Mirrors UsuarioGrupoRelations from the link side, using the same pair of key
				' fields.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "UsuarioGrupo", False)
				relation.AddEntityFieldPair(UsuarioGrupoFields.IdusuarioGrupo, UsuarioUsuarioGrupoFields.IdusuarioGrupo)

				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioGrupoEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioUsuarioGrupoEntity", True)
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
