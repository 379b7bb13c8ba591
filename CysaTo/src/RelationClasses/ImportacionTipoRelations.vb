Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Class which holds all generated relations for the ImportacionTipo Entity.</summary>
	Public Class ImportacionTipoRelations
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the ImportacionTipoEntity as a collection of IEntityRelation objects.</summary>
		''' <returns>a collection of IEntityRelations</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Two entries: the 1:n relation to ImportacionCampo, then the m:1 relation to
			' ImportacionAplicacion. A fresh list is returned on every call.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ImportacionCampoEntityUsingIdImportacionTipo)
			toReturn.Add(Me.ImportacionAplicacionEntityUsingIdimportacionAplicacion)
			return toReturn
		End Function


		''' <summary>Returns the IEntityRelation object which maps the relation between ImportacionTipoEntity and ImportacionCampoEntity over the 1:n relation which is represented through the related entity field: ImportacionCampo.IdImportacionTipo - ImportacionTipo.IdImportacionTipo. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property ImportacionCampoEntityUsingIdImportacionTipo() As IEntityRelation
			get
				' True because ImportacionTipo holds the key IdImportacionTipo that
				' ImportacionCampo rows refer to. The key side is listed first in the field pair
				' below.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "ImportacionCampo", True)
				relation.AddEntityFieldPair(ImportacionTipoFields.IdImportacionTipo, ImportacionCampoFields.IdImportacionTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionTipoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionCampoEntity", False)
				return relation
			End Get
		End Property

		''' <summary>Returns the IEntityRelation object which maps the relation between ImportacionTipoEntity and ImportacionAplicacionEntity over the m:1 relation which is represented through the related entity field: ImportacionTipo.IdimportacionAplicacion - ImportacionAplicacion.IdimportacionAplicacion. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property ImportacionAplicacionEntityUsingIdimportacionAplicacion() As IEntityRelation
			get
				' False because ImportacionAplicacion holds the key here. ImportacionRelations
				' builds the same kind of link from Importacion, through a field of the same name.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.ManyToOne, "ImportacionAplicacion", False)
				' Key field first, then ImportacionTipo.IdimportacionAplicacion as the foreign
				' key.
				relation.AddEntityFieldPair(ImportacionAplicacionFields.IdimportacionAplicacion, ImportacionTipoFields.IdimportacionAplicacion)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionAplicacionEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionTipoEntity", True)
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
