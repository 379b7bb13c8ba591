' Calls the SQL Server stored procedure spValidarParametrosParaEntidad in the GestiónTesoreria
' database through four overloads of one shared function. The overloads differ only in whether the
' caller also wants the procedure's integer return value and whether the call runs under an
' existing ITransaction. Each one builds a fixed, ordered SqlParameter array: an entity id and two
' check flags as inputs, then four bit flags as input/output. It hands that array and the
' three-part procedure name to DbUtils.CallActionStoredProcedure, then copies the flags back into
' the caller's ByRef variables after the call returns. The delegate types declared after the
' functions are call signatures ending in an ITransaction, and
' SpValidarParametrosParaEntidadCallBack has the same shape as the third overload, so that
' overload can be bound to it.
Imports System.Data
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Namespace StoredProcedureCallerClasses

	Partial Public Class ActionProcedures


		''' <summary>Inicia una llamada al stored procedure 'spValidarParametrosParaEntidad'</summary>
		Public Shared Function SpValidarParametrosParaEntidad(ByVal identidad As System.Int32, ByVal checkApunteEnElFuturo As System.Boolean, ByVal checkRemanenteCero As System.Boolean, ByRef entidadTieneAlarmas As System.Boolean, ByRef entidadTieneApuntesEnElFuturo As System.Boolean, ByRef entidadTienePlanificacionesEnElFuturo As System.Boolean, ByRef importeEntidadEsCero As System.Boolean) As Integer
			Dim cmdToExecute As SqlCommand = New SqlCommand()
			' Holds whatever DbUtils.CallActionStoredProcedure returns; the function passes it
			' back unchanged, so its meaning is that helper's, not something this wrapper
			' computes.
			Dim output As Integer
			' Dim params(6) declares an upper bound of 6, so the array has seven slots, indices 0
			' through 6, one per procedure parameter; every slot is filled below before the array
			' is handed to the helper.
			Dim params(6) As SqlParameter
			' The SqlParameter arguments are, in order: name, SQL type, size 0 (no fixed length),
			' direction, nullable, precision, scale, an empty source column,
			' DataRowVersion.Current, then the value. Precision 10 fits an Int, whose largest
			' value 2147483647 has ten digits, while the bit parameters use 0. identidad is a
			' non-nullable Int32, so a value is always sent even though the parameter is marked
			' nullable.
			params(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidad)
			' The two check flags are plain inputs: they are sent to the procedure and nothing is
			' read back from them after the call.
			params(1) = New SqlParameter("@CheckApunteEnElFuturo", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, checkApunteEnElFuturo)
			params(2) = New SqlParameter("@CheckRemanenteCero", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, checkRemanenteCero)
			' InputOutput sends the caller's current ByRef value to the procedure as well as
			' receiving one back, so whatever the caller held in entidadTieneAlarmas before the
			' call is what the procedure sees on entry.
			params(3) = New SqlParameter("@EntidadTieneAlarmas", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadTieneAlarmas)
			params(4) = New SqlParameter("@EntidadTieneApuntesEnElFuturo", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadTieneApuntesEnElFuturo)
			params(5) = New SqlParameter("@EntidadTienePlanificacionesEnElFuturo", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadTienePlanificacionesEnElFuturo)
			' Slots 3 to 6 must keep this order because the read-back below addresses them by
			' index, not by name; inserting a parameter before them would shift every index used
			' there.
			params(6) = New SqlParameter("@ImporteEntidadEsCero", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, importeEntidadEsCero)
			' The procedure name is fully qualified as database, schema and name, so it resolves
			' the same way whatever the connection's default database is. Nothing in the third
			' argument means no ITransaction is supplied, and the transaction overloads pass
			' theirs in this position instead.
			output = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spValidarParametrosParaEntidad]", params, Nothing)
			' Output values exist only after the call, so the read-back must follow it. A NULL
			' output arrives as DBNull.Value, and the test skips it, leaving the caller's variable
			' as it was. For example, if the caller passed False and the procedure returns NULL
			' for this parameter, entidadTieneAlarmas stays False.
			If params(3).Value IsNot DBNull.Value Then entidadTieneAlarmas = CType(params(3).Value, System.Boolean)
			If params(4).Value IsNot DBNull.Value Then entidadTieneApuntesEnElFuturo = CType(params(4).Value, System.Boolean)
			' Each of the four flags has its own DBNull guard, so some flags can be updated while
			' others keep the value the caller passed in.
			If params(5).Value IsNot DBNull.Value Then entidadTienePlanificacionesEnElFuturo = CType(params(5).Value, System.Boolean)
			' CType to Boolean turns the returned bit into the caller's Boolean. It is only
			' reached when the value is not DBNull, so the conversion never sees a NULL.
			If params(6).Value IsNot DBNull.Value Then importeEntidadEsCero = CType(params(6).Value, System.Boolean)
			' The four ByRef flags are already written back at this point, so the caller gets the
			' helper's result and the updated flags from a single call.
			Return output
		End Function
		''' <summary>Inicia una llamada al stored procedure 'spValidarParametrosParaEntidad'</summary>
		Public Shared Function SpValidarParametrosParaEntidad(ByVal identidad As System.Int32, ByVal checkApunteEnElFuturo As System.Boolean, ByVal checkRemanenteCero As System.Boolean, ByRef entidadTieneAlarmas As System.Boolean, ByRef entidadTieneApuntesEnElFuturo As System.Boolean, ByRef entidadTienePlanificacionesEnElFuturo As System.Boolean, ByRef importeEntidadEsCero As System.Boolean, ByRef returnValue As System.Int32) As Integer
			Dim cmdToExecute As SqlCommand = New SqlCommand()
			Dim output As Integer
			' Upper bound 7 gives eight slots: the same seven procedure parameters plus one extra
			' slot for the return value.
			Dim params(7) As SqlParameter
			' Slots 0 to 6 are built exactly as in the first overload; keep all four overloads in
			' step if the procedure's parameter list changes.
			params(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidad)
			params(1) = New SqlParameter("@CheckApunteEnElFuturo", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, checkApunteEnElFuturo)
			params(2) = New SqlParameter("@CheckRemanenteCero", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, checkRemanenteCero)
			params(3) = New SqlParameter("@EntidadTieneAlarmas", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadTieneAlarmas)
			params(4) = New SqlParameter("@EntidadTieneApuntesEnElFuturo", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadTieneApuntesEnElFuturo)
			params(5) = New SqlParameter("@EntidadTienePlanificacionesEnElFuturo", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadTienePlanificacionesEnElFuturo)
			params(6) = New SqlParameter("@ImporteEntidadEsCero", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, importeEntidadEsCero)
			' A ParameterDirection.ReturnValue parameter receives the integer from the procedure's
			' RETURN statement rather than from a named parameter. The returnValue passed in as
			' its value is not sent to the procedure; only what comes back is used.
			params(7) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
			' Same helper call as the first overload, but the helper receives the eight-slot
			' array, including the return-value slot.
			output = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spValidarParametrosParaEntidad]", params, Nothing)
			' Flags are read back with the same per-flag DBNull guard as in the first overload.
			If params(3).Value IsNot DBNull.Value Then entidadTieneAlarmas = CType(params(3).Value, System.Boolean)
			If params(4).Value IsNot DBNull.Value Then entidadTieneApuntesEnElFuturo = CType(params(4).Value, System.Boolean)
			If params(5).Value IsNot DBNull.Value Then entidadTienePlanificacionesEnElFuturo = CType(params(5).Value, System.Boolean)
			If params(6).Value IsNot DBNull.Value Then importeEntidadEsCero = CType(params(6).Value, System.Boolean)
			' Unlike the flags, the return value is converted without a DBNull check, so this line
			' relies on the slot holding an integer after the call. CType of DBNull.Value to Int32
			' would raise an InvalidCastException.
			returnValue = CType(params(7).Value, System.Int32)
			' returnValue is assigned before returning, so the caller sees the procedure's RETURN
			' code through the ByRef argument and the helper's result as the function value.
			Return output
		End Function
		''' <summary>Inicia una llamada al stored procedure 'spValidarParametrosParaEntidad'</summary>
		Public Shared Function SpValidarParametrosParaEntidad(ByVal identidad As System.Int32, ByVal checkApunteEnElFuturo As System.Boolean, ByVal checkRemanenteCero As System.Boolean, ByRef entidadTieneAlarmas As System.Boolean, ByRef entidadTieneApuntesEnElFuturo As System.Boolean, ByRef entidadTienePlanificacionesEnElFuturo As System.Boolean, ByRef importeEntidadEsCero As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
			Dim cmdToExecute As SqlCommand = New SqlCommand()
			Dim output As Integer
			' Seven slots again, as in the first overload; this variant differs from it only in
			' the transaction handed to the helper.
			Dim params(6) As SqlParameter
			' Parameter definitions match the first overload one for one; the procedure receives
			' identical inputs whichever overload is used.
			params(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidad)
			params(1) = New SqlParameter("@CheckApunteEnElFuturo", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, checkApunteEnElFuturo)
			params(2) = New SqlParameter("@CheckRemanenteCero", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, checkRemanenteCero)
			params(3) = New SqlParameter("@EntidadTieneAlarmas", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadTieneAlarmas)
			params(4) = New SqlParameter("@EntidadTieneApuntesEnElFuturo", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadTieneApuntesEnElFuturo)
			params(5) = New SqlParameter("@EntidadTienePlanificacionesEnElFuturo", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadTienePlanificacionesEnElFuturo)
			params(6) = New SqlParameter("@ImporteEntidadEsCero", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, importeEntidadEsCero)
			' transactionToUse is passed to the helper in place of Nothing, so the call can take
			' part in work the caller has already started under that ITransaction. This method
			' neither commits nor rolls the transaction back, so ending it stays with the caller.
			output = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spValidarParametrosParaEntidad]", params, transactionToUse)
			' The read-back is unchanged from the first overload: a DBNull flag keeps the caller's
			' value, and any other value overwrites it.
			If params(3).Value IsNot DBNull.Value Then entidadTieneAlarmas = CType(params(3).Value, System.Boolean)
			If params(4).Value IsNot DBNull.Value Then entidadTieneApuntesEnElFuturo = CType(params(4).Value, System.Boolean)
			If params(5).Value IsNot DBNull.Value Then entidadTienePlanificacionesEnElFuturo = CType(params(5).Value, System.Boolean)
			If params(6).Value IsNot DBNull.Value Then importeEntidadEsCero = CType(params(6).Value, System.Boolean)
			' The function returns the helper's result as is, after all four flags have been
			' copied back to the caller.
			Return output
		End Function
		''' <summary>Inicia una llamada al stored procedure 'spValidarParametrosParaEntidad'</summary>
		Public Shared Function SpValidarParametrosParaEntidad(ByVal identidad As System.Int32, ByVal checkApunteEnElFuturo As System.Boolean, ByVal checkRemanenteCero As System.Boolean, ByRef entidadTieneAlarmas As System.Boolean, ByRef entidadTieneApuntesEnElFuturo As System.Boolean, ByRef entidadTienePlanificacionesEnElFuturo As System.Boolean, ByRef importeEntidadEsCero As System.Boolean, ByRef returnValue As System.Int32, ByVal transactionToUse As ITransaction) As Integer
			Dim cmdToExecute As SqlCommand = New SqlCommand()
			Dim output As Integer
			' Eight slots, combining the return-value slot of the second overload with the
			' transaction argument of the third.
			Dim params(7) As SqlParameter
			params(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidad)
			params(1) = New SqlParameter("@CheckApunteEnElFuturo", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, checkApunteEnElFuturo)
			params(2) = New SqlParameter("@CheckRemanenteCero", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, checkRemanenteCero)
			params(3) = New SqlParameter("@EntidadTieneAlarmas", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadTieneAlarmas)
			params(4) = New SqlParameter("@EntidadTieneApuntesEnElFuturo", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadTieneApuntesEnElFuturo)
			params(5) = New SqlParameter("@EntidadTienePlanificacionesEnElFuturo", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadTienePlanificacionesEnElFuturo)
			params(6) = New SqlParameter("@ImporteEntidadEsCero", SqlDbType.Bit, 0, ParameterDirection.InputOutput, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, importeEntidadEsCero)
			' The return-value slot sits last, at index 7, so the seven procedure parameters keep
			' indices 0 to 6 and the flag read-back below uses the same indices as every other
			' overload.
			params(7) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
			' The eight-slot array and the caller's transaction go to the helper together, so the
			' RETURN code is captured for a call made under that transaction.
			output = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spValidarParametrosParaEntidad]", params, transactionToUse)
			' Flags are copied back with the same DBNull guard before the return value is read;
			' the order between them does not matter, since each reads its own slot.
			If params(3).Value IsNot DBNull.Value Then entidadTieneAlarmas = CType(params(3).Value, System.Boolean)
			If params(4).Value IsNot DBNull.Value Then entidadTieneApuntesEnElFuturo = CType(params(4).Value, System.Boolean)
			If params(5).Value IsNot DBNull.Value Then entidadTienePlanificacionesEnElFuturo = CType(params(5).Value, System.Boolean)
			If params(6).Value IsNot DBNull.Value Then importeEntidadEsCero = CType(params(6).Value, System.Boolean)
			' Read after the flags with no DBNull guard, exactly as in the second overload, so a
			' NULL return value would raise an InvalidCastException here.
			returnValue = CType(params(7).Value, System.Int32)
			' This is the only overload that gives back the helper's result, the RETURN code and
			' the four flags together, all for a call made under the caller's transaction.
			Return output
		End Function
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpCalcularConsolidacionCallBack(ByVal idempresa As System.Int32, ByVal fechaInicio As System.DateTime, ByVal fechaUltimo As System.DateTime, ByRef banco As System.Double, ByRef caja As System.Double, ByRef cobrosTotales As System.Double, ByRef pagosTotales As System.Double, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpCalcularNroApuntesYplanPorConceptoCallBack(ByVal idempresa As System.Int32, ByVal idapunteTipo As System.Int32, ByVal concepto As System.String, ByRef nroPorPlan As System.Int32, ByRef nroPorApunte As System.Int32, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpCambiarConceptoNombreCallBack(ByVal conceptoNombreOriginal As System.String, ByVal conceptoNombreNuevo As System.String, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpCrearChangeLogCallBack(ByVal idempresa As System.Int32, ByVal idchangeLogArea As System.Int32, ByVal idchangeLogAccionTipo As System.Int32, ByVal idusuario As System.Int32, ByVal iditemChangeLog As System.Int32, ByVal detalleChangeLog As System.String, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarApunteCallBack(ByVal idapunte As System.Int32, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarClienteCallBack(ByVal idcliente As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarConceptoCallBack(ByVal idconcepto As System.Int32, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarDiaNoLaborableMasterCallBack(ByVal iddiaNoLaborableMaster As System.Int32, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarEmpresaCallBack(ByVal idempresa As System.Int32, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarEntidadCallBack(ByVal identidad As System.Int32, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarLogsCallBack(ByVal idempresa As System.Int32, ByVal idchangeLogArea As System.Int32, ByVal nroDiasMantenerLogs As System.Int32, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarLogsParaItemCallBack(ByVal idchangeLogArea As System.Int32, ByVal iditemChangeLog As System.Int32, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarLogsParaItemsEliminadosCallBack(ByVal idempresa As System.Int32, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarPlanCallBack(ByVal idplan As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarProveedorCallBack(ByVal idproveedor As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarUsuarioCallBack(ByVal idusuario As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarUsuarioCamposClienteMasterCallBack(ByVal idusuarioCamposClienteMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarUsuarioCamposEmpresaMasterCallBack(ByVal idusuarioCamposEmpresaMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarUsuarioCamposEntidadBancoMasterCallBack(ByVal idusuarioCamposEntidadBancoMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarUsuarioCamposEntidadCajaMasterCallBack(ByVal idusuarioCamposEntidadCajaMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpEliminarUsuarioCamposProveedorMasterCallBack(ByVal idusuarioCamposProveedorMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpLlevarEntidadPrimariaYsecuenciaCallBack(ByVal idempresa As System.Int32, ByVal identidadActual As System.Int32, ByVal identidadActualEsPrimaria As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpObtenerDescripcionEntidadPorTipoCallBack(ByVal idempresa As System.Int32, ByVal identidadTipo As System.Int32, ByVal fecha As System.DateTime, ByRef nroActivas As System.Int32, ByRef nroInactivas As System.Int32, ByRef importeTodasEntidades As System.Double, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpObtenerEntidadContarParaEntidadTipoCallBack(ByVal idempresa As System.Int32, ByVal identidadTipo As System.Int32, ByVal incluirInactivo As System.Boolean, ByRef entidadContado As System.Int32, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpObtenerEntidadSaldoPorFechaCallBack(ByVal identidad As System.Int32, ByVal fecha As System.DateTime, ByRef entidadTotal As System.Double, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpObtenerEntidadValoresPorPeriodoCallBack(ByVal identidad As System.Int32, ByVal fechaInicial As System.DateTime, ByVal fechaUltimo As System.DateTime, ByVal clientes As System.String, ByVal incluirCobroApunteSinCliente As System.Boolean, ByVal proveedores As System.String, ByVal incluirPagoApunteSinProveedor As System.Boolean, ByRef cobros As System.Double, ByRef pagos As System.Double, ByRef transferencias As System.Double, ByRef ajustes As System.Double, ByRef total As System.Double, ByRef remanente As System.Double, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpObtenerEntidadesPorAlarmaCallBack(ByVal idalarma As System.Int32, ByRef entidadPorAlarma As System.String, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpObtenerNroApuntesPorEntidadCallBack(ByVal identidad As System.Int32, ByRef nroApuntes As System.Int32, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpReposicionarEmpresaPeriodInicialCallBack(ByVal idempresa As System.Int32, ByVal idusuario As System.Int32, ByVal fechaPeriodoInicial As System.DateTime, ByVal fechaPrimerPeriodoPrimerDia As System.DateTime, ByVal fechaUltimoPeriodoUltimoDia As System.DateTime, ByVal mantenerLogsParaEliminados As System.Boolean, ByVal mantenerLogsParaApuntes As System.Boolean, ByVal mantenerLogsParaPlanes As System.Boolean, ByVal mantenerLogsParaDiaNoLaborables As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpResetearBbddCallBack(ByVal transactionToUse As ITransaction) As Integer
		''' <summary>Callback purpose: http://www.llblgen.com/documentation/2.6/LLBLGen%20Pro%20RTF/Using%20the%20generated%20code/Stored_procedures/gencode_usingstoredprocs_wrapup.sll.htm </summary>
		Public Delegate Function SpValidarParametrosParaEntidadCallBack(ByVal identidad As System.Int32, ByVal checkApunteEnElFuturo As System.Boolean, ByVal checkRemanenteCero As System.Boolean, ByRef entidadTieneAlarmas As System.Boolean, ByRef entidadTieneApuntesEnElFuturo As System.Boolean, ByRef entidadTienePlanificacionesEnElFuturo As System.Boolean, ByRef importeEntidadEsCero As System.Boolean, ByVal transactionToUse As ITransaction) As Integer
	End Class

End Namespace
