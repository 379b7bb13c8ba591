Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Runtime.Serialization
Imports System
Imports System.Data
Imports System.Collections
Imports System.Collections.Generic

Namespace CollectionClasses
	''' <summary>
	''' Entity collection of UsuarioCamposEmpresaMasterEntity. Each fetch, scalar query and
	''' DataTable read creates a fresh UsuarioCamposEmpresaMasterDAO. Instance methods pass
	''' MyBase.Transaction so they take part in the collection's current transaction.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposEmpresaMasterCollection
		Inherits EntityCollectionBase(Of UsuarioCamposEmpresaMasterEntity)

#Region "Class Member Declarations"
#End Region

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' CTor
		''' </summary>
		''' <remarks></remarks>
		''' <history>
		''' 	[LLBGenPro]	Created
		''' </history>
		''' -----------------------------------------------------------------------------
		Public Sub New()
			MyBase.New(New UsuarioCamposEmpresaMasterEntityFactory())
		End Sub

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' CTor
		''' </summary>
		''' <remarks></remarks>
		''' <history>
		''' 	[LLBGenPro]	Created
		''' </history>
		''' -----------------------------------------------------------------------------
		Public Sub New(ByVal initialContents As IList(Of UsuarioCamposEmpresaMasterEntity))
			MyBase.New(New UsuarioCamposEmpresaMasterEntityFactory())
			' The base constructor runs first so the factory is in place before AddRange. The
			' given entities are only added in memory; nothing is fetched or saved here.
			Me.AddRange(initialContents)
		End Sub

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' CTor
		''' </summary>
		''' <remarks></remarks>
		''' <history>
		''' 	[LLBGenPro]	Created
		''' </history>
		''' -----------------------------------------------------------------------------
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' Whatever factory is given becomes MyBase.EntityFactoryToUse. The many-to-many
			' fetches hand it to the DAO to build each fetched entity.
			MyBase.New(entityFactoryToUse)
		End Sub

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' CTor for deserialization
		''' </summary>
		''' <remarks></remarks>
		''' <history>
		''' 	[LLBGenPro]	Created
		''' </history>
		''' -----------------------------------------------------------------------------
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' Needed for deserialization of a Serializable type that keeps its state in the base
			' class. Removing it makes deserializing this collection fail.
			MyBase.New(info, context)
		End Sub

#Region "Custom Methods"
		''' -----------------------------------------------------------------------------
		''' <summary>Fetches in this Entity Collection all entities which are related
		''' to the passed in entity via the relation which sits on table: UsuarioCamposEmpresaMasterEmpresa and
		''' on table UsuarioCamposEmpresaMaster via the FK / PK relations as defined in that table.</summary>
		''' <param name="empresaInstance">Instance of an Entity with which related entities have to be retrieved.</param>
		''' <remarks>That is, starting from <paramref name="empresaInstance"/> relations with UsuarioCamposEmpresaMasterEmpresa are followed until UsuarioCamposEmpresaMaster is found
		''' . The entities fetched in this Collection will have a relation to UsuarioCamposEmpresaMaster entities
		''' SQL code will be generated to perform the fetch. The SQL code will fetch the set on 'UsuarioCamposEmpresaMasterEmpresa' with 
		''' TableType.Fresh</remarks>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal empresaInstance As IEntity) As Boolean
			' Uses the collection's own MaxNumberOfItemsToReturn and SortClauses and passes 0 for
			' both page arguments. This is the same value every non-paged overload here uses.
			Return GetMultiManyToManyUsingEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' -----------------------------------------------------------------------------
		''' <summary>Fetches in this Entity Collection all entities which are related
		''' to the passed in entity via the relation which sits on table: UsuarioCamposEmpresaMasterEmpresa and
		''' on table UsuarioCamposEmpresaMaster via the FK / PK relations as defined in that table.</summary>
		''' <param name="empresaInstance">Instance of an Entity with which related entities have to be retrieved.</param>
		''' <remarks>That is, starting from <paramref name="empresaInstance"/> relations with UsuarioCamposEmpresaMasterEmpresa are followed until UsuarioCamposEmpresaMaster is found
		''' . The entities fetched in this Collection will have a relation to UsuarioCamposEmpresaMaster entities
		''' SQL code will be generated to perform the fetch. The SQL code will fetch the set on 'UsuarioCamposEmpresaMasterEmpresa' with 
		''' TableType.Fresh</remarks>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			' Caller supplies the limit and sort; the page arguments stay 0 as in the overload
			' above.
			Return GetMultiManyToManyUsingEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Fetches in this Entity Collection all entities which are related
		''' to the passed in entity via the relation which sits on table: UsuarioCamposEmpresaMasterEmpresa and
		''' on table UsuarioCamposEmpresaMaster via the FK / PK relations as defined in that table.</summary>
		''' <param name="empresaInstance">Instance of an Entity with which related entities have to be retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return</param>
		''' <param name="sortClauses">Sort specification</param>
		''' <param name="pageNumber">The page to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <remarks>That is, starting from <paramref name="empresaInstance"/> relations with UsuarioCamposEmpresaMasterEmpresa are followed until UsuarioCamposEmpresaMaster is found
		''' . The entities fetched in this Collection will have a relation to UsuarioCamposEmpresaMaster entities
		''' SQL code will be generated to perform the fetch. The SQL code will fetch the set on 'UsuarioCamposEmpresaMasterEmpresa' with 
		''' TableType.Fresh</remarks>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Unless SuppressClearInGetMulti is set, the current contents are dropped first, so
			' the collection holds only this fetch's result. With it set, the DAO adds fetched
			' entities to whatever is already here, and repeated calls can accumulate the same
			' rows more than once.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As UsuarioCamposEmpresaMasterDAO = DAOFactory.CreateUsuarioCamposEmpresaMasterDAO()
			' The DAO takes its arguments in a different order from this method: transaction and
			' target collection first, then limit, sort and entity factory, then empresaInstance
			' and the page arguments. Keep that order when editing. The DAO fills Me directly,
			' using MyBase.Transaction so the read joins the collection's current transaction, if
			' any.
			Return dao.GetMultiUsingEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
		End Function

		''' -----------------------------------------------------------------------------
		''' <summary>Fetches in this Entity Collection all entities which are related
		''' to the passed in entity via the relation which sits on table: UsuarioCamposEmpresaMasterEmpresa and
		''' on table UsuarioCamposEmpresaMaster via the FK / PK relations as defined in that table.</summary>
		''' <param name="empresaInstance">Instance of an Entity with which related entities have to be retrieved.</param>
		''' <remarks>That is, starting from <paramref name="empresaInstance"/> relations with UsuarioCamposEmpresaMasterEmpresa are followed until UsuarioCamposEmpresaMaster is found
		''' . The entities fetched in this Collection will have a relation to UsuarioCamposEmpresaMaster entities
		''' SQL code will be generated to perform the fetch. The SQL code will fetch the set on 'UsuarioCamposEmpresaMasterEmpresa' with 
		''' TableType.Fresh</remarks>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Falls back to the collection's own limit and sort, then goes to the prefetch
			' overload rather than the paged one.
			Return GetMultiManyToManyUsingEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Fetches in this Entity Collection all entities which are related
		''' to the passed in entity via the relation which sits on table: UsuarioCamposEmpresaMasterEmpresa and
		''' on table UsuarioCamposEmpresaMaster via the FK / PK relations as defined in that table.</summary>
		''' <param name="empresaInstance">Instance of an Entity with which related entities have to be retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return</param>
		''' <param name="sortClauses">Sort specification</param>
		''' <remarks>That is, starting from <paramref name="empresaInstance"/> relations with UsuarioCamposEmpresaMasterEmpresa are followed until UsuarioCamposEmpresaMaster is found
		''' . The entities fetched in this Collection will have a relation to UsuarioCamposEmpresaMaster entities
		''' SQL code will be generated to perform the fetch. The SQL code will fetch the set on 'UsuarioCamposEmpresaMasterEmpresa' with 
		''' TableType.Fresh</remarks>
		Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The clear rule matches the paged overload: contents go unless
			' SuppressClearInGetMulti is set.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As UsuarioCamposEmpresaMasterDAO = DAOFactory.CreateUsuarioCamposEmpresaMasterDAO()
			' Same as the paged overload, but calls the DAO overload that takes a prefetch path
			' instead of page arguments. Prefetching and paging are not combined in one call.
			Return dao.GetMultiUsingEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
		End Function

		''' <summary>Fetches all entities of type UsuarioCamposEmpresaMasterEntity directly into a DataTable. It will act as a filtered query against the database, the resultset is filtered through <paramref name="selectFilter"/>.</summary>
		''' <param name="selectFilter">Predicate to use as filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return. If 0 or negative, the amount of rows is limited to 25 by default.</param>
		''' <param name="sortClauses">Sort clauses, if any. Can be Nothing.</param>
		''' <returns>Filled DataTable</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' Passes Nothing for relations and 0 for both page arguments, so only the filter,
			' limit and sort shape the query.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' -----------------------------------------------------------------------------
		''' <summary>Fetches all entities of type UsuarioCamposEmpresaMasterEntity directly into a DataTable. It will act as a filtered query against the database, the resultset is filtered through <paramref name="selectFilter"/>.</summary>
		''' <param name="selectFilter">Predicate to use as filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return. If 0 or negative, the amount of rows is limited to 25 by default.</param>
		''' <param name="sortClauses">Sort clauses, if any. Can be Nothing.</param>
		''' <param name="relations">Relations to walk</param>
		''' <returns>Filled DataTable</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' Relations are walked as given; page arguments stay 0.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function


		''' -----------------------------------------------------------------------------
		''' <summary>Fetches all entities of type UsuarioCamposEmpresaMasterEntity directly into a DataTable. It will act as a filtered query against the database, the resultset is filtered through <paramref name="selectFilter"/>.</summary>
		''' <param name="selectFilter">Predicate to use as filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return. If 0 or negative, the amount of rows is limited to 25 by default.</param>
		''' <param name="sortClauses">Sort clauses, if any. Can be Nothing.</param>
		''' <param name="relations">Relations to walk</param>
		''' <param name="pageNumber">The page to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>Filled DataTable</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' Shared, so none of the collection's state applies: no transaction, entity factory,
			' clear setting or default sort. Nothing is added to any collection; the rows only
			' exist in the returned table.
			Dim dao As UsuarioCamposEmpresaMasterDAO = DAOFactory.CreateUsuarioCamposEmpresaMasterDAO()
			' The DAO expects limit and sort before selectFilter, the reverse of this method's
			' parameter order.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

#End Region

#Region "Custom Methods"
		''' <summary>Retrieves in the calling UsuarioCamposEmpresaMasterCollection object an aggregate value, calculated by the aggregate function passed in
		''' , of a property mapped on the fieldIndex passed in. It will apply the aggregateFunction on the values of the property targetted by the fieldIndex
		''' .</summary>
		''' <param name="fieldIndex">Fieldindex of the field of which the data has to be retrieved</param>
		''' <param name="aggregateToApply">Aggregate function to apply on the values.</param>
		''' <returns>the calculated aggregate value</returns>
		Public Function GetScalar(  ByVal fieldIndex As UsuarioCamposEmpresaMasterFieldIndex,  ByVal aggregateToApply As AggregateFunction) As Object
			' Only the aggregate is set. Expression, filter, relations and group-by are all
			' Nothing, so the whole table is aggregated.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing )
		End Function

		''' <summary>Retrieves in the calling UsuarioCamposEmpresaMasterCollection object an aggregate value, calculated by the aggregate function passed in
		''' , of a property mapped on the fieldIndex passed in. It will apply the aggregateFunction on the values of the property targetted by the fieldIndex
		''' . It uses the expression passed in to perform the aggregate calculation with.</summary>
		''' <param name="fieldIndex">Fieldindex of the field of which the data has to be retrieved</param>
		''' <param name="expressionToExecute">The expression to execute on the server.</param>
		''' <returns>the calculated aggregate value</returns>
		Public Function GetScalar(  ByVal fieldIndex As UsuarioCamposEmpresaMasterFieldIndex,  ByVal expressionToExecute As IExpression,  ByVal aggregateToApply As AggregateFunction) As Object
			' Adds an expression; filter, relations and group-by stay Nothing.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing )
		End Function

		''' <summary>Retrieves in the calling UsuarioCamposEmpresaMasterCollection object an aggregate value, calculated by the aggregate function passed in
		''' , of a property mapped on the fieldIndex passed in. It will apply the aggregateFunction on the values of the property targetted by the fieldIndex
		''' .</summary>
		''' <param name="fieldIndex">Fieldindex of the field of which the data has to be retrieved</param>
		''' <param name="expressionToExecute">The expression to execute on the server.</param>
		''' <param name="aggregateToApply">Aggregate function to apply on the values.</param>
		''' <param name="Filter">Predicate expression which will be used as a filter for the aggregate query</param>
		''' <returns>the calculated aggregate value</returns>
		''' <remarks>Filter predicateExpression can contain FieldCompareValuePredicate elements targetting fields which aren't directly supported by the source 'Table' object,
		''' because of the inheritance scheme stated in that source object. All other predicates have to be directly supported. If not, an exception is thrown.</remarks>
		Public Function GetScalar(  ByVal fieldIndex As UsuarioCamposEmpresaMasterFieldIndex,  ByVal expressionToExecute As IExpression,  ByVal aggregateToApply As AggregateFunction,  ByVal Filter As IPredicate) As Object
			' Filter only; relations and group-by stay Nothing.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing )
		End Function

		''' <summary>Retrieves in the calling UsuarioCamposEmpresaMasterCollection object an aggregate value, calculated by the aggregate function passed in
		''' , of a property mapped on the fieldIndex passed in. It will apply the aggregateFunction on the values of the property targetted by the fieldIndex
		''' .</summary>
		''' <param name="fieldIndex">Fieldindex of the field of which the data has to be retrieved</param>
		''' <param name="expressionToExecute">The expression to execute on the server.</param>
		''' <param name="aggregateToApply">Aggregate function to apply on the values.</param>
		''' <param name="Filter">Predicate expression which will be used as a filter for the aggregate query</param>
		''' <param name="groupByClause">Group specifications</param>
		''' <returns>the calculated aggregate value</returns>
		''' <remarks>Filter predicateExpression can contain FieldCompareValuePredicate elements targetting fields which aren't directly supported by the source 'Table' object,
		''' because of the inheritance scheme stated in that source object. All other predicates have to be directly supported. If not, an exception is thrown.</remarks>
		Public Function GetScalar(  ByVal fieldIndex As UsuarioCamposEmpresaMasterFieldIndex,  ByVal expressionToExecute As IExpression,  ByVal aggregateToApply As AggregateFunction,  ByVal Filter As IPredicate,  ByVal groupByClause As IGroupByCollection) As Object
			' Nothing goes in the fifth slot, relations, and groupByClause moves to the sixth.
			' Swapping them would pass a group-by collection where relations are expected.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Retrieves in the calling UsuarioCamposEmpresaMasterCollection object an aggregate value, calculated by the aggregate function passed in
		''' , of a property mapped on the fieldIndex passed in. It will apply the aggregateFunction on the values of the property targetted by the fieldIndex
		''' .</summary>
		''' <param name="fieldIndex">Fieldindex of the field of which the data has to be retrieved</param>
		''' <param name="expressionToExecute">The expression to execute on the server.</param>
		''' <param name="aggregateToApply">Aggregate function to apply on the values.</param>
		''' <param name="Filter">Predicate expression which will be used as a filter for the aggregate query</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <param name="groupByClause">Group specifications</param>
		''' <returns>the calculated aggregate value</returns>
		''' <remarks>Filter predicateExpression can contain FieldCompareValuePredicate elements targetting fields which aren't directly supported by the source 'Table' object,
		''' because of the inheritance scheme stated in that source object. All other predicates have to be directly supported. If not, an exception is thrown.</remarks>
		Public Overridable Function GetScalar(  ByVal fieldIndex As UsuarioCamposEmpresaMasterFieldIndex,  ByVal expressionToExecute As IExpression,  ByVal aggregateToApply As AggregateFunction,  ByVal Filter As IPredicate,  ByVal relations As IRelationCollection,  ByVal groupByClause As IGroupByCollection) As Object
			' A field set of exactly one entry, so the query selects a single value: the aggregate
			' or expression over that one column.
			Dim fields As New EntityFields(1)
			' The field is built from the index alone, so any expression or aggregate it carries
			' comes from its definition, not from this call. The two checks below decide which one
			' wins.
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' Keeps any expression the field already carries when expressionToExecute is Nothing.
			' A non-Nothing argument always replaces it. For example, a field with preset
			' expression E called with Nothing runs E, and called with X runs X.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' Aggregates follow the same rule. Passing AggregateFunction.None keeps an aggregate
			' already on the field, and any other value overrides it. For example, a preset Sum
			' with None passed still sums, while passing Count counts.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As UsuarioCamposEmpresaMasterDAO = DAOFactory.CreateUsuarioCamposEmpresaMasterDAO()
			' Runs under the collection's current transaction and returns the raw value as Object.
			' Callers cast it, and must expect a database null when no row matches, depending on
			' the aggregate.
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function


#End Region

#Region "Custom DAO event handlers"
		''' <summary>
		''' CreateDAOInstance() override which creates DAO instances for the GetMulti###Using###() methods
		''' in this class. Is internally called, when the method is called
		''' </summary>
		''' <returns>DAO instance</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class calls this to get the DAO for its own GetMulti and related
			' operations. It must return a DAO for this entity type.
			Return DAOFactory.CreateUsuarioCamposEmpresaMasterDAO()
		End Function

		''' <summary>
		''' CreateTransaction() override which creates a new Transaction object. Is internally called, when the method is called.
		''' </summary>
		''' <returns>Transaction object instance</returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' Transactions the base class opens on its own are this project's Transaction type,
			' created with the given isolation level and name.
			Return New Transaction(levelOfIsolation, name)
		End Function
		
#End Region

	End Class
End Namespace
