Imports System
Imports System.Data
Imports System.Data.Common
Imports System.ComponentModel
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace DaoClasses
	''' <summary>DAO class for the table ImportacionTipo. </summary>
	Public Class ImportacionTipoDAO
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.DaoBase

		''' <summary>CTor</summary>
		Public Sub New()
			' Wires this DAO to the SQL Server query engine, with no inheritance hierarchy and the
			' ImportacionTipo entity factory, so every query built here is generated as SQL Server
			' SQL for the ImportacionTipo table.
			MyBase.New(HelperClasses.InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None, "ImportacionTipoEntity", New FactoryClasses.ImportacionTipoEntityFactory())
		End Sub

		''' <summary>CTor</summary>
		''' <param name="inheritanceInfoProviderToUse">The inheritance info provider to use.</param>
		''' <param name="dqeToUse">The dynamic query engine to use.</param>
		''' <param name="typeOfInheritance">The type of inheritance.</param>
		''' <param name="entityName">Name of the entity.</param>
		''' <param name="entityFactory">The entity factory.</param>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider, ByVal dqeToUse As SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase, ByVal typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			' Friend, so only code in this assembly can swap the query engine, inheritance info or
			' factory, for example in a subclass that targets another setup.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Gets all ImportacionTipoEntity objects which are related via a relation of type 'n:1' with the passed in ImportacionAplicacionEntity. </summary>
		''' <param name="containingTransaction">The transaction in the scope of which this operation has to be performed. Is null if the operation shouldn't be performed in a transaction</param>
		''' <param name="collectionToFill">EntityCollection to fill with the resultset</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When set to 0, the resultset isn't limited. When a page is specified, the limit is applied to the page, not the total resultset.</param>
		''' <param name="sortClauses">A collection of sort statements which will be used to sort the returned elements. Is allowed to be Nothing</param>
		''' <param name="entityFactoryToUse">The factory instance to use for creating new entities in the database. If a custom or prefetch entity factory is passed in here, it is not used to produce objects, instead the default entity factory is used for each type of entity</param>
		''' <param name="Filter">Extra filter to limit the number of results matching the expression value.</param>
		''' <param name="importacionAplicacionInstance">ImportacionAplicacionEntity instance to be used as a filter in the WHERE clause</param>
		''' <param name="pageNumber">The page number to retrieve. When set to 0, the entire set will be returned.</param>
		''' <param name="pageSize">Represents the maximum number of elements that a page can contain. When set to 0 the resultset isn't limited.</param>
		''' <returns>True if the gets were successfully refetched, false otherwise</returns>
		Public Overloads Function GetMulti(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As System.Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression, ByVal importacionAplicacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This is stored on the DAO instance rather than passed with the query, so it still
			' applies to later calls made through the same DAO object.
			Me.EntityFactoryToUse = entityFactoryToUse
			' Used only so CreateFilterUsingForeignKeys can look up the foreign key field by
			' position in the ImportacionTipo field set.
			Dim fieldsToRetrieve As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(Enumerations.EntityType.ImportacionTipoEntity)
			' With no application instance this is an empty predicate expression, so only Filter
			' limits the rows; with both Nothing every ImportacionTipo row is fetched.
			Dim selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = CreateFilterUsingForeignKeys(importacionAplicacionInstance, fieldsToRetrieve)
			' Filter is joined with AND, so it can only narrow the application match, never widen
			' it.
			If Not Filter Is Nothing Then
				selectFilter.AddWithAnd(Filter)
			End If
			' Paging arguments go last; with pageNumber 0 the whole set is returned and
			' maxNumberOfItemsToReturn is the only limit.
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, selectFilter, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in a datatable all DataRows with a projection on a set of fields (InclusionList), which are specified by a filter, a relations collection, it's possible to specify aliases, and  specify a parameter group other than the primary target table to project out on. Only rows which satisfy the filter and are joined with the specified relations are returned.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When set to 0, the resultset isn't limited. When a page is specified, the limit is applied to the page, not the total resultset. </param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset, when sorting is requested. Pass Nothing, or an empty sort object when no sorting is required</param>
		''' <param name="selectFilter">Predicate expression which holds the filter for the set to retrieve. Pass Nothing if no filter is needed.</param>
		''' <param name="relations">The relations collection which holds the necessary relations between the entities used in the expressions, sort clauses and/or filter.</param>
		''' <param name="pageNumber">The page number to retrieve. When set to 0, the entire set will be returned.</param>
		''' <param name="pageSize">Represents the maximum number of elements that a page can contain. When set to 0 the resultset isn't limited.</param>
		''' <returns>A DataTable object with the DataRows which were retrieved</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As System.Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As System.Data.DataTable
			' Overridable so a subclass can change how the projection is fetched; all arguments
			' are handed on unchanged.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Gets all ImportacionTipoEntity objects which are related via a relation of type 'm:n' with the passed in ImportacionCampoTipoEntity.</summary>
		''' <param name="containingTransaction">The transaction in the scope of which this operation has to be performed. Is Nothing if the operation shouldn't be performed in a transaction</param>
		''' <param name="collectionToFill">EntityCollection to fill with the resultset</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When set to 0, the resultset isn't limited. When a page is specified, the limit is applied to the page, not the total resultset.</param>
		''' <param name="sortClauses">A collection of sort statements which will be used to sort the returned elements. Is allowed to be Nothing</param>
		''' <param name="entityFactoryToUse">The factory instance to use for creating new entities in the database. If a custom or prefetch entity factory is passed in here, it is not used to produce objects, instead the default entity factory is used for each type of entity</param>
		''' <param name="importacionCampoTipoInstance">importacionCampoTipoInstance's PK value(s) are used as a look-up value in the query.</param>
		''' <param name="pageNumber">The page number to retrieve. When set to 0, the entire set will be returned.</param>
		''' <param name="pageSize">Represents the maximum number of elements that a page can contain. When set to 0 the resultset isn't limited.</param>
		''' <returns>True if the gets were successfully refetched, false otherwise</returns>
		Public Function GetMultiUsingImportacionCampoTipoCollectionViaImportacionCampo(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As System.Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal importacionCampoTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' create the relationcollection to join both entities
			Dim relations As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			Dim resultFields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(Enumerations.EntityType.ImportacionTipoEntity)
			relations = New RelationCollection()
			' The "ImportacionCampo_" alias names the linking entity; the next join must start
			' from the same alias so both joins go through one ImportacionCampo instance.
			relations.Add(ImportacionTipoEntity.Relations.ImportacionCampoEntityUsingIdImportacionTipo, "ImportacionCampo_")

			' The empty end alias leaves ImportacionCampoTipo unaliased, which is what lets the
			' unaliased field in the filter below match it. JoinHint.None keeps a plain join, so
			' ImportacionTipo rows with no linking ImportacionCampo are never returned.
			relations.Add(ImportacionCampoEntity.Relations.ImportacionCampoTipoEntityUsingIdImportacionCampoTipo, "ImportacionCampo_", String.Empty, JoinHint.None)

			Dim selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New PredicateExpression()
			' The two-argument predicate compares against the value the field currently holds in
			' the passed instance, so that field must be filled in first. Fields(0) is
			' dereferenced without a check, so importacionCampoTipoInstance must not be Nothing.
			selectFilter.Add(New FieldCompareValuePredicate(importacionCampoTipoInstance.Fields(0), ComparisonOperator.Equal))
			' This overload pages the result; the one below takes a prefetch path instead and
			' offers no paging.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Gets all ImportacionTipoEntity objects which are related via a relation of type 'm:n' with the passed in ImportacionCampoTipoEntity.</summary>
		''' <param name="containingTransaction">The transaction in the scope of which this operation has to be performed. Is Nothing if the operation shouldn't be performed in a transaction</param>
		''' <param name="collectionToFill">EntityCollection to fill with the resultset</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When set to 0, the resultset isn't limited. When a page is specified, the limit is applied to the page, not the total resultset.</param>
		''' <param name="sortClauses">A collection of sort statements which will be used to sort the returned elements. Is allowed to be Nothing</param>
		''' <param name="entityFactoryToUse">The factory instance to use for creating new entities in the database. If a custom or prefetch entity factory is passed in here, it is not used to produce objects, instead the default entity factory is used for each type of entity</param>
		''' <param name="importacionCampoTipoInstance">importacionCampoTipoInstance's PK value(s) are used as a look-up value in the query.</param>
		''' <param name="prefetchPathToUse">The path to the entity type (or cycle) to prefetch, calculated into the pathToUse of the prefetch factory</param>
		''' <returns>True if the gets were successfully refetched, false otherwise</returns>
		Public Function GetMultiUsingImportacionCampoTipoCollectionViaImportacionCampo(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As System.Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal importacionCampoTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' create the relationcollection to join both entities
			Dim relations As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			Dim resultFields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(Enumerations.EntityType.ImportacionTipoEntity)
			relations = New RelationCollection()
			' Same alias as the next join, for the reason given in the paged overload.
			relations.Add(ImportacionTipoEntity.Relations.ImportacionCampoEntityUsingIdImportacionTipo, "ImportacionCampo_")

			relations.Add(ImportacionCampoEntity.Relations.ImportacionCampoTipoEntityUsingIdImportacionCampoTipo, "ImportacionCampo_", String.Empty, JoinHint.None)

			Dim selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New PredicateExpression()
			' importacionCampoTipoInstance must not be Nothing and must already hold the value of
			' its first field.
			selectFilter.Add(New FieldCompareValuePredicate(importacionCampoTipoInstance.Fields(0), ComparisonOperator.Equal))
			' Related entities named in prefetchPathToUse are fetched along with the matching
			' rows.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Deletes entities directly (no fetch is used to find the entities to delete), using a relation of type 'n:1' with the passed in ImportacionAplicacionEntity.</summary>
		''' <param name="containingTransaction">The transaction in the scope of which this operation has to be performed. Is null if the operation shouldn't be performed in a transaction</param>
		''' <param name="importacionAplicacionInstance">ImportacionAplicacionEntity to be used as a filter in the WHERE clause</param>
		''' <returns>Amount of deleted rows. The method will return a positive number if succeeded, 0 if no rows are deleted (zero rows affected) or a negative number if something went wrong.</returns>
		Public Overloads Function DeleteMulti(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal importacionAplicacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Integer
			Dim selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression
			Dim fieldsToDelete As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(Enumerations.EntityType.ImportacionTipoEntity)

			' With importacionAplicacionInstance Nothing the filter is empty, so nothing limits
			' the delete to one application.
			selectFilter = CreateFilterUsingForeignKeys(importacionAplicacionInstance, fieldsToDelete)
			' Rows are deleted directly by filter, without loading them first.
			Return MyBase.DeleteMulti(containingTransaction, selectFilter)
		End Function

		''' <summary>Updates entities directly (no fetch is used to find the entities to update), using a relation of type 'n:1' with the passed in ImportacionAplicacionEntity.</summary>
		''' <param name="entityWithNewValues">Entity to read the new values from for the entities to update.</param>
		''' <param name="containingTransaction">The transaction in the scope of which this operation has to be performed. Is null if the operation shouldn't be performed in a transaction</param>
		''' <param name="importacionAplicacionInstance">ImportacionAplicacionEntity to be used as a filter in the WHERE clause</param>
		''' <returns>Amount of updated rows. The method will return a positive number if succeeded, 0 if no rows are updated (zero rows affected) or a negative number if something went wrong.</returns>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal importacionAplicacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Integer
			Dim fieldsToUpdate As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(Enumerations.EntityType.ImportacionTipoEntity)

			' With importacionAplicacionInstance Nothing the filter is empty, so nothing limits
			' the update to one application.
			Dim selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = CreateFilterUsingForeignKeys(importacionAplicacionInstance, fieldsToUpdate)
			' Values from entityWithNewValues are applied directly by filter, without loading the
			' matching rows first.
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, selectFilter)
		End Function

#Region "DAO Utility methods"
		''' <summary>Determines what connection to use in a new call. This can be the ambient connection or through the pool</summary>
		''' <param name="transactionToUse">A transaction object if the action to be performed using the conncetion is involved in a transaction or Nothing otherwise</param>
		''' <returns>The connection to use in the action or Nothing if an implosive connection is created on the method's exit</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As System.Data.IDbConnection
			' Delegates to DbUtils so every DAO picks its connection in the same way, reusing the
			' transaction's connection when one is given.
			Return HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a new, SD.LLBLGen.Pro.ORMSupportClasses specific DataAdapter object which is initialized to use a transaction, if supplied, otherwise create it without transaction support</summary>
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			' Delegates to DbUtils so the adapter type comes from one shared place for all DAOs.
			Return HelperClasses.DbUtils.CreateDataAdapter()
		End Function

		''' <summary>Creates the filter, using the foreign keys in the entity passed, so the filter works within the entity passed on the resultset of entities to fetch.</summary>
		''' <param name="importacionAplicacionInstance">Entity to use in filter</param>
		''' <param name="fieldsToReturn">The fields to return.</param>
		Private Function CreateFilterUsingForeignKeys(ByVal importacionAplicacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal fieldsToReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression
			' Returning an empty expression rather than Nothing lets callers always call
			' AddWithAnd on the result.
			Dim selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New PredicateExpression()

			' Only the application instance is checked for Nothing; without it no application
			' predicate is added.
			If Not importacionAplicacionInstance Is Nothing Then
				' Index 1 is taken as the ImportacionTipo column that holds the application id, so
				' the field order of the entity field set must not change. DirectCast throws if
				' the IEntity passed is not an ImportacionAplicacionEntity.
				selectFilter.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(importacionAplicacionInstance, CysaTo.EntityClasses.ImportacionAplicacionEntity).IdimportacionAplicacion))
			End If
			' Callers may add further predicates to this expression with AND.
			Return selectFilter
		End Function

#End Region

	End Class
End Namespace
