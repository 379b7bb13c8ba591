Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses

Namespace DaoClasses


	''' <summary>Generic DAO implementation for the ImportacionCampoEntity. </summary>
	Public Class ImportacionCampoDAO
		Inherits DaoBase
        

	    ''' <summary>CTor</summary>
		Public Sub New()
			' Binds this DAO to the SQL Server query engine and places ImportacionCampoEntity
			' outside any inheritance hierarchy. The entity name string and the factory must refer
			' to the same entity.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine, InheritanceHierarchyType.None, "ImportacionCampoEntity", New ImportacionCampoEntityFactory())
		End Sub


		''' <summary>CTor, passing in a custom IInheritanceInfoProvider instance</summary>
		Friend Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
			' Friend, so only code in this assembly can substitute another query engine,
			' inheritance provider or factory.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
        
		''' <summary>Retrieves a set of entities from the persistent storage, using the element set in the filter and/or relation(s) specified. Relevane for 
		''' inheritance in SelfServicing target mapping. In these situations, the number of entities to retrieve can't be infered by the fields set in
		''' the entity to retrieve (as opposed to all other situations). In persistence situations the targetEntity specifies what type has to be retrieved
		''' by this method. For Unidirectional relations, this method is useful too, because the parent doesn't have any relational information available,
		''' but the collection to be filled should contain entities of a specified type.</summary>
		''' <param name="containingTransaction">The transaction object the action should participate in. Pass in Nothing if action is not part of a transaction.</param>
		''' <param name="collectionToFill">EntityCollection object to fill with the retrieved ImportacionCampoEntity objects.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting, if any. ex.: CustomerFieldIndex.Name Asc.</param>
		''' <param name="Filter">Extra filter to limit the elements to retrieve</param>
		''' <param name="importacionCampoTipoInstance">Extra filter entity added to limit the ImportacionCampoEntity objects to return in this collection. Can be specified when targetEntity is a child entity in a inheritance hierarchy type TargetPerEntity. The fields set in the passed in entity must denote a PK, which represents an FK in this entity to use as a filter. Defaults to not used.</param>
		''' <param name="entityFactoryToUse">Factory to use to produce the new entity(-ies) to add to the collection to fill. If not specified,
		''' the factory in the collection object is used. </param>
		''' <param name="importacionTipoInstance">Extra filter entity added to limit the ImportacionCampoEntity objects to return in this collection. Can be specified when targetEntity is a child entity in a inheritance hierarchy type TargetPerEntity. The fields set in the passed in entity must denote a PK, which represents an FK in this entity to use as a filter. Defaults to not used.</param>
		''' <param name="pageNumber">The page number to retrieve. 1 is the first page</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		Public Overloads Function GetMulti(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, Filter As IPredicateExpression, importacionCampoTipoInstance As IEntity, importacionTipoInstance As IEntity, pageNumber As Integer, pageSize As Integer) As Boolean
			' The factory reaches the base class through this property, not as an argument of
			' PerformGetMultiAction, so it must be set before that call.
			MyBase.EntityFactoryToUse = entityFactoryToUse
            
			' A fresh field set is built on each call and supplies the ImportacionCampo columns
			' that the foreign-key conditions compare against.
			Dim fieldsOfPkSide As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ImportacionCampoEntity)
			Dim extraFilterOnPKSide As IPredicateExpression = CreateFilterUsingForeignKeys(importacionCampoTipoInstance, importacionTipoInstance, fieldsOfPkSide)

			' The caller's Filter is ANDed onto the foreign-key conditions. With both instances
			' Nothing it is the only restriction; if Filter is also Nothing, only
			' maxNumberOfItemsToReturn and paging limit the fetch.
			If Not Filter Is Nothing Then
				extraFilterOnPKSide.AddWithAnd(Filter)
			End If

			' get multi now 
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, extraFilterOnPKSide, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function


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
			' The relations are only needed when selectFilter or sortClauses refer to fields of
			' other entities, because the query must join to them. With pageSize 10, page 4
			' returns rows 31 to 40.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Deletes entities, using the relation(s) specified between the entity to delete and the other entities in the query. Extra filter can be applied. Filters can be empty.
		''' Both versions (FieldCompareValuePredicate or PredicateExpression) can be used. </summary>
		''' <param name="importacionCampoTipoInstance">Extra filter entity added to limit the ImportacionCampoEntity objects to delete. Can be specified when targetEntity is a child entity in a inheritance hierarchy type TargetPerEntity. The fields set in the passed in entity must denote a PK, which represents an FK in this entity to use as a filter. Defaults to not used.</param>
		''' <param name="containingTransaction">The transaction object the action should participate in. Pass in Nothing if action is not part of a transaction.</param>
		''' <param name="importacionTipoInstance">Extra filter entity added to limit the ImportacionCampoEntity objects to delete. Can be specified when targetEntity is a child entity in a inheritance hierarchy type TargetPerEntity. The fields set in the passed in entity must denote a PK, which represents an FK in this entity to use as a filter. Defaults to not used.</param>
		''' <returns>The amount of deleted entities</returns>
		Public Overloads Function DeleteMulti(containingTransaction As ITransaction, importacionCampoTipoInstance As IEntity, importacionTipoInstance As IEntity) As Integer
			Dim deleteFilter As IPredicateExpression
			Dim fieldsOfPkSide As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ImportacionCampoEntity)
			' If both instances are Nothing, this filter is empty, so the delete reaches every
			' ImportacionCampo row rather than a subset.
			deleteFilter = CreateFilterUsingForeignKeys(importacionCampoTipoInstance, importacionTipoInstance, fieldsOfPkSide)

			' perform the actual delete action 
			Return MyBase.DeleteMulti(containingTransaction, deleteFilter)
		End Function


		''' <summary>Updates entities directly in the persistent storage, without the need to fetch these entities first. Both the fields to update and their values are drawn from
		''' entityWithNewValues. entityWithNewValues can't be Nothing and has to be of the type which matches the type of the entities targeted for update. The filter predicate expression
		''' or filter field compare predicate can be used to limit the amount of entities to update. If the predicate filter is left empty, all entities of the type of entityWithNewValues will
		''' be updated in the persistent storage, effectively updating the whole Table. If a filled predicate object is passed in, the Set clause will be appended to the existing
		''' Predicateexpression object, so any parameters from the predicate expression are effectively passed on to the new query as well. This makes it possible to update an existing
		''' filter with a new value set.<br/><br/>Entities can be updated using the relation(s) specified between the entity to update and the other entities in the query. Extra filter can be applied. Filters can be empty.
		''' Only the fields specified in entityWithNewValues are updated, if a field is not changed in entityWithNewValues, it will not be updated in the database (and its ReadOnly flag will not be set). 
		''' If you want to update all fields in a table, make sure you set all fields using the fieldname syntax (entity.Fields("fieldname").CurrentValue = "fieldvalue") or first call SetAllDirty()
		''' on the field list of the entity (entity.Fields.SetAllDirty()). All these entities are updated in one operation. Be aware of the fact that most, if not all, database systems will
		''' run this operation in a transaction automatically. It therefore is a heavy operation, not to be used with large sets of entities. Please the other UpdateMulti() overload which accepts
		''' a relationcollection object.
		''' Both versions (FieldCompareValuePredicate or PredicateExpression) can be used. </summary>
		''' <param name="entityWithNewValues">Entity instance holding the new values to update in the existing entities specified by the other parameters of this method. Cannot be Nothing.</param>
		''' <param name="containingTransaction">The transaction object the action should participate in. Pass in Nothing if action is not part of a transaction.</param>
		''' <param name="importacionCampoTipoInstance">Extra filter entity added to limit the ImportacionCampoEntity objects to update. Can be specified when targetEntity is a child entity in a inheritance hierarchy type TargetPerEntity. The fields set in the passed in entity must denote a PK, which represents an FK in this entity to use as a filter. Defaults to not used.</param>
		''' <param name="importacionTipoInstance">Extra filter entity added to limit the ImportacionCampoEntity objects to update. Can be specified when targetEntity is a child entity in a inheritance hierarchy type TargetPerEntity. The fields set in the passed in entity must denote a PK, which represents an FK in this entity to use as a filter. Defaults to not used.</param>
		''' <returns>The amount of updated entities</returns>
		Public Overloads Function UpdateMulti(entityWithNewValues As IEntity, containingTransaction As ITransaction, importacionCampoTipoInstance As IEntity, importacionTipoInstance As IEntity) As Integer
			Dim extraFilterOnPKSide As IPredicateExpression
			Dim fieldsOfPkSide As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ImportacionCampoEntity)
			' The empty-filter case from DeleteMulti applies here too. With both instances
			' Nothing, every ImportacionCampo row receives the changed fields of
			' entityWithNewValues.
			extraFilterOnPKSide = CreateFilterUsingForeignKeys(importacionCampoTipoInstance, importacionTipoInstance, fieldsOfPkSide)

			' perform the actual update action 
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, extraFilterOnPKSide)
		End Function

		''' <summary>
		''' GetMulti, DeleteMulti and UpdateMulti all build their filter here, so the same pair of
		''' instances selects the same rows in all three. Only the key property of each instance is
		''' read; its other fields play no part.
		''' </summary>
		Private Overloads Function CreateFilterUsingForeignKeys(importacionCampoTipoInstance As IEntity, importacionTipoInstance As IEntity, fieldsToReturn As IEntityFields) As IPredicateExpression
			Dim extraFilterOnPKSide As IPredicateExpression = New PredicateExpression()
			' A Nothing instance adds no condition for that key. When both instances are Nothing,
			' the returned expression is empty and restricts nothing.
			If Not importacionCampoTipoInstance Is Nothing Then
				' Field index 2 is taken as the IdImportacionCampoTipo column and index 1 as
				' IdImportacionTipo. These positions follow the field order of
				' ImportacionCampoEntity, so reordering its fields would make the filter compare
				' the wrong columns. DirectCast throws InvalidCastException if the instance is not
				' an ImportacionCampoTipoEntity.
				extraFilterOnPKSide.Add(New FieldCompareValuePredicate(fieldsToReturn(2), ComparisonOperator.Equal, DirectCast(importacionCampoTipoInstance, ImportacionCampoTipoEntity).IdImportacionCampoTipo))
			End If
			If Not importacionTipoInstance Is Nothing Then
				' PredicateExpression.Add joins conditions with AND, so passing both instances
				' keeps only rows that match both ids. An instance of any type other than
				' ImportacionTipoEntity makes DirectCast throw.
				extraFilterOnPKSide.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(importacionTipoInstance, ImportacionTipoEntity).IdImportacionTipo))
			End If

			Return extraFilterOnPKSide
		End Function

		#Region "Included Code"

		''' <summary>Determines what connection to pass to the DbCommand Database implementation. If the optional transaction in transactionToUse is
		''' not Nothing, the connection of this transaction is returned. Otherwise a new instance of the connection is returned,
		''' set with the right connection string.</summary>
		''' <param name="transactionToUse">Transaction encapsulation object to use to pass to the Database implementation. If not specified, pass in Nothing.</param>
		Protected Overrides Function DetermineConnectionToUse(transactionToUse As ITransaction) As IDbConnection
			' Every DAO class here delegates to DbUtils, so a change to connection handling there
			' applies to all of them at once.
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
