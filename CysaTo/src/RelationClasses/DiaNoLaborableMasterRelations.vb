' Builds the LLBLGen relation metadata that links DiaNoLaborableMaster to Empresa through their
' Idempresa fields. GetAllRelations reads the single relation property, which creates a new
' EntityRelation on each access. Inheritance info for both ends comes from the shared
' InheritanceInfoProviderSingleton and is looked up by entity-name strings. The subtype and
' supertype lookups return Nothing whatever they are given.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: DiaNoLaborableMaster. </summary>
	Public Class DiaNoLaborableMasterRelations

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Creates all relations of this entity</summary>
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Dim toReturn As System.Collections.Generic.List(Of IEntityRelation) = New System.Collections.Generic.List(Of IEntityRelation)()
			' The list always holds exactly one entry, the Empresa relation.
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			return toReturn
		End Function

		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToOne, "Empresa", False)
				' The Empresa key field is given first and the DiaNoLaborableMaster field second.
				' This order matches the PK-side and FK-side inheritance assignments below.
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, DiaNoLaborableMasterFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("DiaNoLaborableMasterEntity", True)
				return relation
			End Get
		End Property

		''' <summary>Returns the relation to the given subtype, if any.</summary>
		Public Overridable Function GetSubTypeRelation(subTypeEntityName As String) As IEntityRelation
			' Returns Nothing for every name, including an empty or Nothing argument.
			Return Nothing
		End Function

		''' <summary>Returns the relation to the supertype, if any.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class
End Namespace
