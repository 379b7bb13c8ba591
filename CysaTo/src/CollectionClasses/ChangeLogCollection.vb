Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses

Namespace CollectionClasses
	''' <summary>Collection of Entity of type 'ChangeLogEntity'</summary>
	<Serializable()> _
	Public Class ChangeLogCollection
		Inherits EntityCollectionBase(Of CysaTo.EntityClasses.ChangeLogEntity)

		''' <summary>Default constructor.</summary>
		Public Sub New()
			' The default factory produces ChangeLogEntity instances for every fetch made through
			' this collection.
			MyBase.New(New ChangeLogEntityFactory())
		End Sub

		''' <summary>Constructor which takes a list of entities to start with. This list will be copied into this collection. The entities in this collection
		''' are <b>not</b> the same instances as those in the list, but are copies of these entities</summary>
		''' <param name="initialContents">The initial contents of this collection.</param>
		Public Sub New(ByVal initialContents As System.Collections.Generic.IList(Of CysaTo.EntityClasses.ChangeLogEntity))
			MyBase.New(New ChangeLogEntityFactory())
			' This runs after the base constructor, so the factory is already set before the
			' entities are added.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>Constructor which takes a factory to produce the type of entity this collection collects.</summary>
		''' <param name="entityFactoryToUse">The factory to use.</param>
		Public Sub New(ByVal entityFactoryToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			' The factory given here is later handed to the DAO in GetMultiManyToOne, so it
			' decides what kind of instances a fetch creates.
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>Protected constructor for deserialization.</summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The serialization context.</param>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			' The runtime calls this signature when deserializing the serializable collection, and
			' removing it breaks deserialization.
			MyBase.New(info, context)
		End Sub

		''' <summary>Retrieves in this ChangeLogCollection all ChangeLogEntity entities, using a relation of type 'M:1' as the relation to the requested MDInstance.</summary>
		''' <remarks>If the filter produces an empty resultset an empty collection will be returned, thus not an exception. You can test for an empty set by inspection the Count property of the returned collection, which will return 0.</remarks>
		''' <param name="changeLogAccionTipoInstance">MDInstance* of Type AccionTipo which is related to this ChangeLogCollection</param>
		''' <param name="changeLogAreaInstance">MDInstance* of Type Area which is related to this ChangeLogCollection</param>
		''' <param name="empresaInstance">MDInstance* of Type Empresa which is related to this ChangeLogCollection</param>
		''' <param name="usuarioInstance">MDInstance* of Type Usuario which is related to this ChangeLogCollection</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal changeLogAccionTipoInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal changeLogAreaInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal empresaInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal usuarioInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' Uses the limit and sort already set on this collection, with no extra filter. Page
			' number and size 0 leave the result unpaged.
			Return GetMultiManyToOne(changeLogAccionTipoInstance, changeLogAreaInstance, empresaInstance, usuarioInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves in this ChangeLogCollection all ChangeLogEntity entities, using a relation of type 'M:1' as the relation to the requested MDInstance, but also applying the filter found in the parameter Filter. </summary>
		''' <param name="Filter">Extra filter to limit the resultset with.</param>
		''' <param name="changeLogAccionTipoInstance">MDInstance* of Type AccionTipo which is related to this ChangeLogCollection</param>
		''' <param name="changeLogAreaInstance">MDInstance* of Type Area which is related to this ChangeLogCollection</param>
		''' <param name="empresaInstance">MDInstance* of Type Empresa which is related to this ChangeLogCollection</param>
		''' <param name="usuarioInstance">MDInstance* of Type Usuario which is related to this ChangeLogCollection</param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <remarks>If the filter produces an empty resultset an empty collection will be returned, thus not an exception. You can test for an empty set by inspection the Count property of the returned collection, which will return 0.</remarks>
		Public Function GetMultiManyToOne(ByVal changeLogAccionTipoInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal changeLogAreaInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal empresaInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal usuarioInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal Filter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As Boolean
			' Same defaults as the four-argument form, with the caller's filter added.
			Return GetMultiManyToOne(changeLogAccionTipoInstance, changeLogAreaInstance, empresaInstance, usuarioInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Filter, 0, 0)
		End Function

		''' <summary>Retrieves in this ChangeLogCollection all ChangeLogEntity entities, using a relation of type 'M:1' as the relation to the requested MDInstance, but also applying the filter found in the parameter Filter. </summary>
		''' <param name="Filter">Extra filter to limit the resultset with.</param>
		''' <param name="changeLogAccionTipoInstance">MDInstance* of Type AccionTipo which is related to this ChangeLogCollection</param>
		''' <param name="changeLogAreaInstance">MDInstance* of Type Area which is related to this ChangeLogCollection</param>
		''' <param name="empresaInstance">MDInstance* of Type Empresa which is related to this ChangeLogCollection</param>
		''' <param name="usuarioInstance">MDInstance* of Type Usuario which is related to this ChangeLogCollection</param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <param name="sortClauses">SortExpression object which dictates how the resultset of the query execution should be sorted. If sortClause is an empty SortExpression, no sorting will occur.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items that will be returned for this query. If 0, there is no limit.</param>
		''' <remarks>If the filter produces an empty resultset an empty collection will be returned, thus not an exception. You can test for an empty set by inspection the Count property of the returned collection, which will return 0.</remarks>
		Public Function GetMultiManyToOne(ByVal changeLogAccionTipoInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal changeLogAreaInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal empresaInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal usuarioInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal Filter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As Boolean
			' The caller's limit and sort take the place of the collection's own settings, and
			' paging stays off with 0, 0.
			Return GetMultiManyToOne(changeLogAccionTipoInstance, changeLogAreaInstance, empresaInstance, usuarioInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary>Retrieves in this ChangeLogCollection all ChangeLogEntity entities, based on the current filter and specified page number and page size, using a relation of type 'M:1' as the relation to the requested MDInstance, but also applying the filter found in the parameter Filter. </summary>
		''' <param name="Filter">Extra filter to limit the resultset with.</param>
		''' <param name="changeLogAccionTipoInstance">MDInstance* of Type AccionTipo which is related to this ChangeLogCollection</param>
		''' <param name="changeLogAreaInstance">MDInstance* of Type Area which is related to this ChangeLogCollection</param>
		''' <param name="empresaInstance">MDInstance* of Type Empresa which is related to this ChangeLogCollection</param>
		''' <param name="usuarioInstance">MDInstance* of Type Usuario which is related to this ChangeLogCollection</param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <param name="sortClauses">SortExpression object which dictates how the resultset of the query execution should be sorted. If sortClause is an empty SortExpression, no sorting will occur.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items that will be returned for this query. If 0, there is no limit.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <remarks>PageNumber defines which 'page' of the resultset you want to retrieve, pageSize defines how many entities one page holds.<br/><br/>If the filter produces an empty resultset an empty collection will be returned, thus not an exception. You can test for an empty set by inspection the Count property of the returned collection, which will return 0.</remarks>
		Public Overridable Function GetMultiManyToOne(ByVal changeLogAccionTipoInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal changeLogAreaInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal empresaInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal usuarioInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal Filter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression, ByVal pageNumber As Int32, ByVal pageSize As Int32) As Boolean
			Dim toReturn As Boolean = False
			' The flag turns True as soon as any of the four related instances is non-null. It
			' decides whether a relation-based fetch is needed and says nothing about whether a
			' fetch succeeded.
			toReturn = toReturn Or Not (changeLogAccionTipoInstance Is Nothing)
			toReturn = toReturn Or Not (changeLogAreaInstance Is Nothing)
			toReturn = toReturn Or Not (empresaInstance Is Nothing)
			toReturn = toReturn Or Not (usuarioInstance Is Nothing)

			' When all four instances are Nothing, the call goes to the plain GetMulti with no
			' relations, and the filter, limit, sort and paging still apply.
			If (Not toReturn) Then
				'No FK is specified, so a normal GetMulti() will be done. This will result in the loss of the current set in the collection 
				'so all entities are lost and have to be refetched in the referenced set, specified with the GetMulti() call.
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If
			' Without this clear, fetched entities are added after whatever the collection already
			' holds. Setting SuppressClearInGetMulti keeps the earlier contents.
			If (Not Me.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As ChangeLogDAO = DAOFactory.CreateChangeLogDAO()
			' At least one of the four instances is non-null here, but the others may still be
			' Nothing. Transaction ties the fetch to the collection's transaction.
			' EntityFactoryToUse makes the fetched rows come back as instances from this
			' collection's factory, which may be the one given to the factory constructor.
			Return dao.GetMulti(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, Filter, changeLogAccionTipoInstance, changeLogAreaInstance, empresaInstance, usuarioInstance, pageNumber, pageSize)
		End Function

		''' <summary>Deletes in a persistent store all entities within the referenced MDInstance</summary>
		''' <returns>Amount of affected records</returns>
		''' <param name="changeLogAccionTipoInstance">MDInstance* of Type AccionTipo which is related to this ChangeLogCollection</param>
		''' <param name="changeLogAreaInstance">MDInstance* of Type Area which is related to this ChangeLogCollection</param>
		''' <param name="empresaInstance">MDInstance* of Type Empresa which is related to this ChangeLogCollection</param>
		''' <param name="usuarioInstance">MDInstance* of Type Usuario which is related to this ChangeLogCollection</param>
		Public Function DeleteMultiManyToOne(ByVal changeLogAccionTipoInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal changeLogAreaInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal empresaInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal usuarioInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Integer
			Dim dao As ChangeLogDAO = DAOFactory.CreateChangeLogDAO()
			' The delete works on stored rows through the DAO only. This collection is not passed,
			' so entities already loaded in it stay in memory after their rows are deleted.
			' Transaction is passed so the delete takes part in the collection's transaction.
			Return dao.DeleteMulti(Transaction, changeLogAccionTipoInstance, changeLogAreaInstance, empresaInstance, usuarioInstance)
		End Function

		''' <summary>Updates in a persistent store all entities within the referenced MDInstance</summary>
		''' <remarks>Uses the passed entity for the values to update</remarks>
		''' <param name="entityWithNewValues">Entity which holds the new values which should be used in the update operation on the persistent store</param>
		''' <param name="changeLogAccionTipoInstance">MDInstance* of Type AccionTipo which is related to this ChangeLogCollection</param>
		''' <param name="changeLogAreaInstance">MDInstance* of Type Area which is related to this ChangeLogCollection</param>
		''' <param name="empresaInstance">MDInstance* of Type Empresa which is related to this ChangeLogCollection</param>
		''' <param name="usuarioInstance">MDInstance* of Type Usuario which is related to this ChangeLogCollection</param>
		''' <returns>Amount of affected records</returns>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As CysaTo.EntityClasses.ChangeLogEntity, ByVal changeLogAccionTipoInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal changeLogAreaInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal empresaInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal usuarioInstance As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Integer
			Dim dao As ChangeLogDAO = DAOFactory.CreateChangeLogDAO()
			' Like the delete, this changes stored rows only and leaves entities already in this
			' collection as they were. Here entityWithNewValues comes before Transaction, unlike
			' the argument order of the other DAO calls.
			Return dao.UpdateMulti(entityWithNewValues, Transaction, changeLogAccionTipoInstance, changeLogAreaInstance, empresaInstance, usuarioInstance)
		End Function

		''' <summary>Retrieves all entities of type 'ChangeLogEntity' into a DataTable</summary>
		''' <returns>DataTable with the retrieved rows</returns>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of items to return with this retrieval action.</param>
		''' <param name="sortClauses">the sort clauses to sort the resultset returned</param>
		''' <param name="selectFilter">The filter expression to filter entities of the specified type to fetch. Default value: Nothing</param>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As DataTable
			' This method is Shared, so there is no collection instance and no collection
			' Transaction is passed along with the query.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves all entities of type 'ChangeLogEntity' into a DataTable</summary>
		''' <remarks>Uses the filter, sort clauses and relations specified.</remarks>
		''' <returns>DataTable with the retrieved rows</returns>
		''' <param name="relations">The set of relations to walk to create the join clauses which will form the FROM part of the query.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of items to return with this retrieval action.</param>
		''' <param name="sortClauses">the sort clauses to sort the resultset returned</param>
		''' <param name="selectFilter">The filter expression to filter entities of the specified type to fetch. Default value: Nothing</param>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal relations As Global.SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection) As DataTable
			' Page number and size 0 leave the DataTable unpaged even when relations are given.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Retrieves all entities of type 'ChangeLogEntity' into a DataTable</summary>
		''' <remarks>Uses the filter, sort clauses and relations specified.</remarks>
		''' <returns>DataTable with the retrieved rows</returns>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="relations">The set of relations to walk to create the join clauses which will form the FROM part of the query.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum amount of items to return with this retrieval action.</param>
		''' <param name="sortClauses">the sort clauses to sort the resultset returned</param>
		''' <param name="selectFilter">The filter expression to filter entities of the specified type to fetch. Default value: Nothing</param>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal relations As Global.SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, ByVal pageNumber As Int32, ByVal pageSize As Int32) As DataTable
			Dim dao As ChangeLogDAO = DAOFactory.CreateChangeLogDAO()
			' The DAO takes the arguments in a different order from this method: limit and sort
			' first, then the filter, relations and paging. pageNumber and pageSize share a type,
			' so swapping them here would still compile.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves a scalar value from a field of an entity of type: 'ChangeLogEntity'</summary>
		''' <param name="fieldIndex">The index of the field to calculate the aggregate on.</param>
		''' <param name="aggregateToApply">The type of aggregate to calculate on the field.</param>
		Public Function GetScalar(ByVal fieldIndex As ChangeLogFieldIndex, ByVal aggregateToApply As Global.SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction) As Object
			' With no expression, filter, relations or group-by, the aggregate covers every
			' ChangeLog row.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value from a field of an entity of type: 'ChangeLogEntity'</summary>
		''' <param name="fieldIndex">The index of the field to calculate the aggregate on.</param>
		''' <param name="expressionToExecute">The expression to execute value to calculate the aggregate on before the aggregation takes place. For example, you can specify 'Salary * 5' as the expression and Avg as the aggregate function to produce 'Average 5-times salary'</param>
		''' <param name="aggregateToApply">The type of aggregate to calculate on the field.</param>
		Public Function GetScalar(ByVal fieldIndex As ChangeLogFieldIndex, ByVal expressionToExecute As Global.SD.LLBLGen.Pro.ORMSupportClasses.IExpression, ByVal aggregateToApply As Global.SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction) As Object
			' No filter is given, so the expression is applied across all rows before aggregating.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value from a field of an entity of type: 'ChangeLogEntity'</summary>
		''' <param name="fieldIndex">The index of the field to calculate the aggregate on.</param>
		''' <param name="Filter">Predicate to filter the entities of which an aggregate value should be calculated. Ex.: Field1=5 .AND. Field2="A"</param>
		''' <param name="expressionToExecute">The expression to execute value to calculate the aggregate on before the aggregation takes place. For example, you can specify 'Salary * 5' as the expression and Avg as the aggregate function to produce 'Average 5-times salary'</param>
		''' <param name="aggregateToApply">The type of aggregate to calculate on the field.</param>
		Public Function GetScalar(ByVal fieldIndex As ChangeLogFieldIndex, ByVal expressionToExecute As Global.SD.LLBLGen.Pro.ORMSupportClasses.IExpression, ByVal aggregateToApply As Global.SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction, ByVal Filter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicate) As Object
			' Relations and group-by are left as Nothing, so the filter gets no joins to work
			' with.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value from a field of an entity of type: 'ChangeLogEntity'</summary>
		''' <param name="fieldIndex">The index of the field to calculate the aggregate on.</param>
		''' <param name="Filter">Predicate to filter the entities of which an aggregate value should be calculated. Ex.: Field1=5 .AND. Field2="A"</param>
		''' <param name="expressionToExecute">The expression to execute value to calculate the aggregate on before the aggregation takes place. For example, you can specify 'Salary * 5' as the expression and Avg as the aggregate function to produce 'Average 5-times salary'</param>
		''' <param name="aggregateToApply">The type of aggregate to calculate on the field.</param>
		''' <param name="groupByClause">The group by collection to group the specified aggregate. </param>
		Public Function GetScalar(ByVal fieldIndex As ChangeLogFieldIndex, ByVal expressionToExecute As Global.SD.LLBLGen.Pro.ORMSupportClasses.IExpression, ByVal aggregateToApply As Global.SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction, ByVal Filter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal groupByClause As Global.SD.LLBLGen.Pro.ORMSupportClasses.IGroupByCollection) As Object
			' Nothing fills the relations slot, so the group-by has to be the last argument.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Retrieves a scalar value from a field of an entity of type: 'ChangeLogEntity'</summary>
		''' <param name="fieldIndex">The index of the field to calculate the aggregate on.</param>
		''' <param name="relations">The set of relations to walk to create the join clauses which will form the FROM part of the query.</param>
		''' <param name="Filter">Predicate to filter the entities of which an aggregate value should be calculated. Ex.: Field1=5 .AND. Field2="A"</param>
		''' <param name="expressionToExecute">The expression to execute value to calculate the aggregate on before the aggregation takes place. For example, you can specify 'Salary * 5' as the expression and Avg as the aggregate function to produce 'Average 5-times salary'</param>
		''' <param name="aggregateToApply">The type of aggregate to calculate on the field.</param>
		''' <param name="groupByClause">The group by collection to group the specified aggregate. </param>
		Public Overridable Function GetScalar(ByVal fieldIndex As ChangeLogFieldIndex, ByVal expressionToExecute As Global.SD.LLBLGen.Pro.ORMSupportClasses.IExpression, ByVal aggregateToApply As Global.SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction, ByVal Filter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal relations As Global.SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, ByVal groupByClause As Global.SD.LLBLGen.Pro.ORMSupportClasses.IGroupByCollection) As Object
			' A one-field set, so the query projects only the chosen column, which the aggregate
			' then reduces.
			Dim fields As New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' The factory-made field may already carry an expression. It is replaced only when the
			' caller passes one, so a Nothing argument never clears a preset expression. If the
			' field has none, this just stores what was passed, which may itself be Nothing.
			If (fields(0).ExpressionToApply Is Nothing) OrElse (Not expressionToExecute Is Nothing) Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' The aggregate follows the same rule. A preset aggregate survives a call with
			' AggregateFunction.None and is overridden by any other value. For example, a field
			' preset with Sum and queried with None still sums, while the same field queried with
			' Count counts.
			If (fields(0).AggregateFunctionToApply = AggregateFunction.None) OrElse (Not aggregateToApply = AggregateFunction.None) Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As ChangeLogDAO = DAOFactory.CreateChangeLogDAO()
			' The DAO receives only this one field plus the collection's Transaction, so the
			' aggregate runs inside that transaction and ignores the entities currently held in
			' memory.
			Return dao.GetScalar(fields, Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Every method above creates its own DAO through DAOFactory, and the base class gets
			' one the same way through this override.
			Return DAOFactory.CreateChangeLogDAO()
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">IsolationLevel to use for the transaction.</param>
		''' <param name="name">Name for the transaction.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' The isolation level and name are passed through unchanged, and the base class
			' decides when this is called.
			Return New Transaction(levelOfIsolation, name)
		End Function
	End Class
End Namespace
