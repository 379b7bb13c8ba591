Imports System
Imports System.Data
Imports System.Collections
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses


Namespace CollectionClasses

	''' <summary>
	''' Collection class for storing and retrieving 'ApunteEntity' instances
	''' </summary>
	<Serializable()>  _
	Public Class ApunteCollection
		Inherits EntityCollectionBase(Of ApunteEntity)

		''' <summary>CTor: Creates a new ApunteCollection.</summary>
		Public Sub New()
			' Every DAO call below receives EntityFactoryToUse, so fetched entities are built by
			' ApunteEntityFactory unless another constructor supplies a different factory.
			MyBase.New(New ApunteEntityFactory())
		End Sub

		''' <summary>CTor: Creates a new ApunteCollection.</summary>
		Public Sub New(ByVal initialContents As IList(Of ApunteEntity))
			MyBase.New(New ApunteEntityFactory())
			' These items remain until a GetMulti call clears the collection. When
			' SuppressClearInGetMulti is set, they remain alongside later results.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>CTor: Creates a new ApunteCollection.</summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The collection is typed to ApunteEntity, so the supplied factory is expected to
			' produce that type for every later fetch.
			MyBase.New(entityFactoryToUse)
		End Sub		

		''' <summary> CTor. Used during deserialization.</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The serialization infrastructure calls this constructor on deserialization, so its
			' signature has to stay as it is.
			MyBase.New(info,context)
			
		End Sub

		''' <summary>Retrieves in this collection all ApunteEntity which are related to the passed in ApunteEstatusEntity, ApunteTipoEntity, ClienteEntity, EmpresaEntity, EntidadEntity, EntidadEntity, ImportacionEntity, PlanEntity, ProveedorEntity. </summary>
		''' <param name="apunteEstatusInstance">ApunteEstatusEntity related to the Apunte to retrieve.</param>
        ''' <param name="apunteTipoInstance">ApunteTipoEntity related to the Apunte to retrieve.</param>
        ''' <param name="clienteInstance">ClienteEntity related to the Apunte to retrieve.</param>
        ''' <param name="empresaInstance">EmpresaEntity related to the Apunte to retrieve.</param>
        ''' <param name="entidadOrigenInstance">EntidadEntity related to the Apunte to retrieve.</param>
        ''' <param name="entidadDestinoInstance">EntidadEntity related to the Apunte to retrieve.</param>
        ''' <param name="importacionInstance">ImportacionEntity related to the Apunte to retrieve.</param>
        ''' <param name="planInstance">PlanEntity related to the Apunte to retrieve.</param>
        ''' <param name="proveedorInstance">ProveedorEntity related to the Apunte to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise.</returns>
        Public Function GetMultiManyToOne(ByVal apunteEstatusInstance As IEntity, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadOrigenInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal importacionInstance As IEntity, ByVal planInstance As IEntity, ByVal proveedorInstance As IEntity) As Boolean
            ' Nine related entities are passed positionally, and two of them share the type
            ' EntidadEntity. Swapping entidadOrigenInstance and entidadDestinoInstance compiles
            ' without error but filters on the opposite relation. The collection's limit and sort
            ' are used, with no extra filter and paging 0 and 0.
            Return GetMultiManyToOne(apunteEstatusInstance, apunteTipoInstance, clienteInstance, empresaInstance, entidadOrigenInstance, entidadDestinoInstance, importacionInstance, planInstance, proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves in this collection all ApunteEntity which are related to the passed in ApunteEstatusEntity, ApunteTipoEntity, ClienteEntity, EmpresaEntity, EntidadEntity, EntidadEntity, ImportacionEntity, PlanEntity, ProveedorEntity. Uses a predicate expression to limit the amount of Apunte to return.</summary>
		''' <param name="apunteEstatusInstance">ApunteEstatusEntity related to the Apunte to retrieve.</param>
        ''' <param name="apunteTipoInstance">ApunteTipoEntity related to the Apunte to retrieve.</param>
        ''' <param name="clienteInstance">ClienteEntity related to the Apunte to retrieve.</param>
        ''' <param name="empresaInstance">EmpresaEntity related to the Apunte to retrieve.</param>
        ''' <param name="entidadOrigenInstance">EntidadEntity related to the Apunte to retrieve.</param>
        ''' <param name="entidadDestinoInstance">EntidadEntity related to the Apunte to retrieve.</param>
        ''' <param name="importacionInstance">ImportacionEntity related to the Apunte to retrieve.</param>
        ''' <param name="planInstance">PlanEntity related to the Apunte to retrieve.</param>
        ''' <param name="proveedorInstance">ProveedorEntity related to the Apunte to retrieve.</param>
        ''' <param name="Filter">Extra filter to limit the Apunte to retrieve</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToOne(ByVal apunteEstatusInstance As IEntity, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadOrigenInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal importacionInstance As IEntity, ByVal planInstance As IEntity, ByVal proveedorInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
            ' The extra Filter is forwarded unchanged. The limit and sort come from the
            ' collection's own properties.
            Return GetMultiManyToOne(apunteEstatusInstance, apunteTipoInstance, clienteInstance, empresaInstance, entidadOrigenInstance, entidadDestinoInstance, importacionInstance, planInstance, proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Filter, 0, 0)
        End Function

        ''' <summary> Retrieves in this collection all ApunteEntity which are related to the passed in ApunteEstatusEntity, ApunteTipoEntity, ClienteEntity, EmpresaEntity, EntidadEntity, EntidadEntity, ImportacionEntity, PlanEntity, ProveedorEntity. Uses a predicate expression to limit the amount of Apunte to return.</summary>
        ''' <param name="apunteEstatusInstance">ApunteEstatusEntity related to the Apunte to retrieve.</param>
        ''' <param name="apunteTipoInstance">ApunteTipoEntity related to the Apunte to retrieve.</param>
        ''' <param name="clienteInstance">ClienteEntity related to the Apunte to retrieve.</param>
        ''' <param name="empresaInstance">EmpresaEntity related to the Apunte to retrieve.</param>
        ''' <param name="entidadOrigenInstance">EntidadEntity related to the Apunte to retrieve.</param>
        ''' <param name="entidadDestinoInstance">EntidadEntity related to the Apunte to retrieve.</param>
        ''' <param name="importacionInstance">ImportacionEntity related to the Apunte to retrieve.</param>
        ''' <param name="planInstance">PlanEntity related to the Apunte to retrieve.</param>
        ''' <param name="proveedorInstance">ProveedorEntity related to the Apunte to retrieve.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. One or more sort clauses can be supplied. If no sort clauses are specified the order is random</param>
        ''' <param name="Filter">Extra filter to limit the Apunte to retrieve</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToOne(ByVal apunteEstatusInstance As IEntity, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadOrigenInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal importacionInstance As IEntity, ByVal planInstance As IEntity, ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
            ' Only paging is defaulted here, to 0 and 0.
            Return GetMultiManyToOne(apunteEstatusInstance, apunteTipoInstance, clienteInstance, empresaInstance, entidadOrigenInstance, entidadDestinoInstance, importacionInstance, planInstance, proveedorInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
        End Function

        ''' <summary>Retrieves in this collection all ApunteEntity which are related to the passed in ApunteEstatusEntity, ApunteTipoEntity, ClienteEntity, EmpresaEntity, EntidadEntity, EntidadEntity, ImportacionEntity, PlanEntity, ProveedorEntity. Uses a predicate expression to limit the amount of Apunte to return.</summary>
        ''' <param name="apunteEstatusInstance">ApunteEstatusEntity related to the Apunte to retrieve.</param>
        ''' <param name="apunteTipoInstance">ApunteTipoEntity related to the Apunte to retrieve.</param>
        ''' <param name="clienteInstance">ClienteEntity related to the Apunte to retrieve.</param>
        ''' <param name="empresaInstance">EmpresaEntity related to the Apunte to retrieve.</param>
        ''' <param name="entidadOrigenInstance">EntidadEntity related to the Apunte to retrieve.</param>
        ''' <param name="entidadDestinoInstance">EntidadEntity related to the Apunte to retrieve.</param>
        ''' <param name="importacionInstance">ImportacionEntity related to the Apunte to retrieve.</param>
        ''' <param name="planInstance">PlanEntity related to the Apunte to retrieve.</param>
        ''' <param name="proveedorInstance">ProveedorEntity related to the Apunte to retrieve.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. One or more sort clauses can be supplied. If no sort clauses are specified the order is random</param>
        ''' <param name="Filter">Extra filter to limit the Apunte to retrieve</param>
        ''' <param name="pageNumber">Page number to retrieve.</param>
        ''' <param name="pageSize">Page size of the result page.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToOne(ByVal apunteEstatusInstance As IEntity, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadOrigenInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal importacionInstance As IEntity, ByVal planInstance As IEntity, ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' useFilter becomes True as soon as any one of the nine related instances is not
            ' Nothing. It decides whether the relation-based DAO query is used at all.
            Dim useFilter As Boolean = False
            useFilter = useFilter Or (Not apunteEstatusInstance Is Nothing)
            useFilter = useFilter Or (Not apunteTipoInstance Is Nothing)
            useFilter = useFilter Or (Not clienteInstance Is Nothing)
            useFilter = useFilter Or (Not empresaInstance Is Nothing)
            useFilter = useFilter Or (Not entidadOrigenInstance Is Nothing)
            useFilter = useFilter Or (Not entidadDestinoInstance Is Nothing)
            useFilter = useFilter Or (Not importacionInstance Is Nothing)
            useFilter = useFilter Or (Not planInstance Is Nothing)
            useFilter = useFilter Or (Not proveedorInstance Is Nothing)
            ' When all nine instances are Nothing, the call is routed to the plain GetMulti with
            ' only Filter applied. The Clear below is skipped on this path, and clearing is left
            ' to GetMulti.
            If Not useFilter Then
                Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
            End If
            ' Results are appended instead of replacing the contents when SuppressClearInGetMulti
            ' is set. Repeating the call with the same instances can then leave duplicates.
            If Not SuppressClearInGetMulti Then
                Me.Clear()
            End If
            ' A new DAO is created on every call, so no state carries over between fetches.
            Dim dao As ApunteDAO = DAOFactory.CreateApunteDAO()
            ' The argument order has to match the DAO's parameters exactly, because all nine
            ' instances are typed as IEntity. Origen comes before destino, and Filter comes ahead
            ' of the instances. The read runs under the collection's Transaction and fills Me.
            Return dao.GetMulti(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, Filter, apunteEstatusInstance, apunteTipoInstance, clienteInstance, empresaInstance, entidadOrigenInstance, entidadDestinoInstance, importacionInstance, planInstance, proveedorInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Deletes all Apunte which are related to the passed in ApunteEstatusEntity, ApunteTipoEntity, ClienteEntity, EmpresaEntity, EntidadEntity, EntidadEntity, ImportacionEntity, PlanEntity, ProveedorEntity.</summary>
        ''' <returns>the amount of elements deleted</returns>
        ''' <param name="apunteEstatusInstance">ApunteEstatusEntity related to the Apunte to delete.</param>
        ''' <param name="apunteTipoInstance">ApunteTipoEntity related to the Apunte to delete.</param>
        ''' <param name="clienteInstance">ClienteEntity related to the Apunte to delete.</param>
        ''' <param name="empresaInstance">EmpresaEntity related to the Apunte to delete.</param>
        ''' <param name="entidadOrigenInstance">EntidadEntity related to the Apunte to delete.</param>
        ''' <param name="entidadDestinoInstance">EntidadEntity related to the Apunte to delete.</param>
        ''' <param name="importacionInstance">ImportacionEntity related to the Apunte to delete.</param>
        ''' <param name="planInstance">PlanEntity related to the Apunte to delete.</param>
        ''' <param name="proveedorInstance">ProveedorEntity related to the Apunte to delete.</param>
        Public Function DeleteMultiManyToOne(ByVal apunteEstatusInstance As IEntity, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadOrigenInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal importacionInstance As IEntity, ByVal planInstance As IEntity, ByVal proveedorInstance As IEntity) As Integer
            ' This deletes directly in storage and does not touch the entities held in this
            ' collection. Items already loaded here can refer to rows that no longer exist. The
            ' returned count is the number of rows removed.
            Dim dao As ApunteDAO = DAOFactory.CreateApunteDAO()
            ' The delete runs under this collection's Transaction, so it commits or rolls back
            ' with it. The two EntidadEntity arguments have to stay in origen, destino order.
            Return dao.DeleteMulti(Transaction, apunteEstatusInstance, apunteTipoInstance, clienteInstance, empresaInstance, entidadOrigenInstance, entidadDestinoInstance, importacionInstance, planInstance, proveedorInstance)
        End Function

        ''' <summary>Updates in the persistent storage all Apunte which are related to the passed in ApunteEstatusEntity, ApunteTipoEntity, ClienteEntity, EmpresaEntity, EntidadEntity, EntidadEntity, ImportacionEntity, PlanEntity, ProveedorEntity, with the values of passed in entity fields. Only fields changed (or set to a specific value) will be updated.</summary>
        ''' <param name="entityWithNewValues">Entity with field values to update persistent copy with.</param>
        ''' <param name="apunteEstatusInstance">ApunteEstatusEntity related to the Apunte to update.</param>
        ''' <param name="apunteTipoInstance">ApunteTipoEntity related to the Apunte to update.</param>
        ''' <param name="clienteInstance">ClienteEntity related to the Apunte to update.</param>
        ''' <param name="empresaInstance">EmpresaEntity related to the Apunte to update.</param>
        ''' <param name="entidadOrigenInstance">EntidadEntity related to the Apunte to update.</param>
        ''' <param name="entidadDestinoInstance">EntidadEntity related to the Apunte to update.</param>
        ''' <param name="importacionInstance">ImportacionEntity related to the Apunte to update.</param>
        ''' <param name="planInstance">PlanEntity related to the Apunte to update.</param>
        ''' <param name="proveedorInstance">ProveedorEntity related to the Apunte to update.</param>
        Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As ApunteEntity, ByVal apunteEstatusInstance As IEntity, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadOrigenInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal importacionInstance As IEntity, ByVal planInstance As IEntity, ByVal proveedorInstance As IEntity) As Integer			
            ' Only fields that are changed or explicitly set on entityWithNewValues are written.
            ' Entities already in this collection are not refreshed, so they can hold old values
            ' after the update.
            Dim dao As ApunteDAO = DAOFactory.CreateApunteDAO()
            ' entityWithNewValues comes before Transaction here, unlike the delete call. The nine
            ' instances follow in the same order as in GetMulti. The returned count is the number
            ' of rows updated.
            Return dao.UpdateMulti(entityWithNewValues, Transaction, apunteEstatusInstance, apunteTipoInstance, clienteInstance, empresaInstance, entidadOrigenInstance, entidadDestinoInstance, importacionInstance, planInstance, proveedorInstance)
        End Function

		''' <summary>Retrieves the rows of this type which match the given filter as a DataTable. If no filter is specified, all rows of the table are returned.</summary>
		''' <param name="selectFilter">Optional filter to limit the rows returned. If not specified or null, all rows are returned.</param>
		''' <param name="maxNumberOfItemsToReturn">May be used to optimize the query: the query will be instructed to return at most the specified number of items. Specify 0 (default) to ignore this limit</param>
		''' <param name="sortClauses">may be used to optimize the query: the query will be instructed to sort the result on the server. Specify Nothing to ignore this parameter</param>
		''' <returns>DataTable with the matching rows</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
			' Nothing is passed for relations, so no related tables are walked. Page number and
			' page size are both 0.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves the rows of this type which match the given filter as a DataTable. If no filter is specified, all rows of the table are returned.</summary>
		''' <param name="selectFilter">Optional filter to limit the rows returned. If not specified or null, all rows are returned.</param>
		''' <param name="maxNumberOfItemsToReturn">May be used to optimize the query: the query will be instructed to return at most the specified number of items. Specify 0 (default) to ignore this limit</param>
		''' <param name="sortClauses">may be used to optimize the query: the query will be instructed to sort the result on the server. Specify Nothing to ignore this parameter</param>
		''' <param name="relations">hierarchical set of relations to walk in the query to construct result sets.</param>
		''' <returns>DataTable with the matching rows</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' Only paging is defaulted here, to 0 and 0.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Retrieves the rows of this type which match the given filter as a DataTable. If no filter is specified, all rows of the table are returned.</summary>
		''' <param name="selectFilter">Optional filter to limit the rows returned. If not specified or null, all rows are returned.</param>
		''' <param name="maxNumberOfItemsToReturn">May be used to optimize the query: the query will be instructed to return at most the specified number of items. Specify 0 (default) to ignore this limit</param>
		''' <param name="sortClauses">may be used to optimize the query: the query will be instructed to sort the result on the server. Specify Nothing to ignore this parameter</param>
		''' <param name="relations">hierarchical set of relations to walk in the query to construct result sets.</param>
		''' <param name="pageNumber">Page number to retrieve.</param>
		''' <param name="pageSize">Page size of the result page.</param>
		''' <returns>DataTable with the matching rows</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' This method is Shared and has no collection, so no Transaction is handed to the DAO.
			' The read does not take part in a transaction held by any ApunteCollection.
			Dim dao As ApunteDAO = DAOFactory.CreateApunteDAO()
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function	

		''' <summary>Calculates a scalar value based on the function and specified field given, on the table represented by this collection, filtered by the specified filter.</summary>
		''' <param name="fieldIndex">Index of the field of which a scalar value has to be calculated.</param>
		''' <param name="aggregateToApply">Aggregate function to apply</param>
		''' <returns>the calculated scalar value</returns>
		Public Function GetScalar(ByVal fieldIndex As ApunteFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' No expression, filter, relations or grouping are passed. Only the field and the
			' aggregate shape the query.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function
		
		''' <summary>Calculates a scalar value based on the function and specified field given, on the table represented by this collection, filtered by the specified filter.</summary>
		''' <param name="fieldIndex">Index of the field of which a scalar value has to be calculated.</param>
		''' <param name="expressionToExecute">Expression to execute</param>
		''' <param name="aggregateToApply">Aggregate function to apply</param>
		''' <returns>the calculated scalar value</returns>
		Public Function GetScalar(ByVal fieldIndex As ApunteFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			' Filter, relations and grouping are all passed as Nothing.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function
		
		''' <summary>Calculates a scalar value based on the function and specified field given, on the table represented by this collection, filtered by the specified filter.</summary>
		''' <param name="fieldIndex">Index of the field of which a scalar value has to be calculated.</param>
		''' <param name="expressionToExecute">Expression to execute</param>
		''' <param name="aggregateToApply">Aggregate function to apply</param>
		''' <param name="Filter">Predicate to filter the elements for the scalar value</param>
		''' <returns>the calculated scalar value</returns>
		Public Function GetScalar(ByVal fieldIndex As ApunteFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			' Relations and grouping are passed as Nothing.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function
		
		''' <summary>Calculates a scalar value based on the function and specified field given, on the table represented by this collection, filtered by the specified filter.</summary>
		''' <param name="fieldIndex">Index of the field of which a scalar value has to be calculated.</param>
		''' <param name="expressionToExecute">Expression to execute</param>
		''' <param name="aggregateToApply">Aggregate function to apply</param>
		''' <param name="Filter">Predicate to filter the elements for the scalar value</param>
		''' <param name="groupByClause">GroupByCollection object with the fields to group the resultset on. Handy to use in conjunction with aggregate functions</param>
		''' <returns>the calculated scalar value</returns>
		Public Function GetScalar(ByVal fieldIndex As ApunteFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' Relations go in the fifth position as Nothing and grouping in the sixth.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function
		
		''' <summary>Calculates a scalar value based on the function and specified field given, on the table represented by this collection, filtered by the specified filter.</summary>
		''' <param name="fieldIndex">Index of the field of which a scalar value has to be calculated.</param>
		''' <param name="expressionToExecute">Expression to execute</param>
		''' <param name="aggregateToApply">Aggregate function to apply</param>
		''' <param name="Filter">Predicate to filter the elements for the scalar value</param>
		''' <param name="relations">hierarchical set of relations to walk in the query to construct result sets.</param>
		''' <param name="groupByClause">GroupByCollection object with the fields to group the resultset on. Handy to use in conjunction with aggregate functions</param>
		''' <returns>the calculated scalar value</returns>
		''' <exception cref="ArgumentException">When <em>fieldIndex</em> is not mapped onto a type in the hierarchy walked, a ArgumentException will be thrown.</exception>
		Public Overridable Function GetScalar(ByVal fieldIndex As ApunteFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' A scalar query returns one value, so exactly one field is built. fields(0) is its
			' only slot.
			Dim fields As IEntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' A caller expression replaces the field's own expression. Passing Nothing keeps what
			' the field already carries.
			if (fields(0).ExpressionToApply Is Nothing) OrElse (expressionToExecute IsNot Nothing) Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' Aggregates follow the same precedence. For example, passing Count sets Count on the
			' field, while passing None leaves its existing aggregate in place.
			if (fields(0).AggregateFunctionToApply = AggregateFunction.None) OrElse (aggregateToApply <> AggregateFunction.None) Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			' The aggregate runs under this collection's Transaction with the filter, relations
			' and grouping supplied.
			Dim dao As ApunteDAO = DAOFactory.CreateApunteDAO()
			Return dao.GetScalar(fields, Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Base-class code that needs a DAO calls this method. It has to return the Apunte DAO
			' so those operations address this entity.
			Return DAOFactory.CreateApunteDAO()
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			' Transactions started through the base class are of the HelperClasses.Transaction
			' type, created with the requested isolation level and name.
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

	End Class
	
End Namespace
