Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: EntidadTipo.</summary>
	Public Class EntidadTipoRelations

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the EntidadTipoEntity as a list of IEntityRelation objects.</summary>
		''' <returns>a list of IEntityRelation objects</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			Dim toReturn As List(Of IEntityRelation) = New List(Of IEntityRelation)()
			' Only one relation here: the reverse of
			' EntidadRelations.EntidadTipoEntityUsingIdentidadTipo.
			toReturn.Add(Me.EntidadEntityUsingIdentidadTipo)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between EntidadTipoEntity and EntidadEntity over the 1:n relation they have, using the relation between the fields: EntidadTipo.IdentidadTipo - Entidad.IdentidadTipo</summary>
		Public Overridable ReadOnly Property EntidadEntityUsingIdentidadTipo() As IEntityRelation
			Get
				' Mirrors the m:1 relation in EntidadRelations, with the same field pair in the
				' same order. The side flags are swapped so EntidadTipo is the start and
				' primary-key side. Change both relations together.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Entidad", True)
				relation.AddEntityFieldPair(EntidadTipoFields.IdentidadTipo, EntidadFields.IdentidadTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadTipoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadEntity", False)
				Return relation
			End Get
		End Property

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			' Always Nothing for any name.
			Return Nothing
		End Function

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class
End Namespace
