' Each shared function here wraps one stored procedure. It builds a SqlParameter array in a fixed
' order, hands it to DbUtils.CallActionStoredProcedure, then copies output and return values back
' into the caller's ByRef arguments by array index. No state is shared between calls, because
' every call builds its own array. Overloads of the same procedure differ only in whether they
' return the RETURN status through returnValue and whether they run inside the caller's
' ITransaction. Those without a transaction argument pass Nothing. Whatever
' CallActionStoredProcedure returns is passed straight back unchanged.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace StoredProcedureCallerClasses

Partial Public Class ActionProcedures

	''' <summary>Executes the spObtenerEntidadValoresPorPeriodo stored procedure</summary>
	Public Shared Function SpObtenerEntidadValoresPorPeriodo(ByVal identidad As Integer, ByVal fechaInicial As DateTime, ByVal fechaUltimo As DateTime, ByVal clientes As String, ByVal incluirCobroApunteSinCliente As Boolean, ByVal proveedores As String, ByVal incluirPagoApunteSinProveedor As Boolean, ByRef cobros As Double, ByRef pagos As Double, ByRef transferencias As Double, ByRef ajustes As Double, ByRef total As Double, ByRef remanente As Double, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Integer
		' Create Parameters 
		Dim params(13) As SqlParameter
		' The constructor arguments are, in order: name, SQL type, size, direction, nullable flag,
		' precision, scale, source column, row version and value. For Int the precision is 10 and
		' the size is 0, because fixed-size types ignore size.
		params(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, identidad)
		' SQL Server smalldatetime holds only 1900-01-01 to 2079-06-06 at minute precision. A
		' DateTime outside that range fails when the command runs, and seconds are rounded to the
		' nearest minute, so 10:15:31 is sent as 10:16.
		params(1) = New SqlParameter("@FechaInicial", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaInicial)
		' This code does not check that fechaInicial is on or before fechaUltimo; any ordering
		' rule is left to the procedure.
		params(2) = New SqlParameter("@FechaUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaUltimo)
		' With an explicit size of 4000 on an input NVarChar parameter, ADO.NET truncates a longer
		' string to its first 4000 characters instead of raising an error.
		params(3) = New SqlParameter("@Clientes", SqlDbType.NVarChar, 4000, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, clientes)
		' Boolean maps to bit, so True is sent as 1 and False as 0.
		params(4) = New SqlParameter("@IncluirCobroApunteSinCliente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, incluirCobroApunteSinCliente)
		' Same 4000-character limit and truncation as @Clientes.
		params(5) = New SqlParameter("@Proveedores", SqlDbType.NVarChar, 4000, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, proveedores)
		params(6) = New SqlParameter("@IncluirPagoApunteSinProveedor", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, incluirPagoApunteSinProveedor)
		' InputOutput sends the caller's current ByRef value in and reads the procedure's value
		' back after execution. If cobros is 5.0 on entry, the procedure first sees 5.0 in
		' @Cobros.
		params(7) = New SqlParameter("@Cobros", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38,  0, "", DataRowVersion.Current, cobros)
		params(8) = New SqlParameter("@Pagos", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38,  0, "", DataRowVersion.Current, pagos)
		params(9) = New SqlParameter("@Transferencias", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38,  0, "", DataRowVersion.Current, transferencias)
		params(10) = New SqlParameter("@Ajustes", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38,  0, "", DataRowVersion.Current, ajustes)
		' @Total comes from the procedure like the other outputs. Nothing here adds cobros, pagos,
		' transferencias or ajustes together.
		params(11) = New SqlParameter("@Total", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38,  0, "", DataRowVersion.Current, total)
		' Index 12 must stay in step with the read-back at the end. Reordering these assignments
		' without changing the later indexes would copy values into the wrong ByRef arguments.
		params(12) = New SqlParameter("@Remanente", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38,  0, "", DataRowVersion.Current, remanente)
		' ReturnValue direction makes this parameter receive the integer from the procedure's
		' RETURN statement. It is read back by index 13.
		params(13) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10,  0, "", DataRowVersion.Current, returnValue)

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadValoresPorPeriodo]", params, transactionToUse)
		' Type specific argument data mapping
		If params(7).Value IsNot DBNull.Value Then cobros = CType(params(7).Value, Double)
		' Each output is copied only when it is not DBNull. If the procedure leaves @Pagos NULL,
		' the caller's pagos keeps the value it passed in; for example, 7.5 stays 7.5 rather than
		' becoming 0.
		If params(8).Value IsNot DBNull.Value Then pagos = CType(params(8).Value, Double)
		If params(9).Value IsNot DBNull.Value Then transferencias = CType(params(9).Value, Double)
		If params(10).Value IsNot DBNull.Value Then ajustes = CType(params(10).Value, Double)
		' Values come back as objects and CType converts them to Double. A non-numeric value here
		' would throw instead of being skipped.
		If params(11).Value IsNot DBNull.Value Then total = CType(params(11).Value, Double)
		If params(12).Value IsNot DBNull.Value Then remanente = CType(params(12).Value, Double)

		' Unlike the outputs above, this read has no DBNull check. If the parameter holds DBNull,
		' CType throws InvalidCastException after the procedure has already run.
		returnValue = CType(params(13).Value, Integer)


		' Return the paramsultset(s), if any
        Return toReturn
	End Function

	''' <summary>Executes the spObtenerNroApuntesPorEntidad stored procedure</summary>
	Public Shared Function SpObtenerNroApuntesPorEntidad(ByVal identidad As Integer, ByRef nroApuntes As Integer) As Integer
		' Create Parameters 
		Dim params(1) As SqlParameter
		' This overload passes Nothing as the transaction, so the call runs outside any caller
		' transaction.
		params(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, identidad)
		' The caller's nroApuntes is sent in as the initial value. If the procedure sets NULL,
		' nroApuntes keeps that value; for example, an entry value of 0 stays 0.
		params(1) = New SqlParameter("@NroApuntes", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, 10,  0, "", DataRowVersion.Current, nroApuntes)

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerNroApuntesPorEntidad]", params, Nothing)
		' Type specific argument data mapping
		If params(1).Value IsNot DBNull.Value Then nroApuntes = CType(params(1).Value, Integer)


		' Return the paramsultset(s), if any
        Return toReturn
	End Function

	''' <summary>Executes the spObtenerNroApuntesPorEntidad stored procedure</summary>
	Public Shared Function SpObtenerNroApuntesPorEntidad(ByVal identidad As Integer, ByRef nroApuntes As Integer, ByRef returnValue As Integer) As Integer
		' Create Parameters 
		Dim params(2) As SqlParameter
		params(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, identidad)
		' Index 1 is both written here and read back after the call; the read depends on this
		' position.
		params(1) = New SqlParameter("@NroApuntes", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, 10,  0, "", DataRowVersion.Current, nroApuntes)
		' Index 2 receives the RETURN status; the assignment after the call reads that same index.
		params(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10,  0, "", DataRowVersion.Current, returnValue)

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerNroApuntesPorEntidad]", params, Nothing)
		' Type specific argument data mapping
		If params(1).Value IsNot DBNull.Value Then nroApuntes = CType(params(1).Value, Integer)

		' No DBNull guard, so a DBNull return status would make this cast throw.
		returnValue = CType(params(2).Value, Integer)

		' Return the paramsultset(s), if any
        Return toReturn
	End Function

	''' <summary>Executes the spObtenerNroApuntesPorEntidad stored procedure</summary>
	Public Shared Function SpObtenerNroApuntesPorEntidad(ByVal identidad As Integer, ByRef nroApuntes As Integer, ByVal transactionToUse As ITransaction) As Integer
		' Create Parameters 
		Dim params(1) As SqlParameter
		' Same call as the first overload of this procedure, but it runs within the caller's
		' transaction. Passing Nothing here behaves like that overload.
		params(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, identidad)
		params(1) = New SqlParameter("@NroApuntes", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, 10,  0, "", DataRowVersion.Current, nroApuntes)

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerNroApuntesPorEntidad]", params, transactionToUse)
		' Type specific argument data mapping
		If params(1).Value IsNot DBNull.Value Then nroApuntes = CType(params(1).Value, Integer)


		' Return the paramsultset(s), if any
        Return toReturn
	End Function

	''' <summary>Executes the spObtenerNroApuntesPorEntidad stored procedure</summary>
	Public Shared Function SpObtenerNroApuntesPorEntidad(ByVal identidad As Integer, ByRef nroApuntes As Integer, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Integer
		' Create Parameters 
		Dim params(2) As SqlParameter
		' This overload combines the return-status and transaction variants, so it is the only
		' SpObtenerNroApuntesPorEntidad form that surfaces both.
		params(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, identidad)
		params(1) = New SqlParameter("@NroApuntes", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, 10,  0, "", DataRowVersion.Current, nroApuntes)
		' RETURNVALUE is placed after the procedure's own parameters; the read below uses index 2.
		params(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10,  0, "", DataRowVersion.Current, returnValue)

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerNroApuntesPorEntidad]", params, transactionToUse)
		' Type specific argument data mapping
		If params(1).Value IsNot DBNull.Value Then nroApuntes = CType(params(1).Value, Integer)

		' The output at index 1 is already copied before this line. If this cast throws,
		' nroApuntes has still been updated.
		returnValue = CType(params(2).Value, Integer)

		' Return the paramsultset(s), if any
        Return toReturn
	End Function

	''' <summary>Executes the spReposicionarEmpresaPeriodInicial stored procedure</summary>
	Public Shared Function SpReposicionarEmpresaPeriodInicial(ByVal idempresa As Integer, ByVal idusuario As Integer, ByVal fechaPeriodoInicial As DateTime, ByVal fechaPrimerPeriodoPrimerDia As DateTime, ByVal fechaUltimoPeriodoUltimoDia As DateTime, ByVal mantenerLogsParaEliminados As Boolean, ByVal mantenerLogsParaApuntes As Boolean, ByVal mantenerLogsParaPlanes As Boolean, ByVal mantenerLogsParaDiaNoLaborables As Boolean) As Integer
		' Create Parameters 
		Dim params(8) As SqlParameter
		' All nine parameters of this procedure are inputs, so this overload reads nothing back
		' and returns only the CallActionStoredProcedure result.
		params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, idempresa)
		params(1) = New SqlParameter("@IDUsuario", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, idusuario)
		' All three dates below are smalldatetime, with the same 1900–2079 range and minute
		' rounding. No relation between them is checked in this code.
		params(2) = New SqlParameter("@FechaPeriodoInicial", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaPeriodoInicial)
		params(3) = New SqlParameter("@FechaPrimerPeriodoPrimerDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaPrimerPeriodoPrimerDia)
		params(4) = New SqlParameter("@FechaUltimoPeriodoUltimoDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaUltimoPeriodoUltimoDia)
		' The four bit flags below are passed as-is, one per Boolean argument, in the order the
		' procedure's parameters are declared here.
		params(5) = New SqlParameter("@MantenerLogsParaEliminados", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaEliminados)
		params(6) = New SqlParameter("@MantenerLogsParaApuntes", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaApuntes)
		params(7) = New SqlParameter("@MantenerLogsParaPlanes", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaPlanes)
		' This is the last input; a RETURNVALUE slot would follow at index 9 in the return-status
		' overloads.
		params(8) = New SqlParameter("@MantenerLogsParaDiaNoLaborables", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaDiaNoLaborables)

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spReposicionarEmpresaPeriodInicial]", params, Nothing)

		' Return the paramsultset(s), if any
        Return toReturn
	End Function

	''' <summary>Executes the spReposicionarEmpresaPeriodInicial stored procedure</summary>
	Public Shared Function SpReposicionarEmpresaPeriodInicial(ByVal idempresa As Integer, ByVal idusuario As Integer, ByVal fechaPeriodoInicial As DateTime, ByVal fechaPrimerPeriodoPrimerDia As DateTime, ByVal fechaUltimoPeriodoUltimoDia As DateTime, ByVal mantenerLogsParaEliminados As Boolean, ByVal mantenerLogsParaApuntes As Boolean, ByVal mantenerLogsParaPlanes As Boolean, ByVal mantenerLogsParaDiaNoLaborables As Boolean, ByRef returnValue As Integer) As Integer
		' Create Parameters 
		Dim params(9) As SqlParameter
		' Same nine inputs as the first overload, with one extra slot to capture the RETURN
		' status.
		params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, idempresa)
		params(1) = New SqlParameter("@IDUsuario", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, idusuario)
		params(2) = New SqlParameter("@FechaPeriodoInicial", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaPeriodoInicial)
		params(3) = New SqlParameter("@FechaPrimerPeriodoPrimerDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaPrimerPeriodoPrimerDia)
		params(4) = New SqlParameter("@FechaUltimoPeriodoUltimoDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaUltimoPeriodoUltimoDia)
		params(5) = New SqlParameter("@MantenerLogsParaEliminados", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaEliminados)
		params(6) = New SqlParameter("@MantenerLogsParaApuntes", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaApuntes)
		params(7) = New SqlParameter("@MantenerLogsParaPlanes", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaPlanes)
		params(8) = New SqlParameter("@MantenerLogsParaDiaNoLaborables", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaDiaNoLaborables)
		' ReturnValue direction at index 9 captures the procedure's RETURN integer, and the
		' read-back uses that index.
		params(9) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10,  0, "", DataRowVersion.Current, returnValue)

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spReposicionarEmpresaPeriodInicial]", params, Nothing)

		' Read without a DBNull check, so a DBNull return status makes CType throw
		' InvalidCastException.
		returnValue = CType(params(9).Value, Integer)


		' Return the paramsultset(s), if any
        Return toReturn
	End Function

	''' <summary>Executes the spReposicionarEmpresaPeriodInicial stored procedure</summary>
	Public Shared Function SpReposicionarEmpresaPeriodInicial(ByVal idempresa As Integer, ByVal idusuario As Integer, ByVal fechaPeriodoInicial As DateTime, ByVal fechaPrimerPeriodoPrimerDia As DateTime, ByVal fechaUltimoPeriodoUltimoDia As DateTime, ByVal mantenerLogsParaEliminados As Boolean, ByVal mantenerLogsParaApuntes As Boolean, ByVal mantenerLogsParaPlanes As Boolean, ByVal mantenerLogsParaDiaNoLaborables As Boolean, ByVal transactionToUse As ITransaction) As Integer
		' Create Parameters 
		Dim params(8) As SqlParameter
		' This transaction overload builds exactly the same nine inputs and differs only in
		' passing transactionToUse instead of Nothing.
		params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, idempresa)
		params(1) = New SqlParameter("@IDUsuario", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, idusuario)
		params(2) = New SqlParameter("@FechaPeriodoInicial", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaPeriodoInicial)
		params(3) = New SqlParameter("@FechaPrimerPeriodoPrimerDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaPrimerPeriodoPrimerDia)
		params(4) = New SqlParameter("@FechaUltimoPeriodoUltimoDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaUltimoPeriodoUltimoDia)
		params(5) = New SqlParameter("@MantenerLogsParaEliminados", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaEliminados)
		params(6) = New SqlParameter("@MantenerLogsParaApuntes", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaApuntes)
		params(7) = New SqlParameter("@MantenerLogsParaPlanes", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaPlanes)
		params(8) = New SqlParameter("@MantenerLogsParaDiaNoLaborables", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaDiaNoLaborables)

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spReposicionarEmpresaPeriodInicial]", params, transactionToUse)

		' Return the paramsultset(s), if any
        Return toReturn
	End Function

	''' <summary>Executes the spReposicionarEmpresaPeriodInicial stored procedure</summary>
	Public Shared Function SpReposicionarEmpresaPeriodInicial(ByVal idempresa As Integer, ByVal idusuario As Integer, ByVal fechaPeriodoInicial As DateTime, ByVal fechaPrimerPeriodoPrimerDia As DateTime, ByVal fechaUltimoPeriodoUltimoDia As DateTime, ByVal mantenerLogsParaEliminados As Boolean, ByVal mantenerLogsParaApuntes As Boolean, ByVal mantenerLogsParaPlanes As Boolean, ByVal mantenerLogsParaDiaNoLaborables As Boolean, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Integer
		' Create Parameters 
		Dim params(9) As SqlParameter
		' Most complete overload of this procedure: the caller's transaction plus the return
		' status.
		params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, idempresa)
		params(1) = New SqlParameter("@IDUsuario", SqlDbType.Int, 0, ParameterDirection.Input, True, 10,  0, "", DataRowVersion.Current, idusuario)
		params(2) = New SqlParameter("@FechaPeriodoInicial", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaPeriodoInicial)
		params(3) = New SqlParameter("@FechaPrimerPeriodoPrimerDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaPrimerPeriodoPrimerDia)
		params(4) = New SqlParameter("@FechaUltimoPeriodoUltimoDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, fechaUltimoPeriodoUltimoDia)
		params(5) = New SqlParameter("@MantenerLogsParaEliminados", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaEliminados)
		params(6) = New SqlParameter("@MantenerLogsParaApuntes", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaApuntes)
		params(7) = New SqlParameter("@MantenerLogsParaPlanes", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaPlanes)
		params(8) = New SqlParameter("@MantenerLogsParaDiaNoLaborables", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0,  0, "", DataRowVersion.Current, mantenerLogsParaDiaNoLaborables)
		' Index 9 again holds the return status, placed after all nine inputs.
		params(9) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10,  0, "", DataRowVersion.Current, returnValue)

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spReposicionarEmpresaPeriodInicial]", params, transactionToUse)

		' The procedure has already executed within transactionToUse when this runs. A cast
		' failure here does not by itself undo that work unless the caller rolls the transaction
		' back.
		returnValue = CType(params(9).Value, Integer)


		' Return the paramsultset(s), if any
        Return toReturn
	End Function

	''' <summary>Executes the spResetearBBDD stored procedure</summary>
	Public Shared Function SpResetearBbdd() As Integer
		' Create Parameters 
		Dim params(-1) As SqlParameter

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spResetearBBDD]", params, Nothing)

		' Return the paramsultset(s), if any
        Return toReturn
	End Function

	''' <summary>Executes the spResetearBBDD stored procedure</summary>
	Public Shared Function SpResetearBbdd(ByRef returnValue As Integer) As Integer
		' Create Parameters 
		Dim params(0) As SqlParameter
		' The procedure takes no arguments, so the return-status slot is the only parameter and
		' sits at index 0.
		params(0) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10,  0, "", DataRowVersion.Current, returnValue)

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spResetearBBDD]", params, Nothing)

		' Index 0 is read back without a DBNull check; a DBNull value makes this cast throw.
		returnValue = CType(params(0).Value, Integer)


		' Return the paramsultset(s), if any
        Return toReturn
	End Function

	''' <summary>Executes the spResetearBBDD stored procedure</summary>
	Public Shared Function SpResetearBbdd(ByVal transactionToUse As ITransaction) As Integer
		' Create Parameters 
		Dim params(-1) As SqlParameter

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spResetearBBDD]", params, transactionToUse)

		' Return the paramsultset(s), if any
        Return toReturn
	End Function

	''' <summary>Executes the spResetearBBDD stored procedure</summary>
	Public Shared Function SpResetearBbdd(ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Integer
		' Create Parameters 
		Dim params(0) As SqlParameter
		' The array has one element, the return-status slot, because spResetearBBDD takes no
		' inputs.
		params(0) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10,  0, "", DataRowVersion.Current, returnValue)

		' Retrieval logic
		Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spResetearBBDD]", params, transactionToUse)

		' Same unguarded cast as the other return-status reads. Because transactionToUse is the
		' caller's, committing or rolling back remains the caller's responsibility.
		returnValue = CType(params(0).Value, Integer)


		' Return the paramsultset(s), if any
        Return toReturn
	End Function


End Class

End Namespace
