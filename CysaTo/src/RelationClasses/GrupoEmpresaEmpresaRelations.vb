Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: GrupoEmpresaEmpresa.</summary>
	Public Class GrupoEmpresaEmpresaRelations

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the GrupoEmpresaEmpresaEntity as a list of IEntityRelation objects.</summary>
		''' <returns>a list of IEntityRelation objects</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Both relations are m:1, so each GrupoEmpresaEmpresa row refers to exactly one
			' company and one group.
			Dim toReturn As List(Of IEntityRelation) = New List(Of IEntityRelation)()
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			toReturn.Add(Me.GrupoEmpresaEntityUsingIdgrupoEmpresa)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between GrupoEmpresaEmpresaEntity and EmpresaEntity over the m:1 relation they have, using the relation between the fields: GrupoEmpresaEmpresa.Idempresa - Empresa.Idempresa</summary>
		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As IEntityRelation
			Get
				' False marks GrupoEmpresaEmpresa as the foreign-key side, and the Empresa key
				' field is passed first as the primary-key side.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Empresa", False)
				relation.AddEntityFieldPair(EmpresaFields.Idempresa, GrupoEmpresaEmpresaFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				' The True flag follows GrupoEmpresaEmpresa, the start entity, which here sits on
				' the foreign-key side.
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("GrupoEmpresaEmpresaEntity", True)
				Return relation
			End Get
		End Property

		''' <summary>Returns a new IEntityRelation object, between GrupoEmpresaEmpresaEntity and GrupoEmpresaEntity over the m:1 relation they have, using the relation between the fields: GrupoEmpresaEmpresa.IdgrupoEmpresa - GrupoEmpresa.IdgrupoEmpresa</summary>
		Public Overridable ReadOnly Property GrupoEmpresaEntityUsingIdgrupoEmpresa() As IEntityRelation
			Get
				' Same pattern as the Empresa relation.
				' GrupoEmpresaRelations.GrupoEmpresaEmpresaEntityUsingIdgrupoEmpresa is its 1:n
				' counterpart and uses the same field pair in the same order.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "GrupoEmpresa", False)
				relation.AddEntityFieldPair(GrupoEmpresaFields.IdgrupoEmpresa, GrupoEmpresaEmpresaFields.IdgrupoEmpresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("GrupoEmpresaEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("GrupoEmpresaEmpresaEntity", True)
				Return relation
			End Get
		End Property

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			' Returns Nothing for every name.
			Return Nothing
		End Function

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class
End Namespace
