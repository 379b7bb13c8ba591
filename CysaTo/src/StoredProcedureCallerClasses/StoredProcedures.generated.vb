Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace StoredProcedureCallerClasses
	''' <summary> Actual stored procedure calling logic. Methods in this partial class 
	''' call an actual stored procedure and return the results.</summary>
	Partial Public Class ActionProcedures
		''' <summary>Calls the 'spCrearChangeLog' stored procedure, 'action' type.</summary>
		''' <param name="idempresa">Value for input parameter: @IDEmpresa, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="idchangeLogArea">Value for input parameter: @IDChangeLogArea, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="idchangeLogAccionTipo">Value for input parameter: @IDChangeLogAccionTipo, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="idusuario">Value for input parameter: @IDUsuario, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="iditemChangeLog">Value for input parameter: @IDItemChangeLog, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="detalleChangeLog">Value for input parameter: @DetalleChangeLog, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="returnValue">An integer output entity representing the scalar return value from the stored procedure.</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpCrearChangeLog(ByVal idempresa As Integer, ByVal idchangeLogArea As Integer, ByVal idchangeLogAccionTipo As Integer, ByVal idusuario As Integer, ByVal iditemChangeLog As Integer, ByVal detalleChangeLog As String, ByRef returnValue As Integer) As Int32
			' Each call builds a fresh parameter array, so no SqlParameter is shared between calls
			' or threads. The names must match the procedure's own parameter names, since
			' stored-procedure parameters are matched by name and not by position. The procedure
			' name is qualified with the GestiónTesoreria database, accent included, so the call
			' reaches that database whatever catalog the connection opened on.
			Dim toReturn(6) As SqlParameter
			' Precision 10 and scale 0 match an Int32, whose largest value 2147483647 has ten
			' digits. The size 0 is ignored for fixed-length types. The True nullable flag, the
			' empty source column and DataRowVersion.Current only matter when a parameter is tied
			' to a DataTable column, and none is tied here.
			toReturn(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			toReturn(1) = New SqlParameter("@IDChangeLogArea", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogArea)
			toReturn(2) = New SqlParameter("@IDChangeLogAccionTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogAccionTipo)
			toReturn(3) = New SqlParameter("@IDUsuario", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idusuario)
			toReturn(4) = New SqlParameter("@IDItemChangeLog", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, iditemChangeLog)
			' The declared NVarChar size is 2000 characters. For an input parameter ADO.NET sends
			' at most that many, so a longer detalleChangeLog is cut short rather than rejected. A
			' Nothing value leaves the parameter unsent instead of sending SQL NULL. Sending NULL
			' takes DBNull.Value.
			toReturn(5) = New SqlParameter("@DetalleChangeLog", SqlDbType.NVarChar, 2000, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, detalleChangeLog)
			' For a ReturnValue parameter, the value passed in from returnValue is not sent to the
			' server; it only fills Value until the call overwrites it. The name RETURNVALUE
			' carries no @ because a return value is not matched to any parameter the procedure
			' declares. Keep it last so the index read after the call stays valid.
			toReturn(6) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCrearChangeLog]", toReturn, Nothing)
			' The index must be the position of the ReturnValue parameter in the array. It is 6
			' here because VB's Dim toReturn(6) gives seven slots, 0 through 6. Adding an input
			' parameter before it moves the ReturnValue to slot 7, and this read must move with it
			' or it will convert an input value instead. If the call throws, this line never runs
			' and the caller's returnValue keeps what it held before.
			returnValue = CInt(toReturn(6).Value)
			' This is the count reported by DbUtils.CallActionStoredProcedure. The procedure's own
			' RETURN code travels separately in returnValue, and the two must not be confused.
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spCrearChangeLog' stored procedure, 'action' type. It accepts a database transaction object, which can contain the transaction to use for execution.</summary>
		''' <param name="idempresa">Value for input parameter: @IDEmpresa, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="idchangeLogArea">Value for input parameter: @IDChangeLogArea, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="idchangeLogAccionTipo">Value for input parameter: @IDChangeLogAccionTipo, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="idusuario">Value for input parameter: @IDUsuario, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="iditemChangeLog">Value for input parameter: @IDItemChangeLog, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="detalleChangeLog">Value for input parameter: @DetalleChangeLog, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="transactionToUse">Transaction to use for execution</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpCrearChangeLog(ByVal idempresa As Integer, ByVal idchangeLogArea As Integer, ByVal idchangeLogAccionTipo As Integer, ByVal idusuario As Integer, ByVal iditemChangeLog As Integer, ByVal detalleChangeLog As String, ByVal transactionToUse As ITransaction) As Int32
			' This overload declares no ReturnValue slot, so the array ends at index 5 and the
			' procedure's return code is never read. The caller keeps ownership of
			' transactionToUse. Nothing here commits, rolls back or disposes it, so a failure
			' inside still has to be rolled back by the caller.
			Dim toReturn(5) As SqlParameter
			toReturn(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			toReturn(1) = New SqlParameter("@IDChangeLogArea", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogArea)
			toReturn(2) = New SqlParameter("@IDChangeLogAccionTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogAccionTipo)
			toReturn(3) = New SqlParameter("@IDUsuario", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idusuario)
			toReturn(4) = New SqlParameter("@IDItemChangeLog", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, iditemChangeLog)
			' Same 2000-character limit as in the other overloads; a longer detail string is
			' truncated on the way out.
			toReturn(5) = New SqlParameter("@DetalleChangeLog", SqlDbType.NVarChar, 2000, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, detalleChangeLog)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCrearChangeLog]", toReturn, transactionToUse)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spCrearChangeLog' stored procedure, 'action' type. It accepts a database transaction object, which can contain the transaction to use for execution.</summary>
		''' <param name="idempresa">Value for input parameter: @IDEmpresa, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="idchangeLogArea">Value for input parameter: @IDChangeLogArea, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="idchangeLogAccionTipo">Value for input parameter: @IDChangeLogAccionTipo, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="idusuario">Value for input parameter: @IDUsuario, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="iditemChangeLog">Value for input parameter: @IDItemChangeLog, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="detalleChangeLog">Value for input parameter: @DetalleChangeLog, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="returnValue">An integer output entity representing the scalar return value from the stored procedure.</param>
		''' <param name="transactionToUse">Transaction to use for execution</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpCrearChangeLog(ByVal idempresa As Integer, ByVal idchangeLogArea As Integer, ByVal idchangeLogAccionTipo As Integer, ByVal idusuario As Integer, ByVal iditemChangeLog As Integer, ByVal detalleChangeLog As String, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Int32
			' Same inputs as the first overload, plus transactionToUse. The ReturnValue slot is
			' still last at index 6, and the read below depends on that.
			Dim toReturn(6) As SqlParameter
			toReturn(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			toReturn(1) = New SqlParameter("@IDChangeLogArea", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogArea)
			toReturn(2) = New SqlParameter("@IDChangeLogAccionTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogAccionTipo)
			toReturn(3) = New SqlParameter("@IDUsuario", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idusuario)
			toReturn(4) = New SqlParameter("@IDItemChangeLog", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, iditemChangeLog)
			toReturn(5) = New SqlParameter("@DetalleChangeLog", SqlDbType.NVarChar, 2000, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, detalleChangeLog)
			toReturn(6) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCrearChangeLog]", toReturn, transactionToUse)
			' Read only after the call has returned. If the call throws, returnValue keeps its
			' incoming value. The value read here comes from the procedure's RETURN statement, not
			' from any row count.
			returnValue = CInt(toReturn(6).Value)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarApunte' stored procedure, 'action' type.</summary>
		''' <param name="idapunte">Value for input parameter: @IDApunte, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarApunte(ByVal idapunte As Integer, ByVal eliminarLogs As Boolean) As Int32
			' This overload passes Nothing as the transaction, so no caller transaction is handed
			' to DbUtils.CallActionStoredProcedure.
			Dim toReturn(1) As SqlParameter
			toReturn(0) = New SqlParameter("@IDApunte", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idapunte)
			' A Boolean maps to Bit: True is sent as 1 and False as 0. What the procedure does
			' with eliminarLogs is decided on the server.
			toReturn(1) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarApunte]", toReturn, Nothing)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarApunte' stored procedure, 'action' type.</summary>
		''' <param name="idapunte">Value for input parameter: @IDApunte, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="returnValue">An integer output entity representing the scalar return value from the stored procedure.</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarApunte(ByVal idapunte As Integer, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer) As Int32
			' Two inputs plus the ReturnValue slot make three elements, indexes 0 to 2.
			Dim toReturn(2) As SqlParameter
			toReturn(0) = New SqlParameter("@IDApunte", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idapunte)
			toReturn(1) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
			toReturn(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarApunte]", toReturn, Nothing)
			' Index 2 is the ReturnValue slot that follows @IDApunte and @EliminarLogs.
			returnValue = CInt(toReturn(2).Value)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarApunte' stored procedure, 'action' type. It accepts a database transaction object, which can contain the transaction to use for execution.</summary>
		''' <param name="idapunte">Value for input parameter: @IDApunte, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="transactionToUse">Transaction to use for execution</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarApunte(ByVal idapunte As Integer, ByVal eliminarLogs As Boolean, ByVal transactionToUse As ITransaction) As Int32
			' Same two inputs as the first spEliminarApunte overload. The transaction comes from
			' the caller and stays under the caller's control.
			Dim toReturn(1) As SqlParameter
			toReturn(0) = New SqlParameter("@IDApunte", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idapunte)
			toReturn(1) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarApunte]", toReturn, transactionToUse)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarApunte' stored procedure, 'action' type. It accepts a database transaction object, which can contain the transaction to use for execution.</summary>
		''' <param name="idapunte">Value for input parameter: @IDApunte, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="returnValue">An integer output entity representing the scalar return value from the stored procedure.</param>
		''' <param name="transactionToUse">Transaction to use for execution</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarApunte(ByVal idapunte As Integer, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Int32
			' Two inputs plus the ReturnValue slot make three elements, indexes 0 to 2. This
			' overload runs inside transactionToUse.
			Dim toReturn(2) As SqlParameter
			toReturn(0) = New SqlParameter("@IDApunte", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idapunte)
			toReturn(1) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
			toReturn(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarApunte]", toReturn, transactionToUse)
			' Index 2 must stay in step with the ReturnValue slot above. If the call fails,
			' returnValue is not assigned.
			returnValue = CInt(toReturn(2).Value)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarCliente' stored procedure, 'action' type.</summary>
		''' <param name="idcliente">Value for input parameter: @IDCliente, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarPermanente">Value for input parameter: @EliminarPermanente, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarCliente(ByVal idcliente As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean) As Int32
			' spEliminarCliente takes two Bit flags. Their order in the array does not affect
			' binding. It only decides where the ReturnValue slot lands in the overloads that read
			' it.
			Dim toReturn(2) As SqlParameter
			toReturn(0) = New SqlParameter("@IDCliente", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idcliente)
			toReturn(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
			toReturn(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarCliente]", toReturn, Nothing)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarCliente' stored procedure, 'action' type.</summary>
		''' <param name="idcliente">Value for input parameter: @IDCliente, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarPermanente">Value for input parameter: @EliminarPermanente, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="returnValue">An integer output entity representing the scalar return value from the stored procedure.</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarCliente(ByVal idcliente As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer) As Int32
			' Three inputs plus the ReturnValue slot make four elements, indexes 0 to 3.
			Dim toReturn(3) As SqlParameter
			toReturn(0) = New SqlParameter("@IDCliente", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idcliente)
			toReturn(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
			toReturn(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
			toReturn(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarCliente]", toReturn, Nothing)
			' Index 3 here because spEliminarCliente has three inputs ahead of the ReturnValue
			' slot.
			returnValue = CInt(toReturn(3).Value)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarCliente' stored procedure, 'action' type. It accepts a database transaction object, which can contain the transaction to use for execution.</summary>
		''' <param name="idcliente">Value for input parameter: @IDCliente, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarPermanente">Value for input parameter: @EliminarPermanente, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="transactionToUse">Transaction to use for execution</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarCliente(ByVal idcliente As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean, ByVal transactionToUse As ITransaction) As Int32
			' This runs in the caller's transaction, so whatever spEliminarCliente removes can
			' still be rolled back by the caller.
			Dim toReturn(2) As SqlParameter
			toReturn(0) = New SqlParameter("@IDCliente", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idcliente)
			toReturn(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
			toReturn(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarCliente]", toReturn, transactionToUse)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarCliente' stored procedure, 'action' type. It accepts a database transaction object, which can contain the transaction to use for execution.</summary>
		''' <param name="idcliente">Value for input parameter: @IDCliente, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarPermanente">Value for input parameter: @EliminarPermanente, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="returnValue">An integer output entity representing the scalar return value from the stored procedure.</param>
		''' <param name="transactionToUse">Transaction to use for execution</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarCliente(ByVal idcliente As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Int32
			' Three inputs plus the ReturnValue slot make four elements, indexes 0 to 3. This
			' overload runs inside transactionToUse.
			Dim toReturn(3) As SqlParameter
			toReturn(0) = New SqlParameter("@IDCliente", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idcliente)
			toReturn(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
			toReturn(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
			toReturn(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarCliente]", toReturn, transactionToUse)
			' Index 3 must move if an input is added before the ReturnValue slot. A failed call
			' leaves returnValue unchanged.
			returnValue = CInt(toReturn(3).Value)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarConcepto' stored procedure, 'action' type.</summary>
		''' <param name="idconcepto">Value for input parameter: @IDConcepto, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarConcepto(ByVal idconcepto As Integer) As Int32
			' Dim toReturn(0) declares one slot, not an empty array. It holds the single
			' @IDConcepto input.
			Dim toReturn(0) As SqlParameter
			toReturn(0) = New SqlParameter("@IDConcepto", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idconcepto)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarConcepto]", toReturn, Nothing)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarConcepto' stored procedure, 'action' type.</summary>
		''' <param name="idconcepto">Value for input parameter: @IDConcepto, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="returnValue">An integer output entity representing the scalar return value from the stored procedure.</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarConcepto(ByVal idconcepto As Integer, ByRef returnValue As Integer) As Int32
			' One input plus the ReturnValue slot make two elements, indexes 0 and 1.
			Dim toReturn(1) As SqlParameter
			toReturn(0) = New SqlParameter("@IDConcepto", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idconcepto)
			toReturn(1) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarConcepto]", toReturn, Nothing)
			' Index 1 is the ReturnValue slot that follows the single @IDConcepto input.
			returnValue = CInt(toReturn(1).Value)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarConcepto' stored procedure, 'action' type. It accepts a database transaction object, which can contain the transaction to use for execution.</summary>
		''' <param name="idconcepto">Value for input parameter: @IDConcepto, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="transactionToUse">Transaction to use for execution</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarConcepto(ByVal idconcepto As Integer, ByVal transactionToUse As ITransaction) As Int32
			' Dim toReturn(0) again means one slot. Only the transaction differs from the first
			' spEliminarConcepto overload.
			Dim toReturn(0) As SqlParameter
			toReturn(0) = New SqlParameter("@IDConcepto", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idconcepto)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarConcepto]", toReturn, transactionToUse)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarConcepto' stored procedure, 'action' type. It accepts a database transaction object, which can contain the transaction to use for execution.</summary>
		''' <param name="idconcepto">Value for input parameter: @IDConcepto, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="returnValue">An integer output entity representing the scalar return value from the stored procedure.</param>
		''' <param name="transactionToUse">Transaction to use for execution</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarConcepto(ByVal idconcepto As Integer, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Int32
			' One input plus the ReturnValue slot make two elements. This overload runs inside
			' transactionToUse.
			Dim toReturn(1) As SqlParameter
			toReturn(0) = New SqlParameter("@IDConcepto", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idconcepto)
			toReturn(1) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarConcepto]", toReturn, transactionToUse)
			' Index 1 is the ReturnValue slot. If the call throws, returnValue is not assigned.
			returnValue = CInt(toReturn(1).Value)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarDiaNoLaborableMaster' stored procedure, 'action' type.</summary>
		''' <param name="iddiaNoLaborableMaster">Value for input parameter: @IDDiaNoLaborableMaster, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarDiaNoLaborableMaster(ByVal iddiaNoLaborableMaster As Integer, ByVal eliminarLogs As Boolean) As Int32
			' Unlike spEliminarCliente, this procedure takes only @EliminarLogs and no
			' permanent-delete flag.
			Dim toReturn(1) As SqlParameter
			toReturn(0) = New SqlParameter("@IDDiaNoLaborableMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, iddiaNoLaborableMaster)
			toReturn(1) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarDiaNoLaborableMaster]", toReturn, Nothing)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarDiaNoLaborableMaster' stored procedure, 'action' type.</summary>
		''' <param name="iddiaNoLaborableMaster">Value for input parameter: @IDDiaNoLaborableMaster, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="returnValue">An integer output entity representing the scalar return value from the stored procedure.</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarDiaNoLaborableMaster(ByVal iddiaNoLaborableMaster As Integer, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer) As Int32
			' Two inputs plus the ReturnValue slot make three elements, indexes 0 to 2.
			Dim toReturn(2) As SqlParameter
			toReturn(0) = New SqlParameter("@IDDiaNoLaborableMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, iddiaNoLaborableMaster)
			toReturn(1) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
			toReturn(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarDiaNoLaborableMaster]", toReturn, Nothing)
			' Index 2 is the ReturnValue slot that follows @IDDiaNoLaborableMaster and
			' @EliminarLogs.
			returnValue = CInt(toReturn(2).Value)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarDiaNoLaborableMaster' stored procedure, 'action' type. It accepts a database transaction object, which can contain the transaction to use for execution.</summary>
		''' <param name="iddiaNoLaborableMaster">Value for input parameter: @IDDiaNoLaborableMaster, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="transactionToUse">Transaction to use for execution</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarDiaNoLaborableMaster(ByVal iddiaNoLaborableMaster As Integer, ByVal eliminarLogs As Boolean, ByVal transactionToUse As ITransaction) As Int32
			' The transaction is owned by the caller. This method only passes it on.
			Dim toReturn(1) As SqlParameter
			toReturn(0) = New SqlParameter("@IDDiaNoLaborableMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, iddiaNoLaborableMaster)
			toReturn(1) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarDiaNoLaborableMaster]", toReturn, transactionToUse)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarDiaNoLaborableMaster' stored procedure, 'action' type. It accepts a database transaction object, which can contain the transaction to use for execution.</summary>
		''' <param name="iddiaNoLaborableMaster">Value for input parameter: @IDDiaNoLaborableMaster, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="returnValue">An integer output entity representing the scalar return value from the stored procedure.</param>
		''' <param name="transactionToUse">Transaction to use for execution</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarDiaNoLaborableMaster(ByVal iddiaNoLaborableMaster As Integer, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Int32
			' Two inputs plus the ReturnValue slot make three elements, indexes 0 to 2.
			Dim toReturn(2) As SqlParameter
			toReturn(0) = New SqlParameter("@IDDiaNoLaborableMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, iddiaNoLaborableMaster)
			toReturn(1) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
			toReturn(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarDiaNoLaborableMaster]", toReturn, transactionToUse)
			' Index 2 must follow the ReturnValue slot if parameters are reordered.
			returnValue = CInt(toReturn(2).Value)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarEmpresa' stored procedure, 'action' type.</summary>
		''' <param name="idempresa">Value for input parameter: @IDEmpresa, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarEmpresa(ByVal idempresa As Integer, ByVal eliminarLogs As Boolean) As Int32
			' @IDEmpresa has the same name and Int type as in spCrearChangeLog, but here it
			' selects the company to delete.
			Dim toReturn(1) As SqlParameter
			toReturn(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			toReturn(1) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarEmpresa]", toReturn, Nothing)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarEmpresa' stored procedure, 'action' type.</summary>
		''' <param name="idempresa">Value for input parameter: @IDEmpresa, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="returnValue">An integer output entity representing the scalar return value from the stored procedure.</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarEmpresa(ByVal idempresa As Integer, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer) As Int32
			' Two inputs plus the ReturnValue slot make three elements, indexes 0 to 2.
			Dim toReturn(2) As SqlParameter
			toReturn(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			toReturn(1) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
			toReturn(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarEmpresa]", toReturn, Nothing)
			' Index 2 is the ReturnValue slot. A failed call leaves returnValue as it was.
			returnValue = CInt(toReturn(2).Value)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarEmpresa' stored procedure, 'action' type. It accepts a database transaction object, which can contain the transaction to use for execution.</summary>
		''' <param name="idempresa">Value for input parameter: @IDEmpresa, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="transactionToUse">Transaction to use for execution</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarEmpresa(ByVal idempresa As Integer, ByVal eliminarLogs As Boolean, ByVal transactionToUse As ITransaction) As Int32
			' The caller's transaction decides whether this delete is committed. Nothing here
			' commits it.
			Dim toReturn(1) As SqlParameter
			toReturn(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			toReturn(1) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarEmpresa]", toReturn, transactionToUse)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarEmpresa' stored procedure, 'action' type. It accepts a database transaction object, which can contain the transaction to use for execution.</summary>
		''' <param name="idempresa">Value for input parameter: @IDEmpresa, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="eliminarLogs">Value for input parameter: @EliminarLogs, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <param name="returnValue">An integer output entity representing the scalar return value from the stored procedure.</param>
		''' <param name="transactionToUse">Transaction to use for execution</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarEmpresa(ByVal idempresa As Integer, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Int32
			' Two inputs plus the ReturnValue slot make three elements. This overload runs inside
			' transactionToUse.
			Dim toReturn(2) As SqlParameter
			toReturn(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			toReturn(1) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
			toReturn(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarEmpresa]", toReturn, transactionToUse)
			' Index 2 must stay in step with the ReturnValue slot above.
			returnValue = CInt(toReturn(2).Value)
			Return toReturnValue
		End Function
		''' <summary>Calls the 'spEliminarEntidad' stored procedure, 'action' type.</summary>
		''' <param name="identidad">Value for input parameter: @IDEntidad, of the stored procedure to call, which will be set into the parameter object prior to execution.</param>
		''' <returns>An int value with the number of affected rows</returns>
		Public Shared Function SpEliminarEntidad(ByVal identidad As Integer) As Int32
			' This overload takes no transaction and reads no return code. A call through it runs
			' with Nothing as the transaction, and the procedure's RETURN value is dropped.
			Dim toReturn(0) As SqlParameter
			toReturn(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidad)

			' Execute stored procedure
			Dim toReturnValue As Int32 = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarEntidad]", toReturn, Nothing)
			Return toReturnValue
		End Function
	End Class
End Namespace
