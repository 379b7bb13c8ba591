Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.EntityClasses

Namespace DaoClasses
	''' <summary>
	''' Data access class for entity-set: Apunte
	''' </summary>
	Public Class ApunteDAO
		Inherits DaoBase
		''' <summary>
		''' CTor. Creates a DAO for the entity 'Apunte' without inheritance hierarchy.
		''' </summary>
		Public Sub New()
			' There is no inheritance hierarchy, so rows are built only as ApunteEntity by
			' ApunteEntityFactory. The name string and the factory must keep naming the same
			' entity.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(),
					   New DynamicQueryEngine(),
					   InheritanceHierarchyType.None,
					   "ApunteEntity",
					   New ApunteEntityFactory())
		End Sub
		''' <summary>
		''' CTor which is used during Linq / QuerySpec queries through the unit of work. 
		''' </summary>
		''' <param name="inheritanceInfoProviderToUse"></param>
		''' <param name="dqeToUse"></param>
		''' <param name="typeOfInheritance">Type of inheritance.</param>
		''' <param name="entityName">Name of the entity.</param>
		''' <param name="entityFactory">The entity factory to use.</param>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' Passes every collaborator through unchanged. The caller supplies the query engine
			' and factory in place of the defaults the parameterless constructor uses.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

#Region "Custom DAO code"
		
#End Region

		''' <summary>Retrieves in the calling ApunteCollection object of type 'Apunte', those entities which are related to the passed in entities.</summary>
		''' <param name="containingTransaction">The transaction object to use for executing the query inside a transaction, or null if the query has to be executed outside of a transaction.</param>
		''' <param name="collectionToFill">Collection that needs to be filled with the entities.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="entityFactoryToUse">Entity factory to use.</param>
		''' <param name="Filter">Extra filter to limit the resultset, can be Nothing.</param>
		''' <param name="apunteEstatusInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="apunteTipoInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="clienteInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="empresaInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="entidadOrigenInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="entidadDestinoInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="importacionInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="planInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="proveedorInstance">EntityInstance to which the related entities have to be retrieved</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal apunteEstatusInstance As IEntity, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadOrigenInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal importacionInstance As IEntity, ByVal planInstance As IEntity, ByVal proveedorInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The factory is stored on the DAO, not passed down with this call, so it stays in
			' effect for any later call on this same instance.
			MyBase.EntityFactoryToUse = entityFactoryToUse
			' This is a fresh field set for Apunte. CreateFilterUsingForeignKeys picks columns
			' from it by position, so the indexes used there refer to this set.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteEntity)
			' Only instances that are not Nothing become predicates. With all nine Nothing the
			' expression is empty and does not narrow the fetch.
			Dim filterForFKs As IPredicateExpression = CreateFilterUsingForeignKeys(apunteEstatusInstance, apunteTipoInstance, clienteInstance, empresaInstance, entidadOrigenInstance, entidadDestinoInstance, importacionInstance, planInstance, proveedorInstance, fields)
			' The caller's filter is joined with AND, so it can only narrow the related-entity
			' filter, never widen it.
			If Not Filter Is Nothing Then
				filterForFKs.AddWithAnd(Filter)
			End If
			' The combined expression is the only filter handed to the base. The page number and
			' size go through unchanged.
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, filterForFKs, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves the data from the persistent storage into a new DataTable object. Uses no dataadapter.
		'''</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. Pass 0 for no upper limit.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. Pass Nothing if no sorting is required.</param>
		''' <param name="selectFilter">Predicate to filter the entities to load. Pass Nothing for no filter.</param>
		''' <param name="relations">Set of relations to traverse to end up with the entities to fetch.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' Unlike GetMulti, no foreign-key filter is built here. The selectFilter and relations
			' reach the base exactly as given.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function
		

		''' <summary> Removes the sepecified Apunte from the persistent storeage</summary>
		''' <param name="containingTransaction">The transaction to use for deleting inside of a transaction, Nothing if not deleting inside of a transaction.</param>
		''' <param name="apunteEstatusInstance">apunteEstatusInstance</param>
		''' <param name="apunteTipoInstance">apunteTipoInstance</param>
		''' <param name="clienteInstance">clienteInstance</param>
		''' <param name="empresaInstance">empresaInstance</param>
		''' <param name="entidadOrigenInstance">entidadOrigenInstance</param>
		''' <param name="entidadDestinoInstance">entidadDestinoInstance</param>
		''' <param name="importacionInstance">importacionInstance</param>
		''' <param name="planInstance">planInstance</param>
		''' <param name="proveedorInstance">proveedorInstance</param>
		''' <remarks>Deletes entities of type 'Apunte' which are related to the passed in entities.</remarks>
		Public Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal apunteEstatusInstance As IEntity, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadOrigenInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal importacionInstance As IEntity, ByVal planInstance As IEntity, ByVal proveedorInstance As IEntity) As Integer
			Dim toReturn As Integer
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteEntity)
			' With every instance Nothing the filter holds no predicates, so nothing in this
			' method limits which Apunte rows the delete reaches.
			Dim filterForFKs As IPredicateExpression = CreateFilterUsingForeignKeys(apunteEstatusInstance, apunteTipoInstance, clienteInstance, empresaInstance, entidadOrigenInstance, entidadDestinoInstance, importacionInstance, planInstance, proveedorInstance, fields)
			' The count is whatever the base delete reports for this filter, and it is returned
			' untouched.
			toReturn = MyBase.DeleteMulti(containingTransaction, filterForFKs)
			Return toReturn
		End Function


		''' <summary>Updates objects of type 'Apunte' in the persistent storage with a value in newValuesForEntity.</summary>
		''' <param name="entityWithNewValues">entity instance with the actual values to update onto the entities specified by the filter.</param>
		''' <param name="containingTransaction">The transaction to use for updating inside of a transaction, Nothing if not updating inside of a transaction.</param>
		''' <param name="apunteEstatusInstance">apunteEstatusInstance</param>
		''' <param name="apunteTipoInstance">apunteTipoInstance</param>
		''' <param name="clienteInstance">clienteInstance</param>
		''' <param name="empresaInstance">empresaInstance</param>
		''' <param name="entidadOrigenInstance">entidadOrigenInstance</param>
		''' <param name="entidadDestinoInstance">entidadDestinoInstance</param>
		''' <param name="importacionInstance">importacionInstance</param>
		''' <param name="planInstance">planInstance</param>
		''' <param name="proveedorInstance">proveedorInstance</param>
		''' <remarks>Updates entities of type 'Apunte' which are related to the passed in entities.</remarks>
		Public Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal apunteEstatusInstance As IEntity, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadOrigenInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal importacionInstance As IEntity, ByVal planInstance As IEntity, ByVal proveedorInstance As IEntity) As Integer
			Dim toReturn As Integer
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteEntity)
			' This uses the same filter rules as DeleteMulti. Each non-Nothing instance adds an
			' equality test, and with none given this method puts no restriction on the update.
			Dim filterForFKs As IPredicateExpression = CreateFilterUsingForeignKeys(apunteEstatusInstance, apunteTipoInstance, clienteInstance, empresaInstance, entidadOrigenInstance, entidadDestinoInstance, importacionInstance, planInstance, proveedorInstance, fields)
			toReturn = MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filterForFKs)
			Return toReturn
		End Function

		''' <summary>Determines the connection to use.</summary>
		''' <param name="transactionToUse">The transaction to use, if any.</param>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' The transaction, which may be Nothing, is handed to DbUtils, which decides which
			' connection the query runs on.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a new data adapter.</summary>
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			' The adapter is created by DbUtils, so this DAO holds no adapter configuration of its
			' own.
			Return DbUtils.CreateDataAdapter()
		End Function
		
		''' <summary>Creates the filter using foreign keys.</summary>
		''' <param name="apunteEstatusInstance">The apunte estatus instance.</param>
		''' <param name="apunteTipoInstance">The apunte tipo instance.</param>
		''' <param name="clienteInstance">The cliente instance.</param>
		''' <param name="empresaInstance">The empresa instance.</param>
		''' <param name="entidadOrigenInstance">The entidad origen instance.</param>
		''' <param name="entidadDestinoInstance">The entidad destino instance.</param>
		''' <param name="importacionInstance">The importacion instance.</param>
		''' <param name="planInstance">The plan instance.</param>
		''' <param name="proveedorInstance">The proveedor instance.</param>
		''' <param name="fieldsToReturn">The fields which should be returned.</param>
		Private Function CreateFilterUsingForeignKeys(ByVal apunteEstatusInstance As IEntity, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadOrigenInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal importacionInstance As IEntity, ByVal planInstance As IEntity, ByVal proveedorInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' Predicates are added with AND. For example, a cliente with Idcliente 12 and a plan
			' with Idplan 3 give field 6 = 12 AND field 8 = 3. The order of the checks does not
			' change the result.
			Dim toReturn As IPredicateExpression = New PredicateExpression()
			' Each CType throws InvalidCastException when the instance passed is not of the
			' expected entity class.
			If apunteEstatusInstance IsNot Nothing Then
				' Fields are picked by position in the Apunte field set: 4 status, 1 type, 6
				' client, 5 company, 3 origin, 2 destination, 17 import, 8 plan and 7 supplier. If
				' that field order changes, these indexes filter the wrong column.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(4), ComparisonOperator.Equal, CType(apunteEstatusInstance, ApunteEstatusEntity).IdapunteEstatus))
			End If
			If apunteTipoInstance IsNot Nothing Then
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, CType(apunteTipoInstance, ApunteTipoEntity).IdapunteTipo))
			End If
			If clienteInstance IsNot Nothing Then
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(6), ComparisonOperator.Equal, CType(clienteInstance, ClienteEntity).Idcliente))
			End If
			If empresaInstance IsNot Nothing Then
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(5), ComparisonOperator.Equal, CType(empresaInstance, EmpresaEntity).Idempresa))
			End If
			If entidadOrigenInstance IsNot Nothing Then
				' Origin and destination are both EntidadEntity but compare different fields, 3
				' and 2. Passing the same entity for both requires both columns to hold its
				' Identidad.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(3), ComparisonOperator.Equal, CType(entidadOrigenInstance, EntidadEntity).Identidad))
			End If
			If entidadDestinoInstance IsNot Nothing Then
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(2), ComparisonOperator.Equal, CType(entidadDestinoInstance, EntidadEntity).Identidad))
			End If
			If importacionInstance IsNot Nothing Then
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(17), ComparisonOperator.Equal, CType(importacionInstance, ImportacionEntity).IdImportacion))
			End If
			If planInstance IsNot Nothing Then
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(8), ComparisonOperator.Equal, CType(planInstance, PlanEntity).Idplan))
			End If
			If proveedorInstance IsNot Nothing Then
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(7), ComparisonOperator.Equal, CType(proveedorInstance, ProveedorEntity).Idproveedor))
			End If
			' The result is never Nothing. With no instances given, an empty expression is
			' returned.
			Return toReturn
		End Function

		#Region "Included code"

		#End Region

	End Class
End Namespace
