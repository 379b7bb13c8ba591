' Provides data access for UsuarioCamposEmpresaMaster. It offers a DataTable fetch that takes the
' caller's filter and relations unchanged, plus two fetches of master records tied to an empresa
' through the UsuarioCamposEmpresaMasterEmpresa link entity. The class defines no foreign-key
' filter helper and no delete or update overloads of its own, so those operations come only from
' DaoBase. Connections and data adapters are obtained through DbUtils.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.FactoryClasses

Namespace DaoClasses
	''' <summary>Data-access class for entity collection UsuarioCamposEmpresaMaster </summary>
	Public Class UsuarioCamposEmpresaMasterDAO
	Inherits DaoBase
	
		#Region "Class Member Declarations"
		
		#End Region

        #Region "Constructor"
		''' <summary>CTor.</summary>
		Public Sub New()
			' Binds this DAO to the UsuarioCamposEmpresaMasterEntity name and factory with no
			' inheritance hierarchy.
			Mybase.New(InheritanceInfoProviderSingleton.GetInstance(), new DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioCamposEmpresaMasterEntity", new UsuarioCamposEmpresaMasterEntityFactory())
		End Sub
		
		''' <summary> CTor, using a custom Inheritance Info Provider and Entity factory
		''' <param name="inheritanceInfoProviderToUse">The inheritance info provider to use.</param>
		''' <param name="dqeToUse">The dqe to use.</param>
		''' <param name="typeOfInheritance">The type of inheritance for this DAO.</param>
		''' <param name="entityName">Name of the entity.</param>
		''' <param name="entityFactory">The entity factory.</param>
		''' </summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider,ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory )
			Mybase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
        #End Region

		''' <summary>
		''' Passes the caller's predicate and relations straight to the base action and returns the
		''' filled DataTable.
		''' </summary>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable 
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber  , pageSize )
		End Function

		''' <summary>
		''' Returns master records connected to the given empresa, paged by pageNumber and pageSize.
		''' empresaInstance must not be Nothing, since its Fields collection is read directly.
		''' </summary>
		Public Function GetMultiUsingEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEmpresaMasterEntity)
			Dim relationsToWalk As RelationCollection = New RelationCollection()
			' The first join reaches the link entity under the alias. The second join starts from
			' that same alias, so both joins go through one link-table instance before reaching
			' Empresa, which has no alias.
			relationsToWalk.Add(UsuarioCamposEmpresaMasterEntity.Relations.UsuarioCamposEmpresaMasterEmpresaEntityUsingIdusuarioCamposEmpresaMaster, "UsuarioCamposEmpresaMasterEmpresa_")
			relationsToWalk.Add(UsuarioCamposEmpresaMasterEmpresaEntity.Relations.EmpresaEntityUsingIdempresa, "UsuarioCamposEmpresaMasterEmpresa_", String.Empty, JoinHint.None)
			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relationsToWalk , pageNumber , pageSize) 
		End Function

		''' <summary>
		''' Uses the same joins and filter as the paged overload, but loads related entities along
		''' prefetchPathToUse instead of paging.
		''' </summary>
		Public Function GetMultiUsingEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEmpresaMasterEntity)
			Dim relationsToWalk As RelationCollection = New RelationCollection()
			relationsToWalk.Add(UsuarioCamposEmpresaMasterEntity.Relations.UsuarioCamposEmpresaMasterEmpresaEntityUsingIdusuarioCamposEmpresaMaster, "UsuarioCamposEmpresaMasterEmpresa_")
			relationsToWalk.Add(UsuarioCamposEmpresaMasterEmpresaEntity.Relations.EmpresaEntityUsingIdempresa, "UsuarioCamposEmpresaMasterEmpresa_", String.Empty, JoinHint.None)
			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))
			' This base GetMulti overload takes a prefetch path and no page arguments.
			return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relationsToWalk, prefetchPathToUse) 
		End Function

		#Region "Custom DAO code (not generated)"
		
		#End Region


		#Region "Connection and Transaction Creation Methods"
		''' <summary>Determines the connection to use within an Action based on the optional transaction passed.</summary>
		''' <param name="transactionToUse">Optional transaction to use.</param>
		''' <returns>Either the connection inside the transactionToUse or a new connection.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As System.Data.IDbConnection
			' Delegated to DbUtils, so connection choice matches the other DAOs here.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates the DbDataAdapter object needed by the Dynamic Query Engine to execute queries.</summary>
		''' <returns>a new DbDataAdapter object</returns>
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			' The adapter also comes from DbUtils, keeping query execution consistent with the
			' connection chosen above.
			Return DbUtils.CreateDataAdapter()
		End Function
		#End Region

	End Class
End Namespace
