Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses

Imports System.Data.Common

Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace DaoClasses
    ''' <summary>
    ''' Data-access object for ImportacionEntity rows on SQL Server. Every fetch, delete and update
    ''' here ends in a DaoBase action. This class only builds the filters and join chains those
    ''' actions run with.
    ''' </summary>
    Public Class ImportacionDAO 
        Inherits SD.LLBLGen.Pro.ORMSupportClasses.DaoBase

		''' <summary> CTor</summary>
		Public Sub New() 
			' Each instance gets its own SQL Server query engine and shares the inheritance info
			' singleton. InheritanceHierarchyType.None means queries target the Importacion table
			' alone. The entity name string and the factory must stay in step with
			' ImportacionEntity, because the base class builds its entities from them.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), new SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "ImportacionEntity", New CysaTo.FactoryClasses.ImportacionEntityFactory())
		End Sub
		
		''' <summary>CTor, Used for deserialization purposes ONLY</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory) 
			' Forwards every part unchanged, so a deserialized DAO is configured only by what the
			' serializer supplies.
			MyBase.new(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
		
	
	
		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the predicate expression passed in as the filter</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="Filter">The predicate expression to use as the filter for the query.</param>
		''' <param name="empresaInstance">empresaInstance's PK value(s) are used as a filter in the query.</param>
		''' <param name="importacionAplicacionInstance">importacionAplicacionInstance's PK value(s) are used as a filter in the query.</param>
		''' <param name="usuarioInstance">usuarioInstance's PK value(s) are used as a filter in the query.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Overloads Function GetMulti(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, Filter as IPredicateExpression, empresaInstance As IEntity, importacionAplicacionInstance As IEntity, usuarioInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			' The factory is stored on this DAO instance rather than passed into the fetch, so it
			' stays set for later calls on the same instance. It must build entities that fit into
			' collectionToFill.
			Me.EntityFactoryToUse = entityFactoryToUse

			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			' Any of the three instances may be Nothing, and each one left out adds no condition.
			' With all three Nothing the expression is empty, and only Filter, if given, narrows
			' the rows.
			Dim selectFilter as IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, importacionAplicacionInstance, usuarioInstance, fieldsToReturn)
			' Filter is joined with AND after the foreign-key conditions, so a row must meet both.
			' For example, empresaInstance with Idempresa 7 plus a Filter on one Importacion field
			' returns only company 7 rows that also pass that test.
			If (Filter isnot nothing) Then
				selectFilter.AddWithAnd(Filter)
			End If

			' No relations, prefetch path or field exclusion list are used, so Filter can only
			' refer to Importacion fields. A predicate on another entity's field has no join to
			' bind to here. The typed Nothing casts select the paged overload of
			' PerformGetMultiAction.
			Return PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, selectFilter, DirectCast(Nothing, IRelationCollection), DirectCast(Nothing, IPrefetchPath), DirectCast(Nothing, ExcludeIncludeFieldsList), pageNumber, pageSize)
		End Function
	
		''' <summary>Retrieves a set of entities from the persistent storage as a DataTable, using the predicate expression passed in as the filter</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="selectFilter">The predicate expression to use as the filter for the query. </param>
		''' <param name="relations">An IRelationCollection instance which contains the relations to walk during the fetch of the entities (join info).</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>Filled DataTable on success, false otherwise</returns>
		Public Overridable Function GetMultiAsDataTable(maxNumberOfItemsToReturn as Int64, sortClauses as ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			' Returns plain rows rather than entities, so no entity factory is involved. Any field
			' of another entity named in selectFilter needs its join supplied through relations.
			Return PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function
	
		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="apunteEstatusInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingApunteEstatusCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, apunteEstatusInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			' The Via methods filter Importacion by an entity two steps away. The first relation
			' joins Importacion to Apunte through IdImpExt and tags the Apunte side with the alias
			' "Apunte_".
			Dim relations as RelationCollection = new RelationCollection()
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' The start alias "Apunte_" must match the alias on the previous Add, so this join
			' leaves from that same aliased Apunte. With a different name the chain would not
			' connect. The end side gets no alias, and that lets the unaliased field in the filter
			' below bind to the ApunteEstatus table. JoinHint.None leaves the join type to the
			' relation's default.
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' No value is passed, so the predicate compares against the current value of the
			' instance's first field, which this code uses as the match key. The instance must not
			' be Nothing, or reading Fields throws before any query runs. That first field must
			' already hold the value to look for.
			selectFilter.Add(new FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

			' An Importacion matches when a joined Apunte row links it to the given ApunteEstatus.
			' The relations and the single predicate go to the paged GetMulti of the base class
			' together with entityFactoryToUse. EntityFactoryToUse is not set here, unlike the
			' foreign-key GetMulti above.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="apunteEstatusInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="prefetchPathToUse">An existing or new prefetch path, which will be used and possibly extended as prefetch paths can be nested.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingApunteEstatusCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, apunteEstatusInstance As IEntity, prefetchPathToUse as IPrefetchPath) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			' Same join chain as the paged overload. The two overloads must be changed together,
			' or the same instance would select different rows depending on which one is called.
			Dim relations as RelationCollection = new RelationCollection()
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' The alias must again equal the one on the line above for the join to continue from
			' Apunte.
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' Compares against the first field of apunteEstatusInstance; Nothing throws here.
			selectFilter.Add(new FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

			' No paging in this overload. maxNumberOfItemsToReturn alone caps the result, and
			' prefetchPathToUse may be extended with nested paths by the fetch.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function
		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="apunteTipoInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingApunteTipoCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, apunteTipoInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			' Starts from the same Importacion to Apunte join on IdImpExt, aliased "Apunte_".
			Dim relations as RelationCollection = new RelationCollection()
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' Joins from the aliased Apunte to ApunteTipo through IdapunteTipo. The start alias
			' must equal "Apunte_" from the line above.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' Takes the value from apunteTipoInstance's first field at query time. A Nothing
			' instance throws before the query is built.
			selectFilter.Add(new FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Paged fetch with the two-step join; rows match when any joined Apunte carries that
			' ApunteTipo.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="apunteTipoInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="prefetchPathToUse">An existing or new prefetch path, which will be used and possibly extended as prefetch paths can be nested.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingApunteTipoCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, apunteTipoInstance As IEntity, prefetchPathToUse as IPrefetchPath) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			' Must mirror the paged ApunteTipo overload's joins.
			Dim relations as RelationCollection = new RelationCollection()
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' Same alias rule: "Apunte_" links this join to the one above.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' The value comes from the instance's first field, as in the paged overload.
			selectFilter.Add(new FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Unpaged; the prefetch path is handed on unchanged to the base GetMulti.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function
		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="clienteInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingClienteCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, clienteInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			' Joins Importacion to Apunte on IdImpExt under the alias "Apunte_".
			Dim relations as RelationCollection = new RelationCollection()
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' Continues from the aliased Apunte to Cliente through Idcliente. This reaches Cliente
			' through Apunte, which is a different path from the Cliente join used by
			' GetMultiUsingEmpresaCollectionViaCliente.
			relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' clienteInstance must not be Nothing, and its first field must hold the value to
			' match.
			selectFilter.Add(new FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' Paged fetch over the Apunte to Cliente chain.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="clienteInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="prefetchPathToUse">An existing or new prefetch path, which will be used and possibly extended as prefetch paths can be nested.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingClienteCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, clienteInstance As IEntity, prefetchPathToUse as IPrefetchPath) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			' Must stay identical to the paged Cliente-via-Apunte joins.
			Dim relations as RelationCollection = new RelationCollection()
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' Start alias "Apunte_" ties this join to the Apunte joined above.
			relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' Matches on the current value of clienteInstance's first field.
			selectFilter.Add(new FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' Unpaged variant; only maxNumberOfItemsToReturn limits the rows.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function
		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="empresaInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingEmpresaCollectionViaCliente(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, empresaInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' This path goes through Cliente, not Apunte. Importacion joins Cliente on IdImpExt,
			' and the Cliente side is aliased "Cliente_".
			relations.Add(ImportacionEntity.Relations.ClienteEntityUsingIdImpExt, "Cliente_")
			' Cliente to Empresa through Idempresa, starting from the "Cliente_" alias. The
			' company is matched through its clients, unlike the direct foreign-key filter in
			' CreateFilterUsingForeignKeys.
			relations.Add(ClienteEntity.Relations.EmpresaEntityUsingIdempresa, "Cliente_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' empresaInstance's first field supplies the value compared against the joined
			' Empresa.
			selectFilter.Add(new FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' Paged fetch over the Cliente chain.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="empresaInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="prefetchPathToUse">An existing or new prefetch path, which will be used and possibly extended as prefetch paths can be nested.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingEmpresaCollectionViaCliente(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, empresaInstance As IEntity, prefetchPathToUse as IPrefetchPath) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Must stay identical to the paged Empresa-via-Cliente joins, alias included.
			relations.Add(ImportacionEntity.Relations.ClienteEntityUsingIdImpExt, "Cliente_")
			' The "Cliente_" start alias must match the alias on the line above.
			relations.Add(ClienteEntity.Relations.EmpresaEntityUsingIdempresa, "Cliente_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' Same first-field value rule as the paged overload.
			selectFilter.Add(new FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' Unpaged variant with a prefetch path.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function
		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="empresaInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingEmpresaCollectionViaProveedor(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, empresaInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Second route to Empresa, through Proveedor. Importacion joins Proveedor on IdImpExt,
			' aliased "Proveedor_".
			relations.Add(ImportacionEntity.Relations.ProveedorEntityUsingIdImpExt, "Proveedor_")
			' Proveedor to Empresa through Idempresa, starting at the "Proveedor_" alias. Together
			' with the Cliente and Apunte routes, the same company may yield different Importacion
			' sets depending on the route chosen.
			relations.Add(ProveedorEntity.Relations.EmpresaEntityUsingIdempresa, "Proveedor_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' empresaInstance must not be Nothing. Its first field is the compared value.
			selectFilter.Add(new FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' Paged fetch over the Proveedor chain.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="empresaInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="prefetchPathToUse">An existing or new prefetch path, which will be used and possibly extended as prefetch paths can be nested.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingEmpresaCollectionViaProveedor(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, empresaInstance As IEntity, prefetchPathToUse as IPrefetchPath) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Must mirror the paged Empresa-via-Proveedor joins.
			relations.Add(ImportacionEntity.Relations.ProveedorEntityUsingIdImpExt, "Proveedor_")
			' Start alias "Proveedor_" links this join to the previous one.
			relations.Add(ProveedorEntity.Relations.EmpresaEntityUsingIdempresa, "Proveedor_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' Compares the joined Empresa against empresaInstance's first field.
			selectFilter.Add(new FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' Unpaged variant; the prefetch path is passed on.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function
		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="empresaInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingEmpresaCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, empresaInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Third route to Empresa, this time through Apunte joined on IdImpExt and aliased
			' "Apunte_".
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' Apunte to Empresa through Idempresa, from the "Apunte_" alias.
			relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' empresaInstance's first field supplies the value. Nothing throws here.
			selectFilter.Add(new FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' Paged fetch over the Apunte to Empresa chain.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="empresaInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="prefetchPathToUse">An existing or new prefetch path, which will be used and possibly extended as prefetch paths can be nested.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingEmpresaCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, empresaInstance As IEntity, prefetchPathToUse as IPrefetchPath) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Must stay identical to the paged Empresa-via-Apunte joins.
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' "Apunte_" must match the alias on the line above.
			relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' Same first-field comparison as the paged overload.
			selectFilter.Add(new FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' Unpaged variant with a prefetch path.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function
		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="entidadInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingEntidadCollectionViaApunte_(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, entidadInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Joins Importacion to Apunte on IdImpExt, aliased "Apunte_".
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' This method, whose name ends in an underscore, joins Entidad on IdentidadOrigen.
			' GetMultiUsingEntidadCollectionViaApunte, without the underscore, joins on
			' IdentidadDestino. The names differ only by that underscore, so picking the wrong one
			' matches on the other column.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' entidadInstance's first field is compared against the Entidad reached through
			' IdentidadOrigen.
			selectFilter.Add(new FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Paged fetch over the IdentidadOrigen chain.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="entidadInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="prefetchPathToUse">An existing or new prefetch path, which will be used and possibly extended as prefetch paths can be nested.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingEntidadCollectionViaApunte_(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, entidadInstance As IEntity, prefetchPathToUse as IPrefetchPath) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Must mirror the paged IdentidadOrigen overload.
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' Still IdentidadOrigen, matching the underscore in this method's name.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' First-field value of entidadInstance; Nothing throws.
			selectFilter.Add(new FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Unpaged IdentidadOrigen variant.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function
		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="entidadInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingEntidadCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, entidadInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Joins Importacion to Apunte on IdImpExt, aliased "Apunte_".
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' Joins on IdentidadDestino. The underscore-suffixed method of the same name uses
			' IdentidadOrigen, so the two must not be merged or swapped.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' entidadInstance's first field is compared against the Entidad reached through
			' IdentidadDestino.
			selectFilter.Add(new FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Paged fetch over the IdentidadDestino chain.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="entidadInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="prefetchPathToUse">An existing or new prefetch path, which will be used and possibly extended as prefetch paths can be nested.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingEntidadCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, entidadInstance As IEntity, prefetchPathToUse as IPrefetchPath) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Must mirror the paged IdentidadDestino overload.
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' Still IdentidadDestino; the alias must equal "Apunte_" above.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' Same first-field rule; a Nothing instance throws.
			selectFilter.Add(new FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Unpaged IdentidadDestino variant.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function
		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="planInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingPlanCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, planInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Joins Importacion to Apunte on IdImpExt, aliased "Apunte_".
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' Continues from the aliased Apunte to Plan through Idplan.
			relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' planInstance must not be Nothing. Its first field holds the compared value.
			selectFilter.Add(new FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))

			' Paged fetch over the Apunte to Plan chain.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="planInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="prefetchPathToUse">An existing or new prefetch path, which will be used and possibly extended as prefetch paths can be nested.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingPlanCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, planInstance As IEntity, prefetchPathToUse as IPrefetchPath) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Must stay identical to the paged Plan overload.
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' "Apunte_" links this join to the one above.
			relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' Compares against planInstance's first field.
			selectFilter.Add(new FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))

			' Unpaged Plan variant.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function
		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="proveedorInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingProveedorCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, proveedorInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Joins Importacion to Apunte on IdImpExt, aliased "Apunte_".
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' From the aliased Apunte to Proveedor through Idproveedor. This is a different path
			' from the Proveedor join on IdImpExt used for the Empresa-via-Proveedor methods.
			relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' proveedorInstance's first field is the compared value; Nothing throws.
			selectFilter.Add(new FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' Paged fetch over the Apunte to Proveedor chain.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves a set of entities from the persistent storage as a collection, using the related entities referenced by the Importacion entity</summary>
		''' <param name="containingTransaction">The transaction to use when creating the fetch request.</param>
		''' <param name="collectionToFill">CollectionToFill, if not instantiated an exception will be raised</param>
		''' <param name="sortClauses">An SortExpression object which defines the sort clauses to use in the SELECT query.</param>
		''' <param name="entityFactoryToUse">The entity factory to use. The entity factory must generate entities of the type of PersistentCollectionToFill  (or inherited from)</param>
		''' <param name="proveedorInstance">The related entity to use as filter target value(s), which is related to the Importacion entity</param>
		''' <param name="prefetchPathToUse">An existing or new prefetch path, which will be used and possibly extended as prefetch paths can be nested.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <returns>true on success, false otherwise</returns>
		Public Function GetMultiUsingProveedorCollectionViaApunte(containingTransaction as ITransaction, collectionToFill as IEntityCollection, maxNumberOfItemsToReturn as Int64, sortClauses As ISortExpression, entityFactoryToUse as IEntityFactory, proveedorInstance As IEntity, prefetchPathToUse as IPrefetchPath) As Boolean
	
			' Create new Fields object to be used in the filter creation and create filter. After that, pass the call to GetMulti.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			Dim relations as RelationCollection = new RelationCollection()
			' Must mirror the paged Proveedor-via-Apunte joins.
			relations.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "Apunte_")
			' The start alias must equal "Apunte_" from the line above.
			relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)
			Dim selectFilter as IPredicateExpression = new PredicateExpression()
			' Same first-field comparison as the paged overload.
			selectFilter.Add(new FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' Unpaged variant with a prefetch path.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function
		''' <summary>Deletes a set of Importacion entities from the persistent storage, using the predicate expression passed in as the filter</summary>
		''' <param name="containingTransaction">The transaction to use when creating the delete request (in-transaction support)</param>
		''' <param name="empresaInstance">empresaInstance's PK value(s) are used as a filter in the query.</param>
		''' <param name="importacionAplicacionInstance">importacionAplicacionInstance's PK value(s) are used as a filter in the query.</param>
		''' <param name="usuarioInstance">usuarioInstance's PK value(s) are used as a filter in the query.</param>
		''' <returns>the amount of rows affected</returns>
		Public Overloads Function DeleteMulti(containingTransaction as ITransaction, empresaInstance As IEntity, importacionAplicacionInstance As IEntity, usuarioInstance As IEntity ) as Integer
			' Create an empty Fields() object to be used in the filter creation and create filter
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			' Each Nothing instance leaves its column unrestricted, so the filter narrows only by
			' the instances supplied. The conditions are the same ones the foreign-key GetMulti
			' uses.
			Dim selectFilter as IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, importacionAplicacionInstance, usuarioInstance, fieldsToReturn)
			' The base-class DeleteMulti runs with this filter alone. No relations are involved,
			' so only Importacion columns decide which rows go.
			Return Me.DeleteMulti(containingTransaction, selectFilter)
		End Function

		''' <summary>Updates entity objects in the persistent storage which are matching the filter specified, using the field values of the passed in entityWithNewValues</summary>
		''' <param name="entityWithNewValues">An entity (object) with new values to set, however, the field values which have to be updated have to be marked as 'changed'.</param>
		''' <param name="containingTransaction">The transaction to use when creating the update request (in-transaction support)</param>
		''' <param name="empresaInstance">empresaInstance's PK value(s) are used as a filter in the query.</param>
		''' <param name="importacionAplicacionInstance">importacionAplicacionInstance's PK value(s) are used as a filter in the query.</param>
		''' <param name="usuarioInstance">usuarioInstance's PK value(s) are used as a filter in the query.</param>
		''' <returns>the amount of rows affected</returns>
		Public Overloads Function UpdateMulti(entityWithNewValues As IEntity, containingTransaction as ITransaction, empresaInstance As IEntity, importacionAplicacionInstance As IEntity, usuarioInstance As IEntity) as Integer
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
			' Same filter rule as DeleteMulti: only supplied instances add conditions.
			Dim selectFilter as IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, importacionAplicacionInstance, usuarioInstance, fieldsToReturn)
			' The base-class UpdateMulti applies entityWithNewValues to every row that meets all
			' supplied foreign-key values.
			return Me.UpdateMulti(entityWithNewValues, containingTransaction, selectFilter)
		End Function

		''' <summary>Determines which connection to use for an action's execution. If the passed in transaction has to be used, it will look into the transaction object. If no transaction is passed in (null), a new connection is requested.</summary>
		''' <param name="transactionToUse">The transaction to inspect for the connection to use</param>
		''' <returns>An opened connection to use when executing an action</returns>
		Protected Overrides Function DetermineConnectionToUse(transactionToUse as ITransaction) As IDbConnection
			' Connection choice for every action of this DAO is left to DbUtils, so all of them
			' follow one rule for transaction use.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function


		''' <summary>Creates a DbDataAdapter instance</summary>
		''' <returns>Empty DbDataAdapter object</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' Adapter creation is left to DbUtils as well, next to the connection choice.
			Return DbUtils.CreateDataAdapter()
		End Function

			
		''' <summary>Creates a new filter using the Foreign keys of the related entity passed in.</summary>
		''' <param name="empresaInstance">If not empty, it will add a filter on a fk to the Empresa entity.</param>
		''' <param name="importacionAplicacionInstance">If not empty, it will add a filter on a fk to the ImportacionAplicacion entity.</param>
		''' <param name="usuarioInstance">If not empty, it will add a filter on a fk to the Usuario entity.</param>
		''' <param name="fieldsToReturn">Fields object containing the fields available (which thus implicitly define the entity to pass in)</param>
		''' <returns>IPredicateExpression with the filter part.</returns>
		Private Function CreateFilterUsingForeignKeys(empresaInstance As IEntity, importacionAplicacionInstance As IEntity, usuarioInstance As IEntity, fieldsToReturn As IEntityFields) As IPredicateExpression
			' Add joins each condition with AND, so every supplied instance must match. For
			' example, Idempresa 7 and Idusuario 3 with no ImportacionAplicacion gives field 1 = 7
			' AND field 3 = 3.
			Dim toReturn As IPredicateExpression = new PredicateExpression()
			if(not (empresaInstance Is Nothing)) then
				' Fields are chosen by position. Index 1 must be the Empresa foreign key, 2 the
				' ImportacionAplicacion one and 3 the Usuario one. If the entity's field order
				' changes, these conditions land on the wrong columns. DirectCast throws
				' InvalidCastException when the instance is another entity type. The key is read
				' from the typed property when the filter is built, not from a first field as in
				' the Via methods.
				toReturn.Add(new FieldCompareValuePredicate(fieldsToReturn(1), comparisonOperator.Equal, DirectCast(empresaInstance, EmpresaEntity).Idempresa))
			End If
			if(not (importacionAplicacionInstance Is Nothing)) then
				' Position 2 must stay the ImportacionAplicacion foreign key. The instance must be
				' an ImportacionAplicacionEntity.
				toReturn.Add(new FieldCompareValuePredicate(fieldsToReturn(2), comparisonOperator.Equal, DirectCast(importacionAplicacionInstance, ImportacionAplicacionEntity).IdimportacionAplicacion))
			End If
			if(not (usuarioInstance Is Nothing)) then
				' Position 3 must stay the Usuario foreign key. The instance must be a
				' UsuarioEntity.
				toReturn.Add(new FieldCompareValuePredicate(fieldsToReturn(3), comparisonOperator.Equal, DirectCast(usuarioInstance, UsuarioEntity).Idusuario))
			End If
			' When all three instances are Nothing, the returned expression holds no conditions.
			Return toReturn
		End Function

	End Class
End Namespace
