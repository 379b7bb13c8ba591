Imports System.Data.Common

Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

Namespace DaoClasses
	''' <summary>
	''' General DAO (Data Access Object) class for the entity: Plan. 
	''' </summary>
	Public Class PlanDAO
		Inherits DaoBase
		''' <summary>Constructor</summary>
		Public Sub New()
			' Default wiring: the shared inheritance info provider, a SQL Server
			' DynamicQueryEngine, no inheritance hierarchy and PlanEntityFactory. The string
			' "PlanEntity" names the entity to the base class and is not checked against the
			' factory here.
			MyBase.new(InheritanceInfoProviderSingleton.GetInstance, New DynamicQueryEngine, InheritanceHierarchyType.None, "PlanEntity", New PlanEntityFactory())
		End Sub
		''' <summary>Hidden constructor tbv Dependency Injection initialization</summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' Friend-only entry point for supplying a different provider, query engine or factory.
			' Every argument goes to the base class unchanged.
			MyBase.new(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary> Retrieves in a collection all PlanEntity objects projected on the fields of the InheritanceInfo object of the used entityFactory
		''' using the specified filter on field values, related entities and sorted. </summary>
		''' <param name="containingTransaction">Transaction object to use for the fetch. If null, no transaction is active.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">The specific factory to use. </param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="apunteTipoInstance">IEntity instance to use as a filter for the ApunteTipoEntity related to this entity</param>
		''' <param name="clienteInstance">IEntity instance to use as a filter for the ClienteEntity related to this entity</param>
		''' <param name="empresaInstance">IEntity instance to use as a filter for the EmpresaEntity related to this entity</param>
		''' <param name="entidadDestinoInstance">IEntity instance to use as a filter for the EntidadEntity related to this entity</param>
		''' <param name="planFrecuenciaTipoInstance">IEntity instance to use as a filter for the PlanFrecuenciaTipoEntity related to this entity</param>
		''' <param name="proveedorInstance">IEntity instance to use as a filter for the ProveedorEntity related to this entity</param>
		''' <param name="pageNumber">To return only a page of rows, pass the page number with this parameter. Use this parameter together other paging parameters</param>
		''' <param name="pageSize">To return only a page of rows, specifiy the maximum number of rows to return in this parameter. Use this parameter together other paging parameters</param>
		''' <returns>true if succeeded, false otherwise</returns>
		''' <remarks>Used when the results are meant to be projected on a different entityFactory than the DAO standard Factory.</remarks>
		Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal planFrecuenciaTipoInstance As IEntity, ByVal proveedorInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The fetch below takes no factory argument, so the factory has to be set on the
			' instance first. Moving this line after the fetch would leave it running with
			' whatever factory was set before.
			Me.EntityFactoryToUse = entityFactoryToUse
			' Only used to give CreateFilterUsingForeignKeys the Plan field objects that its
			' positional indices point into.
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			' Nothing instances add no predicate. Passing all six as Nothing leaves filterToUse
			' empty but never Nothing, which is why the AddWithAnd below needs no null check on
			' it.
			Dim filterToUse As IPredicateExpression = CreateFilterUsingForeignKeys(apunteTipoInstance, clienteInstance, empresaInstance, entidadDestinoInstance, planFrecuenciaTipoInstance, proveedorInstance, fieldsToReturn)
			If Filter IsNot Nothing Then
				' The extra filter is ANDed after the foreign-key tests, so a row must pass both.
				' It can narrow the result set but never widen what the related instances allow.
				filterToUse.AddWithAnd(Filter)
			End If

			' No relations are passed, so Filter can only usefully reference PlanEntity fields;
			' predicates on other entities' fields have no join here to bind to. pageNumber and
			' pageSize are meant to be given together.
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, filterToUse, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in a datatable all PlanEntity objects using the passed in filter on field values, related entities and sorted.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="selectFilter">The predicate expression to use as the where clause for filtering the resultset</param>
		''' <param name="relations">The set of relations to walk to construct the full query</param>
		''' <param name="pageNumber">To return only a page of rows, pass the page number with this parameter. Use this parameter together other paging parameters</param>
		''' <param name="pageSize">To return only a page of rows, specifiy the maximum number of rows to return in this parameter. Use this parameter together other paging parameters</param>
		''' <returns>A Data Table.</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' Plain pass-through. This overload takes no transaction, so it cannot take part in
			' one the caller holds. selectFilter may use fields of other entities only when
			' relations supplies the matching joins.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the ApunteEstatusEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="apunteEstatusInstance">The instance of ApunteEstatusEntity to use as a filter in the relation to ApunteEstatusEntity</param>
		''' <param name="pageNumber">To return only a page of rows, pass the page number with this parameter. Use this parameter together other paging parameters</param>
		''' <param name="pageSize">To return only a page of rows, specifiy the maximum number of rows to return in this parameter. Use this parameter together other paging parameters</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingApunteEstatusCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteEstatusInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			' Joins Plan to Apunte on Idplan and names the Apunte side "Apunte_". The next
			' relation starts from that same alias, so the two strings must stay identical or the
			' second join loses its anchor.
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' The start alias "Apunte_" chains off the join above. The empty end alias leaves
			' ApunteEstatus unaliased, which lets the field from apunteEstatusInstance in the
			' filter bind to it. Since Plan reaches ApunteEstatus through its Apunte rows, a plan
			' matches when any of its Apunte rows carries that estatus.
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			' No comparison value is given, so the predicate uses the current value of field 0 of
			' the passed instance. The instance is dereferenced directly: Nothing throws
			' NullReferenceException instead of meaning "no filter", unlike the Nothing handling
			' in CreateFilterUsingForeignKeys.
			filter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

			' With nine arguments this resolves to an inherited GetMulti overload, not the
			' fourteen-argument one in this class. EntityFactoryToUse is not assigned here and no
			' foreign-key filter is built.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the ApunteEstatusEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="apunteEstatusInstance">The instance of ApunteEstatusEntity to use as a filter in the relation to ApunteEstatusEntity</param>
		''' <param name="prefetchPathToUse">The path to prefetch in the same action.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingApunteEstatusCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteEstatusInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))

			' Same join and filter as the paged overload, but it passes a prefetch path and no
			' paging values, so no page is selected. Only maxNumberOfItemsToReturn limits the
			' rows.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the ApunteTipoEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="apunteTipoInstance">The instance of ApunteTipoEntity to use as a filter in the relation to ApunteTipoEntity</param>
		''' <param name="pageNumber">To return only a page of rows, pass the page number with this parameter. Use this parameter together other paging parameters</param>
		''' <param name="pageSize">To return only a page of rows, specifiy the maximum number of rows to return in this parameter. Use this parameter together other paging parameters</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingApunteTipoCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' The second hop uses Apunte.IdapunteTipo, so the match depends on the tipo of a
			' plan's Apunte rows. That is a different column from the plan's own apunte tipo field
			' that CreateFilterUsingForeignKeys tests.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the ApunteTipoEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="apunteTipoInstance">The instance of ApunteTipoEntity to use as a filter in the relation to ApunteTipoEntity</param>
		''' <param name="prefetchPathToUse">The path to prefetch in the same action.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingApunteTipoCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' Same join as the paged overload above; keep the two in step when changing the
			' relation.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the ClienteEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="clienteInstance">The instance of ClienteEntity to use as a filter in the relation to ClienteEntity</param>
		''' <param name="pageNumber">To return only a page of rows, pass the page number with this parameter. Use this parameter together other paging parameters</param>
		''' <param name="pageSize">To return only a page of rows, specifiy the maximum number of rows to return in this parameter. Use this parameter together other paging parameters</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingClienteCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' Cliente is reached through Apunte.Idcliente. The cliente on a plan's Apunte rows
			' decides the match, not the plan's own cliente column at index 5.
			relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the ClienteEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="clienteInstance">The instance of ClienteEntity to use as a filter in the relation to ClienteEntity</param>
		''' <param name="prefetchPathToUse">The path to prefetch in the same action.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingClienteCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' Same join as the paged overload above; keep the two in step.
			relations.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the EmpresaEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="empresaInstance">The instance of EmpresaEntity to use as a filter in the relation to EmpresaEntity</param>
		''' <param name="pageNumber">To return only a page of rows, pass the page number with this parameter. Use this parameter together other paging parameters</param>
		''' <param name="pageSize">To return only a page of rows, specifiy the maximum number of rows to return in this parameter. Use this parameter together other paging parameters</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingEmpresaCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' Empresa is reached through Apunte.Idempresa, not through the plan's own empresa
			' column at index 4.
			relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the EmpresaEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="empresaInstance">The instance of EmpresaEntity to use as a filter in the relation to EmpresaEntity</param>
		''' <param name="prefetchPathToUse">The path to prefetch in the same action.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingEmpresaCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' Same join as the paged overload above; keep the two in step.
			relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the EntidadEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="entidadInstance">The instance of EntidadEntity to use as a filter in the relation to EntidadEntity</param>
		''' <param name="pageNumber">To return only a page of rows, pass the page number with this parameter. Use this parameter together other paging parameters</param>
		''' <param name="pageSize">To return only a page of rows, specifiy the maximum number of rows to return in this parameter. Use this parameter together other paging parameters</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingEntidadCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' This method joins on Apunte.IdentidadDestino. The variant whose name ends in an
			' underscore joins on IdentidadOrigen instead. Callers pick the column only by that
			' name difference.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the EntidadEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="entidadInstance">The instance of EntidadEntity to use as a filter in the relation to EntidadEntity</param>
		''' <param name="prefetchPathToUse">The path to prefetch in the same action.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingEntidadCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' Destination join, matching the paged GetMultiUsingEntidadCollectionViaApunte. Keep
			' the two in step.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the EntidadEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="entidadInstance">The instance of EntidadEntity to use as a filter in the relation to EntidadEntity</param>
		''' <param name="pageNumber">To return only a page of rows, pass the page number with this parameter. Use this parameter together other paging parameters</param>
		''' <param name="pageSize">To return only a page of rows, specifiy the maximum number of rows to return in this parameter. Use this parameter together other paging parameters</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingEntidadCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' Origin counterpart of GetMultiUsingEntidadCollectionViaApunte: the join uses
			' Apunte.IdentidadOrigen, and the entidad filter is otherwise identical.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the EntidadEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="entidadInstance">The instance of EntidadEntity to use as a filter in the relation to EntidadEntity</param>
		''' <param name="prefetchPathToUse">The path to prefetch in the same action.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingEntidadCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' Origin join, matching the paged GetMultiUsingEntidadCollectionViaApunte_. Keep the
			' two in step.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the ImportacionEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="importacionInstance">The instance of ImportacionEntity to use as a filter in the relation to ImportacionEntity</param>
		''' <param name="pageNumber">To return only a page of rows, pass the page number with this parameter. Use this parameter together other paging parameters</param>
		''' <param name="pageSize">To return only a page of rows, specifiy the maximum number of rows to return in this parameter. Use this parameter together other paging parameters</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingImportacionCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' Importacion links to Apunte through IdImpExt. CreateFilterUsingForeignKeys has no
			' importacion parameter, so this join path is the only way this class filters plans by
			' importacion.
			relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the ImportacionEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="importacionInstance">The instance of ImportacionEntity to use as a filter in the relation to ImportacionEntity</param>
		''' <param name="prefetchPathToUse">The path to prefetch in the same action.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingImportacionCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' Same IdImpExt join as the paged overload above; keep the two in step.
			relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the ProveedorEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="proveedorInstance">The instance of ProveedorEntity to use as a filter in the relation to ProveedorEntity</param>
		''' <param name="pageNumber">To return only a page of rows, pass the page number with this parameter. Use this parameter together other paging parameters</param>
		''' <param name="pageSize">To return only a page of rows, specifiy the maximum number of rows to return in this parameter. Use this parameter together other paging parameters</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingProveedorCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' Proveedor is reached through Apunte.Idproveedor, not through the plan's own
			' proveedor column at index 6.
			relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves in a collection all PlanEntity objects, using a relation of the PlanEntity Entity to the ProveedorEntity</summary>
		''' <param name="containingTransaction">Transaction object to use for fetch action. If null, no transaction is active</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="entityFactoryToUse">Instance of the entityfactory to use during the fetch.</param>
		''' <param name="proveedorInstance">The instance of ProveedorEntity to use as a filter in the relation to ProveedorEntity</param>
		''' <param name="prefetchPathToUse">The path to prefetch in the same action.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingProveedorCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			Dim relations As New RelationCollection
			relations.Add(PlanEntity.Relations.ApunteEntityUsingIdplan, "Apunte_")
			' Same join as the paged overload above; keep the two in step.
			relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Deletes entities of the same type as this DAO handles, using the values of the fields of passed in entity as the values to match on for the fields in the filter which are DataFieldCompareValuePredicate instances</summary>
		''' <param name="containingTransaction">Transaction object to use for transactional behavior</param>
		''' <param name="apunteTipoInstance">IEntity instance to use as a filter for the ApunteTipoEntity related to this entity</param>
		''' <param name="clienteInstance">IEntity instance to use as a filter for the ClienteEntity related to this entity</param>
		''' <param name="empresaInstance">IEntity instance to use as a filter for the EmpresaEntity related to this entity</param>
		''' <param name="entidadDestinoInstance">IEntity instance to use as a filter for the EntidadEntity related to this entity</param>
		''' <param name="planFrecuenciaTipoInstance">IEntity instance to use as a filter for the PlanFrecuenciaTipoEntity related to this entity</param>
		''' <param name="proveedorInstance">IEntity instance to use as a filter for the ProveedorEntity related to this entity</param>
		Public Overloads Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal planFrecuenciaTipoInstance As IEntity, ByVal proveedorInstance As IEntity) As Integer
			Dim filter As IPredicateExpression
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			' Nothing instances add no condition, so each Nothing widens the delete. With all six
			' Nothing the filter holds no predicates, and which rows that removes is decided by
			' the base DeleteMulti.
			filter = CreateFilterUsingForeignKeys(apunteTipoInstance, clienteInstance, empresaInstance, entidadDestinoInstance, planFrecuenciaTipoInstance, proveedorInstance, fieldsToReturn)
			Return MyBase.DeleteMulti(containingTransaction, filter)
		End Function

		''' <summary>Updates entities directly in the persistent storage, without reading or changing any in-memory entity. Therefore no concurrency control takes place.
		''' First the current entities of the same type as the entityWithNewValues parameter are removed from the persistent storage, using the values of the fields of the passed in for the fields in the filter which are DataFieldCompareValuePredicate instances,
		''' then the entityWithNewValues values are used to create new entities of the given type. Which is faster than updating them if the amount of entities to update matches the amount of entities present in the persistent storage. </summary>
		''' <param name="entityWithNewValues">Entity with field values to update with. </param>
		''' <param name="containingTransaction">Transaction object to use for transactional behavior.</param>
		''' <param name="apunteTipoInstance">IEntity instance to use as a filter for the ApunteTipoEntity related to this entity</param>
		''' <param name="clienteInstance">IEntity instance to use as a filter for the ClienteEntity related to this entity</param>
		''' <param name="empresaInstance">IEntity instance to use as a filter for the EmpresaEntity related to this entity</param>
		''' <param name="entidadDestinoInstance">IEntity instance to use as a filter for the EntidadEntity related to this entity</param>
		''' <param name="planFrecuenciaTipoInstance">IEntity instance to use as a filter for the PlanFrecuenciaTipoEntity related to this entity</param>
		''' <param name="proveedorInstance">IEntity instance to use as a filter for the ProveedorEntity related to this entity</param>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal planFrecuenciaTipoInstance As IEntity, ByVal proveedorInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanEntity)
			' Same filter rules as DeleteMulti: every Plan row matching all the non-Nothing
			' instances is affected, and passing fewer instances changes more rows.
			Dim filter As IPredicateExpression = CreateFilterUsingForeignKeys(apunteTipoInstance, clienteInstance, empresaInstance, entidadDestinoInstance, planFrecuenciaTipoInstance, proveedorInstance, fieldsToReturn)
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filter)
		End Function

		''' <summary>
		''' Concrete classes overriding this method can provide a specific connection to use in actions for this DAO. It will use this connection to read data with during the lifetime of the DAO object. Not to be used to perform updates, inserts or deletes. To be overriden in derived classes.
		''' </summary>
		''' <param name="transactionToUse">in this situation a readonly transaction, active during the call of a method</param>
		''' <returns>the to use IDbConnection or null if none specified, which makes the persistence logic fetch it from the connection pool.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As System.Data.IDbConnection
			' Connection choice is delegated to DbUtils, so every DAO that calls it follows the
			' same rule for a given transaction.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary> Creates the dataadapter to use. </summary>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' Adapter creation is delegated to DbUtils rather than built in this DAO.
			Return DbUtils.CreateDataAdapter()
		End Function

		''' <summary>Creates a new PredicateExpression which will contain the filter to use when there are related entities to filter with. </summary>
		''' <param name="apunteTipoInstance">IEntity instance to use as a filter for the ApunteTipoEntity related to this entity</param>
		''' <param name="clienteInstance">IEntity instance to use as a filter for the ClienteEntity related to this entity</param>
		''' <param name="empresaInstance">IEntity instance to use as a filter for the EmpresaEntity related to this entity</param>
		''' <param name="entidadDestinoInstance">IEntity instance to use as a filter for the EntidadEntity related to this entity</param>
		''' <param name="planFrecuenciaTipoInstance">IEntity instance to use as a filter for the PlanFrecuenciaTipoEntity related to this entity</param>
		''' <param name="proveedorInstance">IEntity instance to use as a filter for the ProveedorEntity related to this entity</param>
		''' <param name="fieldsToReturn">EntityFields object of the entity to select.</param>
		''' <returns>A new IPredicateExpression, containing the filter part for the related entities.</returns>
		Private Function CreateFilterUsingForeignKeys(ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal planFrecuenciaTipoInstance As IEntity, ByVal proveedorInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' Builds one AND-combined expression of equality tests on the Plan foreign-key
			' columns, adding a test only for each related instance that is not Nothing. The field
			' indices are positions in the PlanEntity field set created by the caller: 1 apunte
			' tipo, 2 frecuencia tipo, 3 entidad destino, 4 empresa, 5 cliente, 6 proveedor. If
			' that field order ever changes, these tests compare the wrong columns without any
			' error. With every instance Nothing the expression stays empty and contributes no
			' condition.
			Dim filter As IPredicateExpression = New PredicateExpression
			If apunteTipoInstance IsNot Nothing Then
				' DirectCast requires an ApunteTipoEntity. Any other IEntity type throws
				' InvalidCastException rather than being ignored. The key value is read when the
				' predicate is built, not when the query runs.
				filter.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(apunteTipoInstance, ApunteTipoEntity).IdapunteTipo))
			End If
			If clienteInstance IsNot Nothing Then
				' Example: a cliente with Idcliente 7 plus a proveedor with Idproveedor 3 gives
				' field 5 = 7 AND field 6 = 3. The other four columns stay unfiltered.
				filter.Add(New FieldCompareValuePredicate(fieldsToReturn(5), ComparisonOperator.Equal, DirectCast(clienteInstance, ClienteEntity).Idcliente))
			End If
			If empresaInstance IsNot Nothing Then
				filter.Add(New FieldCompareValuePredicate(fieldsToReturn(4), ComparisonOperator.Equal, DirectCast(empresaInstance, EmpresaEntity).Idempresa))
			End If
			If entidadDestinoInstance IsNot Nothing Then
				' Only the destination column (index 3) can be filtered here. Any EntidadEntity
				' passed is compared by its Identidad against that column, so no origin entidad
				' filter exists in this method.
				filter.Add(New FieldCompareValuePredicate(fieldsToReturn(3), ComparisonOperator.Equal, DirectCast(entidadDestinoInstance, EntidadEntity).Identidad))
			End If
			If planFrecuenciaTipoInstance IsNot Nothing Then
				filter.Add(New FieldCompareValuePredicate(fieldsToReturn(2), ComparisonOperator.Equal, DirectCast(planFrecuenciaTipoInstance, PlanFrecuenciaTipoEntity).IdplanFrecuenciaTipo))
			End If
			If proveedorInstance IsNot Nothing Then
				filter.Add(New FieldCompareValuePredicate(fieldsToReturn(6), ComparisonOperator.Equal, DirectCast(proveedorInstance, ProveedorEntity).Idproveedor))
			End If

			' Always a new expression and never Nothing, so callers can append to it with
			' AddWithAnd without a null check.
			Return filter
		End Function
	End Class
End Namespace
