Imports System.Data.SqlClient

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.HelperClasses

Namespace StoredProcedureCallerClasses
    Partial Public Class ActionProcedures
#Region "SpEliminarEntidad"
        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarEntidad]</summary>
        ''' <param name="identidad">Value to assign to the parameter named: @IDEntidad</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarEntidad(ByVal identidad As Integer, ByRef returnValue As Integer) As Integer
            ' Dim params(1) sets an upper bound of 1, so the array has two slots. Both must be
            ' filled before the call, or a Nothing entry is handed to DbUtils.
            Dim params(1) As SqlParameter
            ' Precision 10 matches the digit count of the largest Int value, 2,147,483,647. Scale
            ' is 0 because an integer has no fractional digits.
            params(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidad)
            ' With ReturnValue direction, the value passed in here is not sent to the server. It
            ' only seeds the parameter until the procedure's return code replaces it after
            ' execution.
            params(1) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            ' Passing Nothing means no caller transaction is supplied. Use the overload that takes
            ' an ITransaction to make this delete part of a larger unit of work.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarEntidad]", params, Nothing)
            ' This runs only after the call returns. If CallActionStoredProcedure throws, the
            ' caller's returnValue keeps whatever it held before. A DBNull here would make CType
            ' throw InvalidCastException rather than yield 0.
            returnValue = CType(params(1).Value, Integer)
            ' toReturn is the DbUtils result for the execution and is separate from the
            ' procedure's own return code. Callers that branch on the procedure's status must read
            ' returnValue instead.
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarEntidad]</summary>
        ''' <param name="identidad">Value to assign to the parameter named: @IDEntidad</param>
        ''' <param name="transactionToUse">Transaction to use, can't be null</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarEntidad(ByVal identidad As Integer, ByVal transactionToUse As ITransaction) As Integer
            ' Dim params(0) gives exactly one slot. There is no RETURNVALUE entry, so the
            ' procedure's return code is discarded here.
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidad)
            ' transactionToUse is passed through as given, with no check in this method.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarEntidad]", params, transactionToUse)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarEntidad]</summary>
        ''' <param name="identidad">Value to assign to the parameter named: @IDEntidad</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <param name="transactionToUse">Transaction to use, can't be null</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarEntidad(ByVal identidad As Integer, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Integer
            ' This has two slots: the input at index 0 and RETURNVALUE at index 1. The read-back
            ' below depends on that layout.
            Dim params(1) As SqlParameter
            params(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidad)
            params(1) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarEntidad]", params, transactionToUse)
            ' The index must keep pointing at the RETURNVALUE slot. Inserting another input before
            ' it would silently read the wrong parameter, or fail the Integer cast.
            returnValue = CType(params(1).Value, Integer)
            Return toReturn
        End Function


#End Region

#Region "SpEliminarLogs"
        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarLogs]</summary>
        ''' <param name="idempresa">Value to assign to the parameter named: @IDEmpresa</param>
        ''' <param name="idchangeLogArea">Value to assign to the parameter named: @IDChangeLogArea</param>
        ''' <param name="nroDiasMantenerLogs">Value to assign to the parameter named: @NroDiasMantenerLogs</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarLogs(ByVal idempresa As Integer, ByVal idchangeLogArea As Integer, ByVal nroDiasMantenerLogs As Integer) As Integer
            ' Dim params(2) gives three slots, one per input. No range check is done here, so a
            ' zero, negative or very large day count reaches the procedure unchanged.
            Dim params(2) As SqlParameter
            params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
            params(1) = New SqlParameter("@IDChangeLogArea", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogArea)
            ' The day count is sent as a plain Int. Whatever cut-off it implies is computed inside
            ' the procedure, not in this method.
            params(2) = New SqlParameter("@NroDiasMantenerLogs", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, nroDiasMantenerLogs)
            ' With Nothing as the transaction, this log cleanup cannot be rolled back together
            ' with other work done by the caller.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarLogs]", params, Nothing)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarLogs]</summary>
        ''' <param name="idempresa">Value to assign to the parameter named: @IDEmpresa</param>
        ''' <param name="idchangeLogArea">Value to assign to the parameter named: @IDChangeLogArea</param>
        ''' <param name="nroDiasMantenerLogs">Value to assign to the parameter named: @NroDiasMantenerLogs</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarLogs(ByVal idempresa As Integer, ByVal idchangeLogArea As Integer, ByVal nroDiasMantenerLogs As Integer, ByRef returnValue As Integer) As Integer
            ' Dim params(3) gives four slots: three inputs at 0..2 and RETURNVALUE last at 3.
            Dim params(3) As SqlParameter
            params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
            params(1) = New SqlParameter("@IDChangeLogArea", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogArea)
            params(2) = New SqlParameter("@NroDiasMantenerLogs", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, nroDiasMantenerLogs)
            ' RETURNVALUE is kept as the last element so the read-back index is always the input
            ' count. Here there are three inputs, so it sits at index 3.
            params(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarLogs]", params, Nothing)
            ' Index 3 matches the RETURNVALUE slot above. Both must change together if the
            ' parameter list grows.
            returnValue = CType(params(3).Value, Integer)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarLogs]</summary>
        ''' <param name="idempresa">Value to assign to the parameter named: @IDEmpresa</param>
        ''' <param name="idchangeLogArea">Value to assign to the parameter named: @IDChangeLogArea</param>
        ''' <param name="nroDiasMantenerLogs">Value to assign to the parameter named: @NroDiasMantenerLogs</param>
        ''' <param name="transactionToUse">Transaction to use, can't be null</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarLogs(ByVal idempresa As Integer, ByVal idchangeLogArea As Integer, ByVal nroDiasMantenerLogs As Integer, ByVal transactionToUse As ITransaction) As Integer
            ' This has the same three inputs as the Nothing-transaction overload, but runs on the
            ' caller's transaction.
            Dim params(2) As SqlParameter
            params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
            params(1) = New SqlParameter("@IDChangeLogArea", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogArea)
            params(2) = New SqlParameter("@NroDiasMantenerLogs", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, nroDiasMantenerLogs)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarLogs]", params, transactionToUse)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarLogs]</summary>
        ''' <param name="idempresa">Value to assign to the parameter named: @IDEmpresa</param>
        ''' <param name="idchangeLogArea">Value to assign to the parameter named: @IDChangeLogArea</param>
        ''' <param name="nroDiasMantenerLogs">Value to assign to the parameter named: @NroDiasMantenerLogs</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <param name="transactionToUse">Transaction to use, can't be null</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarLogs(ByVal idempresa As Integer, ByVal idchangeLogArea As Integer, ByVal nroDiasMantenerLogs As Integer, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Integer
            ' This is the only SpEliminarLogs overload that returns the procedure's code while
            ' running on a caller transaction.
            Dim params(3) As SqlParameter
            params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
            params(1) = New SqlParameter("@IDChangeLogArea", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogArea)
            params(2) = New SqlParameter("@NroDiasMantenerLogs", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, nroDiasMantenerLogs)
            params(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarLogs]", params, transactionToUse)
            ' This is skipped if the call throws, so returnValue is reliable only when the method
            ' returns normally.
            returnValue = CType(params(3).Value, Integer)
            Return toReturn
        End Function


#End Region

#Region "SpEliminarLogsParaItem"
        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarLogsParaItem]</summary>
        ''' <param name="idchangeLogArea">Value to assign to the parameter named: @IDChangeLogArea</param>
        ''' <param name="iditemChangeLog">Value to assign to the parameter named: @IDItemChangeLog</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarLogsParaItem(ByVal idchangeLogArea As Integer, ByVal iditemChangeLog As Integer) As Integer
            ' Both identifiers are required inputs. Area and item are sent as two separate Int
            ' parameters, not as one composite key.
            Dim params(1) As SqlParameter
            params(0) = New SqlParameter("@IDChangeLogArea", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogArea)
            params(1) = New SqlParameter("@IDItemChangeLog", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, iditemChangeLog)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarLogsParaItem]", params, Nothing)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarLogsParaItem]</summary>
        ''' <param name="idchangeLogArea">Value to assign to the parameter named: @IDChangeLogArea</param>
        ''' <param name="iditemChangeLog">Value to assign to the parameter named: @IDItemChangeLog</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarLogsParaItem(ByVal idchangeLogArea As Integer, ByVal iditemChangeLog As Integer, ByRef returnValue As Integer) As Integer
            ' Dim params(2) holds two inputs plus RETURNVALUE at index 2.
            Dim params(2) As SqlParameter
            params(0) = New SqlParameter("@IDChangeLogArea", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogArea)
            params(1) = New SqlParameter("@IDItemChangeLog", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, iditemChangeLog)
            params(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarLogsParaItem]", params, Nothing)
            ' Index 2 is the RETURNVALUE slot for this two-input layout.
            returnValue = CType(params(2).Value, Integer)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarLogsParaItem]</summary>
        ''' <param name="idchangeLogArea">Value to assign to the parameter named: @IDChangeLogArea</param>
        ''' <param name="iditemChangeLog">Value to assign to the parameter named: @IDItemChangeLog</param>
        ''' <param name="transactionToUse">Transaction to use, can't be null</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarLogsParaItem(ByVal idchangeLogArea As Integer, ByVal iditemChangeLog As Integer, ByVal transactionToUse As ITransaction) As Integer
            ' This has the same two inputs as above, with the call bound to transactionToUse.
            Dim params(1) As SqlParameter
            params(0) = New SqlParameter("@IDChangeLogArea", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogArea)
            params(1) = New SqlParameter("@IDItemChangeLog", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, iditemChangeLog)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarLogsParaItem]", params, transactionToUse)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarLogsParaItem]</summary>
        ''' <param name="idchangeLogArea">Value to assign to the parameter named: @IDChangeLogArea</param>
        ''' <param name="iditemChangeLog">Value to assign to the parameter named: @IDItemChangeLog</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <param name="transactionToUse">Transaction to use, can't be null</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarLogsParaItem(ByVal idchangeLogArea As Integer, ByVal iditemChangeLog As Integer, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Integer
            ' Index 2 again holds RETURNVALUE, and the read-back after the call depends on it.
            Dim params(2) As SqlParameter
            params(0) = New SqlParameter("@IDChangeLogArea", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idchangeLogArea)
            params(1) = New SqlParameter("@IDItemChangeLog", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, iditemChangeLog)
            params(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarLogsParaItem]", params, transactionToUse)
            returnValue = CType(params(2).Value, Integer)
            Return toReturn
        End Function


#End Region

#Region "SpEliminarLogsParaItemsEliminados"
        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarLogsParaItemsEliminados]</summary>
        ''' <param name="idempresa">Value to assign to the parameter named: @IDEmpresa</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarLogsParaItemsEliminados(ByVal idempresa As Integer) As Integer
            ' This has a single input, the company id. Which log rows count as belonging to
            ' deleted items is decided entirely by the procedure.
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarLogsParaItemsEliminados]", params, Nothing)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarLogsParaItemsEliminados]</summary>
        ''' <param name="idempresa">Value to assign to the parameter named: @IDEmpresa</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarLogsParaItemsEliminados(ByVal idempresa As Integer, ByRef returnValue As Integer) As Integer
            ' Dim params(1) holds the company id at 0 and RETURNVALUE at 1.
            Dim params(1) As SqlParameter
            params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
            params(1) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarLogsParaItemsEliminados]", params, Nothing)
            ' Index 1 is the RETURNVALUE slot, since there is only one input ahead of it.
            returnValue = CType(params(1).Value, Integer)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarLogsParaItemsEliminados]</summary>
        ''' <param name="idempresa">Value to assign to the parameter named: @IDEmpresa</param>
        ''' <param name="transactionToUse">Transaction to use, can't be null</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarLogsParaItemsEliminados(ByVal idempresa As Integer, ByVal transactionToUse As ITransaction) As Integer
            ' This is a one-slot array on the caller's transaction, and the procedure's return
            ' code is not captured.
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarLogsParaItemsEliminados]", params, transactionToUse)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarLogsParaItemsEliminados]</summary>
        ''' <param name="idempresa">Value to assign to the parameter named: @IDEmpresa</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <param name="transactionToUse">Transaction to use, can't be null</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarLogsParaItemsEliminados(ByVal idempresa As Integer, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Integer
            ' This has the same two-slot layout as the overload without a transaction, so the
            ' read-back index stays 1.
            Dim params(1) As SqlParameter
            params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
            params(1) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarLogsParaItemsEliminados]", params, transactionToUse)
            returnValue = CType(params(1).Value, Integer)
            Return toReturn
        End Function


#End Region

#Region "SpEliminarPlan"
        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarPlan]</summary>
        ''' <param name="idplan">Value to assign to the parameter named: @IDPlan</param>
        ''' <param name="eliminarPermanente">Value to assign to the parameter named: @EliminarPermanente</param>
        ''' <param name="eliminarLogs">Value to assign to the parameter named: @EliminarLogs</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarPlan(ByVal idplan As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean) As Integer
            ' Both flags are forwarded independently. This method accepts every combination of
            ' permanent deletion and log deletion and leaves their meaning to the procedure.
            Dim params(2) As SqlParameter
            params(0) = New SqlParameter("@IDPlan", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idplan)
            ' SqlDbType.Bit takes the Boolean directly, with True sent as 1 and False as 0.
            ' Precision is 0 because a bit value has no digit count to declare.
            params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
            params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
            ' The plan id is not validated here, so a zero or non-existent id is sent as is. The
            ' outcome then depends on the procedure.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarPlan]", params, Nothing)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarPlan]</summary>
        ''' <param name="idplan">Value to assign to the parameter named: @IDPlan</param>
        ''' <param name="eliminarPermanente">Value to assign to the parameter named: @EliminarPermanente</param>
        ''' <param name="eliminarLogs">Value to assign to the parameter named: @EliminarLogs</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarPlan(ByVal idplan As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer) As Integer
            ' Four slots: plan id, two Bit flags, then RETURNVALUE at index 3.
            Dim params(3) As SqlParameter
            params(0) = New SqlParameter("@IDPlan", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idplan)
            params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
            params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
            ' RETURNVALUE is typed Int with precision 10, like the inputs, because a procedure
            ' return code is always an integer.
            params(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarPlan]", params, Nothing)
            ' Index 3 follows the three inputs. Adding a flag would move RETURNVALUE to index 4
            ' and require changing this line.
            returnValue = CType(params(3).Value, Integer)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarPlan]</summary>
        ''' <param name="idplan">Value to assign to the parameter named: @IDPlan</param>
        ''' <param name="eliminarPermanente">Value to assign to the parameter named: @EliminarPermanente</param>
        ''' <param name="eliminarLogs">Value to assign to the parameter named: @EliminarLogs</param>
        ''' <param name="transactionToUse">Transaction to use, can't be null</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarPlan(ByVal idplan As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean, ByVal transactionToUse As ITransaction) As Integer
            ' This has the same three inputs as the first SpEliminarPlan overload, bound to
            ' transactionToUse.
            Dim params(2) As SqlParameter
            params(0) = New SqlParameter("@IDPlan", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idplan)
            params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
            params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarPlan]", params, transactionToUse)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarPlan]</summary>
        ''' <param name="idplan">Value to assign to the parameter named: @IDPlan</param>
        ''' <param name="eliminarPermanente">Value to assign to the parameter named: @EliminarPermanente</param>
        ''' <param name="eliminarLogs">Value to assign to the parameter named: @EliminarLogs</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <param name="transactionToUse">Transaction to use, can't be null</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarPlan(ByVal idplan As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Integer
            ' This overload both joins the caller's transaction and captures the return code. The
            ' caller can inspect the code before deciding to commit.
            Dim params(3) As SqlParameter
            params(0) = New SqlParameter("@IDPlan", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idplan)
            params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
            params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
            params(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarPlan]", params, transactionToUse)
            ' This reads the slot at index 3, after the three inputs.
            returnValue = CType(params(3).Value, Integer)
            Return toReturn
        End Function


#End Region

#Region "SpEliminarProveedor"
        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarProveedor]</summary>
        ''' <param name="idproveedor">Value to assign to the parameter named: @IDProveedor</param>
        ''' <param name="eliminarPermanente">Value to assign to the parameter named: @EliminarPermanente</param>
        ''' <param name="eliminarLogs">Value to assign to the parameter named: @EliminarLogs</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarProveedor(ByVal idproveedor As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean) As Integer
            ' This has the same parameter shape as SpEliminarPlan: an Int id followed by the two
            ' Bit flags in the same order.
            Dim params(2) As SqlParameter
            params(0) = New SqlParameter("@IDProveedor", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idproveedor)
            ' The flags are matched by parameter name, so this call depends on the procedure
            ' declaring @EliminarPermanente and @EliminarLogs exactly as spelled.
            params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
            params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarProveedor]", params, Nothing)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarProveedor]</summary>
        ''' <param name="idproveedor">Value to assign to the parameter named: @IDProveedor</param>
        ''' <param name="eliminarPermanente">Value to assign to the parameter named: @EliminarPermanente</param>
        ''' <param name="eliminarLogs">Value to assign to the parameter named: @EliminarLogs</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarProveedor(ByVal idproveedor As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer) As Integer
            ' This has four slots, with RETURNVALUE last at index 3.
            Dim params(3) As SqlParameter
            params(0) = New SqlParameter("@IDProveedor", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idproveedor)
            params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
            params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
            params(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarProveedor]", params, Nothing)
            ' Index 3 must stay aligned with the RETURNVALUE slot set just above.
            returnValue = CType(params(3).Value, Integer)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarProveedor]</summary>
        ''' <param name="idproveedor">Value to assign to the parameter named: @IDProveedor</param>
        ''' <param name="eliminarPermanente">Value to assign to the parameter named: @EliminarPermanente</param>
        ''' <param name="eliminarLogs">Value to assign to the parameter named: @EliminarLogs</param>
        ''' <param name="transactionToUse">Transaction to use, can't be null</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarProveedor(ByVal idproveedor As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean, ByVal transactionToUse As ITransaction) As Integer
            ' This has the same three inputs as the Nothing-transaction SpEliminarProveedor
            ' overload, bound to transactionToUse.
            Dim params(2) As SqlParameter
            params(0) = New SqlParameter("@IDProveedor", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idproveedor)
            params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
            params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarProveedor]", params, transactionToUse)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarProveedor]</summary>
        ''' <param name="idproveedor">Value to assign to the parameter named: @IDProveedor</param>
        ''' <param name="eliminarPermanente">Value to assign to the parameter named: @EliminarPermanente</param>
        ''' <param name="eliminarLogs">Value to assign to the parameter named: @EliminarLogs</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <param name="transactionToUse">Transaction to use, can't be null</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarProveedor(ByVal idproveedor As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Integer
            ' This combines the caller transaction with return-code capture, in the same layout as
            ' the other four-slot overloads.
            Dim params(3) As SqlParameter
            params(0) = New SqlParameter("@IDProveedor", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idproveedor)
            params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
            params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
            params(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarProveedor]", params, transactionToUse)
            ' This line is skipped when the call throws, and the ByRef argument then keeps its
            ' prior value.
            returnValue = CType(params(3).Value, Integer)
            Return toReturn
        End Function


#End Region

#Region "SpEliminarUsuario"
        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarUsuario]</summary>
        ''' <param name="idusuario">Value to assign to the parameter named: @IDUsuario</param>
        ''' <param name="eliminarPermanente">Value to assign to the parameter named: @EliminarPermanente</param>
        ''' <param name="eliminarLogs">Value to assign to the parameter named: @EliminarLogs</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarUsuario(ByVal idusuario As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean) As Integer
            ' This has an Int user id and two Bit flags, in the same order as the plan and
            ' supplier deletions.
            Dim params(2) As SqlParameter
            params(0) = New SqlParameter("@IDUsuario", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idusuario)
            params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
            params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
            ' The only target here is a call with no caller-supplied transaction.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuario]", params, Nothing)
            Return toReturn
        End Function


        ''' <summary>Calls the stored procedure [GestiónTesoreria].[dbo].[spEliminarUsuario]</summary>
        ''' <param name="idusuario">Value to assign to the parameter named: @IDUsuario</param>
        ''' <param name="eliminarPermanente">Value to assign to the parameter named: @EliminarPermanente</param>
        ''' <param name="eliminarLogs">Value to assign to the parameter named: @EliminarLogs</param>
        ''' <param name="returnValue">Value to assign to the parameter named: RETURNVALUE</param>
        ''' <returns>ExecuteNonQuery return value as defined in the procedure.</returns>
        Public Shared Function SpEliminarUsuario(ByVal idusuario As Integer, ByVal eliminarPermanente As Boolean, ByVal eliminarLogs As Boolean, ByRef returnValue As Integer) As Integer
            ' This has four slots, with RETURNVALUE at index 3 after the three inputs.
            Dim params(3) As SqlParameter
            params(0) = New SqlParameter("@IDUsuario", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idusuario)
            params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
            params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
            params(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuario]", params, Nothing)
            ' Index 3 matches the RETURNVALUE slot. A DBNull there would make CType throw instead
            ' of returning 0.
            returnValue = CType(params(3).Value, Integer)
            Return toReturn
        End Function


#End Region

    End Class
End Namespace
