Imports System.Runtime.Serialization

Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace CollectionClasses
    ''' <summary>Collection class for storing and retrieving   AlarmaEntidadEntity objects</summary>
<Serializable()> _
Public Class AlarmaEntidadCollection
    Inherits EntityCollectionBase(Of AlarmaEntidadEntity)
#Region "Class Member Declarations"
    #End Region
    
    ''' <summary>CTor</summary>
    Public Sub New()
        ' The default constructor always uses the AlarmaEntidadEntity factory, so every entity
        ' this collection fetches or creates is of that type.
        MyBase.New(New AlarmaEntidadEntityFactory())
    End Sub
    
    ''' <summary>CTor</summary>
    ''' <param name="initialContents">The initial contents of this collection.</param>
    Public Sub New(ByVal initialContents As IList(Of AlarmaEntidadEntity))
        MyBase.New(New AlarmaEntidadEntityFactory())
		' AddRange runs after the base constructor, so the collection already has its factory when
		' the initial items are added.
		AddRange(initialContents)
    End Sub
    
    ''' <summary>CTor</summary>
    ''' <param name="entityFactoryToUse">Factory to create new, empty  AlarmaEntidadEntity objects.</param>
    Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
        ' The factory passed here is handed to the DAO as EntityFactoryToUse on every fetch, so it
        ' decides which entity objects fill the collection.
        MyBase.New(entityFactoryToUse)
    End Sub

#Region "Class Property Declarations"
    #End Region

#Region "Custom Collection code"
    
    ''' <summary>Serialization CTor</summary>
    ''' <param name="info">Serialization info</param>
    ''' <param name="context">Serialization context</param>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' This collection is marked Serializable and its base has a constructor of this shape, so
        ' deserialization comes through here. It only forwards info and context, and the base
        ' restores the contents.
        MyBase.New(info, context)
    End Sub

    ''' <summary>Retrieves in this collection the AlarmaEntidadEntity objects related to the passed instances.</summary>
    ''' <param name="alarmaInstance">Instance to use in the filter</param>
    ''' <param name="entidadInstance">Instance to use in the filter</param>
    Public Function GetMultiManyToOne(ByVal alarmaInstance As IEntity, ByVal entidadInstance As IEntity) As Boolean
        ' Uses the collection's current MaxNumberOfItemsToReturn and SortClauses, no extra filter,
        ' and a page number and page size of 0. Every overload ends in the seven-argument version.
        Return Me.GetMultiManyToOne(alarmaInstance, entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
    End Function

    ''' <summary>Retrieves in this collection the AlarmaEntidadEntity objects related to the passed instances.</summary>
    ''' <param name="alarmaInstance">Instance to use in the filter</param>
    ''' <param name="entidadInstance">Instance to use in the filter</param>
    ''' <param name="Filter">Extra filter to execute on the related entities</param>
    Public Function GetMultiManyToOne(ByVal alarmaInstance As IEntity, ByVal entidadInstance As IEntity, Filter As IPredicateExpression) As Boolean
        Return Me.GetMultiManyToOne(alarmaInstance, entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
    End Function

    ''' <summary>Retrieves in this collection the AlarmaEntidadEntity objects related to the passed instances.</summary>
    ''' <param name="alarmaInstance">Instance to use in the filter</param>
    ''' <param name="entidadInstance">Instance to use in the filter</param>
    ''' <param name="maxNumberOfItemsToReturn">Max number of items returned</param>
    ''' <param name="sortClauses">clauses to sort the items</param>
    ''' <param name="Filter">Extra filter to execute on the related entities</param>
    Public Function GetMultiManyToOne(ByVal alarmaInstance As IEntity, ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, Filter As IPredicateExpression) As Boolean
        Return Me.GetMultiManyToOne(alarmaInstance, entidadInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
    End Function

    ''' <summary>Retrieves in this collection a page of the AlarmaEntidadEntity objects related to the passed instances.</summary>
    ''' <param name="alarmaInstance">Instance to use in the filter</param>
    ''' <param name="entidadInstance">Instance to use in the filter</param>
    ''' <param name="maxNumberOfItemsToReturn">Max number of items returned</param>
    ''' <param name="sortClauses">clauses to sort the items</param>
    ''' <param name="Filter">Extra filter to execute on the related entities</param>
    ''' <param name="pageNumber">The page to retrieve</param>
    ''' <param name="pageSize">The page size of the page to retrieve</param>
    Public Overridable Function GetMultiManyToOne(ByVal alarmaInstance As IEntity, ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, Filter As IPredicateExpression, pageNumber As Integer, pageSize As Integer) As Boolean
        Dim toReturn As Boolean = False
        ' toReturn becomes True when at least one instance is set. Alarma set and Entidad Nothing
        ' gives True; both Nothing gives False.
        toReturn = toReturn Or (alarmaInstance IsNot Nothing)
        toReturn = toReturn Or (entidadInstance IsNot Nothing)

        ' With both instances Nothing there is no relation to filter on, so the call becomes a
        ' plain GetMulti on Filter alone. This return comes before the Clear below, so that step
        ' is never reached on this path.
        If (Not toReturn) Then
           ' no relations specified which can be used to retrieve entities on, so call normal GetMulti
           Return Me.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
        End If

        ' When SuppressClearInGetMulti is set, the fetched entities are added to what the
        ' collection already holds instead of replacing it.
        If (Not MyBase.SuppressClearInGetMulti) Then
            Me.Clear()
        End If

        ' A new DAO is created on each call. The only state it receives from the collection is its
        ' Transaction, which may be Nothing.
        Dim dao As AlarmaEntidadDAO = DAOFactory.CreateAlarmaEntidadDAO()
        
        ' The DAO fills Me directly. One of the two instances may be Nothing here, as long as the
        ' other is set. The Boolean is the DAO's result, passed through unchanged.
        Return dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, alarmaInstance, entidadInstance, pageNumber, pageSize)
	End Function

    ''' <summary>Deletes from the persistent storage all AlarmaEntidadEntity objects which have the values specified in the passed key objects.</summary>
    ''' <param name="alarmaInstance">Key object used in filter to delete AlarmaEntidadEntity entities</param>
    ''' <param name="entidadInstance">Key object used in filter to delete AlarmaEntidadEntity entities</param>
    Public Function DeleteMultiManyToOne(ByVal alarmaInstance As IEntity, ByVal entidadInstance As IEntity) As Integer
        ' Unlike GetMultiManyToOne, neither instance is checked for Nothing here; both go straight
        ' to the DAO, and its Integer result is returned unchanged.
        Dim dao As AlarmaEntidadDAO = DAOFactory.CreateAlarmaEntidadDAO()
        Return dao.DeleteMulti(MyBase.Transaction, alarmaInstance, entidadInstance)
    End Function

    ''' <summary>Updates in the persistent storage all AlarmaEntidadEntity objects which have the values specified in the passed key objects using the values in 'entityWithNewValues'</summary>
    ''' <param name="entityWithNewValues">AlarmaEntidadEntity object holding the new values to update in to the target objects.</param>
    ''' <param name="alarmaInstance">Key object used in filter to update AlarmaEntidadEntity entities</param>
    ''' <param name="entidadInstance">Key object used in filter to update AlarmaEntidadEntity entities</param>
    Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As AlarmaEntidadEntity, ByVal alarmaInstance As IEntity, ByVal entidadInstance As IEntity) As Integer
        ' UpdateMulti takes the new-values entity first and the transaction second, while
        ' DeleteMulti takes the transaction first. Keep this order when editing either call.
        Dim dao As AlarmaEntidadDAO = DAOFactory.CreateAlarmaEntidadDAO()
        Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, alarmaInstance, entidadInstance)
    End Function


	
	''' <summary>Retrieves the AlarmaEntidadEntity rows matching the filter as a DataTable.</summary>
	Public Shared Shadows Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
        ' Shared, so there is no collection instance and no Transaction. This overload walks no
        ' relations and asks for page 0 of size 0.
        Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
    End Function
    
    ''' <summary>Retrieves the AlarmaEntidadEntity rows matching the filter as a DataTable.</summary>
    ''' <param name="selectFilter">Predicate expression used as select filter</param>
    ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
	''' <param name="sortClauses">Sort clauses used for sorting the returned elements</param>
    ''' <param name="relations">The set of relations to walk to construct to total query.</param>
	Public Shared Shadows Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
        Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
    End Function

    ''' <summary>Retrieves a page of the AlarmaEntidadEntity rows matching the filter as a DataTable.</summary>
    ''' <param name="selectFilter">Predicate expression used as select filter</param>
    ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
	''' <param name="sortClauses">Sort clauses used for sorting the returned elements</param>
    ''' <param name="relations">The set of relations to walk to construct to total query.</param>
    ''' <param name="pageNumber">The page to retrieve</param>
    ''' <param name="pageSize">The page size of the page to retrieve</param>
	Public Shared Shadows Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
        ' The DAO takes the maximum count and sort clauses before the filter, so the argument
        ' order differs from this method's parameters. No transaction is passed, so this query
        ' runs outside any collection transaction.
        Dim dao As AlarmaEntidadDAO = DAOFactory.CreateAlarmaEntidadDAO()
        Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
    End Function

    #Region "GetScalar function"
    
    ''' <summary>Retrieves a scalar value using a (non-groupbased) aggregate function. If the aggregate has to a groupby, this method will throw a caught exception. Uses no filter, no sort clauses and no prefetch path</summary>
    ''' <param name="fieldIndex">Field to apply aggregate function onto.</param>
    ''' <param name="aggregateToApply">Aggregate function to apply on the field.</param>
    ''' <returns>the scalar value</returns>
    Public Overloads Function [GetScalar](ByVal fieldIndex As AlarmaEntidadFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
        Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
    End Function

    ''' <summary>Retrieves a scalar value using a (non-groupbased) aggregate function. If the aggregate has to a groupby, this method will throw a caught exception. Uses no filter and no relations set.</summary>
    ''' <param name="fieldIndex">Field to apply aggregate function onto.</param>
    ''' <param name="aggregateToApply">Aggregate function to apply on the field.</param>
    ''' <param name="expressionToExecute">Expression to apply onto the field before applying aggregate function</param>
    ''' <returns>the scalar value</returns>
    Public Overloads Function [GetScalar](ByVal fieldIndex As AlarmaEntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
        Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
    End Function

    ''' <summary>Retrieves a scalar value using a (non-groupbased) aggregate function. If the aggregate has to a groupby, this method will throw a caught exception.</summary>
    ''' <param name="fieldIndex">Field to apply aggregate function onto.</param>
    ''' <param name="aggregateToApply">Aggregate function to apply on the field.</param>
    ''' <param name="expressionToExecute">Expression to apply onto the field before applying aggregate function</param>
    ''' <param name="Filter">Filter to limit the resultset</param>
    ''' <returns>the scalar value</returns>
    Public Overloads Function [GetScalar](ByVal fieldIndex As AlarmaEntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, Filter As IPredicate) As Object
        Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
    End Function

    ''' <summary>Retrieves a scalar value using a (non-groupbased) aggregate function. If the aggregate has to a groupby, this method will throw a caught exception.</summary>
    ''' <param name="fieldIndex">Field to apply aggregate function onto.</param>
    ''' <param name="aggregateToApply">Aggregate function to apply on the field.</param>
    ''' <param name="expressionToExecute">Expression to apply onto the field before applying aggregate function</param>
    ''' <param name="Filter">Filter to limit the resultset</param>
    ''' <param name="groupByClause">Grouping definition, will turn singular resultset into groupbased resultsets if not empty.</param>
    ''' <returns>the scalar value</returns>
    Public Overloads Function [GetScalar](ByVal fieldIndex As AlarmaEntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
        ' Relations are passed as Nothing, so no related entities are walked for this aggregate.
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
    Public Overridable Overloads Function [GetScalar](ByVal fieldIndex As AlarmaEntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
        ' Only one field is selected, so the query returns a single column holding the aggregate.
        Dim fieldsToSelect As New EntityFields(1)
        fieldsToSelect(0) = EntityFieldFactory.Create(fieldIndex)
        ' The field's own expression is replaced only when it has none or the caller supplies one.
        ' Passing Nothing keeps an existing expression; passing an expression always overrides it.
        If fieldsToSelect(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
            fieldsToSelect(0).ExpressionToApply = expressionToExecute
        End If
        ' Aggregates follow the same rule. A field with None and a caller asking for Count gives
        ' Count. A field that already carries an aggregate, with a caller passing None, keeps its
        ' own aggregate.
        If fieldsToSelect(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
            fieldsToSelect(0).AggregateFunctionToApply = aggregateToApply
        End If
        Dim dao As AlarmaEntidadDAO = DAOFactory.CreateAlarmaEntidadDAO()
        ' The scalar query runs in the collection's current Transaction, if one is set.
        Return dao.GetScalar(fieldsToSelect, MyBase.Transaction, Filter, relations, groupByClause)
    End Function
    #End Region

	#End Region
	
    #Region "Included code"

    #End Region
    
#Region "Custom Collection Code"

    ''' <summary>Creates the DAO instance responsible for Fetching entities in this Collection.</summary>
    Protected Overrides Function CreateDAOInstance() As IDao
	    ' Returns the same DAO type that the explicit methods above create, so the base class and
	    ' this class use the same kind of DAO.
	    Return DAOFactory.CreateAlarmaEntidadDAO()
	End Function

    ''' <summary>Creates a transaction instance.</summary>
    ''' <returns>ITransaction reference</returns>
    Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
        ' Each call creates a new Transaction with the requested isolation level and name; nothing
        ' is cached or reused here.
        Return New Transaction(levelOfIsolation, name)
    End Function

#End Region
	
End Class
End Namespace
