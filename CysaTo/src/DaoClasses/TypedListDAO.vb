Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.FactoryClasses

Namespace DaoClasses
	''' <summary>Data-access class for entity collection TypedList </summary>
	Public Class TypedListDAO
	Inherits DaoBase
	
		#Region "Class Member Declarations"
		
		#End Region

        #Region "Constructor"
		''' <summary>CTor.</summary>
		Public Sub New()
			' No entity name and no entity factory are passed, so this DAO is not bound to one
			' entity. The columns of every query come from the fieldsToReturn that a caller
			' supplies.
			Mybase.New(InheritanceInfoProviderSingleton.GetInstance(), new DynamicQueryEngine(), InheritanceHierarchyType.None, String.Empty, Nothing)
		End Sub
        #End Region

        ''' <summary>
        ''' Passes everything through unchanged: fields, filter, relations, grouping,
        ''' allowDuplicates, the row cap and paging. The Boolean comes straight from the base
        ''' action, and tableToFill is filled in place.
        ''' </summary>
        Public Function GetMultiAsDataTable(ByVal fieldsToReturn As IEntityFields, ByVal tableToFill As DataTable, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal allowDuplicates As Boolean, ByVal groupByClause As IGroupByCollection, ByVal transactionToUse As ITransaction , ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean 
			Return MyBase.PerformGetMultiAsDataTableAction(fieldsToReturn, tableToFill, maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, allowDuplicates, groupByClause, transactionToUse, pageNumber  , pageSize )
		End Function

		#Region "Custom DAO code (not generated)"

		#End Region

		#Region "Connection and Transaction Creation Methods"
		''' <summary>Determines the connection to use within an Action based on the optional transaction passed.</summary>
		''' <param name="transactionToUse">Optional transaction to use.</param>
		''' <returns>Either the connection inside the transactionToUse or a new connection.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As System.Data.IDbConnection
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates the DbDataAdapter object needed by the Dynamic Query Engine to execute queries.</summary>
		''' <returns>a new DbDataAdapter object</returns>
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function
		#End Region

	End Class
End Namespace
