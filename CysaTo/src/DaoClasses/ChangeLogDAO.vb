Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

Namespace DaoClasses
	''' <summary>Class which is used to execute queries for the ChangeLogEntity, and for quick saves to the database. </summary>
	Public Class ChangeLogDAO
		Inherits DaoBase

		''' <summary>CTor. </summary>
		Public Sub New()
			' Each instance creates its own SQL Server query engine; the entity name and factory
			' bind this DAO to ChangeLog rows.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), 0, "ChangeLogEntity", New CysaTo.FactoryClasses.ChangeLogEntityFactory())
		End Sub

		''' <summary>CTor which can be used for Inheritance scenarios</summary>
		''' <param name="inheritanceInfoProviderToUse">The inheritance info provider which is used to determine what entity to create and which table to read from.</param>
		''' <param name="typeOfInheritance">The type of inheritance.</param>
		''' <param name="entityName">the name of the topmost supertype in the inheritance structure.</param>
		''' <param name="dqeToUse">Dynamic Query Engine to use in derived class DAO instances.</param>
		''' <param name="entityFactory">Factory to use for instantiating change log entity entities </param>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Fills the passed in collection with the ChangeLogEntity objects which reference the passed in Change Log Acciones Tipos, Change Log Areas, Empresas and Usuarios</summary>
		''' <param name="containingTransaction">The transaction the fetch is part of, or Nothing if not inside a transaction.</param><param name="collectionToFill">Collection to fill with the entity objects retrieved</param><param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param><param name="sortClauses">The order by specifications for the sorting of the resultset.</param><param name="entityFactoryToUse">A concrete factory instance which is used to create the objects during the fetch</param><param name="Filter">Extra filter to limit the search result, combined with And with the foreign key filter</param><param name="changeLogAccionTipoInstance">The EntityToFetchWith / Reference object to get the Changelogs of passed in Change Log Acciones Tipos</param><param name="changeLogAreaInstance">The EntityToFetchWith / Reference object to get the Changelogs of passed in Change Log Areas</param><param name="empresaInstance">The EntityToFetchWith / Reference object to get the Changelogs of passed in Empresas</param><param name="usuarioInstance">The EntityToFetchWith / Reference object to get the Changelogs of passed in Usuarios</param><param name="pageNumber">Page number to retrieve (only used for paged queries)</param><param name="pageSize">Page size of the page to retrieve (only used for paged queries)</param>
		Public Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal changeLogAccionTipoInstance As IEntity, ByVal changeLogAreaInstance As IEntity, ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The factory is set on the DAO before the fetch because PerformGetMultiAction takes
			' no factory argument.
			MyBase.EntityFactoryToUse = entityFactoryToUse

			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogEntity)

			' Each instance left Nothing adds no condition. With all four Nothing the expression
			' is empty, and only Filter, if given, limits the rows.
			Dim bucket As IPredicateExpression = CreateFilterUsingForeignKeys(changeLogAccionTipoInstance, changeLogAreaInstance, empresaInstance, usuarioInstance, fields)

			If Not Filter Is Nothing Then
				' Filter is joined to the key conditions with And. For example, an empresa
				' instance plus Filter returns only that company's entries that also satisfy
				' Filter.
				bucket.AddWithAnd(Filter)
			End If

			' No relations are passed, so Filter should refer only to ChangeLog fields.
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, bucket, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves a data table with all field values of the ChangeLogEntity objects which match with the expression specified. </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset, if any.</param>
		''' <param name="selectFilter">Predicate to use as the where clause of the query</param>
		''' <param name="relations">The set of relations to walk to build the full query</param>
		''' <param name="pageNumber">Page number to retrieve (only used for paged queries)</param>
		''' <param name="pageSize">Page size of the page to retrieve (only used for paged queries)</param>
		''' <returns>Filled DataTable.</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		#Region "Custom DAO code"

		''' <summary>Deletes the entities which reference the passed in entities from the persistent storage</summary>
		''' <param name="containingTransaction">The transaction the delete is part of, or Nothing if not inside a transaction.</param>
		''' <param name="changeLogAccionTipoInstance">The EntityToFetchWith / Reference object to get the Changelogs of passed in Change Log Acciones Tipos</param>
		''' <param name="changeLogAreaInstance">The EntityToFetchWith / Reference object to get the Changelogs of passed in Change Log Areas</param>
		''' <param name="empresaInstance">The EntityToFetchWith / Reference object to get the Changelogs of passed in Empresas</param>
		''' <param name="usuarioInstance">The EntityToFetchWith / Reference object to get the Changelogs of passed in Usuarios</param>
		''' <returns>The number of objects deleted</returns>
		Public Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal changeLogAccionTipoInstance As IEntity, ByVal changeLogAreaInstance As IEntity, ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity) As Integer
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogEntity)

			' With all four instances Nothing the filter is empty, so the delete is not limited to
			' any subset and every ChangeLog row is removed.
			Dim bucket As IPredicateExpression = CreateFilterUsingForeignKeys(changeLogAccionTipoInstance, changeLogAreaInstance, empresaInstance, usuarioInstance, fields)

			' delete stuff.
			Return MyBase.DeleteMulti(containingTransaction, bucket)
		End Function

		''' <summary>Updates the entities which reference the passed in entities using the values in entityWithNewValues.</summary>
		''' <param name="containingTransaction">The transaction the update is part of, or Nothing if not inside a transaction.</param>
		''' <returns>The number of objects updated</returns>
		Public Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal changeLogAccionTipoInstance As IEntity, ByVal changeLogAreaInstance As IEntity, ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity) As Integer
			Dim fields As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogEntity)

			' The same empty-filter rule holds: all four Nothing applies entityWithNewValues to
			' every ChangeLog row.
			Dim bucket As IPredicateExpression = CreateFilterUsingForeignKeys(changeLogAccionTipoInstance, changeLogAreaInstance, empresaInstance, usuarioInstance, fields)

			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, bucket)
		End Function
		#End Region

		''' <summary>Determines which connection to use</summary>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a new DbDataAdapter and returns it</summary>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function

		''' <summary>Creates a predicate expression for a Delete, Update or Getmulti call using the passed in foreign key parameters</summary>
		''' <param name="fieldsToReturn">The fields to return.</param>
		''' <param name="changeLogAccionTipoInstance">The EntityToFetchWith / Reference object to get the Changelogs of passed in Change Log Acciones Tipos</param>
		''' <param name="changeLogAreaInstance">The EntityToFetchWith / Reference object to get the Changelogs of passed in Change Log Areas</param>
		''' <param name="empresaInstance">The EntityToFetchWith / Reference object to get the Changelogs of passed in Empresas</param>
		''' <param name="usuarioInstance">The EntityToFetchWith / Reference object to get the Changelogs of passed in Usuarios</param>
		Private Function CreateFilterUsingForeignKeys(ByVal changeLogAccionTipoInstance As IEntity, ByVal changeLogAreaInstance As IEntity, ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			' Field positions 1 to 4 in the ChangeLog field set are used for company, area, action
			' type and user. They must follow ChangeLogEntity's field order, or the conditions
			' land on the wrong columns.
			Dim toReturn As IPredicateExpression = New PredicateExpression()

			' Conditions added with Add are joined with And, so several instances narrow the
			' result. For example, empresa 5 with usuario 7 matches only entries having both.
			If Not changeLogAccionTipoInstance Is Nothing Then
				' CType needs a ChangeLogAccionTipoEntity here; an instance of any other entity
				' type throws InvalidCastException.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(3), ComparisonOperator.Equal, CType(changeLogAccionTipoInstance, ChangeLogAccionTipoEntity).IdchangeLogAccionTipo))
			End If

			If Not changeLogAreaInstance Is Nothing Then
				' CType needs a ChangeLogAreaEntity; the area key is compared with the field at
				' position 2.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(2), ComparisonOperator.Equal, CType(changeLogAreaInstance, ChangeLogAreaEntity).IdchangeLogArea))
			End If

			If Not empresaInstance Is Nothing Then
				' CType needs an EmpresaEntity; the company key is compared with the field at
				' position 1.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(1), ComparisonOperator.Equal, CType(empresaInstance, EmpresaEntity).Idempresa))
			End If

			If Not usuarioInstance Is Nothing Then
				' CType needs a UsuarioEntity; the user key is compared with the field at position
				' 4.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(4), ComparisonOperator.Equal, CType(usuarioInstance, UsuarioEntity).Idusuario))
			End If


			' The returned expression can be empty; callers either add Filter to it or use it as
			' it is.
			Return toReturn
		End Function

	End Class
End Namespace
