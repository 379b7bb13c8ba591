Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses

Namespace StoredProcedureCallerClasses
    Partial Public Class ActionProcedures

		''' <summary> Calls SpEliminarUsuario StoredProcedure.
        ''' </summary>
		''' <param name="idusuario">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="transactionToUse">Optional transaction object to use. If not specified, a default connection will be opened.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Shared Function SpEliminarUsuario(ByVal idusuario As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Integer
            Dim parameters As SqlParameter()
            ' ReDim takes the upper bound, not the length. parameters(2) gives three slots,
            ' indexes 0 to 2, one per input parameter.
            ReDim parameters(2)
            ' Names must match the procedure's parameter names exactly, because a stored procedure
            ' call binds by name, not by array position. Precision 10 is the digit count of an
            ' Int32. Size 0 lets the provider take the size from the fixed-width type. Any Int32
            ' is passed as given, including 0 or negatives, and nothing here checks that the id
            ' exists.
            parameters(0) = New SqlParameter("@IDUsuario", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuario)
            ' A Boolean goes to bit as True = 1 and False = 0. The value can never be DBNull here
            ' because Boolean is a value type. The isNullable flag therefore only describes the
            ' parameter and does not change what is sent.
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            ' The order of entries in the array does not matter to the procedure, since binding is
            ' by name. Adding a parameter means growing the ReDim bound as well, or this
            ' assignment goes out of range.
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)

            ' The database is named inside the string itself. Moving the procedures to another
            ' catalog means changing this name and every matching one below. The same procedure is
            ' called with or without a transaction. The caller keeps ownership of commit and
            ' rollback, and this method does neither.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuario]", parameters, transactionToUse)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuario StoredProcedure.
        ''' </summary>
		''' <param name="idusuario">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="returnValue">Output parameter that will contain the StoredProcedure's ReturnValue.</param>
		''' <param name="transactionToUse">Optional transaction object to use. If not specified, a default connection will be opened.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Shared Function SpEliminarUsuario(ByVal idusuario As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByRef returnValue As System.Int32, ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Integer
            Dim parameters As SqlParameter()
            ' Upper bound 3 gives four slots: the three inputs at 0 to 2 and the return-value slot
            ' at 3. The read after the call depends on that position.
            ReDim parameters(3)
            parameters(0) = New SqlParameter("@IDUsuario", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuario)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)
            ' The name RETURNVALUE is not matched against the procedure. Only the ReturnValue
            ' direction makes this slot receive the procedure's RETURN status. The incoming
            ' returnValue is placed in Value, but for this direction it is not sent to the server.
            parameters(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuario]", parameters, transactionToUse)
            ' This read must stay after the call, because the return-value parameter is only
            ' filled in once the procedure has run. Index 3 is the RETURNVALUE slot, so inserting
            ' a parameter ahead of it means changing this index too.
            returnValue = CInt(parameters(3).Value)
            Return toReturn
		End Function

		''' <summary> Calls SpEliminarUsuarioCamposClienteMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposClienteMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposClienteMaster(ByVal idusuarioCamposClienteMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(2)
            ' Same binding rules as the user delete: the name must match the procedure's
            ' parameter, and the id is passed as given without any check here.
            parameters(0) = New SqlParameter("@IDUsuarioCamposClienteMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposClienteMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)

            ' Passing Nothing means this call is not enlisted in any transaction the caller holds.
            ' The delete it performs stands on its own and is not undone by a later rollback of
            ' the caller's work.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposClienteMaster]", parameters, Nothing)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuarioCamposClienteMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposClienteMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="returnValue">Output parameter that will contain the StoredProcedure's ReturnValue.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposClienteMaster(ByVal idusuarioCamposClienteMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByRef returnValue As System.Int32) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(3)
            parameters(0) = New SqlParameter("@IDUsuarioCamposClienteMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposClienteMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)
            ' The ReturnValue direction, not the name, routes the procedure's RETURN status here.
            ' The value taken from the ByRef argument is ignored by the server.
            parameters(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposClienteMaster]", parameters, Nothing)
            ' Read only after the call, when the return-value slot has been filled. Index 3 must
            ' follow the slot's position in the array.
            returnValue = CInt(parameters(3).Value)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuarioCamposClienteMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposClienteMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="transactionToUse">Optional transaction object to use. If not specified, a default connection will be opened.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposClienteMaster(ByVal idusuarioCamposClienteMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(2)
            parameters(0) = New SqlParameter("@IDUsuarioCamposClienteMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposClienteMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)

            ' With a transaction supplied, this delete commits or rolls back together with the
            ' caller's other work. This method never commits.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposClienteMaster]", parameters, transactionToUse)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuarioCamposClienteMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposClienteMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="returnValue">Output parameter that will contain the StoredProcedure's ReturnValue.</param>
		''' <param name="transactionToUse">Optional transaction object to use. If not specified, a default connection will be opened.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposClienteMaster(ByVal idusuarioCamposClienteMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByRef returnValue As System.Int32, ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(3)
            parameters(0) = New SqlParameter("@IDUsuarioCamposClienteMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposClienteMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)
            parameters(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

            ' Runs inside the caller's transaction. The return value is still read from the
            ' parameter after the call, not from toReturn.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposClienteMaster]", parameters, transactionToUse)
            ' Index 3 is tied to the RETURNVALUE position set up above.
            returnValue = CInt(parameters(3).Value)
            Return toReturn
		End Function

		''' <summary> Calls SpEliminarUsuarioCamposEmpresaMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposEmpresaMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposEmpresaMaster(ByVal idusuarioCamposEmpresaMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(2)
            ' The company variant takes its own id parameter name. Copying a block from another
            ' entity without renaming this parameter would send a name the procedure does not
            ' declare.
            parameters(0) = New SqlParameter("@IDUsuarioCamposEmpresaMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposEmpresaMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)

            ' No transaction is passed, so the call stands alone.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposEmpresaMaster]", parameters, Nothing)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuarioCamposEmpresaMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposEmpresaMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="returnValue">Output parameter that will contain the StoredProcedure's ReturnValue.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposEmpresaMaster(ByVal idusuarioCamposEmpresaMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByRef returnValue As System.Int32) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(3)
            parameters(0) = New SqlParameter("@IDUsuarioCamposEmpresaMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposEmpresaMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)
            ' Return-status slot: direction ReturnValue decides its role, and the value passed in
            ' is not sent.
            parameters(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposEmpresaMaster]", parameters, Nothing)
            ' Filled only after the procedure has run, so this line must follow the call.
            returnValue = CInt(parameters(3).Value)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuarioCamposEmpresaMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposEmpresaMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="transactionToUse">Optional transaction object to use. If not specified, a default connection will be opened.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposEmpresaMaster(ByVal idusuarioCamposEmpresaMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(2)
            parameters(0) = New SqlParameter("@IDUsuarioCamposEmpresaMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposEmpresaMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)

            ' Enlisted in the caller's transaction. Commit and rollback stay with the caller.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposEmpresaMaster]", parameters, transactionToUse)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuarioCamposEmpresaMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposEmpresaMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="returnValue">Output parameter that will contain the StoredProcedure's ReturnValue.</param>
		''' <param name="transactionToUse">Optional transaction object to use. If not specified, a default connection will be opened.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposEmpresaMaster(ByVal idusuarioCamposEmpresaMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByRef returnValue As System.Int32, ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(3)
            parameters(0) = New SqlParameter("@IDUsuarioCamposEmpresaMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposEmpresaMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)
            parameters(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposEmpresaMaster]", parameters, transactionToUse)
            ' Read after the call. Index 3 matches the slot built above.
            returnValue = CInt(parameters(3).Value)
            Return toReturn
		End Function

		''' <summary> Calls SpEliminarUsuarioCamposEntidadBancoMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposEntidadBancoMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposEntidadBancoMaster(ByVal idusuarioCamposEntidadBancoMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(2)
            ' The bank variant binds by this exact name. A mismatch with the procedure's declared
            ' parameter makes the call fail at the server rather than here.
            parameters(0) = New SqlParameter("@IDUsuarioCamposEntidadBancoMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposEntidadBancoMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)

            ' Nothing as transaction: not part of any caller transaction.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposEntidadBancoMaster]", parameters, Nothing)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuarioCamposEntidadBancoMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposEntidadBancoMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="returnValue">Output parameter that will contain the StoredProcedure's ReturnValue.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposEntidadBancoMaster(ByVal idusuarioCamposEntidadBancoMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByRef returnValue As System.Int32) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(3)
            parameters(0) = New SqlParameter("@IDUsuarioCamposEntidadBancoMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposEntidadBancoMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)
            ' The ReturnValue direction carries the procedure's RETURN status. The incoming
            ' returnValue is ignored by the server.
            parameters(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposEntidadBancoMaster]", parameters, Nothing)
            ' Only valid after the call has returned. Position 3 must match the array layout.
            returnValue = CInt(parameters(3).Value)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuarioCamposEntidadBancoMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposEntidadBancoMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="transactionToUse">Optional transaction object to use. If not specified, a default connection will be opened.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposEntidadBancoMaster(ByVal idusuarioCamposEntidadBancoMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(2)
            parameters(0) = New SqlParameter("@IDUsuarioCamposEntidadBancoMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposEntidadBancoMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)

            ' Runs within the supplied transaction, and this method does not commit it.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposEntidadBancoMaster]", parameters, transactionToUse)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuarioCamposEntidadBancoMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposEntidadBancoMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="returnValue">Output parameter that will contain the StoredProcedure's ReturnValue.</param>
		''' <param name="transactionToUse">Optional transaction object to use. If not specified, a default connection will be opened.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposEntidadBancoMaster(ByVal idusuarioCamposEntidadBancoMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByRef returnValue As System.Int32, ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(3)
            parameters(0) = New SqlParameter("@IDUsuarioCamposEntidadBancoMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposEntidadBancoMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)
            parameters(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposEntidadBancoMaster]", parameters, transactionToUse)
            ' The return status is copied out after the call. toReturn is a separate value and
            ' holds rows affected.
            returnValue = CInt(parameters(3).Value)
            Return toReturn
		End Function

		''' <summary> Calls SpEliminarUsuarioCamposEntidadCajaMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposEntidadCajaMaster(ByVal idusuarioCamposEntidadCajaMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(2)
            ' The cash box variant binds by this exact name, and any Int32 id is passed unchecked.
            parameters(0) = New SqlParameter("@IDUsuarioCamposEntidadCajaMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposEntidadCajaMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)

            ' No transaction: the delete stands on its own.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposEntidadCajaMaster]", parameters, Nothing)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuarioCamposEntidadCajaMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="returnValue">Output parameter that will contain the StoredProcedure's ReturnValue.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposEntidadCajaMaster(ByVal idusuarioCamposEntidadCajaMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByRef returnValue As System.Int32) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(3)
            parameters(0) = New SqlParameter("@IDUsuarioCamposEntidadCajaMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposEntidadCajaMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)
            ' Return-status slot. The direction, not the name, gives it that role.
            parameters(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposEntidadCajaMaster]", parameters, Nothing)
            ' Must follow the call, since the slot is filled only once the procedure has run.
            returnValue = CInt(parameters(3).Value)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuarioCamposEntidadCajaMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="transactionToUse">Optional transaction object to use. If not specified, a default connection will be opened.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposEntidadCajaMaster(ByVal idusuarioCamposEntidadCajaMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(2)
            parameters(0) = New SqlParameter("@IDUsuarioCamposEntidadCajaMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposEntidadCajaMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)

            ' Enlisted in the caller's transaction, and commit or rollback stays with the caller.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposEntidadCajaMaster]", parameters, transactionToUse)
            Return toReturn
		End Function
		''' <summary> Calls SpEliminarUsuarioCamposEntidadCajaMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <param name="returnValue">Output parameter that will contain the StoredProcedure's ReturnValue.</param>
		''' <param name="transactionToUse">Optional transaction object to use. If not specified, a default connection will be opened.</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Overloads Shared Function SpEliminarUsuarioCamposEntidadCajaMaster(ByVal idusuarioCamposEntidadCajaMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean, ByRef returnValue As System.Int32, ByVal transactionToUse As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(3)
            parameters(0) = New SqlParameter("@IDUsuarioCamposEntidadCajaMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposEntidadCajaMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)
            parameters(3) = New SqlParameter("RETURNVALUE", SqlDbType.Int, 0, ParameterDirection.ReturnValue, True, 10, 0, "", DataRowVersion.Current, returnValue)

            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposEntidadCajaMaster]", parameters, transactionToUse)
            ' Read after the call from index 3, the RETURNVALUE slot.
            returnValue = CInt(parameters(3).Value)
            Return toReturn
		End Function

		''' <summary> Calls SpEliminarUsuarioCamposProveedorMaster StoredProcedure.
        ''' </summary>
		''' <param name="idusuarioCamposProveedorMaster">Input parameter</param>
		''' <param name="eliminarPermanente">Input parameter</param>
		''' <param name="eliminarLogs">Input parameter</param>
		''' <returns>Integer denoting rows affected.</returns>
		Public Shared Function SpEliminarUsuarioCamposProveedorMaster(ByVal idusuarioCamposProveedorMaster As System.Int32, ByVal eliminarPermanente As System.Boolean, ByVal eliminarLogs As System.Boolean) As Integer
            Dim parameters As SqlParameter()
            ReDim parameters(2)
            ' The supplier variant binds by this exact name. The id is passed as given, with no
            ' existence check.
            parameters(0) = New SqlParameter("@IDUsuarioCamposProveedorMaster", SqlDbType.Int, 0, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Current, idusuarioCamposProveedorMaster)
            parameters(1) = New SqlParameter("@EliminarPermanente", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarPermanente)
            parameters(2) = New SqlParameter("@EliminarLogs", SqlDbType.Bit, 0, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Current, eliminarLogs)

            ' Passing Nothing keeps this call outside any caller transaction. Only rows affected
            ' come back, because no return-value slot is added in this overload.
            Dim toReturn As Integer = DbUtils.CallActionStoredProcedure("[GestiónTesoreria].[dbo].[spEliminarUsuarioCamposProveedorMaster]", parameters, Nothing)
            Return toReturn
		End Function
    End Class
End Namespace
