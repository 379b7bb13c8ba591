Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace RelationClasses
	''' <summary> General purpose, dynamically manufacturable, non-typed relation object. Is used when no referential integrity is present between two elements in a relation which are to be used in a Join. </summary>
	<Serializable()>
	Public Class DynamicRelation
		Inherits DynamicRelationBase

		''' <summary> CTor. Initializes the instance for usage as ( FROM leftOperand ) </summary>
		Public Sub New(leftOperand As DerivedTableDefinition)
			' Derived table alone, with no join, aliases or on clause; the right operand stays
			' Nothing.
			Me.InitClass(JoinHint.None, String.Empty, String.Empty, Nothing, leftOperand, Nothing)
		End Sub

		''' <summary> CTor. Initializes the instance for usage as ( FROM (leftOperand INNER JOIN rightOperand ON onClause) )  </summary>
		''' <param name="leftOperand">The left operand.</param>
		''' <param name="joinType">Type of the join.</param>
		''' <param name="rightOperand">The right operand.</param>
		''' <param name="onClause">The on clause.</param>
		Public Sub New(leftOperand As DerivedTableDefinition, joinType As JoinHint, rightOperand As DerivedTableDefinition, onClause As IPredicate)
			' Both aliases stay empty because only entity operands take an alias in these
			' constructors.
			Me.InitClass(joinType, String.Empty, String.Empty, onClause, leftOperand, rightOperand)
		End Sub

		''' <summary> CTor. Initializes the instance for usage as ( FROM (leftOperand INNER JOIN rightOperand ON onClause) ) </summary>
		''' <param name="leftOperand">The left operand.</param>
		''' <param name="joinType">Type of the join.</param>
		''' <param name="rightOperand">The right operand.</param>
		''' <param name="aliasRightOperand">the alias applied to the right operand (used if referring to an entity)</param>
		''' <param name="onClause">The on clause.</param>
		Public Sub New(leftOperand As DerivedTableDefinition, joinType As JoinHint, rightOperand As EntityType, aliasRightOperand As String, onClause As IPredicate)
			' The EntityType becomes an entity instance through the factory. Its alias goes in the
			' right-alias slot, and the left alias stays empty.
			Me.InitClass(joinType, String.Empty, aliasRightOperand, onClause, leftOperand, GeneralEntityFactory.Create(rightOperand))
		End Sub

		''' <summary> CTor. Initializes the instance for usage as ( FROM (leftOperand INNER JOIN rightOperand ON onClause) ) </summary>
		''' <param name="leftOperand">The left operand.</param>
		''' <param name="aliasLeftOperand">the alias applied to the left operand (used if referring to an entity)</param>
		''' <param name="aliasRightOperand">the alias applied to the right operand (used if referring to an entity)</param>
		''' <param name="joinType">Type of the join.</param>
		''' <param name="rightOperand">The right operand.</param>
		''' <param name="onClause">The on clause.</param>
		Public Sub New(leftOperand As EntityType, joinType As JoinHint, rightOperand As EntityType, aliasLeftOperand As String, aliasRightOperand As String, onClause As IPredicate)
			' InitClass takes join type, left alias, right alias, on clause, then the operands.
			' The public signature lists the aliases after rightOperand, so keep this mapping when
			' editing.
			Me.InitClass(joinType, aliasLeftOperand, aliasRightOperand, onClause, GeneralEntityFactory.Create(leftOperand), GeneralEntityFactory.Create(rightOperand))
		End Sub

		''' <summary>Overrides base GetInheritanceProvider() so the inheritance info for this library is used.</summary>
		Protected Overrides Function GetInheritanceProvider() As IInheritanceInfoProvider
			' Entity operands are resolved against this library's inheritance metadata.
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

	End Class
End Namespace
