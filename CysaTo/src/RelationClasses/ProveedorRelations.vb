Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Class which holds all generated relations for the Proveedor Entity.</summary>
	Public Class ProveedorRelations
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the ProveedorEntity as a collection of IEntityRelation objects.</summary>
		''' <returns>a collection of IEntityRelations</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Three 1:n relations where Proveedor holds the key come first, then two m:1 relations
			' where it holds a foreign key. A fresh list is returned on every call.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ApunteEntityUsingIdproveedor)
			toReturn.Add(Me.PlanEntityUsingIdproveedor)
			toReturn.Add(Me.UsuarioCamposProveedorMasterProveedorEntityUsingIdproveedor)
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			toReturn.Add(Me.ImportacionEntityUsingIdImpExt)
			return toReturn
		End Function


		''' <summary>Returns the IEntityRelation object which maps the relation between ProveedorEntity and ApunteEntity over the 1:n relation which is represented through the related entity field: Apunte.Idproveedor - Proveedor.Idproveedor. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property ApunteEntityUsingIdproveedor() As IEntityRelation
			get
				' True because Proveedor.Idproveedor is the key that Apunte rows refer to, so the
				' key field is passed first below.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Apunte", True)
				relation.AddEntityFieldPair(ProveedorFields.Idproveedor, ApunteFields.Idproveedor)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProveedorEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteEntity", False)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between ProveedorEntity and PlanEntity over the 1:n relation which is represented through the related entity field: Plan.Idproveedor - Proveedor.Idproveedor. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property PlanEntityUsingIdproveedor() As IEntityRelation
			get
				' This is the same link as PlanRelations.ProveedorEntityUsingIdproveedor, read
				' from the supplier's side.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Plan", True)
				relation.AddEntityFieldPair(ProveedorFields.Idproveedor, PlanFields.Idproveedor)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProveedorEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", False)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between ProveedorEntity and UsuarioCamposProveedorMasterProveedorEntity over the 1:n relation which is represented through the related entity field: UsuarioCamposProveedorMasterProveedor.Idproveedor - Proveedor.Idproveedor. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property UsuarioCamposProveedorMasterProveedorEntityUsingIdproveedor() As IEntityRelation
			get
				' The name passed is the related entity name without the "Entity" suffix, as in
				' the other 1:n relations.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "UsuarioCamposProveedorMasterProveedor", True)
				relation.AddEntityFieldPair(ProveedorFields.Idproveedor, UsuarioCamposProveedorMasterProveedorFields.Idproveedor)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProveedorEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposProveedorMasterProveedorEntity", False)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between ProveedorEntity and EmpresaEntity over the m:1 relation which is represented through the related entity field: Proveedor.Idempresa - Empresa.Idempresa. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As IEntityRelation
			get
				' False because Empresa holds the key and Proveedor carries Idempresa as a foreign
				' key. That is why EmpresaFields.Idempresa comes first below.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Empresa", False)
				relation.AddEntityFieldPair(EmpresaFields.Idempresa, ProveedorFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProveedorEntity", True)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between ProveedorEntity and ImportacionEntity over the m:1 relation which is represented through the related entity field: Proveedor.IdImpExt - Importacion.IdImportacion. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property ImportacionEntityUsingIdImpExt() As IEntityRelation
			get
				' This is the inverse of ImportacionRelations.ProveedorEntityUsingIdImpExt. The
				' foreign key IdImpExt maps to Importacion.IdImportacion, so the names differ
				' across the join.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Importacion", False)
				relation.AddEntityFieldPair(ImportacionFields.IdImportacion, ProveedorFields.IdImpExt)
				' Importacion gets False here because it is the related entity. The True flag
				' stays with Proveedor, the entity this class describes.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProveedorEntity", True)
				return relation
			End Get
		End Property

		''' <summary>Used by Linq2ORM, not in use by LLBLGen Pro runtime.  Get coll. var name of type subTypeEntityName</summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
				' No sub type relations
				return Nothing
		End Function

		''' <summary>Used by Linq2ORM, not in use by LLBLGen Pro runtime.  Get supertype relation for this entity</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
				' No super type relations
				return Nothing
		End Function
	End Class
End Namespace
