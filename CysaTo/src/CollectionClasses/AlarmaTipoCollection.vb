Imports System
Imports System.Data
Imports System.Collections
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses


Namespace CollectionClasses

	''' <summary>
	''' Collection class for storing and retrieving 'AlarmaTipoEntity' instances
	''' </summary>
	<Serializable()>  _
	Public Class AlarmaTipoCollection
		Inherits EntityCollectionBase(Of AlarmaTipoEntity)

		''' <summary>CTor: Creates a new AlarmaTipoCollection.</summary>
		Public Sub New()
			' The entities this collection builds during a fetch come from this factory, because
			' every DAO call below receives EntityFactoryToUse. The default constructor fixes that
			' factory to AlarmaTipoEntityFactory.
			MyBase.New(New AlarmaTipoEntityFactory())
		End Sub

		''' <summary>CTor: Creates a new AlarmaTipoCollection.</summary>
		Public Sub New(ByVal initialContents As IList(Of AlarmaTipoEntity))
			MyBase.New(New AlarmaTipoEntityFactory())
			' initialContents is added after the base is built with its factory. Those items stay
			' in the collection until a GetMulti call clears it, or remain alongside later results
			' when SuppressClearInGetMulti is set.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>CTor: Creates a new AlarmaTipoCollection.</summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The caller's factory replaces AlarmaTipoEntityFactory for every later fetch. The
			' collection is typed to AlarmaTipoEntity, so the factory is expected to produce that
			' type.
			MyBase.New(entityFactoryToUse)
		End Sub		

		''' <summary> CTor. Used during deserialization.</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The serialization infrastructure calls this constructor when the collection is
			' deserialized, so its signature has to stay as it is.
			MyBase.New(info,context)
			
		End Sub

		''' <summary>Retrieves in this collection all AlarmaTipoEntity which are related via a relation of type 'm:n' with the passed in AlarmaIconEntity. </summary>
		''' <param name="alarmaIconInstance">AlarmaIconEntity for which related AlarmaTipoEntity s need to be fetched.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(ByVal alarmaIconInstance As IEntity) As Boolean
			' The short overloads read MaxNumberOfItemsToReturn and SortClauses from this
			' collection's own properties. Setting those beforehand changes what this call
			' returns. Page number and page size are both passed as 0.
			Return GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(alarmaIconInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this collection all AlarmaTipoEntity which are related via a relation of type 'm:n' with the passed in AlarmaIconEntity. </summary>
		''' <param name="alarmaIconInstance">AlarmaIconEntity for which related AlarmaTipoEntity s need to be fetched.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. One or more sort clauses can be supplied. If no sort clauses are specified the order is random</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(ByVal alarmaIconInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Only the page values are defaulted here, both to 0. The caller's limit and sort
			' replace the collection's properties for this call only.
			Return GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(alarmaIconInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this collection all AlarmaTipoEntity which are related via a relation of type 'm:n' with the passed in AlarmaIconEntity. </summary>
		''' <param name="alarmaIconInstance">AlarmaIconEntity for which related AlarmaTipoEntity s need to be fetched.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. One or more sort clauses can be supplied. If no sort clauses are specified the order is random</param>
		''' <param name="pageNumber">Page number to retrieve.</param>
		''' <param name="pageSize">Page size of the result page.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(ByVal alarmaIconInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Unless SuppressClearInGetMulti is set, the current contents are dropped before the
			' fetch. With it set, results are appended, so repeating the call for the same
			' AlarmaIcon can leave duplicates in the collection.
			If Not SuppressClearInGetMulti Then
				Me.Clear()
			End If
			' A new DAO is created on every call, so no state carries over between fetches.
			Dim dao As AlarmaTipoDAO = DAOFactory.CreateAlarmaTipoDAO()
			' The collection's Transaction is passed so the read joins any transaction this
			' collection takes part in. Me is the list the DAO fills.
			Return dao.GetMultiUsingAlarmaIconCollectionViaAlarma(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, alarmaIconInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this collection all AlarmaTipoEntity which are related via a relation of type 'm:n' with the passed in AlarmaIconEntity. Uses a prefetch path definition.</summary>
		''' <param name="alarmaIconInstance">AlarmaIconEntity for which related AlarmaTipoEntity s need to be fetched.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(ByVal alarmaIconInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The prefetch overloads have no page parameters. Related entities described by the
			' path are loaded in the same call.
			Return GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(alarmaIconInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this collection all AlarmaTipoEntity which are related via a relation of type 'm:n' with the passed in AlarmaIconEntity. Uses a prefetch path definition.</summary>
		''' <param name="alarmaIconInstance">AlarmaIconEntity for which related AlarmaTipoEntity s need to be fetched.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. One or more sort clauses can be supplied. If no sort clauses are specified the order is random</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overridable Function GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(ByVal alarmaIconInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The same clear-or-append rule applies. The clear has to run before the DAO call,
			' otherwise the fresh results would be discarded with the old ones.
			If Not SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As AlarmaTipoDAO = DAOFactory.CreateAlarmaTipoDAO()
			' The transaction, target collection and factory are passed the same way as in the
			' paged overload. Only the prefetch path differs.
			Return dao.GetMultiUsingAlarmaIconCollectionViaAlarma(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, alarmaIconInstance, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this collection all AlarmaTipoEntity which are related via a relation of type 'm:n' with the passed in EmpresaEntity. </summary>
		''' <param name="empresaInstance">EmpresaEntity for which related AlarmaTipoEntity s need to be fetched.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaAlarma(ByVal empresaInstance As IEntity) As Boolean
			' This mirrors the AlarmaIcon overloads for the Empresa link. The collection's limit
			' and sort are used, and paging is passed as 0 and 0.
			Return GetMultiManyToManyUsingEmpresaCollectionViaAlarma(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this collection all AlarmaTipoEntity which are related via a relation of type 'm:n' with the passed in EmpresaEntity. </summary>
		''' <param name="empresaInstance">EmpresaEntity for which related AlarmaTipoEntity s need to be fetched.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. One or more sort clauses can be supplied. If no sort clauses are specified the order is random</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaAlarma(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Only the page values are defaulted here, both to 0.
			Return GetMultiManyToManyUsingEmpresaCollectionViaAlarma(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this collection all AlarmaTipoEntity which are related via a relation of type 'm:n' with the passed in EmpresaEntity. </summary>
		''' <param name="empresaInstance">EmpresaEntity for which related AlarmaTipoEntity s need to be fetched.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. One or more sort clauses can be supplied. If no sort clauses are specified the order is random</param>
		''' <param name="pageNumber">Page number to retrieve.</param>
		''' <param name="pageSize">Page size of the result page.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaAlarma(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Results are appended instead of replacing the contents when SuppressClearInGetMulti
			' is set. Repeating the call for the same Empresa can then leave duplicates.
			If Not SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As AlarmaTipoDAO = DAOFactory.CreateAlarmaTipoDAO()
			' The read runs under this collection's Transaction and fills Me.
			Return dao.GetMultiUsingEmpresaCollectionViaAlarma(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this collection all AlarmaTipoEntity which are related via a relation of type 'm:n' with the passed in EmpresaEntity. Uses a prefetch path definition.</summary>
		''' <param name="empresaInstance">EmpresaEntity for which related AlarmaTipoEntity s need to be fetched.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaAlarma(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The collection's own MaxNumberOfItemsToReturn and SortClauses are used together with
			' the prefetch path.
			Return GetMultiManyToManyUsingEmpresaCollectionViaAlarma(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this collection all AlarmaTipoEntity which are related via a relation of type 'm:n' with the passed in EmpresaEntity. Uses a prefetch path definition.</summary>
		''' <param name="empresaInstance">EmpresaEntity for which related AlarmaTipoEntity s need to be fetched.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. One or more sort clauses can be supplied. If no sort clauses are specified the order is random</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaAlarma(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The clear has to precede the fetch, or the new rows would be removed with the old
			' ones.
			If Not SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As AlarmaTipoDAO = DAOFactory.CreateAlarmaTipoDAO()
			Return dao.GetMultiUsingEmpresaCollectionViaAlarma(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, empresaInstance, prefetchPathToUse)
		End Function		

		''' <summary>Retrieves the rows of this type which match the given filter as a DataTable. If no filter is specified, all rows of the table are returned.</summary>
		''' <param name="selectFilter">Optional filter to limit the rows returned. If not specified or null, all rows are returned.</param>
		''' <param name="maxNumberOfItemsToReturn">May be used to optimize the query: the query will be instructed to return at most the specified number of items. Specify 0 (default) to ignore this limit</param>
		''' <param name="sortClauses">may be used to optimize the query: the query will be instructed to sort the result on the server. Specify Nothing to ignore this parameter</param>
		''' <returns>DataTable with the matching rows</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
			' Nothing is passed for relations, so no related tables are walked. Page number and
			' page size are both 0.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves the rows of this type which match the given filter as a DataTable. If no filter is specified, all rows of the table are returned.</summary>
		''' <param name="selectFilter">Optional filter to limit the rows returned. If not specified or null, all rows are returned.</param>
		''' <param name="maxNumberOfItemsToReturn">May be used to optimize the query: the query will be instructed to return at most the specified number of items. Specify 0 (default) to ignore this limit</param>
		''' <param name="sortClauses">may be used to optimize the query: the query will be instructed to sort the result on the server. Specify Nothing to ignore this parameter</param>
		''' <param name="relations">hierarchical set of relations to walk in the query to construct result sets.</param>
		''' <returns>DataTable with the matching rows</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' Only paging is defaulted here, to 0 and 0.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Retrieves the rows of this type which match the given filter as a DataTable. If no filter is specified, all rows of the table are returned.</summary>
		''' <param name="selectFilter">Optional filter to limit the rows returned. If not specified or null, all rows are returned.</param>
		''' <param name="maxNumberOfItemsToReturn">May be used to optimize the query: the query will be instructed to return at most the specified number of items. Specify 0 (default) to ignore this limit</param>
		''' <param name="sortClauses">may be used to optimize the query: the query will be instructed to sort the result on the server. Specify Nothing to ignore this parameter</param>
		''' <param name="relations">hierarchical set of relations to walk in the query to construct result sets.</param>
		''' <param name="pageNumber">Page number to retrieve.</param>
		''' <param name="pageSize">Page size of the result page.</param>
		''' <returns>DataTable with the matching rows</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' This method is Shared and has no collection, so no Transaction is handed to the DAO,
			' unlike the instance methods. The read does not take part in a transaction held by
			' any collection.
			Dim dao As AlarmaTipoDAO = DAOFactory.CreateAlarmaTipoDAO()
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function	

		''' <summary>Calculates a scalar value based on the function and specified field given, on the table represented by this collection, filtered by the specified filter.</summary>
		''' <param name="fieldIndex">Index of the field of which a scalar value has to be calculated.</param>
		''' <param name="aggregateToApply">Aggregate function to apply</param>
		''' <returns>the calculated scalar value</returns>
		Public Function GetScalar(ByVal fieldIndex As AlarmaTipoFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' No expression, filter, relations or grouping are passed. Only the field and the
			' aggregate shape the query.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function
		
		''' <summary>Calculates a scalar value based on the function and specified field given, on the table represented by this collection, filtered by the specified filter.</summary>
		''' <param name="fieldIndex">Index of the field of which a scalar value has to be calculated.</param>
		''' <param name="expressionToExecute">Expression to execute</param>
		''' <param name="aggregateToApply">Aggregate function to apply</param>
		''' <returns>the calculated scalar value</returns>
		Public Function GetScalar(ByVal fieldIndex As AlarmaTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			' Filter, relations and grouping are all passed as Nothing.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function
		
		''' <summary>Calculates a scalar value based on the function and specified field given, on the table represented by this collection, filtered by the specified filter.</summary>
		''' <param name="fieldIndex">Index of the field of which a scalar value has to be calculated.</param>
		''' <param name="expressionToExecute">Expression to execute</param>
		''' <param name="aggregateToApply">Aggregate function to apply</param>
		''' <param name="Filter">Predicate to filter the elements for the scalar value</param>
		''' <returns>the calculated scalar value</returns>
		Public Function GetScalar(ByVal fieldIndex As AlarmaTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			' Relations and grouping are passed as Nothing.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function
		
		''' <summary>Calculates a scalar value based on the function and specified field given, on the table represented by this collection, filtered by the specified filter.</summary>
		''' <param name="fieldIndex">Index of the field of which a scalar value has to be calculated.</param>
		''' <param name="expressionToExecute">Expression to execute</param>
		''' <param name="aggregateToApply">Aggregate function to apply</param>
		''' <param name="Filter">Predicate to filter the elements for the scalar value</param>
		''' <param name="groupByClause">GroupByCollection object with the fields to group the resultset on. Handy to use in conjunction with aggregate functions</param>
		''' <returns>the calculated scalar value</returns>
		Public Function GetScalar(ByVal fieldIndex As AlarmaTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' Relations go in the fifth position as Nothing and grouping in the sixth. Swapping
			' them would not type-check, because the two parameters have different types.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function
		
		''' <summary>Calculates a scalar value based on the function and specified field given, on the table represented by this collection, filtered by the specified filter.</summary>
		''' <param name="fieldIndex">Index of the field of which a scalar value has to be calculated.</param>
		''' <param name="expressionToExecute">Expression to execute</param>
		''' <param name="aggregateToApply">Aggregate function to apply</param>
		''' <param name="Filter">Predicate to filter the elements for the scalar value</param>
		''' <param name="relations">hierarchical set of relations to walk in the query to construct result sets.</param>
		''' <param name="groupByClause">GroupByCollection object with the fields to group the resultset on. Handy to use in conjunction with aggregate functions</param>
		''' <returns>the calculated scalar value</returns>
		''' <exception cref="ArgumentException">When <em>fieldIndex</em> is not mapped onto a type in the hierarchy walked, a ArgumentException will be thrown.</exception>
		Public Overridable Function GetScalar(ByVal fieldIndex As AlarmaTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' A scalar query returns one value, so exactly one field is built. fields(0) is its
			' only slot.
			Dim fields As IEntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' A caller expression replaces whatever the new field already carries. Passing Nothing
			' keeps the field's own expression.
			if (fields(0).ExpressionToApply Is Nothing) OrElse (expressionToExecute IsNot Nothing) Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' Aggregates follow the same precedence. For example, aggregateToApply Sum sets Sum,
			' while None keeps the field's existing function, which stays None if it had none.
			if (fields(0).AggregateFunctionToApply = AggregateFunction.None) OrElse (aggregateToApply <> AggregateFunction.None) Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As AlarmaTipoDAO = DAOFactory.CreateAlarmaTipoDAO()
			' The aggregate runs under this collection's Transaction, together with the filter,
			' relations and grouping supplied.
			Return dao.GetScalar(fields, Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Base-class code that needs a DAO calls this method. It has to return the AlarmaTipo
			' DAO so those operations address this entity.
			Return DAOFactory.CreateAlarmaTipoDAO()
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			' Transactions started through the base class are of the HelperClasses.Transaction
			' type, created with the requested isolation level and name.
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

	End Class
	
End Namespace
