Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports GTAccesoCapaDatos.TypedListClasses
Namespace StoredProcedureCallerClasses
	''' <summary>Partial Class ActionProcedures. </summary>
	Partial Public Class ActionProcedures
		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposProveedorMaster]', and a return value if the SP defines one. Make sure you specify one in this call. </summary>
		''' <param name="idusuarioCamposProveedorMaster">Post-value for idusuario Field, mapping onto 'IDUsuarioCamposProveedorMaster' field.</param>
		''' <param name="eliminarPermanente">Post-value for eliminarPermanente Field, mapping onto 'EliminarPermanente' field.</param>
		''' <param name="eliminarLogs">Post-value for eliminarLogs Field, mapping onto 'EliminarLogs' field.</param>
		''' <param name="returnValue">Post-value for returnValue Field, mapping onto 'RETURNVALUE' field.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpEliminarUsuarioCamposProveedorMaster(idusuarioCamposProveedorMaster As Integer, eliminarPermanente As Boolean, eliminarLogs As Boolean, ByRef returnValue As Integer) As Integer
			' The array is declared with upper bound 3, so it holds four parameters. The read-back
			' below uses index 3 to reach the return value. If a parameter is inserted or moved,
			' that index must move with it.
			Dim params As SqlParameter() = New SqlParameter(3) {}
			' Inputs are matched to the procedure by name, so "@IDUsuarioCamposProveedorMaster"
			' must match the procedure's parameter name exactly.
			params(0) = New SqlParameter("@IDUsuarioCamposProveedorMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idusuarioCamposProveedorMaster)
			' A Boolean goes out as a SQL bit: True is sent as 1 and False as 0.
			params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
			params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
			' A ReturnValue parameter is not matched by name, so "RETURNVALUE" with no "@" still
			' receives the procedure's RETURN status. The returnValue passed in is ignored on the
			' way in, because only the value coming back is used.
			params(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
			' toReturn is whatever DbUtils.CallActionStoredProcedure gives back. The procedure's
			' RETURN status is read only through params(3). Passing Nothing means no caller
			' transaction is supplied for this call.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposProveedorMaster]", params, Nothing)
			' This is read only after the call completes. SQL Server always ends a procedure with
			' an integer status, which is 0 when no RETURN statement runs, so this read has no
			' DBNull check, unlike the output parameters. If the call throws, returnValue keeps
			' the caller's value.
			returnValue = CInt(params(3).Value)
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposProveedorMaster]'. In most designs this SP is not intented to modify data, but to retrieve it.  If data modification was intended, please add a return value to the SP, after which you redirect the call to the other overload of this method which accepts a returnValue parameter.</summary>
		''' <param name="idusuarioCamposProveedorMaster">Post-value for idusuario Field, mapping onto 'IDUsuarioCamposProveedorMaster' field.</param>
		''' <param name="eliminarPermanente">Post-value for eliminarPermanente Field, mapping onto 'EliminarPermanente' field.</param>
		''' <param name="eliminarLogs">Post-value for eliminarLogs Field, mapping onto 'EliminarLogs' field.</param>
		''' <param name="transactionToUse">Transaction to use during the call.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpEliminarUsuarioCamposProveedorMaster(idusuarioCamposProveedorMaster As Integer, eliminarPermanente As Boolean, eliminarLogs As Boolean, transactionToUse As ITransaction) As Integer
			' This overload sends only the three inputs. With no ReturnValue parameter, the
			' procedure's RETURN status is never captured.
			Dim params As SqlParameter() = New SqlParameter(2) {}
			params(0) = New SqlParameter("@IDUsuarioCamposProveedorMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idusuarioCamposProveedorMaster)
			params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
			params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
			' transactionToUse is passed through unchanged. This method never commits or rolls it
			' back, so the outcome stays with the caller that owns it.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposProveedorMaster]", params, transactionToUse)
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposProveedorMaster]', and a return value if the SP defines one. Make sure you specify one in this call. </summary>
		''' <param name="idusuarioCamposProveedorMaster">Post-value for idusuario Field, mapping onto 'IDUsuarioCamposProveedorMaster' field.</param>
		''' <param name="eliminarPermanente">Post-value for eliminarPermanente Field, mapping onto 'EliminarPermanente' field.</param>
		''' <param name="eliminarLogs">Post-value for eliminarLogs Field, mapping onto 'EliminarLogs' field.</param>
		''' <param name="returnValue">Post-value for returnValue Field, mapping onto 'RETURNVALUE' field.</param>
		''' <param name="transactionToUse">Transaction to use during the call.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpEliminarUsuarioCamposProveedorMaster(idusuarioCamposProveedorMaster As Integer, eliminarPermanente As Boolean, eliminarLogs As Boolean, ByRef returnValue As Integer, transactionToUse As ITransaction) As Integer
			' This is the same as the returnValue overload above, but it runs inside
			' transactionToUse. The array size and the index-3 read-back must stay in step.
			Dim params As SqlParameter() = New SqlParameter(3) {}
			params(0) = New SqlParameter("@IDUsuarioCamposProveedorMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idusuarioCamposProveedorMaster)
			params(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarPermanente)
			params(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, eliminarLogs)
			' The name is not bound to a procedure parameter. Only the ReturnValue direction
			' matters, and the returnValue passed in is not sent as input.
			params(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
			' The procedure runs within the caller's transaction. Until that transaction commits,
			' its effects are visible only to that transaction.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposProveedorMaster]", params, transactionToUse)
			' If the call throws, this line is skipped and returnValue keeps its earlier value.
			returnValue = CInt(params(3).Value)
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spLlevarEntidadPrimariaYSecuencia]'. In most designs this SP is not intented to modify data, but to retrieve it.  If data modification was intended, please add a return value to the SP, after which you redirect the call to the other overload of this method which accepts a returnValue parameter.</summary>
		''' <param name="idempresa">Post-value for idempresa Field, mapping onto 'IDEmpresa' field.</param>
		''' <param name="identidadActual">Post-value for identidadActual Field, mapping onto 'IDEntidadActual' field.</param>
		''' <param name="identidadActualEsPrimaria">Post-value for identidadActualEsPrimaria Field, mapping onto 'IDEntidadActualEsPrimaria' field.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpLlevarEntidadPrimariaYsecuencia(idempresa As Integer, identidadActual As Integer, identidadActualEsPrimaria As Boolean) As Integer
			' This overload sends three inputs and no return parameter, and it runs with no caller
			' transaction. Only the value from CallActionStoredProcedure comes back.
			Dim params As SqlParameter() = New SqlParameter(2) {}
			params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			params(1) = New SqlParameter("@IDEntidadActual", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadActual)
			' identidadActualEsPrimaria is sent as a bit, 1 or 0.
			params(2) = New SqlParameter("@IDEntidadActualEsPrimaria", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadActualEsPrimaria)
			' Nothing passes no transaction, so this call is not part of any transaction the
			' caller holds open.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spLlevarEntidadPrimariaYSecuencia]", params, Nothing)
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spLlevarEntidadPrimariaYSecuencia]', and a return value if the SP defines one. Make sure you specify one in this call. </summary>
		''' <param name="idempresa">Post-value for idempresa Field, mapping onto 'IDEmpresa' field.</param>
		''' <param name="identidadActual">Post-value for identidadActual Field, mapping onto 'IDEntidadActual' field.</param>
		''' <param name="identidadActualEsPrimaria">Post-value for identidadActualEsPrimaria Field, mapping onto 'IDEntidadActualEsPrimaria' field.</param>
		''' <param name="returnValue">Post-value for returnValue Field, mapping onto 'RETURNVALUE' field.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpLlevarEntidadPrimariaYsecuencia(idempresa As Integer, identidadActual As Integer, identidadActualEsPrimaria As Boolean, ByRef returnValue As Integer) As Integer
			' There are four parameters at indexes 0 to 3. The read-back after the call depends on
			' the return parameter staying last, at index 3.
			Dim params As SqlParameter() = New SqlParameter(3) {}
			params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			params(1) = New SqlParameter("@IDEntidadActual", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadActual)
			params(2) = New SqlParameter("@IDEntidadActualEsPrimaria", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadActualEsPrimaria)
			' The input value of returnValue is ignored. The parameter exists only to receive the
			' procedure's RETURN status.
			params(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spLlevarEntidadPrimariaYSecuencia]", params, Nothing)
			' This is read after execution, when SQL Server has set the return status. An
			' exception from the call leaves returnValue unchanged.
			returnValue = CInt(params(3).Value)
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spLlevarEntidadPrimariaYSecuencia]'. In most designs this SP is not intented to modify data, but to retrieve it.  If data modification was intended, please add a return value to the SP, after which you redirect the call to the other overload of this method which accepts a returnValue parameter.</summary>
		''' <param name="idempresa">Post-value for idempresa Field, mapping onto 'IDEmpresa' field.</param>
		''' <param name="identidadActual">Post-value for identidadActual Field, mapping onto 'IDEntidadActual' field.</param>
		''' <param name="identidadActualEsPrimaria">Post-value for identidadActualEsPrimaria Field, mapping onto 'IDEntidadActualEsPrimaria' field.</param>
		''' <param name="transactionToUse">Transaction to use during the call.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpLlevarEntidadPrimariaYsecuencia(idempresa As Integer, identidadActual As Integer, identidadActualEsPrimaria As Boolean, transactionToUse As ITransaction) As Integer
			' This matches the three-input overload, but it joins the caller's transaction. The
			' procedure's RETURN status is discarded.
			Dim params As SqlParameter() = New SqlParameter(2) {}
			params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			params(1) = New SqlParameter("@IDEntidadActual", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadActual)
			params(2) = New SqlParameter("@IDEntidadActualEsPrimaria", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadActualEsPrimaria)
			' This call does not end the caller's transaction. Commit or rollback remains the
			' caller's job.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spLlevarEntidadPrimariaYSecuencia]", params, transactionToUse)
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spLlevarEntidadPrimariaYSecuencia]', and a return value if the SP defines one. Make sure you specify one in this call. </summary>
		''' <param name="idempresa">Post-value for idempresa Field, mapping onto 'IDEmpresa' field.</param>
		''' <param name="identidadActual">Post-value for identidadActual Field, mapping onto 'IDEntidadActual' field.</param>
		''' <param name="identidadActualEsPrimaria">Post-value for identidadActualEsPrimaria Field, mapping onto 'IDEntidadActualEsPrimaria' field.</param>
		''' <param name="returnValue">Post-value for returnValue Field, mapping onto 'RETURNVALUE' field.</param>
		''' <param name="transactionToUse">Transaction to use during the call.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpLlevarEntidadPrimariaYsecuencia(idempresa As Integer, identidadActual As Integer, identidadActualEsPrimaria As Boolean, ByRef returnValue As Integer, transactionToUse As ITransaction) As Integer
			' This overload combines the return status read-back with the caller's transaction.
			' Index 3 must remain the ReturnValue parameter.
			Dim params As SqlParameter() = New SqlParameter(3) {}
			params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			params(1) = New SqlParameter("@IDEntidadActual", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadActual)
			params(2) = New SqlParameter("@IDEntidadActualEsPrimaria", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadActualEsPrimaria)
			params(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
			' The call runs inside transactionToUse, which this method never commits or rolls
			' back.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spLlevarEntidadPrimariaYSecuencia]", params, transactionToUse)
			' This is set only if the call returns normally.
			returnValue = CInt(params(3).Value)
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spObtenerDescripcionEntidadPorTipo]'. In most designs this SP is not intented to modify data, but to retrieve it.  If data modification was intended, please add a return value to the SP, after which you redirect the call to the other overload of this method which accepts a returnValue parameter.</summary>
		''' <param name="idempresa">Post-value for idempresa Field, mapping onto 'IDEmpresa' field.</param>
		''' <param name="identidadTipo">Post-value for identidadTipo Field, mapping onto 'IDEntidadTipo' field.</param>
		''' <param name="fecha">Post-value for fecha Field, mapping onto 'Fecha' field.</param>
		''' <param name="nroActivas">Pre-value for nroActivas Field, mapping onto 'NroActivas' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="nroInactivas">Pre-value for nroInactivas Field, mapping onto 'NroInactivas' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="importeTodasEntidades">Pre-value for importeTodasEntidades Field, mapping onto 'ImporteTodasEntidades' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpObtenerDescripcionEntidadPorTipo(idempresa As Integer, identidadTipo As Integer, fecha As DateTime, ByRef nroActivas As Integer, ByRef nroInactivas As Integer, ByRef importeTodasEntidades As Double) As Integer
			' There are six parameters at indexes 0 to 5. Indexes 3, 4 and 5 are InputOutput, and
			' each is copied back to its ByRef argument after the call. Changing their order would
			' copy values into the wrong arguments.
			Dim params As SqlParameter() = New SqlParameter(5) {}
			params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			params(1) = New SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadTipo)
			' SmallDateTime only covers 1900-01-01 to 2079-06-06 and rounds to the nearest minute.
			' A fecha outside that range fails the call. For example, 10:30:20 is sent as 10:30
			' and 10:30:40 as 10:31.
			params(2) = New SqlParameter("@Fecha", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, fecha)
			' InputOutput sends the caller's current nroActivas into the procedure and then
			' receives the procedure's value back. Whatever the caller passes in is therefore
			' visible to the procedure.
			params(3) = New SqlParameter("@NroActivas", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, nroActivas)
			params(4) = New SqlParameter("@NroInactivas", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, nroInactivas)
			' The precision argument applies to decimal values. A Float travels as an 8-byte
			' double, which matches Double, so CDbl below does not lose digits.
			params(5) = New SqlParameter("@ImporteTodasEntidades", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, CType(38, Byte), CType(0, Byte), "", DataRowVersion.Current, importeTodasEntidades)
			' No transaction is passed. The output values are only available after this call
			' returns.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerDescripcionEntidadPorTipo]", params, Nothing)
			' If the procedure leaves @NroActivas NULL, the caller's variable is not touched. For
			' example, passing nroActivas = 5 and getting NULL back leaves it at 5, not 0.
			If Not (params(3).Value Is DBNull.Value) Then
				nroActivas = CInt(params(3).Value)
			End If
			' The same DBNull rule applies here. A NULL result keeps the caller's previous
			' nroInactivas.
			If Not (params(4).Value Is DBNull.Value) Then
				nroInactivas = CInt(params(4).Value)
			End If
			' A NULL amount leaves importeTodasEntidades at whatever the caller passed in, such as
			' 0.0 if it was freshly declared.
			If Not (params(5).Value Is DBNull.Value) Then
				importeTodasEntidades = CDbl(params(5).Value)
			End If
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spObtenerDescripcionEntidadPorTipo]', and a return value if the SP defines one. Make sure you specify one in this call. </summary>
		''' <param name="idempresa">Post-value for idempresa Field, mapping onto 'IDEmpresa' field.</param>
		''' <param name="identidadTipo">Post-value for identidadTipo Field, mapping onto 'IDEntidadTipo' field.</param>
		''' <param name="fecha">Post-value for fecha Field, mapping onto 'Fecha' field.</param>
		''' <param name="nroActivas">Pre-value for nroActivas Field, mapping onto 'NroActivas' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="nroInactivas">Pre-value for nroInactivas Field, mapping onto 'NroInactivas' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="importeTodasEntidades">Pre-value for importeTodasEntidades Field, mapping onto 'ImporteTodasEntidades' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="returnValue">Post-value for returnValue Field, mapping onto 'RETURNVALUE' field.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpObtenerDescripcionEntidadPorTipo(idempresa As Integer, identidadTipo As Integer, fecha As DateTime, ByRef nroActivas As Integer, ByRef nroInactivas As Integer, ByRef importeTodasEntidades As Double, ByRef returnValue As Integer) As Integer
			' There are seven parameters. The three InputOutput values are at indexes 3 to 5, and
			' the ReturnValue is last at index 6. Both read-backs below depend on these positions.
			Dim params As SqlParameter() = New SqlParameter(6) {}
			params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			params(1) = New SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadTipo)
			' The value is rounded to the minute, and any value outside 1900-01-01 to 2079-06-06
			' fails the call.
			params(2) = New SqlParameter("@Fecha", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, fecha)
			params(3) = New SqlParameter("@NroActivas", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, nroActivas)
			params(4) = New SqlParameter("@NroInactivas", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, nroInactivas)
			params(5) = New SqlParameter("@ImporteTodasEntidades", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, CType(38, Byte), CType(0, Byte), "", DataRowVersion.Current, importeTodasEntidades)
			' The ReturnValue is not matched by name. The returnValue passed in is not sent to the
			' procedure.
			params(6) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
			' Output and return values are copied back only after this call returns. If it throws,
			' every ByRef argument keeps the caller's value.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerDescripcionEntidadPorTipo]", params, Nothing)
			' For each output, DBNull keeps the caller's prior value rather than overwriting it.
			If Not (params(3).Value Is DBNull.Value) Then
				nroActivas = CInt(params(3).Value)
			End If
			If Not (params(4).Value Is DBNull.Value) Then
				nroInactivas = CInt(params(4).Value)
			End If
			If Not (params(5).Value Is DBNull.Value) Then
				importeTodasEntidades = CDbl(params(5).Value)
			End If
			' The return status is always an integer, so unlike the outputs above it is read
			' without a DBNull check.
			returnValue = CInt(params(6).Value)
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spObtenerDescripcionEntidadPorTipo]'. In most designs this SP is not intented to modify data, but to retrieve it.  If data modification was intended, please add a return value to the SP, after which you redirect the call to the other overload of this method which accepts a returnValue parameter.</summary>
		''' <param name="idempresa">Post-value for idempresa Field, mapping onto 'IDEmpresa' field.</param>
		''' <param name="identidadTipo">Post-value for identidadTipo Field, mapping onto 'IDEntidadTipo' field.</param>
		''' <param name="fecha">Post-value for fecha Field, mapping onto 'Fecha' field.</param>
		''' <param name="nroActivas">Pre-value for nroActivas Field, mapping onto 'NroActivas' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="nroInactivas">Pre-value for nroInactivas Field, mapping onto 'NroInactivas' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="importeTodasEntidades">Pre-value for importeTodasEntidades Field, mapping onto 'ImporteTodasEntidades' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="transactionToUse">Transaction to use during the call.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpObtenerDescripcionEntidadPorTipo(idempresa As Integer, identidadTipo As Integer, fecha As DateTime, ByRef nroActivas As Integer, ByRef nroInactivas As Integer, ByRef importeTodasEntidades As Double, transactionToUse As ITransaction) As Integer
			' This matches the six-parameter overload but runs in the caller's transaction. The
			' RETURN status is not captured.
			Dim params As SqlParameter() = New SqlParameter(5) {}
			params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			params(1) = New SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadTipo)
			' SmallDateTime rounds fecha to the minute and rejects dates outside 1900-01-01 to
			' 2079-06-06.
			params(2) = New SqlParameter("@Fecha", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, fecha)
			params(3) = New SqlParameter("@NroActivas", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, nroActivas)
			params(4) = New SqlParameter("@NroInactivas", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, nroInactivas)
			params(5) = New SqlParameter("@ImporteTodasEntidades", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, CType(38, Byte), CType(0, Byte), "", DataRowVersion.Current, importeTodasEntidades)
			' The counts and amount are read inside transactionToUse, which this method never
			' commits or rolls back.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerDescripcionEntidadPorTipo]", params, transactionToUse)
			' A NULL output leaves the caller's variable unchanged, so the caller cannot tell NULL
			' apart from an unchanged pre-value.
			If Not (params(3).Value Is DBNull.Value) Then
				nroActivas = CInt(params(3).Value)
			End If
			If Not (params(4).Value Is DBNull.Value) Then
				nroInactivas = CInt(params(4).Value)
			End If
			If Not (params(5).Value Is DBNull.Value) Then
				importeTodasEntidades = CDbl(params(5).Value)
			End If
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spObtenerDescripcionEntidadPorTipo]', and a return value if the SP defines one. Make sure you specify one in this call. </summary>
		''' <param name="idempresa">Post-value for idempresa Field, mapping onto 'IDEmpresa' field.</param>
		''' <param name="identidadTipo">Post-value for identidadTipo Field, mapping onto 'IDEntidadTipo' field.</param>
		''' <param name="fecha">Post-value for fecha Field, mapping onto 'Fecha' field.</param>
		''' <param name="nroActivas">Pre-value for nroActivas Field, mapping onto 'NroActivas' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="nroInactivas">Pre-value for nroInactivas Field, mapping onto 'NroInactivas' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="importeTodasEntidades">Pre-value for importeTodasEntidades Field, mapping onto 'ImporteTodasEntidades' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="returnValue">Post-value for returnValue Field, mapping onto 'RETURNVALUE' field.</param>
		''' <param name="transactionToUse">Transaction to use during the call.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpObtenerDescripcionEntidadPorTipo(idempresa As Integer, identidadTipo As Integer, fecha As DateTime, ByRef nroActivas As Integer, ByRef nroInactivas As Integer, ByRef importeTodasEntidades As Double, ByRef returnValue As Integer, transactionToUse As ITransaction) As Integer
			' This overload has the return status and the caller's transaction together. Indexes 3
			' to 5 are outputs and index 6 is the ReturnValue.
			Dim params As SqlParameter() = New SqlParameter(6) {}
			params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			params(1) = New SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadTipo)
			params(2) = New SqlParameter("@Fecha", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, fecha)
			params(3) = New SqlParameter("@NroActivas", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, nroActivas)
			params(4) = New SqlParameter("@NroInactivas", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, nroInactivas)
			params(5) = New SqlParameter("@ImporteTodasEntidades", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, CType(38, Byte), CType(0, Byte), "", DataRowVersion.Current, importeTodasEntidades)
			' This must stay at index 6, the last slot, to match the read-back below.
			params(6) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
			' The call joins transactionToUse. Ending that transaction is left to the caller.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerDescripcionEntidadPorTipo]", params, transactionToUse)
			If Not (params(3).Value Is DBNull.Value) Then
				nroActivas = CInt(params(3).Value)
			End If
			If Not (params(4).Value Is DBNull.Value) Then
				nroInactivas = CInt(params(4).Value)
			End If
			If Not (params(5).Value Is DBNull.Value) Then
				importeTodasEntidades = CDbl(params(5).Value)
			End If
			' This is reached only when the call returns normally. It is read without a DBNull
			' check because the procedure status is always an integer.
			returnValue = CInt(params(6).Value)
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spObtenerEntidadContarParaEntidadTipo]'. In most designs this SP is not intented to modify data, but to retrieve it.  If data modification was intended, please add a return value to the SP, after which you redirect the call to the other overload of this method which accepts a returnValue parameter.</summary>
		''' <param name="idempresa">Post-value for idempresa Field, mapping onto 'IDEmpresa' field.</param>
		''' <param name="identidadTipo">Post-value for identidadTipo Field, mapping onto 'IDEntidadTipo' field.</param>
		''' <param name="incluirInactivo">Post-value for incluirInactivo Field, mapping onto 'IncluirInactivo' field.</param>
		''' <param name="entidadContado">Pre-value for entidadContado Field, mapping onto 'EntidadContado' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpObtenerEntidadContarParaEntidadTipo(idempresa As Integer, identidadTipo As Integer, incluirInactivo As Boolean, ByRef entidadContado As Integer) As Integer
			' There are four parameters. Index 3 is the InputOutput count that is copied back to
			' entidadContado after the call.
			Dim params As SqlParameter() = New SqlParameter(3) {}
			params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			params(1) = New SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadTipo)
			' incluirInactivo is sent as a bit, 1 or 0. What each value selects is decided inside
			' the procedure.
			params(2) = New SqlParameter("@IncluirInactivo", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, incluirInactivo)
			' The caller's entidadContado is sent in as the starting value, and the procedure's
			' value comes back in the same parameter.
			params(3) = New SqlParameter("@EntidadContado", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadContado)
			' No caller transaction is used. The count is only readable from params(3) after this
			' returns.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadContarParaEntidadTipo]", params, Nothing)
			' If the procedure returns NULL, entidadContado keeps what the caller passed in. For
			' example, 0 stays 0 and 7 stays 7.
			If Not (params(3).Value Is DBNull.Value) Then
				entidadContado = CInt(params(3).Value)
			End If
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spObtenerEntidadContarParaEntidadTipo]', and a return value if the SP defines one. Make sure you specify one in this call. </summary>
		''' <param name="idempresa">Post-value for idempresa Field, mapping onto 'IDEmpresa' field.</param>
		''' <param name="identidadTipo">Post-value for identidadTipo Field, mapping onto 'IDEntidadTipo' field.</param>
		''' <param name="incluirInactivo">Post-value for incluirInactivo Field, mapping onto 'IncluirInactivo' field.</param>
		''' <param name="entidadContado">Pre-value for entidadContado Field, mapping onto 'EntidadContado' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="returnValue">Post-value for returnValue Field, mapping onto 'RETURNVALUE' field.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpObtenerEntidadContarParaEntidadTipo(idempresa As Integer, identidadTipo As Integer, incluirInactivo As Boolean, ByRef entidadContado As Integer, ByRef returnValue As Integer) As Integer
			' There are five parameters. Index 3 is the InputOutput count and index 4 is the
			' ReturnValue, and both read-backs rely on these positions.
			Dim params As SqlParameter() = New SqlParameter(4) {}
			params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			params(1) = New SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadTipo)
			params(2) = New SqlParameter("@IncluirInactivo", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, incluirInactivo)
			params(3) = New SqlParameter("@EntidadContado", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadContado)
			' The name is not bound to the procedure. The direction alone routes the RETURN status
			' here, and the returnValue passed in is not sent.
			params(4) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadContarParaEntidadTipo]", params, Nothing)
			If Not (params(3).Value Is DBNull.Value) Then
				entidadContado = CInt(params(3).Value)
			End If
			' This is read without a DBNull check because the return status is always an integer.
			' If the call throws, it is skipped.
			returnValue = CInt(params(4).Value)
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spObtenerEntidadContarParaEntidadTipo]'. In most designs this SP is not intented to modify data, but to retrieve it.  If data modification was intended, please add a return value to the SP, after which you redirect the call to the other overload of this method which accepts a returnValue parameter.</summary>
		''' <param name="idempresa">Post-value for idempresa Field, mapping onto 'IDEmpresa' field.</param>
		''' <param name="identidadTipo">Post-value for identidadTipo Field, mapping onto 'IDEntidadTipo' field.</param>
		''' <param name="incluirInactivo">Post-value for incluirInactivo Field, mapping onto 'IncluirInactivo' field.</param>
		''' <param name="entidadContado">Pre-value for entidadContado Field, mapping onto 'EntidadContado' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="transactionToUse">Transaction to use during the call.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpObtenerEntidadContarParaEntidadTipo(idempresa As Integer, identidadTipo As Integer, incluirInactivo As Boolean, ByRef entidadContado As Integer, transactionToUse As ITransaction) As Integer
			' This matches the four-parameter overload but joins the caller's transaction. The
			' RETURN status is discarded.
			Dim params As SqlParameter() = New SqlParameter(3) {}
			params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			params(1) = New SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadTipo)
			params(2) = New SqlParameter("@IncluirInactivo", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, incluirInactivo)
			params(3) = New SqlParameter("@EntidadContado", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadContado)
			' The count is taken inside transactionToUse, and this method does not end that
			' transaction.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadContarParaEntidadTipo]", params, transactionToUse)
			' A NULL count leaves entidadContado at the caller's value.
			If Not (params(3).Value Is DBNull.Value) Then
				entidadContado = CInt(params(3).Value)
			End If
			return toReturn
		End Function

		''' <summary>Calls the stored procedure '[GestiónTesoreria].[dbo].[spObtenerEntidadContarParaEntidadTipo]', and a return value if the SP defines one. Make sure you specify one in this call. </summary>
		''' <param name="idempresa">Post-value for idempresa Field, mapping onto 'IDEmpresa' field.</param>
		''' <param name="identidadTipo">Post-value for identidadTipo Field, mapping onto 'IDEntidadTipo' field.</param>
		''' <param name="incluirInactivo">Post-value for incluirInactivo Field, mapping onto 'IncluirInactivo' field.</param>
		''' <param name="entidadContado">Pre-value for entidadContado Field, mapping onto 'EntidadContado' field, if any. If a post-value is defined, the pre-value is used to pre-fill a field to pass to the SP, otherwise the pre-value is passed as-is to the SP. Use this to pass more than one input parameter into a param to the SP. A post-value is put into the field after the call.</param>
		''' <param name="returnValue">Post-value for returnValue Field, mapping onto 'RETURNVALUE' field.</param>
		''' <param name="transactionToUse">Transaction to use during the call.</param>
		''' <returns>It returns the value the SP returned from the call with the data set.</returns>
		Public Shared Function SpObtenerEntidadContarParaEntidadTipo(idempresa As Integer, identidadTipo As Integer, incluirInactivo As Boolean, ByRef entidadContado As Integer, ByRef returnValue As Integer, transactionToUse As ITransaction) As Integer
			' Index 3 is the InputOutput count and index 4 is the ReturnValue. The call runs in
			' the caller's transaction.
			Dim params As SqlParameter() = New SqlParameter(4) {}
			params(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, idempresa)
			params(1) = New SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, identidadTipo)
			params(2) = New SqlParameter("@IncluirInactivo", SqlDbType.Bit, 0, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Current, incluirInactivo)
			params(3) = New SqlParameter("@EntidadContado", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, entidadContado)
			' The ReturnValue must stay last, at index 4, to match the read-back.
			params(4) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Current, returnValue)
			' Commit or rollback of transactionToUse remains with the caller.
			Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadContarParaEntidadTipo]", params, transactionToUse)
			If Not (params(3).Value Is DBNull.Value) Then
				entidadContado = CInt(params(3).Value)
			End If
			' This is set only when the call returns normally, and it is read without a DBNull
			' check.
			returnValue = CInt(params(4).Value)
			return toReturn
		End Function

	End Class
End Namespace
