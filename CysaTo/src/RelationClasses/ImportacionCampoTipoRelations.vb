Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: ImportacionCampoTipo.</summary>
	Public Class ImportacionCampoTipoRelations

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the ImportacionCampoTipoEntity as a list of IEntityRelation objects.</summary>
		''' <returns>a list of IEntityRelation objects</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			Dim toReturn As List(Of IEntityRelation) = New List(Of IEntityRelation)()
			' Single relation: the reverse of
			' ImportacionCampoRelations.ImportacionCampoTipoEntityUsingIdImportacionCampoTipo.
			toReturn.Add(Me.ImportacionCampoEntityUsingIdImportacionCampoTipo)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between ImportacionCampoTipoEntity and ImportacionCampoEntity over the 1:n relation they have, using the relation between the fields: ImportacionCampoTipo.IdImportacionCampoTipo - ImportacionCampo.IdImportacionCampoTipo</summary>
		Public Overridable ReadOnly Property ImportacionCampoEntityUsingIdImportacionCampoTipo() As IEntityRelation
			Get
				' Mirrors that m:1 relation with the same field pair in the same order, but uses
				' OneToMany with True, since ImportacionCampoTipo is the start and primary-key
				' side here. A change to the key field must be made in both classes.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "ImportacionCampo", True)
				relation.AddEntityFieldPair(ImportacionCampoTipoFields.IdImportacionCampoTipo, ImportacionCampoFields.IdImportacionCampoTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionCampoTipoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionCampoEntity", False)
				Return relation
			End Get
		End Property

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			' Returns Nothing for any name passed.
			Return Nothing
		End Function

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class
End Namespace
