Imports System.Data.SqlClient

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer

Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses


Namespace DaoClasses
	''' <summary>Generic DAO implementation for the ApunteTipoEntity</summary>
	Public Class ApunteTipoDAO
		Inherits DaoBase

		#Region "Constructors"
		''' <summary> CTor</summary>
		Public Sub New()
			' Every instance gets a new SQL Server query engine and the shared inheritance
			' provider. InheritanceHierarchyType.None means no subtype handling is set up for this
			' entity. The entity name is a plain string, so renaming the entity class does not
			' update it.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New DynamicQueryEngine(), InheritanceHierarchyType.None, "ApunteTipoEntity", New ApunteTipoEntityFactory())
		End Sub

		''' <summary> CTor</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, _
				entityName As String, entityFactory As IEntityFactory)
			' Lets code in the same assembly supply another provider, query engine or factory.
			' Nothing here checks the arguments, so a Nothing passed in reaches the base
			' constructor as is.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
		#End Region


		''' <summary>Gets a datatable from the persistent storage using a relationship with the SelfServicingEntity passed in. Relations defined by the developer in ApunteTipoEntity are used.
		''' </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any.</param>
		''' <param name="selectFilter">Optional predicate expression to use as where clauses to limit the resultset</param>
		''' <param name="relations">optional relations object to use, supersedes any other 'defaults set' if set.</param>
		''' <param name="pageNumber">The page number of the resultset to generate a datatable for.</param>
		''' <param name="pageSize">The page size of the resultset to generate a datatable for.</param>
		''' <returns>Datatable with the rows produced by the passed query.</returns>
		Public Overridable Overloads Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			' Passes every argument to the base unchanged. This class adds no relations or filter
			' of its own to the table query.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


#Region " GetMultiUsingApunteEstatusCollectionViaApunte "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ApunteEstatusEntity over the entity hierarchy Apunte_ -> ApunteEstatus
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="apunteEstatusInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingApunteEstatusCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, apunteEstatusInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	' Joins each entry type to its Apunte rows and names that side "Apunte_". The next Add starts
	' from the same alias, so both strings must stay identical or the second join will not attach
	' to this one.
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Continues from the "Apunte_" side to ApunteEstatus through IdapunteEstatus. String.Empty
	' leaves the ApunteEstatus table unaliased, which is what lets the unaliased field in the
	' filter below refer to it.
	relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' No value is passed, so the comparison uses the current value of the instance's first field.
	' Only index 0 is compared, so the instance must carry its identifying value in its first
	' field. A Nothing instance throws NullReferenceException here, before any query runs.
	selectFilter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

	' The relations and filter must stay identical to those of the prefetch overload below. If
	' they differ, the paged and prefetched calls return different entry types for the same
	' instance.
	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ApunteEstatusEntity over the entity hierarchy Apunte_ -> ApunteEstatus
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="apunteEstatusInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingApunteEstatusCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, apunteEstatusInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

	' Same joins and filter as the paged overload. The prefetch path only loads entities related
	' to the rows found; it does not change which entry types match.
	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingClienteCollectionViaApunte "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ClienteEntity over the entity hierarchy Apunte_ -> Cliente
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="clienteInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingClienteCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, clienteInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	' The alias "Apunte_" here must equal the start alias of the next Add. Otherwise Cliente is
	' not joined through this Apunte join.
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Reaches Cliente through the Apunte rows' Idcliente column.
	' GetMultiUsingClienteCollectionViaPlan reaches Cliente through Plan instead, so the same
	' Cliente can give different entry types in the two methods.
	relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the Cliente instance's first field. The instance must not be
	' Nothing and must carry that value before the call.
	selectFilter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

	' Keep the joins and filter in step with the prefetch overload below.
	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ClienteEntity over the entity hierarchy Apunte_ -> Cliente
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="clienteInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingClienteCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, clienteInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Must match the paged overload above: Apunte through Idcliente, with Cliente unaliased.
	relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingClienteCollectionViaPlan "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ClienteEntity over the entity hierarchy Plan_ -> Cliente
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="clienteInstance">SelfServicing instance to use as a filter for the Plan_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingClienteCollectionViaPlan(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, clienteInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	' The intermediate here is Plan, joined through its IdapunteTipo column and aliased "Plan_".
	' The next Add must start from that same alias.
	relations.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "Plan_")
	' Reaches Cliente through Plan's Idcliente. String.Empty leaves Cliente unaliased so the
	' filter field below binds to it.
	relations.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the instance's first field. A Nothing instance fails here
	' before any query runs.
	selectFilter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

	' Keep the joins and filter in step with the prefetch overload below.
	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ClienteEntity over the entity hierarchy Plan_ -> Cliente
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="clienteInstance">SelfServicing instance to use as a filter for the Plan_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingClienteCollectionViaPlan(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, clienteInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "Plan_")
	' Must match the paged overload above: Plan through Idcliente.
	relations.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingConceptoCollectionViaConceptoApunteTipo "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ConceptoEntity over the entity hierarchy ConceptoApunteTipo_ -> Concepto
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="conceptoInstance">SelfServicing instance to use as a filter for the ConceptoApunteTipo_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingConceptoCollectionViaConceptoApunteTipo(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, conceptoInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	' The link table is ConceptoApunteTipo, aliased "ConceptoApunteTipo_". The next Add must start
	' from that exact alias.
	relations.Add(ApunteTipoEntity.Relations.ConceptoApunteTipoEntityUsingIdapunteTipo, "ConceptoApunteTipo_")
	' Reaches Concepto through the link table's Idconcepto. Concepto stays unaliased for the
	' filter below.
	relations.Add(ConceptoApunteTipoEntity.Relations.ConceptoEntityUsingIdconcepto, "ConceptoApunteTipo_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the Concepto instance's first field. Only that field takes
	' part in the filter.
	selectFilter.Add(New FieldCompareValuePredicate(conceptoInstance.Fields(0), ComparisonOperator.Equal))

	' Keep the joins and filter in step with the prefetch overload below.
	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ConceptoEntity over the entity hierarchy ConceptoApunteTipo_ -> Concepto
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="conceptoInstance">SelfServicing instance to use as a filter for the ConceptoApunteTipo_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingConceptoCollectionViaConceptoApunteTipo(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, conceptoInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ConceptoApunteTipoEntityUsingIdapunteTipo, "ConceptoApunteTipo_")
	' Must match the paged overload above: ConceptoApunteTipo through Idconcepto.
	relations.Add(ConceptoApunteTipoEntity.Relations.ConceptoEntityUsingIdconcepto, "ConceptoApunteTipo_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(conceptoInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingEmpresaCollectionViaPlan "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and EmpresaEntity over the entity hierarchy Plan_ -> Empresa
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="empresaInstance">SelfServicing instance to use as a filter for the Plan_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingEmpresaCollectionViaPlan(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, empresaInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "Plan_")
	' Reaches Empresa through Plan's Idempresa. GetMultiUsingEmpresaCollectionViaApunte goes
	' through Apunte instead, and the two can disagree for the same Empresa.
	relations.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the Empresa instance's first field. The instance must not be
	' Nothing.
	selectFilter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

	' Keep the joins and filter in step with the prefetch overload below.
	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and EmpresaEntity over the entity hierarchy Plan_ -> Empresa
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="empresaInstance">SelfServicing instance to use as a filter for the Plan_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingEmpresaCollectionViaPlan(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "Plan_")
	' Must match the paged overload above: Plan through Idempresa.
	relations.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingEmpresaCollectionViaApunte "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and EmpresaEntity over the entity hierarchy Apunte_ -> Empresa
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="empresaInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingEmpresaCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, empresaInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Reaches Empresa through the Apunte rows' Idempresa column, not through Plan as
	' GetMultiUsingEmpresaCollectionViaPlan does.
	relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the Empresa instance's first field. The instance must not be
	' Nothing.
	selectFilter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

	' Keep the joins and filter in step with the prefetch overload below.
	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and EmpresaEntity over the entity hierarchy Apunte_ -> Empresa
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="empresaInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingEmpresaCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Must match the paged overload above: Apunte through Idempresa.
	relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingEntidadCollectionViaApunte "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and EntidadEntity over the entity hierarchy Apunte_ -> Entidad
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="entidadInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingEntidadCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, entidadInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Joins through IdentidadDestino. GetMultiUsingEntidadCollectionViaApunte_ walks the same
	' Apunte path through IdentidadOrigen, so the two methods differ only in which Apunte column
	' points at Entidad.
	relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the Entidad instance's first field against the Entidad reached
	' through IdentidadDestino.
	selectFilter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and EntidadEntity over the entity hierarchy Apunte_ -> Entidad
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="entidadInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingEntidadCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, entidadInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Keep IdentidadDestino here, matching the paged overload above. Swapping it for
	' IdentidadOrigen would turn this into the other Entidad method.
	relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingEntidadCollectionViaApunte_ "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and EntidadEntity over the entity hierarchy Apunte_ -> Entidad
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="entidadInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingEntidadCollectionViaApunte_(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, entidadInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Joins through IdentidadOrigen, unlike GetMultiUsingEntidadCollectionViaApunte, which uses
	' IdentidadDestino. With the same Entidad instance the two methods can return different entry
	' types.
	relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the Entidad instance's first field against the Entidad reached
	' through IdentidadOrigen.
	selectFilter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and EntidadEntity over the entity hierarchy Apunte_ -> Entidad
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="entidadInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingEntidadCollectionViaApunte_(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, entidadInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Keep IdentidadOrigen here, matching the paged overload above, so both overloads of this
	' method agree.
	relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingEntidadCollectionViaPlan "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and EntidadEntity over the entity hierarchy Plan_ -> Entidad
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="entidadInstance">SelfServicing instance to use as a filter for the Plan_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingEntidadCollectionViaPlan(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, entidadInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "Plan_")
	' The Plan path reaches Entidad through the Plan's IdentidadDestino column. An entry type can
	' therefore match here without matching either Apunte-based Entidad method.
	relations.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the Entidad instance's first field against the Entidad reached
	' through Plan.
	selectFilter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and EntidadEntity over the entity hierarchy Plan_ -> Entidad
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="entidadInstance">SelfServicing instance to use as a filter for the Plan_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingEntidadCollectionViaPlan(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, entidadInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "Plan_")
	' Must match the paged overload above: Plan through IdentidadDestino, with Entidad left
	' unaliased.
	relations.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingImportacionCollectionViaApunte "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ImportacionEntity over the entity hierarchy Apunte_ -> Importacion
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="importacionInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingImportacionCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, importacionInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Reaches Importacion through the Apunte column IdImpExt. The column name does not follow the
	' Id<entity> pattern of the other joins, so keep it as written.
	relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the Importacion instance's first field. The instance must not
	' be Nothing.
	selectFilter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

	' Keep the joins and filter in step with the prefetch overload below.
	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ImportacionEntity over the entity hierarchy Apunte_ -> Importacion
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="importacionInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingImportacionCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, importacionInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Must match the paged overload above: Apunte through IdImpExt.
	relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingPlanCollectionViaApunte "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and PlanEntity over the entity hierarchy Apunte_ -> Plan
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="planInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingPlanCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, planInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Reaches Plan through the Apunte rows' Idplan. This is a different route from the Plan-based
	' methods, which join Plan directly on IdapunteTipo.
	relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the Plan instance's first field. The instance must not be
	' Nothing.
	selectFilter.Add(New FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))

	' Keep the joins and filter in step with the prefetch overload below.
	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and PlanEntity over the entity hierarchy Apunte_ -> Plan
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="planInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingPlanCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, planInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Must match the paged overload above: Apunte through Idplan.
	relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and PlanFrecuenciaTipoEntity over the entity hierarchy Plan_ -> PlanFrecuenciaTipo
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="planFrecuenciaTipoInstance">SelfServicing instance to use as a filter for the Plan_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, planFrecuenciaTipoInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "Plan_")
	' Reaches PlanFrecuenciaTipo through Plan's IdplanFrecuenciaTipo. It stays unaliased for the
	' filter below.
	relations.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the PlanFrecuenciaTipo instance's first field. The instance
	' must not be Nothing.
	selectFilter.Add(New FieldCompareValuePredicate(planFrecuenciaTipoInstance.Fields(0), ComparisonOperator.Equal))

	' Keep the joins and filter in step with the prefetch overload below.
	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and PlanFrecuenciaTipoEntity over the entity hierarchy Plan_ -> PlanFrecuenciaTipo
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="planFrecuenciaTipoInstance">SelfServicing instance to use as a filter for the Plan_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, planFrecuenciaTipoInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "Plan_")
	' Must match the paged overload above: Plan through IdplanFrecuenciaTipo.
	relations.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(planFrecuenciaTipoInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingProveedorCollectionViaPlan "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ProveedorEntity over the entity hierarchy Plan_ -> Proveedor
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="proveedorInstance">SelfServicing instance to use as a filter for the Plan_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingProveedorCollectionViaPlan(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, proveedorInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "Plan_")
	' Reaches Proveedor through Plan's Idproveedor. GetMultiUsingProveedorCollectionViaApunte goes
	' through Apunte instead, and the two can disagree for the same Proveedor.
	relations.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the Proveedor instance's first field. The instance must not be
	' Nothing.
	selectFilter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

	' Keep the joins and filter in step with the prefetch overload below.
	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ProveedorEntity over the entity hierarchy Plan_ -> Proveedor
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="proveedorInstance">SelfServicing instance to use as a filter for the Plan_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingProveedorCollectionViaPlan(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, proveedorInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "Plan_")
	' Must match the paged overload above: Plan through Idproveedor.
	relations.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region

#Region " GetMultiUsingProveedorCollectionViaApunte "

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ProveedorEntity over the entity hierarchy Apunte_ -> Proveedor
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, when the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="proveedorInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="pageNumber">The page number to retrieve</param>
''' <param name="pageSize">Number of entities to be retrieved per page, only effective when pageNumber is NOT 0.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingProveedorCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, proveedorInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Reaches Proveedor through the Apunte rows' Idproveedor, not through Plan.
	relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	' Compares the current value of the Proveedor instance's first field. The instance must not be
	' Nothing.
	selectFilter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

	' Keep the joins and filter in step with the prefetch overload below.
	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
End Function

''' <summary>Retrieves in the calling ApunteTipoCollection object all ApunteTipoEntity objects, using a
''' relation of type m:n between ApunteTipoEntity and ProveedorEntity over the entity hierarchy Apunte_ -> Proveedor
''' </summary>
''' <param name="containingTransaction">A transaction object implementation if the retrieval has to occur in the context of a transaction, or null if not.</param>
''' <param name="collectionToFill">The collection object to fill with the entities retrieved.</param>
''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval will return, if the query is executed. When set to 0, the max number of items to return is unlimited.</param>
''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval, if any. Pass Nothing (VB) or 0 (C#) if not applicable.</param>
''' <param name="entityFactoryToUse">The factory to use to create the entity contained in the collection</param>
''' <param name="proveedorInstance">SelfServicing instance to use as a filter for the Apunte_ half of this relation</param>
''' <param name="prefetchPathToUse">The prefetch path hierarchy to use.</param>
''' <returns>true for success, false otherwise</returns>
Public Overloads Function GetMultiUsingProveedorCollectionViaApunte(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, proveedorInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
	Dim relations As RelationCollection = New RelationCollection()
	relations.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "Apunte_")
	' Must match the paged overload above: Apunte through Idproveedor.
	relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)
	Dim selectFilter As IPredicateExpression = New PredicateExpression()
	selectFilter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

	Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
End Function

#End Region


		''' <summary>Determines which connection to use when communicating with the persistent storage for the given transaction instance</summary>
		Protected Overrides Function DetermineConnectionToUse(transactionToUse As ITransaction) As IDbConnection
			' The transaction given to the fetch is handed on unchanged. DbUtils decides whether
			' it supplies the connection or a new one is used.
			Return HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function
		
		''' <summary>Creates the Microsoft SqlClient based dataadapter object</summary>
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			' The adapter is built by DbUtils, not here. It has to work with the SQL Server query
			' engine set in the constructor.
			Return HelperClasses.DbUtils.CreateDataAdapter()
		End Function
	End Class
End Namespace
