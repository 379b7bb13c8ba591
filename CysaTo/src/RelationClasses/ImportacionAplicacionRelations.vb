Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: ImportacionAplicacion.</summary>
	Public Class ImportacionAplicacionRelations

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the ImportacionAplicacionEntity as a list of IEntityRelation objects.</summary>
		''' <returns>a list of IEntityRelation objects</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Two 1:n relations share IdimportacionAplicacion as their key: one to Importacion and
			' one to ImportacionTipo. Each call returns new instances.
			Dim toReturn As List(Of IEntityRelation) = New List(Of IEntityRelation)()
			toReturn.Add(Me.ImportacionEntityUsingIdimportacionAplicacion)
			toReturn.Add(Me.ImportacionTipoEntityUsingIdimportacionAplicacion)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between ImportacionAplicacionEntity and ImportacionEntity over the 1:n relation they have, using the relation between the fields: ImportacionAplicacion.IdimportacionAplicacion - Importacion.IdimportacionAplicacion</summary>
		Public Overridable ReadOnly Property ImportacionEntityUsingIdimportacionAplicacion() As IEntityRelation
			Get
				' True makes ImportacionAplicacion the start and primary-key side, and Importacion
				' holds the foreign key.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Importacion", True)
				relation.AddEntityFieldPair(ImportacionAplicacionFields.IdimportacionAplicacion, ImportacionFields.IdimportacionAplicacion)
				' The True flag goes with ImportacionAplicacion, the entity this class describes,
				' and the other side gets False.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionAplicacionEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionEntity", False)
				Return relation
			End Get
		End Property

		''' <summary>Returns a new IEntityRelation object, between ImportacionAplicacionEntity and ImportacionTipoEntity over the 1:n relation they have, using the relation between the fields: ImportacionAplicacion.IdimportacionAplicacion - ImportacionTipo.IdimportacionAplicacion</summary>
		Public Overridable ReadOnly Property ImportacionTipoEntityUsingIdimportacionAplicacion() As IEntityRelation
			Get
				' This uses the same key field as the Importacion relation but a different target.
				' The mapped names "Importacion" and "ImportacionTipo" keep the two collections
				' apart.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "ImportacionTipo", True)
				relation.AddEntityFieldPair(ImportacionAplicacionFields.IdimportacionAplicacion, ImportacionTipoFields.IdimportacionAplicacion)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionAplicacionEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionTipoEntity", False)
				Return relation
			End Get
		End Property

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			' Always Nothing, so callers must not expect a subtype relation.
			Return Nothing
		End Function

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class
End Namespace
