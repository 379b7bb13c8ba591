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
	
	''' <summary>Collection class for storing and retrieving <see cref="UsuarioGrupoEntity"/> objects.</summary>
	<Serializable()> _
	Public Class UsuarioGrupoCollection
		Inherits EntityCollectionBase(Of CysaTo.EntityClasses.UsuarioGrupoEntity)
		
		#Region "Class Member Declarations"
		#End Region

		''' <summary>CTor</summary>
		''' <remarks>Initializes a new instance of the <see cref="UsuarioGrupoCollection"/> class.</remarks>
		Public Sub New()
			' Fetches on this collection create their entities through this factory, so they come
			' back as UsuarioGrupoEntity instances.
			MyBase.New(New CysaTo.FactoryClasses.UsuarioGrupoEntityFactory())
		End Sub


		''' <summary>CTor</summary>
		''' <remarks>Initializes a new instance of the <see cref="UsuarioGrupoCollection"/> class.</remarks>
		''' <param name="initialContents">The initial contents of this collection.</param>		
		Public Sub New(initialContents As IList(Of CysaTo.EntityClasses.UsuarioGrupoEntity))
			' In Visual Basic the base constructor call must be the first statement, so the
			' factory is set before any initial contents are added.
			MyBase.New (New CysaTo.FactoryClasses.UsuarioGrupoEntityFactory())
			' The given entities are added as they are; nothing is fetched from the database here.
			MyBase.AddRange(initialContents)
		End Sub

		
		''' <summary>CTor</summary>
		''' <remarks>Initializes a new instance of the <see cref="UsuarioGrupoCollection"/> class.</remarks>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>		
		Public Sub New(entityFactoryToUse As IEntityFactory)
			' This factory is the EntityFactoryToUse passed to every fetch below, so it decides
			' the type of entity those fetches create.
			MyBase.New(entityFactoryToUse)
		End Sub
		
		''' <summary>CTor</summary>
		''' <remarks>Initializes a new instance of the <see cref="UsuarioGrupoCollection"/> class.</remarks>
		''' <param name="info">Serialization info object.</param>		
		''' <param name="context">Serialization context.</param>
		Protected Sub New (info as SerializationInfo, context as StreamingContext)
			' Deserialization constructor. The Serializable attribute needs it, and it passes the
			' stream straight to the base class.
			MyBase.New (info, context)


		End Sub


		''' <summary>Gets multi collection based on many-to-many using definition. </summary>
		''' <remarks> This method will use the maxNumberOfItemsToReturn value specified in this instance as a limit only if
		''' the value is greater than zero. </remarks>
		''' <param name="usuarioInstance">Instance to the entity to use in the many-to-many relation</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public function GetMultiManyToManyUsingUsuarioCollectionViaUsuarioUsuarioGrupo(usuarioInstance as IEntity) As Boolean
		    ' Uses the limit and sort order set on this instance, so setting those properties
		    ' before the call changes the result. Page number and size 0 mean no paging.
		    return GetMultiManyToManyUsingUsuarioCollectionViaUsuarioUsuarioGrupo(usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' <summary>Gets multi collection based on many-to-many using definition, and with a limitation on the amount of elements fetched.</summary>
		''' <remarks> This method will use the maxNumberOfItemsToReturn value specified in this instance as a limit only if
		''' the value is greater than zero. </remarks>
		''' <param name="usuarioInstance">Instance to the entity to use in the many-to-many relation</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort order. Ignored if left empty.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public function GetMultiManyToManyUsingUsuarioCollectionViaUsuarioUsuarioGrupo(usuarioInstance as IEntity, maxNumberOfItemsToReturn as Int64, sortClauses as ISortExpression) As Boolean
		    ' The limit and sort order given here replace the ones set on this instance. Page
		    ' number and size 0 mean no paging.
		    return GetMultiManyToManyUsingUsuarioCollectionViaUsuarioUsuarioGrupo(usuarioInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Gets multi collection based on many-to-many using definition, and with a limitation on the amount of elements fetched, and a page subset definition.</summary>
		''' <remarks> This method will use the maxNumberOfItemsToReturn value specified in this instance as a limit only if
		''' the value is greater than zero. </remarks>
		''' <param name="usuarioInstance">Instance to the entity to use in the many-to-many relation</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort order. Ignored if left empty.</param>
		''' <param name="pageNumber">Page number to retrieve.</param>
		''' <param name="pageSize">Page size of the page to retrieve.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaUsuarioUsuarioGrupo(usuarioInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, pageNumber As Int32, pageSize As Int32) As Boolean
			' By default the collection is emptied first so it holds only this result. With
			' SuppressClearInGetMulti set, the fetched rows are added to what is already there,
			' and nothing here removes duplicates.
			If(Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			' Each call creates a new DAO, so no DAO state is kept on the collection between
			' fetches.
			Dim dao As UsuarioGrupoDAO = DAOFactory.CreateUsuarioGrupoDAO()
			' Passing Me.Transaction runs the fetch inside the collection's current transaction,
			' if there is one. Passing Me makes the DAO fill this collection. The Boolean result
			' comes from the DAO unchanged.
			Return dao.GetMultiUsingUsuarioCollectionViaUsuarioUsuarioGrupo(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioInstance, pageNumber, pageSize)

		End Function

		''' <summary>Gets multi collection based on many-to-many using definition, but with a prefetch path defined for that entity.</summary>
		''' <remarks> This method will use the maxNumberOfItemsToReturn value specified in this instance as a limit only if
		''' the value is greater than zero. </remarks>
		''' <param name="usuarioInstance">Instance to the entity to use in the many-to-many relation</param>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaUsuarioUsuarioGrupo(usuarioInstance as IEntity, prefetchPathToUse as IPrefetchPath) As Boolean
		    ' This prefetch overload has no paging parameters, so paging and a prefetch path
		    ' cannot be combined through these overloads.
		    return GetMultiManyToManyUsingUsuarioCollectionViaUsuarioUsuarioGrupo(usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Gets multi collection based on many-to-many using definition, but with a prefetch path defined for that entity.</summary>
		''' <remarks> This method will use the maxNumberOfItemsToReturn value specified in this instance as a limit only if
		''' the value is greater than zero. </remarks>
		''' <param name="usuarioInstance">Instance to the entity to use in the many-to-many relation</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort order. Ignored if left empty.</param>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overridable Function GetMultiManyToManyUsingUsuarioCollectionViaUsuarioUsuarioGrupo(usuarioInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
			' Same rule as the paged overload: the collection is cleared unless
			' SuppressClearInGetMulti is set.
			If(Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As UsuarioGrupoDAO = DAOFactory.CreateUsuarioGrupoDAO()
			' The prefetch path makes the same call also load the related entities it names for
			' the fetched groups.
			Return dao.GetMultiUsingUsuarioCollectionViaUsuarioUsuarioGrupo(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioInstance, prefetchPathToUse)

		End Function

		''' <summary>Gets multi collection based on many-to-many using definition. </summary>
		''' <remarks> This method will use the maxNumberOfItemsToReturn value specified in this instance as a limit only if
		''' the value is greater than zero. </remarks>
		''' <param name="usuarioPermisoInstance">Instance to the entity to use in the many-to-many relation</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public function GetMultiManyToManyUsingUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(usuarioPermisoInstance as IEntity) As Boolean
		    ' Uses the limit and sort order set on this instance. Page number and size 0 mean no
		    ' paging.
		    return GetMultiManyToManyUsingUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(usuarioPermisoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' <summary>Gets multi collection based on many-to-many using definition, and with a limitation on the amount of elements fetched.</summary>
		''' <remarks> This method will use the maxNumberOfItemsToReturn value specified in this instance as a limit only if
		''' the value is greater than zero. </remarks>
		''' <param name="usuarioPermisoInstance">Instance to the entity to use in the many-to-many relation</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort order. Ignored if left empty.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public function GetMultiManyToManyUsingUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(usuarioPermisoInstance as IEntity, maxNumberOfItemsToReturn as Int64, sortClauses as ISortExpression) As Boolean
		    ' The limit and sort order given here replace the ones set on this instance. Page
		    ' number and size 0 mean no paging.
		    return GetMultiManyToManyUsingUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(usuarioPermisoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Gets multi collection based on many-to-many using definition, and with a limitation on the amount of elements fetched, and a page subset definition.</summary>
		''' <remarks> This method will use the maxNumberOfItemsToReturn value specified in this instance as a limit only if
		''' the value is greater than zero. </remarks>
		''' <param name="usuarioPermisoInstance">Instance to the entity to use in the many-to-many relation</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort order. Ignored if left empty.</param>
		''' <param name="pageNumber">Page number to retrieve.</param>
		''' <param name="pageSize">Page size of the page to retrieve.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(usuarioPermisoInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, pageNumber As Int32, pageSize As Int32) As Boolean
			' The collection is cleared first unless SuppressClearInGetMulti is set. Otherwise the
			' groups for this permission are added to the current contents.
			If(Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As UsuarioGrupoDAO = DAOFactory.CreateUsuarioGrupoDAO()
			' Filled through the UsuarioGrupoUsuarioPermiso link between groups and permissions,
			' inside the collection's current transaction.
			Return dao.GetMultiUsingUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioPermisoInstance, pageNumber, pageSize)

		End Function

		''' <summary>Gets multi collection based on many-to-many using definition, but with a prefetch path defined for that entity.</summary>
		''' <remarks> This method will use the maxNumberOfItemsToReturn value specified in this instance as a limit only if
		''' the value is greater than zero. </remarks>
		''' <param name="usuarioPermisoInstance">Instance to the entity to use in the many-to-many relation</param>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(usuarioPermisoInstance as IEntity, prefetchPathToUse as IPrefetchPath) As Boolean
		    ' This overload has no paging parameters, so a prefetch path cannot be combined with
		    ' paging here.
		    return GetMultiManyToManyUsingUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(usuarioPermisoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Gets multi collection based on many-to-many using definition, but with a prefetch path defined for that entity.</summary>
		''' <remarks> This method will use the maxNumberOfItemsToReturn value specified in this instance as a limit only if
		''' the value is greater than zero. </remarks>
		''' <param name="usuarioPermisoInstance">Instance to the entity to use in the many-to-many relation</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort order. Ignored if left empty.</param>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overridable Function GetMultiManyToManyUsingUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(usuarioPermisoInstance As IEntity, maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
			' The collection is cleared first unless SuppressClearInGetMulti is set.
			If(Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As UsuarioGrupoDAO = DAOFactory.CreateUsuarioGrupoDAO()
			Return dao.GetMultiUsingUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioPermisoInstance, prefetchPathToUse)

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

			' This method is Shared, so it has no instance transaction and always runs outside any
			' transaction a collection instance holds.
			Dim dao As UsuarioGrupoDAO = DAOFactory.CreateUsuarioGrupoDAO()
			' The DAO takes its arguments in a different order from this method (limit, sort,
			' filter), so keep that order if you change the signature.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)

		End Function


		''' <summary> Executes an aggregate function over the passed in field of this collection, using the predicate expression
		''' for filtering purposes, optionally using the relations supplied with the predicate expression.</summary>
		''' <param name="fieldIndex">Field to process.</param>
		''' <param name="aggregateToApply">Aggregate function to execute.</param>
		''' <returns>collation or aggregate function result value</returns>
		Public Overloads Function GetScalar(fieldIndex As UsuarioGrupoFieldIndex, aggregateToApply As AggregateFunction) As Object

			' Passing Nothing as the expression keeps any expression already defined on the field.
			' With no filter, relations or grouping, the aggregate covers every row.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)

		End Function

		''' <summary> Executes an aggregate function over the passed in field of this collection, using the predicate expression
		''' for filtering purposes, optionally using the relations supplied with the predicate expression.</summary>
		''' <param name="fieldIndex">Field to process.</param>
		''' <param name="expressionToExecute">Custom expression object to apply to the field.</param>
		''' <param name="aggregateToApply">Aggregate function to execute using the active expression instance.</param>
		''' <returns>collation or aggregate function result value.</returns>
		Public Overloads Function GetScalar(fieldIndex As UsuarioGrupoFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction) As Object

			' No filter, relations or grouping, so the aggregate covers every row.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)

		End Function

		''' <summary> Executes an aggregate function over the passed in field of this collection, using the predicate expression
		''' for filtering purposes, optionally using the relations supplied with the predicate expression.</summary>
		''' <param name="fieldIndex">Field to process.</param>
		''' <param name="expressionToExecute">Custom expression object to apply to the field.</param>
		''' <param name="aggregateToApply">Aggregate function to execute using the active expression instance.</param>
		''' <param name="Filter">Extra filter to limit the resultset, can be null.</param>
		''' <returns>collation or aggregate function result value.</returns>
		Public Overloads Function GetScalar(fieldIndex As UsuarioGrupoFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate) As Object

			' Only the filter is applied; no relations are joined and there is no grouping.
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
		Public Overloads Function GetScalar(fieldIndex As UsuarioGrupoFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, groupByClause As IGroupByCollection) As Object

			' No relations are passed, so the filter and grouping may only use fields of this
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
		Public Overridable Overloads Function GetScalar(fieldIndex As UsuarioGrupoFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, relations As IRelationCollection, groupByClause As IGroupByCollection) As Object

			' The field set holds exactly one field, so the query returns a single value.
			Dim fields As EntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' An expression already on the field is replaced only when a new one is given. Passing
			' Nothing keeps the field's own expression.
			If(fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing) Then
				fields(0).ExpressionToApply = expressionToExecute
			End If

			' Nothing for an enum is its zero value. Passing that default keeps an aggregate
			' already set on the field, and any other value overrides it.
			If(fields(0).AggregateFunctionToApply = Nothing OrElse aggregateToApply <> Nothing) Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If

			Dim dao As UsuarioGrupoDAO = DAOFactory.CreateUsuarioGrupoDAO()
			' Unlike the Shared DataTable methods, this runs inside the collection's current
			' transaction, if any.
			Return dao.GetScalar(fields, Me.Transaction, Filter, relations, groupByClause)

		End Function

		#Region "Custom Collection Code"
		#End Region

		''' <summary>
		''' Must return the UsuarioGrupo DAO so that the base class's own operations work on the
		''' same entity as the methods above.
		''' </summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioGrupoDAO()
		End Function


		''' <summary>
		''' The transaction is created with the isolation level and name the caller asks for, with
		''' nothing else added.
		''' </summary>
		Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

	End Class


End Namespace
