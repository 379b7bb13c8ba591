Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Class which holds all generated relations for the PlanFrecuenciaTipo Entity.</summary>
	Public Class PlanFrecuenciaTipoRelations
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the PlanFrecuenciaTipoEntity as a collection of IEntityRelation objects.</summary>
		''' <returns>a collection of IEntityRelations</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Only one relation: the frequency type is the key side for plans. A fresh list is
			' returned on every call.
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.PlanEntityUsingIdplanFrecuenciaTipo)
			return toReturn
		End Function


		''' <summary>Returns the IEntityRelation object which maps the relation between PlanFrecuenciaTipoEntity and PlanEntity over the 1:n relation which is represented through the related entity field: Plan.IdplanFrecuenciaTipo - PlanFrecuenciaTipo.IdplanFrecuenciaTipo. This relation should only be used for prefetch _Path_ elements</summary>
		Public Overridable ReadOnly Property PlanEntityUsingIdplanFrecuenciaTipo() As IEntityRelation
			get
				' PlanRelations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo describes this
				' same link from the plan's end. It uses the same field pair with the side flags
				' reversed, so keep the two in step.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Plan", True)
				' The key field goes first, then the foreign key Plan.IdplanFrecuenciaTipo.
				relation.AddEntityFieldPair(PlanFrecuenciaTipoFields.IdplanFrecuenciaTipo, PlanFields.IdplanFrecuenciaTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanFrecuenciaTipoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", False)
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
