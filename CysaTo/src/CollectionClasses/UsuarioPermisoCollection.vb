Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.DaoClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.EntityClasses

Namespace CollectionClasses
	''' <summary>Collection of type: UsuarioPermisoEntity</summary>
	<Serializable()> _
	Public Class UsuarioPermisoCollection
		Inherits EntityCollectionBase(Of UsuarioPermisoEntity)

		''' <summary>Creates a new instance of the UsuarioPermisoCollection class.</summary>
		Public Sub New()
			' Ties the collection to the factory that builds UsuarioPermisoEntity instances;
			' fetches that pass Me.EntityFactoryToUse create their entities through it.
			MyBase.New(New UsuarioPermisoEntityFactory())
		End Sub

		''' <summary>Creates a new instance of the UsuarioPermisoCollection class.</summary>
		Public Sub New(ByVal initialContents As IList(Of UsuarioPermisoEntity))
			' The default factory is used here; the list only seeds the contents.
			MyBase.new(New UsuarioPermisoEntityFactory())
			' Seeding adds the given entities without going to the database.
			MyBase.AddRange(initialContents)
		End Sub

		''' <summary>Creates a new instance of the UsuarioPermisoCollection  class.</summary>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' Lets callers supply a different factory; every fetch below then builds its entities
			' through it.
			MyBase.New(entityFactoryToUse)
		End Sub
		''' <summary> CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The serialization runtime calls this constructor when it rebuilds the collection
			' from a stream.
			MyBase.New(info, context)
		End Sub

		''' <summary>Retrieves in this UsuarioPermisoCollection object all UsuarioPermisoEntity objects which are related via a many-to-many relation with the passed in UsuarioGrupoEntity.</summary>
		''' <param name="usuarioGrupoInstance">The usuarioGrupoInstance used to filter the retrieved entities.</param>
		Public Function GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal usuarioGrupoInstance As IEntity) As Boolean
			' Uses the collection's own row limit and sort. A page number and page size of 0 fetch
			' without paging.
			Return GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(usuarioGrupoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this UsuarioPermisoCollection object all UsuarioPermisoEntity objects which are related via a many-to-many relation with the passed in UsuarioGrupoEntity.</summary>
		''' <param name="usuarioGrupoInstance">The usuarioGrupoInstance used to filter the retrieved entities.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items that the DB requester can return. This can be used instead of providing e.g. TOP in the SQL string. For paging see extra information on DAO classes.</param>
		Public Function GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal usuarioGrupoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			' The same fetch as the paged overload, with paging turned off.
			Return GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(usuarioGrupoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this UsuarioPermisoCollection object all UsuarioPermisoEntity objects which are related via a many-to-many relation with the passed in UsuarioGrupoEntity.</summary>
		''' <param name="usuarioGrupoInstance">The usuarioGrupoInstance used to filter the retrieved entities.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items that the DB requester can return. This can be used instead of providing e.g. TOP in the SQL string. For paging see extra information on DAO classes.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal usuarioGrupoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber as Int32, ByVal pageSize as Int32) As Boolean
			' First check if we have to empty our current collection
			If Not Me.SuppressClearInGetMulti Then
				' Without this, a repeat call appends the fetched rows to what is already loaded.
				' Setting SuppressClearInGetMulti lets callers merge several fetches on purpose.
				Me.Clear()
			End If

			Dim dao As UsuarioPermisoDAO = DAOFactory.CreateUsuarioPermisoDAO()
			' The DAO fills Me directly and runs inside Me.Transaction when one is active, so the
			' fetch sees changes made earlier in that transaction.
			Return dao.GetMultiUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioGrupoInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this UsuarioPermisoCollection object all UsuarioPermisoEntity objects which are related via a many-to-many relation with the passed in UsuarioGrupoEntity.</summary>
		''' <param name="usuarioGrupoInstance">The usuarioGrupoInstance used to filter the retrieved entities.</param>
		''' <param name="prefetchPathToUse">The path to prefetch.</param>
		Public Function GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal usuarioGrupoInstance As IEntity, ByVal prefetchPathToUse as IPrefetchPath) As Boolean
			' The prefetch overloads take no page arguments, so a fetch with a prefetch path is
			' never paged here.
			Return GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(usuarioGrupoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioPermisoCollection object all UsuarioPermisoEntity objects which are related via a many-to-many relation with the passed in UsuarioGrupoEntity.</summary>
		''' <param name="usuarioGrupoInstance">The usuarioGrupoInstance used to filter the retrieved entities.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items that the DB requester can return. This can be used instead of providing e.g. TOP in the SQL string. For paging see extra information on DAO classes.</param>
		''' <param name="prefetchPathToUse">The path to prefetch.</param>
		Public Overridable Function GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal usuarioGrupoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse as IPrefetchPath) As Boolean
			' First check if we have to empty our current collection
			If Not Me.SuppressClearInGetMulti Then
				' The same clearing rule as in the paged overload.
				Me.Clear()
			End If

			Dim dao As UsuarioPermisoDAO = DAOFactory.CreateUsuarioPermisoDAO()
			' Only this path loads related entities together with the permissions. The paged path
			' loads the permissions alone.
			Return dao.GetMultiUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioGrupoInstance, prefetchPathToUse)
		End Function


		''' <summary>Gets a datatable with the results of the filter.</summary>
		''' <param name="selectFilter">Filter to filter on.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the query has to return. If 0, all items are returned.</param>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' This method is Shared, so no collection instance and no collection transaction is
			' involved. The query runs outside any transaction started on a collection.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Gets a datatable with the results of the filter.</summary>
		''' <param name="selectFilter">Filter to filter on.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the query has to return. If 0, all items are returned.</param>
		''' <param name="sortClauses">Sort clauses to sort on.</param>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' The same query with paging turned off.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Gets a datatable with the results of the filter.</summary>
		''' <param name="selectFilter">Filter to filter on.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the query has to return. If 0, all items are returned.</param>
		''' <param name="sortClauses">Sort clauses to sort on.</param>
		''' <param name="relations">Null or empty for no joins.</param>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber as Int32, ByVal pageSize as Int32) As DataTable
			Dim dao As UsuarioPermisoDAO = DAOFactory.CreateUsuarioPermisoDAO()
			' The DAO takes the limit and the sort before the filter, which is not the order of
			' this method's own parameters.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves a scalar value from the persistent storage. Specific to SELECT queries which select aggregates.</summary>
		''' <param name="fieldIndex">What to aggregate. UsuarioPermisoFieldIndex member. </param>
		''' <param name="aggregateToApply">Aggregate to apply.</param>
		Public Function GetScalar(ByVal fieldIndex As UsuarioPermisoFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' Passing Nothing for the expression, filter, relations and group-by aggregates over
			' every row of the table.
			Return Me.GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Retrieves a scalar value from the persistent storage. Specific to SELECT queries which select aggregates.</summary>
		''' <param name="fieldIndex">What to aggregate. UsuarioPermisoFieldIndex member. </param>
		''' <param name="expressionToExecute">Supply a non-default value, to use groupby clauses. Leave on default to apply aggregate </param>
		''' <param name="aggregateToApply">Aggregate to apply. If 'fieldToAggregate' is applied on the expression instead of on a field, specify AggregateFunction.None.</param>
		Public Function GetScalar(ByVal fieldIndex As UsuarioPermisoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Retrieves a scalar value from the persistent storage. Specific to SELECT queries which select aggregates.</summary>
		''' <param name="fieldIndex">What to aggregate. UsuarioPermisoFieldIndex member. </param>
		''' <param name="expressionToExecute">Supply a non-default value, to use groupby clauses. Leave on default to apply aggregate </param>
		''' <param name="aggregateToApply">Aggregate to apply. If 'fieldToAggregate' is applied on the expression instead of on a field, specify AggregateFunction.None.</param>
		''' <param name="Filter">Filter to apply.</param>
		Public Function GetScalar(ByVal fieldIndex As UsuarioPermisoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary> Retrieves a scalar value from the persistent storage. Specific to SELECT queries which select aggregates.</summary>
		''' <param name="fieldIndex">What to aggregate. UsuarioPermisoFieldIndex member. </param>
		''' <param name="expressionToExecute">Supply a non-default value, to use groupby clauses. Leave on default to apply aggregate </param>
		''' <param name="aggregateToApply">Aggregate to apply. If 'fieldToAggregate' is applied on the expression instead of on a field, specify AggregateFunction.None.</param>
		''' <param name="Filter">Filter to apply.</param>
		''' <param name="groupByClause">GroupBy clause to use.</param>
		Public Function GetScalar(ByVal fieldIndex As UsuarioPermisoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause as IGroupByCollection) As Object
			Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary> Retrieves a scalar value from the persistent storage. Specific to SELECT queries which select aggregates.</summary>
		''' <param name="fieldIndex">What to aggregate. UsuarioPermisoFieldIndex member. </param>
		''' <param name="expressionToExecute">Supply a non-default value, to use groupby clauses. Leave on default to apply aggregate </param>
		''' <param name="aggregateToApply">Aggregate to apply. If 'fieldToAggregate' is applied on the expression instead of on a field, specify AggregateFunction.None.</param>
		''' <param name="Filter">Filter to apply.</param>
		''' <param name="relations">Null or empty for no joins.</param>
		''' <param name="groupByClause">GroupBy clause to use.</param>
		Public Overridable Function GetScalar(ByVal fieldIndex As UsuarioPermisoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause as IGroupByCollection) As Object
			' Only one field, because the query returns a single value.
			Dim fieldsToFetch As New EntityFields(1)
			fieldsToFetch(0) = EntityFieldFactory.Create(fieldIndex)
			' The caller's expression replaces the field's own only when the caller gives one.
			' Passing Nothing keeps any expression the field already carries.
			If fieldsToFetch(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fieldsToFetch(0).ExpressionToApply = expressionToExecute
			End If
			' In the same way, AggregateFunction.None from the caller never clears an aggregate
			' the field already has. For example, a field preset with Count and called with None
			' still counts.
			If fieldsToFetch(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fieldsToFetch(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As UsuarioPermisoDAO = DAOFactory.CreateUsuarioPermisoDAO()
			' The aggregate runs in Me.Transaction when one is active.
			return dao.GetScalar(fieldsToFetch, Me.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Builds the DAO for this type of Collection, used in every method.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Base-class operations that need a DAO get it from here, so this must return the DAO
			' for UsuarioPermisoEntity.
			Return DAOFactory.CreateUsuarioPermisoDAO()
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' Gives the collection a new Transaction with the requested isolation level and name.
			Return New Transaction(levelOfIsolation, name)
		End Function

	End Class
End Namespace
