Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses

Namespace CollectionClasses
	
	''' <summary>Collection class for storing and retrieving <see cref="UsuarioGrupoUsuarioPermisoEntity"/> objects.</summary>
	<Serializable()> _
	Public Class UsuarioGrupoUsuarioPermisoCollection
		Inherits EntityCollectionBase(Of CysaTo.EntityClasses.UsuarioGrupoUsuarioPermisoEntity)
		
		#Region "Class Member Declarations"
		#End Region

		''' <summary>CTor</summary>
		''' <remarks>Initializes a new instance of the <see cref="UsuarioGrupoUsuarioPermisoCollection"/> class.</remarks>
		Public Sub New()
			' Fetches on this collection create UsuarioGrupoUsuarioPermisoEntity instances through
			' this factory.
			MyBase.New(New CysaTo.FactoryClasses.UsuarioGrupoUsuarioPermisoEntityFactory())
		End Sub


		''' <summary>CTor</summary>
		''' <remarks>Initializes a new instance of the <see cref="UsuarioGrupoUsuarioPermisoCollection"/> class.</remarks>
		''' <param name="initialContents">The initial contents of this collection.</param>		
		Public Sub New(initialContents As IList(Of CysaTo.EntityClasses.UsuarioGrupoUsuarioPermisoEntity))
			' The base constructor call must come first in Visual Basic, so the factory is in
			' place before the initial contents are added.
			MyBase.New (New CysaTo.FactoryClasses.UsuarioGrupoUsuarioPermisoEntityFactory())
			' The given link entities are added as they are, without any database access.
			MyBase.AddRange(initialContents)
		End Sub

		
		''' <summary>CTor</summary>
		''' <remarks>Initializes a new instance of the <see cref="UsuarioGrupoUsuarioPermisoCollection"/> class.</remarks>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>		
		Public Sub New(entityFactoryToUse As IEntityFactory)
			' This factory becomes EntityFactoryToUse and decides which entity type the fetches
			' below create.
			MyBase.New(entityFactoryToUse)
		End Sub
		
		''' <summary>CTor</summary>
		''' <remarks>Initializes a new instance of the <see cref="UsuarioGrupoUsuarioPermisoCollection"/> class.</remarks>
		''' <param name="info">Serialization info object.</param>		
		''' <param name="context">Serialization context.</param>
		Protected Sub New (info as SerializationInfo, context as StreamingContext)
			' Deserialization constructor needed by the Serializable attribute; it passes
			' everything to the base class.
			MyBase.New (info, context)


		End Sub


		''' <summary>Fills this collection with the requested Entity which have a many-to-one relation, i.e. which are related to the collection elements specified by the given Predicate on the targeted collection.</summary>
		''' <param name="usuarioGrupoInstance">The <see cref="UsuarioGrupoEntity"/> instance to determine which elements to retrieve.</param>
		''' <param name="usuarioPermisoInstance">The <see cref="UsuarioPermisoEntity"/> instance to determine which elements to retrieve.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <remarks>Uses the <see cref="MaxNumberOfItemsToReturn"/> as the top limit of elements to retrieve.</remarks>
		Public function GetMultiManyToOne(usuarioGrupoInstance as IEntity, usuarioPermisoInstance as IEntity) As Boolean
		    ' No extra filter, the limit and sort order set on this instance, and page number and
		    ' size 0, meaning no paging.
		    return GetMultiManyToOne(usuarioGrupoInstance, usuarioPermisoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
		End Function
		

		''' <summary>Fills this collection with the requested Entity which have a many-to-one relation, i.e. which are related to the collection elements specified by the given Predicate on the targeted collection.</summary>
		''' <param name="usuarioGrupoInstance">The <see cref="UsuarioGrupoEntity"/> instance to determine which elements to retrieve.</param>
		''' <param name="usuarioPermisoInstance">The <see cref="UsuarioPermisoEntity"/> instance to determine which elements to retrieve.</param>
		''' <param name="filter">Extra filter which is added to the predicate expression to exclude entities. </param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <remarks>Uses the <see cref="MaxNumberOfItemsToReturn"/> as the top limit of elements to retrieve.</remarks>
		Public function GetMultiManyToOne(usuarioGrupoInstance as IEntity, usuarioPermisoInstance as IEntity, Filter As IPredicateExpression) As Boolean
		    ' Uses the instance limit and sort order, with page number and size 0, meaning no
		    ' paging.
		    return GetMultiManyToOne(usuarioGrupoInstance, usuarioPermisoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
		End Function
		
		''' <summary>Fills this collection with the requested Entity which have a many-to-one relation, i.e. which are related to the collection elements specified by the given Predicate on the targeted collection.</summary>
		''' <param name="usuarioGrupoInstance">The <see cref="UsuarioGrupoEntity"/> instance to determine which elements to retrieve.</param>
		''' <param name="usuarioPermisoInstance">The <see cref="UsuarioPermisoEntity"/> instance to determine which elements to retrieve.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return by this query. Supersedes MaxNumberOfItemsToReturn in EntityCollection (this instance)</param>
		''' <param name="sortClauses">Sort statements to insert. Supersedes sortstatements in EntityCollection (this instance)</param>
		''' <param name="filter">Extra filter to exclude entities. Additional filter on the existing filter.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public function GetMultiManyToOne(usuarioGrupoInstance as IEntity, usuarioPermisoInstance as IEntity, maxNumberOfItemsToReturn as Int64, sortClauses as ISortExpression, Filter As IPredicateExpression) As Boolean
			' Page number and size 0 mean no paging; the given limit and sort order replace those
			' set on the instance.
			return GetMultiManyToOne(usuarioGrupoInstance, usuarioPermisoInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function
		
		''' <summary>Fills this collection with the requested Entity which have a many-to-one relation, i.e. which are related to the collection elements specified by the given Predicate on the targeted collection.</summary>
		''' <param name="usuarioGrupoInstance">The <see cref="UsuarioGrupoEntity"/> instance to determine which elements to retrieve.</param>
		''' <param name="usuarioPermisoInstance">The <see cref="UsuarioPermisoEntity"/> instance to determine which elements to retrieve.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return by this query. Supersedes MaxNumberOfItemsToReturn in EntityCollection (this instance)</param>
		''' <param name="sortClauses">Sort statements to insert. Supersedes sortstatements in EntityCollection (this instance)</param>
		''' <param name="filter">Extra filter to exclude entities. Additional filter on the existing filter.</param>
		''' <param name="pageNumber">Page number to retrieve.</param>
		''' <param name="pageSize">Page size of the page to retrieve.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overridable Function GetMultiManyToOne(usuarioGrupoInstance As IEntity, usuarioPermisoInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, filter As IPredicateExpression, pageNumber As Int32, pageSize As Int32) As Boolean
			' Decides whether any related instance was given. A single non-null instance is enough
			' to take the relation path.
			Dim varsPresent As Boolean = False
			
			varsPresent = varsPresent Or Not (usuarioGrupoInstance Is Nothing)
			varsPresent = varsPresent Or Not (usuarioPermisoInstance Is Nothing)
			
			' With both instances Nothing, there is no relation to filter on, so the call falls
			' back to a plain GetMulti with just the extra filter. The Clear below is not reached
			' on this path.
			If(Not varsPresent) Then
				Return GetMulti(filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If

			' The collection is emptied first unless SuppressClearInGetMulti is set, in which case
			' the matching links are added to the current contents.
			If(Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As UsuarioGrupoUsuarioPermisoDAO = DAOFactory.CreateUsuarioGrupoUsuarioPermisoDAO()

			' The extra filter is passed along with the related instances, and either instance may
			' be Nothing on this path. The fetch runs in the collection's current transaction.
			Return dao.GetMulti(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, filter, usuarioGrupoInstance, usuarioPermisoInstance, pageNumber, pageSize)


		End Function

		
		''' <summary>Deletes a set of entities from the persistent storage which have a many-to-one relation, i.e. which are related to the collection elements specified by the given Predicate on the targeted collection.</summary>
		''' <param name="usuarioGrupoInstance">The <see cref="UsuarioGrupoEntity"/> instance (entity should not be part of this collection) to use to determine which entities to delete.</param>
		''' <param name="usuarioPermisoInstance">The <see cref="UsuarioPermisoEntity"/> instance (entity should not be part of this collection) to use to determine which entities to delete.</param>
		''' <returns>the amount of entities deleted, or -1 if the amount is unknown. When -1 is returned, no error occured.</returns>
		Public Function DeleteMultiManyToOne(usuarioGrupoInstance as IEntity, usuarioPermisoInstance as IEntity) As Integer
			' Deletes straight in the database inside the collection's current transaction.
			' Entities already in this collection are neither removed nor changed.
			Dim dao As UsuarioGrupoUsuarioPermisoDAO = DAOFactory.CreateUsuarioGrupoUsuarioPermisoDAO()
			' A result of -1 means the count is unknown, not that the delete failed.
			return dao.DeleteMulti(Me.Transaction, usuarioGrupoInstance, usuarioPermisoInstance)
		End Function
		
		''' <summary>Updats a set of entities which are going to be persisted in the persistent storage which have a many-to-one relation, i.e. which are related to the collection elements specified by the given Predicate on the targeted collection.</summary>
		''' <param name="entityWithNewValues">Entity to use as new values holder</param>
		''' <param name="usuarioGrupoInstance">The <see cref="UsuarioGrupoEntity"/> instance (entity should not be part of this collection) to use to determine which entities to update.</param>
		''' <param name="usuarioPermisoInstance">The <see cref="UsuarioPermisoEntity"/> instance (entity should not be part of this collection) to use to determine which entities to update.</param>
		''' <returns>the amount of entities updated.</returns>
		''' <remarks>Only fields which were changed are updated. To set a field to zero, set it to null. If the NullvalueFieldList is populated, these field are explicitly set to null.</remarks>
		Public Function UpdateMultiManyToOne(entityWithNewValues As UsuarioGrupoUsuarioPermisoEntity, usuarioGrupoInstance as IEntity, usuarioPermisoInstance as IEntity) As Integer
			' Updates the matching rows in the database only. Entities loaded in this collection
			' keep their old values until they are fetched again.
			Dim dao As UsuarioGrupoUsuarioPermisoDAO = DAOFactory.CreateUsuarioGrupoUsuarioPermisoDAO()
			' Only the fields changed on entityWithNewValues are written, so an unchanged field
			' keeps its stored value in every matching row.
			return dao.UpdateMulti(entityWithNewValues, Me.Transaction, usuarioGrupoInstance, usuarioPermisoInstance)
		End Function
		
		''' <summary> Retrieves in a DataTable the set of entities which match the filter passed in, and are related to the
		''' passed in instance. One or more relations can be specified to create a 'join', however please note that these joins are not according
		''' to the relational rules specified in the LLBLGenPro designer, and returned entities are not included in any collection.
		''' This method can be used to retrieve projections of entity data. </summary>
		''' <param name="selectFilter">Predicate expression which defines which elements have to be retrieved. Has to evaluate to a bool. Can be null.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. 0 equals unlimited.</param>
		''' <param name="sortClauses">Specification of the sort order. Ignored if left empty.</param>
		''' <returns>a Datatable instance to use to populate the datatable object.</returns>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression) As DataTable

			' No relations are joined, and page number and size 0 mean no paging.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)

		End Function

		''' <summary> Retrieves in a DataTable the set of entities which match the filter passed in, and are related to the
		''' passed in instance. One or more relations can be specified to create a 'join', however please note that these joins are not according
		''' to the relational rules specified in the LLBLGenPro designer, and returned entities are not included in any collection.
		''' This method can be used to retrieve projections of entity data. </summary>
		''' <param name="selectFilter">Predicate expression which defines which elements have to be retrieved. Has to evaluate to a bool. Can be null.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. 0 equals unlimited.</param>
		''' <param name="sortClauses">Specification of the sort order. Ignored if left empty.</param>
		''' <param name="relations">Collection of relations to use to create an SQL join clause.</param>
		''' <returns>a Datatable instance to use to populate the datatable object.</returns>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, relations As IRelationCollection) As DataTable
			' Page number and size 0 mean no paging. Pages are 1-based in the full overload.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary> Retrieves in a DataTable the set of entities which match the filter passed in, and are related to the
		''' passed in instance. One or more relations can be specified to create a 'join', however please note that these joins are not according
		''' to the relational rules specified in the LLBLGenPro designer, and returned entities are not included in any collection. This method can be used to retrieve
		''' projections of entity data. </summary>
		''' <param name="selectFilter">Predicate expression which defines which elements have to be retrieved. Has to evaluate to a bool. Can be null.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. 0 equals unlimited.</param>
		''' <param name="sortClauses">Specification of the sort order. Ignored if left empty.</param>
		''' <param name="relations">Collection of relations to use to create an SQL join clause.</param>
		''' <param name="pageNumber">Page number to retrieve (1-based)</param>
		''' <param name="pageSize">Page size of the page to retrieve</param>
		''' <returns>a Datatable instance to use to populate the datatable object.</returns>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, relations As IRelationCollection, pageNumber As Int32, pageSize As Int32) As DataTable

			' This method is Shared, so it never uses a collection's transaction.
			Dim dao As UsuarioGrupoUsuarioPermisoDAO = DAOFactory.CreateUsuarioGrupoUsuarioPermisoDAO()
			' The DAO takes the limit and sort order before the filter, unlike this method's
			' parameter order.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)

		End Function


		''' <summary> Executes an aggregate function over the passed in field of this collection, using the predicate expression
		''' for filtering purposes, optionally using the relations supplied with the predicate expression.</summary>
		''' <param name="fieldIndex">Field to process.</param>
		''' <param name="aggregateToApply">Aggregate function to execute.</param>
		''' <returns>collation or aggregate function result value</returns>
		Public Overloads Function GetScalar(fieldIndex As UsuarioGrupoUsuarioPermisoFieldIndex, aggregateToApply As AggregateFunction) As Object

			' Nothing as the expression keeps any expression already on the field. With no filter,
			' the aggregate covers every link row.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)

		End Function

		''' <summary> Executes an aggregate function over the passed in field of this collection, using the predicate expression
		''' for filtering purposes, optionally using the relations supplied with the predicate expression.</summary>
		''' <param name="fieldIndex">Field to process.</param>
		''' <param name="expressionToExecute">Custom expression object to apply to the field.</param>
		''' <param name="aggregateToApply">Aggregate function to execute using the active expression instance.</param>
		''' <returns>collation or aggregate function result value.</returns>
		Public Overloads Function GetScalar(fieldIndex As UsuarioGrupoUsuarioPermisoFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction) As Object

			' No filter, relations or grouping, so the aggregate covers every link row.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)

		End Function

		''' <summary> Executes an aggregate function over the passed in field of this collection, using the predicate expression
		''' for filtering purposes, optionally using the relations supplied with the predicate expression.</summary>
		''' <param name="fieldIndex">Field to process.</param>
		''' <param name="expressionToExecute">Custom expression object to apply to the field.</param>
		''' <param name="aggregateToApply">Aggregate function to execute using the active expression instance.</param>
		''' <param name="Filter">Extra filter to limit the resultset, can be null.</param>
		''' <returns>collation or aggregate function result value.</returns>
		Public Overloads Function GetScalar(fieldIndex As UsuarioGrupoUsuarioPermisoFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate) As Object

			' Only the filter is applied, without joined relations or grouping.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)

		End Function

		''' <summary> Executes an aggregate function over the passed in field of this collection, using the predicate expression
		''' for filtering purposes, optionally using the relations supplied with the predicate expression.</summary>
		''' <param name="fieldIndex">Field to process.</param>
		''' <param name="expressionToExecute">Custom expression object to apply to the field.</param>
		''' <param name="aggregateToApply">Aggregate function to execute using the active expression instance.</param>
		''' <param name="Filter">Extra filter to limit the resultset, can be null.</param>
		''' <param name="groupByClause">Group by clause to use, can be null.</param>
		''' <returns>collation or aggregate function result value.</returns>
		Public Overloads Function GetScalar(fieldIndex As UsuarioGrupoUsuarioPermisoFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, groupByClause As IGroupByCollection) As Object

			' No relations are passed, so the filter and grouping may only refer to fields of this
			' entity.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)

		End Function

		''' <summary> Executes an aggregate function over the passed in field of this collection, using the predicate expression
		''' for filtering purposes, optionally using the relations supplied with the predicate expression.</summary>
		''' <param name="fieldIndex">Field to process.</param>
		''' <param name="expressionToExecute">Custom expression object to apply to the field.</param>
		''' <param name="aggregateToApply">Aggregate function to execute using the active expression instance.</param>
		''' <param name="Filter">Extra filter to limit the resultset, can be null.</param>
		''' <param name="relations">Relation collection to supply relations for the filter (and expressions). Can be empty or null.</param>
		''' <param name="groupByClause">Group by clause to use, can be null.</param>
		''' <returns>collation or aggregate function result value.</returns>
		Public Overridable Overloads Function GetScalar(fieldIndex As UsuarioGrupoUsuarioPermisoFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, relations As IRelationCollection, groupByClause As IGroupByCollection) As Object

			' A single field, so the query returns one scalar value.
			Dim fields As EntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' A given expression replaces the field's own. Nothing keeps the field's existing
			' expression.
			If(fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing) Then
				fields(0).ExpressionToApply = expressionToExecute
			End If

			' Nothing for an enum is its zero value, so passing the default keeps an aggregate
			' already set on the field.
			If(fields(0).AggregateFunctionToApply = Nothing OrElse aggregateToApply <> Nothing) Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If

			Dim dao As UsuarioGrupoUsuarioPermisoDAO = DAOFactory.CreateUsuarioGrupoUsuarioPermisoDAO()
			' Runs in the collection's current transaction, unlike the Shared DataTable methods.
			Return dao.GetScalar(fields, Me.Transaction, Filter, relations, groupByClause)

		End Function

		#Region "Custom Collection Code"
		#End Region

		''' <summary>
		''' Must return the UsuarioGrupoUsuarioPermiso DAO so that the base class's own operations
		''' target this entity.
		''' </summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioGrupoUsuarioPermisoDAO()
		End Function


		''' <summary>
		''' Creates a transaction with exactly the isolation level and name requested.
		''' </summary>
		Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

	End Class


End Namespace
