Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer


Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses

Namespace DaoClasses

	''' <summary>DAO class for the table 'Usuario'. Can be used to perform CRUD actions on the persistent Entity which is mapped onto this table</summary>
	Public Class UsuarioDAO : Inherits DaoBase

		''' <summary>
		''' CTor. Will statically assign the DQE to use, namely SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine
		''' </summary>
		Public Sub New() 
			' Fixes the SQL Server query engine, a flat (non-inherited) mapping, and the entity
			' name "UsuarioEntity". The name must match the entities that UsuarioEntityFactory
			' produces.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), new DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioEntity", new UsuarioEntityFactory())
		End Sub

		''' <summary>
		''' CTor which can be used when injecting dependencies is needed. Used by dependency injectors. 
		''' </summary>
		''' <param name="inheritanceInfoProviderToUse">inheritance info provider to use</param>
		''' <param name="dqeToUse">DQE to use</param>
		''' <param name="typeOfInheritance">Type of inheritance used in the mapping hierarchy</param>
		''' <param name="entityName">Name of the entity which the derived DAO class is for which passes in a different value for entityName.</param>
		''' <param name="entityFactory">The factory to use which will produce non-initialized entity objects when requested.</param>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			' Friend, so only code in the same assembly can supply another query engine,
			' inheritance provider or factory.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Retrieves the entities of the type 'UsuarioEntity' as a DataTable.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return. When set to 0, all are returned.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="selectFilter">A predicate or predicate expression which should be used as filter.</param>
		''' <param name="relations">The set of relations to walk to construct the total query.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Overridable Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			' A maxNumberOfItemsToReturn of 0 returns all rows. The filter, relations and sort are
			' applied as given, and no default filter is added here.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

	#Region "Related Entity retrieval methods"

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in ChangeLogAccionTipoEntity
		''' via the relation 'ChangeLog_'. The collection to fill is paged.
		''' </summary>
		Public Function GetMultiUsingChangeLogAccionTipoCollectionViaChangeLog(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, changeLogAccionTipoInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			' Paged lookup of users linked to one action type through change-log rows. It builds a
			' fresh relation set and filter on each call, so nothing is shared between calls or
			' threads.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			' The link table is joined under the alias "ChangeLog_", and the next relation starts
			' from that same alias. Renaming one without the other breaks the join chain from
			' Usuario to the filtered entity.
			relations.Add(UsuarioEntity.Relations.ChangeLogEntityUsingIdusuario, "ChangeLog_")
			' The far end is left without an alias (String.Empty) because the filter below uses a
			' field taken from the passed instance, which carries no alias. It can only bind to an
			' unaliased table. JoinHint.None keeps the join type the relation itself defines.
			relations.Add(ChangeLogEntity.Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo, "ChangeLog_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			' No comparison value is passed, so the predicate uses the current value of the
			' instance's first field. A Nothing instance throws a NullReferenceException here,
			' before any query is built or run.
			selectFilter.Add(New FieldCompareValuePredicate(changeLogAccionTipoInstance.Fields(0), ComparisonOperator.Equal))
			' pageNumber, pageSize and maxNumberOfItemsToReturn go unchanged to the base GetMulti,
			' which fills collectionToFill inside containingTransaction and returns its Boolean
			' result.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in ChangeLogAccionTipoEntity
		''' via the relation 'ChangeLog_', using the prefetch path passed in.
		''' </summary>
		Public Function GetMultiUsingChangeLogAccionTipoCollectionViaChangeLog(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, changeLogAccionTipoInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			' Same join and filter as the paged overload. Here the caller's prefetch path is used
			' instead of paging, so related entities can be loaded along with the users.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(UsuarioEntity.Relations.ChangeLogEntityUsingIdusuario, "ChangeLog_")
			relations.Add(ChangeLogEntity.Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo, "ChangeLog_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(changeLogAccionTipoInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in ChangeLogAreaEntity
		''' via the relation 'ChangeLog_'. The collection to fill is paged.
		''' </summary>
		Public Function GetMultiUsingChangeLogAreaCollectionViaChangeLog(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, changeLogAreaInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			' Paged lookup of users linked to one change-log area. The alias rules match the
			' action-type lookup: "ChangeLog_" on both relations, and an empty alias on the area.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(UsuarioEntity.Relations.ChangeLogEntityUsingIdusuario, "ChangeLog_")
			' Only the target relation differs from the action-type version. The area must stay
			' unaliased so the filter on changeLogAreaInstance.Fields(0) binds to it.
			relations.Add(ChangeLogEntity.Relations.ChangeLogAreaEntityUsingIdchangeLogArea, "ChangeLog_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(changeLogAreaInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in ChangeLogAreaEntity
		''' via the relation 'ChangeLog_', using the prefetch path passed in.
		''' </summary>
		Public Function GetMultiUsingChangeLogAreaCollectionViaChangeLog(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, changeLogAreaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			' Prefetch variant of the change-log area lookup, with the same relations and filter.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(UsuarioEntity.Relations.ChangeLogEntityUsingIdusuario, "ChangeLog_")
			relations.Add(ChangeLogEntity.Relations.ChangeLogAreaEntityUsingIdchangeLogArea, "ChangeLog_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(changeLogAreaInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in EmpresaEntity
		''' via the relation 'Importacion_'. The collection to fill is paged.
		''' </summary>
		Public Function GetMultiUsingEmpresaCollectionViaImportacion(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, empresaInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			' Paged lookup of users linked to one company through import rows. Company is also
			' reachable through EmpresaUsuario and ChangeLog, and each method joins only its own
			' link table. Results can therefore differ for the same company.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			' The import alias must match the start alias of the next relation.
			relations.Add(UsuarioEntity.Relations.ImportacionEntityUsingIdusuario, "Importacion_")
			' Company stays unaliased so the empresaInstance field filter applies to it.
			relations.Add(ImportacionEntity.Relations.EmpresaEntityUsingIdempresa, "Importacion_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in EmpresaEntity
		''' via the relation 'Importacion_', using the prefetch path passed in.
		''' </summary>
		Public Function GetMultiUsingEmpresaCollectionViaImportacion(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			' Prefetch variant of the company-via-imports lookup.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(UsuarioEntity.Relations.ImportacionEntityUsingIdusuario, "Importacion_")
			relations.Add(ImportacionEntity.Relations.EmpresaEntityUsingIdempresa, "Importacion_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in EmpresaEntity
		''' via the relation 'EmpresaUsuario_'. The collection to fill is paged.
		''' </summary>
		Public Function GetMultiUsingEmpresaCollectionViaEmpresaUsuario(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, empresaInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			' Paged lookup of users linked to one company through membership rows in
			' EmpresaUsuario.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(UsuarioEntity.Relations.EmpresaUsuarioEntityUsingIdusuario, "EmpresaUsuario_")
			' Same aliasing rule: "EmpresaUsuario_" links the two joins, and company stays
			' unaliased for the filter.
			relations.Add(EmpresaUsuarioEntity.Relations.EmpresaEntityUsingIdempresa, "EmpresaUsuario_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in EmpresaEntity
		''' via the relation 'EmpresaUsuario_', using the prefetch path passed in.
		''' </summary>
		Public Function GetMultiUsingEmpresaCollectionViaEmpresaUsuario(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			' Prefetch variant of the company-via-membership lookup.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(UsuarioEntity.Relations.EmpresaUsuarioEntityUsingIdusuario, "EmpresaUsuario_")
			relations.Add(EmpresaUsuarioEntity.Relations.EmpresaEntityUsingIdempresa, "EmpresaUsuario_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in EmpresaEntity
		''' via the relation 'ChangeLog_'. The collection to fill is paged.
		''' </summary>
		Public Function GetMultiUsingEmpresaCollectionViaChangeLog(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, empresaInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			' Paged lookup of users linked to one company through change-log rows. This reuses the
			' "ChangeLog_" alias with a different target relation than the action-type and area
			' lookups.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(UsuarioEntity.Relations.ChangeLogEntityUsingIdusuario, "ChangeLog_")
			' Company stays unaliased so the empresaInstance field filter applies to it.
			relations.Add(ChangeLogEntity.Relations.EmpresaEntityUsingIdempresa, "ChangeLog_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in EmpresaEntity
		''' via the relation 'ChangeLog_', using the prefetch path passed in.
		''' </summary>
		Public Function GetMultiUsingEmpresaCollectionViaChangeLog(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			' Prefetch variant of the company-via-change-log lookup.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(UsuarioEntity.Relations.ChangeLogEntityUsingIdusuario, "ChangeLog_")
			relations.Add(ChangeLogEntity.Relations.EmpresaEntityUsingIdempresa, "ChangeLog_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in ImportacionAplicacionEntity
		''' via the relation 'Importacion_'. The collection to fill is paged.
		''' </summary>
		Public Function GetMultiUsingImportacionAplicacionCollectionViaImportacion(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, importacionAplicacionInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			' Paged lookup of users linked to one import application through import rows.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(UsuarioEntity.Relations.ImportacionEntityUsingIdusuario, "Importacion_")
			' The import application stays unaliased so the filter on
			' importacionAplicacionInstance.Fields(0) binds to it.
			relations.Add(ImportacionEntity.Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion, "Importacion_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(importacionAplicacionInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in ImportacionAplicacionEntity
		''' via the relation 'Importacion_', using the prefetch path passed in.
		''' </summary>
		Public Function GetMultiUsingImportacionAplicacionCollectionViaImportacion(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, importacionAplicacionInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			' Prefetch variant of the import-application lookup.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(UsuarioEntity.Relations.ImportacionEntityUsingIdusuario, "Importacion_")
			relations.Add(ImportacionEntity.Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion, "Importacion_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(importacionAplicacionInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in UsuarioGrupoEntity
		''' via the relation 'UsuarioUsuarioGrupo_'. The collection to fill is paged.
		''' </summary>
		Public Function GetMultiUsingUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, usuarioGrupoInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			' Paged lookup of users in one user group, joined through the UsuarioUsuarioGrupo link
			' table.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(UsuarioEntity.Relations.UsuarioUsuarioGrupoEntityUsingIdusuario, "UsuarioUsuarioGrupo_")
			' "UsuarioUsuarioGrupo_" links both joins, and the group stays unaliased for the
			' filter.
			relations.Add(UsuarioUsuarioGrupoEntity.Relations.UsuarioGrupoEntityUsingIdusuarioGrupo, "UsuarioUsuarioGrupo_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(usuarioGrupoInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Retrieves in the passed in collection all UsuarioEntity objects related to the passed in UsuarioGrupoEntity
		''' via the relation 'UsuarioUsuarioGrupo_', using the prefetch path passed in.
		''' </summary>
		Public Function GetMultiUsingUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, usuarioGrupoInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			' Prefetch variant of the user-group lookup.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(UsuarioEntity.Relations.UsuarioUsuarioGrupoEntityUsingIdusuario, "UsuarioUsuarioGrupo_")
			relations.Add(UsuarioUsuarioGrupoEntity.Relations.UsuarioGrupoEntityUsingIdusuarioGrupo, "UsuarioUsuarioGrupo_", String.Empty, JoinHint.None)
			Dim selectFilter As IPredicateExpression = New PredicateExpression()
			selectFilter.Add(New FieldCompareValuePredicate(usuarioGrupoInstance.Fields(0), ComparisonOperator.Equal))
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

	#End Region

		''' <summary>Determines the connection to use for the given transaction.</summary>
		''' <param name="transactionToUse">The transaction to use, if any.</param>
		''' <returns>The connection to use.</returns>
		Protected Overrides Function DetermineConnectionToUse(transactionToUse As ITransaction) As IDbConnection
			' transactionToUse may be Nothing. The choice of connection for both cases is left
			' entirely to DbUtils.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a new data adapter for the database in use.</summary>
		''' <returns>A new data adapter.</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' Provides the adapter the base class uses to fill DataTables, such as the one
			' returned by GetMultiAsDataTable.
			Return DbUtils.CreateDataAdapter()
		End Function
	End Class
End Namespace
