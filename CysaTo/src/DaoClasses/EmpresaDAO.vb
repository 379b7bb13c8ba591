Option Strict On
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses
Imports CysaTo.DaoClasses


Namespace DaoClasses
	''' <summary>DAO class for the table 'Empresa'. Was created with a template, no specific modifications necessary. </summary>
	Public Class EmpresaDAO
		Inherits DaoBase

		''' <remarks>
		''' For Inheritance hierarchy stuff:
		''' The inheritance info provider is a singleton within the specific DAO class of the root of a given hierarchy. 
		''' He is never saved to disk, so it's instantiation is done in the constructor of the root. 
		''' </remarks>
		Public Sub New()
			' The root constructor fixes the SQL Server query engine, no inheritance hierarchy,
			' and the entity name "EmpresaEntity". Every query from this class is generated for
			' that engine and built with EmpresaEntityFactory.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "EmpresaEntity", New EmpresaEntityFactory())
		End Sub


		''' <summary>CTor</summary>
		''' <param name="inheritanceInfoProviderToUse">A given inheritance info provider hierarchy for controlling the handling of Inheritance Hierarchies.</param>
		''' <param name="dqeToUse">Dynamic query engine to use</param>
		''' <remarks>Should only be used for unit testing.</remarks>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' This constructor takes every collaborator from the caller, so a different query
			' engine or factory can be supplied. It is Friend, so only code in this assembly can
			' call it.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>
		''' This is the only method here that returns plain rows instead of filling an entity
		''' collection. It takes caller-built relations and filter, so none of the join chains below
		''' apply to it.
		''' </summary>
		Public Overridable Overloads Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' All arguments pass straight to the base action unchanged, including paging and the
			' row limit. Overrides that call MyBase keep that behaviour.
			Return Me.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function
				
		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in AlarmaIconEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="alarmaIconInstance">AlarmaIconEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingAlarmaIconCollectionViaAlarma(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal alarmaIconInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' The query runs from Empresa through the intermediate Alarma table to AlarmaIcon.
			' Empresa stays unaliased, and the intermediate table gets the alias "Alarma_" as the
			' end of this first relation. This Add must come before the next one, because the next
			' relation starts from that alias.
			relations.Add(EmpresaEntity.Relations.AlarmaEntityUsingIdempresa, "Alarma_")
			' The start alias here must be exactly "Alarma_" so this join hangs off the
			' intermediate table added above. The empty end alias leaves AlarmaIcon unaliased,
			' which is what lets the unaliased filter field match it. No join hint is given, so
			' companies with no Alarma row linking to an AlarmaIcon never appear.
			relations.Add(AlarmaEntity.Relations.AlarmaIconEntityUsingIdalarmaIcon, "Alarma_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the first field of the passed entity and compares against the value
			' that field currently holds, so the instance must already carry the value to match.
			' The predicate field has no object alias, so it binds to the unaliased end of the
			' join chain, which is the target table. Passing Nothing throws before any query runs.
			' The parameter is typed only as IEntity, so an entity of another type would put a
			' field from a table outside the joins into the WHERE clause.
			selectFilter.Add(New FieldCompareValuePredicate(alarmaIconInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in AlarmaIconEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="alarmaIconInstance">AlarmaIconEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingAlarmaIconCollectionViaAlarma(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal alarmaIconInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the same chain as the paged overload: Empresa, then "Alarma_", then
			' AlarmaIcon. This overload takes a prefetch path and cannot page. The paged overload
			' cannot prefetch.
			relations.Add(EmpresaEntity.Relations.AlarmaEntityUsingIdempresa, "Alarma_")
			' Keep "Alarma_" identical to the alias in the previous Add, or the join is no longer
			' connected to the intermediate table.
			relations.Add(AlarmaEntity.Relations.AlarmaIconEntityUsingIdalarmaIcon, "Alarma_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The value is taken from the current state of the instance's first field, as in the
			' paged overload.
			selectFilter.Add(New FieldCompareValuePredicate(alarmaIconInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in AlarmaTipoEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="alarmaTipoInstance">AlarmaTipoEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingAlarmaTipoCollectionViaAlarma(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal alarmaTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through the intermediate Alarma table, aliased "Alarma_". This
			' overload pages and has no prefetch path.
			relations.Add(EmpresaEntity.Relations.AlarmaEntityUsingIdempresa, "Alarma_")
			' This Add starts from the "Alarma_" alias and ends at AlarmaTipo through
			' IdalarmaTipo. It must follow the Add that defines the alias.
			relations.Add(AlarmaEntity.Relations.AlarmaTipoEntityUsingIdalarmaTipo, "Alarma_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter matches AlarmaTipo on the current value of the passed instance's first
			' field. Nothing is checked first: a Nothing instance throws.
			selectFilter.Add(New FieldCompareValuePredicate(alarmaTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in AlarmaTipoEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="alarmaTipoInstance">AlarmaTipoEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingAlarmaTipoCollectionViaAlarma(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal alarmaTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the same chain as the paged AlarmaTipo overload, with prefetch instead of
			' paging.
			relations.Add(EmpresaEntity.Relations.AlarmaEntityUsingIdempresa, "Alarma_")
			' The start alias must equal the "Alarma_" alias given in the Add above.
			relations.Add(AlarmaEntity.Relations.AlarmaTipoEntityUsingIdalarmaTipo, "Alarma_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter value comes from the passed instance at call time, not from the database.
			selectFilter.Add(New FieldCompareValuePredicate(alarmaTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ApunteEstatusEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="apunteEstatusInstance">ApunteEstatusEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingApunteEstatusCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteEstatusInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Apunte, aliased "Apunte_". Only companies with at
			' least one Apunte row linked to the given ApunteEstatus are returned.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' This Add joins from "Apunte_" to ApunteEstatus through IdapunteEstatus.
			' ApunteEstatus itself is left unaliased for the filter.
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the passed ApunteEstatus instance's first field and its current
			' value.
			selectFilter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ApunteEstatusEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="apunteEstatusInstance">ApunteEstatusEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingApunteEstatusCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteEstatusInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the same chain as the paged ApunteEstatus overload, with prefetch instead of
			' paging.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' Keep the start alias in step with "Apunte_" from the Add above.
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance throws here, before the query is built.
			selectFilter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ApunteTipoEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="apunteTipoInstance">ApunteTipoEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingApunteTipoCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This goes through Apunte, aliased "Apunte_".
			' GetMultiUsingApunteTipoCollectionViaPlan reaches ApunteTipo through Plan instead, so
			' the two can return different companies.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' This Add joins from "Apunte_" to ApunteTipo through IdapunteTipo.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the first field of the ApunteTipo instance, read at call time.
			selectFilter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ApunteTipoEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="apunteTipoInstance">ApunteTipoEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingApunteTipoCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Apunte path to ApunteTipo. For the Plan path, use
			' the ViaPlan overloads.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' The start alias must stay "Apunte_" to match the Add above.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' This is the same filter rule as the paged overload.
			selectFilter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ApunteTipoEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="apunteTipoInstance">ApunteTipoEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingApunteTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This goes through Plan, aliased "Plan_", not Apunte. Only companies that have a Plan
			' row with this ApunteTipo match.
			relations.Add(EmpresaEntity.Relations.PlanEntityUsingIdempresa, "Plan_")
			' This Add joins from "Plan_" to ApunteTipo through IdapunteTipo.
			relations.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter value is the current value of the passed instance's first field.
			selectFilter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ApunteTipoEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="apunteTipoInstance">ApunteTipoEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingApunteTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Plan path to ApunteTipo.
			relations.Add(EmpresaEntity.Relations.PlanEntityUsingIdempresa, "Plan_")
			' The start alias must match "Plan_" from the Add above.
			relations.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' This is the same filter rule as the paged ViaPlan overload.
			selectFilter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ChangeLogAccionTipoEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="changeLogAccionTipoInstance">ChangeLogAccionTipoEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal changeLogAccionTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through ChangeLog, aliased "ChangeLog_". Only companies with
			' ChangeLog rows of the given action type are returned.
			relations.Add(EmpresaEntity.Relations.ChangeLogEntityUsingIdempresa, "ChangeLog_")
			' This Add joins from "ChangeLog_" to ChangeLogAccionTipo through
			' IdchangeLogAccionTipo.
			relations.Add(ChangeLogEntity.Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo, "ChangeLog_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the ChangeLogAccionTipo instance's first field and current value.
			selectFilter.Add(New FieldCompareValuePredicate(changeLogAccionTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ChangeLogAccionTipoEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="changeLogAccionTipoInstance">ChangeLogAccionTipoEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal changeLogAccionTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the ChangeLogAccionTipo chain.
			relations.Add(EmpresaEntity.Relations.ChangeLogEntityUsingIdempresa, "ChangeLog_")
			' Keep "ChangeLog_" identical in both Adds.
			relations.Add(ChangeLogEntity.Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo, "ChangeLog_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance throws here.
			selectFilter.Add(New FieldCompareValuePredicate(changeLogAccionTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ChangeLogAreaEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="changeLogAreaInstance">ChangeLogAreaEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingChangeLogAreaCollectionViaChangeLog(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal changeLogAreaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This uses the same ChangeLog intermediate as the action-type methods, with a
			' different end table.
			relations.Add(EmpresaEntity.Relations.ChangeLogEntityUsingIdempresa, "ChangeLog_")
			' This Add joins from "ChangeLog_" to ChangeLogArea through IdchangeLogArea.
			relations.Add(ChangeLogEntity.Relations.ChangeLogAreaEntityUsingIdchangeLogArea, "ChangeLog_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the ChangeLogArea instance's first field, read at call time.
			selectFilter.Add(New FieldCompareValuePredicate(changeLogAreaInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ChangeLogAreaEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="changeLogAreaInstance">ChangeLogAreaEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingChangeLogAreaCollectionViaChangeLog(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal changeLogAreaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the ChangeLogArea chain.
			relations.Add(EmpresaEntity.Relations.ChangeLogEntityUsingIdempresa, "ChangeLog_")
			' The start alias must equal "ChangeLog_" from the Add above.
			relations.Add(ChangeLogEntity.Relations.ChangeLogAreaEntityUsingIdchangeLogArea, "ChangeLog_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' This is the same filter rule as the paged overload.
			selectFilter.Add(New FieldCompareValuePredicate(changeLogAreaInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ClienteEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="clienteInstance">ClienteEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingClienteCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Plan, aliased "Plan_".
			' GetMultiUsingClienteCollectionViaApunte goes through Apunte for the same Cliente.
			relations.Add(EmpresaEntity.Relations.PlanEntityUsingIdempresa, "Plan_")
			' This Add joins from "Plan_" to Cliente through Idcliente.
			relations.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Cliente instance's first field and its current value.
			selectFilter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ClienteEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="clienteInstance">ClienteEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingClienteCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Plan path to Cliente.
			relations.Add(EmpresaEntity.Relations.PlanEntityUsingIdempresa, "Plan_")
			' Keep "Plan_" identical to the alias in the Add above.
			relations.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance throws here.
			selectFilter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ClienteEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="clienteInstance">ClienteEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingClienteCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Apunte, aliased "Apunte_". The Plan overloads can
			' match a different set of companies for the same Cliente.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' This Add joins from "Apunte_" to Cliente through Idcliente.
			relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Cliente instance's first field, read at call time.
			selectFilter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ClienteEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="clienteInstance">ClienteEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingClienteCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Apunte path to Cliente.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' The start alias must equal "Apunte_".
			relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' This is the same filter rule as the paged overload.
			selectFilter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in EntidadEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="entidadInstance">EntidadEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingEntidadCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Apunte, aliased "Apunte_", on the destination side of
			' the entry.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' This overload joins through IdentidadDestino. The ViaApunte_ overloads join the same
			' tables through IdentidadOrigen.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Entidad instance's first field and its current value.
			selectFilter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in EntidadEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="entidadInstance">EntidadEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingEntidadCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the destination-side Apunte chain.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' This overload joins through IdentidadDestino, matching the paged ViaApunte overload.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance throws here.
			selectFilter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in EntidadEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="entidadInstance">EntidadEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingEntidadCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Plan, aliased "Plan_".
			relations.Add(EmpresaEntity.Relations.PlanEntityUsingIdempresa, "Plan_")
			' The Plan path reaches Entidad only through IdentidadDestino. There is no Plan
			' overload that joins through an origin column.
			relations.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Entidad instance's first field, read at call time.
			selectFilter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in EntidadEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="entidadInstance">EntidadEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingEntidadCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Plan path to Entidad.
			relations.Add(EmpresaEntity.Relations.PlanEntityUsingIdempresa, "Plan_")
			' The start alias must equal "Plan_", and the join column stays IdentidadDestino as in
			' the paged overload.
			relations.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' This is the same filter rule as the paged overload.
			selectFilter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in EntidadEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="entidadInstance">EntidadEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingEntidadCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Apunte, aliased "Apunte_", on the origin side of the
			' entry.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' This overload joins Apunte to Entidad through IdentidadOrigen.
			' GetMultiUsingEntidadCollectionViaApunte joins through IdentidadDestino instead, so
			' the two return different companies for the same Entidad instance.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Entidad instance's first field and its current value.
			selectFilter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in EntidadEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="entidadInstance">EntidadEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingEntidadCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the origin-side Apunte chain.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' This overload joins through IdentidadOrigen, matching the paged ViaApunte_ overload.
			' The ViaApunte overloads use IdentidadDestino.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance throws here.
			selectFilter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in EntidadTipoEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="entidadTipoInstance">EntidadTipoEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingEntidadTipoCollectionViaEntidad(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Here Entidad is the intermediate table, aliased "Entidad_", not the target.
			' Companies match when one of their Entidad rows has the given EntidadTipo.
			relations.Add(EmpresaEntity.Relations.EntidadEntityUsingIdempresa, "Entidad_")
			' This Add joins from "Entidad_" to EntidadTipo through IdentidadTipo.
			relations.Add(EntidadEntity.Relations.EntidadTipoEntityUsingIdentidadTipo, "Entidad_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the EntidadTipo instance's first field, read at call time.
			selectFilter.Add(New FieldCompareValuePredicate(entidadTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in EntidadTipoEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="entidadTipoInstance">EntidadTipoEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingEntidadTipoCollectionViaEntidad(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Entidad-to-EntidadTipo chain.
			relations.Add(EmpresaEntity.Relations.EntidadEntityUsingIdempresa, "Entidad_")
			' Keep "Entidad_" identical in both Adds.
			relations.Add(EntidadEntity.Relations.EntidadTipoEntityUsingIdentidadTipo, "Entidad_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' This is the same filter rule as the paged overload.
			selectFilter.Add(New FieldCompareValuePredicate(entidadTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in GrupoEmpresaEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="grupoEmpresaInstance">GrupoEmpresaEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal grupoEmpresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' GrupoEmpresaEmpresa is the link table between companies and groups, aliased
			' "GrupoEmpresaEmpresa_". A company appears only if it has a link row to the given
			' group.
			relations.Add(EmpresaEntity.Relations.GrupoEmpresaEmpresaEntityUsingIdempresa, "GrupoEmpresaEmpresa_")
			' This Add joins from the link-table alias to GrupoEmpresa through IdgrupoEmpresa.
			relations.Add(GrupoEmpresaEmpresaEntity.Relations.GrupoEmpresaEntityUsingIdgrupoEmpresa, "GrupoEmpresaEmpresa_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the GrupoEmpresa instance's first field and its current value.
			selectFilter.Add(New FieldCompareValuePredicate(grupoEmpresaInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in GrupoEmpresaEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="grupoEmpresaInstance">GrupoEmpresaEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal grupoEmpresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the group link-table chain.
			relations.Add(EmpresaEntity.Relations.GrupoEmpresaEmpresaEntityUsingIdempresa, "GrupoEmpresaEmpresa_")
			' The start alias must equal "GrupoEmpresaEmpresa_" from the Add above.
			relations.Add(GrupoEmpresaEmpresaEntity.Relations.GrupoEmpresaEntityUsingIdgrupoEmpresa, "GrupoEmpresaEmpresa_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance throws here.
			selectFilter.Add(New FieldCompareValuePredicate(grupoEmpresaInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ImportacionEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="importacionInstance">ImportacionEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingImportacionCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Apunte, aliased "Apunte_". Importacion is also
			' reachable through Proveedor and Cliente, each with its own overloads.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' This Add joins from "Apunte_" to Importacion through IdImpExt.
			relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Importacion instance's first field, read at call time.
			selectFilter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ImportacionEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="importacionInstance">ImportacionEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingImportacionCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Apunte path to Importacion.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' Keep "Apunte_" identical in both Adds.
			relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' This is the same filter rule as the paged overload.
			selectFilter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ImportacionEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="importacionInstance">ImportacionEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingImportacionCollectionViaProveedor(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Proveedor, aliased "Proveedor_". Only companies with a
			' Proveedor row tied to the given Importacion match.
			relations.Add(EmpresaEntity.Relations.ProveedorEntityUsingIdempresa, "Proveedor_")
			' This Add joins from "Proveedor_" to Importacion through IdImpExt.
			relations.Add(ProveedorEntity.Relations.ImportacionEntityUsingIdImpExt, "Proveedor_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Importacion instance's first field and its current value.
			selectFilter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ImportacionEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="importacionInstance">ImportacionEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingImportacionCollectionViaProveedor(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Proveedor path to Importacion.
			relations.Add(EmpresaEntity.Relations.ProveedorEntityUsingIdempresa, "Proveedor_")
			' The start alias must equal "Proveedor_".
			relations.Add(ProveedorEntity.Relations.ImportacionEntityUsingIdImpExt, "Proveedor_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance throws here.
			selectFilter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ImportacionEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="importacionInstance">ImportacionEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingImportacionCollectionViaCliente(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Cliente, aliased "Cliente_".
			relations.Add(EmpresaEntity.Relations.ClienteEntityUsingIdempresa, "Cliente_")
			' This Add joins from "Cliente_" to Importacion through IdImpExt.
			relations.Add(ClienteEntity.Relations.ImportacionEntityUsingIdImpExt, "Cliente_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Importacion instance's first field, read at call time.
			selectFilter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ImportacionEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="importacionInstance">ImportacionEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingImportacionCollectionViaCliente(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Cliente path to Importacion.
			relations.Add(EmpresaEntity.Relations.ClienteEntityUsingIdempresa, "Cliente_")
			' Keep "Cliente_" identical in both Adds.
			relations.Add(ClienteEntity.Relations.ImportacionEntityUsingIdImpExt, "Cliente_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' This is the same filter rule as the paged overload.
			selectFilter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ImportacionAplicacionEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="importacionAplicacionInstance">ImportacionAplicacionEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingImportacionAplicacionCollectionViaImportacion(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionAplicacionInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Here Importacion is the intermediate table, aliased "Importacion_", not the target.
			relations.Add(EmpresaEntity.Relations.ImportacionEntityUsingIdempresa, "Importacion_")
			' This Add joins from "Importacion_" to ImportacionAplicacion through
			' IdimportacionAplicacion.
			relations.Add(ImportacionEntity.Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion, "Importacion_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the ImportacionAplicacion instance's first field and its current
			' value.
			selectFilter.Add(New FieldCompareValuePredicate(importacionAplicacionInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ImportacionAplicacionEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="importacionAplicacionInstance">ImportacionAplicacionEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingImportacionAplicacionCollectionViaImportacion(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionAplicacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Importacion-to-ImportacionAplicacion chain.
			relations.Add(EmpresaEntity.Relations.ImportacionEntityUsingIdempresa, "Importacion_")
			' The start alias must equal "Importacion_".
			relations.Add(ImportacionEntity.Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion, "Importacion_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance throws here.
			selectFilter.Add(New FieldCompareValuePredicate(importacionAplicacionInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in PlanEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="planInstance">PlanEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingPlanCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Apunte, aliased "Apunte_". Plan is the target here, so
			' Plan rows not referenced by any Apunte of the company do not count.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' This Add joins from "Apunte_" to Plan through Idplan.
			relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Plan instance's first field, read at call time.
			selectFilter.Add(New FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in PlanEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="planInstance">PlanEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingPlanCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Apunte path to Plan.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' Keep "Apunte_" identical in both Adds.
			relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' This is the same filter rule as the paged overload.
			selectFilter.Add(New FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in PlanFrecuenciaTipoEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="planFrecuenciaTipoInstance">PlanFrecuenciaTipoEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planFrecuenciaTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Plan, aliased "Plan_".
			relations.Add(EmpresaEntity.Relations.PlanEntityUsingIdempresa, "Plan_")
			' This Add joins from "Plan_" to PlanFrecuenciaTipo through IdplanFrecuenciaTipo.
			relations.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the PlanFrecuenciaTipo instance's first field and its current value.
			selectFilter.Add(New FieldCompareValuePredicate(planFrecuenciaTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in PlanFrecuenciaTipoEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="planFrecuenciaTipoInstance">PlanFrecuenciaTipoEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planFrecuenciaTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Plan path to PlanFrecuenciaTipo.
			relations.Add(EmpresaEntity.Relations.PlanEntityUsingIdempresa, "Plan_")
			' The start alias must equal "Plan_".
			relations.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance throws here.
			selectFilter.Add(New FieldCompareValuePredicate(planFrecuenciaTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ProveedorEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="proveedorInstance">ProveedorEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingProveedorCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Plan, aliased "Plan_".
			' GetMultiUsingProveedorCollectionViaApunte goes through Apunte for the same
			' Proveedor.
			relations.Add(EmpresaEntity.Relations.PlanEntityUsingIdempresa, "Plan_")
			' This Add joins from "Plan_" to Proveedor through Idproveedor.
			relations.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Proveedor instance's first field, read at call time.
			selectFilter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ProveedorEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="proveedorInstance">ProveedorEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingProveedorCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Plan path to Proveedor.
			relations.Add(EmpresaEntity.Relations.PlanEntityUsingIdempresa, "Plan_")
			' Keep "Plan_" identical in both Adds.
			relations.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' This is the same filter rule as the paged overload.
			selectFilter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ProveedorEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="proveedorInstance">ProveedorEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingProveedorCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Apunte, aliased "Apunte_".
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' This Add joins from "Apunte_" to Proveedor through Idproveedor.
			relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Proveedor instance's first field and its current value.
			selectFilter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in ProveedorEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="proveedorInstance">ProveedorEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingProveedorCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Apunte path to Proveedor.
			relations.Add(EmpresaEntity.Relations.ApunteEntityUsingIdempresa, "Apunte_")
			' The start alias must equal "Apunte_".
			relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance throws here.
			selectFilter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in UsuarioEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="usuarioInstance">UsuarioEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingUsuarioCollectionViaChangeLog(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through ChangeLog, aliased "ChangeLog_". The same Usuario can
			' also be reached through EmpresaUsuario or Importacion, and each path gives its own
			' result.
			relations.Add(EmpresaEntity.Relations.ChangeLogEntityUsingIdempresa, "ChangeLog_")
			' This Add joins from "ChangeLog_" to Usuario through Idusuario.
			relations.Add(ChangeLogEntity.Relations.UsuarioEntityUsingIdusuario, "ChangeLog_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Usuario instance's first field, read at call time.
			selectFilter.Add(New FieldCompareValuePredicate(usuarioInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in UsuarioEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="usuarioInstance">UsuarioEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingUsuarioCollectionViaChangeLog(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the ChangeLog path to Usuario.
			relations.Add(EmpresaEntity.Relations.ChangeLogEntityUsingIdempresa, "ChangeLog_")
			' Keep "ChangeLog_" identical in both Adds.
			relations.Add(ChangeLogEntity.Relations.UsuarioEntityUsingIdusuario, "ChangeLog_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' This is the same filter rule as the paged overload.
			selectFilter.Add(New FieldCompareValuePredicate(usuarioInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in UsuarioEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="usuarioInstance">UsuarioEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingUsuarioCollectionViaEmpresaUsuario(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' EmpresaUsuario is the link table between companies and users, aliased
			' "EmpresaUsuario_". A company appears only if it has a link row to the given user.
			relations.Add(EmpresaEntity.Relations.EmpresaUsuarioEntityUsingIdempresa, "EmpresaUsuario_")
			' This Add joins from "EmpresaUsuario_" to Usuario through Idusuario.
			relations.Add(EmpresaUsuarioEntity.Relations.UsuarioEntityUsingIdusuario, "EmpresaUsuario_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Usuario instance's first field and its current value.
			selectFilter.Add(New FieldCompareValuePredicate(usuarioInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in UsuarioEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="usuarioInstance">UsuarioEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingUsuarioCollectionViaEmpresaUsuario(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the EmpresaUsuario link-table chain.
			relations.Add(EmpresaEntity.Relations.EmpresaUsuarioEntityUsingIdempresa, "EmpresaUsuario_")
			' The start alias must equal "EmpresaUsuario_".
			relations.Add(EmpresaUsuarioEntity.Relations.UsuarioEntityUsingIdusuario, "EmpresaUsuario_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance throws here.
			selectFilter.Add(New FieldCompareValuePredicate(usuarioInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in UsuarioEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="usuarioInstance">UsuarioEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingUsuarioCollectionViaImportacion(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' Companies are reached through Importacion, aliased "Importacion_".
			relations.Add(EmpresaEntity.Relations.ImportacionEntityUsingIdempresa, "Importacion_")
			' This Add joins from "Importacion_" to Usuario through Idusuario.
			relations.Add(ImportacionEntity.Relations.UsuarioEntityUsingIdusuario, "Importacion_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the Usuario instance's first field, read at call time.
			selectFilter.Add(New FieldCompareValuePredicate(usuarioInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in UsuarioEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="usuarioInstance">UsuarioEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingUsuarioCollectionViaImportacion(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the Importacion path to Usuario.
			relations.Add(EmpresaEntity.Relations.ImportacionEntityUsingIdempresa, "Importacion_")
			' Keep "Importacion_" identical in both Adds.
			relations.Add(ImportacionEntity.Relations.UsuarioEntityUsingIdusuario, "Importacion_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' This is the same filter rule as the paged overload.
			selectFilter.Add(New FieldCompareValuePredicate(usuarioInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in UsuarioCamposEmpresaMasterEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="usuarioCamposEmpresaMasterInstance">UsuarioCamposEmpresaMasterEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioCamposEmpresaMasterInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' UsuarioCamposEmpresaMasterEmpresa is the link table, aliased with its own name plus
			' an underscore.
			relations.Add(EmpresaEntity.Relations.UsuarioCamposEmpresaMasterEmpresaEntityUsingIdempresa, "UsuarioCamposEmpresaMasterEmpresa_")
			' This Add joins from that link-table alias to UsuarioCamposEmpresaMaster through
			' IdusuarioCamposEmpresaMaster. The alias string must match the Add above character
			' for character.
			relations.Add(UsuarioCamposEmpresaMasterEmpresaEntity.Relations.UsuarioCamposEmpresaMasterEntityUsingIdusuarioCamposEmpresaMaster, "UsuarioCamposEmpresaMasterEmpresa_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' The filter uses the UsuarioCamposEmpresaMaster instance's first field and its
			' current value.
			selectFilter.Add(New FieldCompareValuePredicate(usuarioCamposEmpresaMasterInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EmpresaCollection object all EmpresaEntity objects which are related via a chain of relations to the passed in UsuarioCamposEmpresaMasterEntity object</summary>
		''' <param name="containingTransaction">The transaction the retrieval should take place in. Can be Null, if no transaction is present.</param>
		''' <param name="collectionToFill">EmpresaCollection to be filled with the entities. If EmpresaCollection is yet uninitialized it will be created. If it already exists, then the new entities retrieved will be added</param>
		''' <param name="maxNumberOfItemsToReturn">Maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An ISortExpression object specifying the sort clauses for the query, or Null to ignore.</param>
		''' <param name="entityFactoryToUse">Entity factory to use for constructing the objects for this query.</param>
		''' <param name="usuarioCamposEmpresaMasterInstance">UsuarioCamposEmpresaMasterEntity to use as a filter for the EmpresaEntity objects to return</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise. If false is returned, the transaction is aborted.</returns>
		''' <remarks>Uses the default relations specified in the entity mapping file. Using this method will result in multiple queries to retrieve the hierarchy.</remarks>
		Public Overloads Function GetMultiUsingUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioCamposEmpresaMasterInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Create sum of join clauses, always starting with the lowest level entity.
			' (2) entity in the hierarchy
			Dim extraFields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaEntity)
			' (2) relations in the hierarchy 
			Dim relations As RelationCollection = New RelationCollection()
			' This is the prefetch form of the UsuarioCamposEmpresaMaster link-table chain.
			relations.Add(EmpresaEntity.Relations.UsuarioCamposEmpresaMasterEmpresaEntityUsingIdempresa, "UsuarioCamposEmpresaMasterEmpresa_")
			' The start alias must equal the alias given in the Add above.
			relations.Add(UsuarioCamposEmpresaMasterEmpresaEntity.Relations.UsuarioCamposEmpresaMasterEntityUsingIdusuarioCamposEmpresaMaster, "UsuarioCamposEmpresaMasterEmpresa_" , string.Empty, JoinHint.None)
			' Create filter
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance throws here.
			selectFilter.Add(New FieldCompareValuePredicate(usuarioCamposEmpresaMasterInstance.Fields(0), ComparisonOperator.Equal))

			' Execute query
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function


		''' <summary>Determines the connection to use for the given transaction.</summary>
		''' <param name="transactionToUse">The transaction in progress, or Nothing if no transaction is present</param>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Connection choice is handed to DbUtils for every query in this class, including
			' calls where transactionToUse is Nothing.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function


		''' <summary>Creates a new DataAccessAdapter object</summary>
		''' <returns>ready to use DataAccessAdapter instance</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' The adapter used for the DataTable results comes from DbUtils, not from this class.
			Return DbUtils.CreateDataAdapter()
		End Function
	End Class

End Namespace
