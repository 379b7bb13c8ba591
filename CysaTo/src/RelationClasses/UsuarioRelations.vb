Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''<summary>Implements the relations factory for the entity: Usuario. </summary>
	Public Class UsuarioRelations
		''<summary>CTor</summary>
		Public Sub New()
		End Sub

		''<summary>Returns all relations of the UsuarioEntity as a List of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Five one-to-many relations, all keyed on Usuario.Idusuario. Each call builds new
			' objects for all five.
			Dim toReturn As New List(Of IEntityRelation)()
			toReturn.Add(Me.ChangeLogEntityUsingIdusuario)
			toReturn.Add(Me.ConfigUsuarioEntityUsingIdusuario)
			toReturn.Add(Me.EmpresaUsuarioEntityUsingIdusuario)
			toReturn.Add(Me.ImportacionEntityUsingIdusuario)
			toReturn.Add(Me.UsuarioUsuarioGrupoEntityUsingIdusuario)
			Return toReturn
		End Function

#Region "Class Property Declarations"

		''<summary>Returns a new IEntityRelation object, between UsuarioEntity and ChangeLogEntity over the 1:n relation they have, using the relation between the fields: Usuario.Idusuario - ChangeLog.Idusuario</summary>
		Public Overridable ReadOnly Property ChangeLogEntityUsingIdusuario() As IEntityRelation
			Get
				' True makes the user the primary key side. Change log rows carry the user's key
				' as their foreign key.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "ChangeLog", True)
				relation.AddEntityFieldPair(UsuarioFields.Idusuario, ChangeLogFields.Idusuario)

				' Entities are looked up by name string, so renaming an entity means changing
				' these literals as well.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ChangeLogEntity", False)
				Return relation
			End Get
		End Property

		''<summary>Returns a new IEntityRelation object, between UsuarioEntity and ConfigUsuarioEntity over the 1:n relation they have, using the relation between the fields: Usuario.Idusuario - ConfigUsuario.Idusuario</summary>
		Public Overridable ReadOnly Property ConfigUsuarioEntityUsingIdusuario() As IEntityRelation
			Get
				' User settings rows are joined on Idusuario, and one user may have many of them.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "ConfigUsuario", True)
				relation.AddEntityFieldPair(UsuarioFields.Idusuario, ConfigUsuarioFields.Idusuario)

				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConfigUsuarioEntity", False)
				Return relation
			End Get
		End Property

		''<summary>Returns a new IEntityRelation object, between UsuarioEntity and EmpresaUsuarioEntity over the 1:n relation they have, using the relation between the fields: Usuario.Idusuario - EmpresaUsuario.Idusuario</summary>
		Public Overridable ReadOnly Property EmpresaUsuarioEntityUsingIdusuario() As IEntityRelation
			Get
				' Joins users to companies through the EmpresaUsuario link entity, keyed by the
				' user's side.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "EmpresaUsuario", True)
				relation.AddEntityFieldPair(UsuarioFields.Idusuario, EmpresaUsuarioFields.Idusuario)

				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaUsuarioEntity", False)
				Return relation
			End Get
		End Property

		''<summary>Returns a new IEntityRelation object, between UsuarioEntity and ImportacionEntity over the 1:n relation they have, using the relation between the fields: Usuario.Idusuario - Importacion.Idusuario</summary>
		Public Overridable ReadOnly Property ImportacionEntityUsingIdusuario() As IEntityRelation
			Get
				' Import rows carry the user's key, and one user may have many of them.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Importacion", True)
				relation.AddEntityFieldPair(UsuarioFields.Idusuario, ImportacionFields.Idusuario)

				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionEntity", False)
				Return relation
			End Get
		End Property

		''<summary>Returns a new IEntityRelation object, between UsuarioEntity and UsuarioUsuarioGrupoEntity over the 1:n relation they have, using the relation between the fields: Usuario.Idusuario - UsuarioUsuarioGrupo.Idusuario</summary>
		Public Overridable ReadOnly Property UsuarioUsuarioGrupoEntityUsingIdusuario() As IEntityRelation
			Get
				' Joins users to groups through the UsuarioUsuarioGrupo link entity. The group
				' side is defined in UsuarioGrupoRelations.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "UsuarioUsuarioGrupo", True)
				relation.AddEntityFieldPair(UsuarioFields.Idusuario, UsuarioUsuarioGrupoFields.Idusuario)

				' The second argument is True only for the start entity's side, here the user.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioUsuarioGrupoEntity", False)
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
			' Always Nothing, so no supertype join is ever added for this entity.
			Return Nothing
		End Function

	End Class
End Namespace
