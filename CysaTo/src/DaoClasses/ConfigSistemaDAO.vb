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
	''' General DAO class for the ConfigSistemaEntity object.
	''' </summary>
	Public Class ConfigSistemaDAO
		Inherits DaoBase

		''' <summary> CTor</summary>
		Public Sub New()
			' The entity name string and the factory must both refer to ConfigSistema. There is no
			' inheritance hierarchy, so no subtype resolution occurs.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), new DynamicQueryEngine(), InheritanceHierarchyType.None, "ConfigSistemaEntity", New CysaTo.FactoryClasses.ConfigSistemaEntityFactory)
		End Sub
		' ctor that takes inheritance info, which is the case for subclasses which also use this class. 
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			' Subclass constructor. The arguments reach the base class unchanged.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary> Retrieves a resultset and returns it as a DataTable instance. It will contain the rows collected by the query produced inside the call. No conversion to entities will take place.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items the retrieval query should return. The limit is applied to the entity's table directly, so the filter can be based on related entities. Switched off by supplying a value smaller than 1</param>
		''' <param name="sortClauses">A collection of sort clauses (SortClause objects) to sort the fetched entities. If no sort clauses are supplied the resultset is returned in random order (set Nothing to sortClauses to indicate you won't supply any)</param>
		''' <param name="selectFilter">Selection predicate to produce the resultset. If no selection predicate is specified, the resultset will contain all elements in the table.</param>
		''' <param name="relations">Collection of HvRelations objects to produce the correct join clauses for resultset generation.</param>
		''' <param name="pageNumber">Pagenumber of the dataset to load.</param>
		''' <param name="pageSize">Amount of elements per page to load.</param>
		''' <returns>The filled datatable with the rows returned by the query.</returns>
		Public Overridable Overloads Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' This is the only fetch this class declares itself, and it builds no foreign-key
			' filter. The whole selection comes from selectFilter and relations, and without a
			' selectFilter every settings row is returned.
			Return PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>The method with which the connection object which points to the database to use is assembled.</summary>
		''' <param name="transactionToUse">The transaction to use when finding the connection object. If transactionToUse is not Nothing, the connection object found in transactionToUse will be used as the connection to use for the query, otherwise, a new connection object is assembled. When a transaction is used, the connection is not closed by this routine, as it is managed by the calling Transaction object.</param>
		''' <returns>a IDbConnection.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			' Delegated so that settings reads join an active transaction the same way other DAOs
			' do.
			Return CysaTo.HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>The method with which the dataadapter object is created.</summary>
		''' <returns>a DbDataAdapter.</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			' Uses the shared adapter factory, so the DataTable fill runs on the same provider as
			' the connection.
			Return CysaTo.HelperClasses.DbUtils.CreateDataAdapter()
		End Function

	End Class		
End Namespace
