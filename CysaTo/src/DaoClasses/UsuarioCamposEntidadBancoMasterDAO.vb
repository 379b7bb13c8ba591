Imports System
Imports System.ComponentModel
Imports System.Data
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.DaoClasses

Namespace DaoClasses
	''' <summary>Concrete DAO Class for entity: UsuarioCamposEntidadBancoMasterEntity. </summary>
	Public Class UsuarioCamposEntidadBancoMasterDAO
	Inherits DaoBase

#Region "Class Constructor"

		''' <summary>CTor</summary>
		Public Sub New()
            ' The entity name and the factory passed here must describe the same entity. The SQL
            ' Server engine fixes the SQL dialect.
            MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioCamposEntidadBancoMasterEntity", New UsuarioCamposEntidadBancoMasterEntityFactory())
		End Sub

        ''' <summary>Special CTor for hierarchical types / inheritance</summary>
        Friend Sub New(ByVal inheritanceInfoProviderToUse As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider, ByVal dqeToUse As SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase, ByVal typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, ByVal entityName As System.String, ByVal entityFactory As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
            MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
        End Sub
#End Region

#Region "Standard DAO methods (split in partial classes if needed)"

#Region "Generated DAO code"

		''' <summary>Retrieves in the calling UsuarioCamposEntidadBancoMasterCollection object (which is mandatory) all entities which have the specified related entity. </summary>
		''' <param name="containingTransaction">The transaction object to use for the retrieval. Can be null.</param>
		''' <param name="collectionToFill">IEntityCollection to fill with the entities retrieved. Will be cleared before the fetch proceeds.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. Default is 0 (all)</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of this query. If not set, no sort operation will take place</param>
		''' <param name="entityFactoryToUse">Factory to use to create the instance(s) of the entity(ies) to retrieve</param>
		''' <param name="Filter">Extra custom filter which is appended to the filter generated using the other parameters</param>
		''' <param name="empresaInstance">EmpresaEntity instance to filter on. Can be null.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		''' <remarks>If used with large tables, allways try to supply a filter to filter on. Otherwise, the query will return a large amount of data.</remarks>
		Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Set before the fetch so the rows are built with the caller's factory.
			Me.EntityFactoryToUse = entityFactoryToUse
			Dim fieldsInResultset As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEntidadBancoMasterEntity)

            Dim toFetchUsingFilter As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, fieldsInResultset)

			If Filter IsNot Nothing Then
				' The caller's Filter is AND-ed onto the company predicate, so it can only narrow
				' it.
				toFetchUsingFilter.AddWithAnd(Filter)
			End If

            ' No relations are passed, so Filter may only reference this entity's own fields.
            ' Filters through the linking table go through
            ' GetMultiUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.
            Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, toFetchUsingFilter, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves the entities which match the specified filter into a DataTable.</summary>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' Unlike GetMulti, this method accepts relations, so selectFilter may reference
			' entities joined through that collection.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves in the calling UsuarioCamposEntidadBancoMasterCollection object (which is mandatory) all entities which are related to the specified EntidadEntity through UsuarioCamposEntidadBancoMasterEntidad.</summary>
		''' <param name="containingTransaction">The transaction object to use for the retrieval. Can be null.</param>
		''' <param name="collectionToFill">IEntityCollection to fill with the entities retrieved. Will be cleared before the fetch proceeds.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. Default is 0 (all)</param>
		''' <param name="sortClauses">Sort clauses to supply to sort the returned elements on </param>
		''' <param name="entityFactoryToUse">Factory to use to create the instance(s) of the entity(ies) to retrieve</param>
		''' <param name="entidadInstance">Instance which is used as filter instance</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsInResultset As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEntidadBancoMasterEntity)
			Dim relations As RelationCollection = new RelationCollection
			' The linking table is given the alias "UsuarioCamposEntidadBancoMasterEntidad_". The
			' next relation must reuse that exact string as its start alias, or the two joins do
			' not connect.
			relations.Add(UsuarioCamposEntidadBancoMasterEntity.Relations.UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdusuarioCamposEntidadBancoMaster, "UsuarioCamposEntidadBancoMasterEntidad_")
			' The Entidad end is joined with an empty alias, which is why the unaliased field of
			' entidadInstance in the predicate below binds to it. Giving this end an alias would
			' leave that predicate pointing at a table that is not joined.
			relations.Add(UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.EntidadEntityUsingIdentidad, "UsuarioCamposEntidadBancoMasterEntidad_", String.Empty, JoinHint.None)

			Dim filterEntity As IPredicateExpression = new PredicateExpression
			' No value is passed, so the predicate compares against the current value of the first
			' field of entidadInstance, which must be set before the call. entidadInstance must
			' not be Nothing, because its Fields are read directly.
			filterEntity.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' The base overload receives the relations, so the join through the linking table
			' becomes part of the query. The caller's factory is passed straight through rather
			' than stored on the DAO.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filterEntity, relations, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in the calling UsuarioCamposEntidadBancoMasterCollection object (which is mandatory) all entities which are related to the specified EntidadEntity through UsuarioCamposEntidadBancoMasterEntidad.</summary>
		''' <param name="containingTransaction">The transaction object to use for the retrieval. Can be null.</param>
		''' <param name="collectionToFill">IEntityCollection to fill with the entities retrieved. Will be cleared before the fetch proceeds.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. Default is 0 (all)</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of this query. If not set, no sort operation will take place</param>
		''' <param name="entityFactoryToUse">Factory to use to create the instance(s) of the entity(ies) to retrieve</param>
		''' <param name="entidadInstance">Instance which is used as filter instance</param>
		''' <param name="prefetchPathToUse">The prefetch path to use.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsInResultset As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEntidadBancoMasterEntity)
			Dim relations As RelationCollection = new RelationCollection
			relations.Add(UsuarioCamposEntidadBancoMasterEntity.Relations.UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdusuarioCamposEntidadBancoMaster, "UsuarioCamposEntidadBancoMasterEntidad_")
			relations.Add(UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.EntidadEntityUsingIdentidad, "UsuarioCamposEntidadBancoMasterEntidad_", String.Empty, JoinHint.None)

			Dim filterEntity As IPredicateExpression = new PredicateExpression
			' The same precondition holds as in the paged overload: entidadInstance is required,
			' and its first field supplies the compared value.
			filterEntity.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' This overload takes a prefetch path instead of paging, so all matching rows are
			' returned unless maxNumberOfItemsToReturn limits them.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filterEntity, relations, prefetchPathToUse)
		End Function

		''' <summary>Deletes the entities which are related to the specified entity from the persistent storage.</summary>
		''' <param name="containingTransaction">The transaction object to use for the deletion. Can be null.</param>
		''' <param name="empresaInstance">EmpresaEntity instance to filter on. Can be null.</param>
		''' <returns>The amount of rows affected.</returns>
		Public Overloads Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity) As Integer
			Dim toFetchUsingFilter As IPredicateExpression
			Dim fieldsInResultset As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEntidadBancoMasterEntity)

			' Without empresaInstance the delete is not narrowed to a company.
			toFetchUsingFilter = CreateFilterUsingForeignKeys(empresaInstance, fieldsInResultset)
			' Delete Multi
			Return MyBase.DeleteMulti(containingTransaction, toFetchUsingFilter)
		End Function

		''' <summary>Updates the affected entities in the DB with the values in the passed in entity. All affected entities will be updated on the fields which have changed in the passed in entity. Any field which has its IsChanged flag set to false will not be updated. All affected entities are updated using the same values.</summary>
		''' <param name="entityWithNewValues">Entity with to-be-new values for the entities to update. Its IsMultiUpdateable property dictates which fields are used as the new values. Only fields with IsMultiUpdateable set to true are used. How many fields are updated depend on the value of the WillUpdateOnlyChangedFields property.</param>
		''' <param name="containingTransaction">The transaction object to use for the update. Can be null.</param>
		''' <param name="empresaInstance">EmpresaEntity instance to filter on. Can be null.</param>
		''' <returns>The amount of rows affected.</returns>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity) As Integer
			Dim fieldsInResultset As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEntidadBancoMasterEntity)
			' Without empresaInstance the update is not narrowed to a company, and all affected
			' rows get the same values.
			Dim toFetchUsingFilter As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, fieldsInResultset)

			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, toFetchUsingFilter)
		End Function


		''' <summary>Determines the connection to use. Will return the connection object contained in the passed in transaction object if it's not null.</summary>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a DbDataAdapter object and returns it.</summary>
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function

		''' <summary>Creates the filter to use for a fetch for this DAO for this entity type, using the foreign key/primary keys found in the entities specified</summary>
		Private Function CreateFilterUsingForeignKeys (ByVal empresaInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' With empresaInstance Nothing the expression stays empty and restricts nothing.
			Dim toReturn As IPredicateExpression = New PredicateExpression()
			If empresaInstance IsNot Nothing
				' Here the company key is compared with field index 1, not 0. The index follows
				' this entity's own field order and must stay in step with it. An argument that is
				' not an EmpresaEntity throws InvalidCastException.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(empresaInstance, EmpresaEntity).Idempresa))
			End If
			Return toReturn
		End Function


#End Region

#End Region

	End Class
End Namespace
