Namespace HelperClasses
	''' <summary>
	''' This transaction is bound to one ADO.NET connection. Unlike TransactionComPlus, it hands a
	''' physical transaction from DbUtils to its base class, so commit and rollback act on that
	''' connection.
	''' </summary>
	Public Class Transaction
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.TransactionBase


	#Region "Constructor"

		''' <summary>
		''' Ctor.
		''' </summary>
		''' <param name="transactionIsolationLevel">Direct IsolationLevel ADO.NET enum to use for the transaction</param>
		''' <param name="name">the name of the transaction</param>
		Public Sub New(ByVal transactionIsolationLevel As IsolationLevel, ByVal name As String)
			MyBase.New(transactionIsolationLevel, name)
		End Sub
					   
		''' <summary>
		''' Ctor.
		''' </summary>
		''' <param name="transactionIsolationLevel">Direct IsolationLevel ADO.NET enum to use for the transaction</param>
		''' <param name="name">the name of the transaction</param>
		''' <param name="connectionString">the connection string to use for connecting to the database for all elements in this transaction. Will be used in all 
		''' CreateConnection() methods.</param>
		Public Sub New(ByVal transactionIsolationLevel As IsolationLevel, ByVal name As String, ByVal connectionString As String)
			MyBase.New(transactionIsolationLevel, name, connectionString)
		End Sub

	#End Region


		''' <summary>
		''' Uses the CreateConnection() method of DbUtils
		''' </summary>
		''' <returns>Ready to use connection</returns>
		Protected Overrides Function CreateConnection() As IDbConnection
			Return DbUtils.CreateConnection()
		End Function

		''' <summary>
		''' Uses the CreateConnection() method of DbUtils
		''' </summary>
		''' <param name="connectionString">ConnectionString to use for creating the Connection</param>
		''' <returns>Ready to use connection</returns>
		Protected Overrides Function CreateConnection(ByVal connectionString As String) As IDbConnection
			Return DbUtils.CreateConnection(connectionString)
		End Function

		''' <summary>
		''' Uses the CreateTransaction() method of DbUtils
		''' </summary>
		''' <returns>Ready to use transaction</returns>
		Protected Overrides Function CreatePhysicalTransaction() As IDbTransaction
			' This relies on the base class having set ConnectionToUse before it is called. The
			' isolation level and name are the ones given to the constructor, so they cannot
			' change once the transaction exists.
			Return DbUtils.CreateTransaction(Me.ConnectionToUse, Me.TransactionIsolationLevel, Me.Name)
		End Function


	End Class
End Namespace
