Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses


Namespace DaoClasses
	''' <summary>Generic DAO implementation. Do not modify this class, but extend from this class if you want to implement your own DAO classes.</summary>
	Public Class ClienteDAO
		Inherits DaoBase
		''' <summary>CTor</summary>
		Public Sub New()
			' Default wiring uses the shared inheritance info, the SQL Server query engine, no
			' inheritance hierarchy and the ClienteEntity factory.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New DynamicQueryEngine(), InheritanceHierarchyType.None, "ClienteEntity", New ClienteEntityFactory())
		End Sub


		''' <summary>Internal CTor to facilitate using your own factory instances instead of the singletons. Used by generated code. </summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' Declared Friend, so only code in this assembly can swap in other factories or query
			' engines.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub


		#Region "Custom Methods"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which meet the specified predicate expression.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <param name="Filter">The filter to apply to the target table.</param>
		''' <param name="empresaInstance">The EmpresaEntity instance to use as a filter for the ClienteEntity objects to return</param>
		''' <param name="importacionInstance">The ImportacionEntity instance to use as a filter for the ClienteEntity objects to return</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <remark>
		''' This function will create Predicate(s) based on empresaInstance.Idempresa field of the instance to create a filter. 
		''' This function will create Predicate(s) based on importacionInstance.IdImportacion field of the instance to create a filter. 
		'''</remark>
		Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The factory is assigned to the DAO instance, not only to this call, so it stays set
			' for later calls on the same object.
			Me.EntityFactoryToUse = entityFactoryToUse
			' The field set is needed so CreateFilterUsingForeignKeys can pick the customer fields
			' by position.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			' With both instances Nothing there is no foreign-key restriction, and Filter alone
			' decides which rows come back.
			Dim cnfFilter As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, importacionInstance, fields)
			If Filter IsNot Nothing Then
				' AddWithAnd nests the caller's expression, so Filter can only narrow the company
				' and batch match and never widen it. cnfFilter is created on each call, so the
				' caller's Filter object is not extended and predicates do not pile up across
				' calls.
				cnfFilter.AddWithAnd(Filter)
			End If

			' No relation collection is built in this overload. Filter may only refer to
			' ClienteEntity fields; a predicate on another entity's field needs one of the
			' relation-based methods below.
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, cnfFilter, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function
		
		''' <summary>Gets a datatable with all fieldvalues for all objects which qualify for the filter specified.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="selectFilter">The filter to apply to the target table</param>
		''' <param name="relations">The set of relations to walk to create the set for the objects to filter on.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>The DataTable with the queried data for all ClienteEntity objects which meet the criteria specified</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable

			' Rows come back as a DataTable, not as entities. Any field outside ClienteEntity that
			' selectFilter uses must be reachable through relations.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

#Region "Custom DAO Code"
		
#End Region
		#End Region	
		
		
		#Region " Included code"

		
 		#Region "GetMulti Methods, using relations to Apunte and EstatusApunte"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of EstatusApunteEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and EstatusApunteEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="apunteEstatusInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the ApunteEstatusEntity.IdApunteEstatus field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same ApunteEstatusEntity entity) in that field; the key fields of specified instance of ApunteEstatusEntity will not be used for filtering, so they can have any value. No value in a key field of the filter ApunteEstatusEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingApunteEstatusCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteEstatusInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' "Apunte_" names the joined Apunte table. The next relation starts from it, so both
			' strings change together.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			' The start alias "Apunte_" must be the same string used on the previous relation, or
			' this join loses its starting table. The end side gets no alias (String.Empty), so
			' the filter predicate, built on an unaliased field, binds to this joined table.
			' Giving this side an alias would also require setting that alias on the predicate.
			' JoinHint.None keeps the relation's default join type.
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The two-argument predicate takes its comparison value from the field object itself,
			' so the first field of the passed instance is matched with whatever value it
			' currently holds. A Nothing instance throws NullReferenceException here, before any
			' query is sent.
			filter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))
			' The joins only decide which customers qualify, and collectionToFill receives
			' ClienteEntity objects. This overload pages and takes no prefetch path; its twin
			' below does the reverse.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of EstatusApunteEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and EstatusApunteEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="apunteEstatusInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the ApunteEstatusEntity.IdApunteEstatus field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same ApunteEstatusEntity entity) in that field; the key fields of specified instance of ApunteEstatusEntity will not be used for filtering, so they can have any value. No value in a key field of the filter ApunteEstatusEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingApunteEstatusCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteEstatusInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins and aliases as the paging overload above, and the two have
			' to stay in step.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			relations.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same first-field comparison, with the same NullReferenceException on a
			' Nothing instance.
			filter.Add(New FieldCompareValuePredicate(apunteEstatusInstance.Fields(0), ComparisonOperator.Equal))
			' Any related entities come from prefetchPathToUse. The joins above only filter.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to Plan and ApunteTipo"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of ApunteTipoEntity objects. The set is defined by the relation between ClienteEntity, PlanEntity and ApunteTipoEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="apunteTipoInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the ApunteTipoEntity.IdApunteTipo field for filtering. Specify a valid instance to load related PlanEntity entities which have the same value (referring to the same ApunteTipoEntity entity) in that field; the key fields of specified instance of ApunteTipoEntity will not be used for filtering, so they can have any value. No value in a key field of the filter ApunteTipoEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingApunteTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' This route goes through the customer's plans (Plan keyed by Idcliente), not its
			' entries. The entry-type route further down can return different customers.
			relations.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "Plan_")
			' "Plan_" must match the alias on the previous relation. The entry type stays
			' unaliased so the filter field binds to it.
			relations.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of apunteTipoInstance is matched as it currently holds. A Nothing
			' instance throws before any query runs.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))
			' This overload pages without prefetching, and the twin below prefetches without
			' paging.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of ApunteTipoEntity objects. The set is defined by the relation between ClienteEntity, PlanEntity and ApunteTipoEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="apunteTipoInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the ApunteTipoEntity.IdApunteTipo field for filtering. Specify a valid instance to load related PlanEntity entities which have the same value (referring to the same ApunteTipoEntity entity) in that field; the key fields of specified instance of ApunteTipoEntity will not be used for filtering, so they can have any value. No value in a key field of the filter ApunteTipoEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingApunteTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins as the paging overload above; keep the two in step.
			relations.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "Plan_")
			relations.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same first-field comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))
			' Related entities are loaded only through prefetchPathToUse.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to Apunte and ApunteTipo"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of ApunteTipoEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and ApunteTipoEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="apunteTipoInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the ApunteTipoEntity.IdApunteTipo field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same ApunteTipoEntity entity) in that field; the key fields of specified instance of ApunteTipoEntity will not be used for filtering, so they can have any value. No value in a key field of the filter ApunteTipoEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingApunteTipoCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' This route goes through the customer's entries instead of its plans, so it can
			' return different customers than the Plan route for the same entry type.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			' "Apunte_" must repeat the alias of the previous relation exactly.
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of apunteTipoInstance is compared with its current value, and a
			' Nothing instance throws before querying.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of ApunteTipoEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and ApunteTipoEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="apunteTipoInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the ApunteTipoEntity.IdApunteTipo field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same ApunteTipoEntity entity) in that field; the key fields of specified instance of ApunteTipoEntity will not be used for filtering, so they can have any value. No value in a key field of the filter ApunteTipoEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingApunteTipoCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins as the paging overload above; keep them in step.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			relations.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to Apunte and Empresa"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of EmpresaEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and EmpresaEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="empresaInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the EmpresaEntity.Idempresa field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same EmpresaEntity entity) in that field; the key fields of specified instance of EmpresaEntity will not be used for filtering, so they can have any value. No value in a key field of the filter EmpresaEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingEmpresaCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' This matches the company recorded on the customer's entries, not the customer's own
			' company column that GetMulti with empresaInstance compares. The two can give
			' different results for the same company.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			' "Apunte_" must repeat the previous alias. The company side stays unaliased for the
			' filter field.
			relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of empresaInstance is compared with its current value, and a Nothing
			' instance throws before querying.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of EmpresaEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and EmpresaEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="empresaInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the EmpresaEntity.Idempresa field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same EmpresaEntity entity) in that field; the key fields of specified instance of EmpresaEntity will not be used for filtering, so they can have any value. No value in a key field of the filter EmpresaEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingEmpresaCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins as the paging overload above; keep them in step.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			relations.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to Plan and Empresa"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of EmpresaEntity objects. The set is defined by the relation between ClienteEntity, PlanEntity and EmpresaEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="empresaInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the EmpresaEntity.Idempresa field for filtering. Specify a valid instance to load related PlanEntity entities which have the same value (referring to the same EmpresaEntity entity) in that field; the key fields of specified instance of EmpresaEntity will not be used for filtering, so they can have any value. No value in a key field of the filter EmpresaEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingEmpresaCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' This matches the company recorded on the customer's plans. It is a different column
			' from both the entry route and the customer's own company column.
			relations.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "Plan_")
			' "Plan_" must repeat the previous alias exactly.
			relations.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of empresaInstance is compared with its current value, and a Nothing
			' instance throws before querying.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of EmpresaEntity objects. The set is defined by the relation between ClienteEntity, PlanEntity and EmpresaEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="empresaInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the EmpresaEntity.Idempresa field for filtering. Specify a valid instance to load related PlanEntity entities which have the same value (referring to the same EmpresaEntity entity) in that field; the key fields of specified instance of EmpresaEntity will not be used for filtering, so they can have any value. No value in a key field of the filter EmpresaEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingEmpresaCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins as the paging overload above; keep them in step.
			relations.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "Plan_")
			relations.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to Plan and Entidad"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of EntidadEntity objects. The set is defined by the relation between ClienteEntity, PlanEntity and EntidadEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="entidadInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the EntidadEntity.IdentidadDestino field for filtering. Specify a valid instance to load related PlanEntity entities which have the same value (referring to the same EntidadEntity entity) in that field; the key fields of specified instance of EntidadEntity will not be used for filtering, so they can have any value. No value in a key field of the filter EntidadEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingEntidadCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' The customer's plans are joined to EntidadEntity through IdentidadDestino.
			relations.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "Plan_")
			' "Plan_" must repeat the previous alias. The joined EntidadEntity stays unaliased for
			' the filter field.
			relations.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of entidadInstance is compared with its current value, and a Nothing
			' instance throws before querying.
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of EntidadEntity objects. The set is defined by the relation between ClienteEntity, PlanEntity and EntidadEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="entidadInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the EntidadEntity.IdentidadDestino field for filtering. Specify a valid instance to load related PlanEntity entities which have the same value (referring to the same EntidadEntity entity) in that field; the key fields of specified instance of EntidadEntity will not be used for filtering, so they can have any value. No value in a key field of the filter EntidadEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingEntidadCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins as the paging overload above; keep them in step.
			relations.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "Plan_")
			relations.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to Apunte and Entidad"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of EntidadEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and EntidadEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="entidadInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the EntidadEntity.IdentidadDestino field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same EntidadEntity entity) in that field; the key fields of specified instance of EntidadEntity will not be used for filtering, so they can have any value. No value in a key field of the filter EntidadEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingEntidadCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' The customer's entries are joined to EntidadEntity through IdentidadDestino. The
			' method name without the trailing underscore is the one that uses this column.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			' "Apunte_" must repeat the previous alias exactly.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of entidadInstance is compared with its current value, and a Nothing
			' instance throws before querying.
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of EntidadEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and EntidadEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="entidadInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the EntidadEntity.IdentidadDestino field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same EntidadEntity entity) in that field; the key fields of specified instance of EntidadEntity will not be used for filtering, so they can have any value. No value in a key field of the filter EntidadEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingEntidadCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins as the paging overload above; keep them in step.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to Apunte and Entidad_"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of EntidadEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and EntidadEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="entidadInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the EntidadEntity.IdentidadOrigen field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same EntidadEntity entity) in that field; the key fields of specified instance of EntidadEntity will not be used for filtering, so they can have any value. No value in a key field of the filter EntidadEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingEntidadCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' The customer's entries are joined to EntidadEntity through IdentidadOrigen. The
			' trailing underscore in the method name is the only thing that tells it apart from
			' the IdentidadDestino variant.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			' "Apunte_" must repeat the previous alias. Swapping this relation for the Destino one
			' would silently change which entity column is matched.
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of entidadInstance is compared with its current value, and a Nothing
			' instance throws before querying.
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of EntidadEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and EntidadEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="entidadInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the EntidadEntity.IdentidadOrigen field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same EntidadEntity entity) in that field; the key fields of specified instance of EntidadEntity will not be used for filtering, so they can have any value. No value in a key field of the filter EntidadEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingEntidadCollectionViaApunte_(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins as the paging overload above; keep them in step.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			relations.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to Apunte and Importacion"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of ImportacionEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and ImportacionEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="importacionInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the ImportacionEntity.IdImportacion field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same ImportacionEntity entity) in that field; the key fields of specified instance of ImportacionEntity will not be used for filtering, so they can have any value. No value in a key field of the filter ImportacionEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingImportacionCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' The import batch is matched through each entry's IdImpExt column, not the customer's
			' own import column used by CreateFilterUsingForeignKeys. The two can select different
			' customers for the same batch.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			' "Apunte_" must repeat the previous alias exactly.
			relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of importacionInstance is compared with its current value, and a
			' Nothing instance throws before querying.
			filter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of ImportacionEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and ImportacionEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="importacionInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the ImportacionEntity.IdImportacion field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same ImportacionEntity entity) in that field; the key fields of specified instance of ImportacionEntity will not be used for filtering, so they can have any value. No value in a key field of the filter ImportacionEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingImportacionCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal importacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins as the paging overload above; keep them in step.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			relations.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(importacionInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to Apunte and Plan"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of PlanEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and PlanEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="planInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the PlanEntity.Idplan field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same PlanEntity entity) in that field; the key fields of specified instance of PlanEntity will not be used for filtering, so they can have any value. No value in a key field of the filter PlanEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingPlanCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' This matches the plan referenced by each entry through Idplan, not the plans the
			' customer owns through Idcliente.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			' "Apunte_" must repeat the previous alias. The plan side stays unaliased for the
			' filter field.
			relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of planInstance is compared with its current value, and a Nothing
			' instance throws before querying.
			filter.Add(New FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of PlanEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and PlanEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="planInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the PlanEntity.Idplan field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same PlanEntity entity) in that field; the key fields of specified instance of PlanEntity will not be used for filtering, so they can have any value. No value in a key field of the filter PlanEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingPlanCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins as the paging overload above; keep them in step.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			relations.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(planInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to PlanFrecuenciaTipo and Plan"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of PlanFrecuenciaTipoEntity objects. The set is defined by the relation between ClienteEntity, PlanEntity and PlanFrecuenciaTipoEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="planFrecuenciaTipoInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the PlanFrecuenciaTipoEntity.IdplanFrecuenciaTipo field for filtering. Specify a valid instance to load related PlanEntity entities which have the same value (referring to the same PlanFrecuenciaTipoEntity entity) in that field; the key fields of specified instance of PlanFrecuenciaTipoEntity will not be used for filtering, so they can have any value. No value in a key field of the filter PlanFrecuenciaTipoEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planFrecuenciaTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' The customer's plans are joined to their frequency type. Customers without plans
			' never qualify, because the filter compares a column of the far table.
			relations.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "Plan_")
			' "Plan_" must repeat the previous alias exactly.
			relations.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of planFrecuenciaTipoInstance is compared with its current value,
			' and a Nothing instance throws before querying.
			filter.Add(New FieldCompareValuePredicate(planFrecuenciaTipoInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of PlanFrecuenciaTipoEntity objects. The set is defined by the relation between ClienteEntity, PlanEntity and PlanFrecuenciaTipoEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="planFrecuenciaTipoInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the PlanFrecuenciaTipoEntity.IdplanFrecuenciaTipo field for filtering. Specify a valid instance to load related PlanEntity entities which have the same value (referring to the same PlanFrecuenciaTipoEntity entity) in that field; the key fields of specified instance of PlanFrecuenciaTipoEntity will not be used for filtering, so they can have any value. No value in a key field of the filter PlanFrecuenciaTipoEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal planFrecuenciaTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins as the paging overload above; keep them in step.
			relations.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "Plan_")
			relations.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(planFrecuenciaTipoInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to Plan and Proveedor"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of ProveedorEntity objects. The set is defined by the relation between ClienteEntity, PlanEntity and ProveedorEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="proveedorInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the ProveedorEntity.Idproveedor field for filtering. Specify a valid instance to load related PlanEntity entities which have the same value (referring to the same ProveedorEntity entity) in that field; the key fields of specified instance of ProveedorEntity will not be used for filtering, so they can have any value. No value in a key field of the filter ProveedorEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingProveedorCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' This matches the supplier on the customer's plans. The entry route below matches the
			' supplier on entries and can return different customers.
			relations.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "Plan_")
			' "Plan_" must repeat the previous alias exactly.
			relations.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of proveedorInstance is compared with its current value, and a
			' Nothing instance throws before querying.
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of ProveedorEntity objects. The set is defined by the relation between ClienteEntity, PlanEntity and ProveedorEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="proveedorInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the ProveedorEntity.Idproveedor field for filtering. Specify a valid instance to load related PlanEntity entities which have the same value (referring to the same ProveedorEntity entity) in that field; the key fields of specified instance of ProveedorEntity will not be used for filtering, so they can have any value. No value in a key field of the filter ProveedorEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingProveedorCollectionViaPlan(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins as the paging overload above; keep them in step.
			relations.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "Plan_")
			relations.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to Apunte and Proveedor"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of ProveedorEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and ProveedorEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="proveedorInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the ProveedorEntity.Idproveedor field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same ProveedorEntity entity) in that field; the key fields of specified instance of ProveedorEntity will not be used for filtering, so they can have any value. No value in a key field of the filter ProveedorEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingProveedorCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' This matches the supplier on the customer's entries, not on its plans.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			' "Apunte_" must repeat the previous alias exactly.
			relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of proveedorInstance is compared with its current value, and a
			' Nothing instance throws before querying.
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of ProveedorEntity objects. The set is defined by the relation between ClienteEntity, ApunteEntity and ProveedorEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="proveedorInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the ProveedorEntity.Idproveedor field for filtering. Specify a valid instance to load related ApunteEntity entities which have the same value (referring to the same ProveedorEntity entity) in that field; the key fields of specified instance of ProveedorEntity will not be used for filtering, so they can have any value. No value in a key field of the filter ProveedorEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingProveedorCollectionViaApunte(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins as the paging overload above; keep them in step.
			relations.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "Apunte_")
			relations.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region
 		#Region "GetMulti Methods, using relations to UsuarioCamposClienteMaster and UsuarioCamposClienteMasterCliente"
		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of UsuarioCamposClienteMasterEntity objects. The set is defined by the relation between ClienteEntity, UsuarioCamposClienteMasterClienteEntity and UsuarioCamposClienteMasterEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="usuarioCamposClienteMasterInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the UsuarioCamposClienteMasterEntity.IdusuarioCamposClienteMaster field for filtering. Specify a valid instance to load related UsuarioCamposClienteMasterClienteEntity entities which have the same value (referring to the same UsuarioCamposClienteMasterEntity entity) in that field; the key fields of specified instance of UsuarioCamposClienteMasterEntity will not be used for filtering, so they can have any value. No value in a key field of the filter UsuarioCamposClienteMasterEntity instance will result in an empty set.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		Public Function GetMultiUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioCamposClienteMasterInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' The link table keyed by Idcliente is joined first. Customers with no row there never
			' qualify, because the filter compares a column of the master table reached through
			' it.
			relations.Add(ClienteEntity.Relations.UsuarioCamposClienteMasterClienteEntityUsingIdcliente, "UsuarioCamposClienteMasterCliente_")
			' The start alias must match "UsuarioCamposClienteMasterCliente_" on the previous
			' relation. The master side stays unaliased for the filter field.
			relations.Add(UsuarioCamposClienteMasterClienteEntity.Relations.UsuarioCamposClienteMasterEntityUsingIdusuarioCamposClienteMaster, "UsuarioCamposClienteMasterCliente_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The first field of usuarioCamposClienteMasterInstance is compared with its current
			' value, and a Nothing instance throws before querying.
			filter.Add(New FieldCompareValuePredicate(usuarioCamposClienteMasterInstance.Fields(0), ComparisonOperator.Equal))
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling ClienteCollection object all ClienteEntity objects which have related to them in a 1:n relation through one or more of its m:1 recursive relations, a set of UsuarioCamposClienteMasterEntity objects. The set is defined by the relation between ClienteEntity, UsuarioCamposClienteMasterClienteEntity and UsuarioCamposClienteMasterEntity.</summary>
		''' <remarks>Uses the transaction object if one is mentioned.</remarks>
		''' <param name="containingTransaction">The transaction to use for retrieving or the containing Transaction object, when the varcontainingTransaction param is Nothing.</param>
		''' <param name="collectionToFill">The ClienteCollection instance to fill with the entities returned by this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The sort specification to apply to the data to fetch.</param>
		''' <param name="entityFactoryToUse">The factory object containing the knowledge on which fields to set for a particular concrete entity class to use.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <param name="usuarioCamposClienteMasterInstance">Being a filter on a many-on-one recursive relation of ClienteEntity, it's used to filter related objects to the set which a ClienteEntity instance has to be related to. Related entities from the m:1 related entity are fetched into the returnd ClienteEntity instances so the m:1 relations to this entity are filled too for each fetched entity of the 1:n relation which are filled too.
		''' This method will use the UsuarioCamposClienteMasterEntity.IdusuarioCamposClienteMaster field for filtering. Specify a valid instance to load related UsuarioCamposClienteMasterClienteEntity entities which have the same value (referring to the same UsuarioCamposClienteMasterEntity entity) in that field; the key fields of specified instance of UsuarioCamposClienteMasterEntity will not be used for filtering, so they can have any value. No value in a key field of the filter UsuarioCamposClienteMasterEntity instance will result in an empty set.</param>
		''' <param name="prefetchPathToUse">The (part of the) prefetch path to use for these GetMulti() call. </param>
		Public Function GetMultiUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioCamposClienteMasterInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			Dim relations As New RelationCollection()
			' These are the same joins and aliases as the paging overload above; keep them in
			' step.
			relations.Add(ClienteEntity.Relations.UsuarioCamposClienteMasterClienteEntityUsingIdcliente, "UsuarioCamposClienteMasterCliente_")
			relations.Add(UsuarioCamposClienteMasterClienteEntity.Relations.UsuarioCamposClienteMasterEntityUsingIdusuarioCamposClienteMaster, "UsuarioCamposClienteMasterCliente_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' This is the same comparison, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(usuarioCamposClienteMasterInstance.Fields(0), ComparisonOperator.Equal))
			' Related entities are loaded only through prefetchPathToUse, and the joins only
			' filter.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		#End Region

		
		#Region "Delete multiple entities"

		''' <summary>Deletes from the persistent storage all Cliente entities which have data in common with the specified related Entities. If one is omitted, that entity is not used as a filter.</summary>
		''' <param name="containingTransaction">Transaction object to use. Can be Nothing if a transaction isn't available.</param>
		''' <param name="empresaInstance">EmpresaEntity instance to use as a filter for the ClienteEntity objects to delete</param>
		''' <param name="importacionInstance">ImportacionEntity instance to use as a filter for the ClienteEntity objects to delete</param>
		''' <returns>The amount of deleted entities.</returns>
		Public Overloads Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity) As Integer
			Dim deleteFilter As IPredicateExpression
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			' If both instances are Nothing the filter is empty, so the delete is not narrowed by
			' company or import batch at all.
			deleteFilter = CreateFilterUsingForeignKeys(empresaInstance, importacionInstance, fields)
			Return MyBase.DeleteMulti(containingTransaction, deleteFilter)
		End Function

		#End Region

		
		#Region "Update multiple entities directly in the persistent storage"
		''' <summary>Updates in the persistent storage all Cliente entities which have data in common with the specified related Entities. If one is omitted, that entity is not used as a filter.</summary>
		''' <param name="entityWithNewValues">ClienteEntity instance which holds the new values for the matching entities to update. Only changed fields are taken into account</param>
		''' <param name="containingTransaction">Transaction object to use. Can be Nothing if a transaction isn't available.</param>
		''' <param name="empresaInstance">EmpresaEntity instance to use as a filter for the ClienteEntity objects to update</param>
		''' <param name="importacionInstance">ImportacionEntity instance to use as a filter for the ClienteEntity objects to update</param>
		''' <returns>The amount of affected entities.</returns>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity) As Integer
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ClienteEntity)
			' The same empty-filter rule as DeleteMulti applies. With both instances Nothing, the
			' changed fields of entityWithNewValues go to customer rows without any company or
			' batch restriction.
			Dim updateFilter As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, importacionInstance, fields)
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, updateFilter)
		End Function

		#End Region
	
	
		#Region "Factory access"

		''' <summary>Determines the IDbTransaction instance to use for the passed in transaction.</summary>
		''' <param name="transactionToUse">The transaction object to use for the method called.</param>
		''' <returns>null if transactionToUse is null, the IDbTransaction instance to use otherwise.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function


		''' <summary>Creates a new IDataAdapter instance.</summary>
		''' <returns>data adapter for the particular database used. </returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function

		#End Region
	


		#Region "Utility functions"

		''' <summary>Creates a PredicateExpression which should be used as a filter when any combination of available foreign keys is specified.</summary>
		''' <param name="empresaInstance">EmpresaEntity instance to use as a filter for the ClienteEntity objects</param>
		''' <param name="importacionInstance">ImportacionEntity instance to use as a filter for the ClienteEntity objects</param>
		''' <param name="fieldsToReturn">IEntityFields implementation which forms the definition of the fieldset of the target entity.</param>
		''' <returns>A ready to use PredicateExpression based on the passed in foreign key value holders.</returns>
		Private Function CreateFilterUsingForeignKeys(ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' A new expression per call keeps predicates from accumulating across calls on the
			' same DAO.
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' A Nothing instance is skipped, not compared with NULL. Leaving one out therefore
			' widens the match; it does not look for customers that lack that key.
			If Not empresaInstance Is Nothing Then
				' Position 1 of the ClienteEntity field set is the column compared with the
				' company key. The index is positional, so it has to follow any change to the
				' entity's field order. The CType means an instance that is not an EmpresaEntity
				' throws InvalidCastException instead of being ignored.
				selectFilter.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, CType(empresaInstance, EmpresaEntity).Idempresa))
			End If
			If Not importacionInstance Is Nothing Then
				' Position 10 is the column compared with IdImportacion, under the same positional
				' and cast rules as the company check. PredicateExpression.Add joins with AND, so
				' passing both instances returns only customers that match both keys.
				selectFilter.Add(New FieldCompareValuePredicate(fieldsToReturn(10), ComparisonOperator.Equal, CType(importacionInstance, ImportacionEntity).IdImportacion))
			End If
			' With both instances Nothing this expression holds no predicates and puts no
			' restriction on the rows.
			Return selectFilter
		End Function

		#End Region
	

		#End Region

		#Region "Included Code"


		#End Region

		
	End Class
End Namespace
