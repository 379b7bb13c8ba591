Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses

Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace CollectionClasses
	' __LLBLGENPRO_USER_CODE_REGION_START AdditionalNamespaces
	' __LLBLGENPRO_USER_CODE_REGION_END
    ''' <summary>Collection class for storing and retrieving collections of UsuarioCamposProveedorMasterEntity objects.</summary>
	<Serializable()> _
	Public Class UsuarioCamposProveedorMasterCollection
		Inherits EntityCollectionBase(Of UsuarioCamposProveedorMasterEntity)


		' __LLBLGENPRO_USER_CODE_REGION_START PrivateMembersCollection
		' __LLBLGENPRO_USER_CODE_REGION_END
		
#Region "Class Constructors"

		''' <summary>Initializes a new instance of the<see cref="UsuarioCamposProveedorMasterCollection"></see> class.</summary>
		Public Sub New()
			' The factory creates the UsuarioCamposProveedorMasterEntity instances that fetches
			' add to this collection.
			MyBase.New(New UsuarioCamposProveedorMasterEntityFactory())
			
			' __LLBLGENPRO_USER_CODE_REGION_START CollectionConstructor1
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		

		''' <summary>Initializes a new instance of the<see cref="UsuarioCamposProveedorMasterCollection"></see> class.</summary>
		''' <param name="initialContents">The elements to add to the collection initially."</param>
		Public Sub New(ByVal initialContents As IList(Of UsuarioCamposProveedorMasterEntity))
			MyBase.New(New UsuarioCamposProveedorMasterEntityFactory())
			' Base construction runs first so the factory is in place before initialContents are
			' added.
			MyBase.AddRange(initialContents)
				
			' __LLBLGENPRO_USER_CODE_REGION_START CollectionConstructor2
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		
		''' <summary>Public CTOR, accepting an IEntityFactory instance. This CTor is used solely for creating the collection on the server.</summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The supplied factory replaces the default UsuarioCamposProveedorMasterEntityFactory,
			' so fetched entities come from it.
			MyBase.New(entityFactoryToUse)
			
			' __LLBLGENPRO_USER_CODE_REGION_START CollectionConstructor3
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub


		''' <summary>Protected CTor for deserialization</summary>
		Protected Sub New (ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The base class rebuilds the collection from serialized data. This constructor is
			' required because the class is marked Serializable.
			MyBase.New(info, context)

				
			' __LLBLGENPRO_USER_CODE_REGION_START CollectionConstructor4
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

#End Region
		
#Region "Custom CollectionBase code"

		' __LLBLGENPRO_USER_CODE_REGION_START CustomCollectionCode
		' __LLBLGENPRO_USER_CODE_REGION_END

#End Region

#Region "AddToCollectionMultiple Functions"


#End Region

#Region "GetMultiManyToOne"

		''' <summary>Gets a collection of UsuarioCamposProveedorMasterEntity instances, using the constructor specified.</summary>
		''' <param name="empresaInstance">empresaInstance</param>
		Public Function GetMultiManyToOne(
					ByVal empresaInstance As IEntity) As Boolean

			' This falls back to the collection's own MaxNumberOfItemsToReturn and SortClauses
			' properties, so settings made on the instance apply. There is no filter and no
			' paging.
			Return GetMultiManyToOne(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Gets a collection of UsuarioCamposProveedorMasterEntity instances, using the constructor specified.</summary>
		''' <param name="empresaInstance">empresaInstance</param>
		''' <param name="Filter">Additional filter to execute on the current set of objects.</param>
		Public Function GetMultiManyToOne(
					ByVal empresaInstance As IEntity, 
					ByVal Filter As IPredicateExpression) As Boolean

			' The same collection defaults apply, with the caller's filter added.
			Return GetMultiManyToOne(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
		End Function

		''' <summary>Gets a collection of UsuarioCamposProveedorMasterEntity instances, using the constructor specified.</summary>
		''' <param name="empresaInstance">empresaInstance</param>
		''' <param name="Filter">Additional filter to execute on the current set of objects.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order specified has to match the order of the fields specified in sort clauses in the sort expression</param>
		Public Function GetMultiManyToOne(
					ByVal empresaInstance As IEntity, 
					ByVal maxNumberOfItemsToReturn As Long, 
					ByVal sortClauses As ISortExpression, 
					ByVal Filter As IPredicateExpression) As Boolean

			Return GetMultiManyToOne(empresaInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary>Gets a collection of UsuarioCamposProveedorMasterEntity instances, using the constructor specified.</summary>
		''' <param name="empresaInstance">empresaInstance</param>
		''' <param name="Filter">Additional filter to execute on the current set of objects.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order specified has to match the order of the fields specified in sort clauses in the sort expression</param>
		''' <param name="pageNumber">The page number to retrieve.  Pagenumber is 1-based.</param>
		''' <param name="pageSize">The page size of the page to retrieve. Is used together with pageNumber. PageSize defines how large the page is. Example: pageNumber 3 and pageSize 25 retrieves page 3, containing 25 elements, which are elements 51 up to and including element 75 of a full query of UsuarioCamposProveedorMasterEntity.</param>
		Public Overridable Function GetMultiManyToOne(
					ByVal empresaInstance As IEntity, 
					ByVal maxNumberOfItemsToReturn As Long, 
					ByVal sortClauses As ISortExpression, 
					ByVal Filter As IPredicateExpression, 
					ByVal pageNumber As Integer, 
					ByVal pageSize As Integer) As Boolean

			Dim toReturn As Boolean = False
			Dim fieldsPresentCount As Integer = 0
			' The Or is bitwise, not addition, so the value only ever becomes 0 or 1. Despite its
			' name, it flags whether empresaInstance was supplied rather than counting anything.
			fieldsPresentCount = fieldsPresentCount Or If((empresaInstance Is Nothing), 0, 1)

			If (fieldsPresentCount = 0) Then
				' With no empresaInstance, the query runs on Filter alone through the base
				' GetMulti, with Nothing for relations. Limits and paging pass through unchanged,
				' and the clear step below is never reached on this path.
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If

			' Unless SuppressClearInGetMulti is set, entities already held are removed first, so
			' the collection holds only this fetch's results. With it set, earlier entities stay
			' and the fetched ones join them.
			If (MyBase.SuppressClearInGetMulti = False) Then
				Me.Clear()
			End If

			Dim dao As DaoClasses.UsuarioCamposProveedorMasterDAO = DAOFactory.CreateUsuarioCamposProveedorMasterDAO()


			' The DAO fills this collection in place, and its Boolean result is returned as is. It
			' runs inside the collection's Transaction when one is set. The shorter overloads pass
			' 0 for pageNumber and pageSize, which requests no paging. With paging, pageNumber 2
			' and pageSize 10 yield elements 11 to 20.
			toReturn = dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, empresaInstance, pageNumber, pageSize)

			Return toReturn
		End Function

#End Region

#Region "DeleteMultiManyToOne"

		''' <summary>Deletes objects into the data source based on the specified parameters</summary>
		''' <param name="empresaInstance">empresaInstance</param>
		Public Function DeleteMultiManyToOne(
					ByVal empresaInstance As IEntity) As Integer

			Dim dao As DaoClasses.UsuarioCamposProveedorMasterDAO = DAOFactory.CreateUsuarioCamposProveedorMasterDAO()
			' Matching rows are deleted in the database directly. The collection is not passed, so
			' entities already held here remain in memory. The Integer the DAO returns is passed
			' back unchanged.
			Return dao.DeleteMulti(MyBase.Transaction, empresaInstance)
		End Function
#End Region
	
#Region "UpdateMultiManyToOne"

		''' <summary>Updates the current collection into the data source according to the parameters specified.</summary>
		''' <param name="entityWithNewValues">EntityWithNewValues</param>
		''' <param name="empresaInstance">empresaInstance</param>
		Public Function UpdateMultiManyToOne(
					ByVal entityWithNewValues As UsuarioCamposProveedorMasterEntity, 
					ByVal empresaInstance As IEntity) As Integer

			Dim dao As DAOClasses.UsuarioCamposProveedorMasterDAO = DAOFactory.CreateUsuarioCamposProveedorMasterDAO()
			' Values come from entityWithNewValues only. This collection's contents are not
			' passed, so its entities are neither written nor refreshed.
			Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, empresaInstance)
		End Function


#End Region

#Region "GetMultiManyToMany"



#End Region

#Region "Custom Find Functions"

		''' <summary>Gets a collection of UsuarioCamposProveedorMasterEntity instances, using the constructor specified.</summary>
		''' <param name="proveedorInstance">proveedorInstance</param>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(
					ByVal proveedorInstance As IEntity) As Boolean

			' This uses the collection's limit and sort settings, with 0 and 0 for the paging
			' values.
			Return GetMultiManyToManyUsingProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(proveedorInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' <summary>Gets a collection of UsuarioCamposProveedorMasterEntity instances, using the constructor specified.</summary>
		''' <param name="proveedorInstance">proveedorInstance</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order specified has to match the order of the fields specified in sort clauses in the sort expression</param>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(
					ByVal proveedorInstance As IEntity, 
					ByVal maxNumberOfItemsToReturn As Long, 
					ByVal sortClauses As ISortExpression) As Boolean

			Return GetMultiManyToManyUsingProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Gets a collection of UsuarioCamposProveedorMasterEntity instances, using the constructor specified.</summary>
		''' <param name="proveedorInstance">proveedorInstance</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order specified has to match the order of the fields specified in sort clauses in the sort expression</param>
		''' <param name="pageNumber">The page number to retrieve.  Pagenumber is 1-based.</param>
		''' <param name="pageSize">The page size of the page to retrieve. Is used together with pageNumber. PageSize defines how large the page is. Example: pageNumber 3 and pageSize 25 retrieves page 3, containing 25 elements, which are elements 51 up to and including element 75 of a full query of UsuarioCamposProveedorMasterEntity.</param>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(
					ByVal proveedorInstance As IEntity, 
					ByVal maxNumberOfItemsToReturn As Long, 
					ByVal sortClauses As ISortExpression, 
					ByVal pageNumber As Integer, 
					ByVal pageSize As Integer) As Boolean

			' The same clear rule as GetMultiManyToOne applies: without SuppressClearInGetMulti,
			' the current contents are discarded before the fetch.
			If (MyBase.SuppressClearInGetMulti = False) Then
				Me.Clear()
			End If

			Dim dao As UsuarioCamposProveedorMasterDAO = (CType(DAOFactory.CreateUsuarioCamposProveedorMasterDAO, UsuarioCamposProveedorMasterDAO))
			' Unlike GetMultiManyToOne, there is no Nothing check and no filter. proveedorInstance
			' always goes to the DAO, which selects entities linked to it through
			' UsuarioCamposProveedorMasterProveedor.
			Return dao.GetMultiUsingProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)

		End Function
	
		''' <summary>Gets a collection of UsuarioCamposProveedorMasterEntity instances, using the constructor specified.</summary>
		''' <param name="proveedorInstance">proveedorInstance</param>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(
					ByVal proveedorInstance As IEntity, 
					ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			
			' This uses the collection's limit and sort settings. The prefetch overloads offer no
			' paging.
			Return GetMultiManyToManyUsingProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(proveedorInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function
	
		''' <summary>Gets a collection of UsuarioCamposProveedorMasterEntity instances, using the constructor specified.</summary>
		''' <param name="proveedorInstance">proveedorInstance</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order specified has to match the order of the fields specified in sort clauses in the sort expression</param>
		Public Overridable Function GetMultiManyToManyUsingProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(
					ByVal proveedorInstance As IEntity, 
					ByVal maxNumberOfItemsToReturn As Long, 
					ByVal sortClauses As ISortExpression, 
					ByVal prefetchPathToUse As IPrefetchPath) As Boolean
		
			' Contents are cleared before fetching unless SuppressClearInGetMulti is set, as in
			' the paging overload.
			If (MyBase.SuppressClearInGetMulti = False) Then
				Me.Clear()
			End If

			Dim dao As UsuarioCamposProveedorMasterDAO = (CType(DAOFactory.CreateUsuarioCamposProveedorMasterDAO, UsuarioCamposProveedorMasterDAO))
			' The prefetch path is forwarded with no pageNumber or pageSize, so this overload
			' cannot page.
			Return dao.GetMultiUsingProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, proveedorInstance, prefetchPathToUse)

		End Function

#End Region

#Region "AsDataTable"

		''' <summary>Gets the data inside the collection as a DataTable.</summary>
		''' <param name="selectFilter">The filter containing the fields which are SELECTed.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order specified has to match the order of the fields specified in sort clauses in the sort expression</param>
		Public Shared function GetMultiAsDataTable(
				ByVal selectFilter As IPredicate, 
				ByVal maxNumberOfItemsToReturn As Long, 
				ByVal sortClauses As ISortExpression) As DataTable

			' No relations are passed and paging is 0 and 0, so there are no joins and no paging.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Gets the data inside the collection as a DataTable.</summary>
		''' <param name="selectFilter">The filter containing the fields which are SELECTed.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order specified has to match the order of the fields specified in sort clauses in the sort expression</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param> 
		Public Shared function GetMultiAsDataTable(
				ByVal selectFilter As IPredicate, 
				ByVal maxNumberOfItemsToReturn As Long, 
				ByVal sortClauses As ISortExpression, 
				ByVal relations As IRelationCollection) As DataTable

			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Gets the data inside the collection as a DataTable</summary>
		''' <param name="selectFilter">The filter containing the fields which are SELECTed.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order specified has to match the order of the fields specified in sort clauses in the sort expression</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param> 
		''' <param name="pageNumber">The page number to retrieve. PageNumber is 1-based.</param>
		''' <param name="pageSize">The page size of the page to retrieve. Is used together with pageNumber. PageSize defines how large the page is. Example: pageNumber 3 and pageSize 25 retrieves page 3, containing 25 elements, which are elements 51 up to and including element 75 of a full query of UsuarioCamposProveedorMasterEntity</param> 
		Public Shared function GetMultiAsDataTable(
				ByVal selectFilter As IPredicate, 
				ByVal maxNumberOfItemsToReturn As Long, 
				ByVal sortClauses As ISortExpression, 
				ByVal relations As IRelationCollection, 
				ByVal pageNumber As Integer, 
				ByVal pageSize As Integer) As DataTable

			Dim dao As DaoClasses.UsuarioCamposProveedorMasterDAO = DAOFactory.CreateUsuarioCamposProveedorMasterDAO()
			' The DAO takes these arguments in a different order from this method: limit and sort
			' come before selectFilter, so keep that order when editing. The method is Shared, so
			' no collection Transaction is passed and the query runs outside any transaction a
			' collection may hold.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

#End Region

#Region "GetScalar Function"

		''' <summary>Executes the aggregate specified on the fieldIndex specified and returns this value as the Object type. Be aware that if the resultset is empty, the return value is Nothing. </summary>
		''' <param name="fieldIndex">Field to aggregate on</param>
		''' <param name="aggregateToApply">The aggregate to apply i.e. AVG, SUM, MIN, etc.</param>
		Public Function GetScalar(
				ByVal fieldIndex As UsuarioCamposProveedorMasterFieldIndex, 
				ByVal aggregateToApply As AggregateFunction) As Object

			' Every optional part is Nothing: no expression override, filter, relations or
			' grouping.
			return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Executes the aggregate specified on the fieldIndex specified  and returns this value as the Object type. Be aware that if the resultset is empty, the return value is Nothing.</summary>
		''' <param name="fieldIndex">Field to aggregate on</param>
		''' <param name="expressionToExecute">Expression to execute for the aggregate. If left to Nothing, the expression property of the field object specified will be used.</param>
		''' <param name="aggregateToApply">The aggregate to apply i.e. AVG, SUM, MIN, etc.</param>
		Public Function GetScalar(
				ByVal fieldIndex As UsuarioCamposProveedorMasterFieldIndex, 
				ByVal expressionToExecute As IExpression, 
				ByVal aggregateToApply As AggregateFunction) As Object

			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function
		''' <summary>Executes the aggregate specified on the fieldIndex specified and the filter specified and returns this value as the Object type. Be aware that if the resultset is empty, the return value is Nothing.</summary>
		''' <param name="fieldIndex">Field to aggregate on</param>
		''' <param name="expressionToExecute">Expression to execute for the aggregate. If left to Nothing, the expression property of the field object specified will be used.</param>
		''' <param name="aggregateToApply">The aggregate to apply i.e. AVG, SUM, MIN, etc.</param>
		''' <param name="Filter">Filter to apply.</param> 
		Public Function GetScalar(
				ByVal fieldIndex As UsuarioCamposProveedorMasterFieldIndex, 
				ByVal expressionToExecute As IExpression, 
				ByVal aggregateToApply As AggregateFunction, 
				ByVal Filter As IPredicate) As Object

			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function
		''' <summary>Executes the aggregate specified on the fieldIndex specified and the filter specified and returns this value as the Object type. Be aware that if the resultset is empty, the return value is Nothing.</summary>
		''' <param name="fieldIndex">Field to aggregate on</param>
		''' <param name="expressionToExecute">Expression to execute for the aggregate. If left to Nothing, the expression property of the field object specified will be used.</param>
		''' <param name="aggregateToApply">The aggregate to apply i.e. AVG, SUM, MIN, etc.</param>
		''' <param name="Filter">Filter to apply.</param> 
		''' <param name="groupByClause">A groupByClause when performing aggregates in selfservicing.</param>
		Public Function GetScalar(
				ByVal fieldIndex As UsuarioCamposProveedorMasterFieldIndex, 
				ByVal expressionToExecute As IExpression, 
				ByVal aggregateToApply As AggregateFunction, 
				ByVal Filter As IPredicate, 
				ByVal groupByClause As IGroupByCollection) As Object

			' Relations stay Nothing here, so a filter or grouping that needs joined entities must
			' use the six-argument overload.
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function
		''' <summary>Executes the aggregate specified on the fieldIndex specified and the filter specified and returns this value as the Object type. Be aware that if the resultset is empty, the return value is Nothing.</summary>
		''' <param name="fieldIndex">Field to aggregate on</param>
		''' <param name="expressionToExecute">Expression to execute for the aggregate. If left to Nothing, the expression property of the field object specified will be used.</param>
		''' <param name="aggregateToApply">The aggregate to apply i.e. AVG, SUM, MIN, etc.</param>
		''' <param name="Filter">Filter to apply.</param> 
		''' <param name="relations">Set of relations required for the filter.</param> 
		''' <param name="groupByClause">A groupByClause when performing aggregates in selfservicing.</param>
		Public Overridable Function GetScalar(
				ByVal fieldIndex As UsuarioCamposProveedorMasterFieldIndex, 
				ByVal expressionToExecute As IExpression, 
				ByVal aggregateToApply As AggregateFunction, 
				ByVal Filter As IPredicate, 
				ByVal relations As IRelationCollection, 
				ByVal groupByClause As IGroupByCollection) As Object

			' The fields set holds exactly one element, so the query selects a single column and
			' yields one value.
			Dim fields As IEntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' The field's own expression is kept unless the caller passes one. A non-Nothing
			' expressionToExecute always wins, and when the field has none, expressionToExecute is
			' assigned even if it is Nothing.
			If (fields(0).ExpressionToApply Is Nothing) OrElse (Not expressionToExecute Is Nothing) Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' The aggregate follows the same precedence. Any value other than
			' AggregateFunction.None overrides, while passing None leaves a field's preset
			' aggregate in place. For example, Sum replaces a preset Count, but None keeps Count.
			If (fields(0).AggregateFunctionToApply = AggregateFunction.None) OrElse (Not aggregateToApply = AggregateFunction.None) Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As DAOClasses.UsuarioCamposProveedorMasterDAO = DAOFactory.CreateUsuarioCamposProveedorMasterDAO()
			' This runs in the collection's Transaction when one is set, unlike the Shared
			' GetMultiAsDataTable.
			return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function
#End Region

#Region "Overriden methods"

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class calls this for its own data operations, so it must return the DAO for
			' this entity type.
			Return DAOFactory.CreateUsuarioCamposProveedorMasterDAO()
		End Function

		''' <summary>Creates a New Transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			' Transactions started from this collection are HelperClasses.Transaction objects with
			' the given isolation level and name.
			Return New HelperClasses.Transaction(levelOfIsolation, name)
		End Function

#End Region

	End Class

	' __LLBLGENPRO_USER_CODE_REGION_START AdditionalClasses
	' __LLBLGENPRO_USER_CODE_REGION_END

End Namespace
