Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses

Namespace DaoClasses
    ''' <summary>DAO class for the table 'EntidadTipo'. Will contain all SQL Server specific code and overrides of base Dao functionality.</summary>
    Public Class EntidadTipoDAO
        Inherits SD.LLBLGen.Pro.ORMSupportClasses.DaoBase

        ''' <summary>CTor</summary>
        Public Sub New()
            ' The entity name string and the factory must refer to the same entity.
            ' InheritanceHierarchyType.None reads EntidadTipo as a plain table with no subtype
            ' joins. The SQL Server DynamicQueryEngine builds every statement this DAO runs.
            MyBase.New(CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "EntidadTipoEntity", New CysaTo.FactoryClasses.EntidadTipoEntityFactory())
        End Sub

        ''' <summary>CTor</summary>
        Friend Sub New(ByVal inheritanceInfoProviderToUse As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider, ByVal dqeToUse As SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase, ByVal typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
            ' Friend, so only code in this assembly can swap the inheritance provider, query
            ' engine or factory. Outside callers use the parameterless constructor.
            MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
        End Sub

        ''' <summary>Gets a DataTable containing a resultset based on the actual used inheritance hierarchy type, with the selectFilter already applied. The table will be returned with the name "Table".
        ''' This function is used for GUI read-only purposes. To produce sorted output, pass a valid sortclauses object with sort information. For a description of relations parameter please look at the GetMulti
        ''' method with a relations parameter. If maxNumberOfItemsToReturn is bigger than 0, the query will be limited to maxNumberOfItemsToReturn items.
        ''' </summary>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses used to sort the resultset. Is allowed to be null, however, when a limitational predicate is specified (by selectFilter) and limitational relations are specified (by relations). These are used to construct a subquery to apply the limitation correctly.</param>
        ''' <param name="selectFilter">Predicate instance to apply as filter on the selected entities.</param>
        ''' <param name="relations">Relations to walk.</param>
        ''' <param name="pageNumber">The page number to retrieve, 1 based.</param>
        ''' <param name="pageSize">The page size of the page to retrieve. Has to be > 1 to get a page returned.</param>
        ''' <returns>The DataTable containing the resultset.</returns>
        Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
            ' Returns a detached DataTable named "Table" instead of entities. A
            ' maxNumberOfItemsToReturn of 0 leaves the row count unlimited. Paging is 1 based, so
            ' pageNumber 2 with pageSize 20 covers rows 21 to 40.
            Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
        End Function

#Region "Custom DAO code"

#Region "Constructor relation specific queries"

        ''' <summary>Retrieves in one query all Empresa entities which are related via Entidad to this instance.</summary>
        ''' <param name="containingTransaction">The transaction the retrieval has to take place in. Is allowed to be Nothing, in which case no transaction is included.</param>
        ''' <param name="collectionToFill">Collection instance, which will be directly filled with the entities requested, where the entities related to this EntidadTipoEntity entity are included. Cannot be Nothing.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses used to sort the resultset. Is allowed to be Nothing when no sorting is requested.</param>
        ''' <param name="entityFactoryToUse">Factory to generate new entity objects for the collection requested. If Nothing, the default factory for the entity type is used.</param>
        ''' <returns>True if succeeded, false otherwise.</returns>
        Public Function GetMultiUsingEmpresaCollectionViaEntidad(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            Dim bucket As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadTipoEntity)
            ' This overload pages the result. The next one takes a prefetch path instead but
            ' builds the same joins and filter, so a change to the join chain must be made in
            ' both.
            Dim relations As New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()

            ' join first level: EntidadTipo.Entidad - Entidad.IdentidadTipo
            ' join second level: Entidad.Empresa - Empresa.Idempresa
            relations.Add(EntidadTipoEntity.Relations.EntidadEntityUsingIdentidadTipo, "Entidad_")
            ' The second join reuses the alias "Entidad_" from the first, so both hops pass
            ' through the same Entidad in the query. If the two aliases stop matching, the Empresa
            ' join no longer meets the Entidad joined to EntidadTipo. String.Empty leaves Empresa
            ' without an alias, and JoinHint.None keeps the relation's default join type.
            relations.Add(EntidadEntity.Relations.EmpresaEntityUsingIdempresa, "Entidad_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)

            ' The only condition is on Fields(0) of empresaInstance, so empresaInstance must not
            ' be Nothing; reading its Fields fails before any query is sent.
            Dim filter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()

            ' add aggregate filter to the predicate list
            filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

            ' ready now, execute the query
            Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
        End Function

        ''' <summary>Retrieves in one query all Empresa entities which are related via Entidad to this instance.</summary>
        ''' <param name="containingTransaction">The transaction the retrieval has to take place in. Is allowed to be Nothing, in which case no transaction is included.</param>
        ''' <param name="collectionToFill">Collection instance, which will be directly filled with the entities requested, where the entities related to this EntidadTipoEntity entity are included. Cannot be Nothing.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses used to sort the resultset. Is allowed to be Nothing when no sorting is requested.</param>
        ''' <param name="entityFactoryToUse">Factory to generate new entity objects for the collection requested. If Nothing, the default factory for the entity type is used.</param>
        ''' <param name="prefetchPathToUse">Prefetch path to execute the query with. Is used to walking a hierarchy of graphs. Prefetch paths are constructed with the PrefetchPath object. For example, when retrieving OrderEntity objects, a path is: PrefetchPath(EntityType.OrderEntity) and add subpath objects for every relation to prefetch: PrefetchPath(EntityType.OrderEntity).Add(OrderEntity.PrefetchPathOrderDetail). Path format is determinated by the format parameter passed to the PrefetchPath constructor. This can be SingleStep or with Recursion.</param>
        ''' <returns>True if succeeded, false otherwise.</returns>
        Public Function GetMultiUsingEmpresaCollectionViaEntidad(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Prefetch overload. It has no paging, so the whole matching set is returned, capped
            ' only by maxNumberOfItemsToReturn.
            Dim bucket As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadTipoEntity)
            Dim relations As New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()

            ' join first level: EntidadTipo.Entidad - Entidad.IdentidadTipo
            ' join second level: Entidad.Empresa - Empresa.Idempresa
            relations.Add(EntidadTipoEntity.Relations.EntidadEntityUsingIdentidadTipo, "Entidad_")
            ' Alias "Entidad_" must match the one given to the first relation, for the same reason
            ' as in the paged overload.
            relations.Add(EntidadEntity.Relations.EmpresaEntityUsingIdempresa, "Entidad_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)

            ' empresaInstance must not be Nothing here either, because its first field is read to
            ' build the single condition.
            Dim filter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()

            ' add aggregate filter to the predicate list
            filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

            ' ready now, execute the query
            Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
        End Function

#End Region

#End Region

        ''' <summary>Creates a new IDbConnection object</summary>
        ''' <param name="transactionToUse">The Transaction to use for the connection to be created.</param>
        ''' <returns>IDbConnection reference, otherwise an ORMQueryExecutionException is thrown.</returns>
        Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As IDbConnection
            ' Connection creation for this DAO is routed through DbUtils. Each DAO in this layer
            ' delegates the same way, so the choice of connection is made in one place.
            Return DbUtils.DetermineConnectionToUse(transactionToUse)
        End Function

        ''' <summary>Creates a new DbDataAdapter object</summary>
        ''' <returns>DbDataAdapter reference, otherwise an ORMQueryExecutionException is thrown.</returns>
        Protected Overrides Function CreateDataAdapter() As DbDataAdapter
            ' The data adapter used by GetMultiAsDataTable also comes from DbUtils, keeping it on
            ' the same provider as the connection.
            Return DbUtils.CreateDataAdapter()
        End Function

    End Class
End Namespace
