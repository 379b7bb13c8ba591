Imports System
Imports System.Collections
Imports System.Data
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.RelationClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses


Namespace CollectionClasses

	' __LLBLGENPRO_USER_CODE_REGION_START AdditionalNamespaces
    ' __LLBLGENPRO_USER_CODE_REGION_END

	<Serializable()> _
	Public Class ImportacionCampoCollection 
		Inherits EntityCollectionBase(Of ImportacionCampoEntity)

		' __LLBLGENPRO_USER_CODE_REGION_START CustomCollectionCode
        ' __LLBLGENPRO_USER_CODE_REGION_END

#Region "Class Member Declarations"
		#End Region

		#Region "Constructors"
		''' <summary>Creates a new instance of the ImportacionCampoCollection class.</summary>
		Public Sub New()
			' Entities created by fetches into this collection come from this factory.
			MyBase.New(New ImportacionCampoEntityFactory())
		End Sub
		
		''' <summary>Creates a new instance of the ImportacionCampoCollection class.</summary>
		''' <param name="initialContents">The initial contents of this collection.</param>
		Public Sub New(ByVal initialContents As IList(Of ImportacionCampoEntity))
			' The base must be built with the factory before AddRange, since the base call has to
			' come first in a VB constructor.
			MyBase.New(New ImportacionCampoEntityFactory())
			Me.AddRange(initialContents)
		End Sub

		''' <summary>Creates a new instance of the ImportacionCampoCollection class</summary>
		''' <param name="entityFactoryToUse">The factory to use.</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The supplied factory replaces the default one for every later fetch into this
			' instance.
			MyBase.New(entityFactoryToUse)
		End Sub
		
		''' <summary>Protected constructor, for binary deserialization</summary>
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			' Binary deserialization calls a constructor with exactly this signature. Removing it
			' breaks deserializing this Serializable type.
			MyBase.New(info, context)
		End Sub
		#End Region
		
		#Region "Custom Methods"
		''' <summary>
		''' Retrieves in this ImportacionCampoCollection all ImportacionCampoEntity objects which are related via a relation of type 'm:1' with the passed in ImportacionCampoTipoEntity and with the passed in ImportacionTipoEntity.</summary>
		''' <param name="importacionCampoTipoInstance">ImportacionCampoTipoEntity instance to be used as a filter in the m:1 relation to ImportacionCampoType</param>
		''' <param name="importacionTipoInstance">ImportacionTipoEntity instance to be used as a filter in the m:1 relation to ImportacionType</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal importacionCampoTipoInstance As IEntity, ByVal importacionTipoInstance As IEntity) As Boolean
			' The collection's own limit and sort are used with no extra filter, and page number
			' and size are 0, as in every overload here that takes no paging values.
			Return GetMultiManyToOne(importacionCampoTipoInstance, importacionTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
		End Function

		''' <summary>
		''' Retrieves in this ImportacionCampoCollection all ImportacionCampoEntity objects which are related via a relation of type 'm:1' with the passed in ImportacionCampoTipoEntity and with the passed in ImportacionTipoEntity. Uses the specified filter, limits the number of entities returned to the passed limit and specified sort clauses. </summary>
		''' <param name="importacionCampoTipoInstance">ImportacionCampoTipoEntity instance to be used as a filter in the m:1 relation to ImportacionCampoType</param>
		''' <param name="importacionTipoInstance">ImportacionTipoEntity instance to be used as a filter in the m:1 relation to ImportacionType</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal importacionCampoTipoInstance As IEntity, ByVal importacionTipoInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
			' The collection's own limit and sort are used, with page number and size 0.
			Return GetMultiManyToOne(importacionCampoTipoInstance, importacionTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
		End Function
		
		''' <summary>
		''' Retrieves in this ImportacionCampoCollection all ImportacionCampoEntity objects which are related via a relation of type 'm:1' with the passed in ImportacionCampoTipoEntity and with the passed in ImportacionTipoEntity. Uses the specified filter, limits the number of entities returned to the passed limit and specified sort clauses. </summary>
		''' <param name="importacionCampoTipoInstance">ImportacionCampoTipoEntity instance to be used as a filter in the m:1 relation to ImportacionCampoType</param>
		''' <param name="importacionTipoInstance">ImportacionTipoEntity instance to be used as a filter in the m:1 relation to ImportacionType</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal importacionCampoTipoInstance As IEntity, ByVal importacionTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
			' Page number and size are 0, as in the other overloads here that take no paging
			' values.
			Return GetMultiManyToOne(importacionCampoTipoInstance, importacionTipoInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary>Performs an optimized n:1 query (for prefetch path usage), filtered and returns all matching items related to the property referenced entity object.</summary>
		''' <param name="importacionCampoTipoInstance">ImportacionCampoTipoEntity instance to be used as a filter in the m:1 relation to ImportacionCampoType</param>
		''' <param name="importacionTipoInstance">ImportacionTipoEntity instance to be used as a filter in the m:1 relation to ImportacionType</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Overridable Function GetMultiManyToOne(ByVal importacionCampoTipoInstance As IEntity, ByVal importacionTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' toReturn is not the result here. It records whether at least one related instance
			' was passed, and so chooses between the relation-filtered fetch and the plain one.
			Dim toReturn As Boolean = False
			Dim dao As ImportacionCampoDAO = Nothing
			toReturn = toReturn OrElse (importacionCampoTipoInstance IsNot Nothing)
			toReturn = toReturn OrElse (importacionTipoInstance IsNot Nothing)
            ' With both instances Nothing, only Filter, the limit, the sort and the paging values
            ' reach the query. This branch does not call Clear itself.
            If Not toReturn Then
                Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
            Else
                ' When SuppressClearInGetMulti is set, the entities already in this collection are
                ' left in place before the DAO receives Me.
                If Not SuppressClearInGetMulti Then
                    Me.Clear()
                End If
                dao = DAOFactory.CreateImportacionCampoDAO()
                ' One of the two instances may still be Nothing here, and it is passed on as
                ' given. The collection's Transaction and EntityFactoryToUse go with it, so the
                ' fetch joins any running transaction and builds entities with the factory given
                ' at construction.
                Return dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, importacionCampoTipoInstance, importacionTipoInstance, pageNumber, pageSize)
            End If
		End Function

		''' <summary>
		''' Deletes in bulk all ImportacionCampoEntity objects which are related via a relation of type 'm:1' with the passed in ImportacionCampoTipoEntity and with the passed in ImportacionTipoEntity.
		''' </summary>
		''' <param name="importacionCampoTipoInstance">ImportacionCampoTipoEntity instance to be used as a filter in the m:1 relation to ImportacionCampoType</param>
		''' <param name="importacionTipoInstance">ImportacionTipoEntity instance to be used as a filter in the m:1 relation to ImportacionType</param>
		''' <returns>the amount of deleted rows or -1 if something went wrong.</returns>
		Public Function DeleteMultiManyToOne(ByVal importacionCampoTipoInstance As IEntity, ByVal importacionTipoInstance As IEntity) As Integer
			Dim dao As ImportacionCampoDAO = DAOFactory.CreateImportacionCampoDAO()
			' Both instances, including Nothing ones, reach the DAO unchanged, and the delete runs
			' in this collection's Transaction. The summary documents -1 as the failure result.
			Return dao.DeleteMulti(Transaction, importacionCampoTipoInstance, importacionTipoInstance)
		End Function

		''' <summary>
		''' Updates in bulk all ImportacionCampoEntity objects which are related via a relation of type 'm:1' with the passed in ImportacionCampoTipoEntity and with the passed in ImportacionTipoEntity. The bulk update values are supplied by a ImportacionCampoEntity instance, which is passed as well.
		''' </summary>
		''' <param name="entityWithNewValues">Entity instance which holds the new values which will be used for the update of the entities which are targeted by the called method.</param>
		''' <param name="importacionCampoTipoInstance">ImportacionCampoTipoEntity instance to be used as a filter in the m:1 relation to ImportacionCampoType</param>
		''' <param name="importacionTipoInstance">ImportacionTipoEntity instance to be used as a filter in the m:1 relation to ImportacionType</param>
		''' <returns>the amount of updated rows or -1 if something went wrong.</returns>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As ImportacionCampoEntity, ByVal importacionCampoTipoInstance As IEntity, ByVal importacionTipoInstance As IEntity) As Integer
			Dim dao As ImportacionCampoDAO = DAOFactory.CreateImportacionCampoDAO()
			' Which columns entityWithNewValues writes, and which rows the two instances select,
			' is decided by the DAO. The update runs in this collection's Transaction.
			Return dao.UpdateMulti(entityWithNewValues, Transaction, importacionCampoTipoInstance, importacionTipoInstance)
		End Function

		''' <summary>Retrieves the ImportacionCampo entities which match the specified filter in a DataTable.</summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return.</param>
		''' <param name="sortClauses">The order by clauses.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' With no relations and page number and size 0, only the filter, limit and sort shape
			' the query.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves the ImportacionCampo entities which match the specified filter in a DataTable.</summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return.</param>
		''' <param name="sortClauses">The order by clauses.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' Page number and size are 0, as in the other overloads here that take no paging
			' values.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Retrieves the ImportacionCampo entities which match the specified filter in a DataTable.</summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return.</param>
		''' <param name="sortClauses">The order by clauses.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' This method is Shared, so no collection Transaction exists to pass. The query always
			' runs outside any transaction opened on a collection instance.
			Dim dao As ImportacionCampoDAO = DAOFactory.CreateImportacionCampoDAO()
			' The DAO takes limit, sort and filter in a different order from this method's
			' parameters. Keep the mapping by name when editing.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Performs a scalar query, which selects only 1 value from the persistent storage. The value is returned as the scalar value (object).</summary>
		''' <param name="fieldIndex">Index of the field in the current fieldset to aggregate on and to return the value of.</param>
		''' <param name="aggregateToApply">the aggregate function to apply to the field specified.</param>
		''' <returns>The scalar value returned from the query.</returns>
		Public Function GetScalar(ByVal fieldIndex As ImportacionCampoFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' Expression, filter, relations and grouping are all Nothing, so only the aggregate is
			' applied to the field.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Performs a scalar query, which selects only 1 value from the persistent storage. The value is returned as the scalar value (object).</summary>
		''' <param name="fieldIndex">Index of the field in the current fieldset to aggregate on and to return the value of.</param>
		''' <param name="expressionToExecute">An expression object to execute on the specified field.</param>
		''' <param name="aggregateToApply">the aggregate function to apply to the field specified.</param>
		''' <returns>The scalar value returned from the query.</returns>
		Public Function GetScalar(ByVal fieldIndex As ImportacionCampoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Performs a scalar query, which selects only 1 value from the persistent storage. The value is returned as the scalar value (object).</summary>
		''' <param name="fieldIndex">Index of the field in the current fieldset to aggregate on and to return the value of.</param>
		''' <param name="expressionToExecute">An expression object to execute on the specified field.</param>
		''' <param name="aggregateToApply">the aggregate function to apply to the field specified.</param>
		''' <param name="Filter">The extra filter to use for the query.</param>
		''' <returns>The scalar value returned from the query.</returns>
		Public Function GetScalar(ByVal fieldIndex As ImportacionCampoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Performs a scalar query, which selects only 1 value from the persistent storage. The value is returned as the scalar value (object).</summary>
		''' <param name="fieldIndex">Index of the field in the current fieldset to aggregate on and to return the value of.</param>
		''' <param name="expressionToExecute">An expression object to execute on the specified field.</param>
		''' <param name="aggregateToApply">the aggregate function to apply to the field specified.</param>
		''' <param name="Filter">The extra filter to use for the query.</param>
		''' <param name="groupByClause">The elements to group the selection by. If left to nothing, no group by will be used.</param>
		''' <returns>The scalar value returned from the query.</returns>
		Public Function GetScalar(ByVal fieldIndex As ImportacionCampoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' The fifth argument is relations and the sixth is groupByClause. Nothing fills the
			' relations slot here.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Performs a scalar query, which selects only 1 value from the persistent storage. The value is returned as the scalar value (object).</summary>
		''' <param name="fieldIndex">Index of the field in the current fieldset to aggregate on and to return the value of.</param>
		''' <param name="expressionToExecute">An expression object to execute on the specified field.</param>
		''' <param name="aggregateToApply">the aggregate function to apply to the field specified.</param>
		''' <param name="Filter">The extra filter to use for the query.</param>
		''' <param name="relations">The relations to walk.</param>
		''' <param name="groupByClause">The elements to group the selection by. If left to nothing, no group by will be used.</param>
		''' <returns>The scalar value returned from the query.</returns>
		Public Overridable Function GetScalar(ByVal fieldIndex As ImportacionCampoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' The field set holds exactly one field, so the scalar query selects one value built
			' from fieldIndex.
			Dim fields As EntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' The factory may return a field that already carries an expression, so it is replaced
			' only when it has none or the caller passes one. A Nothing argument never erases a
			' preset expression.
			If CType(fields(0), IEntityFieldCore).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				CType(fields(0), IEntityFieldCore).ExpressionToApply = expressionToExecute
			End If
			' The same rule applies to the aggregate. A field preset with Sum keeps Sum when
			' AggregateFunction.None is passed, and becomes Count when Count is passed.
			If CType(fields(0), IEntityFieldCore).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				CType(fields(0), IEntityFieldCore).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As ImportacionCampoDAO = DAOFactory.CreateImportacionCampoDAO()
			' The scalar query runs in this collection's Transaction when one is set. It does not
			' change the collection's contents.
			Return dao.GetScalar(fields, Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates a new DAO instance for this collection.</summary>
		''' <returns>The new DAO instance.</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class calls this to obtain its DAO. It must return the DAO for this entity
			' type, or base fetches and saves would target another table.
			Return DAOFactory.CreateImportacionCampoDAO()
		End Function

		''' <summary>Creates a new transaction object.</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns>The new transaction.</returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			' The type is qualified because inside this class the bare name Transaction resolves
			' to the inherited property used by the other methods.
			Return New HelperClasses.Transaction(levelOfIsolation, name)
		End Function
		#End Region

	End Class
End Namespace
