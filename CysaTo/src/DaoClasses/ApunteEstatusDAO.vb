' Builds the data-access object for ApunteEstatus entities on top of the LLBLGen Pro DaoBase, set
' up for SQL Server query generation with no inheritance hierarchy. Each query method builds a
' two-hop join from ApunteEstatus through Apunte to one related entity. It then filters on the
' first field of a passed-in instance of that related entity and hands the filter and joins to the
' inherited GetMulti, which fills the caller's collection and returns its Boolean outcome. Every
' relation gets a pair of overloads: one forwards a page number and size, the other forwards a
' prefetch path. Connections and data adapters come from the project's DbUtils helper through the
' two overridden hooks at the end.
Imports System
Imports System.Data
Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses

Namespace DaoClasses
	''' <summary>DAO class for table 'ApunteEstatus'</summary>
	Public Class ApunteEstatusDAO
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.DaoBase
		''' <summary>
		''' Default constructor for ordinary use. It fixes the query engine to SQL Server syntax,
		''' declares no inheritance hierarchy and supplies a new ApunteEstatus factory. As a result,
		''' queries run through this DAO produce ApunteEstatus entities unless a caller passes
		''' another factory to a query method.
		''' </summary>
		Public Sub New()
			' The inheritance provider is the single shared instance returned by GetInstance,
			' while a new dynamic query engine and entity factory are created for each DAO
			' instance.
			MyBase.New((CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance()), (New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine()), SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None, "ApunteEstatusEntity", (New CysaTo.FactoryClasses.ApunteEstatusEntityFactory()))
		End Sub
		''' <summary>CTor which should be used when using entity inheritance. It will set the dqe to use based on the inheritance hierarchy type passed in and configure the inheritance information.</summary>
		''' <param name="inheritanceInfoProviderToUse">Inheritance info provider to use.</param>
		''' <param name="dqeToUse">Dynamic query engine object to configure</param>
		''' <param name="typeOfInheritance">The type of inheritance this DAO object has to support (none, TargetPerEntity or TargetPerEntityHierarchy)</param>
		''' <param name="entityName">Name of the entity this dao object is for.</param>
		''' <param name="entityFactory">Factory to use to produce new instances of the entity this DAO is for.</param>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider, ByVal dqeToUse As SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase, ByVal typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			' Forwards all five settings to the base unchanged. Being Friend, it lets only code in
			' the same assembly choose a different engine, provider, hierarchy type, entity name
			' or factory.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
		''' <summary>Performs the select query with the sort clauses and selection specified, directly as DataTable for the TypedView, TypedList or manual queries and returns it.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="selectFilter">Predicate to use as filter in WHERE clauses.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <param name="relations">RelationCollection instance holding the relations to walk to create the joins.</param>
		''' <returns>a datatable filled with the requested information</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' Adds no logic of its own. The base action applies the filter, relations, sort
			' clauses, item limit and paging arguments exactly as given and returns rows as a
			' DataTable rather than as entities. Being Overridable, a derived DAO can intercept
			' the call.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function
		''' <summary>
		''' Fills collectionToFill with the ApunteEstatus entities reached from one ApunteTipo
		''' through Apunte, one page at a time. The first relation joins ApunteEstatus to Apunte by
		''' IdapunteEstatus, and the second joins Apunte to ApunteTipo by IdapunteTipo. The Boolean
		''' result is whatever the base GetMulti returns.
		''' </summary>
		Public Function GetMultiUsingApunteTipoCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal apunteTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			' A new relation collection on each call keeps the joins of one query from leaking
			' into the next.
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			' Giving Apunte the alias "Apunte_" names the middle table, so the next relation can
			' start from this same joined instance instead of joining Apunte a second time.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' Starts from the "Apunte_" alias and leaves ApunteTipo unaliased (empty end alias).
			' That is why the filter field taken from the ApunteTipo instance, which carries no
			' alias, binds to this joined table. JoinHint.None asks for no particular join type.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			' A fresh predicate expression holds the single equality filter built on the next
			' line.
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' Only the field at index 0 of the passed instance is compared, using that field's
			' current value. For example, an ApunteTipo whose first field holds 3 restricts
			' results to statuses of Apunte rows joined to that ApunteTipo. A Nothing instance
			' throws a NullReferenceException here, before any query is sent.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(apunteTipoInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			' This overload forwards pageNumber and pageSize, so the base retrieves one page of
			' the filtered, sorted set. A prefetch path cannot be combined with paging through
			' this method.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, pageNumber, pageSize)
		End Function
		''' <summary>
		''' Uses the same join chain and filter as the paged ApunteTipo overload but forwards a
		''' prefetch path instead of paging. No page is selected, so the result is limited only by
		''' the filter and maxNumberOfItemsToReturn, and related entities named in the path can be
		''' loaded in the same call.
		''' </summary>
		Public Function GetMultiUsingApunteTipoCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal apunteTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			' The same "Apunte_" alias is used here as in the paged overload; both relations must
			' agree on it or the second join loses its starting point.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' Changing which field index is read here changes the compared column without any
			' compile-time error, because Fields is indexed by position.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(apunteTipoInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, prefetchPathToUse)
		End Function
		''' <summary>
		''' Restricts statuses to those used by Apunte rows linked to one Cliente through Apunte's
		''' Idcliente column, returned one page at a time. The join chain and alias handling match
		''' the ApunteTipo methods; only the second relation and the filtered entity differ.
		''' </summary>
		Public Function GetMultiUsingClienteCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal clienteInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			' The first hop is the same in every method of this class; only the second relation
			' picks the target entity.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' Swapping this relation for another Apunte relation is what changes the target
			' entity. The filter below must then come from an instance of that same entity, or its
			' field would point at a table that is not in the join.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' A Cliente whose first field holds 42 yields only statuses of Apunte rows that point
			' to that Cliente. Nothing in this method removes a status that appears through
			' several such Apunte rows.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(clienteInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			' Paged call: pageNumber and pageSize pass straight through, so the paging rules are
			' those of the base GetMulti.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, pageNumber, pageSize)
		End Function
		''' <summary>
		''' Prefetch-path counterpart of the paged Cliente query above, with an identical join
		''' through Apunte.Idcliente and an identical filter on the Cliente instance's first field.
		''' </summary>
		Public Function GetMultiUsingClienteCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal clienteInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' Same Apunte-to-Cliente relation and alias pairing as the paged version; keeping the
			' two overloads in step ensures both return the same rows apart from paging.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(clienteInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			' Calls the GetMulti overload that takes a prefetch path rather than paging arguments.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, prefetchPathToUse)
		End Function
		''' <summary>
		''' Returns, one page at a time, the statuses of Apunte rows that reference one Empresa
		''' through Apunte's Idempresa column, filtered by the Empresa instance's first field.
		''' </summary>
		Public Function GetMultiUsingEmpresaCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal empresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' The Empresa relation starts at the "Apunte_" alias, so Empresa joins the same Apunte
			' rows that were matched to ApunteEstatus in the first hop.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' The empresaInstance must be an Empresa entity; an instance of another type would
			' place a column from a table that is not joined into the WHERE clause.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(empresaInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			' Paged variant; sort clauses apply before the page is taken, so the same pageNumber
			' can return different rows if sortClauses change.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, pageNumber, pageSize)
		End Function
		''' <summary>
		''' Prefetch-path variant of the Empresa lookup through Apunte.Idempresa. It returns the
		''' full filtered set instead of a page.
		''' </summary>
		Public Function GetMultiUsingEmpresaCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal empresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' Identical relation to the paged Empresa method; keep both in step when the
			' Apunte-to-Empresa link changes.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(empresaInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, prefetchPathToUse)
		End Function
		''' <summary>
		''' The trailing underscore distinguishes this pair from the pair below. Here Apunte joins
		''' Entidad through IdentidadOrigen; there it joins through IdentidadDestino. The same
		''' Entidad instance can therefore produce different status sets depending on which method
		''' is called. This is the paged overload.
		''' </summary>
		Public Function GetMultiUsingEntidadCollectionViaApunte_(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' Origin-side foreign key. Both Entidad method pairs accept any Entidad instance, so
			' calling the wrong name silently filters on the other role.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' The Entidad field binds to the Entidad table joined through IdentidadOrigen, since
			' that is the only Entidad join in this relation collection.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(entidadInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, pageNumber, pageSize)
		End Function
		''' <summary>
		''' Prefetch-path variant of the origin-side Entidad query, joining through
		''' Apunte.IdentidadOrigen.
		''' </summary>
		Public Function GetMultiUsingEntidadCollectionViaApunte_(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' Must stay IdentidadOrigen to match the paged overload of the same name; the
			' destination role belongs to GetMultiUsingEntidadCollectionViaApunte.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(entidadInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, prefetchPathToUse)
		End Function
		''' <summary>
		''' Destination-side Entidad lookup, paged: Apunte joins Entidad through IdentidadDestino.
		''' For example, an Entidad that appears only as an origin on its Apunte rows yields nothing
		''' here but does yield rows through the underscored method.
		''' </summary>
		Public Function GetMultiUsingEntidadCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' Destination-side foreign key; this is the only line that differs from the
			' origin-side paged method.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(entidadInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, pageNumber, pageSize)
		End Function
		''' <summary>
		''' Prefetch-path variant of the destination-side Entidad query through
		''' Apunte.IdentidadDestino.
		''' </summary>
		Public Function GetMultiUsingEntidadCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' Keep this relation identical to the paged destination method so the two overloads
			' differ only in paging versus prefetching.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(entidadInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, prefetchPathToUse)
		End Function
		''' <summary>
		''' Returns, one page at a time, statuses of Apunte rows linked to one Importacion through
		''' Apunte's IdImpExt column, filtered by the Importacion instance's first field.
		''' </summary>
		Public Function GetMultiUsingImportacionCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' The Apunte column used for this join is IdImpExt, unlike the other relations here,
			' whose column names follow the target entity's name.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' As in every method here, the comparison uses the current value of the instance's
			' first field, so an Importacion created without that field set filters on whatever
			' the field holds at this point.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(importacionInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, pageNumber, pageSize)
		End Function
		''' <summary>
		''' Prefetch-path variant of the Importacion query through Apunte.IdImpExt.
		''' </summary>
		Public Function GetMultiUsingImportacionCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' Same IdImpExt relation as the paged Importacion method above.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(importacionInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, prefetchPathToUse)
		End Function
		''' <summary>
		''' Returns, one page at a time, statuses of Apunte rows linked to one Plan through Apunte's
		''' Idplan column.
		''' </summary>
		Public Function GetMultiUsingPlanCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal planInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' Plan relation starting from the aliased Apunte; the Plan table itself stays
			' unaliased so the filter field matches it.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' A Plan whose first field holds 5 limits the result to statuses of Apunte rows whose
			' Idplan joins to that Plan row.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(planInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, pageNumber, pageSize)
		End Function
		''' <summary>
		''' Prefetch-path variant of the Plan query through Apunte.Idplan.
		''' </summary>
		Public Function GetMultiUsingPlanCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal planInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' Identical to the paged Plan relation, so both overloads reach the same Plan rows.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(planInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, prefetchPathToUse)
		End Function
		''' <summary>
		''' Returns, one page at a time, statuses of Apunte rows linked to one Proveedor through
		''' Apunte's Idproveedor column, filtered by the Proveedor instance's first field.
		''' </summary>
		Public Function GetMultiUsingProveedorCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal proveedorInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			' Proveedor relation off the shared "Apunte_" alias, completing the ApunteEstatus to
			' Apunte to Proveedor chain.
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(proveedorInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			' Paged call through the base GetMulti, like the other paged overloads in this class.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, pageNumber, pageSize)
		End Function
		''' <summary>
		''' Prefetch-path variant of the Proveedor query through Apunte.Idproveedor; this is the
		''' last relation pair in the class.
		''' </summary>
		Public Function GetMultiUsingProveedorCollectionViaApunte(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal proveedorInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Dim entityFields As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.[ApunteEstatusEntity])
			Dim relationCollection As IRelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relationCollection.Add(CysaTo.EntityClasses.ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "Apunte_")
			relationCollection.Add(CysaTo.EntityClasses.ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' A Nothing proveedorInstance fails on this line, as the other instance arguments do
			' in their methods.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(proveedorInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relationCollection, prefetchPathToUse)
		End Function
		''' <summary>
		''' Base-class hook for obtaining the connection a query runs on. It passes the caller's
		''' transaction, which may be Nothing, to DbUtils, which decides which connection to use.
		''' </summary>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Keeping connection logic in DbUtils gives this DAO the same connection rules as any
			' other code that calls that helper.
			Return CysaTo.HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function
		''' <summary>
		''' Base-class hook that supplies the DbDataAdapter used for adapter-based fills; creating
		''' it in DbUtils keeps the provider choice in one place.
		''' </summary>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' A new adapter comes from DbUtils on each call; this class keeps no adapter of its
			' own.
			Return CysaTo.HelperClasses.DbUtils.CreateDataAdapter()
		End Function
	End Class
End Namespace
