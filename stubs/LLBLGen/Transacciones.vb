' Stand-in for SD.LLBLGen.Pro.ORMSupportClasses: transactions (TransactionBase, TransactionComPlusBase) over the
' connection and physical transaction that the generated HelperClasses.Transaction creates through DbUtils.
Imports System.Collections.Generic
Imports System.Data

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    Public Interface ITransaction
        Inherits IDisposable
        Sub Add(elementToAdd As ITransactionalElement)
        Sub Remove(elementToRemove As ITransactionalElement)
        Sub Commit()
        Sub Rollback()
        ReadOnly Property ConnectionToUse As IDbConnection
        ReadOnly Property PhysicalTransaction As IDbTransaction
        ReadOnly Property TransactionIsolationLevel As IsolationLevel
        ReadOnly Property Name As String
    End Interface

    ''' <summary>Opens a connection and begins a database transaction when created; the elements added to it run inside it.</summary>
    Public MustInherit Class TransactionBase
        Implements ITransaction

        Private ReadOnly _nivel As IsolationLevel
        Private ReadOnly _nombre As String
        Private _conexion As IDbConnection
        Private _transaccionFisica As IDbTransaction
        Private ReadOnly _elementos As New List(Of ITransactionalElement)

        Protected Sub New(transactionIsolationLevel As IsolationLevel, name As String)
            _nivel = transactionIsolationLevel
            _nombre = name
            _conexion = CreateConnection()
            Iniciar()
        End Sub

        Protected Sub New(transactionIsolationLevel As IsolationLevel, name As String, connectionString As String)
            _nivel = transactionIsolationLevel
            _nombre = name
            _conexion = CreateConnection(connectionString)
            Iniciar()
        End Sub

        Private Sub Iniciar()
            If _conexion.State <> ConnectionState.Open Then _conexion.Open()
            _transaccionFisica = CreatePhysicalTransaction()
        End Sub

        Protected MustOverride Function CreateConnection() As IDbConnection
        Protected MustOverride Function CreateConnection(connectionString As String) As IDbConnection
        Protected MustOverride Function CreatePhysicalTransaction() As IDbTransaction

        Public ReadOnly Property ConnectionToUse As IDbConnection Implements ITransaction.ConnectionToUse
            Get
                Return _conexion
            End Get
        End Property
        Public ReadOnly Property PhysicalTransaction As IDbTransaction Implements ITransaction.PhysicalTransaction
            Get
                Return _transaccionFisica
            End Get
        End Property
        Public ReadOnly Property TransactionIsolationLevel As IsolationLevel Implements ITransaction.TransactionIsolationLevel
            Get
                Return _nivel
            End Get
        End Property
        Public ReadOnly Property Name As String Implements ITransaction.Name
            Get
                Return _nombre
            End Get
        End Property

        Public Sub Add(elementToAdd As ITransactionalElement) Implements ITransaction.Add
            If elementToAdd Is Nothing OrElse _elementos.Exists(Function(x) x Is elementToAdd) Then Return
            elementToAdd.Transaction = Me
            _elementos.Add(elementToAdd)
        End Sub

        Public Sub Remove(elementToRemove As ITransactionalElement) Implements ITransaction.Remove
            If elementToRemove Is Nothing OrElse _elementos.RemoveAll(Function(x) x Is elementToRemove) = 0 Then Return
            elementToRemove.Transaction = Nothing
        End Sub

        Public Overridable Sub Commit() Implements ITransaction.Commit
            If _transaccionFisica IsNot Nothing Then _transaccionFisica.Commit()
            For Each e As ITransactionalElement In _elementos
                e.TransactionCommit()
            Next
            _elementos.Clear()
        End Sub

        Public Overridable Sub Rollback() Implements ITransaction.Rollback
            If _transaccionFisica IsNot Nothing Then _transaccionFisica.Rollback()
            For Each e As ITransactionalElement In _elementos
                e.TransactionRollback()
            Next
            _elementos.Clear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If _transaccionFisica IsNot Nothing Then
                _transaccionFisica.Dispose()
                _transaccionFisica = Nothing
            End If
            If _conexion IsNot Nothing Then
                _conexion.Close()
                _conexion.Dispose()
                _conexion = Nothing
            End If
        End Sub
    End Class

    ''' <summary>Transaction for a COM+ (ambient) context: a connection of its own, no database transaction of its own.</summary>
    Public MustInherit Class TransactionComPlusBase
        Inherits TransactionBase
        Protected Sub New()
            ' As in TransactionBase, this constructor still opens the connection and calls
            ' CreatePhysicalTransaction, so the stub holds whatever ADO.NET transaction a subclass
            ' returns there. The library's COM+ transaction leaves the commit and rollback to the
            ' COM+ context instead.
            MyBase.New(IsolationLevel.ReadCommitted, "ComPlus")
        End Sub
    End Class

End Namespace
