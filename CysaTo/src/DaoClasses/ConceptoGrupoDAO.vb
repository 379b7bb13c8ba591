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
	''' General DAO class for the ConceptoGrupoEntity object.
	''' </summary>
	Public Class ConceptoGrupoDAO
		Inherits DaoBase

		''' <summary> CTor</summary>
		Public Sub New()
			' The entity name string and the factory must both refer to ConceptoGrupo.
			' InheritanceHierarchyType.None means there are no subtypes to resolve.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), new DynamicQueryEngine(), InheritanceHierarchyType.None, "ConceptoGrupoEntity", New CysaTo.FactoryClasses.ConceptoGrupoEntityFactory)
		End Sub
		' ctor that takes inheritance info, which is the case for subclasses which also use this class. 
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' Passes the subclass's inheritance info through unchanged.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary> Retrieves a complete resultset as a collection of ConceptoGrupoEntity objects</summary>
		''' <param name="containingTransaction">An active transaction to use during the fetch action (null is not allowed), otherwise it will throw. As the action will execute a database action, NO transaction related parameter has to be specified anywhere</param>
		''' <param name="collectionToFill">The collection object to insert the fetched Entity objects into.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval query should return. The limit is applied to the entity's table directly, so the filter can be based on related entities. Switched off by supplying a value smaller than 1</param>
		''' <param name="sortClauses">A collection of sort clauses (SortClause objects) to sort the fetched entities. If no sort clauses are supplied the resultset is returned in random order (set Nothing to sortClauses to indicate you won't supply any)</param>
		''' <param name="entityFactoryToUse">The entity factory to use. It will be used to produce the requested entity objects. If not specified the factory of the entity object to fetch will be used.</param>
		''' <param name="Filter">Optional filter predicate. If left empty, all objects will be retrieved.</param>
		''' <param name="empresaInstance">EntityInstance to use as a filter for the ConceptoGrupoEntity objects to return</param>
		''' <param name="pageNumber">Page number of the dataset to load</param>
		''' <param name="pageSize">Amount of elements per page to load</param>
		''' <returns>true if succeeded, false otherwise. When false is returned the fetch failed.</returns>
		Public Overloads Function GetMulti(ByVal containingTransaction as ITransaction, ByVal collectionToFill as IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean
			' The factory is kept as instance state, so it also affects later fetches made through
			' this same DAO.
			MyBase.EntityFactoryToUse = entityFactoryToUse
			' Field index 1 of the ConceptoGrupo field list must stay the Empresa foreign key used
			' by the filter.
			Dim fieldsToReturn as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoGrupoEntity)
			' Without an empresaInstance the foreign-key part is empty, and only Filter restricts
			' the result.
			Dim filterToUse as IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, fieldsToReturn)
			If (Not Filter is Nothing) Then
					' ANDed in, so Filter can only narrow the per-company selection.
					filterToUse.AddWithAnd(Filter)
			End If
			' No relations are passed, so Filter must use ConceptoGrupo fields only.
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


		''' <summary>Deletes multiple entities of type 'ConceptoGrupo' from the persistent storage using a predicate expression.</summary>
		''' <param name="containingTransaction">An active transaction to use during the fetch action (null is not allowed), otherwise it will throw. As the action will execute a database action, NO transaction related parameter has to be specified anywhere</param>
		''' <param name="empresaInstance">EntityInstance to use as a filter for the ConceptoGrupoEntity objects to delete</param>
		''' <returns>Amount of rows deleted, otherwise 0 (db always deletes 0 or more rows).</returns>
		Public Overloads Function DeleteMulti(ByVal containingTransaction as ITransaction, ByVal empresaInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoGrupoEntity)
			' A Nothing empresaInstance gives an empty expression, so the delete is not limited to
			' one company's groups.
			Dim filterToUse as IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, fieldsToReturn)
			Return MyBase.DeleteMulti(containingTransaction, filterToUse)
		End Function

		''' <summary>Updates multiple entities of type 'ConceptoGrupo' in the persistent storage using a predicate expression on FieldCompareValuePredicate instances in the list as a filter. All fields of the type specified in the field compares get new values based on the value in the field compare object.</summary>
		''' <param name="entityWithNewValues">The entity instance which holds the new values for the fields in the parameter list. If the entity is implementing the IValidator interface, it will be validated before the update is performed. Only the fields for which the corresponding bit in the updatedFields array is set will be updated to the new value.</param>
		''' <param name="containingTransaction">An active transaction to use during the fetch action (null is not allowed), otherwise it will throw. As the action will execute a database action, NO transaction related parameter has to be specified anywhere</param>
		''' <param name="empresaInstance">EntityInstance to use as a filter for the ConceptoGrupoEntity objects to update</param>
		''' <returns>Amount of rows updated, otherwise 0 (db always deletes 0 or more rows).</returns>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoGrupoEntity)
			' A Nothing empresaInstance leaves the update unrestricted across all companies.
			Dim filterToUse as IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, fieldsToReturn)
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filterToUse)
		End Function

		''' <summary>The method with which the connection object which points to the database to use is assembled.</summary>
		''' <param name="transactionToUse">The transaction to use when finding the connection object. If transactionToUse is not Nothing, the connection object found in transactionToUse will be used as the connection to use for the query, otherwise, a new connection object is assembled. When a transaction is used, the connection is not closed by this routine, as it is managed by the calling Transaction object.</param>
		''' <returns>a IDbConnection.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Shares the DbUtils connection logic with the other DAOs.
			Return CysaTo.HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>The method with which the dataadapter object is created.</summary>
		''' <returns>a DbDataAdapter.</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return CysaTo.HelperClasses.DbUtils.CreateDataAdapter()
		End Function

		''' <summary> Field retrieval function for the parameters only filters which are based on related entities</summary>
		''' <param name="empresaInstance">EntityInstance to use as a filter for the ConceptoGrupoEntity objects to return/update/delete</param>
		''' <param name="fieldsToReturn">The database fields to return in the resultset. Not used here but required for creating the predicate</param>
		''' <returns>Predicate expression to use in the query.</returns>
		Private Function CreateFilterUsingForeignKeys(ByVal empresaInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			Dim filter As IPredicateExpression = new PredicateExpression()
			If ( Not (empresaInstance Is Nothing) ) Then	
				' The cast requires an EmpresaEntity. For example, Idempresa 12 produces field(1)
				' = 12.
				filter.Add( New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, CType(empresaInstance, EmpresaEntity).Idempresa) )
			End If
			return filter
		End Function

	End Class		
End Namespace
