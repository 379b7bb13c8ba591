Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.DaoClasses

Namespace DaoClasses
	''' <summary>
	''' DAO class for the DORRIMEX.AlarmaEntidad table. It will perform database oriented actions for entity class AlarmaEntidadEntity.
	''' </summary>
	Public Class AlarmaEntidadDAO
		Inherits DaoBase


		''' <summary> CTor</summary>
		Public Sub New()
			' The entity name string and the AlarmaEntidadEntityFactory must both describe the
			' link entity. With no inheritance, every row becomes a plain AlarmaEntidadEntity.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance, New DynamicQueryEngine(), InheritanceHierarchyType.None, "AlarmaEntidadEntity", New AlarmaEntidadEntityFactory())
		End Sub


		''' <summary> CTor. Special for inherited classes which want to specify the type of inheritance to use. Use this ctor if the inheritance
		''' is defined with TargetPerEntityHierarchy. 
		''' </summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub


		''' <summary>
		''' Fills EntityCollection with all entities. Only non-recursive fields are set.
		''' </summary>
		''' <param name="containingTransaction">a transaction.</param>
		'''<param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		'''<param name="sortClauses">The order by specifications for the sorting of the resultset returned after retrieval. If left empty, no sorting is done</param>
		'''<param name="collectionToFill">IEntityCollection to fill</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <param name="Filter">Optional filter to use to limit the resultset.</param>
		''' <param name="alarmaInstance">PK value for AlarmaEntidad_ which data should be fetched into this AlarmaEntidad. This is also the FK field which will be used to filter the fetch</param>
		''' <param name="entidadInstance">PK value for AlarmaEntidad_ which data should be fetched into this AlarmaEntidad. This is also the FK field which will be used to filter the fetch</param>
		'''<param name="pageNumber">To get a paged resultset, the page number to retrieve, when specifying pageSize. Is 1 based</param>
		'''<param name="pageSize">To get a paged resultset, the page size of the set so you can use pageNumber to retrieve the correct page. If 0, no paging is done and pageNumber is ignored.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal alarmaInstance As IEntity, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This factory stays set on the DAO instance for later calls that do not replace it.
			Me.EntityFactoryToUse = entityFactoryToUse
			Dim fields As IEntityFields
			' The field set is for AlarmaEntidad, because the foreign key predicates pick their
			' columns from it by ordinal.
			fields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaEntidadEntity)

			' Create a bucket for the filters.
			Dim bucket As IPredicateExpression = CreateFilterUsingForeignKeys( alarmaInstance,  entidadInstance, fields)
			' The caller's filter can only narrow the link rows chosen by the two instances. With
			' both instances and Filter Nothing, every link row qualifies, subject to the row
			' limit and paging.
			If Filter IsNot Nothing Then
				bucket.AddWithAnd(Filter)
			End If
			' Paging is 1 based. For example, pageNumber 2 with pageSize 50 returns rows 51 to
			' 100, and pageSize 0 turns paging off.
			Return MyBase.PerformGetMultiAction(ContainingTransaction, CollectionToFill, MaxNumberOfItemsToReturn, SortClauses, bucket, Nothing, Nothing, Nothing, PageNumber, PageSize)
		End Function


		''' <summary>Retrieves the AlarmaEntidadEntity rows as a DataTable.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset returned after retrieval. If left empty, no sorting is done</param>
		''' <param name="selectFilter">A predicate or predicate expression which should be used as filter for the entities to retrieve.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		'''<param name="pageNumber">To get a paged resultset, the page number to retrieve, when specifying pageSize. Is 1 based</param>
		'''<param name="pageSize">To get a paged resultset, the page size of the set so you can use pageNumber to retrieve the correct page. If 0, no paging is done and pageNumber is ignored.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' The selectFilter and relations are used as given. No link-specific predicate is
			' added.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Deletes entities, using a relationship with related Entity AlarmaEntity. This is used to support cascading deletes when a relationship is defined as cascading delete</summary>
		''' <returns>The amount of deleted entities</returns>
		Public Overloads Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal alarmaInstance As IEntity, ByVal entidadInstance As IEntity) As Integer
			' Either instance may be Nothing. Passing only alarmaInstance, for example, targets
			' every link row of that alarm, whatever the Entidad.
			Dim filter As IPredicateExpression
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaEntidadEntity)

			' Filter uses FKs
			filter = CreateFilterUsingForeignKeys(alarmaInstance, entidadInstance, fields)

			' Delete
			Return MyBase.DeleteMulti(containingTransaction, filter)
		End Function


		''' <summary>Updates entities directly in the persistent storage, using an UPDATE query. The entities to update are filtered using a relationship with related Entity AlarmaEntity</summary>
		''' <returns>The amount of updated entities</returns>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal alarmaInstance As IEntity, ByVal entidadInstance As IEntity) As Integer
			' Only the instances that are not Nothing restrict which link rows receive the values
			' from entityWithNewValues.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaEntidadEntity)
			Dim filter As IPredicateExpression = CreateFilterUsingForeignKeys(alarmaInstance, entidadInstance, fields)

			' Update
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filter)
		End Function


		''' <summary> Determines the connection to use for the adapter.</summary>
		''' <returns>Connection to use or Nothing if the connection isn't passed in from another source.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' The connection comes from DbUtils and depends on whether a transaction is supplied.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function


		''' <summary> Creates the database specific DataAdapter.</summary>
		''' <returns>Ready to use DataAdapter</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function


		''' <summary> Creates the filter bucket using foreign keys, which directly or indirectly targets the PK of the AlarmaEntidad table.</summary>
		''' <returns>Predicate expression (bucket) to use to filter.</returns>
		Private Function CreateFilterUsingForeignKeys(ByVal alarmaInstance As IEntity, ByVal entidadInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' The predicates are combined with AND. Passing both instances selects only the link
			' rows that pair that alarm with that Entidad.
			Dim toReturn As IPredicateExpression = New PredicateExpression()

			' Ordinal 0 must be the Idalarma column of AlarmaEntidad. A non-AlarmaEntity argument
			' throws InvalidCastException.
			If alarmaInstance IsNot Nothing Then
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(0), ComparisonOperator.Equal, DirectCast(alarmaInstance, CysaTo.EntityClasses.AlarmaEntity).Idalarma))
			End If
			' Ordinal 1 must be the Identidad column of AlarmaEntidad. A non-EntidadEntity
			' argument throws InvalidCastException.
			If entidadInstance IsNot Nothing Then
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(entidadInstance, CysaTo.EntityClasses.EntidadEntity).Identidad))
			End If
			
			Return toReturn
		End Function


#Region "Included code"

#End Region

	End Class

End Namespace
