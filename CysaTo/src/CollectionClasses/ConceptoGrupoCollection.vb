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
	''' Collection class for storing and retrieving collections of ConceptoGrupoEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class ConceptoGrupoCollection
        Inherits EntityCollectionBase(Of ConceptoGrupoEntity)

        ''' <summary>
        ''' Uses a new ConceptoGrupoEntityFactory, so entities fetched into this collection are
        ''' built as ConceptoGrupoEntity objects.
        ''' </summary>
        Public Sub New()
            MyBase.New(New ConceptoGrupoEntityFactory())

        End Sub

		''' <summary>
		''' The factory is set before AddRange runs, and the items of initialContents are added in
		''' list order.
		''' </summary>
		Public Sub New(ByVal initialContents As IList(Of ConceptoGrupoEntity))
			MyBase.New(New ConceptoGrupoEntityFactory())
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
        ''' The collection's own MaxNumberOfItemsToReturn and SortClauses are used, with no filter
        ''' and a page number and size of 0.
        ''' </summary>
        Public Overloads Function GetMultiManyToOne(ByVal empresaInstance As IEntity) As Boolean
            Return GetMultiManyToOne(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Nothing, 0, 0)
        End Function

        Public Overloads Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
            Return GetMultiManyToOne(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Filter, 0, 0)
        End Function

        ''' <summary>
        ''' The caller's limit and sort take the place of the collection's own, and page number and
        ''' size stay 0.
        ''' </summary>
        Public Overloads Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn as Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
            Return GetMultiManyToOne(empresaInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
        End Function

		''' <summary>
		''' A Nothing empresaInstance does not give an empty result. The call falls back to a plain
		''' GetMulti on Filter alone, with no relations, so matching rows of every company are
		''' loaded.
		''' </summary>
		Public Overridable Overloads Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn as Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber as Integer, ByVal pageSize as Integer) As Boolean
            Dim dao As ConceptoGrupoDAO
            Dim toReturn As Boolean = False

			toReturn = toReturn Or (Not (empresaInstance Is Nothing))

            If Not toReturn Then
                Return Me.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
            End If
			' The collection is cleared here only on the parent path. With SuppressClearInGetMulti
			' set, fetched rows are added to the entities already held.
			If Not Me.SuppressClearInGetMulti Then
				Me.Clear()
			End If
            dao = DAOFactory.CreateConceptoGrupoDAO()
            ' Fills Me directly inside this collection's Transaction, if one is set, and the
            ' Boolean result comes from the DAO.
            Return dao.GetMulti(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, Filter, empresaInstance, pageNumber, pageSize)
        End Function


        ''' <summary>
        ''' Deletes the company's rows in the database within Me.Transaction. Entities already held
        ''' in this collection are not removed by this code, and the count returned is the one the
        ''' DAO reports.
        ''' </summary>
        Public Overloads Function DeleteMultiManyToOne(ByVal empresaInstance As IEntity) As Integer
            Dim dao As ConceptoGrupoDAO = DAOFactory.CreateConceptoGrupoDAO()
            Return dao.DeleteMulti(Me.Transaction, empresaInstance)
        End Function

        ''' <summary>
        ''' The DAO writes the values of entityWithNewValues to the rows that belong to
        ''' empresaInstance. The collection is not refreshed here.
        ''' </summary>
        Public Overloads Function UpdateMultiManyToOne(ByVal entityWithNewValues As ConceptoGrupoEntity, ByVal empresaInstance As IEntity) As Integer
            Dim dao As ConceptoGrupoDAO = DAOFactory.CreateConceptoGrupoDAO()
            Return dao.UpdateMulti(entityWithNewValues, Me.Transaction, empresaInstance)
        End Function

		''' <summary>
		''' This is Shared, so no collection's Transaction takes part in the query.
		''' </summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn as Int64, ByVal sortClauses As ISortExpression) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn as Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn as Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber as Integer, ByVal pageSize as Integer) As DataTable
			Dim dao As ConceptoGrupoDAO = DAOFactory.CreateConceptoGrupoDAO()
			' The DAO takes its arguments in another order than this method: limit and sort come
			' before the filter.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves a scalar value after executing an aggregate function on the database</summary>
		''' <param name="fieldIndex">Field to apply the aggregate function on.</param>
		''' <param name="aggregateToApply">Aggregate function to execute, not None</param>
		''' <returns>the aggregate value calculated by the database for the field specified, as the aggregate function specified. The value is returned as an object instance and should be casted to the actual type by the caller.</returns>
		Public Overloads Function GetScalar(ByVal fieldIndex As ConceptoGrupoFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value after executing an aggregate function on the database</summary>
		''' <param name="fieldIndex">Field to apply the aggregate function on.</param>
		''' <param name="expressionToExecute">Expression to execute, if field has to be aliased.</param>
		''' <param name="aggregateToApply">Aggregate function to execute, not None. If set to none, the expression in expressionToExecute is applied. In that case the user has to make sure the aggregate result is of the same type as the field type.</param>
		''' <returns>the aggregate value calculated by the database for the field specified, as the aggregate function specified. The value is returned as an object instance and should be casted to the actual type by the caller.</returns>
		Public Overloads Function GetScalar(ByVal fieldIndex As ConceptoGrupoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value after executing an aggregate function on the database</summary>
		''' <param name="fieldIndex">Field to apply the aggregate function on.</param>
		''' <param name="expressionToExecute">Expression to execute, if field has to be aliased.</param>
		''' <param name="aggregateToApply">Aggregate function to execute, not None. If set to none, the expression in expressionToExecute is applied. In that case the user has to make sure the aggregate result is of the same type as the field type.</param>
		''' <param name="Filter">Extra filter to limit the collection. Can be Nothing.</param>
		''' <returns>the aggregate value calculated by the database for the field specified, as the aggregate function specified. The value is returned as an object instance and should be casted to the actual type by the caller.</returns>
		Public Overloads Function GetScalar(ByVal fieldIndex As ConceptoGrupoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value after executing an aggregate function on the database</summary>
		''' <param name="fieldIndex">Field to apply the aggregate function on.</param>
		''' <param name="expressionToExecute">Expression to execute, if field has to be aliased.</param>
		''' <param name="aggregateToApply">Aggregate function to execute, not None. If set to none, the expression in expressionToExecute is applied. In that case the user has to make sure the aggregate result is of the same type as the field type.</param>
		''' <param name="Filter">Extra filter to limit the collection. Can be Nothing.</param>
		''' <param name="groupByClause">Contains the fields to perform the group upon.</param>
		''' <returns>the aggregate value calculated by the database for the field specified, as the aggregate function specified. The value is returned as an object instance and should be casted to the actual type by the caller.</returns>
		Public Overloads Function GetScalar(ByVal fieldIndex As ConceptoGrupoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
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
		Public Overridable Overloads Function GetScalar(ByVal fieldIndex As ConceptoGrupoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' Exactly one field is selected, so the database returns a single aggregate value.
			Dim fieldsToSelect As New EntityFields(1)
			fieldsToSelect(0) = EntityFieldFactory.Create(fieldIndex)
			' The field keeps an expression it already has only when expressionToExecute is
			' Nothing. Any expression passed in replaces it.
			if fieldsToSelect(0).ExpressionToApply is nothing OrElse expressionToExecute isNot Nothing
				fieldsToSelect(0).ExpressionToApply = expressionToExecute
			End If
			' A caller's AggregateFunction.None never clears an aggregate the field already has.
			' For example, if the field is preset to Sum and the caller passes None, Sum stays,
			' but if the caller passes Count, Count is used.
			If fieldsToSelect(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fieldsToSelect(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As ConceptoGrupoDAO = DAOFactory.CreateConceptoGrupoDAO()
            ' Runs within this collection's Transaction, if one is set.
            return dao.GetScalar(fieldsToSelect, Transaction, Filter, relations, groupByClause)
		End Function


        ''' <summary>
        ''' Supplies the ConceptoGrupo DAO to the base class.
        ''' </summary>
        Protected Overrides Function CreateDAOInstance() As IDao
            Return DAOFactory.CreateConceptoGrupoDAO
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
