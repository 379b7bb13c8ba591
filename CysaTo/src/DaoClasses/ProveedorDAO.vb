Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Data.Common

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses


Namespace DaoClasses

	''' <summary>DAO class for the Proveedor Entity. This class is implementing several Get Multi methods which are not standard.</summary>
	Public Class ProveedorDAO
		Inherits DaoBase

		''' <summary> CTor</summary>
		Public Sub New()
			' The entity name string and the factory passed here must both describe
			' ProveedorEntity. InheritanceHierarchyType.None tells the base that this entity is
			' not part of an inheritance hierarchy.
			Me.New(InheritanceInfoProviderSingleton.GetInstance(), New DynamicQueryEngine(), InheritanceHierarchyType.None, "ProveedorEntity", New ProveedorEntityFactory())
		End Sub


		''' <summary> CTor</summary>
		''' <param name="inheritanceInfoProviderToUse">The IInheritanceInfoProvider instance to use as the inheritance info provider inside the DQE to use.</param>
		''' <param name="entityFactory">The IEntityFactory to use.</param>
		''' <param name="dqeToUse">The DQE to use.</param>
		''' <param name="typeOfInheritance">Inheritance hierarchy type.</param>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' All five arguments go to the base unchanged. Friend scope means only code in this
			' assembly can supply a different query engine or factory.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub


#Region "Custom DAO code"

		''' <summary>
		''' Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the filter specified.
		''' </summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="Filter">Filter to use which will be added to filter created by relations-methods.</param>
		''' <param name="empresaInstance">EntityInstance to use for filter creation based on relations.</param>
		''' <param name="importacionInstance">EntityInstance to use for filter creation based on relations.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This assignment sets state on the DAO instance, not on the call. The factory stays
			' in effect for any later fetch made through this same DAO object.
			Me.EntityFactoryToUse = entityFactoryToUse
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			' The foreign-key conditions are built first. If both instances are Nothing they add
			' no restriction and only Filter narrows the result.
			Dim ownPredicate As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, importacionInstance, fieldsToReturn)
			If Filter IsNot Nothing Then
				' AddWithAnd means a row must pass both the foreign-key conditions and the
				' caller's filter. When Filter is Nothing only the foreign-key conditions apply.
				ownPredicate.AddWithAnd(Filter)
			End If
			' The combined predicate is the only restriction passed. Paging and the item limit go
			' to the base unchanged.
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, ownPredicate, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function


		''' <summary>
		''' Retrieves in a DataTable all entities which match the filter and have values for the fields specified. This method provides you with an easy way to fetch lookup values e.g. those used in comboboxes.  Use the pageNumber and pageSize parameter to get a page of data in a large set of data.
		''' </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="selectFilter">The filter. Specify the filter to use when selecting the data</param>
		''' <param name="relations">Instead of specifying a filter, specifying relations between the Proveedor Entity and other entities is also allowed.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>All entities which match the filter and have values for the fields specified, in a DataTable</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' This is Overridable, so a derived DAO can change the table fetch. Here every
			' argument goes to the base unchanged, and a relations collection may stand in for a
			' filter.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity apunteEstatusInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the ApunteEstatusEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="apunteEstatusInstance">EntityInstance which refers to the ApunteEstatusEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingApunteEstatusCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteEstatusInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The supplier is joined to Apunte rows through their supplier key, and that side gets
			' the alias Apunte_. The next join must start from the same alias to reuse this row.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' The start alias Apunte_ chains the status join onto the Apunte row above. The target
			' stays unaliased (String.Empty) because the filter field from the instance carries no
			' alias.
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The two-argument FieldCompareValuePredicate takes its value from the field itself,
			' here the first field of apunteEstatusInstance. The instance must not be Nothing, or
			' .Fields throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

			' The paged overload is used. The join pairs each supplier with every Apunte row that
			' matches the status.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity apunteEstatusInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the ApunteEstatusEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="apunteEstatusInstance">EntityInstance which refers to the ApunteEstatusEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingApunteEstatusCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteEstatusInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The join path is the same as in the paged variant. The alias Apunte_ names the
			' Apunte side so the status join below can start from it.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' The status join hangs off Apunte_, and the status table itself is left unaliased so
			' the unaliased filter field below can reach it.
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value compared is the current first field of apunteEstatusInstance. Set that
			' field before calling, and never pass Nothing here.
			filter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch overload is used instead of paging. A Nothing prefetch path skips
			' prefetching, as the parameter documentation states.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Plan using the referenced collection: the ProveedorEntity apunteTipoInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Plan_ will be the alias the ApunteTipoEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="apunteTipoInstance">EntityInstance which refers to the ApunteTipoEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingApunteTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' This path goes through Plan, not Apunte: suppliers are joined to their Plan rows by
			' supplier key, aliased Plan_.
			relations.Add(ProveedorEntity.Relations.PlanEntityUsingIdproveedor, "Plan_")
			' Starting from Plan_ ties the type to the same Plan row. JoinHint.None requests no
			' outer join, so suppliers without such a Plan row drop out.
			relations.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The first field of apunteTipoInstance supplies the value. A Nothing instance throws
			' before any query runs.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant of the Plan-based type lookup.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Plan using the referenced collection: the ProveedorEntity apunteTipoInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Plan_ will be the alias the ApunteTipoEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="apunteTipoInstance">EntityInstance which refers to the ApunteTipoEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingApunteTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' This is the same Plan path as the paged variant, aliased Plan_ so the second join
			' can chain from it.
			relations.Add(ProveedorEntity.Relations.PlanEntityUsingIdproveedor, "Plan_")
			' The type table is joined from Plan_ and left unaliased to match the filter field's
			' missing alias.
			relations.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The comparison uses whatever value the instance's first field currently holds.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch variant passes the path on, and Nothing means no prefetch.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity apunteTipoInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the ApunteTipoEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="apunteTipoInstance">EntityInstance which refers to the ApunteTipoEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingApunteTipoCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' This reaches the type through Apunte rather than Plan, so the results can differ
			' from GetMultiUsingApunteTipoCollectionViaPlan for the same instance.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' The Apunte_ start alias links the type to the supplier's own Apunte rows, and the
			' unaliased target matches the filter field.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The instance's first field provides the value. The instance must not be Nothing.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity apunteTipoInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the ApunteTipoEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="apunteTipoInstance">EntityInstance which refers to the ApunteTipoEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingApunteTipoCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The Apunte path is aliased Apunte_, as in the paged overload above.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' The type join chains from Apunte_, with the target left unaliased for the filter.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value comes from the instance's first field at call time.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' This is the prefetch variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Plan using the referenced collection: the ProveedorEntity clienteInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Plan_ will be the alias the ClienteEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="clienteInstance">EntityInstance which refers to the ClienteEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingClienteCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' Suppliers are linked to clients through shared Plan rows, and the Plan side is
			' aliased Plan_.
			relations.Add(ProveedorEntity.Relations.PlanEntityUsingIdproveedor, "Plan_")
			' The client join starts at Plan_, so a supplier matches only when one of its Plan
			' rows points at the client.
			relations.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The first field of clienteInstance is compared. Passing Nothing throws
			' NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant. The join pairs a supplier with each Plan row shared with
			' the client.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Plan using the referenced collection: the ProveedorEntity clienteInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Plan_ will be the alias the ClienteEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="clienteInstance">EntityInstance which refers to the ClienteEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingClienteCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The Plan path is aliased Plan_, the same as the paged overload.
			relations.Add(ProveedorEntity.Relations.PlanEntityUsingIdproveedor, "Plan_")
			' The client table is joined from Plan_ and left unaliased to match the filter field.
			relations.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value comes from the instance's first field.
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' This is the prefetch variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity clienteInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the ClienteEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="clienteInstance">EntityInstance which refers to the ClienteEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingClienteCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' Here the client link goes through Apunte rows instead of Plan rows, aliased Apunte_.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' Chaining from Apunte_ requires the same Apunte row to carry both the supplier and
			' the client.
			relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The first field of clienteInstance supplies the compared value.
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity clienteInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the ClienteEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="clienteInstance">EntityInstance which refers to the ClienteEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingClienteCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The Apunte path is aliased Apunte_.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' The client join starts from Apunte_, with the target unaliased.
			relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value is read from the instance's first field.
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' This is the prefetch variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Plan using the referenced collection: the ProveedorEntity empresaInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Plan_ will be the alias the EmpresaEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="empresaInstance">EntityInstance which refers to the EmpresaEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingEmpresaCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' This is the company reached through Plan rows. Unlike CreateFilterUsingForeignKeys
			' it does not use the supplier's own company column.
			relations.Add(ProveedorEntity.Relations.PlanEntityUsingIdproveedor, "Plan_")
			' The company join chains from Plan_, so the Plan row decides the company, not the
			' supplier row.
			relations.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The first field of empresaInstance is compared. A Nothing instance throws here,
			' whereas GetMulti accepts Nothing for empresaInstance.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Plan using the referenced collection: the ProveedorEntity empresaInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Plan_ will be the alias the EmpresaEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="empresaInstance">EntityInstance which refers to the EmpresaEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingEmpresaCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The Plan path is aliased Plan_.
			relations.Add(ProveedorEntity.Relations.PlanEntityUsingIdproveedor, "Plan_")
			' The company table is joined from Plan_ and left unaliased for the filter.
			relations.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value comes from the instance's first field at call time.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' This is the prefetch variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity empresaInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the EmpresaEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="empresaInstance">EntityInstance which refers to the EmpresaEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingEmpresaCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' This is the company reached through Apunte rows, so a supplier matches when any of
			' its Apunte rows names the company.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' Chaining from Apunte_ ties the company to the same Apunte row as the supplier.
			relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The first field of empresaInstance is compared. The instance must not be Nothing.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity empresaInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the EmpresaEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="empresaInstance">EntityInstance which refers to the EmpresaEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingEmpresaCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The Apunte path is aliased Apunte_.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' The company join starts from Apunte_ with an unaliased target.
			relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value is read from the instance's first field.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' This is the prefetch variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity entidadInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the EntidadEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="entidadInstance">EntityInstance which refers to the EntidadEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingEntidadCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The Entidad link uses the destination key of the Apunte row.
			' GetMultiUsingEntidadCollectionViaApunte_ uses the origin key instead.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' EntidadEntityUsingIdentidadDestino chains from Apunte_, so only Apunte rows whose
			' destination is the entity count.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The first field of entidadInstance supplies the value. Passing Nothing throws.
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity entidadInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the EntidadEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="entidadInstance">EntityInstance which refers to the EntidadEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingEntidadCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' This is the destination-key path through Apunte_, the same as the paged overload.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' The destination join is chained from Apunte_, with the target unaliased.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value comes from the instance's first field.
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' This is the prefetch variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Plan using the referenced collection: the ProveedorEntity entidadInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Plan_ will be the alias the EntidadEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="entidadInstance">EntityInstance which refers to the EntidadEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingEntidadCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' This is the Entidad reached through Plan rows, aliased Plan_.
			relations.Add(ProveedorEntity.Relations.PlanEntityUsingIdproveedor, "Plan_")
			' The Plan row's destination key decides the match, which chains from Plan_.
			relations.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The first field of entidadInstance is compared. The instance must not be Nothing.
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Plan using the referenced collection: the ProveedorEntity entidadInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Plan_ will be the alias the EntidadEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="entidadInstance">EntityInstance which refers to the EntidadEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingEntidadCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The Plan path is aliased Plan_.
			relations.Add(ProveedorEntity.Relations.PlanEntityUsingIdproveedor, "Plan_")
			' The destination join is chained from Plan_, with the target unaliased.
			relations.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value is read from the instance's first field.
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' This is the prefetch variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity entidadInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the EntidadEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="entidadInstance">EntityInstance which refers to the EntidadEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingEntidadCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The trailing underscore in the method name separates this origin-key path from the
			' destination-key path of the same name without it.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' EntidadEntityUsingIdentidadOrigen matches Apunte rows whose origin, not destination,
			' is the entity.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The first field of entidadInstance supplies the value. Passing Nothing throws.
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity entidadInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the EntidadEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="entidadInstance">EntityInstance which refers to the EntidadEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingEntidadCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' This is the origin-key path through Apunte_.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' The origin join chains from Apunte_, with the target unaliased.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value comes from the instance's first field.
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' This is the prefetch variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity importacionInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the ImportacionEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="importacionInstance">EntityInstance which refers to the ImportacionEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingImportacionCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' Import batches are reached through Apunte rows here. The batch filter in
			' CreateFilterUsingForeignKeys uses the supplier's own column instead.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' The IdImpExt key on the Apunte row links to the batch, chained from Apunte_.
			relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The first field of importacionInstance is compared. The instance must not be
			' Nothing.
			filter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity importacionInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the ImportacionEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="importacionInstance">EntityInstance which refers to the ImportacionEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingImportacionCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The Apunte path is aliased Apunte_.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' The batch join chains from Apunte_, with the target unaliased.
			relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value is read from the instance's first field.
			filter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			' This is the prefetch variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity planInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the PlanEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="planInstance">EntityInstance which refers to the PlanEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingPlanCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' Plans are reached through Apunte rows, aliased Apunte_. There is no direct
			' supplier-to-Plan filter in this method.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' The plan key on the Apunte row picks the Plan, chained from Apunte_.
			relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The first field of planInstance supplies the value. Passing Nothing throws.
			filter.Add(New FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Apunte using the referenced collection: the ProveedorEntity planInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Apunte_ will be the alias the PlanEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="planInstance">EntityInstance which refers to the PlanEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingPlanCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The Apunte path is aliased Apunte_.
			relations.Add(ProveedorEntity.Relations.ApunteEntityUsingIdproveedor, "Apunte_")
			' The Plan join starts from Apunte_, with the target unaliased.
			relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value comes from the instance's first field.
			filter.Add(New FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))

			' This is the prefetch variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Plan using the referenced collection: the ProveedorEntity planFrecuenciaTipoInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Plan_ will be the alias the PlanFrecuenciaTipoEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="planFrecuenciaTipoInstance">EntityInstance which refers to the PlanFrecuenciaTipoEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planFrecuenciaTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The frequency type is reached through Plan rows, aliased Plan_.
			relations.Add(ProveedorEntity.Relations.PlanEntityUsingIdproveedor, "Plan_")
			' The frequency type join chains from Plan_ and is left unaliased for the filter.
			relations.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The first field of planFrecuenciaTipoInstance is compared. The instance must not be
			' Nothing.
			filter.Add(New FieldCompareValuePredicate(planFrecuenciaTipoInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with Plan using the referenced collection: the ProveedorEntity planFrecuenciaTipoInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.Plan_ will be the alias the PlanFrecuenciaTipoEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="planFrecuenciaTipoInstance">EntityInstance which refers to the PlanFrecuenciaTipoEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planFrecuenciaTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The Plan path is aliased Plan_.
			relations.Add(ProveedorEntity.Relations.PlanEntityUsingIdproveedor, "Plan_")
			' The frequency type join starts from Plan_.
			relations.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value is read from the instance's first field.
			filter.Add(New FieldCompareValuePredicate(planFrecuenciaTipoInstance.Fields(0), ComparisonOperator.Equal))

			' This is the prefetch variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with UsuarioCamposProveedorMasterProveedor using the referenced collection: the ProveedorEntity usuarioCamposProveedorMasterInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.UsuarioCamposProveedorMasterProveedor_ will be the alias the UsuarioCamposProveedorMasterProveedorEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="usuarioCamposProveedorMasterInstance">EntityInstance which refers to the UsuarioCamposProveedorMasterEntity instance which is to be used as a filter.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioCamposProveedorMasterInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The link table UsuarioCamposProveedorMasterProveedor is joined by supplier key and
			' aliased with its own name plus an underscore.
			relations.Add(ProveedorEntity.Relations.UsuarioCamposProveedorMasterProveedorEntityUsingIdproveedor, "UsuarioCamposProveedorMasterProveedor_")
			' The master join starts from that link alias, so the supplier and the master must
			' share one link row.
			relations.Add(UsuarioCamposProveedorMasterProveedorEntity.Relations.UsuarioCamposProveedorMasterEntityUsingIdusuarioCamposProveedorMaster, "UsuarioCamposProveedorMasterProveedor_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The first field of usuarioCamposProveedorMasterInstance supplies the value. Passing
			' Nothing throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(usuarioCamposProveedorMasterInstance.Fields(0), ComparisonOperator.Equal))

			' This is the paged variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in the calling ProveedorCollection object all ProveedorEntity objects found in the persistent storage, using the sort clauses specified in sortClauses. It uses the relation with UsuarioCamposProveedorMasterProveedor using the referenced collection: the ProveedorEntity usuarioCamposProveedorMasterInstance objects of this referenced collection will be numbered -instance_#, with instance_ the alias name set in it and # a sequence number starting with 1. ProveedorEntity.UsuarioCamposProveedorMasterProveedor_ will be the alias the UsuarioCamposProveedorMasterProveedorEntity objects referenced have. It will be used in the filter expression if specified</summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return. When set to 0, the retrieval will return all objects found in the persistent storage medium. Be aware that fetching all entities can be an expensive operation.</param>
		''' <param name="sortClauses">A SortExpression object which indicates the way the resultset has to be sorted.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="usuarioCamposProveedorMasterInstance">EntityInstance which refers to the UsuarioCamposProveedorMasterEntity instance which is to be used as a filter.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this query. PrefetchPath objects can be build manually or by using PrefetchPathFactory or directly retrieved from the entity. Set to null to omit prefetching and handle this via additional queries.</param>
		Public Function GetMultiUsingUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioCamposProveedorMasterInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			Dim relations As RelationCollection = New RelationCollection
			' The link table is aliased UsuarioCamposProveedorMasterProveedor_, as in the paged
			' overload.
			relations.Add(ProveedorEntity.Relations.UsuarioCamposProveedorMasterProveedorEntityUsingIdproveedor, "UsuarioCamposProveedorMasterProveedor_")
			' The master join chains from the link alias, with the target unaliased.
			relations.Add(UsuarioCamposProveedorMasterProveedorEntity.Relations.UsuarioCamposProveedorMasterEntityUsingIdusuarioCamposProveedorMaster, "UsuarioCamposProveedorMasterProveedor_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' The value comes from the instance's first field at call time.
			filter.Add(New FieldCompareValuePredicate(usuarioCamposProveedorMasterInstance.Fields(0), ComparisonOperator.Equal))

			' This is the prefetch variant.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Deletes entities from the The ProveedorEntity DB table which matches the facets specified and the extra filter.
		''' </summary>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="empresaInstance">EntityInstance to use for filter creation based on relations.</param>
		''' <param name="importacionInstance">EntityInstance to use for filter creation based on relations.</param>
		''' <returns>The number of deleted entities.</returns>
		Public Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			' This filter comes only from the two instances. With both Nothing it is empty, so
			' every row in the supplier table qualifies for deletion.
			Dim ownPredicate As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, importacionInstance, fieldsToReturn)
			' The base call returns the number of deleted rows. The transaction decides whether
			' the delete joins a larger unit of work.
			Return MyBase.DeleteMulti(containingTransaction, ownPredicate)
		End Function

		''' <summary> Updates a set of entities which match the filter in the context of the containing transaction, using the entity passed in as the new values.
		''' </summary>
		''' <param name="entityWithNewValues">entityWithNewValues</param>
		''' <param name="containingTransaction">The transaction to use.</param>
		''' <param name="empresaInstance">EntityInstance to use for filter creation based on relations.</param>
		''' <param name="importacionInstance">EntityInstance to use for filter creation based on relations.</param>
		Public Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ProveedorEntity)
			' The rows to change are chosen only by the two instances. With both Nothing the
			' predicate is empty and every supplier row qualifies.
			Dim ownPredicate As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, importacionInstance, fieldsToReturn)
			' New values come from entityWithNewValues. The return value is the count of rows the
			' base update reports as changed.
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, ownPredicate)
		End Function

#Region "Included code"

		''' <summary>
		''' Determine the IDbConnection to use when an action is executed on the persistent storage and when passed the specified transaction object
		''' </summary>
		''' <returns>The IDbConnection to use</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As System.Data.IDbConnection
			' The connection is chosen by the shared DbUtils helper from the given transaction.
			' Every statement from this DAO resolves its connection the same way.
			Return CysaTo.HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates the Data Adapter object to use</summary>
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			' The adapter comes from the same helper, so DataTable fetches use the same provider
			' setup as the connection logic above.
			Return CysaTo.HelperClasses.DbUtils.CreateDataAdapter()
		End Function

		''' <summary>
		''' Creates a filter using the passed in entities to specify the filter values of the foreign keys
		''' </summary>
		''' <param name="empresaInstance">EntityInstance to use as the filter value source for the relation(s)</param>
		''' <param name="importacionInstance">EntityInstance to use as the filter value source for the relation(s)</param>
		''' <returns>a predicate expression which can be used by the caller to filter using given navigator values.</returns>
		Private Function CreateFilterUsingForeignKeys(ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' The expression starts empty, and each instance that is not Nothing adds one equality
			' joined with AND. Company 5 and batch 12 give company = 5 AND batch = 12.
			Dim expression As IPredicateExpression = New PredicateExpression()
			' A Nothing instance adds no condition at all rather than a comparison with NULL.
			' Nothing therefore means any company, not suppliers without a company.
			If empresaInstance IsNot Nothing Then
				' The company filter is built on fieldsToReturn(1). Index 1 of the Proveedor field
				' list must stay the company foreign key, or this compares the company key against
				' another column.
				expression.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, CType(empresaInstance, CysaTo.EntityClasses.EmpresaEntity).Idempresa))
			End If
			' Like the company check, a Nothing batch instance adds nothing, so suppliers from
			' every batch stay eligible.
			If importacionInstance IsNot Nothing Then
				' The batch filter is built on fieldsToReturn(10). That index must stay the import
				' foreign key, since IdImportacion is compared against whatever column sits there.
				expression.Add(New FieldCompareValuePredicate(fieldsToReturn(10), ComparisonOperator.Equal, CType(importacionInstance, CysaTo.EntityClasses.ImportacionEntity).IdImportacion))
			End If
			' When both instances are Nothing the expression is empty, and an empty predicate
			' narrows nothing for the caller.
			Return expression
		End Function

#End Region

#End Region

	End Class

End Namespace
