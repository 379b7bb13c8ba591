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
    ''' <summary>Collection class for storing and retrieving collections of UsuarioCamposProveedorMasterProveedorEntity objects.</summary>
	<Serializable()> _
	Public Class UsuarioCamposProveedorMasterProveedorCollection
		Inherits EntityCollectionBase(Of UsuarioCamposProveedorMasterProveedorEntity)


		' __LLBLGENPRO_USER_CODE_REGION_START PrivateMembersCollection
		' __LLBLGENPRO_USER_CODE_REGION_END
		
#Region "Class Constructors"

		''' <summary>Initializes a new instance of the<see cref="UsuarioCamposProveedorMasterProveedorCollection"></see> class.</summary>
		Public Sub New()
			' The factory creates the UsuarioCamposProveedorMasterProveedorEntity instances that
			' fetches add to this collection.
			MyBase.New(New UsuarioCamposProveedorMasterProveedorEntityFactory())
			
			' __LLBLGENPRO_USER_CODE_REGION_START CollectionConstructor1
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		

		''' <summary>Initializes a new instance of the<see cref="UsuarioCamposProveedorMasterProveedorCollection"></see> class.</summary>
		''' <param name="initialContents">The elements to add to the collection initially."</param>
		Public Sub New(ByVal initialContents As IList(Of UsuarioCamposProveedorMasterProveedorEntity))
			MyBase.New(New UsuarioCamposProveedorMasterProveedorEntityFactory())
			' Base construction runs first so the factory exists before initialContents are added.
			MyBase.AddRange(initialContents)
				
			' __LLBLGENPRO_USER_CODE_REGION_START CollectionConstructor2
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		
		''' <summary>Public CTOR, accepting an IEntityFactory instance. This CTor is used solely for creating the collection on the server.</summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The caller's factory replaces the default, so fetched entities come from it.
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

		''' <summary>Gets a collection of UsuarioCamposProveedorMasterProveedorEntity instances, using the constructor specified.</summary>
		''' <param name="proveedorInstance">proveedorInstance</param>
		''' <param name="usuarioCamposProveedorMasterInstance">usuarioCamposProveedorMasterInstance</param>
		Public Function GetMultiManyToOne(
					ByVal proveedorInstance As IEntity, 
					ByVal usuarioCamposProveedorMasterInstance As IEntity) As Boolean

			' This uses the collection's MaxNumberOfItemsToReturn and SortClauses, with no filter
			' and no paging.
			Return GetMultiManyToOne(proveedorInstance, usuarioCamposProveedorMasterInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Gets a collection of UsuarioCamposProveedorMasterProveedorEntity instances, using the constructor specified.</summary>
		''' <param name="proveedorInstance">proveedorInstance</param>
		''' <param name="usuarioCamposProveedorMasterInstance">usuarioCamposProveedorMasterInstance</param>
		''' <param name="Filter">Additional filter to execute on the current set of objects.</param>
		Public Function GetMultiManyToOne(
					ByVal proveedorInstance As IEntity, 
					ByVal usuarioCamposProveedorMasterInstance As IEntity, 
					ByVal Filter As IPredicateExpression) As Boolean

			' The same collection defaults apply, plus the caller's filter.
			Return GetMultiManyToOne(proveedorInstance, usuarioCamposProveedorMasterInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
		End Function

		''' <summary>Gets a collection of UsuarioCamposProveedorMasterProveedorEntity instances, using the constructor specified.</summary>
		''' <param name="proveedorInstance">proveedorInstance</param>
		''' <param name="usuarioCamposProveedorMasterInstance">usuarioCamposProveedorMasterInstance</param>
		''' <param name="Filter">Additional filter to execute on the current set of objects.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order specified has to match the order of the fields specified in sort clauses in the sort expression</param>
		Public Function GetMultiManyToOne(
					ByVal proveedorInstance As IEntity, 
					ByVal usuarioCamposProveedorMasterInstance As IEntity, 
					ByVal maxNumberOfItemsToReturn As Long, 
					ByVal sortClauses As ISortExpression, 
					ByVal Filter As IPredicateExpression) As Boolean

			Return GetMultiManyToOne(proveedorInstance, usuarioCamposProveedorMasterInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary>Gets a collection of UsuarioCamposProveedorMasterProveedorEntity instances, using the constructor specified.</summary>
		''' <param name="proveedorInstance">proveedorInstance</param>
		''' <param name="usuarioCamposProveedorMasterInstance">usuarioCamposProveedorMasterInstance</param>
		''' <param name="Filter">Additional filter to execute on the current set of objects.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order specified has to match the order of the fields specified in sort clauses in the sort expression</param>
		''' <param name="pageNumber">The page number to retrieve.  Pagenumber is 1-based.</param>
		''' <param name="pageSize">The page size of the page to retrieve. Is used together with pageNumber. PageSize defines how large the page is. Example: pageNumber 3 and pageSize 25 retrieves page 3, containing 25 elements, which are elements 51 up to and including element 75 of a full query of UsuarioCamposProveedorMasterProveedorEntity.</param>
		Public Overridable Function GetMultiManyToOne(
					ByVal proveedorInstance As IEntity, 
					ByVal usuarioCamposProveedorMasterInstance As IEntity, 
					ByVal maxNumberOfItemsToReturn As Long, 
					ByVal sortClauses As ISortExpression, 
					ByVal Filter As IPredicateExpression, 
					ByVal pageNumber As Integer, 
					ByVal pageSize As Integer) As Boolean

			Dim toReturn As Boolean = False
			Dim fieldsPresentCount As Integer = 0
			fieldsPresentCount = fieldsPresentCount Or If((proveedorInstance Is Nothing), 0, 1)
			' With two instances, the Or combines their flags: the value is 1 if either is
			' supplied and 0 only when both are Nothing. For example, proveedorInstance set and
			' usuarioCamposProveedorMasterInstance Nothing gives 1, so the DAO path runs with one
			' Nothing argument.
			fieldsPresentCount = fieldsPresentCount Or If((usuarioCamposProveedorMasterInstance Is Nothing), 0, 1)

			If (fieldsPresentCount = 0) Then
				' Only when both instances are Nothing does the query fall back to Filter alone
				' through the base GetMulti, with Nothing for relations. The clear step below is
				' not reached on this path.
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If

			' Unless SuppressClearInGetMulti is set, the current contents are removed so only this
			' fetch's results remain. With it set, earlier entities stay and the fetched ones join
			' them.
			If (MyBase.SuppressClearInGetMulti = False) Then
				Me.Clear()
			End If

			Dim dao As DaoClasses.UsuarioCamposProveedorMasterProveedorDAO = DAOFactory.CreateUsuarioCamposProveedorMasterProveedorDAO()


			' Both instances go to the DAO in this order, proveedorInstance first. Both are
			' IEntity, so swapping them would still compile but pass each where the other is
			' expected. The DAO fills this collection and runs in its Transaction when one is set.
			' The shorter overloads pass 0 and 0, which requests no paging.
			toReturn = dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, proveedorInstance, usuarioCamposProveedorMasterInstance, pageNumber, pageSize)

			Return toReturn
		End Function

#End Region

#Region "DeleteMultiManyToOne"

		''' <summary>Deletes objects into the data source based on the specified parameters</summary>
		''' <param name="proveedorInstance">proveedorInstance</param>
		''' <param name="usuarioCamposProveedorMasterInstance">usuarioCamposProveedorMasterInstance</param>
		Public Function DeleteMultiManyToOne(
					ByVal proveedorInstance As IEntity, 
					ByVal usuarioCamposProveedorMasterInstance As IEntity) As Integer

			Dim dao As DaoClasses.UsuarioCamposProveedorMasterProveedorDAO = DAOFactory.CreateUsuarioCamposProveedorMasterProveedorDAO()
			' Rows are deleted in the database directly. The collection is not passed, so entities
			' held here remain in memory. The DAO's Integer result is returned unchanged.
			Return dao.DeleteMulti(MyBase.Transaction, proveedorInstance, usuarioCamposProveedorMasterInstance)
		End Function
#End Region
	
#Region "UpdateMultiManyToOne"

		''' <summary>Updates the current collection into the data source according to the parameters specified.</summary>
		''' <param name="entityWithNewValues">EntityWithNewValues</param>
		''' <param name="proveedorInstance">proveedorInstance</param>
		''' <param name="usuarioCamposProveedorMasterInstance">usuarioCamposProveedorMasterInstance</param>
		Public Function UpdateMultiManyToOne(
					ByVal entityWithNewValues As UsuarioCamposProveedorMasterProveedorEntity, 
					ByVal proveedorInstance As IEntity, 
					ByVal usuarioCamposProveedorMasterInstance As IEntity) As Integer

			Dim dao As DAOClasses.UsuarioCamposProveedorMasterProveedorDAO = DAOFactory.CreateUsuarioCamposProveedorMasterProveedorDAO()
			' Only entityWithNewValues supplies values. This collection's entities are neither
			' written nor refreshed.
			Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, proveedorInstance, usuarioCamposProveedorMasterInstance)
		End Function


#End Region

#Region "GetMultiManyToMany"



#End Region

#Region "Custom Find Functions"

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
		''' <param name="pageSize">The page size of the page to retrieve. Is used together with pageNumber. PageSize defines how large the page is. Example: pageNumber 3 and pageSize 25 retrieves page 3, containing 25 elements, which are elements 51 up to and including element 75 of a full query of UsuarioCamposProveedorMasterProveedorEntity</param> 
		Public Shared function GetMultiAsDataTable(
				ByVal selectFilter As IPredicate, 
				ByVal maxNumberOfItemsToReturn As Long, 
				ByVal sortClauses As ISortExpression, 
				ByVal relations As IRelationCollection, 
				ByVal pageNumber As Integer, 
				ByVal pageSize As Integer) As DataTable

			Dim dao As DaoClasses.UsuarioCamposProveedorMasterProveedorDAO = DAOFactory.CreateUsuarioCamposProveedorMasterProveedorDAO()
			' The DAO's argument order differs from this method's: limit and sort precede
			' selectFilter. The method is Shared, so no collection Transaction takes part.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

#End Region

#Region "GetScalar Function"

		''' <summary>Executes the aggregate specified on the fieldIndex specified and returns this value as the Object type. Be aware that if the resultset is empty, the return value is Nothing. </summary>
		''' <param name="fieldIndex">Field to aggregate on</param>
		''' <param name="aggregateToApply">The aggregate to apply i.e. AVG, SUM, MIN, etc.</param>
		Public Function GetScalar(
				ByVal fieldIndex As UsuarioCamposProveedorMasterProveedorFieldIndex, 
				ByVal aggregateToApply As AggregateFunction) As Object

			' No expression, filter, relations or grouping is applied.
			return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Executes the aggregate specified on the fieldIndex specified  and returns this value as the Object type. Be aware that if the resultset is empty, the return value is Nothing.</summary>
		''' <param name="fieldIndex">Field to aggregate on</param>
		''' <param name="expressionToExecute">Expression to execute for the aggregate. If left to Nothing, the expression property of the field object specified will be used.</param>
		''' <param name="aggregateToApply">The aggregate to apply i.e. AVG, SUM, MIN, etc.</param>
		Public Function GetScalar(
				ByVal fieldIndex As UsuarioCamposProveedorMasterProveedorFieldIndex, 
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
				ByVal fieldIndex As UsuarioCamposProveedorMasterProveedorFieldIndex, 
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
				ByVal fieldIndex As UsuarioCamposProveedorMasterProveedorFieldIndex, 
				ByVal expressionToExecute As IExpression, 
				ByVal aggregateToApply As AggregateFunction, 
				ByVal Filter As IPredicate, 
				ByVal groupByClause As IGroupByCollection) As Object

			' Relations are Nothing, so grouping or filtering across related entities needs the
			' six-argument overload.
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
				ByVal fieldIndex As UsuarioCamposProveedorMasterProveedorFieldIndex, 
				ByVal expressionToExecute As IExpression, 
				ByVal aggregateToApply As AggregateFunction, 
				ByVal Filter As IPredicate, 
				ByVal relations As IRelationCollection, 
				ByVal groupByClause As IGroupByCollection) As Object

			' The fields set holds only one field, so the query returns a single column and one
			' value.
			Dim fields As IEntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' A non-Nothing expressionToExecute overrides the field's expression. When the field
			' has none, expressionToExecute is assigned even if it is Nothing.
			If (fields(0).ExpressionToApply Is Nothing) OrElse (Not expressionToExecute Is Nothing) Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' Any aggregate other than None overrides, while None keeps a preset one. For example,
			' Max replaces a preset Count, but None keeps Count.
			If (fields(0).AggregateFunctionToApply = AggregateFunction.None) OrElse (Not aggregateToApply = AggregateFunction.None) Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As DAOClasses.UsuarioCamposProveedorMasterProveedorDAO = DAOFactory.CreateUsuarioCamposProveedorMasterProveedorDAO()
			' This runs in the collection's Transaction when one is set, unlike the Shared
			' GetMultiAsDataTable.
			return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function
#End Region

#Region "Overriden methods"

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class uses this DAO for its own operations, so it must match this entity
			' type.
			Return DAOFactory.CreateUsuarioCamposProveedorMasterProveedorDAO()
		End Function

		''' <summary>Creates a New Transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			' Transactions from this collection use HelperClasses.Transaction with the given
			' isolation level and name.
			Return New HelperClasses.Transaction(levelOfIsolation, name)
		End Function

#End Region

	End Class

	' __LLBLGENPRO_USER_CODE_REGION_START AdditionalClasses
	' __LLBLGENPRO_USER_CODE_REGION_END

End Namespace
