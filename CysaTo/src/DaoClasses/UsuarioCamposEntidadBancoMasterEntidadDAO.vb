Imports System
Imports System.ComponentModel
Imports System.Data
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.DaoClasses

Namespace DaoClasses
	''' <summary>Concrete DAO Class for entity: UsuarioCamposEntidadBancoMasterEntidadEntity. </summary>
	Public Class UsuarioCamposEntidadBancoMasterEntidadDAO
	Inherits DaoBase

#Region "Class Constructor"

		''' <summary>CTor</summary>
		Public Sub New()
            ' The entity name and the factory must name the same entity. The SQL Server engine
            ' fixes the SQL dialect.
            MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioCamposEntidadBancoMasterEntidadEntity", New UsuarioCamposEntidadBancoMasterEntidadEntityFactory())
		End Sub

        ''' <summary>Special CTor for hierarchical types / inheritance</summary>
        Friend Sub New(ByVal inheritanceInfoProviderToUse As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider, ByVal dqeToUse As SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase, ByVal typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, ByVal entityName As System.String, ByVal entityFactory As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
            MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
        End Sub
#End Region

#Region "Standard DAO methods (split in partial classes if needed)"

#Region "Generated DAO code"

		''' <summary>Retrieves in the calling UsuarioCamposEntidadBancoMasterEntidadCollection object (which is mandatory) all entities which have the specified related entity. </summary>
		''' <param name="containingTransaction">The transaction object to use for the retrieval. Can be null.</param>
		''' <param name="collectionToFill">IEntityCollection to fill with the entities retrieved. Will be cleared before the fetch proceeds.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. Default is 0 (all)</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of this query. If not set, no sort operation will take place</param>
		''' <param name="entityFactoryToUse">Factory to use to create the instance(s) of the entity(ies) to retrieve</param>
		''' <param name="Filter">Extra custom filter which is appended to the filter generated using the other parameters</param>
		''' <param name="entidadInstance">EntidadEntity instance to filter on. Can be null.</param>
		''' <param name="usuarioCamposEntidadBancoMasterInstance">UsuarioCamposEntidadBancoMasterEntity instance to filter on. Can be null.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		''' <remarks>If used with large tables, allways try to supply a filter to filter the entities to return, otherwise the query can return too large amounts of rows</remarks>
		Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadBancoMasterInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Stored before the fetch so the base class builds the rows with this factory.
			Me.EntityFactoryToUse = entityFactoryToUse
			Dim fieldsInResultset As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEntidadBancoMasterEntidadEntity)

            Dim toFetchUsingFilter As IPredicateExpression = CreateFilterUsingForeignKeys(entidadInstance, usuarioCamposEntidadBancoMasterInstance, fieldsInResultset)

			If Filter IsNot Nothing Then
				' Filter is appended with AND after the key predicates, so it narrows the result
				' and never widens it.
				toFetchUsingFilter.AddWithAnd(Filter)
			End If

            ' No relations are passed, so Filter may only use this entity's fields. Pages count
            ' from 1: page 2 with a size of 50 covers rows 51 to 100.
            Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, toFetchUsingFilter, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves the entities which match the specified filter into a DataTable.</summary>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' relations is forwarded, so selectFilter may reference joined entities as long as
			' they appear in that collection.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Deletes the entities which are related to the specified entities from the persistent storage.</summary>
		''' <param name="containingTransaction">The transaction object to use for the deletion. Can be null.</param>
		''' <param name="entidadInstance">EntidadEntity instance to filter on. Can be null.</param>
		''' <param name="usuarioCamposEntidadBancoMasterInstance">UsuarioCamposEntidadBancoMasterEntity instance to filter on. Can be null.</param>
		''' <returns>The amount of rows affected.</returns>
		Public Overloads Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadBancoMasterInstance As IEntity) As Integer
			Dim toFetchUsingFilter As IPredicateExpression
			Dim fieldsInResultset As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEntidadBancoMasterEntidadEntity)

			' With both instances Nothing the delete is not narrowed. Pass at least one to limit
			' it to one side of the link.
			toFetchUsingFilter = CreateFilterUsingForeignKeys(entidadInstance, usuarioCamposEntidadBancoMasterInstance, fieldsInResultset)
			' Delete Multi
			Return MyBase.DeleteMulti(containingTransaction, toFetchUsingFilter)
		End Function

		''' <summary>Updates the affected entities in the DB with the values in the passed in entity. All affected entities will be updated on the fields which have changed in the passed in entity. Any field which has its IsChanged flag set to false will not be updated. All affected entities are updated using the same values.</summary>
		''' <param name="entityWithNewValues">Entity with to-be-new values for the entities to update. Its IsMultiUpdateable property dictates which fields are used as the new values. Only fields with IsMultiUpdateable set to true are used. How many fields are updated depend on the value of the WillUpdateOnlyChangedFields property.</param>
		''' <param name="containingTransaction">The transaction object to use for the update. Can be null.</param>
		''' <param name="entidadInstance">EntidadEntity instance to filter on. Can be null.</param>
		''' <param name="usuarioCamposEntidadBancoMasterInstance">UsuarioCamposEntidadBancoMasterEntity instance to filter on. Can be null.</param>
		''' <returns>The amount of rows affected.</returns>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadBancoMasterInstance As IEntity) As Integer
			Dim fieldsInResultset As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEntidadBancoMasterEntidadEntity)
			' The same narrowing rule applies as in DeleteMulti, and every narrowed row receives
			' identical values from entityWithNewValues.
			Dim toFetchUsingFilter As IPredicateExpression = CreateFilterUsingForeignKeys(entidadInstance, usuarioCamposEntidadBancoMasterInstance, fieldsInResultset)

			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, toFetchUsingFilter)
		End Function


		''' <summary>Determines the connection to use. Will return the connection object contained in the passed in transaction object if it's not null.</summary>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a DbDataAdapter object and returns it.</summary>
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function

		''' <summary>Creates the filter to use for a fetch for this DAO for this entity type, using the foreign key/primary keys found in the entities specified</summary>
		Private Function CreateFilterUsingForeignKeys (ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadBancoMasterInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' Both keys are AND-ed. Passing both selects the rows linking that bank entity to that
			' master record, while passing neither leaves the expression empty and unrestricted.
			Dim toReturn As IPredicateExpression = New PredicateExpression()
			If entidadInstance IsNot Nothing
				' Index 0 is compared with the bank entity key by position, so reordering this
				' entity's fields changes which column is compared. An argument that is not an
				' EntidadEntity throws InvalidCastException.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(0), ComparisonOperator.Equal, DirectCast(entidadInstance, EntidadEntity).Identidad))
			End If
			If usuarioCamposEntidadBancoMasterInstance IsNot Nothing
				' Index 1 is compared with the master key. A non-Nothing argument of another type
				' throws InvalidCastException.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(usuarioCamposEntidadBancoMasterInstance, UsuarioCamposEntidadBancoMasterEntity).IdusuarioCamposEntidadBancoMaster))
			End If
			Return toReturn
		End Function


#End Region

#End Region

	End Class
End Namespace
