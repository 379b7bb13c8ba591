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
	''' General DAO class for the ConceptoApunteTipoEntity object.
	''' </summary>
	Public Class ConceptoApunteTipoDAO
		Inherits DaoBase

		''' <summary> CTor</summary>
		Public Sub New()
			' The entity name string and the factory must both refer to ConceptoApunteTipo.
			' InheritanceHierarchyType.None marks the entity as having no subtypes, so a fetch
			' never has to resolve a subtype.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), new DynamicQueryEngine(), InheritanceHierarchyType.None, "ConceptoApunteTipoEntity", New CysaTo.FactoryClasses.ConceptoApunteTipoEntityFactory)
		End Sub
		' ctor that takes inheritance info, which is the case for subclasses which also use this class. 
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' Forwards the caller's inheritance provider, query engine, hierarchy type, name and
			' factory without checks. A subclass is responsible for keeping these consistent with
			' one another.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary> Retrieves a complete resultset as a collection of ConceptoApunteTipoEntity objects</summary>
		''' <param name="containingTransaction">An active transaction to use during the fetch action (null is not allowed), otherwise it will throw. As the action will execute a database action, NO transaction related parameter has to be specified anywhere</param>
		''' <param name="collectionToFill">The collection object to insert the fetched Entity objects into.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval query should return. The limit is applied to the entity's table directly, so the filter can be based on related entities. Switched off by supplying a value smaller than 1</param>
		''' <param name="sortClauses">A collection of sort clauses (SortClause objects) to sort the fetched entities. If no sort clauses are supplied the resultset is returned in random order (set Nothing to sortClauses to indicate you won't supply any)</param>
		''' <param name="entityFactoryToUse">The entity factory to use. It will be used to produce the requested entity objects. If not specified the factory of the entity object to fetch will be used.</param>
		''' <param name="Filter">Optional filter predicate. If left empty, all objects will be retrieved.</param>
		''' <param name="apunteTipoInstance">EntityInstance to use as a filter for the ConceptoApunteTipoEntity objects to return</param>
		''' <param name="conceptoInstance">EntityInstance to use as a filter for the ConceptoApunteTipoEntity objects to return</param>
		''' <param name="pageNumber">Page number of the dataset to load</param>
		''' <param name="pageSize">Amount of elements per page to load</param>
		''' <returns>true if succeeded, false otherwise. When false is returned the fetch failed.</returns>
		Public Overloads Function GetMulti(ByVal containingTransaction as ITransaction, ByVal collectionToFill as IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal apunteTipoInstance As IEntity, ByVal conceptoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean
			' The factory is assigned to the DAO instance rather than passed to the fetch. Callers
			' sharing one instance should pass the factory they want on every call.
			MyBase.EntityFactoryToUse = entityFactoryToUse
			' This fields object only supplies field references for the foreign-key predicates.
			' Index 0 and index 1 are positions in the ConceptoApunteTipo field list, so
			' reordering the entity's fields changes which column gets compared.
			Dim fieldsToReturn as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoApunteTipoEntity)
			' With both instances Nothing the expression stays empty, and only the caller's
			' Filter, if any, restricts the rows.
			Dim filterToUse as IPredicateExpression = CreateFilterUsingForeignKeys(apunteTipoInstance, conceptoInstance, fieldsToReturn)
			If (Not Filter is Nothing) Then
					' The caller's filter is joined with AND, so it can only narrow the
					' foreign-key filter and never widen it.
					filterToUse.AddWithAnd(Filter)
			End If
			' No relations are added on this path. The caller's Filter must therefore be
			' expressible on the ConceptoApunteTipo table alone.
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
			Return PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Deletes multiple entities of type 'ConceptoApunteTipo' from the persistent storage using a predicate expression.</summary>
		''' <param name="containingTransaction">An active transaction to use during the fetch action (null is not allowed), otherwise it will throw. As the action will execute a database action, NO transaction related parameter has to be specified anywhere</param>
		''' <param name="apunteTipoInstance">EntityInstance to use as a filter for the ConceptoApunteTipoEntity objects to delete</param>
		''' <param name="conceptoInstance">EntityInstance to use as a filter for the ConceptoApunteTipoEntity objects to delete</param>
		''' <returns>Amount of rows deleted, otherwise 0 (db always deletes 0 or more rows).</returns>
		Public Overloads Function DeleteMulti(ByVal containingTransaction as ITransaction, ByVal apunteTipoInstance As IEntity, ByVal conceptoInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoApunteTipoEntity)
			' If both apunteTipoInstance and conceptoInstance are Nothing, the expression is empty
			' and the delete is not limited to any subset of the table.
			Dim filterToUse as IPredicateExpression = CreateFilterUsingForeignKeys(apunteTipoInstance, conceptoInstance, fieldsToReturn)
			' Returns the number of rows removed, 0 when nothing matched.
			Return MyBase.DeleteMulti(containingTransaction, filterToUse)
		End Function

		''' <summary>Updates multiple entities of type 'ConceptoApunteTipo' in the persistent storage using a predicate expression on FieldCompareValuePredicate instances in the list as a filter. All fields of the type specified in the field compares get new values based on the value in the field compare object.</summary>
		''' <param name="entityWithNewValues">The entity instance which holds the new values for the fields in the parameter list. If the entity is implementing the IValidator interface, it will be validated before the update is performed. Only the fields for which the corresponding bit in the updatedFields array is set will be updated to the new value.</param>
		''' <param name="containingTransaction">An active transaction to use during the fetch action (null is not allowed), otherwise it will throw. As the action will execute a database action, NO transaction related parameter has to be specified anywhere</param>
		''' <param name="apunteTipoInstance">EntityInstance to use as a filter for the ConceptoApunteTipoEntity objects to update</param>
		''' <param name="conceptoInstance">EntityInstance to use as a filter for the ConceptoApunteTipoEntity objects to update</param>
		''' <returns>Amount of rows updated, otherwise 0 (db always deletes 0 or more rows).</returns>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal apunteTipoInstance As IEntity, ByVal conceptoInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoApunteTipoEntity)
			' As with the delete, passing Nothing for both instances leaves the update
			' unrestricted, so every row receives the new values.
			Dim filterToUse as IPredicateExpression = CreateFilterUsingForeignKeys(apunteTipoInstance, conceptoInstance, fieldsToReturn)
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filterToUse)
		End Function

		''' <summary>The method with which the connection object which points to the database to use is assembled.</summary>
		''' <param name="transactionToUse">The transaction to use when finding the connection object. If transactionToUse is not Nothing, the connection object found in transactionToUse will be used as the connection to use for the query, otherwise, a new connection object is assembled. When a transaction is used, the connection is not closed by this routine, as it is managed by the calling Transaction object.</param>
		''' <returns>a IDbConnection.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Connection selection is delegated to DbUtils so that every DAO resolves connections
			' and transactions the same way.
			Return CysaTo.HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>The method with which the dataadapter object is created.</summary>
		''' <returns>a DbDataAdapter.</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return CysaTo.HelperClasses.DbUtils.CreateDataAdapter()
		End Function

		''' <summary> Field retrieval function for the parameters only filters which are based on related entities</summary>
		''' <param name="apunteTipoInstance">EntityInstance to use as a filter for the ConceptoApunteTipoEntity objects to return/update/delete</param>
		''' <param name="conceptoInstance">EntityInstance to use as a filter for the ConceptoApunteTipoEntity objects to return/update/delete</param>
		''' <param name="fieldsToReturn">The database fields to return in the resultset. Not used here but required for creating the predicate</param>
		''' <returns>Predicate expression to use in the query.</returns>
		Private Function CreateFilterUsingForeignKeys(ByVal apunteTipoInstance As IEntity, ByVal conceptoInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' The two foreign-key predicates are added to one expression, and
			' PredicateExpression.Add joins them with AND. For example, IdapunteTipo 7 and
			' Idconcepto 3 give field(1) = 7 AND field(0) = 3.
			Dim filter As IPredicateExpression = new PredicateExpression()
			If ( Not (apunteTipoInstance Is Nothing) ) Then	
				' The cast requires an ApunteTipoEntity. Any other entity type throws
				' InvalidCastException instead of being ignored.
				filter.Add( New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, CType(apunteTipoInstance, ApunteTipoEntity).IdapunteTipo) )
			End If
			If ( Not (conceptoInstance Is Nothing) ) Then	
				' The cast requires a ConceptoEntity, whose Idconcepto is compared with field 0.
				filter.Add( New FieldCompareValuePredicate(fieldsToReturn(0), ComparisonOperator.Equal, CType(conceptoInstance, ConceptoEntity).Idconcepto) )
			End If
			return filter
		End Function

	End Class		
End Namespace
