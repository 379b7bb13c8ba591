Imports System
Imports System.Data
Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses

Namespace DaoClasses


	''' <summary>Generic DAO implementation for the ImportacionAplicacionEntity. </summary>
	Public Class ImportacionAplicacionDAO
		Inherits DaoBase
        

	    ''' <summary>CTor</summary>
		Public Sub New()
			' Binds this DAO to the SQL Server query engine and places ImportacionAplicacionEntity
			' outside any inheritance hierarchy. The entity name string and the factory must refer
			' to the same entity.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine, InheritanceHierarchyType.None, "ImportacionAplicacionEntity", New ImportacionAplicacionEntityFactory())
		End Sub


		''' <summary>CTor, passing in a custom IInheritanceInfoProvider instance</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			' Friend, so only code in this assembly can substitute another query engine,
			' inheritance provider or factory.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
        


		''' <summary>Generic function which will return a typed datatable. The datatable will contain all field definitions of the entity
		''' which was passed in.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, if any. ex.: CustomerFieldIndex.Name Asc.</param>
		''' <param name="selectFilter">Predicate or predicate expression which should be used as the where clause.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <param name="pageNumber">The page number to retrieve. Page 1 is the first page, e.g. rows 1-10 if page size is 10</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>Datatable object with the records requested</returns>
		Public Overridable Function GetMultiAsDataTable(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			' The relations are only needed when selectFilter or sortClauses use fields of other
			' entities, because the query must join to them.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

        
		''' <summary>Retrieves a set of entities from the persistent storage, using the entity instance passed in as a filter specification. The entity 
		''' instance passed in is the target for a relation between the entity to be retrieved, and the entity passed in. Only if this parent has a row,
		''' the related entities will be retrieved in the collection passed in. If specific fields are set in the parentEntity, only that part of the relation
		''' will be used. </summary>
		''' <param name="collectionToFill">EntityCollection object to fill with the entities which are related to the Empresa entity passed in.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, if any. ex.: CustomerFieldIndex.Name Asc.</param>
		''' <param name="entityFactoryToUse">Factory to use to produce the new entity(-ies) to add to the collection to fill. If not specified,
		''' the factory in the collection object is used. </param>
		''' <param name="empresaInstance">The parent Empresa entity instance to use as a filter for the ImportacionAplicacionEntity objects to return in the collection.</param>
		''' <param name="containingTransaction">The transaction object the action should participate in. Pass in Nothing if action is not part of a transaction.</param>
		''' <param name="pageNumber">The page number to retrieve. 1 is the first page</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingEmpresaCollectionViaImportacion(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, empresaInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			Dim fieldsOfPkSide As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ImportacionAplicacionEntity)
			Dim relations As RelationCollection = New RelationCollection()
			' The join chain runs from ImportacionAplicacion to Importacion to Empresa. The end of
			' this first relation is aliased "Importacion_", and the next relation starts from
			' that same alias, so both joins pass through the same Importacion rows. Changing one
			' of the two strings without the other breaks the chain.
			relations.Add(ImportacionAplicacionEntity.Relations.ImportacionEntityUsingIdimportacionAplicacion, "Importacion_")
			' The Empresa end is left unaliased (String.Empty), so a filter on an unaliased
			' Empresa field refers to this join. JoinHint.None leaves the join type at its
			' default.
			relations.Add(ImportacionEntity.Relations.EmpresaEntityUsingIdempresa, "Importacion_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' No compare value is passed, so the compared value comes from the field itself.
			' Fields(0) of empresaInstance must therefore already hold the Empresa key. Only the
			' first field is used. A Nothing empresaInstance throws here, before any query is
			' sent.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			' pageNumber counts from 1. For example, page 3 with pageSize 20 returns rows 41 to 60
			' of the sorted result.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves a set of entities from the persistent storage, using the entity instance passed in as a filter specification. The entity 
		''' instance passed in is the target for a relation between the entity to be retrieved, and the entity passed in. Only if this parent has a row,
		''' the related entities will be retrieved in the collection passed in. If specific fields are set in the parentEntity, only that part of the relation
		''' will be used. </summary>
		''' <param name="collectionToFill">EntityCollection object to fill with the entities which are related to the Empresa entity passed in.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, if any. ex.: CustomerFieldIndex.Name Asc.</param>
		''' <param name="entityFactoryToUse">Factory to use to produce the new entity(-ies) to add to the collection to fill. If not specified,
		''' the factory in the collection object is used. </param>
		''' <param name="empresaInstance">The parent Empresa entity instance to use as a filter for the ImportacionAplicacionEntity objects to return in the collection.</param>
		''' <param name="containingTransaction">The transaction object the action should participate in. Pass in Nothing if action is not part of a transaction.</param>
		''' <param name="prefetchPathToUse">The instance which already contains the prefetch path elements (details of which prefetch paths to follow). For more information
		''' see the help file under topic 'Prefetch Path'</param>
		Public Function GetMultiUsingEmpresaCollectionViaImportacion(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsOfPkSide As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ImportacionAplicacionEntity)
			Dim relations As RelationCollection = New RelationCollection()
			' This relation setup must stay identical to the paged overload above, or the two
			' overloads will return different sets for the same Empresa.
			relations.Add(ImportacionAplicacionEntity.Relations.ImportacionEntityUsingIdimportacionAplicacion, "Importacion_")
			relations.Add(ImportacionEntity.Relations.EmpresaEntityUsingIdempresa, "Importacion_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' The same rule applies as in the paged overload: Fields(0) must carry the key value,
			' and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			' Instead of paging, this overload loads the related entities named in
			' prefetchPathToUse for each ImportacionAplicacion it fetches.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


		''' <summary>Retrieves a set of entities from the persistent storage, using the entity instance passed in as a filter specification. The entity 
		''' instance passed in is the target for a relation between the entity to be retrieved, and the entity passed in. Only if this parent has a row,
		''' the related entities will be retrieved in the collection passed in. If specific fields are set in the parentEntity, only that part of the relation
		''' will be used. </summary>
		''' <param name="collectionToFill">EntityCollection object to fill with the entities which are related to the Usuario entity passed in.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, if any. ex.: CustomerFieldIndex.Name Asc.</param>
		''' <param name="entityFactoryToUse">Factory to use to produce the new entity(-ies) to add to the collection to fill. If not specified,
		''' the factory in the collection object is used. </param>
		''' <param name="usuarioInstance">The parent Usuario entity instance to use as a filter for the ImportacionAplicacionEntity objects to return in the collection.</param>
		''' <param name="containingTransaction">The transaction object the action should participate in. Pass in Nothing if action is not part of a transaction.</param>
		''' <param name="pageNumber">The page number to retrieve. 1 is the first page</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Function GetMultiUsingUsuarioCollectionViaImportacion(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, usuarioInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			Dim fieldsOfPkSide As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ImportacionAplicacionEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(ImportacionAplicacionEntity.Relations.ImportacionEntityUsingIdimportacionAplicacion, "Importacion_")
			' This is the same chain as the Empresa variant, but the second hop goes from
			' Importacion to Usuario. "Importacion_" must match the end alias set on the line
			' above.
			relations.Add(ImportacionEntity.Relations.UsuarioEntityUsingIdusuario, "Importacion_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' Fields(0) of usuarioInstance supplies both the column and, since no value is given,
			' the compared value. A Nothing usuarioInstance throws before any query runs.
			filter.Add(New FieldCompareValuePredicate(usuarioInstance.Fields(0), ComparisonOperator.Equal))
			' With pageSize 50, page 2 returns rows 51 to 100 of the sorted result.
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves a set of entities from the persistent storage, using the entity instance passed in as a filter specification. The entity 
		''' instance passed in is the target for a relation between the entity to be retrieved, and the entity passed in. Only if this parent has a row,
		''' the related entities will be retrieved in the collection passed in. If specific fields are set in the parentEntity, only that part of the relation
		''' will be used. </summary>
		''' <param name="collectionToFill">EntityCollection object to fill with the entities which are related to the Usuario entity passed in.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, if any. ex.: CustomerFieldIndex.Name Asc.</param>
		''' <param name="entityFactoryToUse">Factory to use to produce the new entity(-ies) to add to the collection to fill. If not specified,
		''' the factory in the collection object is used. </param>
		''' <param name="usuarioInstance">The parent Usuario entity instance to use as a filter for the ImportacionAplicacionEntity objects to return in the collection.</param>
		''' <param name="containingTransaction">The transaction object the action should participate in. Pass in Nothing if action is not part of a transaction.</param>
		''' <param name="prefetchPathToUse">The instance which already contains the prefetch path elements (details of which prefetch paths to follow). For more information
		''' see the help file under topic 'Prefetch Path'</param>
		Public Function GetMultiUsingUsuarioCollectionViaImportacion(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, usuarioInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsOfPkSide As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ImportacionAplicacionEntity)
			Dim relations As RelationCollection = New RelationCollection()
			relations.Add(ImportacionAplicacionEntity.Relations.ImportacionEntityUsingIdimportacionAplicacion, "Importacion_")
			' This must stay in step with the paged Usuario overload so that both overloads select
			' the same applications.
			relations.Add(ImportacionEntity.Relations.UsuarioEntityUsingIdusuario, "Importacion_", String.Empty, JoinHint.None)

			Dim filter As IPredicateExpression = New PredicateExpression()
			' Fields(0) must already hold the Usuario key, and a Nothing instance throws here.
			filter.Add(New FieldCompareValuePredicate(usuarioInstance.Fields(0), ComparisonOperator.Equal))
			Return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		#Region "Included Code"

		''' <summary>Determines what connection to pass to the DbCommand Database implementation. If the optional transaction in transactionToUse is
		''' not Nothing, the connection of this transaction is returned. Otherwise a new instance of the connection is returned,
		''' set with the right connection string.</summary>
		''' <param name="transactionToUse">Transaction encapsulation object to use to pass to the Database implementation. If not specified, pass in Nothing.</param>
		Protected Overrides Function DetermineConnectionToUse(transactionToUse As ITransaction) As IDbConnection
			' Every DAO class here delegates to DbUtils, so a change to connection handling there
			' applies to all of them.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a new Database specific implementation of the DataAdapter object</summary>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' The adapter comes from DbUtils, the same place as the connection, so both are chosen
			' in one spot.
			Return DbUtils.CreateDataAdapter()
		End Function
		#End Region

	End Class

End Namespace
