Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer

Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses

Namespace DaoClasses
	''' <summary>
	''' DAO class for the Entity: UsuarioCamposProveedorMasterProveedor. </summary>
	Public Class UsuarioCamposProveedorMasterProveedorDAO
		Inherits DaoBase
		
		Public Sub New()
			' The entity name and the factory must both refer to
			' UsuarioCamposProveedorMasterProveedor. The base class pairs them, and this entity
			' has no inheritance hierarchy.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance, New DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioCamposProveedorMasterProveedorEntity", New UsuarioCamposProveedorMasterProveedorEntityFactory())
		End Sub
		
		#Region "Class property declarations"
		#End Region
		
		''' <summary> CTor, uses custom objects. It will setup the DAO instance to work on a subset of all available fields in the entities</summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
		
		
			Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal proveedorInstance As IEntity, ByVal usuarioCamposProveedorMasterInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
				' This is set before the fetch so the collection is filled through the supplied
				' factory rather than the one given to the constructor.
				Me.EntityFactoryToUse = entityFactoryToUse
				Dim fields As IEntityFields		
				fields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposProveedorMasterProveedorEntity)
				' The key conditions come first and the caller's filter is joined to them with
				' AND. A caller filter can therefore only narrow the rows matched by the key
				' instances, never widen them.
				Dim filterUsingFKs As IPredicateExpression = CreateFilterUsingForeignKeys(proveedorInstance, usuarioCamposProveedorMasterInstance, fields)
				If Filter IsNot Nothing Then
					filterUsingFKs.AddWithAnd(Filter)
				End If
				' No relations are passed, so Filter may only reference fields of this entity.
				Return PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, filterUsingFKs, Nothing, Nothing, Nothing, pageNumber, pageSize)
			End Function

			''' <summary>Performs the resultset retrieval for a typed resultset</summary>
			''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
			''' <param name="sortClauses">An SortClauses object instance with sort clauses, which determine the order of elements in the resultset.
			''' If NULL is supplied for this value, no sorting will be applied to the query. The code implementing the query to fetch the resultset has to deal with a Nothing value.</param>
			''' <param name="selectFilter">A filter object with an expression which produces the resultset to select when executing the query.
			''' If no filter is specified both NULL and empty IPredicate objects can be supplied. 
			''' The code implementing the query to fetch the resultset has to deal with both cases. </param>
			''' <param name="relations">The set of relations to walk to execute the query.</param>
			''' <param name="pageNumber">The page number to fetch</param>
			''' <param name="pageSize">The page size of the page to fetch</param>
			''' <returns>A filled DataTable with the resultset.</returns>
			Public Overridable Overloads Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
				Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
			End Function

		''' <summary>Deletes entities from the persistent storage directly. This method is used to delete multiple elements in one single action.</summary>
		''' <param name="containingTransaction">The transaction object to use for this action. If the action has to be isolated, pass a valid transaction object. If the action has to
		''' take place in an already in-flight transaction, pass the valid in-flight transaction object. If the action shouldn't take place in
		''' a transactional context at all (although it uses a transaction object), pass a transaction object which isn't activated.</param>
		''' <param name="proveedorInstance">FK-Field 'Idproveedor' will be used to delete the set of elements instantiated based on the values in the FK-Fields of this instance</param>
		''' <param name="usuarioCamposProveedorMasterInstance">FK-Field 'IdusuarioCamposProveedorMaster' will be used to delete the set of elements instantiated based on the values in the FK-Fields of this instance</param>
		''' <returns>The number of deleted elements</returns>
			Public Overloads Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal proveedorInstance As IEntity, ByVal usuarioCamposProveedorMasterInstance As IEntity) As Integer
				Dim filterUsingFKs As IPredicateExpression
				Dim fields As IEntityFields		
				fields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposProveedorMasterProveedorEntity)
				' With both instances Nothing the filter is empty, so the delete is not limited by
				' either key.
				filterUsingFKs = CreateFilterUsingForeignKeys(proveedorInstance, usuarioCamposProveedorMasterInstance, fields)
				Return MyBase.DeleteMulti(containingTransaction, filterUsingFKs)
			End Function
		
		''' <summary>Updates entities, directly in the persistent storage.</summary>
		''' <param name="entityWithNewValues">Entity object with the new values to set.</param>
		''' <param name="containingTransaction">The transaction object to use for this action. If the action has to be isolated, pass a valid transaction object. If the action has to
		''' take place in an already in-flight transaction, pass the valid in-flight transaction object. If the action shouldn't take place in
		''' a transactional context at all (although it uses a transaction object), pass a transaction object which isn't activated.</param>
		''' <param name="proveedorInstance">FK-Field 'Idproveedor' will be used to update the set of elements instantiated based on the values in the FK-Fields of this instance</param>
		''' <param name="usuarioCamposProveedorMasterInstance">FK-Field 'IdusuarioCamposProveedorMaster' will be used to update the set of elements instantiated based on the values in the FK-Fields of this instance</param>
		''' <returns>The number of updated elements</returns>
		''' <remarks>One needs to instantiate a new entity object of the same type as the ones to update, which will act as container for the new field values to set. Only
		''' the fields which are marked as 'dirty' and which are row-bound (bound to the to fetched entity) will be updated. </remarks>
			Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal proveedorInstance As IEntity, ByVal usuarioCamposProveedorMasterInstance As IEntity) As Integer
				Dim fields As IEntityFields		
				fields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposProveedorMasterProveedorEntity)
				' With both instances Nothing the filter is empty, so every row is targeted. Only
				' the dirty fields of entityWithNewValues are written.
				Dim filterUsingFKs As IPredicateExpression = CreateFilterUsingForeignKeys(proveedorInstance, usuarioCamposProveedorMasterInstance, fields)
				Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filterUsingFKs)
			End Function

		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As System.Data.IDbConnection
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function
		
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function
		
		#Region "Included code"

		#End Region
		
		''' <summary>
		''' Builds the key filter shared by GetMulti, DeleteMulti and UpdateMulti. Each instance
		''' that is Nothing adds no condition, so passing Nothing for both returns an empty
		''' expression that restricts no rows by key. When both are given, both conditions must
		''' hold.
		''' </summary>
		Private Function CreateFilterUsingForeignKeys(ByVal proveedorInstance As IEntity, ByVal usuarioCamposProveedorMasterInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			Dim toReturn As IPredicateExpression = New PredicateExpression()
			If proveedorInstance IsNot Nothing Then
				' The field is picked by position: index 0 must be the Idproveedor field of this
				' entity, or the value is compared against the wrong column. DirectCast throws
				' InvalidCastException for any IEntity that is not a ProveedorEntity.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(0), ComparisonOperator.Equal, DirectCast(proveedorInstance, ProveedorEntity).Idproveedor))
			End If
			If usuarioCamposProveedorMasterInstance IsNot Nothing Then
				' Index 1 must be the IdusuarioCamposProveedorMaster field. DirectCast throws
				' InvalidCastException unless the instance is a
				' UsuarioCamposProveedorMasterEntity.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(usuarioCamposProveedorMasterInstance, UsuarioCamposProveedorMasterEntity).IdusuarioCamposProveedorMaster))
			End If
			Return toReturn
		End Function
			
	End Class
End Namespace
