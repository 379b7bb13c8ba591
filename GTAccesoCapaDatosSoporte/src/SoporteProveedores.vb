' Reads, validates and writes supplier rows through LLBLGen Pro self-servicing collections and
' entities. Most reads build a PredicateExpression that holds the company ID plus AND conditions
' and run it with GetMulti, where a limit of 1 fetches at most one row and 0 fetches all matches.
' The Verifica functions return True when no other supplier of the company holds the value, and
' the account check also asks SoporteClientes about client accounts. Writes either join a caller's
' Transaction or create, commit, roll back and dispose their own, and deletion runs a stored
' procedure.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses
Imports CysaTo.EntityClasses
Imports CysaTo
Imports CysaTo.StoredProcedureCallerClasses


''' <summary>
''' Data-access helpers for suppliers. Every query is scoped by company ID except
''' ObtenerProveedor.
''' </summary>
Public Class SoporteProveedores
    
    ''' <summary>
    ''' Lists a company's suppliers ordered by name. Rows flagged as deleted are left out unless
    ''' bIncluierBorrado is True.
    ''' </summary>
    Public Shared Function ObtenerProveedores(ByVal iEmpresaID As Integer, Optional ByVal bIncluierBorrado As Boolean = False) As ProveedorCollection
        Dim colProveedores As ProveedorCollection = Nothing
        Dim filtroPrincipal As IPredicateExpression = Nothing
        Dim sort As ISortExpression = Nothing
        
        filtroPrincipal = New PredicateExpression
        filtroPrincipal.Add(ProveedorFields.Idempresa = iEmpresaID)
        If Not bIncluierBorrado Then filtroPrincipal.AddWithAnd(ProveedorFields.EsBorradoProveedor = False)
        
        sort = New SortExpression
        sort.Add(New SortClause(ProveedorFields.NombreProveedor, SortOperator.Ascending))
        
        colProveedores = New ProveedorCollection
        ' The 0 limit returns every matching row.
        colProveedores.GetMulti(filtroPrincipal, 0, sort)
        
        Return colProveedores
    End Function
    
    ''' <summary>
    ''' Searches a company's suppliers in two stages. Fixed criteria become SQL LIKE filters, and
    ''' user-defined field criteria are then checked in memory against each fetched supplier. A
    ''' Nothing dictionary raises an exception at the first ContainsKey call.
    ''' </summary>
    Public Shared Function ObtenerProveedores(ByVal iEmpresaID As Integer, ByVal dicCriterioBusqueda As Dictionary(Of String, Object), Optional ByVal bIncluirEliminados As Boolean = False) As ProveedorCollection
        Dim colProveedoresNom As ProveedorCollection = Nothing
        Dim colProveedoresFinal As ProveedorCollection = Nothing
        Dim filtroPrincipal As IPredicateExpression = Nothing
        Dim proveedor As ProveedorEntity = Nothing
        Dim sort As ISortExpression = Nothing
        Dim bIncluir As Boolean = False
        Dim strCampoDinamico As String = String.Empty
        Dim campo As UsuarioCamposProveedorMasterProveedorEntity = Nothing
        
        filtroPrincipal = New PredicateExpression
        filtroPrincipal.Add(ProveedorFields.Idempresa = iEmpresaID)
        If Not bIncluirEliminados Then filtroPrincipal.Add(ProveedorFields.EsBorradoProveedor = False)
        
        ' Keys for the fixed criteria are the numeric enum value written as text. Each value is
        ' wrapped in % on both sides, so it matches anywhere in the column. Matching several keys
        ' ANDs the conditions together.
        If dicCriterioBusqueda.ContainsKey(CType(enDBCriterioBusquedaProveedor.NombreProveedor, Integer).ToString()) Then
            If filtroPrincipal.Count = 0 Then
                filtroPrincipal.Add(New FieldLikePredicate(ProveedorFields.NombreProveedor, "%" & CType(dicCriterioBusqueda(CType(enDBCriterioBusquedaProveedor.NombreProveedor, Integer).ToString()), String) & "%"))
            Else
                filtroPrincipal.AddWithAnd(New FieldLikePredicate(ProveedorFields.NombreProveedor, "%" & CType(dicCriterioBusqueda(CType(enDBCriterioBusquedaProveedor.NombreProveedor, Integer).ToString()), String) & "%"))
            End If
        End If
        If dicCriterioBusqueda.ContainsKey(CType(enDBCriterioBusquedaProveedor.Codigo, Integer).ToString()) Then
            If filtroPrincipal.Count = 0 Then
                filtroPrincipal.Add(New FieldLikePredicate(ProveedorFields.CodigoProveedor, "%" & CType(dicCriterioBusqueda(CType(enDBCriterioBusquedaProveedor.Codigo, Integer).ToString()), String) & "%"))
            Else
                filtroPrincipal.AddWithAnd(New FieldLikePredicate(ProveedorFields.CodigoProveedor, "%" & CType(dicCriterioBusqueda(CType(enDBCriterioBusquedaProveedor.Codigo, Integer).ToString()), String) & "%"))
            End If
        End If
        If dicCriterioBusqueda.ContainsKey(CType(enDBCriterioBusquedaProveedor.NIFProveedor, Integer).ToString()) Then
            If filtroPrincipal.Count = 0 Then
                filtroPrincipal.Add(New FieldLikePredicate(ProveedorFields.Nifproveedor, "%" & CType(dicCriterioBusqueda(CType(enDBCriterioBusquedaProveedor.NIFProveedor, Integer).ToString()), String) & "%"))
            Else
                filtroPrincipal.AddWithAnd(New FieldLikePredicate(ProveedorFields.Nifproveedor, "%" & CType(dicCriterioBusqueda(CType(enDBCriterioBusquedaProveedor.NIFProveedor, Integer).ToString()), String) & "%"))
            End If
        End If
        If dicCriterioBusqueda.ContainsKey(CType(enDBCriterioBusquedaProveedor.CuentaProveedor, Integer).ToString()) Then
            If filtroPrincipal.Count = 0 Then
                filtroPrincipal.Add(New FieldLikePredicate(ProveedorFields.CuentaProveedor, "%" & CType(dicCriterioBusqueda(CType(enDBCriterioBusquedaProveedor.CuentaProveedor, Integer).ToString()), String) & "%"))
            Else
                filtroPrincipal.AddWithAnd(New FieldLikePredicate(ProveedorFields.CuentaProveedor, "%" & CType(dicCriterioBusqueda(CType(enDBCriterioBusquedaProveedor.CuentaProveedor, Integer).ToString()), String) & "%"))
            End If
        End If
        If dicCriterioBusqueda.ContainsKey(CType(enDBCriterioBusquedaProveedor.Notas, Integer).ToString()) Then
            If filtroPrincipal.Count = 0 Then
                filtroPrincipal.Add(New FieldLikePredicate(ProveedorFields.NotasProveedor, "%" & CType(dicCriterioBusqueda(CType(enDBCriterioBusquedaProveedor.Notas, Integer).ToString()), String) & "%"))
            Else
                filtroPrincipal.AddWithAnd(New FieldLikePredicate(ProveedorFields.NotasProveedor, "%" & CType(dicCriterioBusqueda(CType(enDBCriterioBusquedaProveedor.Notas, Integer).ToString()), String) & "%"))
            End If
        End If
        
        sort = New SortExpression
        sort.Add(New SortClause(ProveedorFields.NombreProveedor, SortOperator.Ascending))
        
        ' This fetch already applies the company, deleted-flag and fixed-field filters. The loop
        ' below can only drop rows from it.
        colProveedoresNom = New ProveedorCollection
        colProveedoresNom.GetMulti(filtroPrincipal, 0, sort)
        
        colProveedoresFinal = New ProveedorCollection
        For Each proveedor In colProveedoresNom
            bIncluir = True
            ' Each supplier's user-field rows, and the master row of each one, are read per
            ' supplier. A large first result therefore means many extra fetches.
            For Each campo In proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False)
                ' Keys for user fields take the form enum name, "S", sequence number. For example,
                ' a field with sequence 2 is looked up under "CampoUsuarioS2".
                strCampoDinamico = enDBCriterioBusquedaProveedor.CampoUsuario.ToString() & "S" & campo.GetSingleUsuarioCamposProveedorMaster(False).SecuenciaUsuarioCamposProveedorMaster.ToString
                If dicCriterioBusqueda.ContainsKey(strCampoDinamico) Then
                    ' Matching is a case-insensitive substring test done through ToUpper on both
                    ' sides. A criterion only excludes a supplier that has a row for that field. A
                    ' supplier with no such row stays in the result.
                    If Not campo.ValorUsuarioCamposProveedorMasterProveedor.ToUpper.Contains(CType(dicCriterioBusqueda(strCampoDinamico), String).ToUpper) Then
                        bIncluir = False
                        Exit For
                    End If
                End If
            Next
            If bIncluir Then colProveedoresFinal.Add(proveedor)
        Next
        
        Return colProveedoresFinal
    End Function
    
    ''' <summary>
    ''' The entity constructor loads the row by primary key. This method never returns Nothing, even
    ''' when no row has that ID.
    ''' </summary>
    Public Shared Function ObtenerProveedor(ByVal iIDProveedor As Integer) As ProveedorEntity
        Dim proveedor As ProveedorEntity = Nothing
        proveedor = New ProveedorEntity(iIDProveedor)
        Return proveedor
    End Function
            
    ''' <summary>
    ''' Returns the ID of the company's first supplier whose code matches, or 0 when none does.
    ''' The initial -1 is never returned. The search has no sort order, so when codes repeat
    ''' within the company the row picked is not fixed.
    ''' </summary>
    Public Shared Function ObtenerProveedorIdPorCodigo(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal strCodigo As String) As Integer
        Dim colProveedor As ProveedorCollection = Nothing
        Dim filtroPrincipal As IPredicateExpression = Nothing
        Dim iProveedorID As Integer = -1
        
        filtroPrincipal = New PredicateExpression
        filtroPrincipal.Add(ProveedorFields.Idempresa = iActualEmpresaSeleccionadaID)
        ' strCodigo is used as a LIKE pattern without added wildcards. Plain text therefore
        ' matches only the whole code, while % or _ inside it act as wildcards.
        filtroPrincipal.AddWithAnd(New FieldLikePredicate(ProveedorFields.CodigoProveedor, strCodigo))
        
        colProveedor = New ProveedorCollection
        colProveedor.GetMulti(filtroPrincipal, 1)
        
        If colProveedor.Count > 0 Then
            iProveedorID = colProveedor(0).Idproveedor
        Else
            iProveedorID = 0
        End If
        
        Return iProveedorID
    End Function
    
    ''' <summary>
    ''' Returns the company's first supplier whose NIF and code both match as LIKE patterns, or
    ''' Nothing when none does. Without a sort, which duplicate is returned is not fixed.
    ''' </summary>
    Public Shared Function ObtenerProveedorPorNifYCodigo(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal strNif As String, ByVal strCodigo As String) As ProveedorEntity
        Dim colProveedor As ProveedorCollection = Nothing
        Dim filtroPrincipal As IPredicateExpression = Nothing
        Dim proveedor As ProveedorEntity = Nothing
        
        filtroPrincipal = Nothing
        filtroPrincipal = New PredicateExpression
        
        filtroPrincipal.Add(ProveedorFields.Idempresa = iActualEmpresaSeleccionadaID)
        filtroPrincipal.AddWithAnd(New FieldLikePredicate(ProveedorFields.Nifproveedor, strNif))
        filtroPrincipal.AddWithAnd(New FieldLikePredicate(ProveedorFields.CodigoProveedor, strCodigo))
        
        colProveedor = New ProveedorCollection
        colProveedor.GetMulti(filtroPrincipal, 1)
        If colProveedor.Count > 0 Then
            proveedor = colProveedor(0)
        End If
        
        Return proveedor
    End Function
    
    ''' <summary>
    ''' Returns True when no supplier of the company has exactly this name. When editing, pass the
    ''' supplier's own ID as iNombreDueno so its current name is not counted. For example, passing
    ''' 15 ignores supplier 15's row, and the default -1 checks every supplier.
    ''' </summary>
    Public Shared Function VerificaProveedorNombreUnico(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal strNombre As String, Optional ByVal iNombreDueno As Integer = -1) As Boolean
        Dim colProveedor As ProveedorCollection = Nothing
        Dim filtroPrincipal As IPredicateExpression = Nothing
        
        filtroPrincipal = New PredicateExpression
        filtroPrincipal.Add(ProveedorFields.NombreProveedor = strNombre)
        filtroPrincipal.AddWithAnd(ProveedorFields.Idempresa = iActualEmpresaSeleccionadaID)
        ' Only IDs of 0 or more add the exclusion. Any negative value compares against all
        ' suppliers.
        If iNombreDueno >= 0 Then filtroPrincipal.AddWithAnd(ProveedorFields.Idproveedor <> iNombreDueno)
        
        colProveedor = New ProveedorCollection
        colProveedor.GetMulti(filtroPrincipal, 1)
        Return colProveedor.Count = 0
    End Function
    
    ''' <summary>
    ''' Same pattern as the name check, applied to an exact match on NIF.
    ''' </summary>
    Public Shared Function VerificaProveedorNIFUnico(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal strNIF As String, Optional ByVal iNombreDueno As Integer = -1) As Boolean
        Dim colProveedor As ProveedorCollection = Nothing
        Dim filtroPrincipal As IPredicateExpression = Nothing
        
        filtroPrincipal = New PredicateExpression
        filtroPrincipal.Add(ProveedorFields.Nifproveedor = strNIF)
        filtroPrincipal.AddWithAnd(ProveedorFields.Idempresa = iActualEmpresaSeleccionadaID)
        If iNombreDueno >= 0 Then filtroPrincipal.AddWithAnd(ProveedorFields.Idproveedor <> iNombreDueno)
        
        colProveedor = New ProveedorCollection
        colProveedor.GetMulti(filtroPrincipal, 1)
        Return colProveedor.Count = 0
    End Function
    
    ''' <summary>
    ''' Same pattern as the name check, applied to an exact match on the supplier code.
    ''' </summary>
    Public Shared Function VerificaProveedorCodigoUnico(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal strCodigo As String, Optional ByVal iNombreDueno As Integer = -1) As Boolean
        Dim colProveedor As ProveedorCollection = Nothing
        Dim filtroPrincipal As IPredicateExpression = Nothing
        
        filtroPrincipal = New PredicateExpression
        filtroPrincipal.Add(ProveedorFields.CodigoProveedor = strCodigo)
        filtroPrincipal.AddWithAnd(ProveedorFields.Idempresa = iActualEmpresaSeleccionadaID)
        If iNombreDueno >= 0 Then filtroPrincipal.AddWithAnd(ProveedorFields.Idproveedor <> iNombreDueno)
        
        colProveedor = New ProveedorCollection
        colProveedor.GetMulti(filtroPrincipal, 1)
        Return colProveedor.Count = 0
    End Function
    
    ''' <summary>
    ''' An account counts as unique only when no other supplier of the company has it and, unless
    ''' bSkipClienteCheck is True, the client-side check also accepts it.
    ''' </summary>
    Public Shared Function VerificaProveedorCuentaUnico(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal strCuenta As String, Optional ByVal iNombreDueno As Integer = -1, Optional ByVal bSkipClienteCheck As Boolean = False) As Boolean
        Dim bResult As Boolean = False
        Dim colProveedor As ProveedorCollection = Nothing
        Dim filtroPrincipal As IPredicateExpression = Nothing
        
        filtroPrincipal = New PredicateExpression
        filtroPrincipal.Add(ProveedorFields.CuentaProveedor = strCuenta)
        filtroPrincipal.AddWithAnd(ProveedorFields.Idempresa = iActualEmpresaSeleccionadaID)
        If iNombreDueno >= 0 Then filtroPrincipal.AddWithAnd(ProveedorFields.Idproveedor <> iNombreDueno)
        
        colProveedor = New ProveedorCollection
        colProveedor.GetMulti(filtroPrincipal, 1)
        If colProveedor.Count = 0 Then
            If Not bSkipClienteCheck Then
                ' The client check runs with -1, so no client is excluded from it. It also
                ' receives True as its last argument. Passing bSkipClienteCheck = True here gives
                ' True as soon as no supplier conflict exists.
                bResult = SoporteClientes.VerificaClienteCuentaUnico(iActualEmpresaSeleccionadaID, strCuenta, -1, True)
            Else
                bResult = True
            End If
        Else
            bResult = False
        End If
        Return bResult
    End Function
    
    ''' <summary>
    ''' Inserts a new supplier and its user-field rows. When trans is Nothing, the method owns the
    ''' transaction. When a transaction is passed in, committing, rolling back and disposing it are
    ''' left to the caller.
    ''' </summary>
    Public Shared Sub AgregarProveedor(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal proveedor As ProveedorEntity, Optional ByVal trans As Transaction = Nothing)
        Dim bCommitInside As Boolean = False
        
        If trans Is Nothing Then
            trans = New Transaction(IsolationLevel.ReadCommitted, "AgregarProveedor")
            bCommitInside = True
        Else
            bCommitInside = False
        End If
        
        Try
            ' Adding the entity to the transaction before Save makes the insert part of it, so a
            ' later failure can roll it back.
            trans.Add(proveedor)
            
            ' These values override anything the caller set. The supplier is stored as not
            ' deleted, with fixed starting values of 3 and 30, and it belongs to the given
            ' company.
            proveedor.EsBorradoProveedor = False
            proveedor.UltimoUsadoNroApuntesProveedor = 3
            proveedor.UltimoUsadoFrequenciaProveedor = 30
            proveedor.Idempresa = iActualEmpresaSeleccionadaID
            proveedor.Save()
            
            ' The supplier row is saved before its user-field collection. The collection is
            ' enlisted in the same transaction so both writes commit or roll back together.
            trans.Add(proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False))
            proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False).SaveMulti()
            
            If bCommitInside Then trans.Commit()
            
        Catch ex As Exception
            If bCommitInside Then trans.Rollback()
            Throw New System.Exception(ex.Message, ex.InnerException)
        Finally
            If bCommitInside Then trans.Dispose()
        End Try
    End Sub
    
    ''' <summary>
    ''' Unlike AgregarProveedor, this sets no company, deleted flag or defaults, so the entity must
    ''' arrive fully filled in. It never commits, so the caller must supply and finish the
    ''' transaction.
    ''' </summary>
    Public Shared Sub AgregarProveedorParaImportacion(ByVal proveedor As ProveedorEntity, ByVal trans As Transaction)
        Try
            trans.Add(proveedor)
            proveedor.Save()
            
            trans.Add(proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False))
            proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False).SaveMulti()
        Catch exSQL As Exception
            Throw New System.Exception(exSQL.Message, exSQL.InnerException)
        End Try
    End Sub
    
    ''' <summary>
    ''' Saves changes to an existing supplier. Setting bActualizarUsuarioCampos to False leaves the
    ''' user-field rows untouched. Transaction ownership follows the same rule as AgregarProveedor.
    ''' </summary>
    Public Shared Sub EditarProveedor(ByVal proveedor As ProveedorEntity, Optional ByVal bActualizarUsuarioCampos As Boolean = True, Optional ByVal trans As Transaction = Nothing)
        Dim bCommitInside As Boolean = False
        
        If trans Is Nothing Then
            trans = New Transaction(IsolationLevel.ReadCommitted, "EditarProveedor")
            bCommitInside = True
        Else
            bCommitInside = False
        End If

        Try
            trans.Add(proveedor)
            proveedor.Save()
            
            If bActualizarUsuarioCampos Then
                trans.Add(proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False))
                proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False).SaveMulti()
            End If
            
            If bCommitInside Then trans.Commit()
            
        Catch ex As Exception
            If bCommitInside Then trans.Rollback()
            Throw New System.Exception(ex.Message, ex.InnerException)
        Finally
            If bCommitInside Then trans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletion always runs in a transaction created here, even if the caller has one open. The
    ''' stored procedure receives the supplier ID, False and the bElimnarLogs flag.
    ''' </summary>
    Public Shared Sub EliminarProveedor(ByVal proveedor As ProveedorEntity, ByVal bElimnarLogs As Boolean)
        Dim trans As Transaction = Nothing
        
        trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarProveedor")
        Try
            ActionProcedures.SpEliminarProveedor(proveedor.Idproveedor, False, bElimnarLogs, trans)
            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            Throw New System.Exception(ex.Message, ex.InnerException)
        Finally
            trans.Dispose()
        End Try
    End Sub
    
    ''' <summary>
    ''' Every member is Shared, so an instance holds no state.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
