Imports System
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace RelationClasses
	''' <summary>Class which holds all generated relations for the InfoSistema Entity.</summary>
	Public Class InfoSistemaRelations
		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the InfoSistemaEntity as a collection of IEntityRelation objects.</summary>
		''' <returns>a collection of IEntityRelations</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' InfoSistema has no relations, so callers receive an empty list rather than Nothing
			' and can iterate it without a null check.
			Dim toReturn As New List(Of IEntityRelation)
			return toReturn
		End Function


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
