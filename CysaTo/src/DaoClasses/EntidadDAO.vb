Imports System.Data.SqlClient

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer

Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.EntityClasses

Namespace DaoClasses
	''' <summary>DAO class for the entity Entidad. It performs database actions such as fetching, updating and deleting sets of entities of the table. Entity collections can be fetched using GetMulti() and GetMultiAsDataTable()
	''' </summary>
	Public Class EntidadDAO	
		Inherits DaoBase
		''' <summary>
		''' CTor
		''' </summary>
		Public Sub New()
			' This binds the DAO to EntidadEntity: the entity name, the factory and the EntityType
			' used by the methods below all refer to the same entity.
			' InheritanceHierarchyType.None declares that Entidad has no inheritance hierarchy.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New DynamicQueryEngine(), InheritanceHierarchyType.None, "EntidadEntity", New EntidadEntityFactory())
		End Sub


		''' <summary>CTor used by derived DAO classes.</summary>
		''' <param name="inheritanceInfoProviderToUse">inheritance info provider to be used</param>
		''' <param name="dqeToUse">Preferred dqe instance to use</param>
		''' <param name="typeOfInheritance">Type of the inheritance hierarchy defined.</param>
		''' <param name="entityName">Name of entity (so without Entity).</param>
		''' <param name="entityFactory">Entity factory to use.</param>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' Being Friend, this constructor accepts another query engine, inheritance provider or
			' factory only from code in this assembly. Everything is forwarded to DaoBase
			' unchanged.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub


		''' <summary>Retrieves in the calling EntityCollection all Entidad objects which have data in common with the specified related entities. If one is omitted, that entity is not used as a filter.</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses">Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="Filter">Optional additional filter to limit the resultset. Pass Nothing (or VB.Net Nothing) for no additional filter. </param>
		''' <param name="empresaInstance"></param>
		''' <param name="entidadTipoInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal empresaInstance As IEntity, ByVal entidadTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The factory is stored on the DAO instance rather than passed in the fetch call, so
			' it has to be set before PerformGetMultiAction runs below.
			MyBase.EntityFactoryToUse = entityFactoryToUse
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)
			' The company and entity-type keys form the base filter; a Nothing instance is simply
			' left out of it.
			Dim filterToUse As IPredicateExpression = Me.CreateFilterUsingForeignKeys(empresaInstance, entidadTipoInstance, fields)
			' The caller's Filter is added as one nested group after the foreign-key predicates.
			' Any OR inside it stays inside that group, so it cannot widen the company or type
			' restriction.
			If Not Filter Is Nothing Then
				' Only filterToUse, which this method built, gains the group; no predicate is
				' added to the caller's Filter object.
				filterToUse.AddWithAnd(Filter)
			End If

			' maxNumberOfItemsToReturn, pageNumber and pageSize are handed on unchanged; 0 for
			' maxNumberOfItemsToReturn returns all rows, as documented above.
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, filterToUse, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves entities of the type Entidad in a DataTable which match the specified filter.</summary>
	    ''' <param name="relations">RelationCollection instance which sets the relations to walk to targets to fetch.</param>
	    ''' <param name="selectFilter">Predicate to use in the filter in the WHERE clause. Pass Nothing (or VB.Net Nothing) for no predicate expression.</param>
	    ''' <param name="sortClauses">Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
	    ''' <returns>DataTable with the resultset.</returns>
		Public Overridable Overloads Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' All arguments are forwarded unchanged. A selectFilter or sort that uses fields of
			' another entity needs that entity joined through relations.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Alarma' through the class 'AlarmaEntidad'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="alarmaInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingAlarmaCollectionViaAlarmaEntidad(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal alarmaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' The first join runs from Entidad to the AlarmaEntidad link table on Identidad.
			' "AlarmaEntidad_" is the alias given to that link table.
			relations.Add(EntidadEntity.Relations.AlarmaEntidadEntityUsingIdentidad, "AlarmaEntidad_")
			' The second join must start from the same alias "AlarmaEntidad_" so it chains onto
			' the link table joined above. Alarma gets String.Empty, meaning no alias, so the
			' unaliased Alarma field in the filter below refers to this joined table.
			relations.Add(AlarmaEntidadEntity.Relations.AlarmaEntityUsingIdalarma, "AlarmaEntidad_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' With no explicit value, the predicate compares the first field of alarmaInstance
			' with that field's own current value, so that field must hold the value to match. A
			' Nothing alarmaInstance throws NullReferenceException here.
			filter.Add(New FieldCompareValuePredicate(alarmaInstance.Fields(0), ComparisonOperator.Equal))

			' The join yields one row per matching AlarmaEntidad row, and this method does nothing
			' itself to remove repeats. With nine arguments, the call resolves to the inherited
			' GetMulti that takes relations and paging, not to this class's company and type
			' overload.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Alarma' through the class 'AlarmaEntidad'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="alarmaInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingAlarmaCollectionViaAlarmaEntidad(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal alarmaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the same link-table join as the paged overload, with the same
			' "AlarmaEntidad_" alias.
			relations.Add(EntidadEntity.Relations.AlarmaEntidadEntityUsingIdentidad, "AlarmaEntidad_")
			' The start alias must match the alias above. Leaving Alarma unaliased keeps the
			' filter field below bound to it.
			relations.Add(AlarmaEntidadEntity.Relations.AlarmaEntityUsingIdalarma, "AlarmaEntidad_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of alarmaInstance supplies both the column and the value compared; a
			' Nothing instance throws before any query runs.
			filter.Add(New FieldCompareValuePredicate(alarmaInstance.Fields(0), ComparisonOperator.Equal))

			' This takes a prefetch path instead of a page number and size; the filter and joins
			' are identical to the paged overload.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'ApunteEstatus' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="apunteEstatusInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingApunteEstatusCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteEstatusInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' Apunte is joined on IdentidadDestino, so only Entidades that are the destination of
			' a matching Apunte are returned. The overload ending in "_" joins on IdentidadOrigen
			' instead. "Apunte_" names the Apunte table for the next join.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' The join starts from "Apunte_" so ApunteEstatus is reached through the Apunte rows
			' joined above. ApunteEstatus stays unaliased, so the filter field below binds to it.
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of apunteEstatusInstance is compared with its own current value. A
			' Nothing instance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

			' One row comes back per Apunte that matches, so an Entidad that is the destination of
			' several such Apunte rows can appear more than once.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'ApunteEstatus' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="apunteEstatusInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingApunteEstatusCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteEstatusInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the destination join again, matching the paged overload of the same name.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' It chains from "Apunte_" to an unaliased ApunteEstatus, as in the paged overload.
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The value compared is the current value of the instance's first field; set it before
			' calling.
			filter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch path replaces paging; the joins and filter are unchanged.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'ApunteEstatus' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="apunteEstatusInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingApunteEstatusCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteEstatusInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This differs from GetMultiUsingApunteEstatusCollectionViaApunte only in joining on
			' IdentidadOrigen. It returns Entidades that are the origin of a matching Apunte.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' The start alias "Apunte_" must equal the alias given in the join above for the two
			' joins to chain.
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of apunteEstatusInstance holds the value matched; Nothing throws.
			filter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

			' Repeats are possible when several origin Apunte rows share the status, since nothing
			' here removes them.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'ApunteEstatus' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="apunteEstatusInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingApunteEstatusCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteEstatusInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the origin join, matching the paged overload ending in "_".
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' ApunteEstatus is left unaliased so the filter field binds to it.
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing apunteEstatusInstance throws NullReferenceException here.
			filter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

			' This takes a prefetch path and no page number or size.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'ApunteTipo' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="apunteTipoInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingApunteTipoCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' Despite the ordering of names in this file, this "_" overload joins on
			' IdentidadOrigen, like every other Apunte overload ending in "_".
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' ApunteTipo is reached from the Apunte rows aliased "Apunte_" and left unaliased for
			' the filter.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of apunteTipoInstance gives both the column and the value compared.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' One row is produced per origin Apunte of that type, with no removal of repeats here.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'ApunteTipo' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="apunteTipoInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingApunteTipoCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the origin join, matching the paged overload.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' The alias must stay "Apunte_" to chain onto the join above.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing apunteTipoInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch path replaces paging.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'ApunteTipo' through the class 'Plan'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="apunteTipoInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingApunteTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' Plan is joined on IdentidadDestino. The Plan overloads in this class have no origin
			' counterpart. "Plan_" names the Plan table for the next join.
			relations.Add(EntidadEntity.Relations.PlanEntityUsingIdentidadDestino, "Plan_")
			' This takes the type from Plan rather than from Apunte. It chains from "Plan_", with
			' ApunteTipo unaliased so the filter binds to it.
			relations.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of apunteTipoInstance is compared with its own current value;
			' Nothing throws.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' An Entidad that is the destination of several Plan rows of this type can come back
			' once per Plan row.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'ApunteTipo' through the class 'Plan'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="apunteTipoInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingApunteTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the same Plan destination join as the paged overload.
			relations.Add(EntidadEntity.Relations.PlanEntityUsingIdentidadDestino, "Plan_")
			' The start alias "Plan_" must match the alias given in the join above.
			relations.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' Set the first field of apunteTipoInstance before calling; it is the value matched.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' This takes a prefetch path and no page number or size.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'ApunteTipo' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="apunteTipoInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingApunteTipoCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' Apunte is joined on IdentidadDestino; the overload ending in "_" uses
			' IdentidadOrigen.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' This chains from "Apunte_" to an unaliased ApunteTipo.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing apunteTipoInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Several destination Apunte rows of the same type yield several rows for one Entidad.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'ApunteTipo' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="apunteTipoInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingApunteTipoCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the destination join, matching the paged overload.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' ApunteTipo is left unaliased so the predicate below refers to it.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of the instance supplies the value compared.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch path replaces paging.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Cliente' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="clienteInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingClienteCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the destination side: Apunte is joined on IdentidadDestino.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' Cliente is reached through "Apunte_" and left unaliased for the filter.
			relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of clienteInstance is compared with its own current value; a Nothing
			' instance throws.
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' One row comes back per destination Apunte of that Cliente, with no removal of
			' repeats here.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Cliente' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="clienteInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingClienteCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the same destination join as the paged overload.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' The start alias must be "Apunte_" to chain onto the join above.
			relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing clienteInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' This takes a prefetch path and no page number or size.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Cliente' through the class 'Plan'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="clienteInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingClienteCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' Plan is joined on IdentidadDestino; no Cliente-via-Plan overload joins on an origin
			' key.
			relations.Add(EntidadEntity.Relations.PlanEntityUsingIdentidadDestino, "Plan_")
			' Cliente is taken from Plan here, not from Apunte as in the "ViaApunte" overloads.
			relations.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of clienteInstance holds the value matched.
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' An Entidad with several matching Plan rows can appear more than once.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Cliente' through the class 'Plan'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="clienteInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingClienteCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the Plan destination join, matching the paged overload.
			relations.Add(EntidadEntity.Relations.PlanEntityUsingIdentidadDestino, "Plan_")
			' It chains from "Plan_" to an unaliased Cliente.
			relations.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing clienteInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch path replaces paging.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Cliente' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="clienteInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingClienteCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the origin side: Apunte is joined on IdentidadOrigen.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' The start alias "Apunte_" must equal the alias in the join above.
			relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of clienteInstance is compared with its own current value.
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' Repeats follow the number of origin Apunte rows per Cliente.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Cliente' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="clienteInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingClienteCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the origin join, matching the paged overload ending in "_".
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' Cliente is left unaliased so the filter binds to it.
			relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing clienteInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' This takes a prefetch path and no page number or size.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Empresa' through the class 'Plan'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="empresaInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingEmpresaCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' The company filtered on here is Plan's, reached through Plan on IdentidadDestino. It
			' is not Entidad's own company key, which is what the empresaInstance of GetMulti
			' compares.
			relations.Add(EntidadEntity.Relations.PlanEntityUsingIdentidadDestino, "Plan_")
			' This chains from "Plan_" to an unaliased Empresa.
			relations.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of empresaInstance is compared with its own current value; a Nothing
			' instance throws.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' An Entidad is returned once per matching Plan row.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Empresa' through the class 'Plan'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="empresaInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingEmpresaCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the Plan destination join, matching the paged overload.
			relations.Add(EntidadEntity.Relations.PlanEntityUsingIdentidadDestino, "Plan_")
			' The start alias "Plan_" must match the alias above.
			relations.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' Set the first field of empresaInstance; it is the value matched.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch path replaces paging.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Empresa' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="empresaInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingEmpresaCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This filters on the company of the Apunte rows where the Entidad is the destination.
			' It is not Entidad's own company key.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' Empresa is reached through "Apunte_" and left unaliased for the filter.
			relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing empresaInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' One row comes back per destination Apunte of that company.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Empresa' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="empresaInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingEmpresaCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the destination join, matching the paged overload.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' The alias must stay "Apunte_" to chain onto the join above.
			relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of empresaInstance supplies the value compared.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' This takes a prefetch path and no page number or size.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Empresa' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="empresaInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingEmpresaCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the origin side: Apunte is joined on IdentidadOrigen, and the company is
			' read from those Apunte rows.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' It chains from "Apunte_" to an unaliased Empresa.
			relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of empresaInstance is compared with its own current value.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' Repeats follow the number of origin Apunte rows of that company.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Empresa' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="empresaInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingEmpresaCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the origin join, matching the paged overload ending in "_".
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' Empresa is left unaliased so the predicate binds to it.
			relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing empresaInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch path replaces paging.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Importacion' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="importacionInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingImportacionCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the destination side: Apunte is joined on IdentidadDestino.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' Importacion is joined through the IdImpExt key of Apunte, reached via "Apunte_" and
			' left unaliased.
			relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of importacionInstance is compared with its own current value; a
			' Nothing instance throws.
			filter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			' One row comes back per destination Apunte from that import.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Importacion' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="importacionInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingImportacionCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the destination join, matching the paged overload.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' The start alias must be "Apunte_"; the join uses IdImpExt as above.
			relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' Set the first field of importacionInstance before calling.
			filter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			' This takes a prefetch path and no page number or size.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Importacion' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="importacionInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingImportacionCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the origin side: Apunte is joined on IdentidadOrigen.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' It chains from "Apunte_" through IdImpExt to an unaliased Importacion.
			relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing importacionInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			' Repeats follow the number of origin Apunte rows per import.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Importacion' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="importacionInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingImportacionCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the origin join, matching the paged overload ending in "_".
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' Importacion is left unaliased for the filter.
			relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of importacionInstance holds the value matched.
			filter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch path replaces paging.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Plan' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="planInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingPlanCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the origin side: Apunte is joined on IdentidadOrigen, and Plan is then
			' reached from those Apunte rows.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' Plan is joined on the Idplan key of Apunte, from "Apunte_", and left unaliased.
			relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of planInstance is compared with its own current value; a Nothing
			' instance throws.
			filter.Add(New FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))

			' One row comes back per origin Apunte of that Plan.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Plan' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="planInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingPlanCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the origin join, matching the paged overload ending in "_".
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' The start alias "Apunte_" must match the alias above.
			relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing planInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))

			' This takes a prefetch path and no page number or size.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Plan' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="planInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingPlanCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the destination side: Apunte is joined on IdentidadDestino. It is not the
			' direct Plan destination key used by the "ViaPlan" overloads.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' It chains from "Apunte_" to an unaliased Plan through Idplan.
			relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of planInstance supplies the value compared.
			filter.Add(New FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))

			' Repeats follow the number of destination Apunte rows of that Plan.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Plan' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="planInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingPlanCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the destination join, matching the paged overload.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' Plan is left unaliased so the filter binds to it.
			relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing planInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch path replaces paging.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'PlanFrecuenciaTipo' through the class 'Plan'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="planFrecuenciaTipoInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planFrecuenciaTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' Plan is joined on IdentidadDestino, and the frequency type is read from those Plan
			' rows.
			relations.Add(EntidadEntity.Relations.PlanEntityUsingIdentidadDestino, "Plan_")
			' It chains from "Plan_" to an unaliased PlanFrecuenciaTipo.
			relations.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of planFrecuenciaTipoInstance is compared with its own current
			' value; Nothing throws.
			filter.Add(New FieldCompareValuePredicate(planFrecuenciaTipoInstance.Fields(0), ComparisonOperator.Equal))

			' An Entidad with several Plan rows of that frequency type appears once per Plan row.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'PlanFrecuenciaTipo' through the class 'Plan'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="planFrecuenciaTipoInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planFrecuenciaTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the Plan destination join, matching the paged overload.
			relations.Add(EntidadEntity.Relations.PlanEntityUsingIdentidadDestino, "Plan_")
			' The start alias "Plan_" must match the alias above.
			relations.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' Set the first field of planFrecuenciaTipoInstance before calling.
			filter.Add(New FieldCompareValuePredicate(planFrecuenciaTipoInstance.Fields(0), ComparisonOperator.Equal))

			' This takes a prefetch path and no page number or size.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Proveedor' through the class 'Plan'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="proveedorInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingProveedorCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' Plan is joined on IdentidadDestino; Proveedor is then taken from those Plan rows.
			relations.Add(EntidadEntity.Relations.PlanEntityUsingIdentidadDestino, "Plan_")
			' It chains from "Plan_" to an unaliased Proveedor.
			relations.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of proveedorInstance is compared with its own current value; a
			' Nothing instance throws.
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' One row comes back per matching Plan row.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Proveedor' through the class 'Plan'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="proveedorInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingProveedorCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the Plan destination join, matching the paged overload.
			relations.Add(EntidadEntity.Relations.PlanEntityUsingIdentidadDestino, "Plan_")
			' Proveedor is left unaliased so the predicate binds to it.
			relations.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing proveedorInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch path replaces paging.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Proveedor' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="proveedorInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingProveedorCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the destination side: Apunte is joined on IdentidadDestino.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' It chains from "Apunte_" to an unaliased Proveedor.
			relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of proveedorInstance supplies the value compared.
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' Repeats follow the number of destination Apunte rows for that Proveedor.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Proveedor' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="proveedorInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingProveedorCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the destination join, matching the paged overload.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino, "Apunte_")
			' The start alias must be "Apunte_" to chain onto the join above.
			relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing proveedorInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' This takes a prefetch path and no page number or size.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Proveedor' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="proveedorInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingProveedorCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the origin side: Apunte is joined on IdentidadOrigen.
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' Proveedor is reached through "Apunte_" and left unaliased.
			relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of proveedorInstance is compared with its own current value.
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' Repeats follow the number of origin Apunte rows for that Proveedor.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'Proveedor' through the class 'Apunte'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="proveedorInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingProveedorCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the origin join, matching the paged overload ending in "_".
			relations.Add(EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen, "Apunte_")
			' Proveedor is left unaliased for the filter.
			relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing proveedorInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch path replaces paging.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'UsuarioCamposEntidadBancoMaster' through the class 'UsuarioCamposEntidadBancoMasterEntidad'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="usuarioCamposEntidadBancoMasterInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioCamposEntidadBancoMasterInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' The first join goes to the UsuarioCamposEntidadBancoMasterEntidad link table on
			' Identidad. "UsuarioCamposEntidadBancoMasterEntidad_" is its alias.
			relations.Add(EntidadEntity.Relations.UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdentidad, "UsuarioCamposEntidadBancoMasterEntidad_")
			' The start alias must repeat that link-table alias exactly for the joins to chain.
			' The master table is left unaliased so the filter binds to it.
			relations.Add(UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.UsuarioCamposEntidadBancoMasterEntityUsingIdusuarioCamposEntidadBancoMaster, "UsuarioCamposEntidadBancoMasterEntidad_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of usuarioCamposEntidadBancoMasterInstance is compared with its own
			' current value; a Nothing instance throws.
			filter.Add(New FieldCompareValuePredicate(usuarioCamposEntidadBancoMasterInstance.Fields(0), ComparisonOperator.Equal))

			' One row comes back per link row to that master record.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'UsuarioCamposEntidadBancoMaster' through the class 'UsuarioCamposEntidadBancoMasterEntidad'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="usuarioCamposEntidadBancoMasterInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioCamposEntidadBancoMasterInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the same link-table join and alias as the paged overload.
			relations.Add(EntidadEntity.Relations.UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdentidad, "UsuarioCamposEntidadBancoMasterEntidad_")
			' The alias here must equal the one above, character for character.
			relations.Add(UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.UsuarioCamposEntidadBancoMasterEntityUsingIdusuarioCamposEntidadBancoMaster, "UsuarioCamposEntidadBancoMasterEntidad_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing usuarioCamposEntidadBancoMasterInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(usuarioCamposEntidadBancoMasterInstance.Fields(0), ComparisonOperator.Equal))

			' This takes a prefetch path and no page number or size.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'UsuarioCamposEntidadCajaMaster' through the class 'UsuarioCamposEntidadCajaMasterEntidad'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="usuarioCamposEntidadCajaMasterInstance"></param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioCamposEntidadCajaMasterInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' The first join goes to the UsuarioCamposEntidadCajaMasterEntidad link table on
			' Identidad, aliased "UsuarioCamposEntidadCajaMasterEntidad_".
			relations.Add(EntidadEntity.Relations.UsuarioCamposEntidadCajaMasterEntidadEntityUsingIdentidad, "UsuarioCamposEntidadCajaMasterEntidad_")
			' It chains from the same alias to an unaliased UsuarioCamposEntidadCajaMaster.
			relations.Add(UsuarioCamposEntidadCajaMasterEntidadEntity.Relations.UsuarioCamposEntidadCajaMasterEntityUsingIdusuarioCamposEntidadCajaMaster, "UsuarioCamposEntidadCajaMasterEntidad_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of usuarioCamposEntidadCajaMasterInstance holds the value matched;
			' Nothing throws.
			filter.Add(New FieldCompareValuePredicate(usuarioCamposEntidadCajaMasterInstance.Fields(0), ComparisonOperator.Equal))

			' One row comes back per link row to that master record.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling EntityCollection all Entidad objects, using a relation to type 'UsuarioCamposEntidadCajaMaster' through the class 'UsuarioCamposEntidadCajaMasterEntidad'</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="collectionToFill">EntityCollection to fill with the entities resulting from the fetch action.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return with this retrieval query. When set to 0, all objects are returned.</param>
		''' <param name="sortClauses"> Optional sort expression. Pass Nothing (or VB.Net Nothing) if not used.</param>
		''' <param name="entityFactoryToUse">Entity factory to use</param>
		''' <param name="usuarioCamposEntidadCajaMasterInstance"></param>
		''' <param name="prefetchPathToUse">The prefetch path to be used</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
		''' <remarks>When maxNumberOfItemsToReturn is set to a positive number, it will be used to limit the resultset. This feature can be used in conjunction with paging.  It's recommended use SortExpressions instead of SortClauses, and use ISortExpression instances to build sort expressions.</remarks>
		Public Overloads Function GetMultiUsingUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioCamposEntidadCajaMasterInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			' This is the same link-table join and alias as the paged overload.
			relations.Add(EntidadEntity.Relations.UsuarioCamposEntidadCajaMasterEntidadEntityUsingIdentidad, "UsuarioCamposEntidadCajaMasterEntidad_")
			' The start alias must equal the alias above for the joins to chain.
			relations.Add(UsuarioCamposEntidadCajaMasterEntidadEntity.Relations.UsuarioCamposEntidadCajaMasterEntityUsingIdusuarioCamposEntidadCajaMaster, "UsuarioCamposEntidadCajaMasterEntidad_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' A Nothing usuarioCamposEntidadCajaMasterInstance throws NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(usuarioCamposEntidadCajaMasterInstance.Fields(0), ComparisonOperator.Equal))

			' The prefetch path replaces paging.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Deletes the set of objects related to the referenced instance of Empresa and to the referenced instance of EntidadTipo from the persistent storage.</summary>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="empresaInstance"></param>
		''' <param name="entidadTipoInstance"></param>
		''' <returns>The number of object deleted by this action.</returns>
		Public Overloads Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity, ByVal entidadTipoInstance As IEntity) As Integer
			Dim filter As IPredicateExpression
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)
			' With both instances Nothing the filter is empty, and the delete is not narrowed by
			' company or type. Pass at least one instance to limit the rows removed.
			filter = CreateFilterUsingForeignKeys(empresaInstance, entidadTipoInstance, fields)

			' The count comes from the base delete; zero means no row matched the filter.
			Return MyBase.DeleteMulti(containingTransaction, filter)
			
		End Function

		''' <summary>Updates the objects related to the referenced instance of Empresa and to the referenced instance of EntidadTipo.</summary>
		''' <param name="entityWithNewValues">Entity with updated values. </param>
		''' <param name="containingTransaction">A transaction object which is used in this action if not null.</param>
		''' <param name="empresaInstance"></param>
		''' <param name="entidadTipoInstance"></param>
		''' <returns>The number of objects updated by this action.</returns>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity, ByVal entidadTipoInstance As IEntity) As Integer
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)
			' This uses the same foreign-key filter as DeleteMulti. With Nothing for both
			' instances, the update is not restricted by company or type.
			Dim filter As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, entidadTipoInstance, fields)

			' entityWithNewValues is passed on unchanged; the filter built above only selects
			' which rows are affected.
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filter)

		End Function

		''' <summary> Determines the connection to use given the transaction passed and the parameters stored in the parameter container.</summary>
		''' <param name="transactionToUse">transaction to use by this method.</param>
		''' <returns>Connection to use, or will pass back the connection of the transaction. </returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Connection choice is delegated to DbUtils. Per the summary, the connection of a
			' supplied transaction is reused.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a new DataAdapter object and returns it. </summary>
		''' <returns>A new DbDataAdapter object</returns>
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			' Adapter creation also goes through DbUtils, so connection and adapter are both
			' created in one place.
			Return DbUtils.CreateDataAdapter()
		End Function

		''' <summary>Creates the filter using foreign keys present in entities and the passed entities.</summary>
		''' <param name="empresaInstance">Instance to get foreign key values from</param>
		''' <param name="entidadTipoInstance">Instance to get foreign key values from</param>
		''' <param name="fieldsToReturn">EntityFields object to determine from which entity the filter has to be created.</param>
		''' <returns>New predicate expression with the filter.</returns>
		Private Function CreateFilterUsingForeignKeys(ByVal empresaInstance As IEntity, ByVal entidadTipoInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' A new expression is built on every call, so a caller that appends to the result does
			' not alter any other call's filter.
			Dim toReturn As IPredicateExpression = New PredicateExpression()
			' A Nothing instance adds no predicate, so that key does not narrow anything. With
			' both instances Nothing, the expression returned holds no predicates at all.
			If Not empresaInstance Is Nothing Then
				' Index 1 of the Entidad fields is taken to be the company key and is compared
				' with Idempresa. The position is fixed, so reordering the EntidadEntity fields
				' changes which column this filters on. DirectCast throws InvalidCastException
				' when the instance is not an EmpresaEntity.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(empresaInstance, EmpresaEntity).Idempresa))
			End If
			' This check is independent of the company check, so either key can filter on its own.
			' PredicateExpression.Add joins the two with AND when both are given.
			If Not entidadTipoInstance Is Nothing Then
				' Index 2 is taken to be the entity-type key and is compared with IdentidadTipo. A
				' non-Nothing argument that is not an EntidadTipoEntity makes DirectCast throw
				' InvalidCastException.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(2), ComparisonOperator.Equal, DirectCast(entidadTipoInstance, EntidadTipoEntity).IdentidadTipo))
			End If
			Return toReturn
		End Function

	End Class
End Namespace
