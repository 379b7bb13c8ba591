' Wraps four SQL Server stored procedures as Shared calls that return their results as DataTables.
' Each procedure gets four execution overloads and one query builder. The overloads cover each mix
' of an optional RETURN status and an optional ITransaction. Each overload builds a SqlParameter
' array, creates a DataTable named after the method, and hands both to
' DbUtils.CallRetrievalStoredProcedure. The overloads that take a return value add a ReturnValue
' parameter as the last array element and read it back once the call has finished. The
' Get…CallAsQuery methods only assemble an IRetrievalQuery for the same procedure and leave
' running it to the caller.
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses

Namespace StoredProcedureCallerClasses
''' <summary>
''' Every member is Shared, grouped per procedure in the same order: no extras, with return value,
''' with transaction, with both, then the query builder. A change to one procedure's parameters must
''' be repeated in all five of its members.
''' </summary>
Public Class RetrievalProcedures


	''' <summary>
	''' A private constructor stops anyone from creating an instance, since the class only groups
	''' Shared calls.
	''' </summary>
	Private Sub New()
	End Sub


	
	''' <summary>
	''' This is the simplest form. It runs outside any caller transaction and throws away the
	''' procedure's RETURN status.
	''' </summary>
	Public Shared Function SpObtenerAlarmasExpiradasPorFecha(ByVal idempresa As Integer) As DataTable
		' VB array bounds give the upper index, not the count, so params(0) holds exactly one
		' element.
		Dim params(0) As SqlParameter
		' The SqlParameter arguments are name, type, size, direction, nullable, precision, scale,
		' source column, row version and value. Precision 10 covers the ten digits of the largest
		' int, 2147483647. The source column and row version only matter to a DataAdapter, so they
		' are left empty or at their defaults.
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)


		' The table name is set to the method name. That is the only name the returned table
		' carries unless the called code changes it.
		Dim toReturn As New DataTable("SpObtenerAlarmasExpiradasPorFecha")
		' Nothing is passed as the transaction. Calling the transaction overload with Nothing
		' follows the same path as this one.
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerAlarmasExpiradasPorFecha]", params, toReturn, Nothing)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' The ByRef returnValue receives the procedure's integer RETURN status. The value the caller
	''' passes in is never sent to the server.
	''' </summary>
	Public Shared Function SpObtenerAlarmasExpiradasPorFecha(ByVal idempresa As Integer, ByRef returnValue As Integer) As DataTable
		' params(1) gives two slots: the input at index 0 and the return-status holder at index 1.
		Dim params(1) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
		' The direction ReturnValue, not the name, is what makes SqlClient fill this parameter
		' with the RETURN status. The name "RETURNVALUE" does not need to match any declared
		' parameter of the procedure.
		params(1)=New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)


		Dim toReturn As New DataTable("SpObtenerAlarmasExpiradasPorFecha")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerAlarmasExpiradasPorFecha]", params, toReturn, Nothing)
		' This read has to follow the call, because the status is only written back after the
		' procedure runs. The index 1 is tied to where the parameter sits in the array, so adding
		' an input would shift it.
		returnValue = CType(params(1).Value, Integer)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' The caller's ITransaction is forwarded unchanged, so the read can take part in work that the
	''' caller commits or rolls back.
	''' </summary>
	Public Shared Function SpObtenerAlarmasExpiradasPorFecha(ByVal idempresa As Integer, ByVal transactionToUse As ITransaction) As DataTable
		Dim params(0) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)


		Dim toReturn As New DataTable("SpObtenerAlarmasExpiradasPorFecha")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerAlarmasExpiradasPorFecha]", params, toReturn, transactionToUse)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' This combines both extras: the transaction is forwarded and the RETURN status is copied back
	''' into returnValue.
	''' </summary>
	Public Shared Function SpObtenerAlarmasExpiradasPorFecha(ByVal idempresa As Integer, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As DataTable
		Dim params(1) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
		params(1)=New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)


		Dim toReturn As New DataTable("SpObtenerAlarmasExpiradasPorFecha")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerAlarmasExpiradasPorFecha]", params, toReturn, transactionToUse)
		' The index is again 1 because the array holds one input ahead of the return-status
		' parameter.
		returnValue = CType(params(1).Value, Integer)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' This builds the call without running it. It has no RETURN-status parameter and no
	''' transaction, so those come only from the execution overloads.
	''' </summary>
	Public Shared Function GetSpObtenerAlarmasExpiradasPorFechaCallAsQuery(ByVal idempresa As Integer) As IRetrievalQuery
		Dim queryToReturn As IRetrievalQuery
		' The name passes through DynamicQueryEngine.GetNewStoredProcedureName before the
		' SqlCommand is created. The command gets no connection here, so whatever executes the
		' query must supply one.
		Dim command As SqlCommand = New SqlCommand(DynamicQueryEngine.GetNewStoredProcedureName("[GestiónTesoreria].[dbo].[spObtenerAlarmasExpiradasPorFecha]"))

		queryToReturn = New RetrievalQuery(command)

		queryToReturn.Parameters.Add(new SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa))

		' SqlCommand defaults to CommandType.Text, so without this line the procedure name would
		' be sent as a SQL batch and the parameters would not bind as procedure arguments.
		queryToReturn.Command.CommandType = CommandType.StoredProcedure
		
		Return queryToReturn					   
	End Function


	
	''' <summary>
	''' Calls spObtenerEmpresaSaldoYRemanete with a company id and two period dates. The method name
	''' spells the suffix with a lower-case r, while the procedure string keeps "YRemanete".
	''' </summary>
	Public Shared Function SpObtenerEmpresaSaldoYremanete(ByVal idempresa As Integer, ByVal fechaPeriodoPrimer As DateTime, ByVal fechaPeriodoUltimo As DateTime) As DataTable
		' params(2) gives three input slots.
		Dim params(2) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
		' SmallDateTime keeps only whole minutes, rounding at 30 seconds. For example, 10:15:29
		' becomes 10:15 and 10:15:40 becomes 10:16. It also only covers dates from 1900-01-01 to
		' 2079-06-06.
		params(1)=New SqlParameter("@FechaPeriodoPrimer", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaPeriodoPrimer)
		' No check here relates the two dates to each other. They reach the procedure exactly as
		' the caller passed them.
		params(2)=New SqlParameter("@FechaPeriodoUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaPeriodoUltimo)


		Dim toReturn As New DataTable("SpObtenerEmpresaSaldoYremanete")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEmpresaSaldoYRemanete]", params, toReturn, Nothing)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' The return status sits at index 3, after the three inputs.
	''' </summary>
	Public Shared Function SpObtenerEmpresaSaldoYremanete(ByVal idempresa As Integer, ByVal fechaPeriodoPrimer As DateTime, ByVal fechaPeriodoUltimo As DateTime, ByRef returnValue As Integer) As DataTable
		Dim params(3) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
		params(1)=New SqlParameter("@FechaPeriodoPrimer", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaPeriodoPrimer)
		params(2)=New SqlParameter("@FechaPeriodoUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaPeriodoUltimo)
		params(3)=New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)


		Dim toReturn As New DataTable("SpObtenerEmpresaSaldoYremanete")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEmpresaSaldoYRemanete]", params, toReturn, Nothing)
		' The index 3 must match the position set above. Any change to the number of inputs has to
		' update it.
		returnValue = CType(params(3).Value, Integer)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' This is the transaction-only form. It sends the same three inputs and forwards
	''' transactionToUse.
	''' </summary>
	Public Shared Function SpObtenerEmpresaSaldoYremanete(ByVal idempresa As Integer, ByVal fechaPeriodoPrimer As DateTime, ByVal fechaPeriodoUltimo As DateTime, ByVal transactionToUse As ITransaction) As DataTable
		Dim params(2) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
		params(1)=New SqlParameter("@FechaPeriodoPrimer", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaPeriodoPrimer)
		params(2)=New SqlParameter("@FechaPeriodoUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaPeriodoUltimo)


		Dim toReturn As New DataTable("SpObtenerEmpresaSaldoYremanete")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEmpresaSaldoYRemanete]", params, toReturn, transactionToUse)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' Both extras are used: the three inputs, the return status at index 3, and the caller's
	''' transaction.
	''' </summary>
	Public Shared Function SpObtenerEmpresaSaldoYremanete(ByVal idempresa As Integer, ByVal fechaPeriodoPrimer As DateTime, ByVal fechaPeriodoUltimo As DateTime, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As DataTable
		Dim params(3) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
		params(1)=New SqlParameter("@FechaPeriodoPrimer", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaPeriodoPrimer)
		params(2)=New SqlParameter("@FechaPeriodoUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaPeriodoUltimo)
		params(3)=New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)


		Dim toReturn As New DataTable("SpObtenerEmpresaSaldoYremanete")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEmpresaSaldoYRemanete]", params, toReturn, transactionToUse)
		returnValue = CType(params(3).Value, Integer)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' The parameters are added in declaration order. SqlClient binds stored-procedure parameters
	''' by name, so the names must match the procedure exactly while the order does not matter.
	''' </summary>
	Public Shared Function GetSpObtenerEmpresaSaldoYremaneteCallAsQuery(ByVal idempresa As Integer, ByVal fechaPeriodoPrimer As DateTime, ByVal fechaPeriodoUltimo As DateTime) As IRetrievalQuery
		Dim queryToReturn As IRetrievalQuery
		Dim command As SqlCommand = New SqlCommand(DynamicQueryEngine.GetNewStoredProcedureName("[GestiónTesoreria].[dbo].[spObtenerEmpresaSaldoYRemanete]"))

		queryToReturn = New RetrievalQuery(command)

		queryToReturn.Parameters.Add(new SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa))
		queryToReturn.Parameters.Add(new SqlParameter("@FechaPeriodoPrimer", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaPeriodoPrimer))
		queryToReturn.Parameters.Add(new SqlParameter("@FechaPeriodoUltimo", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaPeriodoUltimo))

		' CommandType is set after the parameters are added. Neither step depends on the other,
		' but both must happen before the query runs.
		queryToReturn.Command.CommandType = CommandType.StoredProcedure
		
		Return queryToReturn					   
	End Function


	
	''' <summary>
	''' Calls spObtenerEntidadesPorFecha with four inputs: company id, entity type id, a cut-off
	''' date and a flag for inactive entities.
	''' </summary>
	Public Shared Function SpObtenerEntidadesPorFecha(ByVal idempresa As Integer, ByVal identidadTipo As Integer, ByVal fechaAlDia As DateTime, ByVal incluirEntidadesInactivo As Boolean) As DataTable
		' params(3) gives four input slots.
		Dim params(3) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
		params(1)=New SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, identidadTipo)
		' The same SmallDateTime minute rounding and date range apply to the cut-off date.
		params(2)=New SqlParameter("@FechaAlDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaAlDia)
		' The Boolean is sent as a SQL bit, so True arrives as 1 and False as 0.
		params(3)=New SqlParameter("@IncluirEntidadesInactivo", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, incluirEntidadesInactivo)


		Dim toReturn As New DataTable("SpObtenerEntidadesPorFecha")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadesPorFecha]", params, toReturn, Nothing)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' The return status takes the fifth slot, after the four inputs.
	''' </summary>
	Public Shared Function SpObtenerEntidadesPorFecha(ByVal idempresa As Integer, ByVal identidadTipo As Integer, ByVal fechaAlDia As DateTime, ByVal incluirEntidadesInactivo As Boolean, ByRef returnValue As Integer) As DataTable
		' params(4) gives five slots: four inputs plus the return-status holder.
		Dim params(4) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
		params(1)=New SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, identidadTipo)
		params(2)=New SqlParameter("@FechaAlDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaAlDia)
		params(3)=New SqlParameter("@IncluirEntidadesInactivo", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, incluirEntidadesInactivo)
		params(4)=New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)


		Dim toReturn As New DataTable("SpObtenerEntidadesPorFecha")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadesPorFecha]", params, toReturn, Nothing)
		' The index 4 is tied to the return-status position that follows the four inputs.
		returnValue = CType(params(4).Value, Integer)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' This forwards transactionToUse and sends the same four inputs. It does not read a RETURN
	''' status.
	''' </summary>
	Public Shared Function SpObtenerEntidadesPorFecha(ByVal idempresa As Integer, ByVal identidadTipo As Integer, ByVal fechaAlDia As DateTime, ByVal incluirEntidadesInactivo As Boolean, ByVal transactionToUse As ITransaction) As DataTable
		Dim params(3) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
		params(1)=New SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, identidadTipo)
		params(2)=New SqlParameter("@FechaAlDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaAlDia)
		params(3)=New SqlParameter("@IncluirEntidadesInactivo", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, incluirEntidadesInactivo)


		Dim toReturn As New DataTable("SpObtenerEntidadesPorFecha")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadesPorFecha]", params, toReturn, transactionToUse)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' This is the fullest form: four inputs, the RETURN status copied into returnValue, and the
	''' caller's transaction.
	''' </summary>
	Public Shared Function SpObtenerEntidadesPorFecha(ByVal idempresa As Integer, ByVal identidadTipo As Integer, ByVal fechaAlDia As DateTime, ByVal incluirEntidadesInactivo As Boolean, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As DataTable
		Dim params(4) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
		params(1)=New SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, identidadTipo)
		params(2)=New SqlParameter("@FechaAlDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaAlDia)
		params(3)=New SqlParameter("@IncluirEntidadesInactivo", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, incluirEntidadesInactivo)
		params(4)=New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)


		Dim toReturn As New DataTable("SpObtenerEntidadesPorFecha")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerEntidadesPorFecha]", params, toReturn, transactionToUse)
		returnValue = CType(params(4).Value, Integer)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' This builds the same four named inputs as the execution overloads, but only as an
	''' IRetrievalQuery for a later run.
	''' </summary>
	Public Shared Function GetSpObtenerEntidadesPorFechaCallAsQuery(ByVal idempresa As Integer, ByVal identidadTipo As Integer, ByVal fechaAlDia As DateTime, ByVal incluirEntidadesInactivo As Boolean) As IRetrievalQuery
		Dim queryToReturn As IRetrievalQuery
		Dim command As SqlCommand = New SqlCommand(DynamicQueryEngine.GetNewStoredProcedureName("[GestiónTesoreria].[dbo].[spObtenerEntidadesPorFecha]"))

		queryToReturn = New RetrievalQuery(command)

		queryToReturn.Parameters.Add(new SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa))
		queryToReturn.Parameters.Add(new SqlParameter("@IDEntidadTipo", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, identidadTipo))
		queryToReturn.Parameters.Add(new SqlParameter("@FechaAlDia", SqlDbType.SmallDateTime, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, fechaAlDia))
		' The Bit parameter carries the inactive-entities flag just as it does in the direct
		' calls.
		queryToReturn.Parameters.Add(new SqlParameter("@IncluirEntidadesInactivo", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, incluirEntidadesInactivo))

		queryToReturn.Command.CommandType = CommandType.StoredProcedure
		
		Return queryToReturn					   
	End Function


	
	''' <summary>
	''' Calls spObtenerListaAlarmasGrupoPorEmpresa with the company id as its only input. It runs
	''' outside any caller transaction and ignores the RETURN status.
	''' </summary>
	Public Shared Function SpObtenerListaAlarmasGrupoPorEmpresa(ByVal idempresa As Integer) As DataTable
		Dim params(0) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)


		Dim toReturn As New DataTable("SpObtenerListaAlarmasGrupoPorEmpresa")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerListaAlarmasGrupoPorEmpresa]", params, toReturn, Nothing)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' The return-status holder goes at index 1, after the single input.
	''' </summary>
	Public Shared Function SpObtenerListaAlarmasGrupoPorEmpresa(ByVal idempresa As Integer, ByRef returnValue As Integer) As DataTable
		Dim params(1) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
		params(1)=New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)


		Dim toReturn As New DataTable("SpObtenerListaAlarmasGrupoPorEmpresa")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerListaAlarmasGrupoPorEmpresa]", params, toReturn, Nothing)
		' The read happens after the call, for the same reason as in the other return-value
		' overloads.
		returnValue = CType(params(1).Value, Integer)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' The caller's transaction is forwarded. Passing Nothing here behaves like the first overload
	''' of this procedure.
	''' </summary>
	Public Shared Function SpObtenerListaAlarmasGrupoPorEmpresa(ByVal idempresa As Integer, ByVal transactionToUse As ITransaction) As DataTable
		Dim params(0) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)


		Dim toReturn As New DataTable("SpObtenerListaAlarmasGrupoPorEmpresa")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerListaAlarmasGrupoPorEmpresa]", params, toReturn, transactionToUse)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' This is the combined form, with the return status at index 1 and the transaction forwarded.
	''' </summary>
	Public Shared Function SpObtenerListaAlarmasGrupoPorEmpresa(ByVal idempresa As Integer, ByRef returnValue As Integer, ByVal transactionToUse As ITransaction) As DataTable
		Dim params(1) As SqlParameter
		params(0)=New SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa)
		params(1)=New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)


		Dim toReturn As New DataTable("SpObtenerListaAlarmasGrupoPorEmpresa")
		Dim succeeded As Boolean = DbUtils.CallRetrievalStoredProcedure("[GestiónTesoreria].[dbo].[spObtenerListaAlarmasGrupoPorEmpresa]", params, toReturn, transactionToUse)
		returnValue = CType(params(1).Value, Integer)
		Return toReturn
	End Function		
	
	
	''' <summary>
	''' This builds the call with only the company id and leaves connection, transaction and
	''' execution to the caller.
	''' </summary>
	Public Shared Function GetSpObtenerListaAlarmasGrupoPorEmpresaCallAsQuery(ByVal idempresa As Integer) As IRetrievalQuery
		Dim queryToReturn As IRetrievalQuery
		Dim command As SqlCommand = New SqlCommand(DynamicQueryEngine.GetNewStoredProcedureName("[GestiónTesoreria].[dbo].[spObtenerListaAlarmasGrupoPorEmpresa]"))

		queryToReturn = New RetrievalQuery(command)

		queryToReturn.Parameters.Add(new SqlParameter("@IDEmpresa", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idempresa))

		' Without StoredProcedure as the command type, the resolved name would run as plain text
		' and the @IDEmpresa parameter would not bind as an argument.
		queryToReturn.Command.CommandType = CommandType.StoredProcedure
		
		Return queryToReturn					   
	End Function


End Class


End Namespace
