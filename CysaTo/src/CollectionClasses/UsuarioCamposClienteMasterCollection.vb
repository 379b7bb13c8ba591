Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses


Namespace CollectionClasses
	''' <summary>
	''' Collection class for storing and retrieving collections of UsuarioCamposClienteMasterEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposClienteMasterCollection
		Inherits EntityCollectionBase(Of UsuarioCamposClienteMasterEntity)

		#Region "Class Member Declarations"
		#End Region
		
		''' <summary>CTor</summary>
		Public sub New()
			' The default factory produces UsuarioCamposClienteMasterEntity objects whenever the
			' collection has to create new entities.
			MyBase.New(new UsuarioCamposClienteMasterEntityFactory())
		End Sub
		
		''' <summary>CTor</summary>
		''' <param name="initialContents">The initial contents of this collection.</param>
		Public Sub New(initialContents As IList(Of UsuarioCamposClienteMasterEntity))
			MyBase.New(new UsuarioCamposClienteMasterEntityFactory())
			
			' The items are added only after the base constructor has set the factory.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="entityFactoryToUse">The concrete entity factory to use when producing 'new' entities for this collection at runtime.</param>
		Public Sub New(entityFactoryToUse As IEntityFactory)
			' The supplied factory replaces the default one, so new entities are whatever that
			' factory produces.
			MyBase.New(entityFactoryToUse)
		End Sub
				
		''' <summary>c'Tor for deserialization</summary>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			' This constructor is required because the class is marked Serializable, and the base
			' class restores the saved state.
			MyBase.New(info, context)
		End Sub


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterEntity and the EmpresaEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="empresaInstance">instance to use as filter for the UsuarioCamposClienteMasterEntity objects to return</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Function GetMultiManyToOne(empresaInstance As IEntity) As Boolean
			' This uses the collection's MaxNumberOfItemsToReturn and SortClauses properties, no
			' extra filter, and 0 for both paging arguments.
			Return GetMultiManyToOne(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)					
		End Function


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterEntity and the EmpresaEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="empresaInstance">instance to use as filter for the UsuarioCamposClienteMasterEntity objects to return</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Function GetMultiManyToOne(empresaInstance As IEntity, Filter As IPredicateExpression) As Boolean
			' This works like the shortest overload, with Filter added on top of the
			' empresaInstance filter.
			Return GetMultiManyToOne(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)					
		End Function


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterEntity and the EmpresaEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="empresaInstance">instance to use as filter for the UsuarioCamposClienteMasterEntity objects to return</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort clauses to sort the resultset on fields.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Function GetMultiManyToOne(empresaInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, Filter As IPredicateExpression) As Boolean
			' The paging arguments are fixed at 0, 0 here.
			Return GetMultiManyToOne(empresaInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)					
		End Function


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterEntity and the EmpresaEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="empresaInstance">instance to use as filter for the UsuarioCamposClienteMasterEntity objects to return</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort clauses to sort the resultset on fields.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Overridable Function GetMultiManyToOne(empresaInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, Filter As IPredicateExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			Dim dao As UsuarioCamposClienteMasterDAO
			
			Dim requiredEntitiesSpecified As Boolean = False
			' With only one related instance, the flag simply records whether empresaInstance is
			' set.
			requiredEntitiesSpecified = requiredEntitiesSpecified Or Not (empresaInstance Is Nothing)

			If Not requiredEntitiesSpecified Then
				' When empresaInstance is Nothing, the base GetMulti runs on Filter alone with no
				' relations, and the clear below is skipped.
				Return MyBase.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			else
				' Existing items are removed before the DAO fills this collection. When
				' SuppressClearInGetMulti is set, new rows are added to the current items.
				If Not MyBase.SuppressClearInGetMulti Then
					MyBase.Clear()
				End If
			End If
			
			dao = DAOFactory.CreateUsuarioCamposClienteMasterDAO()
			' The DAO fills Me directly in this collection's transaction with its entity factory,
			' filtered by empresaInstance plus Filter.
			Return dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, empresaInstance, pageNumber, pageSize)
		End Function


		''' <summary>Deletes a set of UsuarioCamposClienteMasterEntity objects, using the relation between the UsuarioCamposClienteMasterEntity and the EmpresaEntity
		''' using a filter.</summary>
		''' <param name="empresaInstance">instance to use as filter in the delete action</param>
		''' <returns>the amount of rows that were deleted</returns>
		Public Function DeleteMultiManyToOne(empresaInstance As IEntity) As Integer
			Dim dao As UsuarioCamposClienteMasterDAO = DAOFactory.CreateUsuarioCamposClienteMasterDAO()
			
			' The delete goes to the database through the DAO in this collection's transaction.
			' This method removes nothing from the items held in memory.
			Return dao.DeleteMulti(MyBase.Transaction, empresaInstance)				
		end function

		''' <summary>Updates a set of UsuarioCamposClienteMasterEntity objects, using the relation between the UsuarioCamposClienteMasterEntity and the EmpresaEntity using a filter also specified, using the predicate as well.</summary>
		''' <param name="entityWithNewValues">Entity to load the new field values from. Is never the element in the DB, it is used to populate a new row in the DB.</param>
		''' <param name="empresaInstance">instance to use as filter in the update action</param>
		''' <returns>the amount of rows that were updated</returns>
		Public Function UpdateMultiManyToOne(entityWithNewValues As UsuarioCamposClienteMasterEntity, empresaInstance As IEntity) As Integer
			Dim dao As UsuarioCamposClienteMasterDAO = DAOFactory.CreateUsuarioCamposClienteMasterDAO()
			
			' Rows linked to empresaInstance receive the field values of entityWithNewValues,
			' which serves only as the source of values.
			Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, empresaInstance)
		end function


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterEntity and the ClienteEntity via the intermediate relation(s)::
		''' UsuarioCamposClienteMasterEntity->UsuarioCamposClienteMasterClienteEntity->UsuarioCamposClienteMasterCliente->ClienteEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="clienteInstance">Instance to use as filter for the UsuarioCamposClienteMasterEntity objects to return</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Function GetMultiManyToManyUsingClienteCollectionViaUsuarioCamposClienteMasterCliente(clienteInstance As IEntity) As Boolean
			' This uses the collection's MaxNumberOfItemsToReturn and SortClauses, and 0 for both
			' paging arguments.
			Return GetMultiManyToManyUsingClienteCollectionViaUsuarioCamposClienteMasterCliente(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterEntity and the ClienteEntity via the intermediate relation(s)::
		''' UsuarioCamposClienteMasterEntity->UsuarioCamposClienteMasterClienteEntity->UsuarioCamposClienteMasterCliente->ClienteEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="clienteInstance">Instance to use as filter for the UsuarioCamposClienteMasterEntity objects to return</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort clauses to sort the resultset on fields.</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Function GetMultiManyToManyUsingClienteCollectionViaUsuarioCamposClienteMasterCliente(clienteInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression) As Boolean
			' The paging arguments are fixed at 0, 0 here.
			Return GetMultiManyToManyUsingClienteCollectionViaUsuarioCamposClienteMasterCliente(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterEntity and the ClienteEntity via the intermediate relation(s)::
		''' UsuarioCamposClienteMasterEntity->UsuarioCamposClienteMasterClienteEntity->UsuarioCamposClienteMasterCliente->ClienteEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="clienteInstance">Instance to use as filter for the UsuarioCamposClienteMasterEntity objects to return</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort clauses to sort the resultset on fields.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Function GetMultiManyToManyUsingClienteCollectionViaUsuarioCamposClienteMasterCliente(clienteInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Unlike GetMultiManyToOne, there is no fallback when clienteInstance is Nothing, and
			' it is passed to the DAO as it is. The clear still happens first unless
			' SuppressClearInGetMulti is set, and with that flag set the fetched rows are added to
			' the current items.
			If Not MyBase.SuppressClearInGetMulti Then
				MyBase.Clear()
			End If
			Dim dao As UsuarioCamposClienteMasterDAO = DAOFactory.CreateUsuarioCamposClienteMasterDAO()

			' The query reaches Cliente through the UsuarioCamposClienteMasterCliente link rows
			' and fills Me in this collection's transaction. The pageNumber and pageSize values
			' are forwarded, and the shorter overloads pass 0 for both.
			Return dao.GetMultiUsingClienteCollectionViaUsuarioCamposClienteMasterCliente(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterEntity and the ClienteEntity via the intermediate relation(s)::
		''' UsuarioCamposClienteMasterEntity->UsuarioCamposClienteMasterClienteEntity->UsuarioCamposClienteMasterCliente->ClienteEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="clienteInstance">Instance to use as filter for the UsuarioCamposClienteMasterEntity objects to return</param>
		''' <param name="prefetchPathToUse">The container object with the specifications of which related entities should be fetched (prefetched)</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Function GetMultiManyToManyUsingClienteCollectionViaUsuarioCamposClienteMasterCliente(clienteInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			' This prefetch overload uses the collection's MaxNumberOfItemsToReturn and
			' SortClauses together with the prefetch path, and applies no paging.
			Return GetMultiManyToManyUsingClienteCollectionViaUsuarioCamposClienteMasterCliente(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterEntity and the ClienteEntity via the intermediate relation(s)::
		''' UsuarioCamposClienteMasterEntity->UsuarioCamposClienteMasterClienteEntity->UsuarioCamposClienteMasterCliente->ClienteEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="clienteInstance">Instance to use as filter for the UsuarioCamposClienteMasterEntity objects to return</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort clauses to sort the resultset on fields.</param>
		''' <param name="prefetchPathToUse">The container object with the specifications of which related entities should be fetched (prefetched)</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Overridable Function GetMultiManyToManyUsingClienteCollectionViaUsuarioCamposClienteMasterCliente(clienteInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
			' The same clear rule applies as in the paged variant, and a Nothing clienteInstance
			' also goes straight to the DAO.
			If Not MyBase.SuppressClearInGetMulti Then
				MyBase.Clear()
			End If
			Dim dao As UsuarioCamposClienteMasterDAO = DAOFactory.CreateUsuarioCamposClienteMasterDAO()

			' The prefetch variant takes no page arguments, so paging and prefetching cannot be
			' combined through these overloads.
			Return dao.GetMultiUsingClienteCollectionViaUsuarioCamposClienteMasterCliente(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, clienteInstance, prefetchPathToUse)
		End Function

		#Region "Custom Collection code"

		''' <summary>
		''' Retrieves a DataTable with the entities matching the filter.
		''' </summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return.</param>
		''' <param name="sortClauses">The sort clauses.</param>
		''' <returns>DataTable with the retrieved entities</returns>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As DataTable
			' The method is Shared, so no instance transaction reaches the DAO. This overload
			' passes no relations and 0 for both paging arguments.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>
		''' Retrieves a DataTable with the entities matching the filter.
		''' </summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The max number of items to return.</param>
		''' <param name="sortClauses">The sort clauses.</param>
		''' <param name="relations">The relations.</param>
		''' <returns>DataTable with the retrieved entities</returns>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, relations As IRelationCollection) As DataTable
			' The paging arguments are fixed at 0, 0 here.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>
		''' Retrieves a DataTable with the entities matching the filter.
		''' </summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The max number of items to return.</param>
		''' <param name="sortClauses">The sort clauses.</param>
		''' <param name="relations">The relations.</param>
		''' <param name="pageNumber">The page number.</param>
		''' <param name="pageSize">Size of the page.</param>
		''' <returns>DataTable with the retrieved entities</returns>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable

			' Get datatable with data contained in entities and return it.
			Dim dao As UsuarioCamposClienteMasterDAO = DAOFactory.CreateUsuarioCamposClienteMasterDAO()
			' The DAO expects max, sort, filter, relations, page number and page size, an order
			' that differs from this method's parameters. Keep the two lists matched when editing.
			return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)

		End Function

		''' <summary>
		''' Gets the scalar value, using the FieldIndex specified
		''' </summary>
		''' <param name="fieldIndex">Index in Fields() array of the field to get the value of.</param>
		''' <param name="aggregateToApply">Aggregate to apply to the field prior to supplying the value.</param>
		''' <returns>the scalar value retrieved</returns>
		Public Function GetScalar(fieldIndex As UsuarioCamposClienteMasterFieldIndex, aggregateToApply As AggregateFunction) As Object
			' No expression, filter, relations or grouping is passed here; only the field and the
			' aggregate are used.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Gets the scalar value, using the FieldIndex specified
		''' </summary>
		''' <param name="fieldIndex">Index in Fields() array of the field to get the value of.</param>
		''' <param name="expressionToExecute">Expression to apply to the field prior to aggregate calculation.</param>
		''' <param name="aggregateToApply">Aggregate to apply to the field prior to supplying the value.</param>
		''' <returns>the scalar value retrieved</returns>
		Public Function GetScalar(fieldIndex As UsuarioCamposClienteMasterFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Gets the scalar value, using the FieldIndex specified
		''' </summary>
		''' <param name="fieldIndex">Index in Fields() array of the field to get the value of.</param>
		''' <param name="expressionToExecute">Expression to apply to the field prior to aggregate calculation.</param>
		''' <param name="aggregateToApply">Aggregate to apply to the field prior to supplying the value.</param>
		''' <param name="Filter">The filter.</param>
		''' <returns>the scalar value retrieved</returns>
		Public Function GetScalar(fieldIndex As UsuarioCamposClienteMasterFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>
		''' Gets the scalar value, using the FieldIndex specified
		''' </summary>
		''' <param name="fieldIndex">Index in Fields() array of the field to get the value of.</param>
		''' <param name="expressionToExecute">Expression to apply to the field prior to aggregate calculation.</param>
		''' <param name="aggregateToApply">Aggregate to apply to the field prior to supplying the value.</param>
		''' <param name="Filter">The filter.</param>
		''' <param name="groupByClause">The group by clause.</param>
		''' <returns>the scalar value retrieved</returns>
		Public Function GetScalar(fieldIndex As UsuarioCamposClienteMasterFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, groupByClause As IGroupByCollection) As Object
			' Relations sit between Filter and groupByClause in the full overload, so Nothing
			' fills that slot.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function


		''' <summary>
		''' Gets the scalar value, using the FieldIndex specified
		''' </summary>
		''' <param name="fieldIndex">Index in Fields() array of the field to get the value of.</param>
		''' <param name="expressionToExecute">Expression to apply to the field prior to aggregate calculation.</param>
		''' <param name="aggregateToApply">Aggregate to apply to the field prior to supplying the value.</param>
		''' <param name="Filter">The filter.</param>
		''' <param name="relations">The relations to follow to create the joins clauses.</param>
		''' <param name="groupByClause">The group by clause.</param>
		''' <returns>the scalar value retrieved</returns>
		Public Overridable Function GetScalar(fieldIndex As UsuarioCamposClienteMasterFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, relations As IRelationCollection, groupByClause As IGroupByCollection) As Object
			Dim dao As UsuarioCamposClienteMasterDAO
			' A single-field set means the query selects one column, the indexed field with any
			' expression and aggregate applied.
			Dim fields As IEntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' A preset expression on the field survives only when expressionToExecute is Nothing.
			' For example, a preset E with Nothing keeps E, and passing X replaces it.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' A caller's AggregateFunction.None keeps any preset aggregate. For example, a preset
			' Max with None stays Max, and a preset Max with Sum becomes Sum.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If

			dao = DAOFactory.CreateUsuarioCamposClienteMasterDAO()
			' The filter, relations and grouping are forwarded unchanged in this collection's
			' transaction.
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>
		''' This base-class hook returns the DAO for UsuarioCamposClienteMasterEntity objects.
		''' </summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioCamposClienteMasterDAO()
		End Function
		''' <summary>
		''' Through this base-class hook, transactions started by the collection use this project's
		''' Transaction type with the given isolation level and name.
		''' </summary>
		Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function
		#End Region
		
	End Class
End Namespace
