Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.EntityClasses

Namespace DaoClasses
	''' <summary>
	''' Data access class for entity-set: AlarmaTipo
	''' </summary>
	Public Class AlarmaTipoDAO
		Inherits DaoBase
		''' <summary>
		''' CTor. Creates a DAO for the entity 'AlarmaTipo' without inheritance hierarchy.
		''' </summary>
		Public Sub New()
			' There is no inheritance hierarchy, so rows are built only as AlarmaTipoEntity by
			' AlarmaTipoEntityFactory.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(),
					   New DynamicQueryEngine(),
					   InheritanceHierarchyType.None,
					   "AlarmaTipoEntity",
					   New AlarmaTipoEntityFactory())
		End Sub
		''' <summary>
		''' CTor which is used during Linq / QuerySpec queries through the unit of work. 
		''' </summary>
		''' <param name="inheritanceInfoProviderToUse"></param>
		''' <param name="dqeToUse"></param>
		''' <param name="typeOfInheritance">Type of inheritance.</param>
		''' <param name="entityName">Name of the entity.</param>
		''' <param name="entityFactory">The entity factory to use.</param>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' Passes all collaborators straight to DaoBase, and nothing is defaulted here.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

#Region "Custom DAO code"
		
#End Region

		''' <summary>Retrieves the data from the persistent storage into a new DataTable object. Uses no dataadapter.
		'''</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. Pass 0 for no upper limit.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. Pass Nothing if no sorting is required.</param>
		''' <param name="selectFilter">Predicate to filter the entities to load. Pass Nothing for no filter.</param>
		''' <param name="relations">Set of relations to traverse to end up with the entities to fetch.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' Forwarded unchanged. Unlike the GetMultiUsing methods below, no relation or filter
			' is added.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function
		

		''' <summary>Retrieves in the calling AlarmaTipoCollection object of type 'AlarmaTipo', those entities which are related to the passed in entity through the relation mentioned as well.</summary>
		''' <param name="containingTransaction">The transaction object to use for executing the query inside a transaction, or null if the query has to be executed outside of a transaction.</param>
		''' <param name="collectionToFill">Collection that needs to be filled with the entities.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="entityFactoryToUse">Entity factory to use. If not specified, it resolves to the preset factory in the passed in collection for the root of the inheritance chain.</param>
		''' <param name="alarmaIconInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingAlarmaIconCollectionViaAlarma(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal alarmaIconInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaTipoEntity)
			' Two joins lead from AlarmaTipo through Alarma to AlarmaIcon. Since the filter tests
			' an icon field for equality, only types with at least one alarm whose icon matches
			' can be returned.
			Dim relations As RelationCollection = New RelationCollection()
			' The alias Alarma_ names the Alarma side of this join. The next relation must start
			' from the same alias so that both joins go through one Alarma row.
			relations.Add(AlarmaTipoEntity.Relations.AlarmaEntityUsingIdalarmaTipo, "Alarma_")
			' String.Empty leaves the AlarmaIcon side unaliased, which lets the filter below,
			' built from an unaliased icon field, refer to this joined table. JoinHint.None keeps
			' the relation's own join type.
			relations.Add(AlarmaEntity.Relations.AlarmaIconEntityUsingIdalarmaIcon, "Alarma_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' Only field 0 of the passed entity is compared, and no separate value is supplied, so
			' the comparison draws on that field object itself. A Nothing alarmaIconInstance
			' throws NullReferenceException here, before any query runs.
			filter.Add(New FieldCompareValuePredicate(alarmaIconInstance.Fields(0), ComparisonOperator.Equal))
			' This overload pages the result, while the one below takes a prefetch path.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling AlarmaTipoCollection object of type 'AlarmaTipo', those entities which are related to the passed in entity through the relation mentioned as well.</summary>
		''' <param name="containingTransaction">The transaction object to use for executing the query inside a transaction, or null if the query has to be executed outside of a transaction.</param>
		''' <param name="collectionToFill">Collection that needs to be filled with the entities.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="entityFactoryToUse">Entity factory to use. If not specified, it resolves to the preset factory in the passed in collection for the root of the inheritance chain.</param>
		''' <param name="alarmaIconInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="prefetchPathToUse">The path which defines which related entities of the entities in the resultset should be read in as well, plus what kind of related entities (recursively).</param>
		Public Function GetMultiUsingAlarmaIconCollectionViaAlarma(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal alarmaIconInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaTipoEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(AlarmaTipoEntity.Relations.AlarmaEntityUsingIdalarmaTipo, "Alarma_")
			' These are the same joins and aliases as in the paged overload. They must stay
			' identical so that both overloads select the same types.
			relations.Add(AlarmaEntity.Relations.AlarmaIconEntityUsingIdalarmaIcon, "Alarma_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same single-field comparison, and a Nothing alarmaIconInstance fails
			' here too.
			filter.Add(New FieldCompareValuePredicate(alarmaIconInstance.Fields(0), ComparisonOperator.Equal))
			' Takes a prefetch path in place of a page number and size.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling AlarmaTipoCollection object of type 'AlarmaTipo', those entities which are related to the passed in entity through the relation mentioned as well.</summary>
		''' <param name="containingTransaction">The transaction object to use for executing the query inside a transaction, or null if the query has to be executed outside of a transaction.</param>
		''' <param name="collectionToFill">Collection that needs to be filled with the entities.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="entityFactoryToUse">Entity factory to use. If not specified, it resolves to the preset factory in the passed in collection for the root of the inheritance chain.</param>
		''' <param name="empresaInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingEmpresaCollectionViaAlarma(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaTipoEntity)
			Dim relations As RelationCollection = New RelationCollection()
			' Joins AlarmaTipo to Empresa through Alarma, so the types returned are those used by
			' at least one alarm of the given company.
			relations.Add(AlarmaTipoEntity.Relations.AlarmaEntityUsingIdalarmaTipo, "Alarma_")
			' The Empresa side is left unaliased for the same reason as AlarmaIcon: the filter
			' field below carries no alias.
			relations.Add(AlarmaEntity.Relations.EmpresaEntityUsingIdempresa, "Alarma_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' Field 0 of the passed company is the only one compared. A Nothing empresaInstance
			' throws NullReferenceException before the query runs.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling AlarmaTipoCollection object of type 'AlarmaTipo', those entities which are related to the passed in entity through the relation mentioned as well.</summary>
		''' <param name="containingTransaction">The transaction object to use for executing the query inside a transaction, or null if the query has to be executed outside of a transaction.</param>
		''' <param name="collectionToFill">Collection that needs to be filled with the entities.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="entityFactoryToUse">Entity factory to use. If not specified, it resolves to the preset factory in the passed in collection for the root of the inheritance chain.</param>
		''' <param name="empresaInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="prefetchPathToUse">The path which defines which related entities of the entities in the resultset should be read in as well, plus what kind of related entities (recursively).</param>
		Public Function GetMultiUsingEmpresaCollectionViaAlarma(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaTipoEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(AlarmaTipoEntity.Relations.AlarmaEntityUsingIdalarmaTipo, "Alarma_")
			' These must match the paged Empresa overload, join for join and alias for alias.
			relations.Add(AlarmaEntity.Relations.EmpresaEntityUsingIdempresa, "Alarma_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Determines the connection to use.</summary>
		''' <param name="transactionToUse">The transaction to use, if any.</param>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Connection choice is left to DbUtils with the given transaction, as in ApunteDAO.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a new data adapter.</summary>
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			' Adapter creation is left to DbUtils, so this DAO holds no adapter settings.
			Return DbUtils.CreateDataAdapter()
		End Function

		#Region "Included code"

		#End Region

	End Class
End Namespace
