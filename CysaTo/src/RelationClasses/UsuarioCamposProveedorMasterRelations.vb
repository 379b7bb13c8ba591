Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''<summary>Implements the relations factory for the entity: UsuarioCamposProveedorMaster. </summary>
	Public Class UsuarioCamposProveedorMasterRelations
		''<summary>CTor</summary>
		Public Sub New()
		End Sub

		''<summary>Returns all relations of the UsuarioCamposProveedorMasterEntity as a List of IEntityRelation objects.</summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Each call builds a new list and new relation objects through the properties below,
			' so a caller can change the result without affecting later calls.
			Dim toReturn As New List(Of IEntityRelation)()
			toReturn.Add(Me.UsuarioCamposProveedorMasterProveedorEntityUsingIdusuarioCamposProveedorMaster)
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			Return toReturn
		End Function

#Region "Class Property Declarations"

		''<summary>Returns a new IEntityRelation object, between UsuarioCamposProveedorMasterEntity and UsuarioCamposProveedorMasterProveedorEntity over the 1:n relation they have, using the relation between the fields: UsuarioCamposProveedorMaster.IdusuarioCamposProveedorMaster - UsuarioCamposProveedorMasterProveedor.IdusuarioCamposProveedorMaster</summary>
		Public Overridable ReadOnly Property UsuarioCamposProveedorMasterProveedorEntityUsingIdusuarioCamposProveedorMaster() As IEntityRelation
			Get
				' True makes this entity, the start of the relation, the primary key side. The
				' inheritance lookups below repeat the flag.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "UsuarioCamposProveedorMasterProveedor", True)
				' The primary key field always goes first and the foreign key field second,
				' whatever the direction of the relation.
				relation.AddEntityFieldPair(UsuarioCamposProveedorMasterFields.IdusuarioCamposProveedorMaster, UsuarioCamposProveedorMasterProveedorFields.IdusuarioCamposProveedorMaster)

				' The second argument is True only for the side that is the start entity.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposProveedorMasterEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposProveedorMasterProveedorEntity", False)
				Return relation
			End Get
		End Property

		''<summary>Returns a new IEntityRelation object, between UsuarioCamposProveedorMasterEntity and EmpresaEntity over the m:1 relation they have, using the relation between the fields: UsuarioCamposProveedorMaster.Idempresa - Empresa.Idempresa</summary>
		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As IEntityRelation
			Get
				' False because this entity holds the foreign key, so Empresa is the primary key
				' side.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Empresa", False)
				' Empresa's key still comes first, which keeps the primary-key-then-foreign-key
				' order.
				relation.AddEntityFieldPair(EmpresaFields.Idempresa, UsuarioCamposProveedorMasterFields.Idempresa)

				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposProveedorMasterEntity", True)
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
