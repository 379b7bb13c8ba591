Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Runtime.Serialization

Namespace CollectionClasses
	''' <summary>
	''' Serializable, so the collection can be serialized. It is rebuilt through the protected
	''' SerializationInfo constructor.
	''' </summary>
	<Serializable()> _
	Public Class ChangeLogAccionTipoCollection
		Inherits EntityCollectionBase(Of ChangeLogAccionTipoEntity)

#Region "Class Member Declarations"
#End Region


		''' <summary>CTor: Creates a new ChangeLogAccionTipoCollection</summary>
		Public Sub New()
			' The default factory makes every fetch create ChangeLogAccionTipoEntity instances.
			MyBase.New(new ChangeLogAccionTipoEntityFactory())
		End Sub
		''' <summary>CTor: Creates a new ChangeLogAccionTipoCollection with the given initial contents.</summary>
		Public Sub New(ByVal initialContents As IList(Of ChangeLogAccionTipoEntity))
			MyBase.New(new ChangeLogAccionTipoEntityFactory())
			' The factory is set by the base constructor before the initial entities are added.
			Me.AddRange(initialContents)
		End Sub
		''' <summary>CTor: Creates a new ChangeLogAccionTipoCollection using a specific IEntityFactory</summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The given factory is what EntityFactoryToUse returns to every fetch in this class.
			MyBase.New(entityFactoryToUse)
		End Sub

#If Not SILVERLIGHT Then
		''' <summary>ctor required by runtime serialization.</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The runtime serialization framework needs this constructor to restore the
			' collection. It is left out of Silverlight builds.
			MyBase.New(info, context)
		End Sub
#End If

#Region "Class Property Declarations"
#End Region

#Region "Datagridview Projection mapping(s)"
#End Region

#Region "Custom Collection Code"
		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database. This method does not perform delete actions, it only updates existing contents with what's currently found in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(ByVal changeLogAreaInstance As IEntity) As Boolean
			' Zero is passed for both page number and page size so the fetch is not paged. The row
			' limit and sort order come from the collection's own settings.
			Return GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function
		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database. This method does not perform delete actions, it only updates existing contents with what's currently found in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(ByVal changeLogAreaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' The caller's limit and sort are used, with zero page number and size so the result
			' is not paged.
			Return GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function
		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database. This method does not perform delete actions, it only updates existing contents with what's currently found in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(ByVal changeLogAreaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' With SuppressClearInGetMulti set, fetched entities are added to the current contents
			' instead of replacing them. Otherwise the collection is emptied before the query
			' runs, so a fetch that returns False leaves it empty rather than holding the old
			' rows.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If

			' A fresh DAO is created for each call. Passing Transaction lets the fetch take part
			' in the transaction this collection is in, if there is one. Passing
			' EntityFactoryToUse makes a factory given to the constructor decide the type of the
			' entities created.
			Dim dao As ChangeLogAccionTipoDAO = DAOFactory.CreateChangeLogAccionTipoDAO()
			return dao.GetMultiUsingChangeLogAreaCollectionViaChangeLog(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, changeLogAreaInstance, pageNumber, pageSize)
		End Function

		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(ByVal changeLogAreaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The limit and sort order come from the collection's own MaxNumberOfItemsToReturn and
			' SortClauses. Changing those properties before the call changes this fetch.
			Return GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function
		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Overridable Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(ByVal changeLogAreaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' This uses the same clearing rule as the paged overloads. Prefetch fetches take no
			' page number or size, so they are never paged.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If

			Dim dao As ChangeLogAccionTipoDAO = DAOFactory.CreateChangeLogAccionTipoDAO()
			return dao.GetMultiUsingChangeLogAreaCollectionViaChangeLog(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, changeLogAreaInstance, prefetchPathToUse)
		End Function

		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database. This method does not perform delete actions, it only updates existing contents with what's currently found in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(ByVal empresaInstance As IEntity) As Boolean
			' This delegates to the paged overload with zero page values, so the full set linked
			' to the given company is fetched within the collection's limit and sort.
			Return GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function
		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database. This method does not perform delete actions, it only updates existing contents with what's currently found in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function
		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database. This method does not perform delete actions, it only updates existing contents with what's currently found in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The same clearing rule applies as for the area fetch. Set SuppressClearInGetMulti to
			' accumulate results from several companies.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If

			Dim dao As ChangeLogAccionTipoDAO = DAOFactory.CreateChangeLogAccionTipoDAO()
			return dao.GetMultiUsingEmpresaCollectionViaChangeLog(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
		End Function

		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function
		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' This clears the collection before the prefetch fetch unless SuppressClearInGetMulti
			' is set.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If

			Dim dao As ChangeLogAccionTipoDAO = DAOFactory.CreateChangeLogAccionTipoDAO()
			return dao.GetMultiUsingEmpresaCollectionViaChangeLog(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
		End Function

		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database. This method does not perform delete actions, it only updates existing contents with what's currently found in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As IEntity) As Boolean
			' This delegates with zero page values, so the fetch for the given user is unpaged and
			' uses the collection's limit and sort.
			Return GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function
		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database. This method does not perform delete actions, it only updates existing contents with what's currently found in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(usuarioInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function
		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database. This method does not perform delete actions, it only updates existing contents with what's currently found in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The same clearing rule applies. Contents are only merged when
			' SuppressClearInGetMulti is set.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If

			Dim dao As ChangeLogAccionTipoDAO = DAOFactory.CreateChangeLogAccionTipoDAO()
			return dao.GetMultiUsingUsuarioCollectionViaChangeLog(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioInstance, pageNumber, pageSize)
		End Function

		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function
		''' <summary>Updates the contents of this ChangeLogAccionTipoCollection with entities matching the specified filter in the database.</summary>
		''' <returns>Returns True if succeeded, false otherwise.</returns>
		Public Overridable Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' This clears the collection before the prefetch fetch unless SuppressClearInGetMulti
			' is set.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If

			Dim dao As ChangeLogAccionTipoDAO = DAOFactory.CreateChangeLogAccionTipoDAO()
			return dao.GetMultiUsingUsuarioCollectionViaChangeLog(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioInstance, prefetchPathToUse)
		End Function


		''' <summary>Retrieves the ChangeLogAccionTipoEntity rows matching the specified filter as a DataTable.</summary>
		''' <returns>DataTable with the rows found.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, _
										 ByVal maxNumberOfItemsToReturn As Long, _
										 ByVal sortClauses As ISortExpression) As DataTable
			' No relations and zero page values are passed, so the table is built from the filter
			' alone, unpaged.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves the ChangeLogAccionTipoEntity rows matching the specified filter as a DataTable.</summary>
		''' <returns>DataTable with the rows found.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, _
										 ByVal maxNumberOfItemsToReturn As Long, _
										 ByVal sortClauses As ISortExpression, _
										 ByVal relations As IRelationCollection) As DataTable
			' Zero page number and size leave the table unpaged.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Retrieves the ChangeLogAccionTipoEntity rows matching the specified filter as a DataTable.</summary>
		''' <returns>DataTable with the rows found.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, _
										 ByVal maxNumberOfItemsToReturn As Long, _
										 ByVal sortClauses As ISortExpression, _
										 ByVal relations As IRelationCollection, _
										 ByVal pageNumber As Integer, _
										 ByVal pageSize As Integer) As DataTable
			' This method is Shared, so there is no instance Transaction to hand to the DAO. The
			' query runs outside any transaction begun on a collection instance.
			Dim dao As ChangeLogAccionTipoDAO = DAOFactory.CreateChangeLogAccionTipoDAO()
			return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Gets the scalar value of the aggregate Fieldindex specificed and specified Aggregate type. Result is often a non typed value (object), so the caller of these functions has to be aware of the type of the aggregate and should apply the right cast / type conversion</summary>
		''' <param name="fieldIndex">Index of the field to apply the aggregate to.</param>
		''' <param name="aggregateToApply">Aggregate to apply</param>
		''' <returns>the scalar result of the aggregate function </returns>
		Public Function GetScalar(ByVal fieldIndex As ChangeLogAccionTipoFieldIndex, _
								 ByVal aggregateToApply As AggregateFunction) As Object
			' Expression, filter, relations and grouping are all passed as Nothing, so the
			' aggregate covers every row of the entity's table.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Gets the scalar value of the aggregate Fieldindex specificed and specified Aggregate type. Result is often a non typed value (object), so the caller of these functions has to be aware of the type of the aggregate and should apply the right cast / type conversion</summary>
		''' <param name="fieldIndex">Index of the field to apply the aggregate to.</param>
		''' <param name="expressionToExecute">Expression to execute. Can be either a field or a more complex expression</param>
		''' <param name="aggregateToApply">Aggregate to apply</param>
		''' <returns>the scalar result of the aggregate function </returns>
		Public Function GetScalar(ByVal fieldIndex As ChangeLogAccionTipoFieldIndex, _
								 ByVal expressionToExecute As IExpression, _
								 ByVal aggregateToApply As AggregateFunction) As Object
			' No filter is passed, so the aggregate of the expression runs over the whole table.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Gets the scalar value of the aggregate Fieldindex specificed and specified Aggregate type. Result is often a non typed value (object), so the caller of these functions has to be aware of the type of the aggregate and should apply the right cast / type conversion</summary>
		''' <param name="fieldIndex">Index of the field to apply the aggregate to.</param>
		''' <param name="expressionToExecute">Expression to execute. Can be either a field or a more complex expression</param>
		''' <param name="aggregateToApply">Aggregate to apply</param>
		''' <param name="Filter">Predicate expression (WHERE clause) to use.</param>
		''' <returns>the scalar result of the aggregate function </returns>
		Public Function GetScalar(ByVal fieldIndex As ChangeLogAccionTipoFieldIndex, _
								 ByVal expressionToExecute As IExpression, _
								 ByVal aggregateToApply As AggregateFunction, _
								 ByVal Filter As IPredicate) As Object
			' Relations and grouping are left as Nothing. The filter can only refer to this
			' entity's fields unless relations are supplied through the full overload.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Gets the scalar value of the aggregate Fieldindex specificed and specified Aggregate type. Result is often a non typed value (object), so the caller of these functions has to be aware of the type of the aggregate and should apply the right cast / type conversion</summary>
		''' <param name="fieldIndex">Index of the field to apply the aggregate to.</param>
		''' <param name="expressionToExecute">Expression to execute. Can be either a field or a more complex expression</param>
		''' <param name="aggregateToApply">Aggregate to apply</param>
		''' <param name="Filter">Predicate expression (WHERE clause) to use.</param>
		''' <param name="groupByClause">GROUP BY clause to use. </param>
		''' <returns>the scalar result of the aggregate function </returns>
		Public Function GetScalar(ByVal fieldIndex As ChangeLogAccionTipoFieldIndex, _
								 ByVal expressionToExecute As IExpression, _
								 ByVal aggregateToApply As AggregateFunction, _
								 ByVal Filter As IPredicate, _
								 ByVal groupByClause As IGroupByCollection) As Object
			' The relations slot is passed as Nothing and groupByClause goes last. The argument
			' order of the six-parameter overload has to be kept when calling it.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Gets the scalar value of the aggregate Fieldindex specificed and specified Aggregate type. Result is often a non typed value (object), so the caller of these functions has to be aware of the type of the aggregate and should apply the right cast / type conversion</summary>
		''' <param name="fieldIndex">Index of the field to apply the aggregate to.</param>
		''' <param name="expressionToExecute">Expression to execute. Can be either a field or a more complex expression</param>
		''' <param name="aggregateToApply">Aggregate to apply</param>
		''' <param name="Filter">Predicate expression (WHERE clause) to use.</param>
		''' <param name="relations">RelationCollection with the relations to execute.</param>
		''' <param name="groupByClause">GROUP BY clause to use. </param>
		''' <returns>the scalar result of the aggregate function </returns>
		Public Overridable Function GetScalar(ByVal fieldIndex As ChangeLogAccionTipoFieldIndex, _
								 ByVal expressionToExecute As IExpression, _
								 ByVal aggregateToApply As AggregateFunction, _
								 ByVal Filter As IPredicate, _
								 ByVal relations As IRelationCollection, _
								 ByVal groupByClause As IGroupByCollection) As Object
			' Exactly one field is built, so the scalar query selects a single column and returns
			' one value. Adding fields here would change what GetScalar returns.
			Dim fields As New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' The field's own expression is replaced whenever the caller passes one. A field that
			' has no expression takes the caller's value even when that value is Nothing, so
			' nothing changes. A passed Nothing never clears an expression the field already
			' carries.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' This follows the same rule for the aggregate. A caller's aggregate other than None
			' always wins. Passing None keeps whatever aggregate the field already has, for
			' example Sum stays Sum. A field with None and a caller's Count ends up as Count.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As ChangeLogAccionTipoDAO = DAOFactory.CreateChangeLogAccionTipoDAO()
			' The result is an untyped Object. The caller must convert it to the type the chosen
			' aggregate yields.
			return dao.GetScalar(fields, Transaction, Filter, relations, groupByClause)
		End Function


#End Region

#Region "DAO override"
		''' <summary>Creates and returns a new DAO object for this type of collection. Is used by all internal methods, so the CreateDAOInstance in the Entity classes will be called which will allow overriding of the default retrieval query.</summary>
		''' <returns>the DAO object needed to fetch or save entities.</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Base-class internal operations get their DAO here. Every path in this class uses the
			' same factory method, so they all share one DAO type.
			Return DAOFactory.CreateChangeLogAccionTipoDAO()
		End Function
		''' <summary>
		''' Transactions created for this collection use this project's Transaction class with the
		''' requested isolation level and name.
		''' </summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function
#End Region

	End Class
End Namespace
