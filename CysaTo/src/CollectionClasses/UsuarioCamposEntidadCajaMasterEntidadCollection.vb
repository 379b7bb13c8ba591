Imports System
Imports System.Data
Imports System.Collections
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.HelperClasses
Imports CysaTo.DaoClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses

Namespace CollectionClasses
    ''' <summary>Collection class for storing and retrieving UsuarioCamposEntidadCajaMasterEntidadEntity objects.</summary>
    <Serializable()> _
    Public Class UsuarioCamposEntidadCajaMasterEntidadCollection
        Inherits EntityCollectionBase(Of UsuarioCamposEntidadCajaMasterEntidadEntity)

#Region "Class Member Declarations"
#End Region

        ''' <summary>CTor. Not for public usage</summary>
        Public Sub New()
            ' The parameterless constructor always uses
            ' UsuarioCamposEntidadCajaMasterEntidadEntityFactory.
            MyBase.New(New UsuarioCamposEntidadCajaMasterEntidadEntityFactory())
        End Sub

        ''' <summary>CTor which creates the collection with no entity collection trees to prefetch or sorting clauses. Use the Add() method to add elements.</summary>
        ''' <param name="initialContents">Collection of entities of the same type, they will be added to the collection.</param>
        Public Sub New(ByVal initialContents As System.Collections.Generic.IList(Of UsuarioCamposEntidadCajaMasterEntidadEntity))
            MyBase.New(New UsuarioCamposEntidadCajaMasterEntidadEntityFactory())
            ' MyBase.New must run first, so the initial entities are added only after the factory
            ' is set.
            MyBase.AddRange(initialContents)
        End Sub

        ''' <summary>CTor which creates the collection using the entity factory specified.</summary>
        ''' <param name="entityFactoryToUse">Entity factory to use for creating new entities for this collection</param>
        Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
            ' Nothing here checks that the caller's factory produces
            ' UsuarioCamposEntidadCajaMasterEntidadEntity objects.
            MyBase.New(entityFactoryToUse)
        End Sub

#If Not CF Then
        ''' <summary> CTor for Serialization</summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' This constructor is used for deserialization and is compiled only when CF is not
            ' defined.
            MyBase.New(info, context)
        End Sub
#End If
        ''' <summary>Gets a list of entities based on a predicate and optional with a sort. If they match, they're appended to the collection.</summary>
        ''' <param name="entidadInstance">relation to Entidad, collection is obtained through the specified relation</param>
        ''' <param name="usuarioCamposEntidadCajaMasterInstance">relation to UsuarioCamposEntidadCajaMaster, collection is obtained through the specified relation</param>
        ''' <returns>true if any elements are found and added, false otherwise</returns>
        Public Function GetMultiManyToOne(ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadCajaMasterInstance As IEntity) As Boolean
            ' Defaults come from the collection's MaxNumberOfItemsToReturn and SortClauses, with
            ' no filter and 0 for page number and size.
            Return GetMultiManyToOne(entidadInstance, usuarioCamposEntidadCajaMasterInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
        End Function

        ''' <summary>Gets a list of entities based on a predicate and optional with a sort. If they match, they're appended to the collection.</summary>
        ''' <param name="entidadInstance">relation to Entidad, collection is obtained through the specified relation</param>
        ''' <param name="usuarioCamposEntidadCajaMasterInstance">relation to UsuarioCamposEntidadCajaMaster, collection is obtained through the specified relation</param>
        ''' <param name="Filter">The filter expression to add to the runtime query.</param>
        ''' <returns>true if any elements are found and added, false otherwise</returns>
        Public Function GetMultiManyToOne(ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadCajaMasterInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
            ' This uses the caller's filter with the collection's default limit and sort, unpaged.
            Return GetMultiManyToOne(entidadInstance, usuarioCamposEntidadCajaMasterInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
        End Function

        ''' <summary>Gets a list of entities based on a predicate and optional with a sort. If they match, they're appended to the collection.</summary>
        ''' <param name="entidadInstance">relation to Entidad, collection is obtained through the specified relation</param>
        ''' <param name="usuarioCamposEntidadCajaMasterInstance">relation to UsuarioCamposEntidadCajaMaster, collection is obtained through the specified relation</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">The order by specifications for the sorting, if clauses with the same priority are specified the order of evaluation follows the order of the SortClauses collection.</param>
        ''' <param name="Filter">The filter expression to add to the runtime query.</param>
        ''' <returns>true if any elements are found and added, false otherwise</returns>
        Public Function GetMultiManyToOne(ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadCajaMasterInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
            ' Page number and size are 0 here, the values every unpaged overload passes.
            Return GetMultiManyToOne(entidadInstance, usuarioCamposEntidadCajaMasterInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
        End Function

        ''' <summary>Gets a list of entities based on a predicate and optional with a sort. If they match, they're appended to the collection.</summary>
        ''' <param name="entidadInstance">relation to Entidad, collection is obtained through the specified relation</param>
        ''' <param name="usuarioCamposEntidadCajaMasterInstance">relation to UsuarioCamposEntidadCajaMaster, collection is obtained through the specified relation</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">The order by specifications for the sorting, if clauses with the same priority are specified the order of evaluation follows the order of the SortClauses collection.</param>
        ''' <param name="Filter">The filter expression to add to the runtime query.</param>
        ''' <param name="pageNumber">Page number to retrieve</param>
        ''' <param name="pageSize">Page size of the result page</param>
        ''' <returns>true if any elements are found and added, false otherwise</returns>
        Public Overridable Function GetMultiManyToOne(ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadCajaMasterInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            Dim containsAtLeastOneNonNewEntity As Boolean = False

            ' Either relation alone is enough to take the DAO path below. The other instance may
            ' still be Nothing and is passed to the DAO as it is.
            containsAtLeastOneNonNewEntity = containsAtLeastOneNonNewEntity Or Not (entidadInstance Is Nothing)
            ' The flag only records whether each instance was passed, not whether it is new or
            ' saved. It stays False only when both instances are Nothing.
            containsAtLeastOneNonNewEntity = containsAtLeastOneNonNewEntity Or Not (usuarioCamposEntidadCajaMasterInstance Is Nothing)
            If Not containsAtLeastOneNonNewEntity Then
                ' Only when both Entidad and UsuarioCamposEntidadCajaMaster are missing, this runs
                ' a plain filtered fetch with Nothing as relations. The Clear below is skipped on
                ' this path.
                Return Me.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
            End If
            ' Unless SuppressClearInGetMulti is set, the current contents are dropped first, so
            ' the result replaces them. With the flag set, fetched entities are added to what the
            ' collection already holds.
            If Not MyBase.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As UsuarioCamposEntidadCajaMasterEntidadDAO = DAOFactory.CreateUsuarioCamposEntidadCajaMasterEntidadDAO()
            ' Me is passed so the DAO fills this collection in place, and both relation instances
            ' are passed in Entidad, then UsuarioCamposEntidadCajaMaster order. The read uses the
            ' collection's Transaction.
            Return dao.GetMulti(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, entidadInstance, usuarioCamposEntidadCajaMasterInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Deletes all entities in the db referenced by the entities in the collection using a predicate and the relation to entity Entidad, UsuarioCamposEntidadCajaMaster</summary>
        ''' <returns>Amount of deleted entities</returns>
        Public Function DeleteMultiManyToOne(ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadCajaMasterInstance As IEntity) As Integer
            Dim dao As UsuarioCamposEntidadCajaMasterEntidadDAO = DAOFactory.CreateUsuarioCamposEntidadCajaMasterEntidadDAO()
            ' Neither instance is checked for Nothing here, unlike GetMultiManyToOne. The
            ' collection is not cleared, so loaded entities stay in memory after their rows are
            ' deleted.
            Return dao.DeleteMulti(Transaction, entidadInstance, usuarioCamposEntidadCajaMasterInstance)
        End Function

        ''' <summary>Updates in the persistent storage multiple entities based on the passed filter and relation to Entidad, UsuarioCamposEntidadCajaMaster. Updated entities will be the same as the ones in the passed entity with the changed fields.</summary>
        ''' <param name="entityWithNewValues">Entity with the data which is new and should be updated in the persistent storage for entities which are the same as the passed entities</param>
        ''' <returns>Amount of updated entities</returns>
        Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As UsuarioCamposEntidadCajaMasterEntidadEntity, ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadCajaMasterInstance As IEntity) As Int32
            Dim dao As UsuarioCamposEntidadCajaMasterEntidadDAO = DAOFactory.CreateUsuarioCamposEntidadCajaMasterEntidadDAO()
            ' The values come from entityWithNewValues and the relations from the two instances.
            ' Entities already in this collection are not refreshed.
            Return dao.UpdateMulti(entityWithNewValues, Transaction, entidadInstance, usuarioCamposEntidadCajaMasterInstance)
        End Function

        ''' <summary>
        ''' Retrieves in a DataTable the resultset specified through the passed parameters. 
        ''' </summary>
        ''' <param name="selectFilter">Predicate to be used as where clause</param>
        ''' <param name="maxNumberOfItemsToReturn">Maximum amount of rows to return</param>
        ''' <param name="sortClauses">Order by clauses</param>
        ''' <returns>a filled in datatable</returns>
        Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
            ' The method is Shared, so no collection instance and no Transaction is involved.
            ' Relations are Nothing and paging values are 0.
            Return UsuarioCamposEntidadCajaMasterEntidadCollection.GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
        End Function

        ''' <summary>
        ''' Retrieves in a DataTable the resultset specified through the passed parameters. Only rows that are specified in the filter (if any) and are reachable through the passed relations are counted
        ''' </summary>
        ''' <param name="selectFilter">Predicate to be used as where clause</param>
        ''' <param name="relations">RelationCollection with the necessary relationship informations</param>
        ''' <param name="maxNumberOfItemsToReturn">Maximum amount of rows to return</param>
        ''' <param name="sortClauses">Order by clauses</param>
        ''' <returns>a filled in datatable</returns>
        Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
            Return UsuarioCamposEntidadCajaMasterEntidadCollection.GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
        End Function

        ''' <summary>
        ''' Retrieves in a DataTable the resultset specified through the passed parameters. Only rows that are specified in the filter (if any) and are reachable through the passed relations are counted
        ''' </summary>
        ''' <param name="selectFilter">Predicate to be used as where clause</param>
        ''' <param name="relations">RelationCollection with the necessary relationship informations</param>
        ''' <param name="maxNumberOfItemsToReturn">Maximum amount of rows to return</param>
        ''' <param name="sortClauses">Order by clauses</param>
        ''' <param name="pageNumber">Page number to retrieve</param>
        ''' <param name="pageSize">Page size of the result page</param>
        ''' <returns>a filled in datatable</returns>
        Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
            Dim dao As UsuarioCamposEntidadCajaMasterEntidadDAO = DAOFactory.CreateUsuarioCamposEntidadCajaMasterEntidadDAO()
            ' The DAO takes the limit and sort before the filter, which differs from this method's
            ' parameter order.
            Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
        End Function

        ''' <summary>Retrieves from the persistent storage a scalar value, calculated using the aggregate function, field and filter passed in. </summary>
        ''' <param name="aggregateToApply">The aggregate to apply when the field is selected.</param>
        ''' <param name="fieldIndex">The field on which the aggregate is applied on.</param>
        ''' <returns>the scalar value calculated, Nothing if the query didn't return a value at all or if the value itself was a NULL value.</returns>
        Public Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterEntidadFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
            ' Expression, filter, relations and group-by are all Nothing, so only the field and
            ' the aggregate shape the query.
            Return Me.GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Retrieves from the persistent storage a scalar value, calculated using the aggregate function, field and filter passed in. The fieldindex specifies which field is used to perform the aggregate on, the expression specifies what to aggregate: a field or an extensive expression</summary>
        ''' <param name="aggregateToApply">The aggregate to apply when the field is selected.</param>
        ''' <param name="fieldIndex">The field on which the aggregate is applied on.</param>
        ''' <param name="expressionToExecute">The expression to execute. Specify a field here if you want to aggregate on a field, otherwise use an expression to specify what to aggregate on.</param>
        ''' <returns>the scalar value calculated, Nothing if the query didn't return a value at all or if the value itself was a NULL value.</returns>
        Public Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterEntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
            Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Retrieves from the persistent storage a scalar value, calculated using the aggregate function, field and filter passed in. The fieldindex specifies which field is used to perform the aggregate on, the expression specifies what to aggregate: a field or an extensive expression</summary>
        ''' <param name="aggregateToApply">The aggregate to apply when the field is selected.</param>
        ''' <param name="fieldIndex">The field on which the aggregate is applied on.</param>
        ''' <param name="expressionToExecute">The expression to execute. Specify a field here if you want to aggregate on a field, otherwise use an expression to specify what to aggregate on.</param>
        ''' <param name="Filter">The filter expression to add to the runtime query.</param>
        ''' <returns>the scalar value calculated, Nothing if the query didn't return a value at all or if the value itself was a NULL value.</returns>
        Public Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterEntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
            Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
        End Function

        ''' <summary>Retrieves from the persistent storage a scalar value, calculated using the aggregate function, field and filter passed in. The fieldindex specifies which field is used to perform the aggregate on, the expression specifies what to aggregate: a field or an extensive expression</summary>
        ''' <param name="aggregateToApply">The aggregate to apply when the field is selected.</param>
        ''' <param name="fieldIndex">The field on which the aggregate is applied on.</param>
        ''' <param name="expressionToExecute">The expression to execute. Specify a field here if you want to aggregate on a field, otherwise use an expression to specify what to aggregate on.</param>
        ''' <param name="Filter">The filter expression to add to the runtime query.</param>
        ''' <param name="groupByClause">The groupby clause to add to the runtime query.</param>
        ''' <returns>the scalar value calculated, Nothing if the query didn't return a value at all or if the value itself was a NULL value.</returns>
        Public Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterEntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
            ' Relations is left Nothing because the full overload takes relations before
            ' groupByClause.
            Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
        End Function

        ''' <summary>Retrieves from the persistent storage a scalar value, calculated using the aggregate function, field and filter passed in. The fieldindex specifies which field is used to perform the aggregate on, the expression specifies what to aggregate: a field or an extensive expression</summary>
        ''' <param name="aggregateToApply">The aggregate to apply when the field is selected.</param>
        ''' <param name="fieldIndex">The field on which the aggregate is applied on.</param>
        ''' <param name="expressionToExecute">The expression to execute. Specify a field here if you want to aggregate on a field, otherwise use an expression to specify what to aggregate on.</param>
        ''' <param name="Filter">The filter expression to add to the runtime query.</param>
        ''' <param name="relations">The set of relations to walk to construct the query.</param>
        ''' <param name="groupByClause">The groupby clause to add to the runtime query.</param>
        ''' <returns>the scalar value calculated, Nothing if the query didn't return a value at all or if the value itself was a NULL value.</returns>
        Public Overridable Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterEntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
            ' A single-field set makes the query select exactly one column, as a scalar result
            ' needs.
            Dim entityFields As EntityFields = New EntityFields(1)

            entityFields(0) = EntityFieldFactory.Create(fieldIndex)
            ' The field's preset expression is kept only when the field already has one and the
            ' caller passes Nothing. For example, a preset expression with expressionToExecute =
            ' Nothing stays, while any non-Nothing argument replaces it.
            If entityFields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
                entityFields(0).ExpressionToApply = expressionToExecute
            End If
            ' A caller aggregate of None leaves a preset aggregate untouched, and any other value
            ' overrides it. For example, with a preset Max, passing None keeps Max and passing
            ' Count uses Count.
            If entityFields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
                entityFields(0).AggregateFunctionToApply = aggregateToApply
            End If

            Dim dao As UsuarioCamposEntidadCajaMasterEntidadDAO = DAOFactory.CreateUsuarioCamposEntidadCajaMasterEntidadDAO()
            ' Filter, relations and groupByClause may each be Nothing. The query runs within the
            ' collection's Transaction.
            Return dao.GetScalar(entityFields, Transaction, Filter, relations, groupByClause)
        End Function

        ''' <summary>
        ''' Factory method used by EntityCollection base to instantiate the child class specialized DAO. 
        ''' </summary>
        ''' <returns>The IDao (of base level) specialized for the child class</returns>
        Protected Overrides Function CreateDAOInstance() As IDao
            ' Each call asks the factory for a new DAO; none is stored on the collection.
            Return DAOFactory.CreateUsuarioCamposEntidadCajaMasterEntidadDAO()
        End Function

        ''' <summary>
        ''' Helper method for the ORM code to create a Transaction object without the consumer code having any knowledge of the actual ITransaction implementing class to use
        ''' </summary>
        ''' <param name="levelOfIsolation">The isolation level to start the transaction with.</param>
        ''' <param name="name">The name of the transaction.</param>
        ''' <returns>ITransaction implementing object which is transacted and has its connection assigned already.</returns>
        Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
            ' Each call builds a new Transaction with the given isolation level and name; nothing
            ' here keeps it.
            Return New Transaction(levelOfIsolation, name)
        End Function

    End Class
End Namespace
