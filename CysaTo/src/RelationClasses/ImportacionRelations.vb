Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Class which holds all generated relations for the Importacion Entity.</summary>
	Public Class ImportacionRelations
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the ImportacionEntity as a collection of IEntityRelation objects.</summary>
		''' <returns>a collection of IEntityRelations</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' A new list is built on every call, so a caller can add to it or remove from it
			' without affecting other callers. The 1:n relations come first and the m:1 relations
			' after, in the same order as the properties below.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ApunteEntityUsingIdImpExt)
			toReturn.Add(Me.ClienteEntityUsingIdImpExt)
			toReturn.Add(Me.ProveedorEntityUsingIdImpExt)
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			toReturn.Add(Me.ImportacionAplicacionEntityUsingIdimportacionAplicacion)
			toReturn.Add(Me.UsuarioEntityUsingIdusuario)
			return toReturn
		End Function


		''' <summary>Returns the IEntityRelation object which maps the relation between ImportacionEntity and ApunteEntity over the 1:n relation which is represented through the related entity field: Apunte.IdImpExt - Importacion.IdImportacion. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property ApunteEntityUsingIdImpExt() As IEntityRelation
			get
				' Each read of this property builds a new relation object, so two reads never
				' share an instance. True marks Importacion, the entity this class describes, as
				' the primary key side, which is why its field is passed first on the next line.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Apunte", True)
				' The key field goes first and the foreign key second; swapped, the join would
				' treat Apunte.IdImpExt as the key. The foreign key is named IdImpExt, not
				' IdImportacion, so joins cannot rely on matching column names.
				relation.AddEntityFieldPair(ImportacionFields.IdImportacion, ApunteFields.IdImpExt)
				' The flag is True for Importacion, the entity this class describes, and False for
				' the related entity. Every relation in these classes follows that pattern.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteEntity", False)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between ImportacionEntity and ClienteEntity over the 1:n relation which is represented through the related entity field: Cliente.IdImpExt - Importacion.IdImportacion. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property ClienteEntityUsingIdImpExt() As IEntityRelation
			get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Cliente", True)
				' Same shape as the Apunte relation: Cliente rows point at an import through
				' IdImpExt.
				relation.AddEntityFieldPair(ImportacionFields.IdImportacion, ClienteFields.IdImpExt)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ClienteEntity", False)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between ImportacionEntity and ProveedorEntity over the 1:n relation which is represented through the related entity field: Proveedor.IdImpExt - Importacion.IdImportacion. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property ProveedorEntityUsingIdImpExt() As IEntityRelation
			get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Proveedor", True)
				' ProveedorRelations.ImportacionEntityUsingIdImpExt pairs the same two fields from
				' the other end, so a change to either pair has to be made to both.
				relation.AddEntityFieldPair(ImportacionFields.IdImportacion, ProveedorFields.IdImpExt)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProveedorEntity", False)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between ImportacionEntity and EmpresaEntity over the m:1 relation which is represented through the related entity field: Importacion.Idempresa - Empresa.Idempresa. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As IEntityRelation
			get
				' False because here Empresa, the related entity, holds the key and Importacion
				' holds the foreign key. That is why the Empresa field is passed first on the next
				' line.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Empresa", False)
				' Key field first (Empresa.Idempresa), then the foreign key Importacion.Idempresa.
				relation.AddEntityFieldPair(EmpresaFields.Idempresa, ImportacionFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionEntity", True)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between ImportacionEntity and ImportacionAplicacionEntity over the m:1 relation which is represented through the related entity field: Importacion.IdimportacionAplicacion - ImportacionAplicacion.IdimportacionAplicacion. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property ImportacionAplicacionEntityUsingIdimportacionAplicacion() As IEntityRelation
			get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "ImportacionAplicacion", False)
				' Same m:1 shape as the Empresa relation: the related entity's key comes first.
				relation.AddEntityFieldPair(ImportacionAplicacionFields.IdimportacionAplicacion, ImportacionFields.IdimportacionAplicacion)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionAplicacionEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionEntity", True)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between ImportacionEntity and UsuarioEntity over the m:1 relation which is represented through the related entity field: Importacion.Idusuario - Usuario.Idusuario. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property UsuarioEntityUsingIdusuario() As IEntityRelation
			get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "Usuario", False)
				' Same m:1 shape: Usuario.Idusuario is the key, and Importacion.Idusuario is the
				' foreign key.
				relation.AddEntityFieldPair(UsuarioFields.Idusuario, ImportacionFields.Idusuario)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionEntity", True)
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
