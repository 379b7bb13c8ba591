Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses


Namespace DaoClasses
	''' <summary>DAO class for the Entity ChangeLogAccionTipoEntity</summary>
	Public Class ChangeLogAccionTipoDAO
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.DaoBase

		''' <summary>CTor</summary>
		Public Sub New()
			' Binds this DAO to the SQL Server query engine with no inheritance hierarchy. The
			' entity name and the factory both refer to ChangeLogAccionTipoEntity, so they must be
			' changed together.
			MyBase.New(CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance, New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None, "ChangeLogAccionTipoEntity", New CysaTo.FactoryClasses.ChangeLogAccionTipoEntityFactory())
		End Sub

		''' <summary>CTor</summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider, ByVal dqeToUse As SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase, ByVal typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			' Lets code in this assembly, or a subclass, supply another inheritance provider,
			' query engine or factory. Every argument is passed to the base unchanged, so whatever
			' the caller gives decides how queries are built and how rows become entities.
			MyBase.new(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Retrieves in an DataTable the set of entities matching the filter found in the passed bucket and the relations specified in the bucket. It will check the filter and relations before executing the fetch. </summary>
		''' <remarks>Uses the default connection and attempts to open it.</remarks>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. This is usefull for example if you're only interested in the first 10 entities of the whole resultset.</param>
		''' <param name="sortClauses">The order by specification for the sorting of the resultset. Can be left empty to leave the resultset unsorted.</param>
		''' <param name="selectFilter">Predicate expression used as the where clause</param>
		''' <param name="relations">RelationCollection with the set of relations to walk to execute the fetch.</param>
		''' <param name="pageNumber">Page number to retrieve (1..n). If the page number specified is beyond the last page, an empty resultset is returned.</param>
		''' <param name="pageSize">Page size of the page to retrieve. If the amount of elements on the page are less than the page size specified, for example because the last page is retrieved and it contained less elements than the page size, the entire set is retrieved.</param>
		''' <returns>DataTable with the requested resultset</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As System.Data.DataTable
			' Paging and the row limit are applied by the base class. By the parameter notes, a
			' pageNumber past the last page gives an empty table rather than an error.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves all entities in ChangeLogAreaEntity using a relation of type 'M:1'.</summary>
		''' <param name="containingTransaction"> A transaction in context of which the retrieval will take place, or Nothing if retrieval has to take place outside the scope of a transaction.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved in this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items which should be returned with this retrieval call.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. Pass Nothing if no sorting is required.</param>
		''' <param name="entityFactoryToUse">Factory to use for materialization of the objects in the resultset.</param>
		''' <param name="changeLogAreaInstance">ChangeLogAreaEntity instance for the filter 'ChangeLogArea_' parameter for the retrieval.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingChangeLogAreaCollectionViaChangeLog(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal changeLogAreaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The query itself comes from the relations and filter below plus the caller's
			' factory. The row type is set by entityFactoryToUse, so a factory for another entity
			' would not fit the ChangeLogAccionTipo start of the join.
			Dim fieldsToReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAccionTipoEntity)
			Dim relations As New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			' The ChangeLog side of this join is aliased "ChangeLog_". That alias is the link the
			' next relation attaches to.
			relations.Add(CysaTo.EntityClasses.ChangeLogAccionTipoEntity.Relations.ChangeLogEntityUsingIdchangeLogAccionTipo, "ChangeLog_")
			' The start alias "ChangeLog_" must match the end alias given in the previous line.
			' Otherwise this second join would not chain through the same ChangeLog rows.
			' String.Empty leaves the area side unaliased, so the filter field from
			' changeLogAreaInstance, which carries no alias, binds to it. JoinHint.None leaves the
			' join type to the runtime default.
			relations.Add(CysaTo.EntityClasses.ChangeLogEntity.Relations.ChangeLogAreaEntityUsingIdchangeLogArea, "ChangeLog_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
			' Only Fields(0) of the instance is compared, so its first field must be the column
			' the ChangeLog relation points at. If changeLogAreaInstance is Nothing, this line
			' throws NullReferenceException before any query is built.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(changeLogAreaInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			' The result is the set of action types with at least one ChangeLog row pointing at
			' the given area. The filter on the area field rules out rows with no match, whatever
			' the join type. One action type can match through several ChangeLog rows.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves all entities in ChangeLogAreaEntity using a relation of type 'M:1'.</summary>
		''' <param name="containingTransaction"> A transaction in context of which the retrieval will take place, or Nothing if retrieval has to take place outside the scope of a transaction.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved in this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items which should be returned with this retrieval call.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. Pass Nothing if no sorting is required.</param>
		''' <param name="entityFactoryToUse">Factory to use for materialization of the objects in the resultset.</param>
		''' <param name="changeLogAreaInstance">ChangeLogAreaEntity instance for the filter 'ChangeLogArea_' parameter for the retrieval.</param>
		''' <param name="prefetchPathToUse"> Prefetch path to use for this fetch. Use the wrapper classes, child classes of Prefetch for this generated code.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingChangeLogAreaCollectionViaChangeLog(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal changeLogAreaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This overload builds the same query as the paged one above but takes a prefetch path
			' in place of paging. A caller cannot have both in one call here.
			Dim fieldsToReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAccionTipoEntity)
			Dim relations As New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			relations.Add(CysaTo.EntityClasses.ChangeLogAccionTipoEntity.Relations.ChangeLogEntityUsingIdchangeLogAccionTipo, "ChangeLog_")
			' As above, "ChangeLog_" must equal the end alias of the previous relation, and the
			' area side stays unaliased so the unaliased filter field binds to it.
			relations.Add(CysaTo.EntityClasses.ChangeLogEntity.Relations.ChangeLogAreaEntityUsingIdchangeLogArea, "ChangeLog_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
			' Same rule as the paged overload: only the first field of changeLogAreaInstance is
			' used, and Nothing throws here.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(changeLogAreaInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			' This call has no pageNumber or pageSize, so the whole matching set up to
			' maxNumberOfItemsToReturn is read before the prefetch path loads related entities.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves all entities in EmpresaEntity using a relation of type 'M:1'.</summary>
		''' <param name="containingTransaction"> A transaction in context of which the retrieval will take place, or Nothing if retrieval has to take place outside the scope of a transaction.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved in this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items which should be returned with this retrieval call.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. Pass Nothing if no sorting is required.</param>
		''' <param name="entityFactoryToUse">Factory to use for materialization of the objects in the resultset.</param>
		''' <param name="empresaInstance">EmpresaEntity instance for the filter 'Empresa_' parameter for the retrieval.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingEmpresaCollectionViaChangeLog(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal empresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAccionTipoEntity)
			Dim relations As New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			' Same chain as the area version: ChangeLogAccionTipo to ChangeLog, with "ChangeLog_"
			' as the shared alias.
			relations.Add(CysaTo.EntityClasses.ChangeLogAccionTipoEntity.Relations.ChangeLogEntityUsingIdchangeLogAccionTipo, "ChangeLog_")
			' The Empresa side is left unaliased so that empresaInstance's field, which carries no
			' alias, filters against it. The start alias must stay equal to the one in the
			' previous line.
			relations.Add(CysaTo.EntityClasses.ChangeLogEntity.Relations.EmpresaEntityUsingIdempresa, "ChangeLog_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
			' Only Fields(0) of empresaInstance is compared. It must be the column ChangeLog joins
			' on through the Idempresa relation, and a Nothing instance throws here.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(empresaInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			' The result is the action types used by at least one ChangeLog row for the given
			' company, paged by the base class.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves all entities in EmpresaEntity using a relation of type 'M:1'.</summary>
		''' <param name="containingTransaction"> A transaction in context of which the retrieval will take place, or Nothing if retrieval has to take place outside the scope of a transaction.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved in this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items which should be returned with this retrieval call.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. Pass Nothing if no sorting is required.</param>
		''' <param name="entityFactoryToUse">Factory to use for materialization of the objects in the resultset.</param>
		''' <param name="empresaInstance">EmpresaEntity instance for the filter 'Empresa_' parameter for the retrieval.</param>
		''' <param name="prefetchPathToUse"> Prefetch path to use for this fetch. Use the wrapper classes, child classes of Prefetch for this generated code.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingEmpresaCollectionViaChangeLog(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal empresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Dim fieldsToReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAccionTipoEntity)
			Dim relations As New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			relations.Add(CysaTo.EntityClasses.ChangeLogAccionTipoEntity.Relations.ChangeLogEntityUsingIdchangeLogAccionTipo, "ChangeLog_")
			' The alias rule and the unaliased far side match the paged company overload.
			relations.Add(CysaTo.EntityClasses.ChangeLogEntity.Relations.EmpresaEntityUsingIdempresa, "ChangeLog_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
			' The same first-field rule applies, and Nothing throws here.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(empresaInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			' This overload is the prefetch one, with no paging arguments.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves all entities in UsuarioEntity using a relation of type 'M:1'.</summary>
		''' <param name="containingTransaction"> A transaction in context of which the retrieval will take place, or Nothing if retrieval has to take place outside the scope of a transaction.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved in this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items which should be returned with this retrieval call.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. Pass Nothing if no sorting is required.</param>
		''' <param name="entityFactoryToUse">Factory to use for materialization of the objects in the resultset.</param>
		''' <param name="usuarioInstance">UsuarioEntity instance for the filter 'Usuario_' parameter for the retrieval.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingUsuarioCollectionViaChangeLog(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAccionTipoEntity)
			Dim relations As New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			' Same chain as the other two filters: ChangeLogAccionTipo to ChangeLog, with
			' "ChangeLog_" as the shared alias.
			relations.Add(CysaTo.EntityClasses.ChangeLogAccionTipoEntity.Relations.ChangeLogEntityUsingIdchangeLogAccionTipo, "ChangeLog_")
			' The Usuario side is left unaliased so that usuarioInstance's field, which carries no
			' alias, filters against it. The start alias must equal the previous relation's end
			' alias.
			relations.Add(CysaTo.EntityClasses.ChangeLogEntity.Relations.UsuarioEntityUsingIdusuario, "ChangeLog_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
			' Only Fields(0) of usuarioInstance is compared. It must be the column ChangeLog joins
			' on through the Idusuario relation, and a Nothing instance throws here.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(usuarioInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			' The result is the action types used by at least one ChangeLog row for the given
			' user, paged by the base class.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves all entities in UsuarioEntity using a relation of type 'M:1'.</summary>
		''' <param name="containingTransaction"> A transaction in context of which the retrieval will take place, or Nothing if retrieval has to take place outside the scope of a transaction.</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved in this method.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items which should be returned with this retrieval call.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. Pass Nothing if no sorting is required.</param>
		''' <param name="entityFactoryToUse">Factory to use for materialization of the objects in the resultset.</param>
		''' <param name="usuarioInstance">UsuarioEntity instance for the filter 'Usuario_' parameter for the retrieval.</param>
		''' <param name="prefetchPathToUse"> Prefetch path to use for this fetch. Use the wrapper classes, child classes of Prefetch for this generated code.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiUsingUsuarioCollectionViaChangeLog(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Dim fieldsToReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAccionTipoEntity)
			Dim relations As New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			relations.Add(CysaTo.EntityClasses.ChangeLogAccionTipoEntity.Relations.ChangeLogEntityUsingIdchangeLogAccionTipo, "ChangeLog_")
			' The alias rule and the unaliased far side match the paged user overload.
			relations.Add(CysaTo.EntityClasses.ChangeLogEntity.Relations.UsuarioEntityUsingIdusuario, "ChangeLog_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			Dim selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
			' The same first-field rule applies, and Nothing throws here.
			selectFilter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(usuarioInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))
			' This overload is the prefetch one, with no paging arguments.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, selectFilter, relations, prefetchPathToUse)
		End Function

        ''' <summary>
        ''' The base class calls this to get the connection for each fetch. The choice is left to
        ''' DbUtils, with the caller's transaction passed along, which may be Nothing.
        ''' </summary>
        Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As IDbConnection
            Return DbUtils.DetermineConnectionToUse(transactionToUse)
        End Function

        ''' <summary>
        ''' The base class calls this for the DataTable fetch. The adapter comes from DbUtils, so it
        ''' has to belong to the same provider as the connection DbUtils returns.
        ''' </summary>
        Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
            Return DbUtils.CreateDataAdapter()
        End Function
	End Class
End Namespace
