Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.DaoClasses

Namespace DaoClasses
	''' <summary>
	''' DAO class for the DORRIMEX.Alarma table. It will perform database oriented actions for entity class AlarmaEntity.
	''' </summary>
	Public Class AlarmaDAO
		Inherits DaoBase


		''' <summary> CTor</summary>
		Public Sub New()
			' The entity name and the factory go to the base together and must both describe
			' AlarmaEntity. None means rows are read as plain AlarmaEntity objects, with no
			' subtype resolution.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance, New DynamicQueryEngine(), InheritanceHierarchyType.None, "AlarmaEntity", New AlarmaEntityFactory())
		End Sub


		''' <summary> CTor. Special for inherited classes which want to specify the type of inheritance to use. Use this ctor if the inheritance
		''' is defined with TargetPerEntityHierarchy. 
		''' </summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' Lets a subclass choose its own inheritance type, query engine and factory. This
			' class adds nothing on top of what is passed in.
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
		''' <param name="alarmaIconInstance">PK value for Alarma_ which data should be fetched into this Alarma. This is also the FK field which will be used to filter the fetch</param>
		''' <param name="alarmaTipoInstance">PK value for Alarma_ which data should be fetched into this Alarma. This is also the FK field which will be used to filter the fetch</param>
		''' <param name="empresaInstance">PK value for Alarma_ which data should be fetched into this Alarma. This is also the FK field which will be used to filter the fetch</param>
		'''<param name="pageNumber">To get a paged resultset, the page number to retrieve, when specifying pageSize. Is 1 based</param>
		'''<param name="pageSize">To get a paged resultset, the page size of the set so you can use pageNumber to retrieve the correct page. If 0, no paging is done and pageNumber is ignored.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal alarmaIconInstance As IEntity, ByVal alarmaTipoInstance As IEntity, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This sets a member of the instance, not a local. Later calls on the same DAO that do
			' not set it again keep using this factory.
			Me.EntityFactoryToUse = entityFactoryToUse
			Dim fields As IEntityFields
			' The foreign key predicates pick fields by ordinal from this Alarma field set, so it
			' must be built for AlarmaEntity and not for a related entity.
			fields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaEntity)

			' Create a bucket for the filters.
			Dim bucket As IPredicateExpression = CreateFilterUsingForeignKeys( alarmaIconInstance,  alarmaTipoInstance,  empresaInstance, fields)
			' The caller's filter is joined with AND to the foreign key predicates, so it can only
			' narrow the result. If every instance and Filter are Nothing, the bucket is empty and
			' only the row limit and paging restrict the result.
			If Filter IsNot Nothing Then
				bucket.AddWithAnd(Filter)
			End If
			' Paging is passed straight through. For example, pageNumber 3 with pageSize 20
			' returns rows 41 to 60 of the sorted set, and pageSize 0 returns all matching rows.
			Return MyBase.PerformGetMultiAction(ContainingTransaction, CollectionToFill, MaxNumberOfItemsToReturn, SortClauses, bucket, Nothing, Nothing, Nothing, PageNumber, PageSize)
		End Function


		''' <summary>Retrieves the AlarmaEntity rows as a DataTable.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset returned after retrieval. If left empty, no sorting is done</param>
		''' <param name="selectFilter">A predicate or predicate expression which should be used as filter for the entities to retrieve.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		'''<param name="pageNumber">To get a paged resultset, the page number to retrieve, when specifying pageSize. Is 1 based</param>
		'''<param name="pageSize">To get a paged resultset, the page size of the set so you can use pageNumber to retrieve the correct page. If 0, no paging is done and pageNumber is ignored.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' No foreign key filter is built here. The caller supplies both the filter and any
			' relations it refers to.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves in the calling AlarmaDAO object all AlarmaEntity objects which are related via a relation of type 'm:n' with the passed in EntidadEntity</summary>
		''' <param name="containingTransaction">a transaction.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset returned after retrieval. If left empty, no sorting is done</param>
		''' <param name="entityFactoryToUse">The EntityFactory to use to create objects instances</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="entidadInstance">PK value for Alarma_ which data should be fetched into this Alarma. This is also the FK field which will be used to filter the fetch</param>
		'''<param name="pageNumber">To get a paged resultset, the page number to retrieve, when specifying pageSize. Is 1 based</param>
		'''<param name="pageSize">To get a paged resultset, the page size of the set so you can use pageNumber to retrieve the correct page. If 0, no paging is done and pageNumber is ignored.</param>
		''' <returns>true if the load succeeded</returns>
		Public Overloads Function GetMultiUsingEntidadCollectionViaAlarmaEntidad(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The rows come from Alarma, and Entidad is reached only through the AlarmaEntidad
			' link table.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaEntity)
			' The first join puts the alias on its end, the link table. The second join starts
			' from that same alias, so the two strings must stay equal or the join chain comes
			' apart. Entidad itself gets no alias.
			Dim relations As New RelationCollection()
			relations.Add(AlarmaEntity.Relations.AlarmaEntidadEntityUsingIdalarma, "AlarmaEntidad_")
			relations.Add(AlarmaEntidadEntity.Relations.EntidadEntityUsingIdentidad, "AlarmaEntidad_", String.Empty, JoinHint.None)

			' entidadInstance must not be Nothing, because its first field is read directly.
			Dim bucket As IPredicateExpression = New PredicateExpression()
			' No value is passed here, so the predicate compares against the value currently held
			' in the first field of entidadInstance. Entidad is not aliased, which lets this field
			' line up with the end of the second join.
			bucket.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Because the relations are passed in, the filter on Entidad applies across the joins.
			' Sorting, the row limit and paging are passed through unchanged.
			Return GetMulti(containingTransaction, CollectionToFill, MaxNumberOfItemsToReturn, SortClauses, entityFactoryToUse, bucket, relations, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves in the calling AlarmaDAO object all AlarmaEntity objects which are related via a relation of type 'm:n' with the passed in EntidadEntity. Uses a prefetch path, so nested entities which are also specified in the prefetch path are retrieved as well. </summary>
		''' <param name="containingTransaction">a transaction.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset returned after retrieval. If left empty, no sorting is done</param>
		''' <param name="entityFactoryToUse">The EntityFactory to use to create objects instances</param>
		''' <param name="collectionToFill">Collection to fill with the entity objects retrieved.</param>
		''' <param name="entidadInstance">PK value for Alarma_ which data should be fetched into this Alarma. This is also the FK field which will be used to filter the fetch</param>
		''' <param name="prefetchPathToUse">The prefetch path to use, which can be sparse. If null is supplied, a default prefetch path is used.</param>
		''' <returns>true if the load succeeded</returns>
		Public Overloads Function GetMultiUsingEntidadCollectionViaAlarmaEntidad(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' This overload matches the paged one above except for the last step. It loads related
			' entities through the prefetch path and does no paging.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaEntity)
			Dim relations As New RelationCollection()
			' The alias must equal the start alias of the next join, just as in the paged
			' overload.
			relations.Add(AlarmaEntity.Relations.AlarmaEntidadEntityUsingIdalarma, "AlarmaEntidad_")
			relations.Add(AlarmaEntidadEntity.Relations.EntidadEntityUsingIdentidad, "AlarmaEntidad_", String.Empty, JoinHint.None)

			Dim bucket As IPredicateExpression = New PredicateExpression()
			' The same rule holds here: entidadInstance must not be Nothing, and the value
			' compared is the one held in its first field.
			bucket.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Nested entities named in prefetchPathToUse are fetched together with the matching
			' alarms.
			Return GetMulti(containingTransaction, CollectionToFill, MaxNumberOfItemsToReturn, SortClauses, entityFactoryToUse, bucket, relations, prefetchPathToUse)
		End Function



		''' <summary>Deletes entities, using a relationship with related Entity AlarmaIconEntity. This is used to support cascading deletes when a relationship is defined as cascading delete</summary>
		''' <returns>The amount of deleted entities</returns>
		Public Overloads Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal alarmaIconInstance As IEntity, ByVal alarmaTipoInstance As IEntity, ByVal empresaInstance As IEntity) As Integer
			' Any combination of the three instances may be Nothing. Only the non-Nothing ones
			' become predicates, combined with AND.
			Dim filter As IPredicateExpression
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaEntity)

			' Filter uses FKs
			filter = CreateFilterUsingForeignKeys(alarmaIconInstance, alarmaTipoInstance, empresaInstance, fields)

			' Delete
			Return MyBase.DeleteMulti(containingTransaction, filter)
		End Function


		''' <summary>Updates entities directly in the persistent storage, using an UPDATE query. The entities to update are filtered using a relationship with related Entity AlarmaIconEntity</summary>
		''' <returns>The amount of updated entities</returns>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal alarmaIconInstance As IEntity, ByVal alarmaTipoInstance As IEntity, ByVal empresaInstance As IEntity) As Integer
			' The rows to update are chosen by the foreign key filter. entityWithNewValues
			' supplies the values to write.
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaEntity)
			' As with DeleteMulti, each Nothing instance adds no predicate. If all are Nothing,
			' the filter places no limit on the rows updated.
			Dim filter As IPredicateExpression = CreateFilterUsingForeignKeys(alarmaIconInstance, alarmaTipoInstance, empresaInstance, fields)

			' Update
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filter)
		End Function


		''' <summary> Determines the connection to use for the adapter.</summary>
		''' <returns>Connection to use or Nothing if the connection isn't passed in from another source.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Connection handling is handed to DbUtils, so a transaction passed in here decides
			' which connection is used.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function


		''' <summary> Creates the database specific DataAdapter.</summary>
		''' <returns>Ready to use DataAdapter</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function


		''' <summary> Creates the filter bucket using foreign keys, which directly or indirectly targets the PK of the Alarma table.</summary>
		''' <returns>Predicate expression (bucket) to use to filter.</returns>
		Private Function CreateFilterUsingForeignKeys(ByVal alarmaIconInstance As IEntity, ByVal alarmaTipoInstance As IEntity, ByVal empresaInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' Predicates are added with Add, which joins them with AND. A row must therefore match
			' every instance supplied.
			Dim toReturn As IPredicateExpression = New PredicateExpression()

			' The ordinals 1, 3 and 2 point into the Alarma field list. They depend on the field
			' order of AlarmaEntity and not on the order of these checks.
			If alarmaIconInstance IsNot Nothing Then
				' DirectCast requires a real AlarmaIconEntity. Any other IEntity type throws
				' InvalidCastException instead of being skipped.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(alarmaIconInstance, CysaTo.EntityClasses.AlarmaIconEntity).IdalarmaIcon))
			End If
			If alarmaTipoInstance IsNot Nothing Then
				' Ordinal 3 must be the IdalarmaTipo column of Alarma. An instance that is not an
				' AlarmaTipoEntity throws here.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(3), ComparisonOperator.Equal, DirectCast(alarmaTipoInstance, CysaTo.EntityClasses.AlarmaTipoEntity).IdalarmaTipo))
			End If
			If empresaInstance IsNot Nothing Then
				' Ordinal 2 must be the Idempresa column of Alarma. An instance that is not an
				' EmpresaEntity throws here.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(2), ComparisonOperator.Equal, DirectCast(empresaInstance, CysaTo.EntityClasses.EmpresaEntity).Idempresa))
			End If
			
			' Callers may add more predicates to the returned bucket with AddWithAnd, as GetMulti
			' does.
			Return toReturn
		End Function


#Region "Included code"

#End Region

	End Class

End Namespace
