Imports System
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports System.Data
Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses


Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

Namespace CollectionClasses
	
	''' <summary>
	''' Collection class for entity PlanFrecuenciaTipoEntity
	''' </summary>
	<Serializable()> _
	Public Class PlanFrecuenciaTipoCollection
		Inherits EntityCollectionBase(Of PlanFrecuenciaTipoEntity)

        Public Sub New()
            ' The default factory creates PlanFrecuenciaTipoEntity instances for every fetch into
            ' this collection.
            MyBase.New(New PlanFrecuenciaTipoEntityFactory)
        End Sub

        Public Sub New(ByVal initialContents As System.Collections.Generic.IList(Of PlanFrecuenciaTipoEntity))
            ' The factory is set through the base constructor before AddRange runs, so the
            ' collection is fully set up when the initial entities are added.
            MyBase.New(New PlanFrecuenciaTipoEntityFactory)
            Me.AddRange(initialContents)
        End Sub

        Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
            ' Entities fetched later are built by this factory, since every fetch passes
            ' EntityFactoryToUse to the DAO.
            MyBase.New(entityFactoryToUse)
        End Sub

		''' <summary>
		''' Needed so a serialized collection can be rebuilt. The base class restores the contents
		''' from the serialization data.
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub

        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity) As Boolean
            ' The collection's own MaxNumberOfItemsToReturn and SortClauses are used. Zero for
            ' page number and page size asks for the whole result rather than one page.
            Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
            Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Unless SuppressClearInGetMulti is set, the collection is emptied first. With it set,
            ' fetched entities are added to what is already held, so repeated calls accumulate
            ' results.
            If (Not Me.SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As PlanFrecuenciaTipoDAO = DAOFactory.CreatePlanFrecuenciaTipoDAO()
            ' The collection itself is passed as the target, so the DAO fills it in place.
            ' EntityFactoryToUse decides which entity type is created for each row, and
            ' Me.Transaction makes the read take part in an open transaction.
            Return dao.GetMultiUsingApunteTipoCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' The prefetch variants take no page arguments, so a caller cannot ask for paging and a
        ''' prefetch path in one call through these overloads. Subclasses may override this one to
        ''' change loading for every overload that delegates here.
        ''' </summary>
        Public Overridable Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            If (Not Me.SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As PlanFrecuenciaTipoDAO = DAOFactory.CreatePlanFrecuenciaTipoDAO()
            ' Related entities named in the prefetch path are loaded in the same call, into the
            ' fetched entities, instead of one query per entity later.
            Return dao.GetMultiUsingApunteTipoCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)
        End Function

        Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As IEntity) As Boolean
            Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
            Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clearing happens before the DAO call. If the fetch fails, the collection has already
            ' lost its previous contents.
            If (Not Me.SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As PlanFrecuenciaTipoDAO = DAOFactory.CreatePlanFrecuenciaTipoDAO()
            Return dao.GetMultiUsingClienteCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        Public Overridable Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Same clear-then-fetch order as the paged variant, so old contents are gone even when
            ' the query fails.
            If (Not Me.SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As PlanFrecuenciaTipoDAO = DAOFactory.CreatePlanFrecuenciaTipoDAO()
            Return dao.GetMultiUsingClienteCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, prefetchPathToUse)
        End Function

        Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity) As Boolean
            Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
            Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' As with the other many-to-many fetches, the previous contents are dropped unless
            ' clearing is suppressed.
            If (Not Me.SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As PlanFrecuenciaTipoDAO = DAOFactory.CreatePlanFrecuenciaTipoDAO()
            Return dao.GetMultiUsingEmpresaCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            If (Not Me.SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As PlanFrecuenciaTipoDAO = DAOFactory.CreatePlanFrecuenciaTipoDAO()
            Return dao.GetMultiUsingEmpresaCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity) As Boolean
            Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
            Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clearing is skipped only when SuppressClearInGetMulti is true; otherwise the fetch
            ' replaces the contents.
            If (Not Me.SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As PlanFrecuenciaTipoDAO = DAOFactory.CreatePlanFrecuenciaTipoDAO()
            Return dao.GetMultiUsingEntidadCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            If (Not Me.SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As PlanFrecuenciaTipoDAO = DAOFactory.CreatePlanFrecuenciaTipoDAO()
            Return dao.GetMultiUsingEntidadCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
        End Function

        Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As IEntity) As Boolean
            Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
            Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Same clear rule as the other related-entity fetches; the filter comes only from the
            ' given supplier instance.
            If (Not Me.SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As PlanFrecuenciaTipoDAO = DAOFactory.CreatePlanFrecuenciaTipoDAO()
            Return dao.GetMultiUsingProveedorCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        Public Overridable Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            If (Not Me.SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As PlanFrecuenciaTipoDAO = DAOFactory.CreatePlanFrecuenciaTipoDAO()
            Return dao.GetMultiUsingProveedorCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Retrieves the entities matching the filter as a DataTable.
        ''' </summary>
        Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
            ' No relations and page 0 of size 0, so the whole filtered result comes back in one
            ' table.
            Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
        End Function

        ''' <summary>
        ''' Retrieves the entities matching the filter as a DataTable, using the given relations.
        ''' </summary>
        Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
            Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
        End Function

        ''' <summary>
        ''' Retrieves the requested page of entities matching the filter as a DataTable, using the given relations.
        ''' </summary>
        Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
            ' This is Shared and passes no transaction to the DAO. The read therefore runs outside
            ' any transaction an instance of this collection has open.
            Dim dao As PlanFrecuenciaTipoDAO = DAOFactory.CreatePlanFrecuenciaTipoDAO()
            ' The DAO receives its arguments in a different order from this method's parameters:
            ' limit and sort first, then filter and relations.
            Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
        End Function

		''' <summary>
		''' Gets a scalar value, calculated with an aggregate function.
		''' </summary>
		''' <param name="fieldIndex">Field to apply aggregate to</param>
		''' <param name="aggregateToApply">Aggregate function to apply to the field</param>
		''' <returns>the calculated value</returns>
        Public Function GetScalar(ByVal fieldIndex As PlanFrecuenciaTipoFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object 
			' With no expression passed, a predefined expression on the field stays in effect;
			' only the aggregate is requested.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
        End Function

		''' <summary>
		''' Gets a scalar value, calculated with an aggregate function.
		''' </summary>
		''' <param name="fieldIndex">Field to apply aggregate to</param>
		''' <param name="expressionToExecute">Expression to execute</param>
		''' <param name="aggregateToApply">Aggregate function to apply to the expression result</param>
		''' <returns>the calculated value</returns>
        Public Function GetScalar(ByVal fieldIndex As PlanFrecuenciaTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
        End Function

		''' <summary>
		''' Gets a scalar value, calculated with an aggregate function.
		''' </summary>
		''' <param name="fieldIndex">Field to apply aggregate to</param>
		''' <param name="expressionToExecute">Expression to execute</param>
		''' <param name="aggregateToApply">Aggregate function to apply to the expression result</param>
		''' <param name="Filter">Filter to limit the resultset on which the aggregate will be applied.</param>
		''' <returns>the calculated value</returns>
        Public Function GetScalar(ByVal fieldIndex As PlanFrecuenciaTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
        End Function

		''' <summary>
		''' Gets a scalar value, calculated with an aggregate function.
		''' </summary>
		''' <param name="fieldIndex">Field to apply aggregate to</param>
		''' <param name="expressionToExecute">Expression to execute</param>
		''' <param name="aggregateToApply">Aggregate function to apply to the expression result</param>
		''' <param name="Filter">Filter to limit the resultset on which the aggregate will be applied.</param>
		''' <param name="groupByClause">GroupBy clause to group the resultset on which the aggregates will be applied.</param>
		''' <returns>the calculated value</returns>
        Public Function GetScalar(ByVal fieldIndex As PlanFrecuenciaTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
            ' Relations are passed as Nothing here, so the filter and grouping may refer only to
            ' this entity's own fields.
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
        End Function

		''' <summary>
		''' Gets a scalar value, calculated with an aggregate function.
		''' </summary>
		''' <param name="fieldIndex">Field to apply aggregate to</param>
		''' <param name="expressionToExecute">Expression to execute</param>
		''' <param name="aggregateToApply">Aggregate function to apply to the expression result</param>
		''' <param name="Filter">Filter to limit the resultset on which the aggregate will be applied.</param>
		''' <param name="relations">RelationCollection with the relations to other tables needed to execute the query and/or filter. If empty, no relations are used.</param>
		''' <param name="groupByClause">GroupBy clause to group the resultset on which the aggregates will be applied.</param>
		''' <returns>the calculated value</returns>
        Public Overridable Function GetScalar(ByVal fieldIndex As PlanFrecuenciaTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
            ' A one-field set is built so the query selects exactly one column, the aggregated
            ' value. The DAO returns that single value rather than an entity.
            Dim fields As IEntityFields = New EntityFields(1)
            fields(0) = EntityFieldFactory.Create(fieldIndex)
            ' The field keeps any expression it already carries unless the caller supplies one.
            ' Passing Nothing therefore never strips a predefined expression; it only leaves the
            ' field without one if it had none.
            If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
                fields(0).ExpressionToApply = expressionToExecute
            End If
            ' Same rule for the aggregate: AggregateFunction.None from the caller keeps the
            ' field's own aggregate. Any other value replaces it. For example, a field predefined
            ' with Sum and a call with None still sums; a call with Count counts.
            If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
                fields(0).AggregateFunctionToApply = aggregateToApply
            End If
            Dim dao As PlanFrecuenciaTipoDAO = DAOFactory.CreatePlanFrecuenciaTipoDAO()
            ' The scalar query runs inside the collection's current transaction, if any, so it
            ' sees uncommitted changes made through that transaction.
            Return dao.GetScalar(fields, Me.Transaction, Filter, relations, groupByClause)
        End Function
		
		''' <summary>
		''' Creates a DAO instance so code which is in the base class can still use the proper DAO object.
		''' This method is also used by inheriting classes to get the DAO instance.
		''' </summary>
		''' <returns>the DAO to use for data-access</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class calls this to get the DAO for its own data-access code. Every fetch
			' in this class also builds its DAO through the same factory method.
			Return DAOFactory.CreatePlanFrecuenciaTipoDAO()
		End Function
		
		''' <summary>
		''' Creates a new Transaction object
		''' </summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns>
		''' ITransaction implementation
		''' </returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
            ' The base class calls this when the collection has to start its own transaction. The
            ' isolation level and name are handed on unchanged.
            Return New Transaction(levelOfIsolation, name)
		End Function
		
	End Class
		
End Namespace
