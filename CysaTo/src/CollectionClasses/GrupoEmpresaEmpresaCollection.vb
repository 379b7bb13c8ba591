Imports System
Imports System.Data
Imports System.Collections
Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Runtime.Serialization


Namespace CollectionClasses

	''' <summary>Collection class for storing and retrieving GrupoEmpresaEmpresaEntity objects.</summary>
	<Serializable()> _
	Public Class GrupoEmpresaEmpresaCollection
		Inherits EntityCollectionBase(Of GrupoEmpresaEmpresaEntity)

		''' <summary>CTor</summary>
		Public Sub New()
			' The factory passed here is the one the collection uses whenever it must create a
			' GrupoEmpresaEmpresaEntity, for example while a fetch fills this instance.
			MyBase.New(New GrupoEmpresaEmpresaEntityFactory())
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal initialContents As IList(Of GrupoEmpresaEmpresaEntity))
			' The base constructor runs first so the factory is in place before the initial
			' entities are added.
			MyBase.New(new GrupoEmpresaEmpresaEntityFactory())
			' The given entities are added in list order, after the factory is set.
			MyBase.AddRange(initialContents)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="entityFactoryToUse">the factory to use when the collection generates a new entity.</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' Lets callers supply another factory. Every fetch into this instance then builds its
			' entities with it, because GetMultiManyToOne passes EntityFactoryToUse to the DAO.
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The streaming context.</param>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
		    ' Needed to deserialize this Serializable collection. It is Protected so only the
		    ' serialization machinery and subclasses can reach it.
		    MyBase.New(info, context)
		End Sub

		''' <summary>Retrieves in this GrupoEmpresaEmpresaCollection object all GrupoEmpresaEmpresaEntity objects which have data in common with the specified related Entities.</summary>
		''' <param name="empresaInstance">EmpresaEntity instance to use as a filter for the GrupoEmpresaEmpresaEntity objects to return</param>
		''' <param name="grupoEmpresaInstance">GrupoEmpresaEntity instance to use as a filter for the GrupoEmpresaEmpresaEntity objects to return</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal grupoEmpresaInstance As IEntity) As Boolean
			' Takes MaxNumberOfItemsToReturn and SortClauses from this instance, with no extra
			' filter and page values of 0. Changing those properties on the instance therefore
			' changes what this overload fetches.
			Return GetMultiManyToOne(empresaInstance, grupoEmpresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves in this GrupoEmpresaEmpresaCollection object all GrupoEmpresaEmpresaEntity objects which have data in common with the specified related Entities.</summary>
		''' <param name="empresaInstance">EmpresaEntity instance to use as a filter for the GrupoEmpresaEmpresaEntity objects to return</param>
		''' <param name="grupoEmpresaInstance">GrupoEmpresaEntity instance to use as a filter for the GrupoEmpresaEmpresaEntity objects to return</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal grupoEmpresaInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
			' Uses the same instance defaults as the two-argument overload, with Filter applied on
			' top of the related-entity match.
			Return GetMultiManyToOne(empresaInstance, grupoEmpresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
		End Function

		''' <summary>Retrieves in this GrupoEmpresaEmpresaCollection object all GrupoEmpresaEmpresaEntity objects which have data in common with the specified related Entities.</summary>
		''' <param name="empresaInstance">EmpresaEntity instance to use as a filter for the GrupoEmpresaEmpresaEntity objects to return</param>
		''' <param name="grupoEmpresaInstance">GrupoEmpresaEntity instance to use as a filter for the GrupoEmpresaEmpresaEntity objects to return</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements to retrieve</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal grupoEmpresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
			' Every shorter overload ends in the seven-argument version, which is Overridable, so
			' an override there changes all of them.
			Return GetMultiManyToOne(empresaInstance, grupoEmpresaInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary>Retrieves in this GrupoEmpresaEmpresaCollection object all GrupoEmpresaEmpresaEntity objects which have data in common with the specified related Entities.</summary>
		''' <param name="empresaInstance">EmpresaEntity instance to use as a filter for the GrupoEmpresaEmpresaEntity objects to return</param>
		''' <param name="grupoEmpresaInstance">GrupoEmpresaEntity instance to use as a filter for the GrupoEmpresaEmpresaEntity objects to return</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements to retrieve</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="pageNumber">Page number to retrieve (pagesize is defined by maxnumberofitemstoreturn; only valid if a sortExpression is present, otherwise ignored</param>
		''' <param name="pageSize">Page size of the page to retrieve. </param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overridable Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal grupoEmpresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Either related instance may be Nothing. Only when both are Nothing does the method
			' drop the related-entity match altogether.
			Dim dao As GrupoEmpresaEmpresaDAO
			Dim validParameters As Boolean = False
			' validParameters ends True when at least one of the two instances is given.
			validParameters = validParameters Or Not (empresaInstance Is Nothing)
			validParameters = validParameters Or Not (grupoEmpresaInstance Is Nothing)
			If Not validParameters Then
				' With no related instance this becomes a plain GetMulti on Filter with no
				' relations. Clearing the collection is then left to GetMulti and does not happen
				' here.
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If
			' Existing entities are removed before the query unless SuppressClearInGetMulti is
			' set. Because the clear comes first, a failed fetch still leaves the collection
			' emptied.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			' A new DAO is created on every call, so no state is kept between calls.
			dao = DAOFactory.CreateGrupoEmpresaEmpresaDAO()
			' This collection is the fill target, and its Transaction is passed along, so the read
			' takes part in any transaction the instance belongs to.
			Return dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, empresaInstance, grupoEmpresaInstance, pageNumber, pageSize)
		End Function

		''' <summary>Deletes from the persistent storage all GrupoEmpresaEmpresa entities which have data in common with the specified related Entities.</summary>
		''' <param name="empresaInstance">EmpresaEntity instance to use as a filter for the GrupoEmpresaEmpresaEntity objects to delete</param>
		''' <param name="grupoEmpresaInstance">GrupoEmpresaEntity instance to use as a filter for the GrupoEmpresaEmpresaEntity objects to delete</param>
		''' <returns>Amount of entities affected.</returns>
		Public Function DeleteMultiManyToOne(ByVal empresaInstance As IEntity, ByVal grupoEmpresaInstance As IEntity) As Integer
			' Works directly on the stored rows that match the related instances. Entities already
			' loaded into this collection are neither removed nor marked.
			Dim dao As GrupoEmpresaEmpresaDAO = DAOFactory.CreateGrupoEmpresaEmpresaDAO()
			' Runs under this collection's Transaction, so the delete commits or rolls back
			' together with that transaction. The return value is the number of rows affected.
			Return dao.DeleteMulti(MyBase.Transaction, empresaInstance, grupoEmpresaInstance)
		End Function

		''' <summary>Updates in the persistent storage all GrupoEmpresaEmpresa entities which have data in common with the specified related Entities.</summary>
		''' <param name="entityWithNewValues">GrupoEmpresaEmpresaEntity instance which holds the new values for the matching entities to update.</param>
		''' <param name="empresaInstance">EmpresaEntity instance to use as a filter for the GrupoEmpresaEmpresaEntity objects to update</param>
		''' <param name="grupoEmpresaInstance">GrupoEmpresaEntity instance to use as a filter for the GrupoEmpresaEmpresaEntity objects to update</param>
		''' <returns>Amount of entities affected.</returns>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As GrupoEmpresaEmpresaEntity, ByVal empresaInstance As IEntity, ByVal grupoEmpresaInstance As IEntity) As Integer
			' entityWithNewValues supplies the values to write. The contents of this collection
			' are neither read nor refreshed by the update.
			Dim dao As GrupoEmpresaEmpresaDAO = DAOFactory.CreateGrupoEmpresaEmpresaDAO()
			Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, empresaInstance, grupoEmpresaInstance)
		End Function

		''' <summary>Retrieves Entity rows in a datatable which match the specified filter.</summary>
		''' <param name="selectFilter">A predicate or predicate expression which should be used as filter for the entities to retrieve.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' This method is Shared, so no collection instance and no Transaction are involved;
			' the query runs on its own connection handling.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves Entity rows in a datatable which match the specified filter.</summary>
		''' <param name="selectFilter">A predicate or predicate expression which should be used as filter for the entities to retrieve.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <param name="relations">The set of relations to walk to construct the total query.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Retrieves Entity rows in a datatable which match the specified filter.</summary>
		''' <param name="selectFilter">A predicate or predicate expression which should be used as filter for the entities to retrieve.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <param name="relations">The set of relations to walk to construct the total query.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' The DAO expects maxNumberOfItemsToReturn, sortClauses and then selectFilter, an
			' order different from this method's parameters. Keep the mapping when editing.
			Dim dao As GrupoEmpresaEmpresaDAO = DAOFactory.CreateGrupoEmpresaEmpresaDAO()
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate. the field index specified is the field the aggregate is applied on.</summary>
		''' <param name="fieldIndex">Field index of field to which to apply the aggregate function and expression</param>
		''' <param name="aggregateToApply">Aggregate function to apply. </param>
		''' <returns>the scalar value requested</returns>
		Public Function GetScalar(ByVal fieldIndex As GrupoEmpresaEmpresaFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' Every scalar overload funnels into the six-argument Overridable version.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate and expression specified. the field index specified is the field the expression and aggregate are applied on.</summary>
		''' <param name="fieldIndex">Field index of field to which to apply the aggregate function and expression</param>
		''' <param name="expressionToExecute">The expression to execute. Can be Nothing</param>
		''' <param name="aggregateToApply">Aggregate function to apply. </param>
		''' <returns>the scalar value requested</returns>
		Public Function GetScalar(ByVal fieldIndex As GrupoEmpresaEmpresaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate and expression specified. the field index specified is the field the expression and aggregate are applied on.</summary>
		''' <param name="fieldIndex">Field index of field to which to apply the aggregate function and expression</param>
		''' <param name="expressionToExecute">The expression to execute. Can be Nothing</param>
		''' <param name="aggregateToApply">Aggregate function to apply. </param>
		''' <param name="Filter">The filter to apply to retrieve the scalar</param>
		''' <returns>the scalar value requested</returns>
		Public Function GetScalar(ByVal fieldIndex As GrupoEmpresaEmpresaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate and expression specified. the field index specified is the field the expression and aggregate are applied on.</summary>
		''' <param name="fieldIndex">Field index of field to which to apply the aggregate function and expression</param>
		''' <param name="expressionToExecute">The expression to execute. Can be Nothing</param>
		''' <param name="aggregateToApply">Aggregate function to apply. </param>
		''' <param name="Filter">The filter to apply to retrieve the scalar</param>
		''' <param name="groupByClause">The groupby clause to apply to retrieve the scalar</param>
		''' <returns>the scalar value requested</returns>
		Public Function GetScalar(ByVal fieldIndex As GrupoEmpresaEmpresaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' Nothing goes in the relations position, which sits between Filter and groupByClause
			' in the full overload.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate and expression specified. the field index specified is the field the expression and aggregate are applied on.</summary>
		''' <param name="fieldIndex">Field index of field to which to apply the aggregate function and expression</param>
		''' <param name="expressionToExecute">The expression to execute. Can be Nothing</param>
		''' <param name="aggregateToApply">Aggregate function to apply. </param>
		''' <param name="Filter">The filter to apply to retrieve the scalar</param>
		''' <param name="relations">The relations to walk</param>
		''' <param name="groupByClause">The groupby clause to apply to retrieve the scalar</param>
		''' <returns>the scalar value requested</returns>
		Public Overridable Function GetScalar(ByVal fieldIndex As GrupoEmpresaEmpresaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			Dim dao As GrupoEmpresaEmpresaDAO
			' The set holds exactly one field. The aggregate result is computed on the field built
			' from fieldIndex.
			Dim fields As EntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' An expression from the caller replaces the field's own. Passing Nothing keeps any
			' expression the field already has.
			If (fields(0).ExpressionToApply Is Nothing) OrElse (Not expressionToExecute Is Nothing) Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' The aggregate follows the same rule: None keeps an aggregate already set on the
			' field, and any other value replaces it. For example, a field preset to Count stays
			' Count when None is passed, and becomes Sum when Sum is passed.
			If (fields(0).AggregateFunctionToApply = AggregateFunction.None) OrElse (aggregateToApply <> AggregateFunction.None) Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			dao = DAOFactory.CreateGrupoEmpresaEmpresaDAO()
			' Runs under this collection's Transaction. The shorter overloads pass Nothing for
			' Filter, relations and groupByClause.
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class calls this whenever it needs a DAO, so it must return the DAO for
			' GrupoEmpresaEmpresa and not for another entity.
			Return DAOFactory.CreateGrupoEmpresaEmpresaDAO()
		End Function

		''' <summary>Creates a New transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			' The base class uses this to create transactions; isolation level and name are passed
			' through unchanged.
			Return New Transaction(levelOfIsolation, name)
		End Function
	End Class

End Namespace
