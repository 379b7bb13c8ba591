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
	''' Collection class for storing and retrieving collections of UsuarioCamposClienteMasterClienteEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposClienteMasterClienteCollection
		Inherits EntityCollectionBase(Of UsuarioCamposClienteMasterClienteEntity)

		#Region "Class Member Declarations"
		#End Region
		
		''' <summary>CTor</summary>
		Public sub New()
			' The default factory produces UsuarioCamposClienteMasterClienteEntity objects
			' whenever the collection has to create new entities.
			MyBase.New(new UsuarioCamposClienteMasterClienteEntityFactory())
		End Sub
		
		''' <summary>CTor</summary>
		''' <param name="initialContents">The initial contents of this collection.</param>
		Public Sub New(initialContents As IList(Of UsuarioCamposClienteMasterClienteEntity))
			MyBase.New(new UsuarioCamposClienteMasterClienteEntityFactory())
			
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


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterClienteEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterClienteEntity and the ClienteEntity, and 
		''' the UsuarioCamposClienteMasterClienteEntity and the UsuarioCamposClienteMasterEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="clienteInstance">instance to use as filter for the UsuarioCamposClienteMasterClienteEntity objects to return</param>
		''' <param name="usuarioCamposClienteMasterInstance">instance to use as filter for the UsuarioCamposClienteMasterClienteEntity objects to return</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Function GetMultiManyToOne(clienteInstance As IEntity, usuarioCamposClienteMasterInstance As IEntity) As Boolean
			' This uses the collection's MaxNumberOfItemsToReturn and SortClauses properties, no
			' extra filter, and 0 for both page number and page size.
			Return GetMultiManyToOne(clienteInstance, usuarioCamposClienteMasterInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)					
		End Function


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterClienteEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterClienteEntity and the ClienteEntity, and 
		''' the UsuarioCamposClienteMasterClienteEntity and the UsuarioCamposClienteMasterEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="clienteInstance">instance to use as filter for the UsuarioCamposClienteMasterClienteEntity objects to return</param>
		''' <param name="usuarioCamposClienteMasterInstance">instance to use as filter for the UsuarioCamposClienteMasterClienteEntity objects to return</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Function GetMultiManyToOne(clienteInstance As IEntity, usuarioCamposClienteMasterInstance As IEntity, Filter As IPredicateExpression) As Boolean
			' This works like the shortest overload, but adds Filter on top of the related-entity
			' filter.
			Return GetMultiManyToOne(clienteInstance, usuarioCamposClienteMasterInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)					
		End Function


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterClienteEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterClienteEntity and the ClienteEntity, and 
		''' the UsuarioCamposClienteMasterClienteEntity and the UsuarioCamposClienteMasterEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="clienteInstance">instance to use as filter for the UsuarioCamposClienteMasterClienteEntity objects to return</param>
		''' <param name="usuarioCamposClienteMasterInstance">instance to use as filter for the UsuarioCamposClienteMasterClienteEntity objects to return</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort clauses to sort the resultset on fields.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Function GetMultiManyToOne(clienteInstance As IEntity, usuarioCamposClienteMasterInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, Filter As IPredicateExpression) As Boolean
			' The paging arguments are fixed at 0, 0 here.
			Return GetMultiManyToOne(clienteInstance, usuarioCamposClienteMasterInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)					
		End Function


		''' <summary>Retrieves in this Collection a set of UsuarioCamposClienteMasterClienteEntity objects,
		''' using the relation between the UsuarioCamposClienteMasterClienteEntity and the ClienteEntity, and 
		''' the UsuarioCamposClienteMasterClienteEntity and the UsuarioCamposClienteMasterEntity, using a predicate to filter the collection and
		''' putting a maximum on the number of elements to return in the collection.
		''' </summary>
		''' <param name="clienteInstance">instance to use as filter for the UsuarioCamposClienteMasterClienteEntity objects to return</param>
		''' <param name="usuarioCamposClienteMasterInstance">instance to use as filter for the UsuarioCamposClienteMasterClienteEntity objects to return</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort clauses to sort the resultset on fields.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true if succeeded and at least 1 row was returned.</returns>
		Public Overridable Function GetMultiManyToOne(clienteInstance As IEntity, usuarioCamposClienteMasterInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, Filter As IPredicateExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			Dim dao As UsuarioCamposClienteMasterClienteDAO
			
			' This is true when at least one of the two instances is set. If only one is given,
			' the other still reaches the DAO as Nothing, so the DAO filters on the one that was
			' given.
			Dim requiredEntitiesSpecified As Boolean = False
			requiredEntitiesSpecified = requiredEntitiesSpecified Or Not (clienteInstance Is Nothing)
			requiredEntitiesSpecified = requiredEntitiesSpecified Or Not (usuarioCamposClienteMasterInstance Is Nothing)

			' With neither instance given, the fetch falls back to the base GetMulti on Filter
			' alone and passes no relations. The clear below is skipped on this path.
			If Not requiredEntitiesSpecified Then
				Return MyBase.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			else
				' Existing items are removed before the DAO fills this collection. When
				' SuppressClearInGetMulti is set, fetched entities are added to the items already
				' held.
				If Not MyBase.SuppressClearInGetMulti Then
					MyBase.Clear()
				End If
			End If
			
			dao = DAOFactory.CreateUsuarioCamposClienteMasterClienteDAO()
			' The DAO fills Me directly, inside this collection's transaction and with its entity
			' factory, so the entities it creates come from the factory chosen in the constructor.
			Return dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, clienteInstance, usuarioCamposClienteMasterInstance, pageNumber, pageSize)
		End Function


		''' <summary>Deletes a set of UsuarioCamposClienteMasterClienteEntity objects, using the relation between the UsuarioCamposClienteMasterClienteEntity and the ClienteEntity, and
		''' the UsuarioCamposClienteMasterClienteEntity and the UsuarioCamposClienteMasterEntity, using a predicate to filter which entities are deleted.</summary>
		''' <param name="clienteInstance">instance to use as filter in the delete action</param>
		''' <param name="usuarioCamposClienteMasterInstance">instance to use as filter in the delete action</param>
		''' <returns>the amount of rows that were deleted</returns>
		Public Function DeleteMultiManyToOne(clienteInstance As IEntity, usuarioCamposClienteMasterInstance As IEntity) As Integer
			Dim dao As UsuarioCamposClienteMasterClienteDAO = DAOFactory.CreateUsuarioCamposClienteMasterClienteDAO()
			
			' The delete goes to the database through the DAO in this collection's transaction.
			' This method itself removes nothing from the items held in memory.
			Return dao.DeleteMulti(MyBase.Transaction, clienteInstance, usuarioCamposClienteMasterInstance)				
		end function

		''' <summary>Updates a set of UsuarioCamposClienteMasterClienteEntity objects, using the relation between the UsuarioCamposClienteMasterClienteEntity and the ClienteEntity, and
		''' the UsuarioCamposClienteMasterClienteEntity and the UsuarioCamposClienteMasterEntity using a filter also specified, using the predicate as well.</summary>
		''' <param name="entityWithNewValues">Entity to load the new field values from. Is never the element in the DB, it is used to populate a new row in the DB.</param>
		''' <param name="clienteInstance">instance to use as filter in the update action</param>
		''' <param name="usuarioCamposClienteMasterInstance">instance to use as filter in the update action</param>
		''' <returns>the amount of rows that were updated</returns>
        Public Function UpdateMultiManyToOne(entityWithNewValues As UsuarioCamposClienteMasterClienteEntity, clienteInstance As IEntity, usuarioCamposClienteMasterInstance As IEntity) As Integer
			Dim dao As UsuarioCamposClienteMasterClienteDAO = DAOFactory.CreateUsuarioCamposClienteMasterClienteDAO()
			
			' Rows matched by both instances receive the field values of entityWithNewValues,
			' which serves only as the source of values. This also runs in this collection's
			' transaction.
			Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, clienteInstance, usuarioCamposClienteMasterInstance)
		end function

		#Region "Custom Collection code"

		''' <summary>
		''' Retrieves a DataTable with the entities matching the filter.
		''' </summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return.</param>
		''' <param name="sortClauses">The sort clauses.</param>
		''' <returns>DataTable with the retrieved entities</returns>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As DataTable
			' The method is Shared, so no instance transaction is passed to the DAO. The shorter
			' overloads pass no relations and 0 for both paging arguments.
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
			Dim dao As UsuarioCamposClienteMasterClienteDAO = DAOFactory.CreateUsuarioCamposClienteMasterClienteDAO()
			' The DAO takes the same values in a different order (max, sort, filter, relations,
			' page number, page size). Keep this mapping in step when either signature changes.
			return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)

		End Function

		''' <summary>
		''' Gets the scalar value, using the FieldIndex specified
		''' </summary>
		''' <param name="fieldIndex">Index in Fields() array of the field to get the value of.</param>
		''' <param name="aggregateToApply">Aggregate to apply to the field prior to supplying the value.</param>
		''' <returns>the scalar value retrieved</returns>
		Public Function GetScalar(fieldIndex As UsuarioCamposClienteMasterClienteFieldIndex, aggregateToApply As AggregateFunction) As Object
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
		Public Function GetScalar(fieldIndex As UsuarioCamposClienteMasterClienteFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction) As Object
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
		Public Function GetScalar(fieldIndex As UsuarioCamposClienteMasterClienteFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate) As Object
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
		Public Function GetScalar(fieldIndex As UsuarioCamposClienteMasterClienteFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, groupByClause As IGroupByCollection) As Object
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
		Public Overridable Function GetScalar(fieldIndex As UsuarioCamposClienteMasterClienteFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, relations As IRelationCollection, groupByClause As IGroupByCollection) As Object
			Dim dao As UsuarioCamposClienteMasterClienteDAO
			' Exactly one field is set up, so the query selects that single column.
			Dim fields As IEntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' The field factory may already attach an expression to this field, and it is kept
			' only when the caller passes Nothing. For example, a preset expression E with
			' expressionToExecute Nothing keeps E, while passing X replaces E with X. With no
			' preset, the caller's value is set as given.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' The aggregate follows the same rule, so a caller's AggregateFunction.None keeps any
			' preset aggregate. For example, a preset Sum with None stays Sum, a preset Sum with
			' Count becomes Count, and None with None stays None.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If

			dao = DAOFactory.CreateUsuarioCamposClienteMasterClienteDAO()
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>
		''' This base-class hook returns the DAO for UsuarioCamposClienteMasterCliente entities.
		''' </summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioCamposClienteMasterClienteDAO()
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
