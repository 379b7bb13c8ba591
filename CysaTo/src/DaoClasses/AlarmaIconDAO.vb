Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.DaoClasses

Namespace DaoClasses
	''' <summary>
	''' DAO class for the DORRIMEX.AlarmaIcon table. It will perform database oriented actions for entity class AlarmaIconEntity.
	''' </summary>
	Public Class AlarmaIconDAO
		Inherits DaoBase


		''' <summary> CTor</summary>
		Public Sub New()
			' The name string and the AlarmaIconEntityFactory must agree on AlarmaIconEntity. With
			' no inheritance there is no subtype resolution.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance, New DynamicQueryEngine(), InheritanceHierarchyType.None, "AlarmaIconEntity", New AlarmaIconEntityFactory())
		End Sub


		''' <summary> CTor. Special for inherited classes which want to specify the type of inheritance to use. Use this ctor if the inheritance
		''' is defined with TargetPerEntityHierarchy. 
		''' </summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' The arguments are passed unchanged to the base, so the caller's choices decide the
			' inheritance behavior.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub


		''' <summary>Retrieves the AlarmaIconEntity rows as a DataTable.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset returned after retrieval. If left empty, no sorting is done</param>
		''' <param name="selectFilter">A predicate or predicate expression which should be used as filter for the entities to retrieve.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		'''<param name="pageNumber">To get a paged resultset, the page number to retrieve, when specifying pageSize. Is 1 based</param>
		'''<param name="pageSize">To get a paged resultset, the page size of the set so you can use pageNumber to retrieve the correct page. If 0, no paging is done and pageNumber is ignored.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' The caller's filter and relations are used unchanged, with no icon-specific filter
			' added.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves in the calling AlarmaIconDAO object all AlarmaIconEntity objects which are related via a 1:1 relation with the specified AlarmaTipoEntity.</summary>
		''' <param name="containingTransaction">a transaction.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset returned after retrieval. If left empty, no sorting is done</param>
		''' <param name="entityFactoryToUse">The EntityFactory to use to create objects instances</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="alarmaTipoInstance">The AlarmaTipoEntity instance which e.g. is the target of the FK defined in AlarmaEntity, which is used to recieve the targets</param>
		'''<param name="pageNumber">To get a paged resultset, the page number to retrieve, when specifying pageSize. Is 1 based</param>
		'''<param name="pageSize">To get a paged resultset, the page size of the set so you can use pageNumber to retrieve the correct page. If 0, no paging is done and pageNumber is ignored.</param>
		''' <returns>true if the load succeeded</returns>
		Public Overloads Function GetMultiUsingAlarmaTipoCollectionViaAlarma(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal alarmaTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Icons are not linked to AlarmaTipo directly. The query reaches AlarmaTipo by joining
			' through Alarma.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaIconEntity)
			Dim relations As New RelationCollection()
			' Alarma gets the alias "Alarma_" as the end of this join. The next join must start
			' from that same alias to continue the chain.
			relations.Add(AlarmaIconEntity.Relations.AlarmaEntityUsingIdalarmaIcon, "Alarma_")
			' AlarmaTipo has no alias, so the predicate built from the unaliased AlarmaTipo field
			' below applies to it.
			relations.Add(AlarmaEntity.Relations.AlarmaTipoEntityUsingIdalarmaTipo, "Alarma_", String.Empty, JoinHint.None)

			' alarmaTipoInstance must not be Nothing, because its first field is read directly.
			Dim bucket As IPredicateExpression = New PredicateExpression()
			' Without an explicit value, the comparison uses the value currently held in the first
			' field of alarmaTipoInstance.
			bucket.Add(New FieldCompareValuePredicate(alarmaTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Because the relations are passed in, the AlarmaTipo filter takes effect through
			' Alarma. Sorting, the row limit and paging are passed through unchanged.
			Return GetMulti(containingTransaction, CollectionToFill, MaxNumberOfItemsToReturn, SortClauses, entityFactoryToUse, bucket, relations, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves in the calling AlarmaIconDAO object all AlarmaIconEntity objects which are related via a 1:1 relation with the specified AlarmaTipoEntity. Uses a prefetch path, so nested entities which are also specified in the prefetch path are retrieved as well. </summary>
		''' <param name="containingTransaction">a transaction.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset returned after retrieval. If left empty, no sorting is done</param>
		''' <param name="entityFactoryToUse">The EntityFactory to use to create objects instances</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="alarmaTipoInstance">The AlarmaTipoEntity instance which e.g. is the target of the FK defined in AlarmaEntity, which is used to recieve the targets</param>
		''' <param name="prefetchPathToUse">The prefetch path to use, which can be sparse. If null is supplied, a default prefetch path is used.</param>
		''' <returns>true if the load succeeded</returns>
		Public Overloads Function GetMultiUsingAlarmaTipoCollectionViaAlarma(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal alarmaTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' This is the prefetch variant of the paged method above. It builds the same joins and
			' filter, loads nested entities through the path, and does no paging.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaIconEntity)
			Dim relations As New RelationCollection()
			' The alias "Alarma_" must match the start alias of the next join.
			relations.Add(AlarmaIconEntity.Relations.AlarmaEntityUsingIdalarmaIcon, "Alarma_")
			relations.Add(AlarmaEntity.Relations.AlarmaTipoEntityUsingIdalarmaTipo, "Alarma_", String.Empty, JoinHint.None)

			Dim bucket As IPredicateExpression = New PredicateExpression()
			' alarmaTipoInstance must not be Nothing here either, and its current first field
			' value is the value compared.
			bucket.Add(New FieldCompareValuePredicate(alarmaTipoInstance.Fields(0), ComparisonOperator.Equal))

			Return GetMulti(containingTransaction, CollectionToFill, MaxNumberOfItemsToReturn, SortClauses, entityFactoryToUse, bucket, relations, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in the calling AlarmaIconDAO object all AlarmaIconEntity objects which are related via a 1:1 relation with the specified EmpresaEntity.</summary>
		''' <param name="containingTransaction">a transaction.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset returned after retrieval. If left empty, no sorting is done</param>
		''' <param name="entityFactoryToUse">The EntityFactory to use to create objects instances</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="empresaInstance">The EmpresaEntity instance which e.g. is the target of the FK defined in AlarmaEntity, which is used to recieve the targets</param>
		'''<param name="pageNumber">To get a paged resultset, the page number to retrieve, when specifying pageSize. Is 1 based</param>
		'''<param name="pageSize">To get a paged resultset, the page size of the set so you can use pageNumber to retrieve the correct page. If 0, no paging is done and pageNumber is ignored.</param>
		''' <returns>true if the load succeeded</returns>
		Public Overloads Function GetMultiUsingEmpresaCollectionViaAlarma(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Icons are linked to Empresa only through Alarma, so the query joins through Alarma.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaIconEntity)
			Dim relations As New RelationCollection()
			' The end alias "Alarma_" here must equal the start alias of the Empresa join on the
			' next line.
			relations.Add(AlarmaIconEntity.Relations.AlarmaEntityUsingIdalarmaIcon, "Alarma_")
			relations.Add(AlarmaEntity.Relations.EmpresaEntityUsingIdempresa, "Alarma_", String.Empty, JoinHint.None)

			' empresaInstance must not be Nothing, because its first field is read directly.
			Dim bucket As IPredicateExpression = New PredicateExpression()
			' The comparison uses the value currently held in the first field of empresaInstance.
			' It lines up with the unaliased Empresa end of the join.
			bucket.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' The Empresa filter reaches icons through the joins, and sorting, the row limit and
			' paging are passed through unchanged.
			Return GetMulti(containingTransaction, CollectionToFill, MaxNumberOfItemsToReturn, SortClauses, entityFactoryToUse, bucket, relations, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves in the calling AlarmaIconDAO object all AlarmaIconEntity objects which are related via a 1:1 relation with the specified EmpresaEntity. Uses a prefetch path, so nested entities which are also specified in the prefetch path are retrieved as well. </summary>
		''' <param name="containingTransaction">a transaction.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset returned after retrieval. If left empty, no sorting is done</param>
		''' <param name="entityFactoryToUse">The EntityFactory to use to create objects instances</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="empresaInstance">The EmpresaEntity instance which e.g. is the target of the FK defined in AlarmaEntity, which is used to recieve the targets</param>
		''' <param name="prefetchPathToUse">The prefetch path to use, which can be sparse. If null is supplied, a default prefetch path is used.</param>
		''' <returns>true if the load succeeded</returns>
		Public Overloads Function GetMultiUsingEmpresaCollectionViaAlarma(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' This prefetch variant keeps the joins and the filter of the paged method but does no
			' paging.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaIconEntity)
			Dim relations As New RelationCollection()
			' The alias "Alarma_" must match the start alias of the Empresa join below.
			relations.Add(AlarmaIconEntity.Relations.AlarmaEntityUsingIdalarmaIcon, "Alarma_")
			relations.Add(AlarmaEntity.Relations.EmpresaEntityUsingIdempresa, "Alarma_", String.Empty, JoinHint.None)

			Dim bucket As IPredicateExpression = New PredicateExpression()
			' empresaInstance must not be Nothing here either, and its current first field value
			' is the one compared.
			bucket.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			Return GetMulti(containingTransaction, CollectionToFill, MaxNumberOfItemsToReturn, SortClauses, entityFactoryToUse, bucket, relations, prefetchPathToUse)
		End Function


		''' <summary> Determines the connection to use for the adapter.</summary>
		''' <returns>Connection to use or Nothing if the connection isn't passed in from another source.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' The connection choice is left to DbUtils and follows the transaction passed in, if
			' any.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function


		''' <summary> Creates the database specific DataAdapter.</summary>
		''' <returns>Ready to use DataAdapter</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function


#Region "Included code"

#End Region

	End Class

End Namespace
