Imports System
Imports System.Data
Imports System.Data.Common
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses

Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace DaoClasses


	''' <summary>
	''' DAO class for the table UsuarioPermiso and its related entities in a 1:1/M:1/M:N relation
	''' </summary>
	Public Class UsuarioPermisoDAO
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.DaoBase

		''' <summary>Constructor.</summary>
		Public Sub New()
			' Wires this DAO to the SQL Server query engine with no inheritance hierarchy. The
			' entity name and the factory must both refer to UsuarioPermisoEntity.
			MyBase.New(CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioPermisoEntity", New UsuarioPermisoEntityFactory())
		End Sub

		''' <summary>Internal constructor. Used by inherited DAO classes so dependencies can be injected.</summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider, ByVal dqeToUse As SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase, ByVal typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			' Dependencies go unchanged to DaoBase. A subclass choosing another query engine
			' changes the SQL generated for every call.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Retrieves in a DataTable the resultset of the passed parameters. </summary>
		''' <param name='maxNumberOfItemsToReturn'>The maximum number of elements the datatable can contain.</param>
		''' <param name='sortClauses'>The sort clauses, which indicate the result sort order of the DataTable</param>
		''' <param name='selectFilter'>The select filter, which indicates what rows from the DB should be returned, eventually including related entity data. If no relations have to be followed the filter should contain a predicate expression. If no filter is present a default empty PredicateExpression should be passed.</param>
		''' <param name='relations'>The set of relations to walk to construct to total query.</param>
		''' <param name='pageNumber'>Page number to retrieve</param>
		''' <param name='pageSize'>Page Size of the result page</param>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' This is a pass-through to DaoBase, which applies limits, sorting and paging. Filters
			' on linked groups need their relations passed in.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in a collection of entities which are related via a relation of type 'm:n' with the passed in Entity. It uses an Entity collection (entities can be of different type, subtypes of the passed type) as a filter on the entities to load. </summary>
		''' <param name="containingTransaction">The transaction object to use for the action, if the actions have to be part of a transaction</param>
		''' <param name="collectionToFill">Collection to fill with the entity data retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements the DataTable, and subsequently the collections passed in, can contain. This value overrules the value set in CollectionToFill.SortClauses, which it basicly overwrites with the value supplied by this parameter</param>
		''' <param name="sortClauses">The sort clauses, which indicate the result sort order of the collection to fill. If a pagesize is specified and the sortClauses are specified as well, the result returned will be the last page of the collection. If sort expressions are specified in CollectionToFill.SortClauses (field CollectionToFill.SortExpression) this parameter will be ignored.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when creating instances of entities when inflating the entity collection.</param>
		''' <param name="usuarioGrupoInstance">Entity to base the retrieval on.</param>
		''' <param name="pageNumber">Page number to retrieve</param>
		''' <param name="pageSize">Page Size of the result page</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overloads Function GetMultiUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal usuarioGrupoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			'  Create a filter object
			Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioPermisoEntity)

			' The joins run UsuarioPermiso to UsuarioGrupoUsuarioPermiso to UsuarioGrupo, the
			' reverse of the chain in UsuarioGrupoDAO. The link table takes the alias
			' "UsuarioGrupoUsuarioPermiso_".
			Dim relations As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relations.Add(CysaTo.EntityClasses.UsuarioPermisoEntity.Relations.UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioPermiso, "UsuarioGrupoUsuarioPermiso_")
			' The start alias matches the end alias of the first relation, so UsuarioGrupo is
			' joined through that same link row. UsuarioGrupo stays unaliased for the filter
			' below.
			relations.Add(CysaTo.EntityClasses.UsuarioGrupoUsuarioPermisoEntity.Relations.UsuarioGrupoEntityUsingIdusuarioGrupo, "UsuarioGrupoUsuarioPermiso_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)

			'  Create an additional filter
			Dim filterToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' The value compared is the current value of usuarioGrupoInstance's field 0, against
			' the unaliased UsuarioGrupo table. Example: a group whose field 0 holds 4 returns
			' every permission granted to group 4. usuarioGrupoInstance must not be Nothing.
			filterToUse.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(usuarioGrupoInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))

			'  Get the Entities.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filterToUse, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in a collection of entities which are related via a relation of type 'm:n' with the passed in Entity. It uses an Entity collection (entities can be of different type, subtypes of the passed type) as a filter on the entities to load. </summary>
		''' <param name="containingTransaction">The transaction object to use for the action, if the actions have to be part of a transaction</param>
		''' <param name="collectionToFill">Collection to fill with the entity data retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements the DataTable, and subsequently the collections passed in, can contain. This value overrules the value set in CollectionToFill.SortClauses, which it basicly overwrites with the value supplied by this parameter</param>
		''' <param name="sortClauses">The sort clauses, which indicate the result sort order of the collection to fill. If a pagesize is specified and the sortClauses are specified as well, the result returned will be the last page of the collection. If sort expressions are specified in CollectionToFill.SortClauses (field CollectionToFill.SortExpression) this parameter will be ignored.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when creating instances of entities when inflating the entity collection.</param>
		''' <param name="usuarioGrupoInstance">Entity to base the retrieval on.</param>
		''' <param name="prefetchPathToUse">Eager loading specification to use.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overloads Function GetMultiUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal usuarioGrupoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			'  Create a filter object
			Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioPermisoEntity)

			' This is the same join chain as the paged overload. Both relations must use the
			' identical link-table alias.
			Dim relations As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relations.Add(CysaTo.EntityClasses.UsuarioPermisoEntity.Relations.UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioPermiso, "UsuarioGrupoUsuarioPermiso_")
			' The second join starts from the aliased link table so that UsuarioGrupo is reached
			' through it.
			relations.Add(CysaTo.EntityClasses.UsuarioGrupoUsuarioPermisoEntity.Relations.UsuarioGrupoEntityUsingIdusuarioGrupo, "UsuarioGrupoUsuarioPermiso_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)

			'  Create an additional filter
			Dim filterToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' Same filter rule: the value comes from field 0 of usuarioGrupoInstance, which must
			' not be Nothing. The prefetch path replaces paging, so all matching permissions are
			' returned, bounded only by maxNumberOfItemsToReturn.
			filterToUse.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(usuarioGrupoInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))

			'  Get the Entities.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filterToUse, relations, prefetchPathToUse)
		End Function


		#Region "Custom DAO code"

		#End Region

		#Region "DaoBase-wrapper methods"
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As IDbConnection
			' Connection choice is delegated to DbUtils with the caller's transaction, the same as
			' the other DAOs.
			Return CysaTo.HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		Protected Overrides Function CreateDataAdapter() As Common.DbDataAdapter
			' Adapter creation is shared through DbUtils.
			Return CysaTo.HelperClasses.DbUtils.CreateDataAdapter()
		End Function

		#End Region

	End Class

End Namespace
