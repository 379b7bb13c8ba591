Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Collections.Generic
Imports System.Data
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses

Namespace CollectionClasses
	''' <summary>Collection class for storing and retrieving collections of DiaNoLaborableMasterEntity objects. Can be used in databound scenarios. BindingList(Of T) compatible.</summary>
	<Serializable()>  _
	Public Class DiaNoLaborableMasterCollection
		Inherits EntityCollectionBase(Of DiaNoLaborableMasterEntity)
		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New(New DiaNoLaborableMasterEntityFactory())
		End Sub
				
		''' <summary>CTor</summary>
		''' <param name="initialContents">Initial contents of this collection</param>
		Public Sub New(ByVal initialContents As IList(Of DiaNoLaborableMasterEntity))
			MyBase.New(New DiaNoLaborableMasterEntityFactory())
			' The factory is set before the items are added, so entities created later by this
			' collection use the same factory type.
			MyBase.AddRange(initialContents)
		End Sub
		''' <summary> CTor</summary>
		''' <param name="entityFactoryToUse">The factory to use as the entity factory</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' Entities created by this collection come from the given factory instead of the
			' default one.
			MyBase.new(entityFactoryToUse)
		End Sub
		''' <summary>Private CTor for deserialization</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub

		''' <summary>Adds to internal list a subset of entities, retrieved by filtering</summary>
		''' <remarks>Delegates to Me.GetMultiManyToOne(empresaInstance, Nothing)</remarks>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity) As Boolean
			' The collection's own limit and sort clauses are used. Page number and size of 0 mean
			' no paging.
			Return Me.GetMultiManyToOne(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Adds to internal list a subset of entities, retrieved by filtering</summary>
		''' <remarks>Delegates to Me.GetMultiManyToOne(empresaInstance, filter)</remarks>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
			' Same defaults as the overload above, with the caller's filter added.
			Return Me.GetMultiManyToOne(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Filter, 0, 0)
		End Function
		''' <summary>Adds to internal list a subset of entities, retrieved by filtering</summary>
		''' <remarks>Delegates to Me.GetMultiManyToOne(empresaInstance, maxNumberOfItemsToReturn, sortClauses, filter, 0, 0)</remarks>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
			' Page number and size of 0 mean the whole result is fetched without paging.
			Return Me.GetMultiManyToOne(empresaInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary>Adds to internal list a subset of entities, retrieved by filtering</summary>
		''' <remarks>Delegates to DiaNoLaborableMaster_DAO, base class for retrieval</remarks>
		Public Overridable Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer,  ByVal pageSize As Integer) As Boolean
			' We can skip out if this call would have no effect.
			Dim shouldProceed As Boolean = False		' False if no filters are added
			' Only a company instance counts as a restriction here. With Nothing the call falls
			' through to the plain filtered fetch, so the result is not limited to one company.
			shouldProceed = shouldProceed Or (empresaInstance IsNot Nothing)

			If Not shouldProceed Then
				' No relations are passed, so the filter may only use fields of this entity.
				' Paging arguments are forwarded unchanged.
				Return Me.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If

			' Existing items are removed first, so the fetch replaces the contents. With
			' SuppressClearInGetMulti set, the fetched entities are appended to what is already in
			' the list.
			If Not SuppressClearInGetMulti Then
				MyBase.Clear() 
			End If

			' There are filters, so we clear the list, and retrieve all items accordingly.
			Dim dao As DiaNoLaborableMasterDAO = DAOFactory.CreateDiaNoLaborableMasterDAO()
			' The DAO fills this collection directly and runs inside Me.Transaction, if one is
			' set. The filter and the company restriction are both passed, so a row must satisfy
			' both.
			Return dao.GetMulti(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, Filter, empresaInstance, pageNumber, pageSize)
		End Function
		
		''' <summary>Deletes a set of entities, retrieved by filtering</summary>
		''' <remarks>Delegates to DiaNoLaborableMaster_DAO, base class for retrieval</remarks>
		Public Function DeleteMultiManyToOne(ByVal empresaInstance As IEntity) As Integer
			Dim dao As DiaNoLaborableMasterDAO = DAOFactory.CreateDiaNoLaborableMasterDAO()
			' This runs in the collection's transaction but does not touch the items held in this
			' collection. Entities already loaded stay in the list after their rows are deleted.
			Return dao.DeleteMulti(Me.Transaction, empresaInstance)
		End Function
		
		''' <summary>Updates a set of entities, with new values, based on filter.</summary>
		''' <remarks>Delegates to DiaNoLaborableMaster_DAO, base class for retrieval</remarks>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As DiaNoLaborableMasterEntity, ByVal empresaInstance As IEntity) As Integer
			Dim dao As DiaNoLaborableMasterDAO = DAOFactory.CreateDiaNoLaborableMasterDAO()
			' The non-changed fields of entityWithNewValues are not meant to be written. Loaded
			' items in this collection are not refreshed with the new values.
			Return dao.UpdateMulti(entityWithNewValues, Me.Transaction, empresaInstance)
		End Function
		
		''' <summary>Retrieves in a DataTable a projection of all TypedEntity objects of type DiaNoLaborableMasterEntity which have their field values stored in the database in fields of the TypedView DiaNoLaborableMasterFields.</summary>
		''' <remarks>Creates a new instance of the DiaNoLaborableMaster_DAO class to load the collection. Use with care.</remarks>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
			' This is Shared, so it never uses an instance transaction and reads outside any open
			' one.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves in a DataTable a projection of all TypedEntity objects of type DiaNoLaborableMasterEntity which have their field values stored in the database in fields of the TypedView DiaNoLaborableMasterFields.</summary>
		''' <remarks>Creates a new instance of the DiaNoLaborableMaster_DAO class to load the collection. Use with care.</remarks>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function
		
		''' <summary>Retrieves in a DataTable a projection of all TypedEntity objects of type DiaNoLaborableMasterEntity which have their field values stored in the database in fields of the TypedView DiaNoLaborableMasterFields.</summary>
		''' <remarks>Creates a new instance of the DiaNoLaborableMaster_DAO class to load the collection. Use with care.</remarks>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection,  ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' A fresh DAO is created for each call. No DAO state is kept between calls.
			Dim dao As DiaNoLaborableMasterDAO = DAOFactory.CreateDiaNoLaborableMasterDAO()
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate specified.</summary>
		''' <remarks>Delegates to DiaNoLaborableMaster_DAO, base class for retrieval</remarks>
		Public Function GetScalar(ByVal fieldIndex As DiaNoLaborableMasterFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			Return Me.GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate specified.</summary>
		''' <remarks>Delegates to DiaNoLaborableMaster_DAO, base class for retrieval</remarks>
		Public Function GetScalar(ByVal fieldIndex As DiaNoLaborableMasterFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate specified.</summary>
		''' <remarks>Delegates to DiaNoLaborableMaster_DAO, base class for retrieval</remarks>
		Public Function GetScalar(ByVal fieldIndex As DiaNoLaborableMasterFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate specified.</summary>
		''' <remarks>Delegates to DiaNoLaborableMaster_DAO, base class for retrieval</remarks>
		Public Function GetScalar(ByVal fieldIndex As DiaNoLaborableMasterFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' The arguments are reordered here because groupByClause is the sixth parameter of the
			' full overload. Relations are left as Nothing.
			Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate specified.</summary>
		''' <remarks>Delegates to DiaNoLaborableMaster_DAO, base class for retrieval</remarks>
		Public Overridable Function GetScalar(ByVal fieldIndex As DiaNoLaborableMasterFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' The query selects exactly one column, which is why a single object comes back and
			' not a row set.
			Dim fields As New EntityFields(1)
			fields.Item(0) = EntityFieldFactory.Create(fieldIndex)
				
			' The caller's expression wins only when one is given. Passing Nothing keeps any
			' expression the created field already carries instead of clearing it.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
				
			' The same rule as for the expression applies here. AggregateFunction.None from the
			' caller keeps the field's own aggregate, so None cannot be used to strip one.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If

			Dim dao As DiaNoLaborableMasterDAO = DAOFactory.CreateDiaNoLaborableMasterDAO()
			' The aggregate runs in this collection's transaction, if any, so it sees uncommitted
			' changes made through that transaction.
			Return dao.GetScalar(fields, Me.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary> Creates and returns a new DAO object.</summary>
		''' <returns>A new, empty DiaNoLaborableMaster_DAO</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateDiaNoLaborableMasterDAO()
		End Function
		
		''' <summary> Creates and returns a new transaction with the given name and isolation level</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name for the transaction.</param>
		''' <returns>The requested transaction, with Transaction.IsOpen = True. </returns>
		''' <exception cref="ArgumentNullException">When name is null</exception>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' The transaction is opened on creation, as stated in the returns note above.
			Return New Transaction(levelOfIsolation, name)
		End Function

	End Class
End Namespace
