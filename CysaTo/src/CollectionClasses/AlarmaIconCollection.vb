Imports System.Runtime.Serialization

Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace CollectionClasses
    ''' <summary>Collection class for storing and retrieving   AlarmaIconEntity objects</summary>
<Serializable()> _
Public Class AlarmaIconCollection
    Inherits EntityCollectionBase(Of AlarmaIconEntity)
#Region "Class Member Declarations"
    #End Region
    
    ''' <summary>CTor</summary>
    Public Sub New()
        ' The default constructor always uses the AlarmaIconEntity factory, so fetched rows become
        ' AlarmaIconEntity objects.
        MyBase.New(New AlarmaIconEntityFactory())
    End Sub
    
    ''' <summary>CTor</summary>
    ''' <param name="initialContents">The initial contents of this collection.</param>
    Public Sub New(ByVal initialContents As IList(Of AlarmaIconEntity))
        MyBase.New(New AlarmaIconEntityFactory())
		' AddRange runs after the base constructor, so the factory is already set when the initial
		' items are added.
		AddRange(initialContents)
    End Sub
    
    ''' <summary>CTor</summary>
    ''' <param name="entityFactoryToUse">Factory to create new, empty  AlarmaIconEntity objects.</param>
    Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
        ' This factory is handed to the DAO as EntityFactoryToUse on every many-to-many fetch
        ' below.
        MyBase.New(entityFactoryToUse)
    End Sub

#Region "Class Property Declarations"
    #End Region

#Region "Custom Collection code"
    
    ''' <summary>Serialization CTor</summary>
    ''' <param name="info">Serialization info</param>
    ''' <param name="context">Serialization context</param>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' This collection is Serializable and its base has a matching constructor, so
        ' deserialization comes through here. Only info and context are forwarded, and the base
        ' restores the contents.
        MyBase.New(info, context)
    End Sub

    ''' <summary>Retrieves in this collection the AlarmaIconEntity objects related via 'AlarmaEntity' to the passed 'AlarmaTipoEntity'</summary>
    ''' <param name="alarmaTipoInstance">Instance to be used in a filter for the relation between 'AlarmaEntity' and 'AlarmaTipoEntity'</param>
    Public Function GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(ByVal alarmaTipoInstance As IEntity) As Boolean
        ' Filters the icons by alarm type through the Alarma relation. It uses the collection's
        ' current limit and sort clauses and a page number and size of 0.
        Return Me.GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(alarmaTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
    End Function
    
    ''' <summary>Retrieves in this collection the AlarmaIconEntity objects related via 'AlarmaEntity' to the passed 'AlarmaTipoEntity'</summary>
    ''' <param name="alarmaTipoInstance">Instance to be used in a filter for the relation between 'AlarmaEntity' and 'AlarmaTipoEntity'</param>
    ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to returns.</param>
    ''' <param name="sortClauses">The sort specification</param>
    Public Function GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(ByVal alarmaTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
        ' Forwards to the paged overload with page number and page size 0, not to the prefetch
        ' overload.
        Return Me.GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(alarmaTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
    End Function

    ''' <summary>Retrieves in this collection a page of the AlarmaIconEntity objects related via 'AlarmaEntity' to the passed 'AlarmaTipoEntity'</summary>
    ''' <param name="alarmaTipoInstance">Instance to be used in a filter for the relation between 'AlarmaEntity' and 'AlarmaTipoEntity'</param>
    ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
    ''' <param name="sortClauses">The order by specification for the ordering of the resultset.</param>
    ''' <param name="pageNumber">The page to retrieve</param>
    ''' <param name="pageSize">The page size of the page to retrieve</param>
    Public Function GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(ByVal alarmaTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
        ' The instance is not checked for Nothing before clearing; it goes straight to the DAO.
        ' With SuppressClearInGetMulti set, the results are added to the existing contents.
        If (Not MyBase.SuppressClearInGetMulti) Then
            Me.Clear()
        End If

        ' A new DAO is created on each call. The fetch uses the collection's Transaction, which
        ' may be Nothing.
        Dim dao As AlarmaIconDAO = DAOFactory.CreateAlarmaIconDAO()
        ' This paged form passes no prefetch path, and the prefetch form below passes no page.
        ' These methods cannot combine paging with prefetching.
        Return dao.GetMultiUsingAlarmaTipoCollectionViaAlarma(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, alarmaTipoInstance, pageNumber, pageSize)
    End Function

    ''' <summary>Retrieves in this collection the AlarmaIconEntity objects related via 'AlarmaEntity' to the passed 'AlarmaTipoEntity'</summary>
    ''' <param name="alarmaTipoInstance">Instance to be used in a filter for the relation between 'AlarmaEntity' and 'AlarmaTipoEntity'</param>
    ''' <param name="prefetchPathToUse">The path to the entities to prefetch. See PrefetchPathElement for more.</param>
    Public Function GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(ByVal alarmaTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
        ' Having a prefetch path argument, this resolves to the four-argument prefetch overload.
        ' It uses the collection's current limit and sort clauses.
        Return Me.GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(alarmaTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
    End Function
    
    ''' <summary>Retrieves in this collection the AlarmaIconEntity objects related via 'AlarmaEntity' to the passed 'AlarmaTipoEntity'</summary>
    ''' <param name="alarmaTipoInstance">Instance to be used in a filter for the relation between 'AlarmaEntity' and 'AlarmaTipoEntity'</param>
    ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
    ''' <param name="sortClauses">The order by specification for the ordering of the resultset.</param>
    ''' <param name="prefetchPathToUse">The path to the entities to prefetch. See PrefetchPathElement for more.</param>
    Public Overridable Function GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(ByVal alarmaTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
        ' Same clearing rule as the paged variant. If SuppressClearInGetMulti is set, prefetched
        ' icons are added to the existing contents.
        If (Not MyBase.SuppressClearInGetMulti) Then
            Me.Clear()
        End If

        Dim dao As AlarmaIconDAO = DAOFactory.CreateAlarmaIconDAO()
        ' Each icon is loaded together with the related entities named in prefetchPathToUse, under
        ' the collection's Transaction. No page number or size is sent.
        Return dao.GetMultiUsingAlarmaTipoCollectionViaAlarma(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, alarmaTipoInstance, prefetchPathToUse)
    End Function
    
    
    ''' <summary>Retrieves in this collection the AlarmaIconEntity objects related via 'AlarmaEntity' to the passed 'EmpresaEntity'</summary>
    ''' <param name="empresaInstance">Instance to be used in a filter for the relation between 'AlarmaEntity' and 'EmpresaEntity'</param>
    Public Function GetMultiManyToManyUsingEmpresaCollectionViaAlarma(ByVal empresaInstance As IEntity) As Boolean
        ' Same pattern as the alarm-type variant, but the filter goes to the company on the Alarma
        ' side. It uses the current limit and sort clauses and page 0 of size 0.
        Return Me.GetMultiManyToManyUsingEmpresaCollectionViaAlarma(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
    End Function
    
    ''' <summary>Retrieves in this collection the AlarmaIconEntity objects related via 'AlarmaEntity' to the passed 'EmpresaEntity'</summary>
    ''' <param name="empresaInstance">Instance to be used in a filter for the relation between 'AlarmaEntity' and 'EmpresaEntity'</param>
    ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to returns.</param>
    ''' <param name="sortClauses">The sort specification</param>
    Public Function GetMultiManyToManyUsingEmpresaCollectionViaAlarma(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
        ' Forwards to the paged company overload with page number and page size 0.
        Return Me.GetMultiManyToManyUsingEmpresaCollectionViaAlarma(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
    End Function

    ''' <summary>Retrieves in this collection a page of the AlarmaIconEntity objects related via 'AlarmaEntity' to the passed 'EmpresaEntity'</summary>
    ''' <param name="empresaInstance">Instance to be used in a filter for the relation between 'AlarmaEntity' and 'EmpresaEntity'</param>
    ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
    ''' <param name="sortClauses">The order by specification for the ordering of the resultset.</param>
    ''' <param name="pageNumber">The page to retrieve</param>
    ''' <param name="pageSize">The page size of the page to retrieve</param>
    Public Function GetMultiManyToManyUsingEmpresaCollectionViaAlarma(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
        ' The company instance is not checked for Nothing here. Unless SuppressClearInGetMulti is
        ' set, the old contents are removed before the fetch.
        If (Not MyBase.SuppressClearInGetMulti) Then
            Me.Clear()
        End If

        ' A new DAO is created per call, with the collection's Transaction passed on to it.
        Dim dao As AlarmaIconDAO = DAOFactory.CreateAlarmaIconDAO()
        ' The paged company fetch carries no prefetch path; use the prefetch overload when related
        ' entities are needed.
        Return dao.GetMultiUsingEmpresaCollectionViaAlarma(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
    End Function

    ''' <summary>Retrieves in this collection the AlarmaIconEntity objects related via 'AlarmaEntity' to the passed 'EmpresaEntity'</summary>
    ''' <param name="empresaInstance">Instance to be used in a filter for the relation between 'AlarmaEntity' and 'EmpresaEntity'</param>
    ''' <param name="prefetchPathToUse">The path to the entities to prefetch. See PrefetchPathElement for more.</param>
    Public Function GetMultiManyToManyUsingEmpresaCollectionViaAlarma(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
        ' Resolves to the four-argument prefetch overload with the collection's current limit and
        ' sort clauses.
        Return Me.GetMultiManyToManyUsingEmpresaCollectionViaAlarma(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
    End Function
    
    ''' <summary>Retrieves in this collection the AlarmaIconEntity objects related via 'AlarmaEntity' to the passed 'EmpresaEntity'</summary>
    ''' <param name="empresaInstance">Instance to be used in a filter for the relation between 'AlarmaEntity' and 'EmpresaEntity'</param>
    ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
    ''' <param name="sortClauses">The order by specification for the ordering of the resultset.</param>
    ''' <param name="prefetchPathToUse">The path to the entities to prefetch. See PrefetchPathElement for more.</param>
    Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaAlarma(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
        ' The same clearing rule as the other fetches, applied before the prefetch query runs.
        If (Not MyBase.SuppressClearInGetMulti) Then
            Me.Clear()
        End If

        Dim dao As AlarmaIconDAO = DAOFactory.CreateAlarmaIconDAO()
        ' Loads icons for the company plus the entities in prefetchPathToUse, with no paging.
        Return dao.GetMultiUsingEmpresaCollectionViaAlarma(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
    End Function
    

	
	''' <summary>Retrieves the AlarmaIconEntity rows matching the filter as a DataTable.</summary>
	Public Shared Shadows Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
        ' Shared, so there is no instance Transaction. This overload walks no relations and asks
        ' for page 0 of size 0.
        Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
    End Function
    
    ''' <summary>Retrieves the AlarmaIconEntity rows matching the filter as a DataTable.</summary>
    ''' <param name="selectFilter">Predicate expression used as select filter</param>
    ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
	''' <param name="sortClauses">Sort clauses used for sorting the returned elements</param>
    ''' <param name="relations">The set of relations to walk to construct to total query.</param>
	Public Shared Shadows Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
        ' Only relations are added here; paging stays at page 0 of size 0.
        Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
    End Function

    ''' <summary>Retrieves a page of the AlarmaIconEntity rows matching the filter as a DataTable.</summary>
    ''' <param name="selectFilter">Predicate expression used as select filter</param>
    ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
	''' <param name="sortClauses">Sort clauses used for sorting the returned elements</param>
    ''' <param name="relations">The set of relations to walk to construct to total query.</param>
    ''' <param name="pageNumber">The page to retrieve</param>
    ''' <param name="pageSize">The page size of the page to retrieve</param>
	Public Shared Shadows Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
        ' No transaction is passed to this DAO call, so the DataTable is read outside any
        ' collection transaction.
        Dim dao As AlarmaIconDAO = DAOFactory.CreateAlarmaIconDAO()
        ' The DAO takes the maximum count and sort clauses before the filter, which differs from
        ' this method's own parameter order.
        Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
    End Function

    #Region "GetScalar function"
    
    ''' <summary>Retrieves a scalar value using a (non-groupbased) aggregate function. If the aggregate has to a groupby, this method will throw a caught exception. Uses no filter, no sort clauses and no prefetch path</summary>
    ''' <param name="fieldIndex">Field to apply aggregate function onto.</param>
    ''' <param name="aggregateToApply">Aggregate function to apply on the field.</param>
    ''' <returns>the scalar value</returns>
    Public Overloads Function [GetScalar](ByVal fieldIndex As AlarmaIconFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
        ' No expression, filter, relations or grouping are given, so the aggregate covers the
        ' whole AlarmaIcon set.
        Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
    End Function

    ''' <summary>Retrieves a scalar value using a (non-groupbased) aggregate function. If the aggregate has to a groupby, this method will throw a caught exception. Uses no filter and no relations set.</summary>
    ''' <param name="fieldIndex">Field to apply aggregate function onto.</param>
    ''' <param name="aggregateToApply">Aggregate function to apply on the field.</param>
    ''' <param name="expressionToExecute">Expression to apply onto the field before applying aggregate function</param>
    ''' <returns>the scalar value</returns>
    Public Overloads Function [GetScalar](ByVal fieldIndex As AlarmaIconFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
        ' Adds only an expression; filter, relations and grouping stay Nothing.
        Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
    End Function

    ''' <summary>Retrieves a scalar value using a (non-groupbased) aggregate function. If the aggregate has to a groupby, this method will throw a caught exception.</summary>
    ''' <param name="fieldIndex">Field to apply aggregate function onto.</param>
    ''' <param name="aggregateToApply">Aggregate function to apply on the field.</param>
    ''' <param name="expressionToExecute">Expression to apply onto the field before applying aggregate function</param>
    ''' <param name="Filter">Filter to limit the resultset</param>
    ''' <returns>the scalar value</returns>
    Public Overloads Function [GetScalar](ByVal fieldIndex As AlarmaIconFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, Filter As IPredicate) As Object
        ' Adds a filter; relations and grouping stay Nothing, so the filter is applied without
        ' walking any relations.
        Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
    End Function

    ''' <summary>Retrieves a scalar value using a (non-groupbased) aggregate function. If the aggregate has to a groupby, this method will throw a caught exception.</summary>
    ''' <param name="fieldIndex">Field to apply aggregate function onto.</param>
    ''' <param name="aggregateToApply">Aggregate function to apply on the field.</param>
    ''' <param name="expressionToExecute">Expression to apply onto the field before applying aggregate function</param>
    ''' <param name="Filter">Filter to limit the resultset</param>
    ''' <param name="groupByClause">Grouping definition, will turn singular resultset into groupbased resultsets if not empty.</param>
    ''' <returns>the scalar value</returns>
    Public Overloads Function [GetScalar](ByVal fieldIndex As AlarmaIconFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
        ' Relations are passed as Nothing, so only grouping and the filter shape the result.
        Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
    End Function

    ''' <summary>Retrieves a scalar value using a (non-groupbased) aggregate function. If the aggregate has to a groupby, this method will throw a caught exception.</summary>
    ''' <param name="fieldIndex">Field to apply aggregate function onto.</param>
    ''' <param name="aggregateToApply">Aggregate function to apply on the field.</param>
    ''' <param name="expressionToExecute">Expression to apply onto the field before applying aggregate function</param>
    ''' <param name="Filter">Filter to limit the resultset</param>
    ''' <param name="relations">Set of relations to walk</param>
    ''' <param name="groupByClause">Grouping definition, will turn singular resultset into groupbased resultsets if not empty.</param>
    ''' <returns>the scalar value</returns>
    Public Overridable Overloads Function [GetScalar](ByVal fieldIndex As AlarmaIconFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
        ' A single-field set is built, so the query returns exactly one column holding the
        ' aggregate value.
        Dim fieldsToSelect As New EntityFields(1)
        fieldsToSelect(0) = EntityFieldFactory.Create(fieldIndex)
        ' The field's expression is replaced only when it has none or the caller supplies one. A
        ' Nothing argument never clears an existing expression.
        If fieldsToSelect(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
            fieldsToSelect(0).ExpressionToApply = expressionToExecute
        End If
        ' A caller's None never removes an aggregate the field already carries. A field with None
        ' plus a caller's Max gives Max.
        If fieldsToSelect(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
            fieldsToSelect(0).AggregateFunctionToApply = aggregateToApply
        End If
        Dim dao As AlarmaIconDAO = DAOFactory.CreateAlarmaIconDAO()
        ' The aggregate runs in the collection's current Transaction, with the filter, relations
        ' and grouping passed through unchanged.
        Return dao.GetScalar(fieldsToSelect, MyBase.Transaction, Filter, relations, groupByClause)
    End Function
    #End Region

	#End Region
	
    #Region "Included code"

    #End Region
    
#Region "Custom Collection Code"

    ''' <summary>Creates the DAO instance responsible for Fetching entities in this Collection.</summary>
    Protected Overrides Function CreateDAOInstance() As IDao
	    ' Returns the same DAO type that the explicit fetch methods create, so base-class
	    ' operations use the same kind of DAO.
	    Return DAOFactory.CreateAlarmaIconDAO()
	End Function

    ''' <summary>Creates a transaction instance.</summary>
    ''' <returns>ITransaction reference</returns>
    Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
        ' Each call returns a new Transaction with the requested isolation level and name; none is
        ' kept or reused here.
        Return New Transaction(levelOfIsolation, name)
    End Function

#End Region
	
End Class
End Namespace
