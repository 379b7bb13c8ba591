Imports System
Imports System.Data
Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses

Namespace DaoClasses


	''' <summary>Generic DAO implementation for the ImportacionCampoTipoEntity. </summary>
	Public Class ImportacionCampoTipoDAO
		Inherits DaoBase
        

	    ''' <summary>CTor</summary>
		Public Sub New()
			' Binds this DAO to the SQL Server query engine and places ImportacionCampoTipoEntity
			' outside any inheritance hierarchy. The entity name string and the factory must refer
			' to the same entity.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine, InheritanceHierarchyType.None, "ImportacionCampoTipoEntity", New ImportacionCampoTipoEntityFactory())
		End Sub


		''' <summary>CTor, passing in a custom IInheritanceInfoProvider instance</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			' Friend, so only code in this assembly can substitute another query engine,
			' inheritance provider or factory.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
        


		''' <summary>Generic function which will return a typed datatable. The datatable will contain all field definitions of the entity
		''' which was passed in.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, if any. ex.: CustomerFieldIndex.Name Asc.</param>
		''' <param name="selectFilter">Predicate or predicate expression which should be used as the where clause.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <param name="pageNumber">The page number to retrieve. Page 1 is the first page, e.g. rows 1-10 if page size is 10</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>Datatable object with the records requested</returns>
		Public Overridable Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			' The relations are only needed when selectFilter or sortClauses use fields of other
			' entities.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

        
		''' <summary>Retrieves a set of entities from the persistent storage, using the entity instance passed in as a filter specification. The entity 
		''' instance passed in is the target for a relation between the entity to be retrieved, and the entity passed in. Only if this parent has a row,
		''' the related entities will be retrieved in the collection passed in. If specific fields are set in the parentEntity, only that part of the relation
		''' will be used. </summary>
		''' <param name="collectionToFill">EntityCollection object to fill with the entities which are related to the ImportacionTipo entity passed in.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, if any. ex.: CustomerFieldIndex.Name Asc.</param>
		''' <param name="entityFactoryToUse">Factory to use to produce the new entity(-ies) to add to the collection to fill. If not specified,
		''' the factory in the collection object is used. </param>
		''' <param name="importacionTipoInstance">The parent ImportacionTipo entity instance to use as a filter for the ImportacionCampoTipoEntity objects to return in the collection.</param>
		''' <param name="containingTransaction">The transaction object the action should participate in. Pass in Nothing if action is not part of a transaction.</param>
		''' <param name="pageNumber">The page number to retrieve. 1 is the first page</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingImportacionTipoCollectionViaImportacionCampo(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, importacionTipoInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			Dim fieldsOfPkSide As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ImportacionCampoTipoEntity)
			Dim relations As RelationCollection = New RelationCollection()
			' The join chain runs from ImportacionCampoTipo to ImportacionCampo to
			' ImportacionTipo. "ImportacionCampo_" ends this relation and starts the next one, and
			' both must stay equal for the two joins to share the same ImportacionCampo rows.
			relations.Add(ImportacionCampoTipoEntity.Relations.ImportacionCampoEntityUsingIdImportacionCampoTipo, "ImportacionCampo_")
			' The ImportacionTipo end is left unaliased, so a filter on an unaliased
			' ImportacionTipo field refers to this join.
			relations.Add(ImportacionCampoEntity.Relations.ImportacionTipoEntityUsingIdImportacionTipo, "ImportacionCampo_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' No compare value is passed, so Fields(0) of importacionTipoInstance must already
			' hold the ImportacionTipo key. A Nothing instance throws here, before any query.
			filter.Add(New FieldCompareValuePredicate(importacionTipoInstance.Fields(0), ComparisonOperator.Equal))
			' pageNumber counts from 1. For example, page 2 with pageSize 25 returns rows 26 to
			' 50.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves a set of entities from the persistent storage, using the entity instance passed in as a filter specification. The entity 
		''' instance passed in is the target for a relation between the entity to be retrieved, and the entity passed in. Only if this parent has a row,
		''' the related entities will be retrieved in the collection passed in. If specific fields are set in the parentEntity, only that part of the relation
		''' will be used. </summary>
		''' <param name="collectionToFill">EntityCollection object to fill with the entities which are related to the ImportacionTipo entity passed in.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, if any. ex.: CustomerFieldIndex.Name Asc.</param>
		''' <param name="entityFactoryToUse">Factory to use to produce the new entity(-ies) to add to the collection to fill. If not specified,
		''' the factory in the collection object is used. </param>
		''' <param name="importacionTipoInstance">The parent ImportacionTipo entity instance to use as a filter for the ImportacionCampoTipoEntity objects to return in the collection.</param>
		''' <param name="containingTransaction">The transaction object the action should participate in. Pass in Nothing if action is not part of a transaction.</param>
		''' <param name="prefetchPathToUse">The instance which already contains the prefetch path elements (details of which prefetch paths to follow). For more information
		''' see the help file under topic 'Prefetch Path'</param>
		Public Function GetMultiUsingImportacionTipoCollectionViaImportacionCampo(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, importacionTipoInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsOfPkSide As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ImportacionCampoTipoEntity)
			Dim relations As RelationCollection = New RelationCollection()
			' This relation setup must match the paged overload above, or the two overloads will
			' disagree for the same ImportacionTipo.
			relations.Add(ImportacionCampoTipoEntity.Relations.ImportacionCampoEntityUsingIdImportacionCampoTipo, "ImportacionCampo_")
			relations.Add(ImportacionCampoEntity.Relations.ImportacionTipoEntityUsingIdImportacionTipo, "ImportacionCampo_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The same rule applies as in the paged overload: Fields(0) carries the key value, and
			' a Nothing instance throws.
			filter.Add(New FieldCompareValuePredicate(importacionTipoInstance.Fields(0), ComparisonOperator.Equal))
			' Instead of paging, this overload loads the related entities named in
			' prefetchPathToUse for each fetched ImportacionCampoTipo.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		#Region "Included Code"

		''' <summary>Determines what connection to pass to the DbCommand Database implementation. If the optional transaction in transactionToUse is
		''' not Nothing, the connection of this transaction is returned. Otherwise a new instance of the connection is returned,
		''' set with the right connection string.</summary>
		''' <param name="transactionToUse">Transaction encapsulation object to use to pass to the Database implementation. If not specified, pass in Nothing.</param>
		Protected Overrides Function DetermineConnectionToUse(transactionToUse As ITransaction) As IDbConnection
			' The connection rule is kept in DbUtils and shared by every DAO class here.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a new Database specific implementation of the DataAdapter object</summary>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function
		#End Region

	End Class

End Namespace
