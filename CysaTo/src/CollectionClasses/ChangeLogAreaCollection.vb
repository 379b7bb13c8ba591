Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses

Namespace CollectionClasses
	''' <summary><para>Collection class for Entities of type 'ChangeLogArea'</para><seealso cref="CysaTo.EntityClasses.ChangeLogAreaEntity"/></summary>
	<System.SerializableAttribute()> _
	Public Class ChangeLogAreaCollection
		Inherits EntityCollectionBase(Of ChangeLogAreaEntity)

		''' <summary>
		''' The default factory creates ChangeLogAreaEntity instances for every fetch on this
		''' collection.
		''' </summary>
		Public Sub New()
			MyBase.New(New ChangeLogAreaEntityFactory())
		End Sub
		''' <summary>
		''' The given entities are added after the factory is set, so the collection starts with
		''' those items.
		''' </summary>
		Public Sub New(ByVal initialContents As IList(Of ChangeLogAreaEntity))
			MyBase.New(new ChangeLogAreaEntityFactory())
			Me.AddRange(initialContents)
		End Sub

		''' <summary>
		''' The supplied factory becomes EntityFactoryToUse and decides what every fetch method
		''' creates.
		''' </summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>
		''' This constructor is required for the Serializable attribute to work. It restores state
		''' through the base class during deserialization.
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub

		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="changeLogAccionTipoInstance">changeLogAccionTipoInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		Public Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal changeLogAccionTipoInstance As IEntity) As Boolean
			' The shortest overloads take the limit and ordering from the collection's own
			' MaxNumberOfItemsToReturn and SortClauses properties. Passing 0, 0 for page number
			' and size requests no paging.
			Return Me.GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function
		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="changeLogAccionTipoInstance">changeLogAccionTipoInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		Public Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal changeLogAccionTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			' Page number and size 0, 0 mean no paging. Callers needing a page must use the
			' five-argument overload, with a pageSize above 0.
			Return Me.GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="changeLogAccionTipoInstance">changeLogAccionTipoInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When set to 0, all objects matching the filter will be retrieved.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, i.e. SortExpression("+FieldOfEntityX" ASC | "-FieldOfEntityY" DESC)</param>
		''' <param name="pageNumber">The page number to retrieve, when getting a page of the whole resultset imposed by maxNumberOfItemsToReturn. (1-based)</param>
		''' <param name="pageSize">The page size of the page to fetch. When PageNumber is mentioned, PageSize has to be filled with a value > 0, otherwise an exception will be thrown.</param>
		Public Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal changeLogAccionTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' With SuppressClearInGetMulti set, fetched entities are added to the current
			' contents, so repeated calls accumulate rows. Otherwise the collection is emptied
			' first. The clear happens before the query runs, so a failing fetch still leaves the
			' collection empty.
			If (Not Me.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			' A new DAO is created on each call instead of being stored in the collection.
			Dim dao as ChangeLogAreaDAO = DAOFactory.CreateChangeLogAreaDAO()
			' The collection itself is passed as the target the DAO fills. Passing Me.Transaction
			' lets the read take part in the collection's transaction when one is set.
			' EntityFactoryToUse decides which entity instances are created for the rows.
			Return dao.GetMultiUsingChangeLogAccionTipoCollectionViaChangeLog(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, changeLogAccionTipoInstance, pageNumber, pageSize)
		End Function

		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="changeLogAccionTipoInstance">changeLogAccionTipoInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		''' <param name="prefetchPathToUse">The path to the objects related to this Collection</param>
		Public Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal changeLogAccionTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The prefetch overloads go to a separate DAO call that takes no page arguments, so
			' paging and prefetching cannot be combined through these methods.
			Return Me.GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="changeLogAccionTipoInstance">changeLogAccionTipoInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When set to 0, all objects matching the filter will be retrieved.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, i.e. SortExpression("+FieldOfEntityX" ASC | "-FieldOfEntityY" DESC)</param>
		''' <param name="prefetchPathToUse">The path to the objects related to this Collection</param>
        Public Overridable Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal changeLogAccionTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' This mirrors the paging variant. It clears unless SuppressClearInGetMulti is set,
			' then fetches the related objects along prefetchPathToUse in the same call.
			If (Not Me.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao as ChangeLogAreaDAO = DAOFactory.CreateChangeLogAreaDAO()
			Return dao.GetMultiUsingChangeLogAccionTipoCollectionViaChangeLog(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, changeLogAccionTipoInstance, prefetchPathToUse)
		End Function

		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="empresaInstance">empresaInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(ByVal empresaInstance As IEntity) As Boolean
			' This behaves like the action-type overloads, but the filter is the primary key of
			' the given company instance, reached through change-log entries.
			Return Me.GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function
		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="empresaInstance">empresaInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			Return Me.GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="empresaInstance">empresaInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When set to 0, all objects matching the filter will be retrieved.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, i.e. SortExpression("+FieldOfEntityX" ASC | "-FieldOfEntityY" DESC)</param>
		''' <param name="pageNumber">The page number to retrieve, when getting a page of the whole resultset imposed by maxNumberOfItemsToReturn. (1-based)</param>
		''' <param name="pageSize">The page size of the page to fetch. When PageNumber is mentioned, PageSize has to be filled with a value > 0, otherwise an exception will be thrown.</param>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			If (Not Me.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao as ChangeLogAreaDAO = DAOFactory.CreateChangeLogAreaDAO()
			Return dao.GetMultiUsingEmpresaCollectionViaChangeLog(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
		End Function

		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="empresaInstance">empresaInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		''' <param name="prefetchPathToUse">The path to the objects related to this Collection</param>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return Me.GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="empresaInstance">empresaInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When set to 0, all objects matching the filter will be retrieved.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, i.e. SortExpression("+FieldOfEntityX" ASC | "-FieldOfEntityY" DESC)</param>
		''' <param name="prefetchPathToUse">The path to the objects related to this Collection</param>
        Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			If (Not Me.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao as ChangeLogAreaDAO = DAOFactory.CreateChangeLogAreaDAO()
			Return dao.GetMultiUsingEmpresaCollectionViaChangeLog(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
		End Function

		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="usuarioInstance">usuarioInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As IEntity) As Boolean
			' This behaves like the action-type overloads, but the filter is the primary key of
			' the given user instance, reached through change-log entries.
			Return Me.GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(usuarioInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function
		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="usuarioInstance">usuarioInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			Return Me.GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(usuarioInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="usuarioInstance">usuarioInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When set to 0, all objects matching the filter will be retrieved.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, i.e. SortExpression("+FieldOfEntityX" ASC | "-FieldOfEntityY" DESC)</param>
		''' <param name="pageNumber">The page number to retrieve, when getting a page of the whole resultset imposed by maxNumberOfItemsToReturn. (1-based)</param>
		''' <param name="pageSize">The page size of the page to fetch. When PageNumber is mentioned, PageSize has to be filled with a value > 0, otherwise an exception will be thrown.</param>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			If (Not Me.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao as ChangeLogAreaDAO = DAOFactory.CreateChangeLogAreaDAO()
			Return dao.GetMultiUsingUsuarioCollectionViaChangeLog(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioInstance, pageNumber, pageSize)
		End Function

		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="usuarioInstance">usuarioInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		''' <param name="prefetchPathToUse">The path to the objects related to this Collection</param>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return Me.GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(usuarioInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Gets multi on threeway M:N relation.</summary>
		''' <param name="usuarioInstance">usuarioInstance's PK is used to filter the resultset to select the ChangeLogAreas stored in this Collection instance.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When set to 0, all objects matching the filter will be retrieved.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, i.e. SortExpression("+FieldOfEntityX" ASC | "-FieldOfEntityY" DESC)</param>
		''' <param name="prefetchPathToUse">The path to the objects related to this Collection</param>
        Public Overridable Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			If (Not Me.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao as ChangeLogAreaDAO = DAOFactory.CreateChangeLogAreaDAO()
			Return dao.GetMultiUsingUsuarioCollectionViaChangeLog(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioInstance, prefetchPathToUse)
		End Function


#Region "Custom Collection Code"

		''' <summary>
		''' Retrieves in a DataTable the selected elements recordset passed in directly.
		''' </summary>
		''' <param name="selectFilter">Predicate expression for use as select filter</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. If set to 0, the max number of items to retrieve is unlimited.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, i.e. SortExpression("+FieldOfEntityX" ASC | "-FieldOfEntityY" DESC)</param>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' This is Shared and no transaction is passed, so the table is read outside any
			' transaction a collection instance holds. Nothing for relations and 0, 0 for page
			' number and size mean a single-entity result without paging.
			Return ChangeLogAreaCollection.GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>
		''' Retrieves in a DataTable the selected elements recordset passed in directlyand the related entity recordsets.
		''' </summary>
		''' <param name="selectFilter">Predicate expression for use as select filter</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. If set to 0, the max number of items to retrieve is unlimited.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, i.e. SortExpression("+FieldOfEntityX" ASC | "-FieldOfEntityY" DESC)</param>
		''' <param name="relations">The relations to walk to create the resultset. This must be null, as this resultset is created from a single entity's recordset type.</param>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' As documented, relations must be Nothing here, because the table is built from this
			' entity's own rows only.
			Return ChangeLogAreaCollection.GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>
		''' Retrieves in a DataTable the selected elements recordset passed in directlyand the related entity recordsets.
		''' </summary>
		''' <param name="selectFilter">Predicate expression for use as select filter</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. If set to 0, the max number of items to retrieve is unlimited.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, i.e. SortExpression("+FieldOfEntityX" ASC | "-FieldOfEntityY" DESC)</param>
		''' <param name="relations">The relations to walk to create the resultset. This must be null, as this resultset is created from a single entity's recordset type.</param>
		''' <param name="pageNumber">The page number to retrieve, when getting a page of the whole resultset imposed by maxNumberOfItemsToReturn. (1-based)</param>
		''' <param name="pageSize">The page size of the page to fetch. When PageNumber is mentioned, PageSize has to be filled with a value > 0, otherwise an exception will be thrown.</param>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Dim dao As ChangeLogAreaDAO = DAOFactory.CreateChangeLogAreaDAO()
			' The DAO takes the filter after the sort clauses, unlike this method's signature.
			' Keep the argument order as written when editing either side.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


#End Region


		''' <summary>Gets a scalar value, calculated with the aggregate specified in aggregateToApply over the field specified with fieldIndex</summary>
		Public Function GetScalar(ByVal fieldIndex As ChangeLogAreaFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' Nothing for the expression keeps any expression preset on the field. Nothing for
			' filter, relations and grouping aggregates over every row of the table.
			Return Me.GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate specified in aggregateToApply over the field specified with fieldIndex</summary>
		Public Function GetScalar(ByVal fieldIndex As ChangeLogAreaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate specified in aggregateToApply over the field specified with fieldIndex</summary>
		Public Function GetScalar(ByVal fieldIndex As ChangeLogAreaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate specified in aggregateToApply over the field specified with fieldIndex</summary>
		Public Function GetScalar(ByVal fieldIndex As ChangeLogAreaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' Relations sit between the filter and the grouping in the full overload, so Nothing
			' is placed in that fifth slot here.
			Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate specified in aggregateToApply over the field specified with fieldIndex. Uses relations object for additional joins, useful in aggregates, e.g. Count, Sum.</summary>
		Public Overridable Function GetScalar(ByVal fieldIndex As ChangeLogAreaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' The select list holds exactly one field at index 0, which is why the aggregate
			' yields a single scalar.
			Dim selectFields As IEntityFields = New SD.LLBLGen.Pro.ORMSupportClasses.EntityFields(1)
			' The created field can carry its own expression and aggregate, which the next two
			' checks respect.
			selectFields(0) = EntityFieldFactory.Create(fieldIndex)
			' The field from the factory may already carry a default expression. It is replaced
			' only when the caller passes one, or when the field has none. Passing Nothing
			' therefore keeps a preset expression instead of clearing it.
			If selectFields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				selectFields(0).ExpressionToApply = expressionToExecute
			End If
			' This follows the same rule as the expression. A preset aggregate survives when the
			' caller passes AggregateFunction.None and is overridden by any other value. For
			' example, if the field is preset to Count, passing None still counts, while passing
			' Sum sums.
			If selectFields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				selectFields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As ChangeLogAreaDAO = DAOFactory.CreateChangeLogAreaDAO()
			' Only the select field, transaction, filter, relations and grouping reach the DAO,
			' never the entities held in this collection. The value is computed over the rows
			' matching Filter in the database, not over what this instance has loaded.
			Return dao.GetScalar(selectFields, Me.Transaction, Filter, relations, groupByClause)
		End Function
		
		''' <summary>
		''' The base class calls this override whenever it needs a DAO, so it must return the DAO
		''' type that matches ChangeLogAreaEntity.
		''' </summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateChangeLogAreaDAO()
		End Function
		
		''' <summary>
		''' Transactions the base class creates through this override are this project's Transaction
		''' type, with the requested isolation level and name.
		''' </summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function
	End Class
End Namespace
