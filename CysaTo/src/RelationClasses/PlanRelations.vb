Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Class which holds all generated relations for the Plan Entity.</summary>
	Public Class PlanRelations
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the PlanEntity as a collection of IEntityRelation objects.</summary>
		''' <returns>a collection of IEntityRelations</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Seven relations: the 1:n link to Apunte first, then the m:1 links in alphabetical
			' order of the related entity. A fresh list is returned on every call.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ApunteEntityUsingIdplan)
			toReturn.Add(Me.ApunteTipoEntityUsingIdapunteTipo)
			toReturn.Add(Me.ClienteEntityUsingIdcliente)
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			toReturn.Add(Me.EntidadEntityUsingIdentidadDestino)
			toReturn.Add(Me.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo)
			toReturn.Add(Me.ProveedorEntityUsingIdproveedor)
			return toReturn
		End Function


		''' <summary>Returns the IEntityRelation object which maps the relation between PlanEntity and ApunteEntity over the 1:n relation which is represented through the related entity field: Apunte.Idplan - Plan.Idplan. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property ApunteEntityUsingIdplan() As IEntityRelation
			get
				' True because Plan holds the key Idplan that Apunte rows carry, so the Plan field
				' comes first below.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Apunte", True)
				relation.AddEntityFieldPair(PlanFields.Idplan, ApunteFields.Idplan)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteEntity", False)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between PlanEntity and ApunteTipoEntity over the m:1 relation which is represented through the related entity field: Plan.IdapunteTipo - ApunteTipo.IdapunteTipo. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property ApunteTipoEntityUsingIdapunteTipo() As IEntityRelation
			get
				' From here on Plan is the foreign key side. Each relation therefore passes False
				' and lists the related entity's key field first.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "ApunteTipo", False)
				relation.AddEntityFieldPair(ApunteTipoFields.IdapunteTipo, PlanFields.IdapunteTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteTipoEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", True)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between PlanEntity and ClienteEntity over the m:1 relation which is represented through the related entity field: Plan.Idcliente - Cliente.Idcliente. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property ClienteEntityUsingIdcliente() As IEntityRelation
			get
				' Cliente.Idcliente is the key and Plan.Idcliente the foreign key.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Cliente", False)
				relation.AddEntityFieldPair(ClienteFields.Idcliente, PlanFields.Idcliente)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ClienteEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", True)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between PlanEntity and EmpresaEntity over the m:1 relation which is represented through the related entity field: Plan.Idempresa - Empresa.Idempresa. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As IEntityRelation
			get
				' Same m:1 shape as in ImportacionRelations and ProveedorRelations:
				' Empresa.Idempresa is always the key side.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Empresa", False)
				relation.AddEntityFieldPair(EmpresaFields.Idempresa, PlanFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", True)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between PlanEntity and EntidadEntity over the m:1 relation which is represented through the related entity field: Plan.IdentidadDestino - Entidad.Identidad. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property EntidadEntityUsingIdentidadDestino() As IEntityRelation
			get
				' The name passed here is "EntidadDestino", not "Entidad". It follows the foreign
				' key IdentidadDestino rather than the related type name.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "EntidadDestino", False)
				' The field names differ on the two sides: Entidad.Identidad is the key, and
				' Plan.IdentidadDestino is the foreign key.
				relation.AddEntityFieldPair(EntidadFields.Identidad, PlanFields.IdentidadDestino)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", True)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between PlanEntity and PlanFrecuenciaTipoEntity over the m:1 relation which is represented through the related entity field: Plan.IdplanFrecuenciaTipo - PlanFrecuenciaTipo.IdplanFrecuenciaTipo. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo() As IEntityRelation
			get
				' This is the inverse of
				' PlanFrecuenciaTipoRelations.PlanEntityUsingIdplanFrecuenciaTipo. The field pair
				' is identical and only the key-side flag flips.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "PlanFrecuenciaTipo", False)
				relation.AddEntityFieldPair(PlanFrecuenciaTipoFields.IdplanFrecuenciaTipo, PlanFields.IdplanFrecuenciaTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanFrecuenciaTipoEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", True)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between PlanEntity and ProveedorEntity over the m:1 relation which is represented through the related entity field: Plan.Idproveedor - Proveedor.Idproveedor. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property ProveedorEntityUsingIdproveedor() As IEntityRelation
			get
				' This is the inverse of ProveedorRelations.PlanEntityUsingIdproveedor, over the
				' same Idproveedor pair.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Proveedor", False)
				relation.AddEntityFieldPair(ProveedorFields.Idproveedor, PlanFields.Idproveedor)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProveedorEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", True)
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
