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
    ''' <summary>Collection class for storing and retrieving UsuarioCamposEntidadCajaMasterEntity objects.</summary>
    <Serializable()> _
    Public Class UsuarioCamposEntidadCajaMasterCollection
        Inherits EntityCollectionBase(Of UsuarioCamposEntidadCajaMasterEntity)

#Region "Class Member Declarations"
#End Region

        ''' <summary>CTor. Not for public usage</summary>
        Public Sub New()
            ' The parameterless constructor always uses
            ' UsuarioCamposEntidadCajaMasterEntityFactory for entities this collection creates.
            MyBase.New(New UsuarioCamposEntidadCajaMasterEntityFactory())
        End Sub

        ''' <summary>CTor which creates the collection with no entity collection trees to prefetch or sorting clauses. Use the Add() method to add elements.</summary>
        ''' <param name="initialContents">Collection of entities of the same type, they will be added to the collection.</param>
        Public Sub New(ByVal initialContents As System.Collections.Generic.IList(Of UsuarioCamposEntidadCajaMasterEntity))
            MyBase.New(New UsuarioCamposEntidadCajaMasterEntityFactory())
            ' MyBase.New must run first, so the initial entities are added only after the factory
            ' is in place.
            MyBase.AddRange(initialContents)
        End Sub

        ''' <summary>CTor which creates the collection using the entity factory specified.</summary>
        ''' <param name="entityFactoryToUse">Entity factory to use for creating new entities for this collection</param>
        Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
            ' Nothing here checks that the caller's factory produces
            ' UsuarioCamposEntidadCajaMasterEntity objects.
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
        ''' <param name="empresaInstance">relation to Empresa, collection is obtained through the specified relation</param>
        ''' <returns>true if any elements are found and added, false otherwise</returns>
        Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity) As Boolean
            ' Defaults come from the collection's own MaxNumberOfItemsToReturn and SortClauses,
            ' with no filter and 0 for page number and size. Those are the values every unpaged
            ' overload here passes.
            Return GetMultiManyToOne(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
        End Function

        ''' <summary>Gets a list of entities based on a predicate and optional with a sort. If they match, they're appended to the collection.</summary>
        ''' <param name="empresaInstance">relation to Empresa, collection is obtained through the specified relation</param>
        ''' <param name="Filter">The filter expression to add to the runtime query.</param>
        ''' <returns>true if any elements are found and added, false otherwise</returns>
        Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
            Return GetMultiManyToOne(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
        End Function

        ''' <summary>Gets a list of entities based on a predicate and optional with a sort. If they match, they're appended to the collection.</summary>
        ''' <param name="empresaInstance">relation to Empresa, collection is obtained through the specified relation</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">The order by specifications for the sorting, if clauses with the same priority are specified the order of evaluation follows the order of the SortClauses collection.</param>
        ''' <param name="Filter">The filter expression to add to the runtime query.</param>
        ''' <returns>true if any elements are found and added, false otherwise</returns>
        Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
            Return GetMultiManyToOne(empresaInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
        End Function

        ''' <summary>Gets a list of entities based on a predicate and optional with a sort. If they match, they're appended to the collection.</summary>
        ''' <param name="empresaInstance">relation to Empresa, collection is obtained through the specified relation</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">The order by specifications for the sorting, if clauses with the same priority are specified the order of evaluation follows the order of the SortClauses collection.</param>
        ''' <param name="Filter">The filter expression to add to the runtime query.</param>
        ''' <param name="pageNumber">Page number to retrieve</param>
        ''' <param name="pageSize">Page size of the result page</param>
        ''' <returns>true if any elements are found and added, false otherwise</returns>
        Public Overridable Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            Dim containsAtLeastOneNonNewEntity As Boolean = False

            ' The flag only records whether an Empresa instance was passed. It never checks
            ' whether that entity is new or already saved. When empresaInstance is Nothing the
            ' flag stays False and the relation-free path below is taken.
            containsAtLeastOneNonNewEntity = containsAtLeastOneNonNewEntity Or Not (empresaInstance Is Nothing)
            If Not containsAtLeastOneNonNewEntity Then
                ' With no Empresa given, this runs a plain filtered fetch with Nothing as
                ' relations and keeps the caller's limit, sort and paging. The Clear below is not
                ' reached on this path, so any clearing is left to the base GetMulti.
                Return Me.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
            End If
            ' Unless SuppressClearInGetMulti is set, the current contents are dropped before the
            ' fetch, so the result replaces what the collection held. With the flag set, fetched
            ' entities are added to the existing contents.
            If Not MyBase.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As UsuarioCamposEntidadCajaMasterDAO = DAOFactory.CreateUsuarioCamposEntidadCajaMasterDAO()
            ' Me is passed so the DAO fills this collection in place. The collection's Transaction
            ' is passed so the read runs inside whatever transaction the collection is part of.
            ' The DAO's Boolean result is returned unchanged.
            Return dao.GetMulti(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, empresaInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Deletes all entities in the db referenced by the entities in the collection using a predicate and the relation to entity Empresa</summary>
        ''' <returns>Amount of deleted entities</returns>
        Public Function DeleteMultiManyToOne(ByVal empresaInstance As IEntity) As Integer
            Dim dao As UsuarioCamposEntidadCajaMasterDAO = DAOFactory.CreateUsuarioCamposEntidadCajaMasterDAO()
            ' There is no Nothing check here, unlike GetMultiManyToOne, so empresaInstance reaches
            ' the DAO as given. The collection is not cleared, so entities already loaded stay in
            ' memory after their rows are deleted.
            Return dao.DeleteMulti(Transaction, empresaInstance)
        End Function

        ''' <summary>Updates in the persistent storage multiple entities based on the passed filter and relation to Empresa. Updated entities will be the same as the ones in the passed entity with the changed fields.</summary>
        ''' <param name="entityWithNewValues">Entity with the data which is new and should be updated in the persistent storage for entities which are the same as the passed entities</param>
        ''' <returns>Amount of updated entities</returns>
        Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As UsuarioCamposEntidadCajaMasterEntity, ByVal empresaInstance As IEntity) As Int32
            Dim dao As UsuarioCamposEntidadCajaMasterDAO = DAOFactory.CreateUsuarioCamposEntidadCajaMasterDAO()
            ' The values come from entityWithNewValues and the relation from empresaInstance.
            ' Entities already held in this collection are not refreshed by this call.
            Return dao.UpdateMulti(entityWithNewValues, Transaction, empresaInstance)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal entidadInstance As IEntity) As Boolean
            ' This uses the collection's default limit and sort, with 0 for page number and size.
            Return GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            Return GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' The same clear-before-fetch rule as GetMultiManyToOne applies, but there is no
            ' fallback when entidadInstance is Nothing; it goes to the DAO as given.
            If Not MyBase.SuppressClearInGetMulti Then
                Me.Clear()
            End If

            Dim dao As UsuarioCamposEntidadCajaMasterDAO = DAOFactory.CreateUsuarioCamposEntidadCajaMasterDAO()
            Return dao.GetMultiUsingEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' This uses the collection's default limit and sort together with the caller's
            ' prefetch path.
            Return GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' This clears under the same SuppressClearInGetMulti rule before loading through
            ' Entidad with the prefetch path.
            If Not MyBase.SuppressClearInGetMulti Then
                Me.Clear()
            End If

            Dim dao As UsuarioCamposEntidadCajaMasterDAO = DAOFactory.CreateUsuarioCamposEntidadCajaMasterDAO()

            ' This overload passes a prefetch path instead of a page number and size, so its
            ' results are never paged.
            Return dao.GetMultiUsingEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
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
            ' Relations are Nothing and page number and size are 0.
            Return UsuarioCamposEntidadCajaMasterCollection.GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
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
            Return UsuarioCamposEntidadCajaMasterCollection.GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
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
            Dim dao As UsuarioCamposEntidadCajaMasterDAO = DAOFactory.CreateUsuarioCamposEntidadCajaMasterDAO()
            ' The DAO takes the limit and sort before the filter, which is a different order from
            ' this method's parameters.
            Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
        End Function

        ''' <summary>Retrieves from the persistent storage a scalar value, calculated using the aggregate function, field and filter passed in. </summary>
        ''' <param name="aggregateToApply">The aggregate to apply when the field is selected.</param>
        ''' <param name="fieldIndex">The field on which the aggregate is applied on.</param>
        ''' <returns>the scalar value calculated, Nothing if the query didn't return a value at all or if the value itself was a NULL value.</returns>
        Public Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
            ' Expression, filter, relations and group-by are all Nothing, so only the field and
            ' the aggregate shape the query.
            Return Me.GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Retrieves from the persistent storage a scalar value, calculated using the aggregate function, field and filter passed in. The fieldindex specifies which field is used to perform the aggregate on, the expression specifies what to aggregate: a field or an extensive expression</summary>
        ''' <param name="aggregateToApply">The aggregate to apply when the field is selected.</param>
        ''' <param name="fieldIndex">The field on which the aggregate is applied on.</param>
        ''' <param name="expressionToExecute">The expression to execute. Specify a field here if you want to aggregate on a field, otherwise use an expression to specify what to aggregate on.</param>
        ''' <returns>the scalar value calculated, Nothing if the query didn't return a value at all or if the value itself was a NULL value.</returns>
        Public Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
            Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Retrieves from the persistent storage a scalar value, calculated using the aggregate function, field and filter passed in. The fieldindex specifies which field is used to perform the aggregate on, the expression specifies what to aggregate: a field or an extensive expression</summary>
        ''' <param name="aggregateToApply">The aggregate to apply when the field is selected.</param>
        ''' <param name="fieldIndex">The field on which the aggregate is applied on.</param>
        ''' <param name="expressionToExecute">The expression to execute. Specify a field here if you want to aggregate on a field, otherwise use an expression to specify what to aggregate on.</param>
        ''' <param name="Filter">The filter expression to add to the runtime query.</param>
        ''' <returns>the scalar value calculated, Nothing if the query didn't return a value at all or if the value itself was a NULL value.</returns>
        Public Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
            Return Me.GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
        End Function

        ''' <summary>Retrieves from the persistent storage a scalar value, calculated using the aggregate function, field and filter passed in. The fieldindex specifies which field is used to perform the aggregate on, the expression specifies what to aggregate: a field or an extensive expression</summary>
        ''' <param name="aggregateToApply">The aggregate to apply when the field is selected.</param>
        ''' <param name="fieldIndex">The field on which the aggregate is applied on.</param>
        ''' <param name="expressionToExecute">The expression to execute. Specify a field here if you want to aggregate on a field, otherwise use an expression to specify what to aggregate on.</param>
        ''' <param name="Filter">The filter expression to add to the runtime query.</param>
        ''' <param name="groupByClause">The groupby clause to add to the runtime query.</param>
        ''' <returns>the scalar value calculated, Nothing if the query didn't return a value at all or if the value itself was a NULL value.</returns>
        Public Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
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
        Public Overridable Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
            ' A single-field set makes the query select exactly one column, which is what a scalar
            ' result needs.
            Dim entityFields As EntityFields = New EntityFields(1)

            entityFields(0) = EntityFieldFactory.Create(fieldIndex)
            ' The field's own expression is kept only when the field already has one and the
            ' caller passes Nothing. Otherwise the caller's value, which may be Nothing, replaces
            ' it. For example, a field with a preset expression and expressionToExecute = Nothing
            ' keeps the preset, while any non-Nothing argument wins.
            If entityFields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
                entityFields(0).ExpressionToApply = expressionToExecute
            End If
            ' The aggregate follows the same rule. A caller value of None leaves a preset
            ' aggregate in place, and any other value overrides it. For example, with a field
            ' preset to Sum, passing None keeps Sum and passing Count uses Count.
            If entityFields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
                entityFields(0).AggregateFunctionToApply = aggregateToApply
            End If

            Dim dao As UsuarioCamposEntidadCajaMasterDAO = DAOFactory.CreateUsuarioCamposEntidadCajaMasterDAO()
            ' Filter, relations and groupByClause may each be Nothing, and the shorter overloads
            ' pass Nothing for the parts they do not take. The query runs within the collection's
            ' Transaction.
            Return dao.GetScalar(entityFields, Transaction, Filter, relations, groupByClause)
        End Function

        ''' <summary>
        ''' Factory method used by EntityCollection base to instantiate the child class specialized DAO. 
        ''' </summary>
        ''' <returns>The IDao (of base level) specialized for the child class</returns>
        Protected Overrides Function CreateDAOInstance() As IDao
            ' Each call asks the factory for a DAO; none is kept on the collection.
            Return DAOFactory.CreateUsuarioCamposEntidadCajaMasterDAO()
        End Function

        ''' <summary>
        ''' Helper method for the ORM code to create a Transaction object without the consumer code having any knowledge of the actual ITransaction implementing class to use
        ''' </summary>
        ''' <param name="levelOfIsolation">The isolation level to start the transaction with.</param>
        ''' <param name="name">The name of the transaction.</param>
        ''' <returns>ITransaction implementing object which is transacted and has its connection assigned already.</returns>
        Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
            ' Each call builds a new Transaction with the given isolation level and name; nothing
            ' here caches it.
            Return New Transaction(levelOfIsolation, name)
        End Function

    End Class
End Namespace
