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
	''' <summary>Collection of type: UsuarioUsuarioGrupoEntity</summary>
	<Serializable()> _
	Public Class UsuarioUsuarioGrupoCollection
		Inherits EntityCollectionBase(Of UsuarioUsuarioGrupoEntity)

		''' <summary>Creates a new instance of the UsuarioUsuarioGrupoCollection class.</summary>
		Public Sub New()
			' Ties the collection to the factory that builds UsuarioUsuarioGrupoEntity instances.
			MyBase.New(New UsuarioUsuarioGrupoEntityFactory())
		End Sub

		''' <summary>Creates a new instance of the UsuarioUsuarioGrupoCollection class.</summary>
		Public Sub New(ByVal initialContents As IList(Of UsuarioUsuarioGrupoEntity))
			' The default factory is used here; the list only seeds the contents.
			MyBase.new(New UsuarioUsuarioGrupoEntityFactory())
			' Seeding adds the given entities without going to the database.
			MyBase.AddRange(initialContents)
		End Sub

		''' <summary>Creates a new instance of the UsuarioUsuarioGrupoCollection  class.</summary>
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

		''' <summary>Retrieves in this UsuarioUsuarioGrupoCollection object all UsuarioUsuarioGrupoEntity objects which have a many-to-one relation with a specified UsuarioEntity and UsuarioGrupoEntity</summary>
		''' <param name="usuarioInstance">Instance of type UsuarioEntity which is related to the UsuarioUsuarioGrupoEntitys to fetch.</param>
		''' <param name="usuarioGrupoInstance">Instance of type UsuarioGrupoEntity which is related to the UsuarioUsuarioGrupoEntitys to fetch.</param>
		Public Function GetMultiManyToOne(ByVal usuarioInstance As IEntity, ByVal usuarioGrupoInstance As IEntity) As Boolean
			' Uses the collection's own row limit and sort, with no extra filter and no paging.
			Return GetMultiManyToOne(usuarioInstance, usuarioGrupoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves in this UsuarioUsuarioGrupoCollection object all UsuarioUsuarioGrupoEntity objects which have a many-to-one relation with a specified UsuarioEntity and UsuarioGrupoEntity</summary>
		''' <param name="usuarioInstance">Instance of type UsuarioEntity which is related to the UsuarioUsuarioGrupoEntitys to fetch.</param>
		''' <param name="usuarioGrupoInstance">Instance of type UsuarioGrupoEntity which is related to the UsuarioUsuarioGrupoEntitys to fetch.</param>
		''' <param name="Filter">Extra filter to limit the elements to return.</param>
		Public Function GetMultiManyToOne(ByVal usuarioInstance As IEntity, ByVal usuarioGrupoInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
			' Uses the collection's own row limit and sort, with paging turned off.
			Return GetMultiManyToOne(usuarioInstance, usuarioGrupoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Filter, 0, 0)
		End Function

		''' <summary>Retrieves in this UsuarioUsuarioGrupoCollection object all UsuarioUsuarioGrupoEntity objects which have a many-to-one relation with a specified UsuarioEntity and UsuarioGrupoEntity</summary>
		''' <param name="usuarioInstance">Instance of type UsuarioEntity which is related to the UsuarioUsuarioGrupoEntitys to fetch.</param>
		''' <param name="usuarioGrupoInstance">Instance of type UsuarioGrupoEntity which is related to the UsuarioUsuarioGrupoEntitys to fetch.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items that the DB requester can return. This can be used instead of providing e.g. TOP in the SQL string. For paging see extra information on DAO classes.</param>
		''' <param name="Filter">Extra filter to limit the elements to return.</param>
		Public Function GetMultiManyToOne(ByVal usuarioInstance As IEntity, ByVal usuarioGrupoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
			' The same fetch as the paged overload, with a page number and page size of 0.
			Return GetMultiManyToOne(usuarioInstance, usuarioGrupoInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary>Retrieves in this UsuarioUsuarioGrupoCollection object all UsuarioUsuarioGrupoEntity objects which have a many-to-one relation with a specified UsuarioEntity and UsuarioGrupoEntity</summary>
		''' <param name="usuarioInstance">Instance of type UsuarioEntity which is related to the UsuarioUsuarioGrupoEntitys to fetch.</param>
		''' <param name="usuarioGrupoInstance">Instance of type UsuarioGrupoEntity which is related to the UsuarioUsuarioGrupoEntitys to fetch.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items that the DB requester can return. This can be used instead of providing e.g. TOP in the SQL string. For paging see extra information on DAO classes.</param>
		''' <param name="Filter">Extra filter to limit the elements to return.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Overridable Function GetMultiManyToOne(ByVal usuarioInstance As IEntity, ByVal usuarioGrupoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber as Int32, ByVal pageSize as Int32) As Boolean
			' Each related instance that is not Nothing narrows the fetch, and one of them is
			' enough to take the relation-based path.
			Dim hasFilter As Boolean = False
			hasFilter = hasFilter Or (usuarioInstance IsNot Nothing)
			hasFilter = hasFilter Or (usuarioGrupoInstance IsNot Nothing)
			If Not hasFilter Then
				' When neither instance is given, this falls back to a plain fetch on Filter with
				' no relations. Clearing on this path is left to GetMulti and is not done below.
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If
			
			' Clearing comes after the fallback check, so this code clears only on the
			' relation-based path. Setting SuppressClearInGetMulti appends the fetched rows to
			' what is already loaded.
			If Not Me.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As UsuarioUsuarioGrupoDAO = DAOFactory.CreateUsuarioUsuarioGrupoDAO()
			' Filter and both instances go to the DAO together. One of the two instances may still
			' be Nothing here, as long as the other is set.
			Return dao.GetMulti(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, Filter, usuarioInstance, usuarioGrupoInstance, pageNumber, pageSize)
		End Function

		''' <summary>Deletes a set of entities capted by the passed filter. It uses a direct SQL Delete statement.</summary>
		''' <param name="usuarioInstance">Instance of type UsuarioEntity which is related to the UsuarioUsuarioGrupoEntitys to delete.</param>
		''' <param name="usuarioGrupoInstance">Instance of type UsuarioGrupoEntity which is related to the UsuarioUsuarioGrupoEntitys to delete.</param>
		Public Function DeleteMultiManyToOne(ByVal usuarioInstance As IEntity, ByVal usuarioGrupoInstance As IEntity) As Integer
			' Unlike GetMultiManyToOne, this method does not check that an instance is given. When
			' both are Nothing they are passed to the DAO as they are.
			Dim dao As UsuarioUsuarioGrupoDAO = DAOFactory.CreateUsuarioUsuarioGrupoDAO()
			' This runs a direct SQL delete, and Me is not passed to the DAO, so entities already
			' loaded in this collection stay in it. The Integer comes back from the DAO unchanged.
			Return dao.DeleteMulti(Me.Transaction, usuarioInstance, usuarioGrupoInstance)
		End Function

		''' <summary>Updates a set of UsuarioUsuarioGrupoEntitys which are capted by the filter supplied. It uses a direct SQL update statement. The new values come from the entity passed.</summary>
		''' <param name="entityWithNewValues">Entity which contains the new values to fill in into the targets</param>
		''' <param name="usuarioInstance">Instance of type UsuarioEntity which is related to the UsuarioUsuarioGrupoEntitys to update.</param>
		''' <param name="usuarioGrupoInstance">Instance of type UsuarioGrupoEntity which is related to the UsuarioUsuarioGrupoEntitys to update.</param>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As UsuarioUsuarioGrupoEntity, ByVal usuarioInstance As IEntity, ByVal usuarioGrupoInstance As IEntity) As Integer
			' As with the delete, both instances go to the DAO without a check, even when both are
			' Nothing.
			Dim dao As UsuarioUsuarioGrupoDAO = DAOFactory.CreateUsuarioUsuarioGrupoDAO()
			' This is a direct SQL update that takes its new values from entityWithNewValues.
			' Entities already loaded in this collection keep their old values. It runs in
			' Me.Transaction when one is active.
			Return dao.UpdateMulti(entityWithNewValues, Me.Transaction, usuarioInstance, usuarioGrupoInstance)
		End Function


		''' <summary>Gets a datatable with the results of the filter.</summary>
		''' <param name="selectFilter">Filter to filter on.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the query has to return. If 0, all items are returned.</param>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' This method is Shared and has no relations, so the query runs outside any
			' transaction started on a collection.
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
			Dim dao As UsuarioUsuarioGrupoDAO = DAOFactory.CreateUsuarioUsuarioGrupoDAO()
			' The DAO takes the limit and the sort before the filter, which is not the order of
			' this method's own parameters.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves a scalar value from the persistent storage. Specific to SELECT queries which select aggregates.</summary>
		''' <param name="fieldIndex">What to aggregate. UsuarioUsuarioGrupoFieldIndex member. </param>
		''' <param name="aggregateToApply">Aggregate to apply.</param>
		Public Function GetScalar(ByVal fieldIndex As UsuarioUsuarioGrupoFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' Passing Nothing for the expression, filter, relations and group-by aggregates over
			' every row of the table.
			Return Me.GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Retrieves a scalar value from the persistent storage. Specific to SELECT queries which select aggregates.</summary>
		''' <param name="fieldIndex">What to aggregate. UsuarioUsuarioGrupoFieldIndex member. </param>
		''' <param name="expressionToExecute">Supply a non-default value, to use groupby clauses. Leave on default to apply aggregate </param>
		''' <param name="aggregateToApply">Aggregate to apply. If 'fieldToAggregate' is applied on the expression instead of on a field, specify AggregateFunction.None.</param>
		Public Function GetScalar(ByVal fieldIndex As UsuarioUsuarioGrupoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Retrieves a scalar value from the persistent storage. Specific to SELECT queries which select aggregates.</summary>
		''' <param name="fieldIndex">What to aggregate. UsuarioUsuarioGrupoFieldIndex member. </param>
		''' <param name="expressionToExecute">Supply a non-default value, to use groupby clauses. Leave on default to apply aggregate </param>
		''' <param name="aggregateToApply">Aggregate to apply. If 'fieldToAggregate' is applied on the expression instead of on a field, specify AggregateFunction.None.</param>
		''' <param name="Filter">Filter to apply.</param>
		Public Function GetScalar(ByVal fieldIndex As UsuarioUsuarioGrupoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary> Retrieves a scalar value from the persistent storage. Specific to SELECT queries which select aggregates.</summary>
		''' <param name="fieldIndex">What to aggregate. UsuarioUsuarioGrupoFieldIndex member. </param>
		''' <param name="expressionToExecute">Supply a non-default value, to use groupby clauses. Leave on default to apply aggregate </param>
		''' <param name="aggregateToApply">Aggregate to apply. If 'fieldToAggregate' is applied on the expression instead of on a field, specify AggregateFunction.None.</param>
		''' <param name="Filter">Filter to apply.</param>
		''' <param name="groupByClause">GroupBy clause to use.</param>
		Public Function GetScalar(ByVal fieldIndex As UsuarioUsuarioGrupoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause as IGroupByCollection) As Object
			Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary> Retrieves a scalar value from the persistent storage. Specific to SELECT queries which select aggregates.</summary>
		''' <param name="fieldIndex">What to aggregate. UsuarioUsuarioGrupoFieldIndex member. </param>
		''' <param name="expressionToExecute">Supply a non-default value, to use groupby clauses. Leave on default to apply aggregate </param>
		''' <param name="aggregateToApply">Aggregate to apply. If 'fieldToAggregate' is applied on the expression instead of on a field, specify AggregateFunction.None.</param>
		''' <param name="Filter">Filter to apply.</param>
		''' <param name="relations">Null or empty for no joins.</param>
		''' <param name="groupByClause">GroupBy clause to use.</param>
		Public Overridable Function GetScalar(ByVal fieldIndex As UsuarioUsuarioGrupoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause as IGroupByCollection) As Object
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
			Dim dao As UsuarioUsuarioGrupoDAO = DAOFactory.CreateUsuarioUsuarioGrupoDAO()
			' The aggregate runs in Me.Transaction when one is active.
			return dao.GetScalar(fieldsToFetch, Me.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Builds the DAO for this type of Collection, used in every method.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Base-class operations that need a DAO get it from here, so this must return the DAO
			' for UsuarioUsuarioGrupoEntity.
			Return DAOFactory.CreateUsuarioUsuarioGrupoDAO()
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
