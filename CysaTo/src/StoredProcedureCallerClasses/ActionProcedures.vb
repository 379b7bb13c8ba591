' Wraps stored procedures of the GestiónTesoreria database as shared functions. Each one builds a
' SqlParameter array in a fixed order, hands it with the procedure name to
' DbUtils.CallActionStoredProcedure, and returns that helper's integer result. After the call, the
' same array indices are read back so that InputOutput values flow into the caller's ByRef
' arguments. Three of the four procedures come in four overloads: with or without a RETURNVALUE
' slot for the procedure's RETURN code, and with or without an ITransaction passed through to the
' helper. No state is kept between calls, and every call creates its own parameters.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Namespace StoredProcedureCallerClasses
	Partial Public Class ActionProcedures
		''' <summary>
		''' Private and empty so the class cannot be instantiated; every member is Shared and is
		''' reached through the class name.
		''' </summary>
		Private Sub New()
		End Sub
#Region "SpCalcularConsolidacion - Overload 1"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCalcularConsolidacion' and returns the results as an integer value.</summary>
		Public Shared Function SpCalcularConsolidacion(ByVal idempresa As System.Int32, ByVal fechaInicio As System.DateTime, ByVal fechaUltimo As System.DateTime, ByRef banco As System.Double, ByRef caja As System.Double, ByRef cobrosTotales As System.Double, ByRef pagosTotales As System.Double) As Integer
			' Holds whatever DbUtils.CallActionStoredProcedure returns and is passed back
			' unchanged, so its meaning is set by that helper, not by this method.
			Dim toReturn As Int32
			' VB arrays are declared by upper bound, so parameters(6) has seven slots, indices 0
			' to 6, one per procedure parameter; adding a parameter means raising the bound and
			' keeping the read-back indices below in step.
			Dim parameters(6) As SqlParameter
			' Int with precision 10 matches the ten digits of Int32; isNullable True, the empty
			' source column and DataRowVersion.Current only matter when a DataAdapter uses the
			' parameter, not for this direct call.
			parameters(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
			' SmallDateTime only holds dates from 1900-01-01 to 2079-06-06, rounded to the minute,
			' so 10:30:45 reaches the procedure as 10:31 and a value such as DateTime.MinValue
			' makes the call fail.
			parameters(1) = New SqlParameter("@FechaInicio", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaInicio)
			parameters(2) = New SqlParameter("@FechaUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaUltimo)
			' InputOutput sends the caller's current banco into the procedure and lets the
			' procedure overwrite it; SQL float is an 8-byte value that reads back as
			' System.Double without loss.
			parameters(3) = New SqlParameter("@Banco", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, banco)
			parameters(4) = New SqlParameter("@Caja", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, caja)
			parameters(5) = New SqlParameter("@CobrosTotales", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, cobrosTotales)
			parameters(6) = New SqlParameter("@PagosTotales", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, pagosTotales)
			' The three-part name fixes the database, so the call targets GestiónTesoreria
			' whatever the connection's default catalog is; Nothing means no transaction object is
			' given to the helper, and output values are only filled once this call returns.
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCalcularConsolidacion]", parameters, Nothing)
			' When the procedure leaves an output NULL, the DBNull check skips the assignment and
			' the caller's variable keeps what it passed in, e.g. banco = 5.0 with a NULL @Banco
			' stays 5.0.
			If Not (parameters(3).Value Is DBNull.Value) Then banco = CType(parameters(3).Value, System.Double)
			If Not (parameters(4).Value Is DBNull.Value) Then caja = CType(parameters(4).Value, System.Double)
			If Not (parameters(5).Value Is DBNull.Value) Then cobrosTotales = CType(parameters(5).Value, System.Double)
			If Not (parameters(6).Value Is DBNull.Value) Then pagosTotales = CType(parameters(6).Value, System.Double)
			Return toReturn
		End Function

#End Region

#Region "SpCalcularConsolidacion - Overload 2"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCalcularConsolidacion' and returns the results as an integer value.</summary>
		Public Shared Function SpCalcularConsolidacion(ByVal idempresa As System.Int32, ByVal fechaInicio As System.DateTime, ByVal fechaUltimo As System.DateTime, ByRef banco As System.Double, ByRef caja As System.Double, ByRef cobrosTotales As System.Double, ByRef pagosTotales As System.Double, ByRef returnValue As Int32) As Integer
			Dim toReturn As Int32
			' Eight slots, indices 0 to 7: the same seven as overload 1 plus one at index 7 for
			' the procedure's RETURN code.
			Dim parameters(7) As SqlParameter
			parameters(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
			parameters(1) = New SqlParameter("@FechaInicio", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaInicio)
			parameters(2) = New SqlParameter("@FechaUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaUltimo)
			parameters(3) = New SqlParameter("@Banco", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, banco)
			parameters(4) = New SqlParameter("@Caja", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, caja)
			parameters(5) = New SqlParameter("@CobrosTotales", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, cobrosTotales)
			parameters(6) = New SqlParameter("@PagosTotales", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, pagosTotales)
			' ReturnValue direction only receives, so the incoming returnValue is not sent to the
			' procedure; the name is just a label and binds to no declared procedure parameter.
			parameters(7) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)
			' Same procedure and the same lack of a transaction as overload 1; only the extra
			' return slot differs.
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCalcularConsolidacion]", parameters, Nothing)
			If Not (parameters(3).Value Is DBNull.Value) Then banco = CType(parameters(3).Value, System.Double)
			If Not (parameters(4).Value Is DBNull.Value) Then caja = CType(parameters(4).Value, System.Double)
			If Not (parameters(5).Value Is DBNull.Value) Then cobrosTotales = CType(parameters(5).Value, System.Double)
			If Not (parameters(6).Value Is DBNull.Value) Then pagosTotales = CType(parameters(6).Value, System.Double)
			' Unlike the InputOutput values above, the return code is converted and assigned
			' without a DBNull check, so it replaces the caller's returnValue on every successful
			' call.
			returnValue = CType(parameters(7).Value, Int32)
			Return toReturn
		End Function

#End Region

#Region "SpCalcularConsolidacion - Overload 3"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCalcularConsolidacion' and returns the results as an integer value.</summary>
		Public Shared Function SpCalcularConsolidacion(ByVal idempresa As System.Int32, ByVal fechaInicio As System.DateTime, ByVal fechaUltimo As System.DateTime, ByRef banco As System.Double, ByRef caja As System.Double, ByRef cobrosTotales As System.Double, ByRef pagosTotales As System.Double, ByVal transactionToUse As ITransaction) As Integer
			Dim toReturn As Int32
			' Identical parameter list to overload 1; the transaction argument is the only
			' difference.
			Dim parameters(6) As SqlParameter
			parameters(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
			parameters(1) = New SqlParameter("@FechaInicio", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaInicio)
			parameters(2) = New SqlParameter("@FechaUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaUltimo)
			parameters(3) = New SqlParameter("@Banco", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, banco)
			parameters(4) = New SqlParameter("@Caja", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, caja)
			parameters(5) = New SqlParameter("@CobrosTotales", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, cobrosTotales)
			parameters(6) = New SqlParameter("@PagosTotales", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, pagosTotales)
			' transactionToUse goes to the helper in place of Nothing, so the caller decides which
			' transaction, if any, this call belongs to.
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCalcularConsolidacion]", parameters, transactionToUse)
			If Not (parameters(3).Value Is DBNull.Value) Then banco = CType(parameters(3).Value, System.Double)
			If Not (parameters(4).Value Is DBNull.Value) Then caja = CType(parameters(4).Value, System.Double)
			If Not (parameters(5).Value Is DBNull.Value) Then cobrosTotales = CType(parameters(5).Value, System.Double)
			If Not (parameters(6).Value Is DBNull.Value) Then pagosTotales = CType(parameters(6).Value, System.Double)
			Return toReturn
		End Function

#End Region

#Region "SpCalcularConsolidacion - Overload 4"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCalcularConsolidacion' and returns the results as an integer value.</summary>
		Public Shared Function SpCalcularConsolidacion(ByVal idempresa As System.Int32, ByVal fechaInicio As System.DateTime, ByVal fechaUltimo As System.DateTime, ByRef banco As System.Double, ByRef caja As System.Double, ByRef cobrosTotales As System.Double, ByRef pagosTotales As System.Double, ByRef returnValue As Int32, ByVal transactionToUse As ITransaction) As Integer
			Dim toReturn As Int32
			' Combines overloads 2 and 3: eight slots with RETURNVALUE at index 7, plus the
			' caller's transaction.
			Dim parameters(7) As SqlParameter
			parameters(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
			parameters(1) = New SqlParameter("@FechaInicio", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaInicio)
			parameters(2) = New SqlParameter("@FechaUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaUltimo)
			parameters(3) = New SqlParameter("@Banco", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, banco)
			parameters(4) = New SqlParameter("@Caja", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, caja)
			parameters(5) = New SqlParameter("@CobrosTotales", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, cobrosTotales)
			parameters(6) = New SqlParameter("@PagosTotales", SqlDbType.Float, 0, ParameterDirection.InputOutput, True, 38, 0, "", DataRowVersion.Current, pagosTotales)
			parameters(7) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)
			' The transaction is passed through exactly as in overload 3; parameter handling
			' matches overload 2.
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCalcularConsolidacion]", parameters, transactionToUse)
			If Not (parameters(3).Value Is DBNull.Value) Then banco = CType(parameters(3).Value, System.Double)
			If Not (parameters(4).Value Is DBNull.Value) Then caja = CType(parameters(4).Value, System.Double)
			If Not (parameters(5).Value Is DBNull.Value) Then cobrosTotales = CType(parameters(5).Value, System.Double)
			If Not (parameters(6).Value Is DBNull.Value) Then pagosTotales = CType(parameters(6).Value, System.Double)
			' Index 7 must stay in step with the slot created above; moving RETURNVALUE without
			' changing this line would read the wrong parameter.
			returnValue = CType(parameters(7).Value, Int32)
			Return toReturn
		End Function

#End Region

#Region "SpCalcularNroApuntesYplanPorConcepto - Overload 1"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCalcularNroApuntesYPlanPorConcepto' and returns the results as an integer value.</summary>
		Public Shared Function SpCalcularNroApuntesYplanPorConcepto(ByVal idempresa As System.Int32, ByVal idapunteTipo As System.Int32, ByVal concepto As System.String, ByRef nroPorPlan As System.Int32, ByRef nroPorApunte As System.Int32) As Integer
			Dim toReturn As Int32
			' Five slots, 0 to 4: three inputs, then two InputOutput counters that are read back
			' from indices 3 and 4.
			Dim parameters(4) As SqlParameter
			parameters(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
			parameters(1) = New SqlParameter("@IDApunteTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idapunteTipo)
			' Size 100 bounds the NVarChar value, and SqlClient cuts a longer input to its first
			' 100 characters instead of failing, so a 120-character concepto reaches the procedure
			' as 100 characters; a Nothing concepto, unlike DBNull.Value, leaves the parameter
			' without a value.
			parameters(2) = New SqlParameter("@Concepto", SqlDbType.NVarChar, 100, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, concepto)
			' The caller's nroPorPlan is sent as the starting value, so it should hold a
			' meaningful number before the call because the procedure may read it as well as write
			' it.
			parameters(3) = New SqlParameter("@NroPorPlan", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, 10, 0, "", DataRowVersion.Current, nroPorPlan)
			parameters(4) = New SqlParameter("@NroPorApunte", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, 10, 0, "", DataRowVersion.Current, nroPorApunte)
			' Output counters are only available after this call has completed.
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCalcularNroApuntesYPlanPorConcepto]", parameters, Nothing)
			' A NULL count leaves the caller's variable untouched, so a caller that starts at 0
			' and gets NULL still sees 0.
			If Not (parameters(3).Value Is DBNull.Value) Then nroPorPlan = CType(parameters(3).Value, System.Int32)
			If Not (parameters(4).Value Is DBNull.Value) Then nroPorApunte = CType(parameters(4).Value, System.Int32)
			Return toReturn
		End Function

#End Region

#Region "SpCalcularNroApuntesYplanPorConcepto - Overload 2"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCalcularNroApuntesYPlanPorConcepto' and returns the results as an integer value.</summary>
		Public Shared Function SpCalcularNroApuntesYplanPorConcepto(ByVal idempresa As System.Int32, ByVal idapunteTipo As System.Int32, ByVal concepto As System.String, ByRef nroPorPlan As System.Int32, ByRef nroPorApunte As System.Int32, ByRef returnValue As Int32) As Integer
			Dim toReturn As Int32
			' Six slots: the five of overload 1 plus RETURNVALUE at index 5.
			Dim parameters(5) As SqlParameter
			parameters(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
			parameters(1) = New SqlParameter("@IDApunteTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idapunteTipo)
			parameters(2) = New SqlParameter("@Concepto", SqlDbType.NVarChar, 100, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, concepto)
			parameters(3) = New SqlParameter("@NroPorPlan", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, 10, 0, "", DataRowVersion.Current, nroPorPlan)
			parameters(4) = New SqlParameter("@NroPorApunte", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, 10, 0, "", DataRowVersion.Current, nroPorApunte)
			' Receives the procedure's RETURN code; the incoming returnValue is ignored because
			' this direction does not send a value.
			parameters(5) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCalcularNroApuntesYPlanPorConcepto]", parameters, Nothing)
			If Not (parameters(3).Value Is DBNull.Value) Then nroPorPlan = CType(parameters(3).Value, System.Int32)
			If Not (parameters(4).Value Is DBNull.Value) Then nroPorApunte = CType(parameters(4).Value, System.Int32)
			' Read at index 5 with no DBNull check, so it is assigned on every successful call.
			returnValue = CType(parameters(5).Value, Int32)
			Return toReturn
		End Function

#End Region

#Region "SpCalcularNroApuntesYplanPorConcepto - Overload 3"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCalcularNroApuntesYPlanPorConcepto' and returns the results as an integer value.</summary>
		Public Shared Function SpCalcularNroApuntesYplanPorConcepto(ByVal idempresa As System.Int32, ByVal idapunteTipo As System.Int32, ByVal concepto As System.String, ByRef nroPorPlan As System.Int32, ByRef nroPorApunte As System.Int32, ByVal transactionToUse As ITransaction) As Integer
			Dim toReturn As Int32
			' Same five slots as overload 1; only the transaction argument is added.
			Dim parameters(4) As SqlParameter
			parameters(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
			parameters(1) = New SqlParameter("@IDApunteTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idapunteTipo)
			parameters(2) = New SqlParameter("@Concepto", SqlDbType.NVarChar, 100, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, concepto)
			parameters(3) = New SqlParameter("@NroPorPlan", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, 10, 0, "", DataRowVersion.Current, nroPorPlan)
			parameters(4) = New SqlParameter("@NroPorApunte", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, 10, 0, "", DataRowVersion.Current, nroPorApunte)
			' The caller's transaction is handed to the helper instead of Nothing.
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCalcularNroApuntesYPlanPorConcepto]", parameters, transactionToUse)
			If Not (parameters(3).Value Is DBNull.Value) Then nroPorPlan = CType(parameters(3).Value, System.Int32)
			If Not (parameters(4).Value Is DBNull.Value) Then nroPorApunte = CType(parameters(4).Value, System.Int32)
			Return toReturn
		End Function

#End Region

#Region "SpCalcularNroApuntesYplanPorConcepto - Overload 4"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCalcularNroApuntesYPlanPorConcepto' and returns the results as an integer value.</summary>
		Public Shared Function SpCalcularNroApuntesYplanPorConcepto(ByVal idempresa As System.Int32, ByVal idapunteTipo As System.Int32, ByVal concepto As System.String, ByRef nroPorPlan As System.Int32, ByRef nroPorApunte As System.Int32, ByRef returnValue As Int32, ByVal transactionToUse As ITransaction) As Integer
			Dim toReturn As Int32
			' Six slots as in overload 2, used together with the caller's transaction.
			Dim parameters(5) As SqlParameter
			parameters(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
			parameters(1) = New SqlParameter("@IDApunteTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idapunteTipo)
			parameters(2) = New SqlParameter("@Concepto", SqlDbType.NVarChar, 100, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, concepto)
			parameters(3) = New SqlParameter("@NroPorPlan", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, 10, 0, "", DataRowVersion.Current, nroPorPlan)
			parameters(4) = New SqlParameter("@NroPorApunte", SqlDbType.Int, 0, ParameterDirection.InputOutput, True, 10, 0, "", DataRowVersion.Current, nroPorApunte)
			parameters(5) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)
			' Passes transactionToUse through; the parameter array matches overload 2.
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCalcularNroApuntesYPlanPorConcepto]", parameters, transactionToUse)
			If Not (parameters(3).Value Is DBNull.Value) Then nroPorPlan = CType(parameters(3).Value, System.Int32)
			If Not (parameters(4).Value Is DBNull.Value) Then nroPorApunte = CType(parameters(4).Value, System.Int32)
			' Index 5 must match the RETURNVALUE slot created above.
			returnValue = CType(parameters(5).Value, Int32)
			Return toReturn
		End Function

#End Region

#Region "SpCambiarConceptoNombre - Overload 1"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCambiarConceptoNombre' and returns the results as an integer value.</summary>
		Public Shared Function SpCambiarConceptoNombre(ByVal conceptoNombreOriginal As System.String, ByVal conceptoNombreNuevo As System.String) As Integer
			Dim toReturn As Int32
			' Two input-only slots, so nothing is read back and the helper's integer is the only
			' result.
			Dim parameters(1) As SqlParameter
			' Both names are capped at 100 characters by Size, so two long names that differ only
			' after the 100th character are sent as the same text.
			parameters(0) = New SqlParameter("@ConceptoNombreOriginal", SqlDbType.NVarChar, 100, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, conceptoNombreOriginal)
			parameters(1) = New SqlParameter("@ConceptoNombreNuevo", SqlDbType.NVarChar, 100, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, conceptoNombreNuevo)
			' Runs without a transaction object; overloads 3 and 4 take one for renames that must
			' belong to a larger unit of work.
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCambiarConceptoNombre]", parameters, Nothing)
			Return toReturn
		End Function

#End Region

#Region "SpCambiarConceptoNombre - Overload 2"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCambiarConceptoNombre' and returns the results as an integer value.</summary>
		Public Shared Function SpCambiarConceptoNombre(ByVal conceptoNombreOriginal As System.String, ByVal conceptoNombreNuevo As System.String, ByRef returnValue As Int32) As Integer
			Dim toReturn As Int32
			' Three slots: the two names plus RETURNVALUE at index 2.
			Dim parameters(2) As SqlParameter
			parameters(0) = New SqlParameter("@ConceptoNombreOriginal", SqlDbType.NVarChar, 100, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, conceptoNombreOriginal)
			parameters(1) = New SqlParameter("@ConceptoNombreNuevo", SqlDbType.NVarChar, 100, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, conceptoNombreNuevo)
			' This slot only receives the RETURN code, so the value passed in returnValue is never
			' sent.
			parameters(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCambiarConceptoNombre]", parameters, Nothing)
			' Assigned without a DBNull check, so it replaces the caller's returnValue on every
			' successful call.
			returnValue = CType(parameters(2).Value, Int32)
			Return toReturn
		End Function

#End Region

#Region "SpCambiarConceptoNombre - Overload 3"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCambiarConceptoNombre' and returns the results as an integer value.</summary>
		Public Shared Function SpCambiarConceptoNombre(ByVal conceptoNombreOriginal As System.String, ByVal conceptoNombreNuevo As System.String, ByVal transactionToUse As ITransaction) As Integer
			Dim toReturn As Int32
			' Same two input slots as overload 1; only the transaction argument differs.
			Dim parameters(1) As SqlParameter
			parameters(0) = New SqlParameter("@ConceptoNombreOriginal", SqlDbType.NVarChar, 100, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, conceptoNombreOriginal)
			parameters(1) = New SqlParameter("@ConceptoNombreNuevo", SqlDbType.NVarChar, 100, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, conceptoNombreNuevo)
			' transactionToUse goes to the helper in place of Nothing.
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCambiarConceptoNombre]", parameters, transactionToUse)
			Return toReturn
		End Function

#End Region

#Region "SpCambiarConceptoNombre - Overload 4"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCambiarConceptoNombre' and returns the results as an integer value.</summary>
		Public Shared Function SpCambiarConceptoNombre(ByVal conceptoNombreOriginal As System.String, ByVal conceptoNombreNuevo As System.String, ByRef returnValue As Int32, ByVal transactionToUse As ITransaction) As Integer
			Dim toReturn As Int32
			' Three slots with RETURNVALUE at index 2, used together with the caller's
			' transaction.
			Dim parameters(2) As SqlParameter
			parameters(0) = New SqlParameter("@ConceptoNombreOriginal", SqlDbType.NVarChar, 100, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, conceptoNombreOriginal)
			parameters(1) = New SqlParameter("@ConceptoNombreNuevo", SqlDbType.NVarChar, 100, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, conceptoNombreNuevo)
			parameters(2) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)
			' Combines the transaction handling of overload 3 with the return slot of overload 2.
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCambiarConceptoNombre]", parameters, transactionToUse)
			' Index 2 must stay in step with the RETURNVALUE slot created above.
			returnValue = CType(parameters(2).Value, Int32)
			Return toReturn
		End Function

#End Region

#Region "SpCrearChangeLog"
		''' <summary>Modifies results in the database. Executes stored procedure 'spCrearChangeLog' and returns the results as an integer value.</summary>
		Public Shared Function SpCrearChangeLog(ByVal idempresa As System.Int32, ByVal idchangeLogArea As System.Int32, ByVal idchangeLogAccionTipo As System.Int32, ByVal idusuario As System.Int32, ByVal iditemChangeLog As System.Int32, ByVal detalleChangeLog As System.String) As Integer
			Dim toReturn As Int32
			' Six input-only slots; this procedure has a single form, with no return code and no
			' transaction parameter, so it always reaches the helper with Nothing.
			Dim parameters(5) As SqlParameter
			parameters(0) = New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
			parameters(1) = New SqlParameter("@IDChangeLogArea", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idchangeLogArea)
			parameters(2) = New SqlParameter("@IDChangeLogAccionTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idchangeLogAccionTipo)
			parameters(3) = New SqlParameter("@IDUsuario", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuario)
			' All five id values are sent as Int, so any Int32 the caller passes, including 0 or a
			' negative id, reaches the procedure unchanged.
			parameters(4) = New SqlParameter("@IDItemChangeLog", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, iditemChangeLog)
			' The detail text is sized 2000, much wider than the 100-character fields above, and
			' anything past 2000 characters is cut before it reaches the procedure.
			parameters(5) = New SqlParameter("@DetalleChangeLog", SqlDbType.NVarChar, 2000, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, detalleChangeLog)
			' No output or return parameters exist here, so the helper's integer is the only thing
			' the caller learns about the call.
			toReturn = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spCrearChangeLog]", parameters, Nothing)
			Return toReturn
		End Function

#End Region


	End Class

End Namespace
