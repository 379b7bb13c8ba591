Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses

Namespace DaoClasses
    ''' <summary>DAO class for the table 'GrupoEmpresaEmpresa'. Will contain all SQL Server specific code and overrides of base Dao functionality.</summary>
    Public Class GrupoEmpresaEmpresaDAO
        Inherits SD.LLBLGen.Pro.ORMSupportClasses.DaoBase

        ''' <summary>CTor</summary>
        Public Sub New()
            MyBase.New(CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "GrupoEmpresaEmpresaEntity", New CysaTo.FactoryClasses.GrupoEmpresaEmpresaEntityFactory())
        End Sub

        ''' <summary>CTor</summary>
        Friend Sub New(ByVal inheritanceInfoProviderToUse As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider, ByVal dqeToUse As SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase, ByVal typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
            MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
        End Sub

        ''' <summary>
        ''' Reads link rows narrowed by company, by group, or both. A Nothing instance adds no
        ''' condition for that side. With both instances and Filter all Nothing, the predicate is
        ''' empty and nothing narrows the read.
        ''' </summary>
        Public Overloads Function GetMulti( _
                    ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, _
                    ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, _
                    ByVal maxNumberOfItemsToReturn As Int64, _
                    ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, _
                    ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, _
                    ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression, _
                    ByVal empresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, _
                    ByVal grupoEmpresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, _
                    ByVal pageNumber As Integer, _
                    ByVal pageSize As Integer _
                    ) As Boolean
            ' Set before the read so new entities in collectionToFill are built by the caller's
            ' factory.
            MyBase.EntityFactoryToUse = entityFactoryToUse
            Dim bucket As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.GrupoEmpresaEmpresaEntity)
            ' The foreign key conditions are built first, and the caller's Filter is joined to
            ' them with AND. For example, company 7 plus a caller filter F gives Field1 = 7 AND F.
            Dim aggregateFilter As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, grupoEmpresaInstance, bucket)
            If Filter IsNot Nothing Then
                aggregateFilter.AddWithAnd(Filter)
            End If

            ' No relations or prefetch path are passed, so only columns of GrupoEmpresaEmpresa can
            ' appear in the filters.
            Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, aggregateFilter, Nothing, Nothing, Nothing, pageNumber, pageSize)
        End Function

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
            Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
        End Function

#Region "Custom DAO code"

        ''' <summary>
        ''' Deletes link rows for a company, a group, or one company-group pair, and returns the
        ''' count the base DeleteMulti reports. With both instances Nothing the filter has no
        ''' condition, so the delete is not narrowed to any company or group.
        ''' </summary>
        Public Overloads Function DeleteMulti( _
                    ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, _
                    ByVal empresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, _
                    ByVal grupoEmpresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity _
                     ) As Integer
            Dim bucket As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.GrupoEmpresaEmpresaEntity)
            Dim filter As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, grupoEmpresaInstance, bucket)
            Return MyBase.DeleteMulti(containingTransaction, filter)
        End Function


        ''' <summary>
        ''' Writes the changed fields of entityWithNewValues to every link row matching the foreign
        ''' key filter. Nothing for both instances leaves the filter without conditions, as in
        ''' DeleteMulti.
        ''' </summary>
        Public Overloads Function UpdateMulti( _
                    ByVal entityWithNewValues As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, _
                    ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, _
                    ByVal empresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, _
                    ByVal grupoEmpresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity _
                     ) As Integer

            Dim bucket As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.GrupoEmpresaEmpresaEntity)
            Dim filter As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, grupoEmpresaInstance, bucket)
            Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filter)
        End Function

#End Region

        ''' <summary>Creates a new IDbConnection object</summary>
        ''' <param name="transactionToUse">The Transaction to use for the connection to be created.</param>
        ''' <returns>IDbConnection reference, otherwise an ORMQueryExecutionException is thrown.</returns>
        Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As IDbConnection
            Return DbUtils.DetermineConnectionToUse(transactionToUse)
        End Function

        ''' <summary>Creates a new DbDataAdapter object</summary>
        ''' <returns>DbDataAdapter reference, otherwise an ORMQueryExecutionException is thrown.</returns>
        Protected Overrides Function CreateDataAdapter() As DbDataAdapter
            Return DbUtils.CreateDataAdapter()
        End Function

        ''' <summary>
        ''' Field positions are fixed. Index 1 is compared with Idempresa and index 0 with
        ''' IdgrupoEmpresa, so this depends on the field order of GrupoEmpresaEmpresaEntity. The
        ''' DirectCast calls require an EmpresaEntity and a GrupoEmpresaEntity; any other entity
        ''' type throws InvalidCastException.
        ''' </summary>
        Private Function CreateFilterUsingForeignKeys( _
                    ByVal empresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, _
                    ByVal grupoEmpresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, _
                    ByVal fieldsToReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields _
                   ) As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression
            ' Add combines predicates with AND. Company 7 and group 3 give Field1 = 7 AND Field0 =
            ' 3. With only the company given, the result is just Field1 = 7, and with neither the
            ' expression stays empty.
            Dim toReturn As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
            If empresaInstance IsNot Nothing Then
                toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(empresaInstance, EmpresaEntity).Idempresa))
            End If
            If grupoEmpresaInstance IsNot Nothing Then
                toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(0), ComparisonOperator.Equal, DirectCast(grupoEmpresaInstance, GrupoEmpresaEntity).IdgrupoEmpresa))
            End If

            Return toReturn
        End Function

    End Class


End Namespace
