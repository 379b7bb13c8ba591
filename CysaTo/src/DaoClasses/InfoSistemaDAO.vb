Imports System
Imports System.Data
Imports System.Data.Common
Imports System.ComponentModel
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace DaoClasses
	''' <summary>DAO class for the entity InfoSistema. </summary>
	Public Class InfoSistemaDAO
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.DaoBase

		''' <summary>CTor</summary>
		Public Sub New()
			' Wires this DAO to the SQL Server query engine, with no inheritance hierarchy and the
			' InfoSistema entity factory.
			MyBase.New(HelperClasses.InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None, "InfoSistemaEntity", New FactoryClasses.InfoSistemaEntityFactory())
		End Sub

		''' <summary>CTor</summary>
		''' <param name="inheritanceInfoProviderToUse">The inheritance info provider to use.</param>
		''' <param name="dqeToUse">The dynamic query engine to use.</param>
		''' <param name="typeOfInheritance">The type of inheritance.</param>
		''' <param name="entityName">Name of the entity.</param>
		''' <param name="entityFactory">The entity factory.</param>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider, ByVal dqeToUse As SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase, ByVal typeOfInheritance As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			' Friend, so only code in this assembly can supply another query engine, inheritance
			' info or factory.
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary>Retrieves in a datatable all DataRows with a projection on a set of fields (InclusionList), which are specified by a filter, a relations collection, it's possible to specify aliases, and  specify a parameter group other than the primary target table to project out on. Only rows which satisfy the filter and are joined with the specified relations are returned.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. When set to 0, the resultset isn't limited. When a page is specified, the limit is applied to the page, not the total resultset. </param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset, when sorting is requested. Pass Nothing, or an empty sort object when no sorting is required</param>
		''' <param name="selectFilter">Predicate expression which holds the filter for the set to retrieve. Pass Nothing if no filter is needed.</param>
		''' <param name="relations">The relations collection which holds the necessary relations between the entities used in the expressions, sort clauses and/or filter.</param>
		''' <param name="pageNumber">The page number to retrieve. When set to 0, the entire set will be returned.</param>
		''' <param name="pageSize">Represents the maximum number of elements that a page can contain. When set to 0 the resultset isn't limited.</param>
		''' <returns>A DataTable object with the DataRows which were retrieved</returns>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As System.Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As System.Data.DataTable
			' The only data method on this DAO; it reads InfoSistema rows into a DataTable. Pass
			' Nothing for selectFilter and relations to read all rows, and pageNumber 0 for no
			' paging.
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


#Region "DAO Utility methods"
		''' <summary>Determines what connection to use in a new call. This can be the ambient connection or through the pool</summary>
		''' <param name="transactionToUse">A transaction object if the action to be performed using the conncetion is involved in a transaction or Nothing otherwise</param>
		''' <returns>The connection to use in the action or Nothing if an implosive connection is created on the method's exit</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As System.Data.IDbConnection
			' Shares DbUtils connection selection with the other DAOs, reusing the transaction's
			' connection when one is given.
			Return HelperClasses.DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a new, SD.LLBLGen.Pro.ORMSupportClasses specific DataAdapter object which is initialized to use a transaction, if supplied, otherwise create it without transaction support</summary>
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			' Shares the DbUtils adapter creation with the other DAOs.
			Return HelperClasses.DbUtils.CreateDataAdapter()
		End Function


#End Region

	End Class
End Namespace
