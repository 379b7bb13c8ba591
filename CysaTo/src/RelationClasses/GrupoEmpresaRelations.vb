Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: GrupoEmpresa.</summary>
	Public Class GrupoEmpresaRelations

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the GrupoEmpresaEntity as a list of IEntityRelation objects.</summary>
		''' <returns>a list of IEntityRelation objects</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			Dim toReturn As List(Of IEntityRelation) = New List(Of IEntityRelation)()
			' This is the only relation of GrupoEmpresa. Companies in a group are reached through
			' GrupoEmpresaEmpresa, not directly.
			toReturn.Add(Me.GrupoEmpresaEmpresaEntityUsingIdgrupoEmpresa)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between GrupoEmpresaEntity and GrupoEmpresaEmpresaEntity over the 1:n relation they have, using the relation between the fields: GrupoEmpresa.IdgrupoEmpresa - GrupoEmpresaEmpresa.IdgrupoEmpresa</summary>
		Public Overridable ReadOnly Property GrupoEmpresaEmpresaEntityUsingIdgrupoEmpresa() As IEntityRelation
			Get
				' True makes GrupoEmpresa the start and primary-key side. The field pair must
				' match GrupoEmpresaEmpresaRelations.GrupoEmpresaEntityUsingIdgrupoEmpresa, which
				' describes the same link from the other end.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "GrupoEmpresaEmpresa", True)
				relation.AddEntityFieldPair(GrupoEmpresaFields.IdgrupoEmpresa, GrupoEmpresaEmpresaFields.IdgrupoEmpresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("GrupoEmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("GrupoEmpresaEmpresaEntity", False)
				Return relation
			End Get
		End Property

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			' Always Nothing.
			Return Nothing
		End Function

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class
End Namespace
