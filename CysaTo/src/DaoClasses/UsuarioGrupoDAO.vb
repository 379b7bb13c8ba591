Imports System
Imports System.Data
Imports System.Data.Common
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses

Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace DaoClasses


	''' <summary>
	''' DAO class for the table UsuarioGrupo and its related entities in a 1:1/M:1/M:N relation
	''' </summary>
	Public Class UsuarioGrupoDAO
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.DaoBase

		''' <summary>Constructor.</summary>
		Public Sub New()
			' Wires this DAO to the SQL Server query engine with no inheritance hierarchy. The
			' entity name string and the factory must both refer to UsuarioGrupoEntity, or fetched
			' rows would be built as the wrong entity type.
			MyBase.New(CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioGrupoEntity", New UsuarioGrupoEntityFactory())
		End Sub

		''' <summary>Internal constructor. Used by inherited DAO classes so dependencies can be injected.</summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider, ByVal dqeToUse As SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase, ByVal typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			' Every dependency goes straight to DaoBase. A subclass that passes a different query
			' engine changes the SQL dialect for every call made through this DAO.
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
			' This passes everything straight through. Limits, sorting and paging are applied by
			' DaoBase. Nothing here adds the group-to-link relations, so a filter on related
			' entities must come with its own relations collection.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in a collection of entities which are related via a relation of type 'm:n' with the passed in Entity. It uses an Entity collection (entities can be of different type, subtypes of the passed type) as a filter on the entities to load. </summary>
		''' <param name="containingTransaction">The transaction object to use for the action, if the actions have to be part of a transaction</param>
		''' <param name="collectionToFill">Collection to fill with the entity data retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements the DataTable, and subsequently the collections passed in, can contain. This value overrules the value set in CollectionToFill.SortClauses, which it basicly overwrites with the value supplied by this parameter</param>
		''' <param name="sortClauses">The sort clauses, which indicate the result sort order of the collection to fill. If a pagesize is specified and the sortClauses are specified as well, the result returned will be the last page of the collection. If sort expressions are specified in CollectionToFill.SortClauses (field CollectionToFill.SortExpression) this parameter will be ignored.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when creating instances of entities when inflating the entity collection.</param>
		''' <param name="usuarioInstance">Entity to base the retrieval on.</param>
		''' <param name="pageNumber">Page number to retrieve</param>
		''' <param name="pageSize">Page Size of the result page</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overloads Function GetMultiUsingUsuarioCollectionViaUsuarioUsuarioGrupo(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			'  Create a filter object
			Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioGrupoEntity)

			' The joins run UsuarioGrupo to UsuarioUsuarioGrupo to Usuario. The link table is
			' aliased "UsuarioUsuarioGrupo_" as the end of the first relation.
			Dim relations As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relations.Add(CysaTo.EntityClasses.UsuarioGrupoEntity.Relations.UsuarioUsuarioGrupoEntityUsingIdusuarioGrupo, "UsuarioUsuarioGrupo_")
			' The same alias is the start of this relation, so the second join continues from the
			' link table joined above. Renaming one alias without the other breaks the chain.
			' Usuario gets no alias (String.Empty), and JoinHint.None leaves the join type to the
			' library default.
			relations.Add(CysaTo.EntityClasses.UsuarioUsuarioGrupoEntity.Relations.UsuarioEntityUsingIdusuario, "UsuarioUsuarioGrupo_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)

			'  Create an additional filter
			Dim filterToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' No comparison value is given, so the current value of usuarioInstance's field 0 is
			' compared, against the unaliased Usuario table of the join. usuarioInstance must not
			' be Nothing, because its Fields are read here. Example: a user whose field 0 holds 7
			' yields the groups linked to user 7 through UsuarioUsuarioGrupo.
			filterToUse.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(usuarioInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))

			'  Get the Entities.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filterToUse, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in a collection of entities which are related via a relation of type 'm:n' with the passed in Entity. It uses an Entity collection (entities can be of different type, subtypes of the passed type) as a filter on the entities to load. </summary>
		''' <param name="containingTransaction">The transaction object to use for the action, if the actions have to be part of a transaction</param>
		''' <param name="collectionToFill">Collection to fill with the entity data retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements the DataTable, and subsequently the collections passed in, can contain. This value overrules the value set in CollectionToFill.SortClauses, which it basicly overwrites with the value supplied by this parameter</param>
		''' <param name="sortClauses">The sort clauses, which indicate the result sort order of the collection to fill. If a pagesize is specified and the sortClauses are specified as well, the result returned will be the last page of the collection. If sort expressions are specified in CollectionToFill.SortClauses (field CollectionToFill.SortExpression) this parameter will be ignored.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when creating instances of entities when inflating the entity collection.</param>
		''' <param name="usuarioInstance">Entity to base the retrieval on.</param>
		''' <param name="prefetchPathToUse">Eager loading specification to use.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overloads Function GetMultiUsingUsuarioCollectionViaUsuarioUsuarioGrupo(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			'  Create a filter object
			Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioGrupoEntity)

			' This is the same join chain as the paged overload. The alias "UsuarioUsuarioGrupo_"
			' must stay identical here and on the next relation.
			Dim relations As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			relations.Add(CysaTo.EntityClasses.UsuarioGrupoEntity.Relations.UsuarioUsuarioGrupoEntityUsingIdusuarioGrupo, "UsuarioUsuarioGrupo_")
			' The start alias matches the end alias above, so Usuario is reached through that same
			' link-table join. Usuario itself stays unaliased so that the filter below can refer
			' to it.
			relations.Add(CysaTo.EntityClasses.UsuarioUsuarioGrupoEntity.Relations.UsuarioEntityUsingIdusuario, "UsuarioUsuarioGrupo_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)

			'  Create an additional filter
			Dim filterToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' The filter rule is the same as in the paged overload: the value comes from
			' usuarioInstance's field 0, and Nothing is not allowed. Instead of a page, this
			' overload returns all matching groups, with related entities loaded as
			' prefetchPathToUse specifies.
			filterToUse.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(usuarioInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))

			'  Get the Entities.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filterToUse, relations, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in a collection of entities which are related via a relation of type 'm:n' with the passed in Entity. It uses an Entity collection (entities can be of different type, subtypes of the passed type) as a filter on the entities to load. </summary>
		''' <param name="containingTransaction">The transaction object to use for the action, if the actions have to be part of a transaction</param>
		''' <param name="collectionToFill">Collection to fill with the entity data retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements the DataTable, and subsequently the collections passed in, can contain. This value overrules the value set in CollectionToFill.SortClauses, which it basicly overwrites with the value supplied by this parameter</param>
		''' <param name="sortClauses">The sort clauses, which indicate the result sort order of the collection to fill. If a pagesize is specified and the sortClauses are specified as well, the result returned will be the last page of the collection. If sort expressions are specified in CollectionToFill.SortClauses (field CollectionToFill.SortExpression) this parameter will be ignored.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when creating instances of entities when inflating the entity collection.</param>
		''' <param name="usuarioPermisoInstance">Entity to base the retrieval on.</param>
		''' <param name="pageNumber">Page number to retrieve</param>
		''' <param name="pageSize">Page Size of the result page</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overloads Function GetMultiUsingUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal usuarioPermisoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			'  Create a filter object
			Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioGrupoEntity)

			Dim relations As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			' The joins run UsuarioGrupo to UsuarioGrupoUsuarioPermiso to UsuarioPermiso. The link
			' table takes the alias "UsuarioGrupoUsuarioPermiso_" here.
			relations.Add(CysaTo.EntityClasses.UsuarioGrupoEntity.Relations.UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioGrupo, "UsuarioGrupoUsuarioPermiso_")
			' This reuses the link-table alias as its start, so the join to UsuarioPermiso hangs
			' off that same link row. The two aliases must change together.
			relations.Add(CysaTo.EntityClasses.UsuarioGrupoUsuarioPermisoEntity.Relations.UsuarioPermisoEntityUsingIdusuarioPermiso, "UsuarioGrupoUsuarioPermiso_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)

			'  Create an additional filter
			Dim filterToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' The value compared is the current value of usuarioPermisoInstance's field 0, against
			' the unaliased UsuarioPermiso table. Example: a permission whose field 0 holds 12
			' returns every group granted permission 12. usuarioPermisoInstance must not be
			' Nothing.
			filterToUse.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(usuarioPermisoInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))

			'  Get the Entities.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filterToUse, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in a collection of entities which are related via a relation of type 'm:n' with the passed in Entity. It uses an Entity collection (entities can be of different type, subtypes of the passed type) as a filter on the entities to load. </summary>
		''' <param name="containingTransaction">The transaction object to use for the action, if the actions have to be part of a transaction</param>
		''' <param name="collectionToFill">Collection to fill with the entity data retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements the DataTable, and subsequently the collections passed in, can contain. This value overrules the value set in CollectionToFill.SortClauses, which it basicly overwrites with the value supplied by this parameter</param>
		''' <param name="sortClauses">The sort clauses, which indicate the result sort order of the collection to fill. If a pagesize is specified and the sortClauses are specified as well, the result returned will be the last page of the collection. If sort expressions are specified in CollectionToFill.SortClauses (field CollectionToFill.SortExpression) this parameter will be ignored.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when creating instances of entities when inflating the entity collection.</param>
		''' <param name="usuarioPermisoInstance">Entity to base the retrieval on.</param>
		''' <param name="prefetchPathToUse">Eager loading specification to use.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overloads Function GetMultiUsingUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal usuarioPermisoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			'  Create a filter object
			Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioGrupoEntity)

			Dim relations As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			' The join chain and alias are the same as in the paged overload. The link table is
			' aliased "UsuarioGrupoUsuarioPermiso_" on both relations.
			relations.Add(CysaTo.EntityClasses.UsuarioGrupoEntity.Relations.UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioGrupo, "UsuarioGrupoUsuarioPermiso_")
			relations.Add(CysaTo.EntityClasses.UsuarioGrupoUsuarioPermisoEntity.Relations.UsuarioPermisoEntityUsingIdusuarioPermiso, "UsuarioGrupoUsuarioPermiso_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)

			'  Create an additional filter
			Dim filterToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			' Same rule: the filter value is taken from field 0 of usuarioPermisoInstance, which
			' must not be Nothing. Without paging, every matching group is returned, limited only
			' by maxNumberOfItemsToReturn.
			filterToUse.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(usuarioPermisoInstance.Fields(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal))

			'  Get the Entities.
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filterToUse, relations, prefetchPathToUse)
		End Function


		#Region "Custom DAO code"

		#End Region

		#Region "DaoBase-wrapper methods"
		''' <summary>
		''' Connection choice is delegated to DbUtils with the caller's transaction passed along.
		''' This keeps connection resolution the same across every DAO of this layer.
		''' </summary>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As IDbConnection
			Return CysaTo.HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>
		''' Data adapters are created centrally by DbUtils rather than in each DAO.
		''' </summary>
		Protected Overrides Function CreateDataAdapter() As Common.DbDataAdapter
			Return CysaTo.HelperClasses.DbUtils.CreateDataAdapter()
		End Function

		#End Region

	End Class

End Namespace
