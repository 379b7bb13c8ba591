Imports System
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses

Namespace CollectionClasses
	''' <summary>
	''' Collection class for working with a set of EmpresaUsuarioEntity objects. 
	''' </summary>
	<Serializable()> _
	Public Class EmpresaUsuarioCollection
		Inherits EntityCollectionBase(Of EmpresaUsuarioEntity)
		Public Sub New()
			' The factory given here is the one used to create entity objects when rows are
			' fetched into this collection.
			MyBase.New(New EmpresaUsuarioEntityFactory())
		End Sub

		''' <summary> Creates a new instance of the EmpresaUsuarioEntity collection</summary>
		Public Sub New(ByVal initialContents As IList(Of EmpresaUsuarioEntity))
			' The factory must be set before AddRange runs, because the base class is built with
			' it.
			MyBase.New(New EmpresaUsuarioEntityFactory())
			Me.AddRange(initialContents)
		End Sub

		''' <summary>Initializes a new instance of the EmpresaUsuarioCollection class</summary>
		''' <param name="entityFactoryToUse">Factory to use when creating new entity objects</param>
		Public Sub New(ByVal entityFactoryToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			' Lets a caller supply a different factory, for example one that creates a derived
			' entity type.
			MyBase.New(entityFactoryToUse)
		End Sub

#If NOT PocketPC AND NOT WINDOWS_PHONE AND NOT SILVERLIGHT AND NOT CF Then
		''' <summary> Constructor which is used for deserialization of the object, during .NET remoting, but also for TypedView Datasets.</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' Only compiled on platforms with binary serialization support. It restores state
			' written by the base class.
			MyBase.New(info, context)
		End Sub
#End If

#Region "Custom functionality"
		''' <summary>
		''' Gets multiple EmpresaUsuarioEntity objects from the database which are related to single or multiple instances of type EmpresaEntity and type UsuarioEntity.
		''' </summary>
		Public Overloads Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity) As Boolean
			' Uses the collection's own MaxNumberOfItemsToReturn and SortClauses, no filter, and 0
			' for page number and size, so no paging.
			Return GetMultiManyToOne(empresaInstance, usuarioInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Nothing, 0, 0)
		End Function

		''' <summary> Gets multiple EmpresaUsuarioEntity objects from the database which are related to single or multiple instances of type EmpresaEntity and type UsuarioEntity.</summary>
		''' <remarks>Filter is applied in the where clause of the select query issued to the database</remarks>
		Public Overloads Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
			Return GetMultiManyToOne(empresaInstance, usuarioInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Filter, 0, 0)
		End Function

		''' <summary> Gets multiple EmpresaUsuarioEntity objects from the database which are related to single or multiple instances of type EmpresaEntity and type UsuarioEntity.</summary>
		''' <remarks>Filter is applied in the where clause of the select query issued to the database</remarks>
		Public Overloads Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
			' Page arguments of 0 request the full, unpaged result bounded only by
			' maxNumberOfItemsToReturn.
			Return GetMultiManyToOne(empresaInstance, usuarioInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary> Gets multiple EmpresaUsuarioEntity objects from the database which are related to single or multiple instances of type EmpresaEntity and type UsuarioEntity.</summary>
		''' <remarks>Filter is applied in the where clause of the select query issued to the database</remarks>
		Public Overridable Overloads Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim dao As EmpresaUsuarioDAO = Nothing
			Dim useGetMultiOverload As Boolean = False
			' First check if we have to do a GetMulti with at least one FK.
			useGetMultiOverload = useGetMultiOverload Or Not (empresaInstance Is Nothing)
			useGetMultiOverload = useGetMultiOverload Or Not (usuarioInstance Is Nothing)

			' With both instances Nothing, the base GetMulti does the fetch with no relations. The
			' clearing below is then left to that call.
			If Not useGetMultiOverload Then
				' We're not fetching related entities based on the FK's, so do a normal fetch. 
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If

			' When SuppressClearInGetMulti is set, fetched entities are appended to the current
			' contents instead of replacing them.
			If (Not Me.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			dao = DAOFactory.CreateEmpresaUsuarioDAO()
			' Results are loaded into this collection using its entity factory. The Boolean return
			' is the DAO's result, not a row count.
			Return dao.GetMulti(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, Filter, empresaInstance, usuarioInstance, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Deletes multiple EmpresaUsuarioEntity objects from the database which are related to single or multple instances of type EmpresaEntity and type UsuarioEntity.
		''' </summary>
		Public Overloads Function DeleteMultiManyToOne(ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity) As Integer
			Dim dao As EmpresaUsuarioDAO = DAOFactory.CreateEmpresaUsuarioDAO()
			' Deletes directly in the database, in the collection's transaction. This collection's
			' contents are not passed and are left unchanged, so loaded entities may refer to
			' deleted rows.
			Return dao.DeleteMulti(Me.Transaction, empresaInstance, usuarioInstance)
		End Function

		''' <summary> 
		''' Updates multiple EmpresaUsuarioEntity objects in the database which are related to single or multiple instances of type EmpresaEntity and type UsuarioEntity, with a single UPDATE query.
		''' </summary>
		Public Overloads Function UpdateMultiManyToOne(ByVal entityWithNewValues As EmpresaUsuarioEntity, ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity) As Integer
			Dim dao As EmpresaUsuarioDAO = DAOFactory.CreateEmpresaUsuarioDAO()
			' Issues one UPDATE in the database using the changed fields of entityWithNewValues.
			' Entities already loaded in this collection are not refreshed by it.
			Return dao.UpdateMulti(entityWithNewValues, Me.Transaction, empresaInstance, usuarioInstance)
		End Function
#End Region

#Region "Custom DAO functionality"
		''' <summary>
		''' Retrieves in bulk the data stored in the persistent storage at the data source related to the Dynamic List specified,
		''' and based on the values stored in divided over the TypedView returned in the out-parameter.
		''' The Dynamic List is retrieved using the filter specified and is sorted according the sorts specified in the sortclauses. The sort specified
		''' overrule the pre-set sort of the Dynamic List.
		''' </summary>
		''' <param name="selectFilter">Predicate expression to use as the filter for the view </param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.  Applied on the view, not on the actual query sent to the database.
		'''		Specify 0 (zero) to set no limit.</param>
		''' <param name="sortClauses">SortExpression object which specifies the sort code to use in the query which fetches the view's data, or NULL to use the defaults.</param>
		''' <returns>DataTable with the retrieved entity attributes in TypedView format, based on the filter and parameters specified</returns>
		''' <remarks>The filter clause is applied to the view, not to the entity backing the view</remarks>
		Public Shared Overloads Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As System.Data.DataTable
			' Passes no relations and 0 for page number and page size, which requests no paging.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>
		''' Retrieves in bulk the data stored in the persistent storage at the data source related to the Dynamic List specified,
		''' and based on the values stored in divided over the TypedView returned in the out-parameter.
		''' The Dynamic List is retrieved using the filter specified and is sorted according the sorts specified in the sortclauses. The sort specified
		''' overrule the pre-set sort of the Dynamic List.
		''' </summary>
		''' <param name="selectFilter">Predicate expression to use as the filter for the view </param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.  Applied on the view, not on the actual query sent to the database.
		'''		Specify 0 (zero) to set no limit.</param>
		''' <param name="sortClauses">SortExpression object which specifies the sort code to use in the query which fetches the view's data, or NULL to use the defaults.</param>
		''' <param name="relations">The relations to use in the query.</param>
		''' <returns>DataTable with the retrieved entity attributes in TypedView format, based on the filter and parameters specified</returns>
		''' <remarks>The filter clause is applied to the view, not to the entity backing the view</remarks>
		Public Shared Overloads Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As System.Data.DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>
		''' Retrieves in bulk the data stored in the persistent storage at the data source related to the Dynamic List specified,
		''' and based on the values stored in divided over the TypedView returned in the out-parameter.
		''' The Dynamic List is retrieved using the filter specified and is sorted according the sorts specified in the sortclauses. The sort specified
		''' overrule the pre-set sort of the Dynamic List.
		''' </summary>
		''' <param name="selectFilter">Predicate expression to use as the filter for the view </param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.  Applied on the view, not on the actual query sent to the database.
		'''		Specify 0 (zero) to set no limit.</param>
		''' <param name="sortClauses">SortExpression object which specifies the sort code to use in the query which fetches the view's data, or NULL to use the defaults.</param>
		''' <param name="relations">The relations to use in the query.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>DataTable with the retrieved entity attributes in TypedView format, based on the filter and parameters specified</returns>
		''' <remarks>The filter clause is applied to the view, not to the entity backing the view</remarks>
		Public Shared Overloads Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As System.Data.DataTable
			' This method is Shared, so it has no collection transaction to pass. The query always
			' runs outside any transaction held by a collection instance.
			Dim dao As EmpresaUsuarioDAO = DAOFactory.CreateEmpresaUsuarioDAO()
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Gets the scalar value, calculated by aggregate function aggregateToApply on field fieldIndex, with filter Filter.
		''' </summary>
		Public Overloads Function GetScalar(ByVal fieldIndex As Global.CysaTo.EmpresaUsuarioFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' With no expression, filter, relations or grouping, the aggregate runs over every
			' EmpresaUsuario row.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Gets the scalar value, calculated by aggregate function aggregateToApply on field fieldIndex, with filter Filter.
		''' </summary>
		Public Overloads Function GetScalar(ByVal fieldIndex As Global.CysaTo.EmpresaUsuarioFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Gets the scalar value, calculated by aggregate function aggregateToApply on field fieldIndex, with filter Filter.
		''' </summary>
		Public Overloads Function GetScalar(ByVal fieldIndex As Global.CysaTo.EmpresaUsuarioFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>
		''' Gets the scalar value, calculated by aggregate function aggregateToApply on field fieldIndex, with filter Filter.
		''' </summary>
		Public Overloads Function GetScalar(ByVal fieldIndex As Global.CysaTo.EmpresaUsuarioFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' Relations are passed as Nothing here. The parameter order of the full overload is
			' filter, relations, group-by, so the group-by clause goes in the last position.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>
		''' Gets the scalar value, calculated by aggregate function aggregateToApply on field fieldIndex, with filter Filter and with the option to prefetch paths specified in relations.
		''' </summary>
		Public Overridable Overloads Function GetScalar(ByVal fieldIndex As Global.CysaTo.EmpresaUsuarioFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' A scalar query selects exactly one column, so the field set holds a single slot,
			' filled at index 0 below.
			Dim entityFields As EntityFields = New EntityFields(1)
			Dim dao As EmpresaUsuarioDAO = Nothing

			entityFields(0) = EntityFieldFactory.Create(fieldIndex)
			' Always overwrite the expression, if specified
			If CType(entityFields(0), IEntityFieldCore).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				CType(entityFields(0), IEntityFieldCore).ExpressionToApply = expressionToExecute
			End If
			' Always overwrite aggregateToApply if it's different from default(AggregateFunction)
			If CType(entityFields(0), IEntityFieldCore).AggregateFunctionToApply = Nothing OrElse aggregateToApply <> Nothing Then
				CType(entityFields(0), IEntityFieldCore).AggregateFunctionToApply = aggregateToApply
			End If
			dao = DAOFactory.CreateEmpresaUsuarioDAO()
			' The query runs in the collection's current transaction, if any, so it sees
			' uncommitted changes made in that transaction.
			Return dao.GetScalar(entityFields, Me.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates a new DAO instance for this collection.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Called by the base class whenever it needs a DAO. All DAO access for this entity
			' goes through DAOFactory.
			Return DAOFactory.CreateEmpresaUsuarioDAO()
		End Function

		''' <summary>Creates a new transaction object.</summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' The base class uses this for transactions it starts itself. The isolation level and
			' name are passed on unchanged.
			Return New Global.CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function
#End Region

	End Class
End Namespace
