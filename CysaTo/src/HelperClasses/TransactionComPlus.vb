Imports System.EnterpriseServices

Namespace HelperClasses
	''' <summary>
	''' TransactionComPlus class which is used by preference when using a ComPlus based transaction component in which classes derived from ServicedComponent are used. ServicedComponent classes 
	''' are meant to be executed within the COM+ context so this transaction component should only be used in a COM+ hosted service and in combination with a ServicedComponent derived class.
	''' </summary>
	<MustRunInClientContextAttribute(True)> _
	Public Class TransactionComPlus
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.TransactionComPlusBase

	#Region "Constructor"

		''' <summary>
		''' Constructor
		''' </summary>
		Public Sub New()
		End Sub

	#End Region

		''' <summary>
		''' Uses the CreateConnection() method of DbUtilsComPlus
		''' </summary>
		''' <returns>Ready to use connection</returns>
		Protected Overrides Function CreateConnection() As IDbConnection
			' The DbUtilsComPlus helper lives only for this call. This class keeps no reference to
			' it, so every call works on a new helper.
			Dim additionalUnit As New DbUtilsComPlus
			Return additionalUnit.CreateConnection()
		End Function

		''' <summary>
		''' Uses the CreateConnection() method of DbUtilsComPlus
		''' </summary>
		''' <param name="connectionString">ConnectionString to use for creating the Connection</param>
		''' <returns>Ready to use connection</returns>
		Protected Overrides Function CreateConnection(ByVal connectionString As String) As IDbConnection
			Dim additionalUnit As New DbUtilsComPlus
			Return additionalUnit.CreateConnection(connectionString)
		End Function

		''' <summary>
		''' Creates a physical transaction within the COM+ context, therefore this method will always return Nothing. Physical transactions inside ComPlus contexts are not enlisted on the 
		''' connection level anymore, but are enlisted over the whole COM+ context. This makes nested transactions impossible, as a COM+ transaction can't be nested inside another
		''' COM+ context. 
		''' </summary>
		''' <returns>Always Nothing</returns>
		Protected Overrides Function CreatePhysicalTransaction() As IDbTransaction
			' Callers must accept Nothing as the transaction here. Commit and rollback are decided
			' by the COM+ context, so no IDbTransaction is ever tied to the connection. The base
			' class must cope with having no physical transaction object.
			Return Nothing
		End Function

	End Class
End Namespace
