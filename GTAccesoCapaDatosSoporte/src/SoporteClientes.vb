' Provides stateless, shared data-access routines for a company's client records, built on LLBLGen
' Pro self-servicing entities and collections. Each query starts from a predicate on the company
' ID, can hide soft-deleted clients, and fetches through GetMulti, with lists sorted by name. The
' uniqueness checks fetch at most one clashing row and report True when there is none, and the
' account check also consults suppliers. Writes save the client and then its custom-field rows
' inside a transaction that the caller supplies or that the method creates, commits and disposes
' itself. Deletion goes through a stored procedure in its own transaction.
Imports CysaTo
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses

Public Class SoporteClientes

    ''' <summary>
    ''' Returns the company's clients ordered by name, leaving out soft-deleted ones unless
    ''' bIncluierBorrado is True.
    ''' </summary>
    Public Shared Function ObtenerClientes(iEmpresaID As Integer, Optional bIncluierBorrado As Boolean = False) As ClienteCollection

        Dim ColClientes As ClienteCollection = Nothing
        Dim MiFiltro As IPredicateExpression = Nothing
        Dim ColOrden As ISortExpression = Nothing

        '   Crea el filtro dependiendo del tipo de busqueda
        MiFiltro = New PredicateExpression
        MiFiltro.Add(ClienteFields.Idempresa = iEmpresaID)
        If bIncluierBorrado = False Then MiFiltro.AddWithAnd(ClienteFields.EsBorradoCliente = False)

        '   Ordena por el nombre
        ColOrden = New SortExpression
        ColOrden.Add(New SortClause(ClienteFields.NombreCliente, SortOperator.Ascending))

        '   Pide los datos 
        ColClientes = New ClienteCollection
        ' A maximum item count of 0 sets no row limit, so the whole matching set is loaded.
        ColClientes.GetMulti(MiFiltro, 0, ColOrden)

        Return ColClientes

    End Function

    ''' <summary>
    ''' Searches in two stages: built-in criteria become SQL LIKE conditions, then custom-field
    ''' criteria are applied in memory to the clients already loaded. Dictionary keys that match
    ''' neither kind of criterion are ignored.
    ''' </summary>
    Public Shared Function ObtenerClientes(iEmpresaID As Integer,
                                           dicCriterioBusqueda As Dictionary(Of String, Object),
                                          Optional bIncluirEliminados As Boolean = False) As ClienteCollection

        Dim ColClientes As ClienteCollection = Nothing
        Dim MiFiltro As IPredicateExpression = Nothing
        Dim ColOrden As ISortExpression = Nothing
        Dim ClienteTMP As ClienteEntity = Nothing
        Dim strCampoPerso As String
        Dim ucc As UsuarioCamposClienteMasterClienteEntity
        Dim bAccept As Boolean
        Dim colFiltrados As ClienteCollection

        bAccept = False
        strCampoPerso = String.Empty
        '   Crea el filtro dependiendo del tipo de busqueda
        MiFiltro = New PredicateExpression
        MiFiltro.Add(ClienteFields.Idempresa = iEmpresaID)
        If bIncluirEliminados = False Then MiFiltro.Add(ClienteFields.EsBorradoCliente = False)

        ' Each built-in criterion that is present matches anywhere in its field: a name value of
        ' "ana" becomes the pattern %ana%, which finds "Mariana" as well as "Ana".
        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaCliente.NombreCliente) Then
            If MiFiltro.Count = 0 Then
                MiFiltro.Add(New FieldLikePredicate(ClienteFields.NombreCliente, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaCliente.NombreCliente)) & "%"))
            Else
                MiFiltro.AddWithAnd(New FieldLikePredicate(ClienteFields.NombreCliente, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaCliente.NombreCliente)) & "%"))
            End If
        End If
        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaCliente.CodigoCliente) Then
            If MiFiltro.Count = 0 Then
                MiFiltro.Add(New FieldLikePredicate(ClienteFields.CodigoCliente, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaCliente.CodigoCliente)) & "%"))
            Else
                MiFiltro.AddWithAnd(New FieldLikePredicate(ClienteFields.CodigoCliente, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaCliente.CodigoCliente)) & "%"))
            End If
        End If
        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaCliente.NIFCliente) Then
            If MiFiltro.Count = 0 Then
                MiFiltro.Add(New FieldLikePredicate(ClienteFields.Nifcliente, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaCliente.NIFCliente)) & "%"))
            Else
                MiFiltro.AddWithAnd(New FieldLikePredicate(ClienteFields.Nifcliente, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaCliente.NIFCliente)) & "%"))
            End If
        End If
        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaCliente.CuentaCliente) Then
            If MiFiltro.Count = 0 Then
                MiFiltro.Add(New FieldLikePredicate(ClienteFields.CuentaCliente, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaCliente.CodigoCliente)) & "%"))
            Else
                MiFiltro.AddWithAnd(New FieldLikePredicate(ClienteFields.CuentaCliente, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaCliente.CuentaCliente)) & "%"))
            End If
        End If
        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaCliente.NotasCliente) Then
            If MiFiltro.Count = 0 Then
                MiFiltro.Add(New FieldLikePredicate(ClienteFields.NotasCliente, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaCliente.NotasCliente)) & "%"))
            Else
                MiFiltro.AddWithAnd(New FieldLikePredicate(ClienteFields.NotasCliente, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaCliente.NotasCliente)) & "%"))
            End If
        End If

        '   Ordena por el nombre
        ColOrden = New SortExpression
        ColOrden.Add(New SortClause(ClienteFields.NombreCliente, SortOperator.Ascending))

        '   Pide los datos 
        ColClientes = New ClienteCollection
        ColClientes.GetMulti(MiFiltro, 0, ColOrden)

        '  Despues filtrar por campos personalizados
        colFiltrados = New ClienteCollection

        ' Clients arrive sorted by name and are copied in that order, so the filtered result keeps
        ' the ordering.
        For Each MyCliente As ClienteEntity In ColClientes
            bAccept = True

            ' Only the custom-field rows the client actually has are tested, so a client with no
            ' value for a requested custom field is still accepted. The first mismatch rejects the
            ' client and ends the inner loop.
            For Each ucc In MyCliente.MultiUsuarioCamposClienteMasterCliente
                ' The lookup key is CampoUsuario, then "S", then the master field's sequence
                ' number, so callers must build custom-field criterion keys the same way.
                strCampoPerso = enDBCriterioBusquedaCliente.CampoUsuario & "S" & ucc.SingleUsuarioCamposClienteMaster.SecuenciaUsuarioCamposClienteMaster.ToString
                If dicCriterioBusqueda.ContainsKey(strCampoPerso) Then
                    ' The test is a case-insensitive substring match: criterion "abc" against
                    ' value "xAbCy" compares "XABCY" with "ABC", which matches, so the client
                    ' passes this field.
                    If ucc.ValorUsuarioCamposClienteMasterCliente.ToUpper.Contains(CStr(dicCriterioBusqueda(strCampoPerso)).ToUpper) = False Then
                        bAccept = False
                        Exit For
                    End If
                End If
            Next

            If bAccept Then
                colFiltrados.Add(MyCliente)
            End If
        Next

        Return colFiltrados

    End Function

    ''' <summary>
    ''' With LLBLGen self-servicing, this primary-key constructor fetches the row. The method always
    ''' returns a new entity and never Nothing.
    ''' </summary>
    Public Shared Function ObtenerCliente(iIDCliente As Integer) As ClienteEntity

        Dim ClienteTMP As ClienteEntity = Nothing

        ClienteTMP = New ClienteEntity(iIDCliente)

        Return ClienteTMP

    End Function

    Public Shared Function ObtenerClienteIdPorCodigo(iActualEmpresaSeleccionadaID As Integer, strCodigo As String) As Integer

        Dim ColClientes As ClienteCollection = Nothing
        Dim MiFiltro As IPredicateExpression = Nothing
        Dim iIDCliente As Integer = -1

        '   Crea el filtro dependiendo del tipo de busqueda
        MiFiltro = New PredicateExpression
        ' The first matching code of the company is returned, or -1 when none matches; the code
        ' is used as a LIKE pattern, so % and _ in it act as wildcards.
        MiFiltro.Add(ClienteFields.Idempresa = iActualEmpresaSeleccionadaID)
        MiFiltro.AddWithAnd(New FieldLikePredicate(ClienteFields.CodigoCliente, strCodigo))

        '   Pide los datos 
        ColClientes = New ClienteCollection
        ' At most one row is read, so with duplicate codes in the company the one returned
        ' depends on the database's order.
        ColClientes.GetMulti(MiFiltro, 1)

        If ColClientes.Count > 0 Then
            iIDCliente = (ColClientes(0)).Idcliente
        Else
            iIDCliente = -1
        End If

        Return iIDCliente

    End Function

    ''' <summary>
    ''' Returns the first client of the company whose NIF and code both match the given LIKE
    ''' patterns, or Nothing when none does. No % is added, so plain values must match exactly apart
    ''' from any wildcards they contain.
    ''' </summary>
    Public Shared Function ObtenerClientePorNifYCodigo(iActualEmpresaSeleccionadaID As Integer, strNif As String, strCodigo As String) As ClienteEntity

        Dim ColClientes As ClienteCollection = Nothing
        Dim MiFiltro As IPredicateExpression = Nothing
        Dim ClienteTMP As ClienteEntity = Nothing

        '   Crea el filtro dependiendo del tipo de busqueda
        MiFiltro = New PredicateExpression
        MiFiltro.Add(ClienteFields.Idempresa = iActualEmpresaSeleccionadaID)
        MiFiltro.AddWithAnd(New FieldLikePredicate(ClienteFields.Nifcliente, strNif))
        MiFiltro.AddWithAnd(New FieldLikePredicate(ClienteFields.CodigoCliente, strCodigo))

        '   Pide los datos 
        ColClientes = New ClienteCollection
        ColClientes.GetMulti(MiFiltro, 1)

        If ColClientes.Count > 0 Then
            ClienteTMP = (ColClientes(0))
        End If

        Return ClienteTMP

    End Function

    ''' <summary>
    ''' Returns True when no other client of the company has exactly this name. When editing, pass
    ''' the client's own ID in iNombreDueno: if client 7 keeps its current name, row 7 is excluded
    ''' and the check passes. The default of -1 excludes nobody, which suits a new client.
    ''' </summary>
    Public Shared Function VerificaClienteNombreUnico(iActualEmpresaSeleccionadaID As Integer, strNombre As String, Optional iNombreDueno As Integer = -1) As Boolean

        Dim ColClientes As ClienteCollection = Nothing
        Dim MiFiltro As IPredicateExpression = Nothing


        '   Crea el filtro 
        MiFiltro = New PredicateExpression
        MiFiltro.Add(ClienteFields.NombreCliente = strNombre)
        MiFiltro.AddWithAnd(ClienteFields.Idempresa = iActualEmpresaSeleccionadaID)

        If iNombreDueno >= 0 Then
            MiFiltro.AddWithAnd(ClienteFields.Idcliente <> iNombreDueno)
        End If

        '   Pide los datos 
        ColClientes = New ClienteCollection
        ' Fetching a single row is enough to prove that a clash exists.
        ColClientes.GetMulti(MiFiltro, 1)

        Return ColClientes.Count = 0

    End Function

    ''' <summary>
    ''' Follows the same pattern as the name check, comparing the NIF by equality.
    ''' </summary>
    Public Shared Function VerificaClienteNIFUnico(iActualEmpresaSeleccionadaID As Integer, strNIF As String, Optional iNombreDueno As Integer = -1) As Boolean

        Dim ColClientes As ClienteCollection = Nothing
        Dim MiFiltro As IPredicateExpression = Nothing


        '   Crea el filtro 
        MiFiltro = New PredicateExpression
        MiFiltro.Add(ClienteFields.Nifcliente = strNIF)
        MiFiltro.AddWithAnd(ClienteFields.Idempresa = iActualEmpresaSeleccionadaID)

        If iNombreDueno >= 0 Then
            MiFiltro.AddWithAnd(ClienteFields.Idcliente <> iNombreDueno)
        End If

        '   Pide los datos 
        ColClientes = New ClienteCollection
        ColClientes.GetMulti(MiFiltro, 1)

        Return ColClientes.Count = 0

    End Function

    ''' <summary>
    ''' Follows the same pattern for the client code. Unlike ObtenerClienteIdPorCodigo, it compares
    ''' by equality, so % and _ are literal characters here.
    ''' </summary>
    Public Shared Function VerificaClienteCodigoUnico(iActualEmpresaSeleccionadaID As Integer, strCodigo As String, Optional iNombreDueno As Integer = -1) As Boolean

        Dim ColClientes As ClienteCollection = Nothing
        Dim MiFiltro As IPredicateExpression = Nothing


        '   Crea el filtro 
        MiFiltro = New PredicateExpression
        MiFiltro.Add(ClienteFields.CodigoCliente = strCodigo)
        MiFiltro.AddWithAnd(ClienteFields.Idempresa = iActualEmpresaSeleccionadaID)

        If iNombreDueno >= 0 Then
            MiFiltro.AddWithAnd(ClienteFields.Idcliente <> iNombreDueno)
        End If

        '   Pide los datos 
        ColClientes = New ClienteCollection
        ColClientes.GetMulti(MiFiltro, 1)

        Return ColClientes.Count = 0

    End Function

    ''' <summary>
    ''' The account counts as unique only if no other client of the company uses it and, unless
    ''' bSkipProveedorCheck is True, the supplier check also accepts it. A clash among clients
    ''' returns False without querying suppliers.
    ''' </summary>
    Public Shared Function VerificaClienteCuentaUnico(iActualEmpresaSeleccionadaID As Integer, strCuenta As String, Optional iNombreDueno As Integer = -1, Optional bSkipProveedorCheck As Boolean = False) As Boolean

        Dim bOk As Boolean = False
        Dim ColClientes As ClienteCollection = Nothing
        Dim MiFiltro As IPredicateExpression = Nothing

        bOk = False

        '   Crea el filtro 
        MiFiltro = New PredicateExpression
        MiFiltro.Add(ClienteFields.CuentaCliente = strCuenta)
        MiFiltro.AddWithAnd(ClienteFields.Idempresa = iActualEmpresaSeleccionadaID)

        If iNombreDueno >= 0 Then
            MiFiltro.AddWithAnd(ClienteFields.Idcliente <> iNombreDueno)
        End If

        '   Pide los datos 
        ColClientes = New ClienteCollection
        ColClientes.GetMulti(MiFiltro, 1)

        If ColClientes.Count = 0 Then
            '   Tambien hay que verificar que el numero de cuenta auxiliar no coincida con un numero de proveedor
            '   porque se pueden juntar al generar el sistema contable
            If bSkipProveedorCheck = False Then
                bOk = SoporteProveedores.VerificaProveedorCuentaUnico(iActualEmpresaSeleccionadaID, strCuenta, -1, True)
            Else
                bOk = True
            End If

        Else
            bOk = False
        End If

        Return bOk

    End Function


    ''' <summary>
    ''' Inserts a new client together with its custom-field rows. When trans is Nothing, the method
    ''' owns a transaction that it commits, rolls back on error and disposes. A supplied transaction
    ''' is only enlisted, and commit, rollback and disposal are left to the caller.
    ''' </summary>
    Public Shared Sub AgregarCliente(iActualEmpresaSeleccionadaID As Integer, cliente As ClienteEntity, Optional trans As HelperClasses.Transaction = Nothing)

        Dim bGeneroTransaccion As Boolean = False

        If trans Is Nothing Then
            trans = New Transaction(IsolationLevel.ReadCommitted, "AgregarCliente")
            bGeneroTransaccion = True
        Else
            bGeneroTransaccion = False
        End If
        Try
            trans.Add(cliente)
            ' These defaults overwrite whatever the caller set on the entity, and the company ID
            ' comes from the parameter: every new client starts as not deleted, with 3 and 30 in
            ' its last-used fields.
            cliente.EsBorradoCliente = False
            cliente.UltimoUsadoNroApuntesCliente = 3
            cliente.UltimoUsadoFrequenciaCliente = 30
            cliente.Idempresa = iActualEmpresaSeleccionadaID

            ' The client row is saved before the custom-field rows that belong to it. Both are
            ' enlisted in the transaction first, so rolling the transaction back undoes either
            ' save.
            cliente.Save()

            trans.Add(cliente.MultiUsuarioCamposClienteMasterCliente)
            cliente.MultiUsuarioCamposClienteMasterCliente.SaveMulti()

            If bGeneroTransaccion Then trans.Commit()

        Catch ex As Exception
            If bGeneroTransaccion Then trans.Rollback()
            ' Callers receive a plain Exception carrying the original message and inner exception,
            ' not the original exception object or its type.
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If bGeneroTransaccion Then trans.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' The import variant needs a transaction from the caller and never commits or rolls it back.
    ''' It sets no defaults, keeping whatever company, deletion flag and last-used values the entity
    ''' already holds.
    ''' </summary>
    Public Shared Sub AgregarClienteParaImportacion(cliente As ClienteEntity, trans As HelperClasses.Transaction)

        Try
            trans.Add(cliente)

            cliente.Save()

            trans.Add(cliente.MultiUsuarioCamposClienteMasterCliente)
            cliente.MultiUsuarioCamposClienteMasterCliente.SaveMulti()

        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try


    End Sub

    ''' <summary>
    ''' Updates an existing client under the same transaction-ownership rule as AgregarCliente. Pass
    ''' False for bActualizarUsuarioCampos to save only the client row and leave its custom-field
    ''' rows untouched.
    ''' </summary>
    Public Shared Sub EditarCliente(cliente As ClienteEntity, Optional bActualizarUsuarioCampos As Boolean = True, Optional trans As HelperClasses.Transaction = Nothing)

        Dim bGeneroTransaccion As Boolean = False

        If trans Is Nothing Then
            trans = New Transaction(IsolationLevel.ReadCommitted, "EditarCliente")
            bGeneroTransaccion = True
        Else
            bGeneroTransaccion = False
        End If
        Try
            trans.Add(cliente)

            cliente.Save()

            If bActualizarUsuarioCampos Then
                trans.Add(cliente.MultiUsuarioCamposClienteMasterCliente)
                cliente.MultiUsuarioCamposClienteMasterCliente.SaveMulti()
            End If

            If bGeneroTransaccion Then trans.Commit()

        Catch ex As Exception
            If bGeneroTransaccion Then trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If bGeneroTransaccion Then trans.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' The stored procedure does all the deleting, always inside a transaction this method creates,
    ''' since no transaction parameter is accepted. bEliminarLogs is passed through to the procedure
    ''' unchanged.
    ''' </summary>
    Public Shared Sub EliminarCliente(cliente As ClienteEntity, bEliminarLogs As Boolean)


        Dim trans As HelperClasses.Transaction = Nothing

        trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarCliente")

        Try

            CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpEliminarCliente(cliente.Idcliente, False, bEliminarLogs, trans)
            trans.Commit()

        Catch ex As Exception
            trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            trans.Dispose()
        End Try


    End Sub

End Class
