Imports System
Imports System.Collections.Generic
Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses

Namespace CollectionClasses

	''' <summary>
	''' Collection class for storing and retrieving collections of ConfigSistemaEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class ConfigSistemaCollection
        Inherits EntityCollectionBase(Of ConfigSistemaEntity)

        ''' <summary>
        ''' Uses a new ConfigSistemaEntityFactory, so fetched entities are built as
        ''' ConfigSistemaEntity objects.
        ''' </summary>
        Public Sub New()
            MyBase.New(New ConfigSistemaEntityFactory())

        End Sub

		''' <summary>
		''' The factory is set before AddRange runs, and the items of initialContents are added in
		''' list order.
		''' </summary>
		Public Sub New(ByVal initialContents As IList(Of ConfigSistemaEntity))
			MyBase.New(New ConfigSistemaEntityFactory())
			Me.AddRange(initialContents)
		End Sub

		''' <summary>
		''' Lets a caller choose the factory that builds fetched entities in place of the default
		''' one.
		''' </summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>
		''' This constructor is needed by the ISerializable pattern to rebuild a collection marked
		''' Serializable, and the base class restores its state.
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub


		''' <summary>
		''' This is Shared, so the query runs outside any collection's Transaction. It uses no
		''' relations and a page number and size of 0.
		''' </summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn as Int64, ByVal sortClauses As ISortExpression) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn as Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn as Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber as Integer, ByVal pageSize as Integer) As DataTable
			Dim dao As ConfigSistemaDAO = DAOFactory.CreateConfigSistemaDAO()
			' The DAO takes limit and sort before the filter, which is another order than this
			' method's parameters.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves a scalar value after executing an aggregate function on the database</summary>
		''' <param name="fieldIndex">Field to apply the aggregate function on.</param>
		''' <param name="aggregateToApply">Aggregate function to execute, not None</param>
		''' <returns>the aggregate value calculated by the database for the field specified, as the aggregate function specified. The value is returned as an object instance and should be casted to the actual type by the caller.</returns>
		Public Overloads Function GetScalar(ByVal fieldIndex As ConfigSistemaFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value after executing an aggregate function on the database</summary>
		''' <param name="fieldIndex">Field to apply the aggregate function on.</param>
		''' <param name="expressionToExecute">Expression to execute, if field has to be aliased.</param>
		''' <param name="aggregateToApply">Aggregate function to execute, not None. If set to none, the expression in expressionToExecute is applied. In that case the user has to make sure the aggregate result is of the same type as the field type.</param>
		''' <returns>the aggregate value calculated by the database for the field specified, as the aggregate function specified. The value is returned as an object instance and should be casted to the actual type by the caller.</returns>
		Public Overloads Function GetScalar(ByVal fieldIndex As ConfigSistemaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value after executing an aggregate function on the database</summary>
		''' <param name="fieldIndex">Field to apply the aggregate function on.</param>
		''' <param name="expressionToExecute">Expression to execute, if field has to be aliased.</param>
		''' <param name="aggregateToApply">Aggregate function to execute, not None. If set to none, the expression in expressionToExecute is applied. In that case the user has to make sure the aggregate result is of the same type as the field type.</param>
		''' <param name="Filter">Extra filter to limit the collection. Can be Nothing.</param>
		''' <returns>the aggregate value calculated by the database for the field specified, as the aggregate function specified. The value is returned as an object instance and should be casted to the actual type by the caller.</returns>
		Public Overloads Function GetScalar(ByVal fieldIndex As ConfigSistemaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value after executing an aggregate function on the database</summary>
		''' <param name="fieldIndex">Field to apply the aggregate function on.</param>
		''' <param name="expressionToExecute">Expression to execute, if field has to be aliased.</param>
		''' <param name="aggregateToApply">Aggregate function to execute, not None. If set to none, the expression in expressionToExecute is applied. In that case the user has to make sure the aggregate result is of the same type as the field type.</param>
		''' <param name="Filter">Extra filter to limit the collection. Can be Nothing.</param>
		''' <param name="groupByClause">Contains the fields to perform the group upon.</param>
		''' <returns>the aggregate value calculated by the database for the field specified, as the aggregate function specified. The value is returned as an object instance and should be casted to the actual type by the caller.</returns>
		Public Overloads Function GetScalar(ByVal fieldIndex As ConfigSistemaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' This overload passes Nothing for relations. Use the six-argument overload when
			' Filter needs joins.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Retrieves a scalar value after executing an aggregate function on the database</summary>
		''' <param name="fieldIndex">Field to apply the aggregate function on.</param>
		''' <param name="expressionToExecute">Expression to execute, if field has to be aliased.</param>
		''' <param name="aggregateToApply">Aggregate function to execute, not None. If set to none, the expression in expressionToExecute is applied. In that case the user has to make sure the aggregate result is of the same type as the field type.</param>
		''' <param name="Filter">Extra filter to limit the collection. Can be Nothing.</param>
		''' <param name="relations">Extra Join filter to limit the joins specified to the Filter.</param>
		''' <param name="groupByClause">Contains the fields to perform the group upon.</param>
		''' <returns>the aggregate value calculated by the database for the field specified, as the aggregate function specified. The value is returned as an object instance and should be casted to the actual type by the caller.</returns>
		Public Overridable Overloads Function GetScalar(ByVal fieldIndex As ConfigSistemaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' A single field is selected, so one aggregate value comes back.
			Dim fieldsToSelect As New EntityFields(1)
			fieldsToSelect(0) = EntityFieldFactory.Create(fieldIndex)
			' The field's own expression survives only when expressionToExecute is Nothing. Any
			' expression passed in replaces it.
			if fieldsToSelect(0).ExpressionToApply is nothing OrElse expressionToExecute isNot Nothing
				fieldsToSelect(0).ExpressionToApply = expressionToExecute
			End If
			' Passing AggregateFunction.None keeps any aggregate already set on the field. For
			' example, if the field is preset to Max and the caller passes None, Max is used, but
			' if the caller passes Avg, Avg is used.
			If fieldsToSelect(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fieldsToSelect(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As ConfigSistemaDAO = DAOFactory.CreateConfigSistemaDAO()
            ' Runs within this collection's Transaction, if one is set.
            return dao.GetScalar(fieldsToSelect, Transaction, Filter, relations, groupByClause)
		End Function


        ''' <summary>
        ''' Supplies the ConfigSistema DAO to the base class.
        ''' </summary>
        Protected Overrides Function CreateDAOInstance() As IDao
            Return DAOFactory.CreateConfigSistemaDAO
        End Function

        ''' <summary>
        ''' Transactions started from this collection use the project's Transaction type with the
        ''' given isolation level and name.
        ''' </summary>
        Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
            Return New Transaction(levelOfIsolation, name)
        End Function

	End Class

End Namespace
