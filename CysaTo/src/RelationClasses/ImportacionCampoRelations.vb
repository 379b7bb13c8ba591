Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: ImportacionCampo.</summary>
	Public Class ImportacionCampoRelations

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the ImportacionCampoEntity as a list of IEntityRelation objects.</summary>
		''' <returns>a list of IEntityRelation objects</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' ImportacionCampo is the foreign-key side of both relations: it refers to one field
			' type and one import type.
			Dim toReturn As List(Of IEntityRelation) = New List(Of IEntityRelation)()
			toReturn.Add(Me.ImportacionCampoTipoEntityUsingIdImportacionCampoTipo)
			toReturn.Add(Me.ImportacionTipoEntityUsingIdImportacionTipo)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between ImportacionCampoEntity and ImportacionCampoTipoEntity over the m:1 relation they have, using the relation between the fields: ImportacionCampo.IdImportacionCampoTipo - ImportacionCampoTipo.IdImportacionCampoTipo</summary>
		Public Overridable ReadOnly Property ImportacionCampoTipoEntityUsingIdImportacionCampoTipo() As IEntityRelation
			Get
				' ManyToOne with False means ImportacionCampo is the start entity and the
				' foreign-key side.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "ImportacionCampoTipo", False)
				' The ImportacionCampoTipo key goes first as the primary-key side, the reverse of
				' the field order in the summary.
				relation.AddEntityFieldPair(ImportacionCampoTipoFields.IdImportacionCampoTipo, ImportacionCampoFields.IdImportacionCampoTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionCampoTipoEntity", False)
				' True stays with ImportacionCampo, the start entity, even on the foreign-key
				' side.
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionCampoEntity", True)
				Return relation
			End Get
		End Property

		''' <summary>Returns a new IEntityRelation object, between ImportacionCampoEntity and ImportacionTipoEntity over the m:1 relation they have, using the relation between the fields: ImportacionCampo.IdImportacionTipo - ImportacionTipo.IdImportacionTipo</summary>
		Public Overridable ReadOnly Property ImportacionTipoEntityUsingIdImportacionTipo() As IEntityRelation
			Get
				' Same shape as the field-type relation, joining on IdImportacionTipo instead.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "ImportacionTipo", False)
				relation.AddEntityFieldPair(ImportacionTipoFields.IdImportacionTipo, ImportacionCampoFields.IdImportacionTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionTipoEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionCampoEntity", True)
				Return relation
			End Get
		End Property

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			' Always returns Nothing.
			Return Nothing
		End Function

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class
End Namespace
