Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports CysaTo.DaoClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

Namespace CollectionClasses

	''' <summary>Collection of type <see cref="GTAccesoCapaDatos.EntityClasses.AlarmaEntity"/>. </summary>
	<Serializable()>
	Public Class AlarmaCollection
		Inherits EntityCollectionBase(Of CysaTo.EntityClasses.AlarmaEntity)

#Region "Class Member Declarations"
#End Region

		''' <summary>CTor</summary>
		Public Sub New()
			' The Alarma entity factory is the default. Loads through EntityFactoryToUse then
			' create AlarmaEntity instances.
			MyBase.New(New CysaTo.FactoryClasses.AlarmaEntityFactory())
		End Sub

		''' <summary>CTor</summary>
		''' <param name="initialContents">The initial contents.</param>
		Public Sub New(ByVal initialContents As IList(Of CysaTo.EntityClasses.AlarmaEntity))
			' The base constructor runs first, so the factory is in place before the initial
			' contents are added.
			MyBase.New(New CysaTo.FactoryClasses.AlarmaEntityFactory())
			' Adds every item of initialContents to this collection.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' Lets a caller supply another factory. Every GetMulti path here builds entities
			' through it.
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>Protected CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' Required for the Serializable attribute. State is restored by the base class.
			MyBase.New(info, context)
		End Sub

#Region "Custom Collection Methods"

		''' <summary>Gets a range of Alarma objects where property AlarmaIcon referenced by this Alarma objects is equal to the PK field ID in the Alarma object passed in.</summary>
		''' <param name="alarmaIconInstance">PK field ID</param>
		Public Function GetMultiManyToOne(ByVal alarmaIconInstance As IEntity, ByVal alarmaTipoInstance As IEntity, ByVal empresaInstance As IEntity) As Boolean
			' No extra filter is given. The collection's own limit and sort, plus 0 for page
			' number and size, are passed.
			Return GetMultiManyToOne(alarmaIconInstance, alarmaTipoInstance, empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
		End Function

		' __LLBLGENPRO_USER_CODE_REGION_START CustomCollectionMethods
		Public Function GetMultiManyToOne(ByVal alarmaIconInstance As IEntity,ByVal alarmaTipoInstance As IEntity,ByVal empresaInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
			' The caller's filter is used with the collection's own limit and sort clauses.
			Return GetMultiManyToOne(alarmaIconInstance, alarmaTipoInstance, empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
		End Function
		Public Function GetMultiManyToOne(ByVal alarmaIconInstance As IEntity,ByVal alarmaTipoInstance As IEntity,ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
			' This is the same as the full overload with page number and page size both 0.
			Return GetMultiManyToOne(alarmaIconInstance, alarmaTipoInstance, empresaInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function
		' __LLBLGENPRO_USER_CODE_REGION_END

		''' <summary>Gets a range of Alarma objects where property AlarmaIcon referenced by this Alarma objects is equal to the PK field ID in the Alarma object passed in.</summary>
		''' <param name="alarmaIconInstance">PK field ID</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the query on, specify sort clauses for the fields you specified in fieldsToReturn if you've specified fieldsToReturn manually.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="pageNumber">The page number to retrieve, when using paging.</param>
		''' <param name="pageSize">The page size to use when using paging.</param>
		Public Overridable Function GetMultiManyToOne(ByVal alarmaIconInstance As IEntity,  ByVal alarmaTipoInstance As IEntity, ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The result flag is set if any one of the three related entities is present. A single
			' non-null argument is enough to route the query through the DAO with all three passed
			' along.
			Dim toReturn As Boolean = False
			' Each line ORs in one argument, so argument order does not matter. Example: icon
			' Nothing, type set, company Nothing gives True.
			toReturn = toReturn Or (Not (alarmaIconInstance Is Nothing))
			toReturn = toReturn Or (Not (alarmaTipoInstance Is Nothing))
			toReturn = toReturn Or (Not (empresaInstance Is Nothing))
			' When all three are Nothing, no relation filter exists. The call falls back to a
			' plain GetMulti on Filter alone, with no relations and the same paging values.
			If Not toReturn Then
				' Nothing is passed for relations, so Filter may only refer to Alarma fields.
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			Else
				' The collection is cleared only on the DAO path and only when
				' SuppressClearInGetMulti is off. With it on, the newly fetched alarms are added
				' after whatever the collection already holds.
				If(Not MyBase.SuppressClearInGetMulti) Then Me.Clear()
				Dim dao As AlarmaDAO = DAOFactory.CreateAlarmaDAO()
				' Me is passed so the DAO fills this instance, building entities with
				' EntityFactoryToUse. That factory may be a custom one given to the constructor.
				Return dao.GetMulti(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, Filter, alarmaIconInstance, alarmaTipoInstance, empresaInstance, pageNumber, pageSize)
			End If
		End Function


		''' <summary>Deletes a range of Alarma objects where property AlarmaIcon referenced by this Alarma objects is equal to the PK field ID in the Alarma object passed in.</summary>
		''' <param name="alarmaIconInstance">PK field ID</param>
		Public Function DeleteMultiManyToOne(ByVal alarmaIconInstance As IEntity, ByVal alarmaTipoInstance As IEntity, ByVal empresaInstance As IEntity) As Integer
			' Me is not passed, so this collection's in-memory contents are neither cleared nor
			' refreshed after the bulk delete. The delete runs in the collection's Transaction.
			Dim dao as AlarmaDAO = DAOFactory.CreateAlarmaDAO()
			' All three related entities go to the DAO as given, including any that are Nothing.
			' Unlike GetMultiManyToOne, there is no all-Nothing check here.
			Return dao.DeleteMulti(Transaction, alarmaIconInstance, alarmaTipoInstance, empresaInstance)
		End Function

		''' <summary>Updates in bulk Alarma objects where property AlarmaIcon referenced by this Alarma objects is equal to the PK field ID in the Alarma object passed in, using the values in the entity passed in.</summary>
		''' <param name="alarmaIconInstance">PK field ID</param>
		''' <param name="entityWithNewValues">Entity with field values to update in the entities specified by the filter</param>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As CysaTo.EntityClasses.AlarmaEntity, ByVal alarmaIconInstance As IEntity, ByVal alarmaTipoInstance As IEntity, ByVal empresaInstance As IEntity) As Integer
			' Only the database rows are changed. Entities already loaded into this collection
			' keep their old values until fetched again.
			Dim dao as AlarmaDAO = DAOFactory.CreateAlarmaDAO()
			' The entity with new values is passed first, ahead of the transaction and the three
			' related entities. This order differs from DeleteMulti.
			Return dao.UpdateMulti(entityWithNewValues, Transaction, alarmaIconInstance, alarmaTipoInstance, empresaInstance)
		End Function


		''' <summary>Gets a range of Alarma objects which are related to this collection's Alarma objects, through the relations: Alarma.Entidad - AlarmaEntidad.Entidad(m:1) AlarmaEntidad.Alarma - Alarma.AlarmaEntidad(1:m).</summary>
		''' <param name="entidadInstance">PK Field Id of related Entidad</param>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaAlarmaEntidad(ByVal entidadInstance As IEntity) As Boolean
			' The collection's own MaxNumberOfItemsToReturn and SortClauses are used when the
			' caller gives none.
			Return GetMultiManyToManyUsingEntidadCollectionViaAlarmaEntidad(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function


		''' <summary>Gets a range of Alarma objects which are related to this collection's Alarma objects, through the relations: Alarma.Entidad - AlarmaEntidad.Entidad(m:1) AlarmaEntidad.Alarma - Alarma.AlarmaEntidad(1:m).</summary>
		''' <param name="entidadInstance">PK Field Id of related Entidad</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the query on, specify sort clauses for the fields you specified in fieldsToReturn if you've specified fieldsToReturn manually.</param>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaAlarmaEntidad(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Both page number and page size are passed as 0, as in every overload here that the
			' caller gives no paging values.
			Return GetMultiManyToManyUsingEntidadCollectionViaAlarmaEntidad(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Gets a range of Alarma objects which are related to this collection's Alarma objects, through the relations: Alarma.Entidad - AlarmaEntidad.Entidad(m:1) AlarmaEntidad.Alarma - Alarma.AlarmaEntidad(1:m).</summary>
		''' <param name="entidadInstance">PK Field Id of related Entidad</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the query on, specify sort clauses for the fields you specified in fieldsToReturn if you've specified fieldsToReturn manually.</param>
		''' <param name="pageNumber">The page number to retrieve, when using paging.</param>
		''' <param name="pageSize">The page size to use when using paging.</param>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaAlarmaEntidad(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Cleared before the fetch unless SuppressClearInGetMulti is set. Otherwise, rows from
			' an earlier load would mix with alarms linked to this Entidad.
			If(Not MyBase.SuppressClearInGetMulti) Then Me.Clear()
			Dim dao As AlarmaDAO = DAOFactory.CreateAlarmaDAO()
			Return dao.GetMultiUsingEntidadCollectionViaAlarmaEntidad(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
		End Function

		''' <summary>Gets a range of Alarma objects which are related to this collection's Alarma objects, through the relations: Alarma.Entidad - AlarmaEntidad.Entidad(m:1) AlarmaEntidad.Alarma - Alarma.AlarmaEntidad(1:m).</summary>
		''' <param name="entidadInstance">PK Field Id of related Entidad</param>
		''' <param name="prefetchPathToUse">The path to prefetch</param>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaAlarmaEntidad(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' No paging values exist in this overload chain. The prefetch path is the only extra
			' input passed through.
			Return GetMultiManyToManyUsingEntidadCollectionViaAlarmaEntidad(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function


		''' <summary>Gets a range of Alarma objects which are related to this collection's Alarma objects, through the relations: Alarma.Entidad - AlarmaEntidad.Entidad(m:1) AlarmaEntidad.Alarma - Alarma.AlarmaEntidad(1:m).</summary>
		''' <param name="entidadInstance">PK Field Id of related Entidad</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the query on, specify sort clauses for the fields you specified in fieldsToReturn if you've specified fieldsToReturn manually.</param>
		''' <param name="prefetchPathToUse">The path to prefetch</param>
		Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaAlarmaEntidad(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Same clearing rule as the paging overload. This version takes a prefetch path
			' instead of page number and size.
			If(Not MyBase.SuppressClearInGetMulti) Then Me.Clear()
			Dim dao As AlarmaDAO = DAOFactory.CreateAlarmaDAO()
			Return dao.GetMultiUsingEntidadCollectionViaAlarmaEntidad(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, entidadInstance, prefetchPathToUse)
		End Function


		''' <summary>Retrieves the data of the set of entity objects as specified in the parameters, as a datatable.</summary>
		''' <param name="selectFilter">Predicate expression to use as filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the query on, specify sort clauses for the fields you specified in fieldsToReturn if you've specified fieldsToReturn manually.</param>
		''' <returns>the entity data requested as a datatable</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
			' This method is Shared, so it cannot use an instance Transaction. The query runs
			' outside any collection transaction.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves the data of the set of entity objects as specified in the parameters, as a datatable.</summary>
		''' <param name="selectFilter">Predicate expression to use as filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the query on, specify sort clauses for the fields you specified in fieldsToReturn if you've specified fieldsToReturn manually.</param>
		''' <param name="relations">The set of relations to walk to link additional tables to this query.</param>
		''' <returns>the entity data requested as a datatable</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' Same as the full overload with page number and page size both 0.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Retrieves the data of the set of entity objects as specified in the parameters, as a datatable.</summary>
		''' <param name="selectFilter">Predicate expression to use as filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the query on, specify sort clauses for the fields you specified in fieldsToReturn if you've specified fieldsToReturn manually.</param>
		''' <param name="relations">The set of relations to walk to link additional tables to this query.</param>
		''' <param name="pageNumber">The page number to retrieve, when using paging.</param>
		''' <param name="pageSize">The page size to use when using paging.</param>
		''' <returns>the entity data requested as a datatable</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Dim dao As AlarmaDAO = DAOFactory.CreateAlarmaDAO()
			' The DAO's parameter order differs from this method's: the limit and sort come before
			' the filter. Keep this order if the call is edited.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

#End Region

#Region "Custom Collection Scalar Methods"

		''' <summary>Retrieves a scalar value from the datasource by executing an aggregate function on the field specified by 'fieldIndex'. The value is returned as a typed value in a ScalarQueryResultsContainer</summary>
		''' <param name="fieldIndex">Field of which the data is to be aggregated</param>
		''' <param name="aggregateToApply">Aggregate function to apply to the field</param>
		''' <returns>the scalar value, typed as a ScalarQueryResultsContainer</returns>
		''' <remarks>Use NewGetScalar() to reuse this collection for the scalar value retrieval</remarks>
		Public Overloads Function GetScalar(ByVal fieldIndex As AlarmaFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' Expression, filter, relations and group-by are all Nothing. Whatever expression or
			' aggregate the field already carries is kept unless aggregateToApply is not None.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value from the datasource by executing an aggregate function on the field specified by 'fieldIndex'. The value is returned as a typed value in a ScalarQueryResultsContainer</summary>
		''' <param name="fieldIndex">Field of which the data is to be aggregated</param>
		''' <param name="expressionToExecute">The expression to execute, either in the query itself, or as the query itself</param>
		''' <param name="aggregateToApply">Aggregate function to apply to the field mentioned in the expression.</param>
		''' <returns>the scalar value, typed as a ScalarQueryResultsContainer</returns>
		''' <remarks>Use NewGetScalar() to reuse this collection for the scalar value retrieval</remarks>
		Public Overloads Function GetScalar(ByVal fieldIndex As AlarmaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			' No filter, relations or group-by are applied.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value from the datasource by executing an aggregate function on the field specified by 'fieldIndex'. The value is returned as a typed value in a ScalarQueryResultsContainer</summary>
		''' <param name="fieldIndex">Field of which the data is to be aggregated</param>
		''' <param name="expressionToExecute">The expression to execute, either in the query itself, or as the query itself</param>
		''' <param name="aggregateToApply">Aggregate function to apply to the field mentioned in the expression.</param>
		''' <param name="Filter">The filter to apply to the query.</param>
		''' <returns>the scalar value, typed as a ScalarQueryResultsContainer</returns>
		''' <remarks>Use NewGetScalar() to reuse this collection for the scalar value retrieval</remarks>
		Public Overloads Function GetScalar(ByVal fieldIndex As AlarmaFieldIndex, ByVal expressionToExecute As IExpression, ByVal  aggregateToApply As AggregateFunction, ByVal  Filter As IPredicate) As Object
			' Relations and group-by are Nothing, so the filter must stay on Alarma fields.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value from the datasource by executing an aggregate function on the field specified by 'fieldIndex'. The value is returned as a typed value in a ScalarQueryResultsContainer</summary>
		''' <param name="fieldIndex">Field of which the data is to be aggregated</param>
		''' <param name="expressionToExecute">The expression to execute, either in the query itself, or as the query itself</param>
		''' <param name="aggregateToApply">Aggregate function to apply to the field mentioned in the expression.</param>
		''' <param name="Filter">The filter to apply to the query.</param>
		''' <param name="groupByClause">The group by clause to apply to the query.</param>
		''' <returns>the scalar value, typed as a ScalarQueryResultsContainer</returns>
		''' <remarks>Use NewGetScalar() to reuse this collection for the scalar value retrieval</remarks>
		Public Overloads Function GetScalar(ByVal fieldIndex As AlarmaFieldIndex, ByVal expressionToExecute As IExpression, ByVal  aggregateToApply As AggregateFunction, ByVal  Filter As IPredicate, ByVal  groupByClause As IGroupByCollection) As Object
			' Nothing is passed for relations. Group-by is kept in its slot after it, matching the
			' full overload's parameter order.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Retrieves a scalar value from the datasource by executing an aggregate function on the field specified by 'fieldIndex'. The value is returned as a typed value in a ScalarQueryResultsContainer</summary>
		''' <param name="fieldIndex">Field of which the data is to be aggregated</param>
		''' <param name="expressionToExecute">The expression to execute, either in the query itself, or as the query itself</param>
		''' <param name="aggregateToApply">Aggregate function to apply to the field mentioned in the expression.</param>
		''' <param name="Filter">The filter to apply to the query.</param>
		''' <param name="relations">The relations to use to join additional tables.</param>
		''' <param name="groupByClause">The group by clause to apply to the query.</param>
		''' <returns>the scalar value, typed as a ScalarQueryResultsContainer</returns>
		''' <remarks>Use NewGetScalar() to reuse this collection for the scalar value retrieval</remarks>
		Public Overridable Overloads Function GetScalar(ByVal fieldIndex As AlarmaFieldIndex, ByVal expressionToExecute As IExpression, ByVal  aggregateToApply As AggregateFunction, ByVal  Filter As IPredicate, ByVal  relations As IRelationCollection, ByVal  groupByClause As IGroupByCollection) As Object
			' Exactly one field is built, so the query returns a single aggregated column from the
			' Alarma field chosen by fieldIndex.
			Dim fields As New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' A caller's expression replaces the field's own only if the field has none or the
			' caller actually supplies one. Example: the field already carries an expression and
			' the caller passes Nothing, so the existing expression is kept.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			end If
			' The same rule applies to the aggregate. Passing AggregateFunction.None never wipes
			' an aggregate already set on the field. A non-None value always wins.
			If fields(0).AggregateFunctionToApply=AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			end If
			Dim dao As AlarmaDAO = DAOFactory.CreateAlarmaDAO()
			' This runs inside the collection's current Transaction, if any. The DAO's Object
			' result is returned unchanged.
			Return dao.GetScalar(fields, Transaction, Filter, relations, groupByClause)
		End Function

#End Region

#Region "Custom Collection Event handlers"
#End Region


		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Base-class code gets an AlarmaDAO through this override rather than a generic DAO.
			Return DAOFactory.CreateAlarmaDAO()
		End Function


		''' <summary>Creates a new Transaction object</summary>
		''' <param name="levelOfIsolation">Optional parameter. The Level of Isolation to use for this transaction. When omitted, the IsolationLevel.ReadCommitted is used.</param>
		''' <param name="name">Optional parameter. The name to use for this transaction..</param>
		''' <returns>the new Transaction object</returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' Builds this project's own Transaction helper, so transactions started by the
			' collection use it.
			Return new CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

#Region "Included Code"

#End Region

	End Class


End Namespace
