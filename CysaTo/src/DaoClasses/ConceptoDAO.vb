Option Strict Off
Option Explicit On

Imports System.Data.Common
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses
Imports CysaTo.RelationClasses


Namespace DaoClasses
	''' <summary>
	''' General DAO class for the ConceptoEntity object.
	''' </summary>
	Public Class ConceptoDAO
		Inherits DaoBase

		''' <summary> CTor</summary>
		Public Sub New()
			' The entity name string and the factory must both refer to Concepto.
			' InheritanceHierarchyType.None means no subtype resolution takes place on fetch.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), new DynamicQueryEngine(), InheritanceHierarchyType.None, "ConceptoEntity", New CysaTo.FactoryClasses.ConceptoEntityFactory)
		End Sub
		' ctor that takes inheritance info, which is the case for subclasses which also use this class. 
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' Used by subclasses that supply their own inheritance info. The arguments reach the
			' base class unchanged.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary> Retrieves a complete resultset as a collection of ConceptoEntity objects</summary>
		''' <param name="containingTransaction">An active transaction to use during the fetch action (null is not allowed), otherwise it will throw. As the action will execute a database action, NO transaction related parameter has to be specified anywhere</param>
		''' <param name="collectionToFill">The collection object to insert the fetched Entity objects into.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval query should return. The limit is applied to the entity's table directly, so the filter can be based on related entities. Switched off by supplying a value smaller than 1</param>
		''' <param name="sortClauses">A collection of sort clauses (SortClause objects) to sort the fetched entities. If no sort clauses are supplied the resultset is returned in random order (set Nothing to sortClauses to indicate you won't supply any)</param>
		''' <param name="entityFactoryToUse">The entity factory to use. It will be used to produce the requested entity objects. If not specified the factory of the entity object to fetch will be used.</param>
		''' <param name="Filter">Optional filter predicate. If left empty, all objects will be retrieved.</param>
		''' <param name="conceptoGrupoInstance">EntityInstance to use as a filter for the ConceptoEntity objects to return</param>
		''' <param name="pageNumber">Page number of the dataset to load</param>
		''' <param name="pageSize">Amount of elements per page to load</param>
		''' <returns>true if succeeded, false otherwise. When false is returned the fetch failed.</returns>
		Public Overloads Function GetMulti(ByVal containingTransaction as ITransaction, ByVal collectionToFill as IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal conceptoGrupoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean
			' The factory becomes part of this DAO instance's state, not a per-call argument to
			' the fetch below.
			MyBase.EntityFactoryToUse = entityFactoryToUse
			' Only the field references are needed here. Index 1 must remain the ConceptoGrupo
			' foreign key for the filter to hit the intended column.
			Dim fieldsToReturn as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoEntity)
			' A Nothing conceptoGrupoInstance yields an empty expression, leaving the fetch
			' restricted only by Filter.
			Dim filterToUse as IPredicateExpression = CreateFilterUsingForeignKeys(conceptoGrupoInstance, fieldsToReturn)
			If (Not Filter is Nothing) Then
					' ANDed onto the foreign-key filter, so Filter narrows the concepto group
					' selection instead of replacing it.
					filterToUse.AddWithAnd(Filter)
			End If
			' No joins are supplied, so Filter may only reference Concepto's own fields.
			return PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, filterToUse, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves a resultset and returns it as a DataTable instance. It will contain the rows collected by the query produced inside the call. No conversion to entities will take place.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval query should return. The limit is applied to the entity's table directly, so the filter can be based on related entities. Switched off by supplying a value smaller than 1</param>
		''' <param name="sortClauses">A collection of sort clauses (SortClause objects) to sort the fetched entities. If no sort clauses are supplied the resultset is returned in random order (set Nothing to sortClauses to indicate you won't supply any)</param>
		''' <param name="selectFilter">Selection predicate to produce the resultset. If no selection predicate is specified, the resultset will contain all elements in the table.</param>
		''' <param name="relations">Collection of HvRelations objects to produce the correct join clauses for resultset generation.</param>
		''' <param name="pageNumber">Pagenumber of the dataset to load.</param>
		''' <param name="pageSize">Amount of elements per page to load.</param>
		''' <returns>The filled datatable with the rows returned by the query.</returns>
		Public Overridable Overloads Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' Unlike GetMulti, no foreign-key filter is built here. The caller supplies the full
			' predicate and any relations it references.
			Return PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves all related entities of type 'ApunteTipoEntity' by using the relation in 'ConceptoApunteTipoEntity'. 
		'''  Due to the object management using data binding, other entities are removed first from the collection. </summary>
		''' <param name="containingTransaction">An active transaction to use during the fetch action (null is not allowed), otherwise it will throw. As the action will execute a database action, NO transaction related parameter has to be specified anywhere</param>
		''' <param name="collectionToFill">The collection object to insert the fetched Entity objects into.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval query should return. The limit is applied to the entity's table directly, so the filter can be based on related entities. Switched off by supplying a value smaller than 1</param>
		''' <param name="sortClauses">A collection of sort clauses (SortClause objects) to sort the fetched entities. If no sort clauses are supplied the resultset is returned in random order (set Nothing to sortClauses to indicate you won't supply any)</param>
		''' <param name="entityFactoryToUse">The entity factory to use. It will be used to produce the requested entity objects. If not specified the factory of the entity object to fetch will be used.</param>
		''' <param name="apunteTipoInstance">EntityInstance to use as a filter for the ConceptoEntity objects to returnif Nothing specified, resultset will not be filtered.</param>
		''' <param name="pageNumber">Page number of the dataset to load</param>
		''' <param name="pageSize">Amount of elements per page to load</param>
		''' <returns>true if succeeded, false otherwise. When false is returned the fetch failed.</returns>
		Public Function GetMultiUsingApunteTipoCollectionViaConceptoApunteTipo(ByVal containingTransaction as ITransaction, ByVal collectionToFill as IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64 , ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean
			Dim fieldsToReturn as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoEntity)
			Dim relations As RelationCollection = New RelationCollection()
			' Joins Concepto to the link table and gives the link table the alias
			' "ConceptoApunteTipo_".
			relations.Add(ConceptoEntity.Relations.ConceptoApunteTipoEntityUsingIdconcepto, "ConceptoApunteTipo_")
			' The start alias must match the alias given to the link table above, so this join
			' hangs off that same link table rather than a second copy. ApunteTipo itself gets no
			' alias.
			relations.Add(ConceptoApunteTipoEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "ConceptoApunteTipo_", string.Empty, JoinHint.None)
			Dim filter As IPredicateExpression = new PredicateExpression()
			' apunteTipoInstance must not be Nothing, because its Fields(0) is read here. The
			' two-argument predicate takes its comparison value from that field, so the instance
			' must already hold the key to match.
			filter.Add( New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal) )
			' The rows returned are Concepto entities linked through ConceptoApunteTipo to the
			' given apunte tipo, one page at a time.
			return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function

		''' <summary> Retrieves all related entities of type 'ApunteTipoEntity' by using the relation in 'ConceptoApunteTipoEntity'. 
		'''  Due to the object management using data binding, other entities are removed first from the collection. This overload will apply prefetch paths.</summary>
		''' <param name="containingTransaction">An active transaction to use during the fetch action (null is not allowed), otherwise it will throw. As the action will execute a database action, NO transaction related parameter has to be specified anywhere</param>
		''' <param name="collectionToFill">The collection object to insert the fetched Entity objects into.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval query should return. The limit is applied to the entity's table directly, so the filter can be based on related entities. Switched off by supplying a value smaller than 1</param>
		''' <param name="sortClauses">A collection of sort clauses (SortClause objects) to sort the fetched entities. If no sort clauses are supplied the resultset is returned in random order (set Nothing to sortClauses to indicate you won't supply any)</param>
		''' <param name="entityFactoryToUse">The entity factory to use. It will be used to produce the requested entity objects. If not specified the factory of the entity object to fetch will be used.</param>
		''' <param name="prefetchPathToUse">The path of related elements to prefetch.</param>
		''' <param name="apunteTipoInstance">EntityInstance to use as a filter for the ConceptoEntity objects to returnif Nothing specified, resultset will not be filtered.</param>
		''' <returns>true if succeeded, false otherwise. When false is returned the fetch failed.</returns>
		Public Function GetMultiUsingApunteTipoCollectionViaConceptoApunteTipo(ByVal containingTransaction as ITransaction, ByVal collectionToFill as IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64 , ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoEntity)
			Dim relations As RelationCollection = New RelationCollection()
			' The same alias chain as the paged overload. Both aliases must change together or the
			' second join loses its start table.
			relations.Add(ConceptoEntity.Relations.ConceptoApunteTipoEntityUsingIdconcepto, "ConceptoApunteTipo_")
			relations.Add(ConceptoApunteTipoEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "ConceptoApunteTipo_", string.Empty, JoinHint.None)
			Dim filter As IPredicateExpression = new PredicateExpression()
			' The same precondition applies: a Nothing apunteTipoInstance throws here instead of
			' fetching unfiltered.
			filter.Add( New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal) )
			' There is no paging in this overload. The prefetch path loads the related entities
			' for every Concepto fetched.
			return GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>Deletes multiple entities of type 'Concepto' from the persistent storage using a predicate expression.</summary>
		''' <param name="containingTransaction">An active transaction to use during the fetch action (null is not allowed), otherwise it will throw. As the action will execute a database action, NO transaction related parameter has to be specified anywhere</param>
		''' <param name="conceptoGrupoInstance">EntityInstance to use as a filter for the ConceptoEntity objects to delete</param>
		''' <returns>Amount of rows deleted, otherwise 0 (db always deletes 0 or more rows).</returns>
		Public Overloads Function DeleteMulti(ByVal containingTransaction as ITransaction, ByVal conceptoGrupoInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoEntity)
			' A Nothing conceptoGrupoInstance leaves the expression empty, so the delete is not
			' limited to one group.
			Dim filterToUse as IPredicateExpression = CreateFilterUsingForeignKeys(conceptoGrupoInstance, fieldsToReturn)
			' Returns the number of deleted rows, 0 when no row matched.
			Return MyBase.DeleteMulti(containingTransaction, filterToUse)
		End Function

		''' <summary>Updates multiple entities of type 'Concepto' in the persistent storage using a predicate expression on FieldCompareValuePredicate instances in the list as a filter. All fields of the type specified in the field compares get new values based on the value in the field compare object.</summary>
		''' <param name="entityWithNewValues">The entity instance which holds the new values for the fields in the parameter list. If the entity is implementing the IValidator interface, it will be validated before the update is performed. Only the fields for which the corresponding bit in the updatedFields array is set will be updated to the new value.</param>
		''' <param name="containingTransaction">An active transaction to use during the fetch action (null is not allowed), otherwise it will throw. As the action will execute a database action, NO transaction related parameter has to be specified anywhere</param>
		''' <param name="conceptoGrupoInstance">EntityInstance to use as a filter for the ConceptoEntity objects to update</param>
		''' <returns>Amount of rows updated, otherwise 0 (db always deletes 0 or more rows).</returns>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal conceptoGrupoInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoEntity)
			' A Nothing conceptoGrupoInstance leaves the expression empty, so the update applies
			' to every Concepto row.
			Dim filterToUse as IPredicateExpression = CreateFilterUsingForeignKeys(conceptoGrupoInstance, fieldsToReturn)
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filterToUse)
		End Function

		''' <summary>The method with which the connection object which points to the database to use is assembled.</summary>
		''' <param name="transactionToUse">The transaction to use when finding the connection object. If transactionToUse is not Nothing, the connection object found in transactionToUse will be used as the connection to use for the query, otherwise, a new connection object is assembled. When a transaction is used, the connection is not closed by this routine, as it is managed by the calling Transaction object.</param>
		''' <returns>a IDbConnection.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Delegated to DbUtils so that all DAOs pick connections the same way, whether or not
			' a transaction is active.
			Return CysaTo.HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>The method with which the dataadapter object is created.</summary>
		''' <returns>a DbDataAdapter.</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' The adapter comes from DbUtils, matching the provider behind
			' DetermineConnectionToUse.
			Return CysaTo.HelperClasses.DbUtils.CreateDataAdapter()
		End Function

		''' <summary> Field retrieval function for the parameters only filters which are based on related entities</summary>
		''' <param name="conceptoGrupoInstance">EntityInstance to use as a filter for the ConceptoEntity objects to return/update/delete</param>
		''' <param name="fieldsToReturn">The database fields to return in the resultset. Not used here but required for creating the predicate</param>
		''' <returns>Predicate expression to use in the query.</returns>
		Private Function CreateFilterUsingForeignKeys(ByVal conceptoGrupoInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' Builds at most one predicate. Without a group it returns an empty expression that
			' places no restriction on the query.
			Dim filter As IPredicateExpression = new PredicateExpression()
			If ( Not (conceptoGrupoInstance Is Nothing) ) Then	
				' The cast requires a ConceptoGrupoEntity, whose IdconceptoGrupo is compared with
				' field 1. Any other type throws InvalidCastException.
				filter.Add( New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, CType(conceptoGrupoInstance, ConceptoGrupoEntity).IdconceptoGrupo) )
			End If
			return filter
		End Function

	End Class		
End Namespace
