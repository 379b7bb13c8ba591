Imports System
Imports System.Data
Imports System.Data.Common
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses

Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace DaoClasses


	''' <summary>
	''' DAO class for the table UsuarioGrupoUsuarioPermiso and its related entities in a 1:1/M:1/M:N relation
	''' </summary>
	Public Class UsuarioGrupoUsuarioPermisoDAO
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.DaoBase

		''' <summary>Constructor.</summary>
		Public Sub New()
			' Wires this DAO to the SQL Server query engine for the link entity. The entity name
			' and the factory must both refer to UsuarioGrupoUsuarioPermisoEntity.
			MyBase.New(CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioGrupoUsuarioPermisoEntity", New UsuarioGrupoUsuarioPermisoEntityFactory())
		End Sub

		''' <summary>Internal constructor. Used by inherited DAO classes so dependencies can be injected.</summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider, ByVal dqeToUse As SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase, ByVal typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			' Dependencies go unchanged to DaoBase so that subclasses can swap the query engine or
			' factory.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub


		''' <summary>Retrieves in a collection of entities the entities which match the passed foreign key entities and the optional extra filter.</summary>
		''' <param name="containingTransaction">The transaction object to use for the action, if the actions have to be part of a transaction</param>
		''' <param name="collectionToFill">Collection to fill with the entity data retrieved.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of elements the DataTable, and subsequently the collections passed in, can contain. This value overrules the value set in CollectionToFill.SortClauses, which it basicly overwrites with the value supplied by this parameter</param>
		''' <param name="sortClauses">The sort clauses, which indicate the result sort order of the collection to fill. If a pagesize is specified and the sortClauses are specified as well, the result returned will be the last page of the collection. If sort expressions are specified in CollectionToFill.SortClauses (field CollectionToFill.SortExpression) this parameter will be ignored.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when creating instances of entities when inflating the entity collection.</param>
		''' <param name="Filter">An optional extra filter, added with AND to the foreign key filter. Ignored when Nothing.</param>
		''' <param name="usuarioGrupoInstance">FK to UsuarioGrupo.idusuarioGrupo </param>
		''' <param name="usuarioPermisoInstance">FK to UsuarioPermiso.idusuarioPermiso </param>
		''' <param name="pageNumber">Page number to retrieve</param>
		''' <param name="pageSize">Page Size of the result page</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overloads Function GetMulti(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal collectionToFill As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression, ByVal usuarioGrupoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal usuarioPermisoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The factory is stored on the DAO instance. It stays in effect for later calls on the
			' same instance until it is set again.
			MyBase.EntityFactoryToUse = entityFactoryToUse

			'  Create a filter object
			Dim fieldsToFetch As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioGrupoUsuarioPermisoEntity)
			' Foreign-key conditions come first, built from fieldsToFetch so they compare columns
			' of the link table. Each instance left as Nothing adds no condition. If both are
			' Nothing and Filter is Nothing, every link row is eligible, bounded only by
			' maxNumberOfItemsToReturn and paging.
			Dim selectFilterToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = CreateFilterUsingForeignKeys(usuarioGrupoInstance, usuarioPermisoInstance, fieldsToFetch)

			' The extra filter is joined with AND, so it can only narrow the foreign-key result,
			' never widen it.
			If Not Filter Is Nothing Then
				selectFilterToUse.AddWithAnd(Filter)
			End If

			'  Get the Entities.
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, selectFilterToUse, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves in a DataTable the resultset of the passed parameters. </summary>
		''' <param name='maxNumberOfItemsToReturn'>The maximum number of elements the datatable can contain.</param>
		''' <param name='sortClauses'>The sort clauses, which indicate the result sort order of the DataTable</param>
		''' <param name='selectFilter'>The select filter, which indicates what rows from the DB should be returned, eventually including related entity data. If no relations have to be followed the filter should contain a predicate expression. If no filter is present a default empty PredicateExpression should be passed.</param>
		''' <param name='relations'>The set of relations to walk to construct to total query.</param>
		''' <param name='pageNumber'>Page number to retrieve</param>
		''' <param name='pageSize'>Page Size of the result page</param>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' This is a pass-through to DaoBase. Relations must be supplied by the caller if the
			' filter touches UsuarioGrupo or UsuarioPermiso columns.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Deletes entities which are related by means of the foreign key fields of entity UsuarioGrupoUsuarioPermiso through the relation of UsuarioGrupoUsuarioPermiso to UsuarioGrupo. This is a multi-statement delete</summary>
		''' <param name="containingTransaction">The transaction to start the deletes in</param>
		''' <param name="usuarioGrupoInstance">FK to UsuarioGrupo.idusuarioGrupo </param>
		''' <param name="usuarioPermisoInstance">FK to UsuarioPermiso.idusuarioPermiso </param>
		''' <returns>The amount of objects deleted.</returns>
		Public Overloads Function DeleteMulti(ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal usuarioGrupoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal usuarioPermisoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Integer
			'  Create a filter
			Dim entityFields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioGrupoUsuarioPermisoEntity)
			' Each non-Nothing instance adds an equality on its key, and the conditions are
			' combined with AND. Example: passing only group 3 deletes every link of group 3,
			' whatever the permission. Passing both instances as Nothing gives an empty filter, so
			' the delete is not restricted to any group or permission.
			Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = CreateFilterUsingForeignKeys(usuarioGrupoInstance, usuarioPermisoInstance, entityFields)

			'  Delete all entities which belong to the passed PK values.
			Return MyBase.DeleteMulti(containingTransaction, filter)
		End Function

		''' <summary>Updates entities, based on the FK values as passed in the oldValue entity, into the new FK values, as found in newValues. This is a multi-statement update. </summary>
		''' <param name="entityWithNewValues">Entity with new FK values in its fields. All not defaulted fields have to be set with a value.</param>
		''' <param name="containingTransaction">The transaction to start the updates in</param>
		''' <param name="usuarioGrupoInstance">FK to UsuarioGrupo.idusuarioGrupo </param>
		''' <param name="usuarioPermisoInstance">FK to UsuarioPermiso.idusuarioPermiso </param>
		''' <returns>The amount of objects updated.</returns>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal containingTransaction As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal usuarioGrupoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal usuarioPermisoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Integer
			'  Create a filter
			Dim entityFields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioGrupoUsuarioPermisoEntity)
			' This uses the same filter rules as DeleteMulti. Every link row matching the given
			' keys receives the values set in entityWithNewValues. With both instances Nothing,
			' the match covers every row.
			Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = CreateFilterUsingForeignKeys(usuarioGrupoInstance, usuarioPermisoInstance, entityFields)

			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filter)
		End Function


		#Region "Custom DAO code"

		#End Region

		#Region "DaoBase-wrapper methods"
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As IDbConnection
			' Connection choice is delegated to DbUtils with the caller's transaction, the same as
			' the other DAOs of this layer.
			Return CysaTo.HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		Protected Overrides Function CreateDataAdapter() As Common.DbDataAdapter
			' The adapter comes from DbUtils, as in the other DAOs.
			Return CysaTo.HelperClasses.DbUtils.CreateDataAdapter()
		End Function

		#End Region

		#Region "Utility functions"
		''' <summary>Creates the filter (Predicate expression) on the FK fields so the References are honored. Shouldn't be used directly to fetch the data but can be used to e.g. delete or update in an existing transaction. </summary>
		''' <param name="usuarioGrupoInstance">FK to UsuarioGrupo.idusuarioGrupo </param>
		''' <param name="usuarioPermisoInstance">FK to UsuarioPermiso.idusuarioPermiso </param>
		''' <param name="fieldsToReturn">The fields to reutrn during a fetch. When used to Fetch, these are the base fields on which the fetch is based.</param>
		''' <returns>A Predicate Expression with the filter to apply. </returns>
		Private Function CreateFilterUsingForeignKeys(ByVal usuarioGrupoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal usuarioPermisoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal fieldsToReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression
			' The expression starts empty, and conditions added with Add are combined with AND.
			' Passing both instances therefore selects only the link between that one group and
			' that one permission.
			Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
			If (Not usuarioGrupoInstance Is Nothing) Then
				' Index 0 is taken to be the group key column of the link entity. The index
				' follows the entity's field order and must change if that order changes. The
				' CType cast throws InvalidCastException if the instance is not a
				' UsuarioGrupoEntity.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(fieldsToReturn(0), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, CType(usuarioGrupoInstance, CysaTo.EntityClasses.UsuarioGrupoEntity).IdusuarioGrupo))
			End If
			If (Not usuarioPermisoInstance Is Nothing) Then
				' Index 1 is taken to be the permission key column. The cast requires a
				' UsuarioPermisoEntity, and any other entity type throws InvalidCastException.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(fieldsToReturn(1), SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, CType(usuarioPermisoInstance, CysaTo.EntityClasses.UsuarioPermisoEntity).IdusuarioPermiso))
			End If
			Return filter
		End Function
		#End Region


	End Class

End Namespace
