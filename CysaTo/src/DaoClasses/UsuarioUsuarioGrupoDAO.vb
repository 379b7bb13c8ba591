Imports System
Imports System.Data
Imports System.Data.Common

Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses

Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace DaoClasses
	''' <summary>DAO class for table 'UsuarioUsuarioGrupo'. All custom DAO logic which is specific for the UsuarioUsuarioGrupoEntity class should go into this class. </summary>
	Public Class UsuarioUsuarioGrupoDAO
		Inherits DaoBase
		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New(CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance(), new SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioUsuarioGrupoEntity", new UsuarioUsuarioGrupoEntityFactory())
        End Sub

		''' <summary>CTor, which uses a supplied InheritanceInfoProvider object.</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		Public Overloads Function GetMulti(containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal usuarioInstance As IEntity, ByVal usuarioGrupoInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			' This is stored on the DAO instance, so the factory passed here stays in effect for
			' later calls on the same object.
			me.EntityFactoryToUse = entityFactoryToUse
			' A fresh fields object is built on each call so the predicates refer to fields that
			' belong to this query alone.
			dim fieldsUsed As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioUsuarioGrupoEntity)
			dim filterUsed As IPredicateExpression = CreateFilterUsingForeignKeys(usuarioInstance, usuarioGrupoInstance, fieldsUsed)
			' The caller's filter is joined with And, so it can only narrow the foreign-key
			' filter, never widen it.
			if Filter IsNot Nothing then
				filterUsed.AddWithAnd(Filter)
			end if
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, filterUsed, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in an DataTable the Entity objects which have to be fetched through this DAO, using the passed in filter. DataTable will not contain duplicates filtered out.</summary>
		''' <param name="maxNumberOfItemsToReturn"> The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specification of the sort order. Pass Nothing if no sort order is required.</param>
		''' <param name="selectFilter">Predicate or PredicateExpression which should be used as select filter.</param>
		''' <param name="relations">RelationCollection with the relations necessary to execute the query, if the selectFilter and/or the sortClauses contain non-default related field elements. Can be empty or nothing if the query doesn't need relations.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>A populated datatable with the requested Entity objects.</returns>
		Public Overridable Overloads Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary> Deletes from the persistent storage the entities of type 'UsuarioUsuarioGrupoEntity' using a predicate.</summary>
		Public Overloads Function DeleteMulti(containingTransaction As ITransaction, ByVal usuarioInstance As IEntity, ByVal usuarioGrupoInstance As IEntity) As Integer
			dim fieldsUsed As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioUsuarioGrupoEntity)
			' Same foreign-key filter as GetMulti. Passing Nothing for both instances deletes
			' without any row restriction.
			dim filterUsed As IPredicateExpression = CreateFilterUsingForeignKeys(usuarioInstance, usuarioGrupoInstance, fieldsUsed)
			Return MyBase.DeleteMulti(containingTransaction, filterUsed)
		End Function

		''' <summary> Updates in the persistent storage the entities of type 'UsuarioUsuarioGrupoEntity' using a predicate.</summary>
		Public Overloads Function UpdateMulti(entityWithNewValues As IEntity, containingTransaction As ITransaction, ByVal usuarioInstance As IEntity, ByVal usuarioGrupoInstance As IEntity) As Integer
			dim fieldsUsed As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioUsuarioGrupoEntity)
			' Only rows matching the user and/or group are updated with the changed fields of
			' entityWithNewValues. Passing Nothing for both instances updates every row.
			dim filterUsed As IPredicateExpression = CreateFilterUsingForeignKeys(usuarioInstance, usuarioGrupoInstance, fieldsUsed)
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filterUsed)
		End Function

		''' <summary> Gets the IConnectionAndDataAdapter object which should be used for fetching. Depending on the containingTransaction parameter, the connection can be a new
		''' connection obtained from the pool, or the connection flowing in the transaction.</summary>
		Protected Overrides Function DetermineConnectionToUse(transactionToUse As ITransaction) As IDbConnection
			' A transaction supplies its own connection; without one, a new connection is taken
			' from the pool.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a new dataadapter object.</summary>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function

		''' <summary>
		''' Creates a Filter (PredicateExpression) suitable for usage in a GetMulti() call, which contains the filters on the foreign keys of the fields of the entity
		''' the relation is specified for. Fields for entity / related entity are passed by (to avoid re-creating a new field object for every call)
		''' </summary>
		Private Function CreateFilterUsingForeignKeys(ByVal usuarioInstance As IEntity, ByVal usuarioGrupoInstance As IEntity, fieldsToReturn As IEntityFields) As IPredicateExpression
			' With both instances Nothing no predicate is added and the expression stays empty, so
			' it puts no restriction on the rows: DeleteMulti and UpdateMulti would then act on
			' every UsuarioUsuarioGrupo row.
			Dim toReturn As IPredicateExpression = New PredicateExpression()
			If usuarioInstance IsNot Nothing Then
				' The instance must be a UsuarioEntity, otherwise DirectCast throws
				' InvalidCastException. Predicates added here are joined with And, so passing both
				' instances matches only the single user-group link.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(UsuarioUsuarioGrupoFieldIndex.Idusuario), ComparisonOperator.Equal, DirectCast(usuarioInstance, UsuarioEntity).Idusuario))
			End If
			If usuarioGrupoInstance IsNot Nothing Then
				' The instance must be a UsuarioGrupoEntity, otherwise DirectCast throws
				' InvalidCastException.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(UsuarioUsuarioGrupoFieldIndex.IdusuarioGrupo), ComparisonOperator.Equal, DirectCast(usuarioGrupoInstance, UsuarioGrupoEntity).IdusuarioGrupo))
			End If
			Return toReturn
		End Function
	End Class
End Namespace
