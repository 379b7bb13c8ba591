Imports System
Imports System.ComponentModel
Imports System.Data
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.DaoClasses

Namespace DaoClasses
	''' <summary>Concrete DAO Class for entity: UsuarioCamposEmpresaMasterEmpresaEntity. </summary>
	Public Class UsuarioCamposEmpresaMasterEmpresaDAO
	Inherits DaoBase

#Region "Class Constructor"

		''' <summary>CTor</summary>
		Public Sub New()
            ' The entity name and the factory must describe the same entity. The SQL Server query
            ' engine fixes the SQL dialect for every query this DAO builds.
            MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioCamposEmpresaMasterEmpresaEntity", New UsuarioCamposEmpresaMasterEmpresaEntityFactory())
		End Sub

        ''' <summary>Special CTor for hierarchical types / inheritance</summary>
        Friend Sub New(ByVal inheritanceInfoProviderToUse As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider, ByVal dqeToUse As SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase, ByVal typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, ByVal entityName As System.String, ByVal entityFactory As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
            MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
        End Sub
#End Region

#Region "Standard DAO methods (split in partial classes if needed)"

#Region "Generated DAO code"

		''' <summary>Retrieves in the calling UsuarioCamposEmpresaMasterEmpresaCollection object (which is mandatory) all entities which have the specified related entity. </summary>
		''' <param name="containingTransaction">The transaction object to use for the retrieval. Can be null.</param>
		''' <param name="collectionToFill">IEntityCollection to fill with the entities retrieved. Will be cleared before the fetch proceeds.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. Default is 0 (all)</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of this query. If not set, no sort operation will take place</param>
		''' <param name="entityFactoryToUse">Factory to use to create the instance(s) of the entity(ies) to retrieve</param>
		''' <param name="Filter">Extra custom filter which is appended to the filter generated using the other parameters</param>
		''' <param name="empresaInstance">EmpresaEntity instance to filter on. Can be null.</param>
		''' <param name="usuarioCamposEmpresaMasterInstance">UsuarioCamposEmpresaMasterEntity instance to filter on. Can be null.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		''' <remarks>If used with large tables, allways try to supply a filter to filter on. Otherwise, the query will return a large amount of data.</remarks>
		Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal empresaInstance As IEntity, ByVal usuarioCamposEmpresaMasterInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Set before the fetch so the rows are built with the caller's factory.
			Me.EntityFactoryToUse = entityFactoryToUse
			Dim fieldsInResultset As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEmpresaMasterEmpresaEntity)

            Dim toFetchUsingFilter As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, usuarioCamposEmpresaMasterInstance, fieldsInResultset)

			If Filter IsNot Nothing Then
				' The caller's Filter is AND-ed after the key predicates, so it can only narrow
				' the key filter, never widen it.
				toFetchUsingFilter.AddWithAnd(Filter)
			End If

            ' No relations are passed, so Filter may only reference fields of this entity. Pages
            ' count from 1: pageNumber 3 with pageSize 20 returns rows 41 to 60 of the sorted set.
            Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, toFetchUsingFilter, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves the entities which match the specified filter into a DataTable.</summary>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Deletes the entities which are related to the specified entities from the persistent storage.</summary>
		''' <param name="containingTransaction">The transaction object to use for the deletion. Can be null.</param>
		''' <param name="empresaInstance">EmpresaEntity instance to filter on. Can be null.</param>
		''' <param name="usuarioCamposEmpresaMasterInstance">UsuarioCamposEmpresaMasterEntity instance to filter on. Can be null.</param>
		''' <returns>The amount of rows affected.</returns>
		Public Overloads Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity, ByVal usuarioCamposEmpresaMasterInstance As IEntity) As Integer
			Dim toFetchUsingFilter As IPredicateExpression
			Dim fieldsInResultset As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEmpresaMasterEmpresaEntity)

			' With both instances Nothing the filter is empty, so the delete is not narrowed to
			' any company or master record.
			toFetchUsingFilter = CreateFilterUsingForeignKeys(empresaInstance, usuarioCamposEmpresaMasterInstance, fieldsInResultset)
			' Delete Multi
			Return MyBase.DeleteMulti(containingTransaction, toFetchUsingFilter)
		End Function

		''' <summary>Updates the affected entities in the DB with the values in the passed in entity. All affected entities will be updated on the fields which have changed in the passed in entity. Any field which has its IsChanged flag set to false will not be updated. All affected entities are updated using the same values.</summary>
		''' <param name="entityWithNewValues">Entity with to-be-new values for the entities to update. Its IsMultiUpdateable property dictates which fields are used as the new values. Only fields with IsMultiUpdateable set to true are used. How many fields are updated depend on the value of the WillUpdateOnlyChangedFields property.</param>
		''' <param name="containingTransaction">The transaction object to use for the update. Can be null.</param>
		''' <param name="empresaInstance">EmpresaEntity instance to filter on. Can be null.</param>
		''' <param name="usuarioCamposEmpresaMasterInstance">UsuarioCamposEmpresaMasterEntity instance to filter on. Can be null.</param>
		''' <returns>The amount of rows affected.</returns>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity, ByVal usuarioCamposEmpresaMasterInstance As IEntity) As Integer
			Dim fieldsInResultset As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEmpresaMasterEmpresaEntity)
			' As in DeleteMulti, without either instance the update is not narrowed, and every
			' affected row receives the same new values.
			Dim toFetchUsingFilter As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, usuarioCamposEmpresaMasterInstance, fieldsInResultset)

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
		Private Function CreateFilterUsingForeignKeys (ByVal empresaInstance As IEntity, ByVal usuarioCamposEmpresaMasterInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' The supplied instances are combined with AND, so passing both keeps only rows that
			' match both keys. With both Nothing the expression stays empty and adds no
			' restriction.
			Dim toReturn As IPredicateExpression = New PredicateExpression()
			If empresaInstance IsNot Nothing
				' Index 0 of this entity's fields is matched against the company key by position,
				' so reordering the entity's fields would silently filter on another column.
				' DirectCast needs a real EmpresaEntity; any other IEntity throws
				' InvalidCastException.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(0), ComparisonOperator.Equal, DirectCast(empresaInstance, EmpresaEntity).Idempresa))
			End If
			If usuarioCamposEmpresaMasterInstance IsNot Nothing
				' Index 1 is matched against the master record's key by the same positional rule.
				' A non-Nothing argument that is not a UsuarioCamposEmpresaMasterEntity throws
				' InvalidCastException.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, DirectCast(usuarioCamposEmpresaMasterInstance, UsuarioCamposEmpresaMasterEntity).IdusuarioCamposEmpresaMaster))
			End If
			Return toReturn
		End Function


#End Region

#End Region

	End Class
End Namespace
