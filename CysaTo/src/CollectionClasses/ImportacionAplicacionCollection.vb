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

	''' <summary>Collection class for storing and retrieving ImportacionAplicacionEntity objects.</summary>
	<Serializable()> _
	Public Class ImportacionAplicacionCollection
		Inherits EntityCollectionBase(Of ImportacionAplicacionEntity)

		''' <summary>CTor</summary>
		Public Sub New()
			' The factory passed here is the one the collection uses whenever it must create an
			' ImportacionAplicacionEntity during a fetch.
			MyBase.New(New ImportacionAplicacionEntityFactory())
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal initialContents As IList(Of ImportacionAplicacionEntity))
			' The base constructor runs first so the factory exists before any initial entity is
			' added.
			MyBase.New(new ImportacionAplicacionEntityFactory())
			' The given entities are added in list order, after the factory is set.
			MyBase.AddRange(initialContents)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="entityFactoryToUse">the factory to use when the collection generates a new entity.</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' Every many-to-many fetch passes EntityFactoryToUse to the DAO, so the factory given
			' here builds all fetched entities.
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The streaming context.</param>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
		    ' Needed to deserialize this Serializable collection; Protected keeps it away from
		    ' ordinary callers.
		    MyBase.New(info, context)
		End Sub

		''' <summary>Retrieves in this ImportacionAplicacionCollection a set of Related entities of type 'EmpresaEntity', using a relation of type 'n:m' (which was called 'EmpresaCollectionViaImportacion'). Any already fetched elements in this collection will be removed before the new elements are added to this collection.</summary>
		''' <param name="empresaInstance">Empresa instance to use as the related entity, or Nothing is the graph of related entities is to be used.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <remarks>It uses the contained elements to build the graph of related entities. </remarks>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaImportacion(ByVal empresaInstance As IEntity) As Boolean

			' Takes MaxNumberOfItemsToReturn and SortClauses from this instance and page values of
			' 0. It runs through the paged overload, not through the prefetch one.
			Return GetMultiManyToManyUsingEmpresaCollectionViaImportacion(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this ImportacionAplicacionCollection a set of Related entities of type 'EmpresaEntity', using a relation of type 'n:m' (which was called 'EmpresaCollectionViaImportacion'). These Entities are sorted and filtered according the specified parameters. Any already fetched elements in this collection will be removed before the new elements are added to this collection.</summary>
		''' <param name="empresaInstance">Empresa instance to use as the related entity, or Nothing is the graph of related entities is to be used.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements to retrieve</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		 ''' <remarks>It uses the contained elements to build the graph of related entities. </remarks>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaImportacion(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean

			 ' Forwards to the paged overload with page number and page size both 0.
			 Return GetMultiManyToManyUsingEmpresaCollectionViaImportacion(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)

		End Function
		''' <summary>Retrieves in this ImportacionAplicacionCollection a set of Related entities of type 'EmpresaEntity', using a relation of type 'n:m' (which was called 'EmpresaCollectionViaImportacion'). These Entities are sorted and filtered according the specified parameters. Any already fetched elements in this collection will be removed before the new elements are added to this collection.</summary>
		''' <param name="empresaInstance">Empresa instance to use as the related entity, or Nothing is the graph of related entities is to be used.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements to retrieve</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <param name="pageNumber">Page number to retrieve (pagesize is defined by maxnumberofitemstoreturn; only valid if a sortExpression is present, otherwise ignored</param>
		''' <param name="pageSize">Page size of the page to retrieve. </param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <remarks>It uses the contained elements to build the graph of related entities. </remarks>
 	Public Function GetMultiManyToManyUsingEmpresaCollectionViaImportacion(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			 ' This paged overload is not Overridable, so overriding the prefetch version does not
			 ' affect the one-, three- or five-argument calls. The clear happens before the query,
			 ' so if the DAO call fails the previous contents are already gone. Set
			 ' SuppressClearInGetMulti to keep them.
			 If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			' A new DAO is created on every call, so no state is kept between calls.
			Dim dao As ImportacionAplicacionDAO = DAOFactory.CreateImportacionAplicacionDAO()
			' This instance is the fill target, and its Transaction and entity factory go to the
			' DAO. empresaInstance may be Nothing, as the parameter description allows.
			Return dao.GetMultiUsingEmpresaCollectionViaImportacion(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
		End Function
		''' <summary>Retrieves in this ImportacionAplicacionCollection a set of Related entities of type 'EmpresaEntity', using a relation of type 'n:m' (which was called 'EmpresaCollectionViaImportacion'). Any already fetched elements in this collection will be removed before the new elements are added to this collection.</summary>
		''' <param name="empresaInstance">Empresa instance to use as the related entity, or Nothing is the graph of related entities is to be used.</param>
		''' <param name="prefetchPathToUse">The path to the first level of elements to prefetch when filling this collection with Empresa entities. The elements fetched in this collection will be the source of those elements on the first level of the specified prefetch path.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <remarks>It uses the contained elements to build the graph of related entities. </remarks>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaImportacion(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' Forwards to the Overridable four-argument version, so an override there also changes
			' this overload. Limit and sort come from the instance's properties.
			Return GetMultiManyToManyUsingEmpresaCollectionViaImportacion(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this ImportacionAplicacionCollection a set of Related entities of type 'EmpresaEntity', using a relation of type 'n:m' (which was called 'EmpresaCollectionViaImportacion'). These Entities are sorted and filtered according the specified parameters. Any already fetched elements in this collection will be removed before the new elements are added to this collection. Additionally it will prefetch all related entities into the collection, as specified in the prefetchPathToUse object, which should contain the entities to prefetch. The elements fetched in this collection will be the source for these paths.</summary>
		''' <param name="empresaInstance">Empresa instance to use as the related entity, or Nothing is the graph of related entities is to be used.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements to retrieve</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <param name="prefetchPathToUse">The path to the first level of elements to prefetch when filling this collection with Empresa entities. The elements fetched in this collection will be the source of those elements on the first level of the specified prefetch path.</param>
		''' <remarks>It uses the contained elements to build the graph of related entities. </remarks>
 	Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaImportacion(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' The prefetch variant takes no page arguments, so paging and prefetching cannot be
			' combined through this class. Clearing follows the same SuppressClearInGetMulti rule
			' as the paged variant.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			' A new DAO is created on every call, so no state is kept between calls.
			Dim dao As ImportacionAplicacionDAO = DAOFactory.CreateImportacionAplicacionDAO()
			' The entities loaded into this collection become the roots for the first level of
			' prefetchPathToUse, as the parameter description states.
			Return dao.GetMultiUsingEmpresaCollectionViaImportacion(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this ImportacionAplicacionCollection a set of Related entities of type 'UsuarioEntity', using a relation of type 'n:m' (which was called 'UsuarioCollectionViaImportacion'). Any already fetched elements in this collection will be removed before the new elements are added to this collection.</summary>
		''' <param name="usuarioInstance">Usuario instance to use as the related entity, or Nothing is the graph of related entities is to be used.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <remarks>It uses the contained elements to build the graph of related entities. </remarks>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaImportacion(ByVal usuarioInstance As IEntity) As Boolean

			' This mirrors the Empresa variant for the Usuario relation. Instance limit and sort
			' with page values of 0 send it through the paged overload.
			Return GetMultiManyToManyUsingUsuarioCollectionViaImportacion(usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' <summary>Retrieves in this ImportacionAplicacionCollection a set of Related entities of type 'UsuarioEntity', using a relation of type 'n:m' (which was called 'UsuarioCollectionViaImportacion'). These Entities are sorted and filtered according the specified parameters. Any already fetched elements in this collection will be removed before the new elements are added to this collection.</summary>
		''' <param name="usuarioInstance">Usuario instance to use as the related entity, or Nothing is the graph of related entities is to be used.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements to retrieve</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		 ''' <remarks>It uses the contained elements to build the graph of related entities. </remarks>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaImportacion(ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean

			 ' Forwards to the paged overload with page number and page size both 0.
			 Return GetMultiManyToManyUsingUsuarioCollectionViaImportacion(usuarioInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)

		End Function
		''' <summary>Retrieves in this ImportacionAplicacionCollection a set of Related entities of type 'UsuarioEntity', using a relation of type 'n:m' (which was called 'UsuarioCollectionViaImportacion'). These Entities are sorted and filtered according the specified parameters. Any already fetched elements in this collection will be removed before the new elements are added to this collection.</summary>
		''' <param name="usuarioInstance">Usuario instance to use as the related entity, or Nothing is the graph of related entities is to be used.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements to retrieve</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <param name="pageNumber">Page number to retrieve (pagesize is defined by maxnumberofitemstoreturn; only valid if a sortExpression is present, otherwise ignored</param>
		''' <param name="pageSize">Page size of the page to retrieve. </param>
		''' <returns>true if succeeded, false otherwise</returns>
		 ''' <remarks>It uses the contained elements to build the graph of related entities. </remarks>
 	Public Function GetMultiManyToManyUsingUsuarioCollectionViaImportacion(ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			 ' This overload is not Overridable, unlike the prefetch version for Usuario. The
			 ' collection is emptied before the query, so a failed fetch loses the previous
			 ' contents unless SuppressClearInGetMulti is set.
			 If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			' A new DAO is created on every call, so no state is kept between calls.
			Dim dao As ImportacionAplicacionDAO = DAOFactory.CreateImportacionAplicacionDAO()
			' The DAO receives this instance's Transaction and entity factory along with
			' usuarioInstance, which may be Nothing.
			Return dao.GetMultiUsingUsuarioCollectionViaImportacion(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioInstance, pageNumber, pageSize)
		End Function
		''' <summary>Retrieves in this ImportacionAplicacionCollection a set of Related entities of type 'UsuarioEntity', using a relation of type 'n:m' (which was called 'UsuarioCollectionViaImportacion'). Any already fetched elements in this collection will be removed before the new elements are added to this collection.</summary>
		''' <param name="usuarioInstance">Usuario instance to use as the related entity, or Nothing is the graph of related entities is to be used.</param>
		''' <param name="prefetchPathToUse">The path to the first level of elements to prefetch when filling this collection with Usuario entities. The elements fetched in this collection will be the source of those elements on the first level of the specified prefetch path.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <remarks>It uses the contained elements to build the graph of related entities. </remarks>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaImportacion(ByVal usuarioInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' Routes through the Overridable four-argument prefetch version, using the limit and
			' sort set on this instance.
			Return GetMultiManyToManyUsingUsuarioCollectionViaImportacion(usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this ImportacionAplicacionCollection a set of Related entities of type 'UsuarioEntity', using a relation of type 'n:m' (which was called 'UsuarioCollectionViaImportacion'). These Entities are sorted and filtered according the specified parameters. Any already fetched elements in this collection will be removed before the new elements are added to this collection. Additionally it will prefetch all related entities into the collection, as specified in the prefetchPathToUse object, which should contain the entities to prefetch. The elements fetched in this collection will be the source for these paths.</summary>
		''' <param name="usuarioInstance">Usuario instance to use as the related entity, or Nothing is the graph of related entities is to be used.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements to retrieve</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <param name="prefetchPathToUse">The path to the first level of elements to prefetch when filling this collection with Usuario entities. The elements fetched in this collection will be the source of those elements on the first level of the specified prefetch path.</param>
		''' <remarks>It uses the contained elements to build the graph of related entities. </remarks>
 	Public Overridable Function GetMultiManyToManyUsingUsuarioCollectionViaImportacion(ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' No page arguments exist on this path. Clearing follows the same
			' SuppressClearInGetMulti rule.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			' A new DAO is created on every call, so no state is kept between calls.
			Dim dao As ImportacionAplicacionDAO = DAOFactory.CreateImportacionAplicacionDAO()
			' The fetched entities serve as roots for the first level of prefetchPathToUse.
			Return dao.GetMultiUsingUsuarioCollectionViaImportacion(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioInstance, prefetchPathToUse)
		End Function

		''' <summary>Retrieves Entity rows in a datatable which match the specified filter.</summary>
		''' <param name="selectFilter">A predicate or predicate expression which should be used as filter for the entities to retrieve.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' This method is Shared, so no instance Transaction applies. It passes Nothing for
			' relations and 0 for both page values.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves Entity rows in a datatable which match the specified filter.</summary>
		''' <param name="selectFilter">A predicate or predicate expression which should be used as filter for the entities to retrieve.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, e.g.: Field1 Ascending, Field2 Descending.</param>
		''' <param name="relations">The set of relations to walk to construct the total query.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' Forwards with both page values 0.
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
			Dim dao As ImportacionAplicacionDAO = DAOFactory.CreateImportacionAplicacionDAO()
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate. the field index specified is the field the aggregate is applied on.</summary>
		''' <param name="fieldIndex">Field index of field to which to apply the aggregate function and expression</param>
		''' <param name="aggregateToApply">Aggregate function to apply. </param>
		''' <returns>the scalar value requested</returns>
		Public Function GetScalar(ByVal fieldIndex As ImportacionAplicacionFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' Every scalar overload funnels into the six-argument Overridable version.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate and expression specified. the field index specified is the field the expression and aggregate are applied on.</summary>
		''' <param name="fieldIndex">Field index of field to which to apply the aggregate function and expression</param>
		''' <param name="expressionToExecute">The expression to execute. Can be Nothing</param>
		''' <param name="aggregateToApply">Aggregate function to apply. </param>
		''' <returns>the scalar value requested</returns>
		Public Function GetScalar(ByVal fieldIndex As ImportacionAplicacionFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate and expression specified. the field index specified is the field the expression and aggregate are applied on.</summary>
		''' <param name="fieldIndex">Field index of field to which to apply the aggregate function and expression</param>
		''' <param name="expressionToExecute">The expression to execute. Can be Nothing</param>
		''' <param name="aggregateToApply">Aggregate function to apply. </param>
		''' <param name="Filter">The filter to apply to retrieve the scalar</param>
		''' <returns>the scalar value requested</returns>
		Public Function GetScalar(ByVal fieldIndex As ImportacionAplicacionFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Gets a scalar value, calculated with the aggregate and expression specified. the field index specified is the field the expression and aggregate are applied on.</summary>
		''' <param name="fieldIndex">Field index of field to which to apply the aggregate function and expression</param>
		''' <param name="expressionToExecute">The expression to execute. Can be Nothing</param>
		''' <param name="aggregateToApply">Aggregate function to apply. </param>
		''' <param name="Filter">The filter to apply to retrieve the scalar</param>
		''' <param name="groupByClause">The groupby clause to apply to retrieve the scalar</param>
		''' <returns>the scalar value requested</returns>
		Public Function GetScalar(ByVal fieldIndex As ImportacionAplicacionFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' Nothing goes in the relations position, which sits between Filter and groupByClause.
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
		Public Overridable Function GetScalar(ByVal fieldIndex As ImportacionAplicacionFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			Dim dao As ImportacionAplicacionDAO
			' The set holds exactly one field, built from fieldIndex, and the scalar is computed
			' on it.
			Dim fields As EntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' A caller expression replaces the field's own. Nothing keeps any expression the field
			' already carries.
			If (fields(0).ExpressionToApply Is Nothing) OrElse (Not expressionToExecute Is Nothing) Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' None keeps an aggregate already set on the field, and any other value overrides it.
			' For example, a preset Max with None stays Max, and with Count becomes Count.
			If (fields(0).AggregateFunctionToApply = AggregateFunction.None) OrElse (aggregateToApply <> AggregateFunction.None) Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			dao = DAOFactory.CreateImportacionAplicacionDAO()
			' Runs under this collection's Transaction. The shorter overloads pass Nothing for
			' filter, relations and group-by.
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class calls this whenever it needs a DAO, so it must return the DAO for
			' ImportacionAplicacion.
			Return DAOFactory.CreateImportacionAplicacionDAO()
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
