Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer

Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses

Namespace StoredProcedureCallerClasses

	''' <summary>Performs the access to sprocs which do not return a resultset.</summary>
	Partial Public Class ActionProcedures

		''' <summary>Creates and calls the stored procedure: "spObtenerEntidadesPorAlarma".</summary>
		''' <param name="idalarma">IDAlarma value.</param>
		''' <param name="entidadPorAlarma">EntidadPorAlarma value.</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function SpObtenerEntidadesPorAlarma(ByVal idalarma As Integer, ByRef entidadPorAlarma As String) As Integer
			' Create Parameters
			Dim parameters As SqlParameter()
			' VB array bounds are inclusive, so ReDim with 1 gives two slots, indices 0 and 1.
			ReDim parameters(1)
			' Parameters bind to the procedure by name, so this text must match the procedure's
			' parameter exactly. Array order matters only for the index-based reads after the
			' call.
			parameters(0) = New SqlParameter("@IDAlarma", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idalarma)
			' InputOutput sends the caller's current string to the procedure as well as reading
			' one back. Size 2000 caps the text read back at 2000 characters, so a longer list
			' from the procedure arrives cut short.
			parameters(1) = New SqlParameter("@EntidadPorAlarma", SqlDbType.NVarChar, 2000, ParameterDirection.InputOutput, True, 0, 0, "", DataRowVersion.Current, entidadPorAlarma)

			' Call sproc and process results
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadesPorAlarma]", parameters, Nothing)

			' Process output parameters
			If Not parameters(1).Value Is DBNull.Value Then
				' This runs only when the procedure handed back a non-NULL value. On NULL the
				' ByRef argument keeps whatever the caller passed in, so callers that need a known
				' result must set it before calling.
				entidadPorAlarma = CType(parameters(1).Value, String)
			End If
			Return toReturn
		End Function

		''' <summary>Creates and calls the stored procedure: "spObtenerEntidadesPorAlarma".</summary>
		''' <param name="idalarma">IDAlarma value.</param>
		''' <param name="entidadPorAlarma">EntidadPorAlarma value.</param>
		''' <param name="returnValue">returnValue value.</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function SpObtenerEntidadesPorAlarma(ByVal idalarma As Integer, ByRef entidadPorAlarma As String, ByRef returnValue As Integer) As Integer
			' Create Parameters
			Dim parameters As SqlParameter()
			' An upper bound of 2 gives three slots: the two procedure parameters plus the return
			' code at index 2.
			ReDim parameters(2)
			parameters(0) = New SqlParameter("@IDAlarma", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idalarma)
			parameters(1) = New SqlParameter("@EntidadPorAlarma", SqlDbType.NVarChar, 2000, ParameterDirection.InputOutput, True, 0, 0, "", DataRowVersion.Current, entidadPorAlarma)
			' The incoming returnValue is not sent to the server; the ReturnValue direction makes
			' SqlClient fill this slot from the procedure's RETURN statement once the call has
			' finished.
			parameters(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

			' Call sproc and process results
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadesPorAlarma]", parameters, Nothing)

			' Process output parameters
			If Not parameters(1).Value Is DBNull.Value Then
				entidadPorAlarma = CType(parameters(1).Value, String)
			End If
			' No DBNull check is needed here because a SQL Server procedure's return code is
			' always an integer, and it is 0 when the procedure ends without an explicit RETURN
			' value.
			returnValue = CType(parameters(2).Value, Integer)
			Return toReturn
		End Function

		''' <summary>Creates and calls the stored procedure: "spObtenerEntidadesPorAlarma".</summary>
		''' <param name="idalarma">IDAlarma value.</param>
		''' <param name="entidadPorAlarma">EntidadPorAlarma value.</param>
		''' <param name="transactionToUse">Transaction to use in the calls</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function SpObtenerEntidadesPorAlarma(ByVal idalarma As Integer, ByRef entidadPorAlarma As String, ByVal transactionToUse As ITransaction) As Integer
			' Create Parameters
			Dim parameters As SqlParameter()
			' This uses the same two-slot layout as the overload without a transaction. Only the
			' transaction handed to DbUtils differs.
			ReDim parameters(1)
			parameters(0) = New SqlParameter("@IDAlarma", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idalarma)
			parameters(1) = New SqlParameter("@EntidadPorAlarma", SqlDbType.NVarChar, 2000, ParameterDirection.InputOutput, True, 0, 0, "", DataRowVersion.Current, entidadPorAlarma)

			' Call sproc and process results
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadesPorAlarma]", parameters, transactionToUse)

			' Process output parameters
			If Not parameters(1).Value Is DBNull.Value Then
				entidadPorAlarma = CType(parameters(1).Value, String)
			End If
			Return toReturn
		End Function

		''' <summary>Creates and calls the stored procedure: "spObtenerEntidadesPorAlarma".</summary>
		''' <param name="idalarma">IDAlarma value.</param>
		''' <param name="entidadPorAlarma">EntidadPorAlarma value.</param>
		''' <param name="returnValue">returnValue value.</param>
		''' <param name="transactionToUse">Transaction to use in the calls</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function SpObtenerEntidadesPorAlarma(ByVal idalarma As Integer, ByRef entidadPorAlarma As String, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Integer
			' Create Parameters
			Dim parameters As SqlParameter()
			' This has three slots with the return code at index 2, matching the overload that
			' passes Nothing as the transaction.
			ReDim parameters(2)
			parameters(0) = New SqlParameter("@IDAlarma", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idalarma)
			parameters(1) = New SqlParameter("@EntidadPorAlarma", SqlDbType.NVarChar, 2000, ParameterDirection.InputOutput, True, 0, 0, "", DataRowVersion.Current, entidadPorAlarma)
			' As in the other overloads, only the ReturnValue direction matters for this slot, and
			' the value passed in is not sent.
			parameters(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

			' Call sproc and process results
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadesPorAlarma]", parameters, transactionToUse)

			' Process output parameters
			If Not parameters(1).Value Is DBNull.Value Then
				entidadPorAlarma = CType(parameters(1).Value, String)
			End If
			returnValue = CType(parameters(2).Value, Integer)
			Return toReturn
		End Function

		''' <summary>Creates and calls the stored procedure: "spObtenerEntidadSaldoPorFecha".</summary>
		''' <param name="identidad">IDEntidad value.</param>
		''' <param name="fecha">Fecha value.</param>
		''' <param name="entidadTotal">EntidadTotal value.</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function SpObtenerEntidadSaldoPorFecha(ByVal identidad As Integer, ByVal fecha As DateTime, ByRef entidadTotal As Double) As Integer
			' Create Parameters
			Dim parameters As SqlParameter()
			ReDim parameters(2)
			parameters(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, identidad)
			' SmallDateTime keeps whole minutes only and covers the years 1900 to 2079. Seconds in
			' fecha are not kept, and a DateTime outside that range makes the call fail.
			parameters(1) = New SqlParameter("@Fecha", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fecha)
			' Float maps to a .NET Double, so the balance read back converts straight to the ByRef
			' Double. The caller's current value is also sent in, because the direction is
			' InputOutput.
			parameters(2) = New SqlParameter("@EntidadTotal", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, entidadTotal)

			' Call sproc and process results
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadSaldoPorFecha]", parameters, Nothing)

			' Process output parameters
			If Not parameters(2).Value Is DBNull.Value Then
				' When the procedure returns NULL, entidadTotal keeps the value the caller passed
				' in rather than becoming 0.
				entidadTotal = CType(parameters(2).Value, Double)
			End If
			Return toReturn
		End Function

		''' <summary>Creates and calls the stored procedure: "spObtenerEntidadSaldoPorFecha".</summary>
		''' <param name="identidad">IDEntidad value.</param>
		''' <param name="fecha">Fecha value.</param>
		''' <param name="entidadTotal">EntidadTotal value.</param>
		''' <param name="returnValue">returnValue value.</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function SpObtenerEntidadSaldoPorFecha(ByVal identidad As Integer, ByVal fecha As DateTime, ByRef entidadTotal As Double, ByRef returnValue As Integer) As Integer
			' Create Parameters
			Dim parameters As SqlParameter()
			' An upper bound of 3 gives four slots, with the return code last at index 3.
			ReDim parameters(3)
			parameters(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, identidad)
			parameters(1) = New SqlParameter("@Fecha", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fecha)
			parameters(2) = New SqlParameter("@EntidadTotal", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, entidadTotal)
			parameters(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

			' Call sproc and process results
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadSaldoPorFecha]", parameters, Nothing)

			' Process output parameters
			If Not parameters(2).Value Is DBNull.Value Then
				entidadTotal = CType(parameters(2).Value, Double)
			End If
			' Index 3 is the ReturnValue slot built above, so it must move if a parameter is added
			' before it.
			returnValue = CType(parameters(3).Value, Integer)
			Return toReturn
		End Function

		''' <summary>Creates and calls the stored procedure: "spObtenerEntidadSaldoPorFecha".</summary>
		''' <param name="identidad">IDEntidad value.</param>
		''' <param name="fecha">Fecha value.</param>
		''' <param name="entidadTotal">EntidadTotal value.</param>
		''' <param name="transactionToUse">Transaction to use in the calls</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function SpObtenerEntidadSaldoPorFecha(ByVal identidad As Integer, ByVal fecha As DateTime, ByRef entidadTotal As Double, ByVal transactionToUse As ITransaction) As Integer
			' Create Parameters
			Dim parameters As SqlParameter()
			' This uses the same three-slot layout as the overload without a transaction, so the
			' output read stays at index 2.
			ReDim parameters(2)
			parameters(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, identidad)
			parameters(1) = New SqlParameter("@Fecha", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fecha)
			parameters(2) = New SqlParameter("@EntidadTotal", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, entidadTotal)

			' Call sproc and process results
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadSaldoPorFecha]", parameters, transactionToUse)

			' Process output parameters
			If Not parameters(2).Value Is DBNull.Value Then
				entidadTotal = CType(parameters(2).Value, Double)
			End If
			Return toReturn
		End Function

		''' <summary>Creates and calls the stored procedure: "spObtenerEntidadSaldoPorFecha".</summary>
		''' <param name="identidad">IDEntidad value.</param>
		''' <param name="fecha">Fecha value.</param>
		''' <param name="entidadTotal">EntidadTotal value.</param>
		''' <param name="returnValue">returnValue value.</param>
		''' <param name="transactionToUse">Transaction to use in the calls</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function SpObtenerEntidadSaldoPorFecha(ByVal identidad As Integer, ByVal fecha As DateTime, ByRef entidadTotal As Double, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As Integer
			' Create Parameters
			Dim parameters As SqlParameter()
			' This has four slots with the return code at index 3, the same as the
			' non-transactional overload.
			ReDim parameters(3)
			parameters(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, identidad)
			parameters(1) = New SqlParameter("@Fecha", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fecha)
			parameters(2) = New SqlParameter("@EntidadTotal", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, entidadTotal)
			parameters(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

			' Call sproc and process results
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadSaldoPorFecha]", parameters, transactionToUse)

			' Process output parameters
			If Not parameters(2).Value Is DBNull.Value Then
				entidadTotal = CType(parameters(2).Value, Double)
			End If
			returnValue = CType(parameters(3).Value, Integer)
			Return toReturn
		End Function

		''' <summary>Creates and calls the stored procedure: "spObtenerEntidadValoresPorPeriodo".</summary>
		''' <param name="identidad">IDEntidad value.</param>
		''' <param name="fechaInicial">FechaInicial value.</param>
		''' <param name="fechaUltimo">FechaUltimo value.</param>
		''' <param name="clientes">Clientes value.</param>
		''' <param name="incluirCobroApunteSinCliente">IncluirCobroApunteSinCliente value.</param>
		''' <param name="proveedores">Proveedores value.</param>
		''' <param name="incluirPagoApunteSinProveedor">IncluirPagoApunteSinProveedor value.</param>
		''' <param name="cobros">Cobros value.</param>
		''' <param name="pagos">Pagos value.</param>
		''' <param name="transferencias">Transferencias value.</param>
		''' <param name="ajustes">Ajustes value.</param>
		''' <param name="total">Total value.</param>
		''' <param name="remanente">Remanente value.</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function SpObtenerEntidadValoresPorPeriodo(ByVal identidad As Integer, ByVal fechaInicial As DateTime, ByVal fechaUltimo As DateTime, ByVal clientes As String, ByVal incluirCobroApunteSinCliente As Boolean, ByVal proveedores As String, ByVal incluirPagoApunteSinProveedor As Boolean, ByRef cobros As Double, ByRef pagos As Double, ByRef transferencias As Double, ByRef ajustes As Double, ByRef total As Double, ByRef remanente As Double) As Integer
			' Create Parameters
			Dim parameters As SqlParameter()
			' An upper bound of 12 gives 13 slots: seven inputs at 0 to 6 and six outputs at 7 to
			' 12. Every read after the call uses these indices, so inserting a parameter shifts
			' all of them.
			ReDim parameters(12)
			parameters(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, identidad)
			' Both period bounds are SmallDateTime, so each is kept only to the minute and must
			' fall between 1900 and 2079.
			parameters(1) = New SqlParameter("@FechaInicial", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaInicial)
			parameters(2) = New SqlParameter("@FechaUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaUltimo)
			' @Clientes is limited to 4000 characters. A Nothing string is not sent as NULL,
			' because SqlClient omits a parameter whose Value is Nothing. The procedure must then
			' supply a default for it or the call fails, and DBNull.Value is what sends SQL NULL.
			parameters(3) = New SqlParameter("@Clientes", SqlDbType.NVarChar, 4000, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, clientes)
			' Boolean maps to bit, so True sends 1 and False sends 0.
			parameters(4) = New SqlParameter("@IncluirCobroApunteSinCliente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, incluirCobroApunteSinCliente)
			parameters(5) = New SqlParameter("@Proveedores", SqlDbType.NVarChar, 4000, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, proveedores)
			parameters(6) = New SqlParameter("@IncluirPagoApunteSinProveedor", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, incluirPagoApunteSinProveedor)
			' All six totals are InputOutput, so the caller's current values also go to the
			' procedure as inputs, even though this method only reads them back as results.
			parameters(7) = New SqlParameter("@Cobros", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, cobros)
			parameters(8) = New SqlParameter("@Pagos", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, pagos)
			parameters(9) = New SqlParameter("@Transferencias", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, transferencias)
			parameters(10) = New SqlParameter("@Ajustes", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, ajustes)
			parameters(11) = New SqlParameter("@Total", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, total)
			parameters(12) = New SqlParameter("@Remanente", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, remanente)

			' Call sproc and process results
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadValoresPorPeriodo]", parameters, Nothing)

			' Process output parameters
			If Not parameters(7).Value Is DBNull.Value Then
				' Each output is checked on its own. A NULL in one leaves only that ByRef argument
				' unchanged and does not stop the others from being copied.
				cobros = CType(parameters(7).Value, Double)
			End If
			If Not parameters(8).Value Is DBNull.Value Then
				pagos = CType(parameters(8).Value, Double)
			End If
			If Not parameters(9).Value Is DBNull.Value Then
				transferencias = CType(parameters(9).Value, Double)
			End If
			If Not parameters(10).Value Is DBNull.Value Then
				ajustes = CType(parameters(10).Value, Double)
			End If
			If Not parameters(11).Value Is DBNull.Value Then
				total = CType(parameters(11).Value, Double)
			End If
			If Not parameters(12).Value Is DBNull.Value Then
				remanente = CType(parameters(12).Value, Double)
			End If
			Return toReturn
		End Function

		''' <summary>Creates and calls the stored procedure: "spObtenerEntidadValoresPorPeriodo".</summary>
		''' <param name="identidad">IDEntidad value.</param>
		''' <param name="fechaInicial">FechaInicial value.</param>
		''' <param name="fechaUltimo">FechaUltimo value.</param>
		''' <param name="clientes">Clientes value.</param>
		''' <param name="incluirCobroApunteSinCliente">IncluirCobroApunteSinCliente value.</param>
		''' <param name="proveedores">Proveedores value.</param>
		''' <param name="incluirPagoApunteSinProveedor">IncluirPagoApunteSinProveedor value.</param>
		''' <param name="cobros">Cobros value.</param>
		''' <param name="pagos">Pagos value.</param>
		''' <param name="transferencias">Transferencias value.</param>
		''' <param name="ajustes">Ajustes value.</param>
		''' <param name="total">Total value.</param>
		''' <param name="remanente">Remanente value.</param>
		''' <param name="returnValue">returnValue value.</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function SpObtenerEntidadValoresPorPeriodo(ByVal identidad As Integer, ByVal fechaInicial As DateTime, ByVal fechaUltimo As DateTime, ByVal clientes As String, ByVal incluirCobroApunteSinCliente As Boolean, ByVal proveedores As String, ByVal incluirPagoApunteSinProveedor As Boolean, ByRef cobros As Double, ByRef pagos As Double, ByRef transferencias As Double, ByRef ajustes As Double, ByRef total As Double, ByRef remanente As Double, ByRef returnValue As Integer) As Integer
			' Create Parameters
			Dim parameters As SqlParameter()
			' An upper bound of 13 gives the same 13 procedure parameters as the shorter overload,
			' plus the return code at index 13.
			ReDim parameters(13)
			parameters(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, identidad)
			parameters(1) = New SqlParameter("@FechaInicial", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaInicial)
			parameters(2) = New SqlParameter("@FechaUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaUltimo)
			parameters(3) = New SqlParameter("@Clientes", SqlDbType.NVarChar, 4000, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, clientes)
			parameters(4) = New SqlParameter("@IncluirCobroApunteSinCliente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, incluirCobroApunteSinCliente)
			parameters(5) = New SqlParameter("@Proveedores", SqlDbType.NVarChar, 4000, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, proveedores)
			parameters(6) = New SqlParameter("@IncluirPagoApunteSinProveedor", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, incluirPagoApunteSinProveedor)
			parameters(7) = New SqlParameter("@Cobros", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, cobros)
			parameters(8) = New SqlParameter("@Pagos", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, pagos)
			parameters(9) = New SqlParameter("@Transferencias", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, transferencias)
			parameters(10) = New SqlParameter("@Ajustes", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, ajustes)
			parameters(11) = New SqlParameter("@Total", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, total)
			parameters(12) = New SqlParameter("@Remanente", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, remanente)
			' This slot is filled by SqlClient from the procedure's RETURN after the call, and the
			' returnValue passed in is ignored.
			parameters(13) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

			' Call sproc and process results
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadValoresPorPeriodo]", parameters, Nothing)

			' Process output parameters
			If Not parameters(7).Value Is DBNull.Value Then
				cobros = CType(parameters(7).Value, Double)
			End If
			If Not parameters(8).Value Is DBNull.Value Then
				pagos = CType(parameters(8).Value, Double)
			End If
			If Not parameters(9).Value Is DBNull.Value Then
				transferencias = CType(parameters(9).Value, Double)
			End If
			If Not parameters(10).Value Is DBNull.Value Then
				ajustes = CType(parameters(10).Value, Double)
			End If
			If Not parameters(11).Value Is DBNull.Value Then
				total = CType(parameters(11).Value, Double)
			End If
			If Not parameters(12).Value Is DBNull.Value Then
				remanente = CType(parameters(12).Value, Double)
			End If
			' The return code is read from the last slot, index 13, with no NULL check, because a
			' procedure's return code is always an integer.
			returnValue = CType(parameters(13).Value, Integer)
			Return toReturn
		End Function

		''' <summary>Creates and calls the stored procedure: "spObtenerEntidadValoresPorPeriodo".</summary>
		''' <param name="identidad">IDEntidad value.</param>
		''' <param name="fechaInicial">FechaInicial value.</param>
		''' <param name="fechaUltimo">FechaUltimo value.</param>
		''' <param name="clientes">Clientes value.</param>
		''' <param name="incluirCobroApunteSinCliente">IncluirCobroApunteSinCliente value.</param>
		''' <param name="proveedores">Proveedores value.</param>
		''' <param name="incluirPagoApunteSinProveedor">IncluirPagoApunteSinProveedor value.</param>
		''' <param name="cobros">Cobros value.</param>
		''' <param name="pagos">Pagos value.</param>
		''' <param name="transferencias">Transferencias value.</param>
		''' <param name="ajustes">Ajustes value.</param>
		''' <param name="total">Total value.</param>
		''' <param name="remanente">Remanente value.</param>
		''' <param name="transactionToUse">Transaction to use in the calls</param>
		''' <returns>The number of rows affected.</returns>
		Public Shared Function SpObtenerEntidadValoresPorPeriodo(ByVal identidad As Integer, ByVal fechaInicial As DateTime, ByVal fechaUltimo As DateTime, ByVal clientes As String, ByVal incluirCobroApunteSinCliente As Boolean, ByVal proveedores As String, ByVal incluirPagoApunteSinProveedor As Boolean, ByRef cobros As Double, ByRef pagos As Double, ByRef transferencias As Double, ByRef ajustes As Double, ByRef total As Double, ByRef remanente As Double, ByVal transactionToUse As ITransaction) As Integer
			' Create Parameters
			Dim parameters As SqlParameter()
			' This has the same 13-slot layout as the first period overload, so outputs are still
			' read from indices 7 to 12.
			ReDim parameters(12)
			parameters(0) = New SqlParameter("@IDEntidad", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, identidad)
			parameters(1) = New SqlParameter("@FechaInicial", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaInicial)
			parameters(2) = New SqlParameter("@FechaUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaUltimo)
			parameters(3) = New SqlParameter("@Clientes", SqlDbType.NVarChar, 4000, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, clientes)
			parameters(4) = New SqlParameter("@IncluirCobroApunteSinCliente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, incluirCobroApunteSinCliente)
			parameters(5) = New SqlParameter("@Proveedores", SqlDbType.NVarChar, 4000, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, proveedores)
			parameters(6) = New SqlParameter("@IncluirPagoApunteSinProveedor", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, incluirPagoApunteSinProveedor)
			parameters(7) = New SqlParameter("@Cobros", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, cobros)
			parameters(8) = New SqlParameter("@Pagos", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, pagos)
			parameters(9) = New SqlParameter("@Transferencias", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, transferencias)
			parameters(10) = New SqlParameter("@Ajustes", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, ajustes)
			parameters(11) = New SqlParameter("@Total", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, total)
			parameters(12) = New SqlParameter("@Remanente", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, remanente)

			' Call sproc and process results
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadValoresPorPeriodo]", parameters, transactionToUse)

			' Process output parameters
			If Not parameters(7).Value Is DBNull.Value Then
				' As above, a NULL output leaves that one ByRef total at its incoming value.
				cobros = CType(parameters(7).Value, Double)
			End If
			If Not parameters(8).Value Is DBNull.Value Then
				pagos = CType(parameters(8).Value, Double)
			End If
			If Not parameters(9).Value Is DBNull.Value Then
				transferencias = CType(parameters(9).Value, Double)
			End If
			If Not parameters(10).Value Is DBNull.Value Then
				ajustes = CType(parameters(10).Value, Double)
			End If
			If Not parameters(11).Value Is DBNull.Value Then
				total = CType(parameters(11).Value, Double)
			End If
			If Not parameters(12).Value Is DBNull.Value Then
				remanente = CType(parameters(12).Value, Double)
			End If
			Return toReturn
		End Function

	End Class

End Namespace
