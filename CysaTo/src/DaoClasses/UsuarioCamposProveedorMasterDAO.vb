Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic

Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses
Imports CysaTo.RelationClasses

Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace DaoClasses
	''' <summary>Class which is used to execute dynamic, not prefetch optimized queries on the UsuarioCamposProveedorMaster table.</summary>
	Public Class UsuarioCamposProveedorMasterDAO
		Inherits DaoBase

		''' <summary>
		''' CTor
		''' </summary>
		Public Sub New()
			' Each instance builds its own SQL Server query engine. The entity name string and the
			' factory must name the same entity, because the base uses both to build and
			' materialize rows of this table.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioCamposProveedorMasterEntity", New CysaTo.FactoryClasses.UsuarioCamposProveedorMasterEntityFactory())
		End Sub

		''' <summary>
		''' CTor. Constructs a new DAO instance using the specified parameters. To be used by derived classes.
		''' </summary>
		''' <param name="inheritanceInfoProviderToUse">The inheritance info provider to use for determining relations and field's.</param>
		''' <param name="dqeToUse">The DynamicQueryEngine instance to use for queries.</param>
		''' <param name="typeOfInheritance">The hierarchy type to use. Specific DQE's don't always have the same support for the different hierarchy types</param>
		''' <param name="entityName">Name of the entity.</param>
		''' <param name="entityFactory">The entity factory.</param>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' Lets a derived class in this assembly pass its own query engine, hierarchy type,
			' entity name or factory instead of the fixed ones above.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub


		''' <summary>Retrieves entities of type 'UsuarioCamposProveedorMasterEntity' using a relation of type 'n:1'</summary>
		''' <param name="containingTransaction">A transaction object in which the action can take place or Nothing if it's not part of a transaction.</param>
		''' <param name="collectionToFill">collection to fill</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, if any.</param>
		''' <param name="entityFactoryToUse">Factory to use when creating new entities</param>
		''' <param name="Filter">Optional extra filter to be applied for the fetch, can be Nothing</param>
		''' <param name="empresaInstance">Referenced instance of type 'Empresa'. This instance is used as the filter value.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <remarks>The funcion Refresh() can be called to fill an entire collection with the defined fetch query in one call.
		''' <br><br>
		''' -- See "LLBLGenPro_Runtime_Framework.chm, Section Paging", for a description of paging, how to use paging etc, resultset paging.<br>
		''' -- See "LLBLGenPro_Runtime_Framework.chm, Section How to define custom queries for DynamicLists", for a description of DynamicLists.<br>
		''' -- See "LLBLGenPro_Runtime_Framework.chm, Section How to detect if a created instance is already present in the pool", for a description of
		''' how to detect if an instance of an entity is already in the pool<br>
		''' </remarks>
		Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The caller's factory is set on the base before the fetch so the fetched rows are
			' built with it. The assignment stays on this instance for later calls.
			MyBase.EntityFactoryToUse = entityFactoryToUse
			' create a relation set with the additional join relations.
			Dim relationsToExecute As IRelationCollection = Nothing
			' Field set of this entity. It is used only to pick the company foreign-key column by
			' position.
			Dim fieldsToSelect As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioCamposProveedorMasterEntity)

			' Create the filter based on the foreign key fields in the other entity side, but add the extra filter.
			Dim filterInstance As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, fieldsToSelect)
			' The extra filter is joined with AND, so it can only narrow the company filter. With
			' empresaInstance Nothing the extra filter is the only restriction, and with both
			' Nothing the fetch is unfiltered.
			If Not (Filter Is Nothing) Then
				filterInstance.AddWithAnd(Filter)
			End If

			' No relations are passed because the company filter reads this table's own column, so
			' no join is needed. pageNumber and pageSize go to the base paging unchanged.
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, filterInstance, relationsToExecute, Nothing, Nothing, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves the data from the persistent medium which each property value list in the property value matrix, using the filter and the relations specified, which will be filled with
		''' data retrieved from the persistent medium specified. This function is used for scalar queries</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, if any.</param>
		''' <param name="selectFilter">The select filter to use.</param>
		''' <returns>Filled data table.</returns>
		''' <remarks>Used to retrieve raw data, not entity objects. Used for htmllist databinding and e.g. summary queries.
		''' <br><br>See "LLBLGenPro_Runtime_Framework.chm, Section How to define custom queries for DynamicLists", for a description of DynamicLists.</remarks>
		Public Overridable Shadows Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' Shadows hides the base member by name, so a call made through a variable typed as
			' DaoBase does not reach this method.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		Public Function GetMultiUsingProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance as IEntity,ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean	

			' create a relation set with the additional join relations.
			Dim relationsToExecute As RelationCollection = Nothing
			Dim fieldsToSelect As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioCamposProveedorMasterEntity)
			Dim filter As IPredicateExpression = Nothing

			' Two joins: master to link table, then link table to Proveedor. The link side of the
			' second join reuses the alias of the first, so both joins refer to the same link
			' rows. The Proveedor side has no alias.
			relationsToExecute = New RelationCollection()
			relationsToExecute.Add(UsuarioCamposProveedorMasterEntity.Relations.UsuarioCamposProveedorMasterProveedorEntityUsingIdusuarioCamposProveedorMaster, "UsuarioCamposProveedorMasterProveedor_")
			relationsToExecute.Add(UsuarioCamposProveedorMasterProveedorEntity.Relations.ProveedorEntityUsingIdproveedor, "UsuarioCamposProveedorMasterProveedor_", String.Empty, JoinHint.None)

			filter = New PredicateExpression()
			' The two-argument predicate compares against the value the field already holds.
			' proveedorInstance must therefore not be Nothing, and its first field must carry the
			' key to match.
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relationsToExecute, pageNumber, pageSize)
		End Function

		Public Function GetMultiUsingProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance as IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' create a relation set with the additional join relations.
			Dim relationsToExecute As RelationCollection = Nothing
			Dim fieldsToSelect As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioCamposProveedorMasterEntity)
			Dim filter As IPredicateExpression = Nothing

			relationsToExecute = New RelationCollection()
			relationsToExecute.Add(UsuarioCamposProveedorMasterEntity.Relations.UsuarioCamposProveedorMasterProveedorEntityUsingIdusuarioCamposProveedorMaster, "UsuarioCamposProveedorMasterProveedor_")
			relationsToExecute.Add(UsuarioCamposProveedorMasterProveedorEntity.Relations.ProveedorEntityUsingIdproveedor, "UsuarioCamposProveedorMasterProveedor_", String.Empty, JoinHint.None)

			filter = New PredicateExpression()
			' Same filter as the paged overload, so proveedorInstance must not be Nothing here
			' either.
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))
			' No GetMulti overload in this class takes a prefetch path, so this call binds to the
			' inherited one. No paging arguments are passed.
			Return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relationsToExecute, prefetchPathToUse)
		End Function


		Public Overloads Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal empresaInstance as IEntity) As Integer
			Dim deleteRestriction As IPredicateExpression = Nothing
			Dim fieldsToSelect As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioCamposProveedorMasterEntity)

			' When empresaInstance is Nothing the restriction is empty, so the delete is then not
			' limited to one company.
			deleteRestriction = CreateFilterUsingForeignKeys(empresaInstance, fieldsToSelect)

			Return MyBase.DeleteMulti(containingTransaction, deleteRestriction)
		End Function

		Public Overloads Function UpdateMulti(ByVal entityWithNewValues as IEntity, ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity) As Integer
			Dim fieldsToSelect As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioCamposProveedorMasterEntity)
			' Same rule as the delete: with empresaInstance Nothing the update is not limited to
			' one company.
			Dim updateRestriction As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, fieldsToSelect)

			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, updateRestriction)
		End Function

		''' <summary>
		''' Determines the connection to use. If transactionToUse is filled, it will use the connection present there, otherwise it will create a new
		''' connection for that transaction object.
		''' </summary>
		''' <param name="transactionToUse">If filled, the transaction to use. The connection used will be the connection available in that transaction
		''' </param>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' All DAOs share one place that decides between the transaction's connection and a new
			' one.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>
		''' Creates a new DataAdapter object, ready to use.
		''' </summary>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' The adapter comes from the shared helper so every DAO uses the same provider.
			Return DbUtils.CreateDataAdapter()
		End Function


#Region "Upward Filter creation code"

		''' <summary>
		''' Creates a new filter which will filter out entities based on the values of the fields referenced in a relation to other entity types.
    ''' </summary>
    ''' <param name="empresaInstance">Instance of an 'Empresa'the fields in this entity refer to. The fields in the current entity are filtered based on the
    ''' value of the referenced field.</param><param name="fieldsToReturn">The fields to return. These define the foreign key fields.</param>
		Private Function CreateFilterUsingForeignKeys(ByVal empresaInstance as IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' Callers rely on getting an expression back even when empresaInstance is Nothing.
			' They add to it or pass it on without a null check.
			Dim toReturn As New PredicateExpression()

			If Not (empresaInstance Is Nothing) Then
				' Index 1 of this entity's fields is taken as the company foreign key, so
				' reordering the entity's fields changes which column is compared. DirectCast
				' throws InvalidCastException for any instance that is not an EmpresaEntity.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(empresaInstance, EmpresaEntity).Idempresa))
			End If

			Return toReturn

		End Function

#End Region

	End Class
End Namespace
