Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

Namespace DaoClasses
	''' <summary>Class which is used to execute queries for the ChangeLogAreaEntity, and for quick saves to the database. </summary>
	Public Class ChangeLogAreaDAO
		Inherits DaoBase

		''' <summary>CTor. </summary>
		Public Sub New()
			' Each instance creates its own SQL Server query engine, so every query this DAO
			' builds is SQL Server SQL. The entity name and factory tie the DAO to ChangeLogArea
			' rows.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), 0, "ChangeLogAreaEntity", New CysaTo.FactoryClasses.ChangeLogAreaEntityFactory())
		End Sub

		''' <summary>CTor which can be used for Inheritance scenarios</summary>
		''' <param name="inheritanceInfoProviderToUse">The inheritance info provider which is used to determine what entity to create and which table to read from.</param>
		''' <param name="typeOfInheritance">The type of inheritance.</param>
		''' <param name="entityName">the name of the topmost supertype in the inheritance structure.</param>
		''' <param name="dqeToUse">Dynamic Query Engine to use in derived class DAO instances.</param>
		''' <param name="entityFactory">Factory to use for instantiating change log area entity entities </param>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Retrieves a data table with all field values of the ChangeLogAreaEntity objects which match with the expression specified. </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset, if any.</param>
		''' <param name="selectFilter">Predicate to use as the where clause of the query</param>
		''' <param name="relations">The set of relations to walk to build the full query</param>
		''' <param name="pageNumber">Page number to retrieve (only used for paged queries)</param>
		''' <param name="pageSize">Page size of the page to retrieve (only used for paged queries)</param>
		''' <returns>Filled DataTable.</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Fills the passed in collection with the ChangeLogAreaEntity objects related via ChangeLog to the passed in Change Log Accion Tipo</summary>
		''' <param name="containingTransaction">The transaction the fetch is part of, or Nothing if not inside a transaction.</param><param name="collectionToFill">Collection to fill with the entity objects retrieved</param><param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param><param name="sortClauses">The order by specifications for the sorting of the resultset.</param><param name="entityFactoryToUse">A concrete factory instance which is used to create the objects during the fetch</param><param name="changeLogAccionTipoInstance">The EntityToFetchWith / Reference object to get the Change Log Areas of passed in Change Log Acciones Tipos</param><param name="pageNumber">Page number to retrieve (only used for paged queries)</param><param name="pageSize">Page size of the page to retrieve (only used for paged queries)</param>
		Public Function GetMultiUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal changeLogAccionTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAreaEntity)

			' Two joins walk from the area through ChangeLog to the action type. An area matches
			' when at least one change log entry of that action type points at it.
			Dim relations As IRelationCollection = New RelationCollection()
			' The alias given to ChangeLog here must equal the start alias of the next relation,
			' so that the second join starts from this same joined ChangeLog.
			relations.Add(ChangeLogAreaEntity.Relations.ChangeLogEntityUsingIdchangeLogArea, "ChangeLog_")
			' The action type end gets no alias (String.Empty). That is what lets the unaliased
			' field in the filter below refer to it.
			relations.Add(ChangeLogEntity.Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo, "ChangeLog_", String.Empty, JoinHint.None)

			' The filter compares the instance's first field with that field's current value, so
			' that field decides which action type is matched. The instance is dereferenced here,
			' so Nothing does not mean "no filter".
			Dim bucket As IPredicateExpression = New PredicateExpression()

			' Add EntityInstance to the bucket
			bucket.Add(New FieldCompareValuePredicate(changeLogAccionTipoInstance.Fields(0), ComparisonOperator.Equal))


			' This overload pages the result: pageNumber and pageSize go to the base fetch
			' unchanged.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, bucket, relations, pageNumber, pageSize)
		End Function

		''' <summary>Fills the passed in collection with the ChangeLogAreaEntity objects related via ChangeLog to the passed in Change Log Accion Tipo</summary>
		''' <param name="containingTransaction">The transaction the fetch is part of, or Nothing if not inside a transaction.</param><param name="collectionToFill">Collection to fill with the entity objects retrieved</param><param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param><param name="sortClauses">The order by specifications for the sorting of the resultset.</param><param name="entityFactoryToUse">A concrete factory instance which is used to create the objects during the fetch</param><param name="changeLogAccionTipoInstance">The EntityToFetchWith / Reference object to get the Change Log Areas of passed in Change Log Acciones Tipos</param><param name="prefetchPathToUse">Prefetchpath to use for fetch</param>
		Public Function GetMultiUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal changeLogAccionTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAreaEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			relations.Add(ChangeLogAreaEntity.Relations.ChangeLogEntityUsingIdchangeLogArea, "ChangeLog_")
			relations.Add(ChangeLogEntity.Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo, "ChangeLog_", String.Empty, JoinHint.None)

			Dim bucket As IPredicateExpression = New PredicateExpression()

			' Add EntityInstance to the bucket
			bucket.Add(New FieldCompareValuePredicate(changeLogAccionTipoInstance.Fields(0), ComparisonOperator.Equal))


			' This overload does not page. It passes the prefetch path instead, so the related
			' entities named in it are fetched along with the areas.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, bucket, relations, prefetchPathToUse)
		End Function

		''' <summary>Fills the passed in collection with the ChangeLogAreaEntity objects related via ChangeLog to the passed in Empresa</summary>
		''' <param name="containingTransaction">The transaction the fetch is part of, or Nothing if not inside a transaction.</param><param name="collectionToFill">Collection to fill with the entity objects retrieved</param><param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param><param name="sortClauses">The order by specifications for the sorting of the resultset.</param><param name="entityFactoryToUse">A concrete factory instance which is used to create the objects during the fetch</param><param name="empresaInstance">The EntityToFetchWith / Reference object to get the Change Log Areas of passed in Empresas</param><param name="pageNumber">Page number to retrieve (only used for paged queries)</param><param name="pageSize">Page size of the page to retrieve (only used for paged queries)</param>
		Public Function GetMultiUsingEmpresaCollectionViaChangeLog(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAreaEntity)

			' Same two-step walk as above, but ending at the company. An area matches when any
			' change log entry of that company points at it.
			Dim relations As IRelationCollection = New RelationCollection()
			' The alias here must equal the start alias of the next relation, so the company join
			' starts from this joined ChangeLog.
			relations.Add(ChangeLogAreaEntity.Relations.ChangeLogEntityUsingIdchangeLogArea, "ChangeLog_")
			' The company end has no alias, so the unaliased filter field below refers to it.
			relations.Add(ChangeLogEntity.Relations.EmpresaEntityUsingIdempresa, "ChangeLog_", String.Empty, JoinHint.None)

			' The instance's first field and its current value form the filter, so empresaInstance
			' must be set; it is dereferenced here.
			Dim bucket As IPredicateExpression = New PredicateExpression()

			' Add EntityInstance to the bucket
			bucket.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))


			' Paged overload: pageNumber and pageSize are handed to the base fetch.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, bucket, relations, pageNumber, pageSize)
		End Function

		''' <summary>Fills the passed in collection with the ChangeLogAreaEntity objects related via ChangeLog to the passed in Empresa</summary>
		''' <param name="containingTransaction">The transaction the fetch is part of, or Nothing if not inside a transaction.</param><param name="collectionToFill">Collection to fill with the entity objects retrieved</param><param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param><param name="sortClauses">The order by specifications for the sorting of the resultset.</param><param name="entityFactoryToUse">A concrete factory instance which is used to create the objects during the fetch</param><param name="empresaInstance">The EntityToFetchWith / Reference object to get the Change Log Areas of passed in Empresas</param><param name="prefetchPathToUse">Prefetchpath to use for fetch</param>
		Public Function GetMultiUsingEmpresaCollectionViaChangeLog(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAreaEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			relations.Add(ChangeLogAreaEntity.Relations.ChangeLogEntityUsingIdchangeLogArea, "ChangeLog_")
			relations.Add(ChangeLogEntity.Relations.EmpresaEntityUsingIdempresa, "ChangeLog_", String.Empty, JoinHint.None)

			Dim bucket As IPredicateExpression = New PredicateExpression()

			' Add EntityInstance to the bucket
			bucket.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))


			' Unpaged overload: the prefetch path is passed in place of the page arguments.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, bucket, relations, prefetchPathToUse)
		End Function

		''' <summary>Fills the passed in collection with the ChangeLogAreaEntity objects related via ChangeLog to the passed in Usuario</summary>
		''' <param name="containingTransaction">The transaction the fetch is part of, or Nothing if not inside a transaction.</param><param name="collectionToFill">Collection to fill with the entity objects retrieved</param><param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param><param name="sortClauses">The order by specifications for the sorting of the resultset.</param><param name="entityFactoryToUse">A concrete factory instance which is used to create the objects during the fetch</param><param name="usuarioInstance">The EntityToFetchWith / Reference object to get the Change Log Areas of passed in Usuarios</param><param name="pageNumber">Page number to retrieve (only used for paged queries)</param><param name="pageSize">Page size of the page to retrieve (only used for paged queries)</param>
		Public Function GetMultiUsingUsuarioCollectionViaChangeLog(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAreaEntity)

			' Same walk as above, ending at the user. An area matches when any change log entry by
			' that user points at it.
			Dim relations As IRelationCollection = New RelationCollection()
			' The alias must equal the start alias of the next relation, or the user join would
			' not start from this joined ChangeLog.
			relations.Add(ChangeLogAreaEntity.Relations.ChangeLogEntityUsingIdchangeLogArea, "ChangeLog_")
			' The user end has no alias, matching the unaliased filter field below.
			relations.Add(ChangeLogEntity.Relations.UsuarioEntityUsingIdusuario, "ChangeLog_", String.Empty, JoinHint.None)

			' The filter comes from the instance's first field and its current value, so
			' usuarioInstance must be set; it is dereferenced here.
			Dim bucket As IPredicateExpression = New PredicateExpression()

			' Add EntityInstance to the bucket
			bucket.Add(New FieldCompareValuePredicate(usuarioInstance.Fields(0), ComparisonOperator.Equal))


			' Paged overload: pageNumber and pageSize go to the base fetch.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, bucket, relations, pageNumber, pageSize)
		End Function

		''' <summary>Fills the passed in collection with the ChangeLogAreaEntity objects related via ChangeLog to the passed in Usuario</summary>
		''' <param name="containingTransaction">The transaction the fetch is part of, or Nothing if not inside a transaction.</param><param name="collectionToFill">Collection to fill with the entity objects retrieved</param><param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param><param name="sortClauses">The order by specifications for the sorting of the resultset.</param><param name="entityFactoryToUse">A concrete factory instance which is used to create the objects during the fetch</param><param name="usuarioInstance">The EntityToFetchWith / Reference object to get the Change Log Areas of passed in Usuarios</param><param name="prefetchPathToUse">Prefetchpath to use for fetch</param>
		Public Function GetMultiUsingUsuarioCollectionViaChangeLog(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal usuarioInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAreaEntity)

			Dim relations As IRelationCollection = New RelationCollection()
			relations.Add(ChangeLogAreaEntity.Relations.ChangeLogEntityUsingIdchangeLogArea, "ChangeLog_")
			relations.Add(ChangeLogEntity.Relations.UsuarioEntityUsingIdusuario, "ChangeLog_", String.Empty, JoinHint.None)

			Dim bucket As IPredicateExpression = New PredicateExpression()

			' Add EntityInstance to the bucket
			bucket.Add(New FieldCompareValuePredicate(usuarioInstance.Fields(0), ComparisonOperator.Equal))


			' Unpaged overload: the prefetch path replaces the page arguments.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, bucket, relations, prefetchPathToUse)
		End Function


		''' <summary>Determines which connection to use</summary>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Connection choice is delegated to DbUtils, so a fetch inside a transaction runs on
			' that transaction's connection.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a new DbDataAdapter and returns it</summary>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function
	End Class
End Namespace
