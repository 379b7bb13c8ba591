' Provides shared data-access helpers for companies (Empresa), company groups and their users,
' built on LLBLGen self-servicing entity and collection classes and stored procedure callers. Read
' methods fetch rows with predicates and sort clauses, then often filter in memory by walking
' lazily loaded relations such as company-user links, which costs a query per entity visited.
' Write methods share one transaction rule: they use the caller's Transaction if one is given, and
' otherwise create their own and own its commit, rollback and disposal, so several calls can be
' combined in one outer transaction. Logo helpers convert between stored bytes and Image and fall
' back to a bundled default.
Imports System.Drawing
Imports MitaVo
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.StoredProcedureCallerClasses


''' <summary>
''' All members are Shared and hold no state between calls; database access goes through the entity
''' and collection classes or through ActionProcedures and RetrievalProcedures.
''' </summary>
Public Class SoporteEmpresas

    ''' <summary>
    ''' Returns companies sorted by name in three modes. With bIncluirEmpresaInactivo True, every
    ''' company is returned. With it False and a negative user id, only active companies are
    ''' fetched. With it False and a user id of 0 or more, all companies are fetched and then
    ''' filtered in memory: active ones pass, and an inactive one passes only if that user has an
    ''' EmpresaUsuario link marked as administrator. Example: user 5 administers inactive company B
    ''' and is a plain member of inactive company C, so B is kept and C is dropped.
    ''' </summary>
    Public Shared Function ObtenerEmpresas(ByVal bIncluirEmpresaInactivo As Boolean, Optional ByVal iIncluirEmpresaInactivoParaEsteUsuario As Integer = -1) As EmpresaCollection
        Dim cEmpresasActivas As New EmpresaCollection
        Dim cEmpresas As New EmpresaCollection
        Dim empresa As New EmpresaEntity
        Dim empresaUsuarios As New EmpresaUsuarioEntity
        Dim predicados As IPredicateExpression
        Dim iSortExpression As ISortExpression = Nothing
        Dim bTieneUsuarioActivo As Boolean


        predicados = Nothing
        bTieneUsuarioActivo = False

        predicados = New PredicateExpression

        ' The database filter applies only in the no-user mode; in the user mode inactive rows
        ' must be loaded so their administrator links can be checked below.
        If Not bIncluirEmpresaInactivo And iIncluirEmpresaInactivoParaEsteUsuario < 0 Then
            predicados.Add(New FieldCompareValuePredicate(EmpresaFields.EsActivoEmpresa, ComparisonOperator.Equal, True))
        End If

        iSortExpression = New SortExpression()
        iSortExpression.Add(New SortClause(EmpresaFields.NombreEmpresa, SortOperator.Ascending))

        cEmpresasActivas = New EmpresaCollection()
        ' A maxItems of 0 means no row limit, so the whole filtered table is read.
        cEmpresasActivas.GetMulti(predicados, 0, iSortExpression)



        'We need to verify that if it is inactive, that this user can actually see
        If Not bIncluirEmpresaInactivo And iIncluirEmpresaInactivoParaEsteUsuario >= 0 Then
            cEmpresas = New EmpresaCollection()
            For Each empresa In cEmpresasActivas
                If empresa.EsActivoEmpresa Then
                    cEmpresas.Add(empresa)
                Else
                    bTieneUsuarioActivo = False
                    ' Each inactive company lazily loads its user links here, one query per
                    ' inactive company.
                    For Each empresaUsuarios In empresa.MultiEmpresaUsuario()
                        If empresaUsuarios.Idusuario = iIncluirEmpresaInactivoParaEsteUsuario And _
                           empresaUsuarios.EsEmpresaAdministrador Then
                            bTieneUsuarioActivo = True
                            Exit For
                        End If
                    Next
                    If bTieneUsuarioActivo Then
                        cEmpresas.Add(empresa)
                    End If
                End If
            Next
        Else
            ' When inactive companies were requested, or only active ones were fetched, the
            ' fetched collection is already the result.
            cEmpresas = cEmpresasActivas
        End If


        Return cEmpresas

    End Function

    ''' <summary>
    ''' Starts from ObtenerEmpresas in user mode, then keeps companies with no group link
    ''' (MultiGrupoEmpresaEmpresa empty) that this user is linked to through EmpresaUsuario. Active
    ''' companies the user has no link to are dropped here, and inactive ones only reach this point
    ''' if the user is their administrator.
    ''' </summary>
    Public Shared Function ObtenerEmpresasSinGrupo(ByVal iIdUsuario As Integer) As EmpresaCollection
        Dim cEmpresas As EmpresaCollection = Nothing
        Dim cEmpresasSinGrupo As EmpresaCollection = Nothing
        Dim empresa As EmpresaEntity = Nothing
        Dim usuario As UsuarioEntity = Nothing
        Dim bExisteUsuario As Boolean = False

        bExisteUsuario = False

        cEmpresas = ObtenerEmpresas(False, iIdUsuario)

        cEmpresasSinGrupo = New EmpresaCollection
        'We have the empresas for this user, we need to check if it has grupo
        For Each empresa In cEmpresas
            ' Group links and, for ungrouped companies, linked users are loaded lazily; Exit For
            ' stops at the first matching user so a company is added at most once.
            If empresa.MultiGrupoEmpresaEmpresa.Count = 0 Then
                For Each usuario In empresa.MultiUsuarioCollectionViaEmpresaUsuario()
                    If usuario.Idusuario = iIdUsuario Then
                        cEmpresasSinGrupo.Add(empresa)
                        Exit For
                    End If
                Next
            End If
        Next

        Return cEmpresasSinGrupo

    End Function

    ''' <summary>
    ''' Every company group, sorted by name with no filter; ObtenerEmpresaGrupos returns the same
    ''' result.
    ''' </summary>
    Public Shared Function ObtenerGruposEmpresas() As GrupoEmpresaCollection

        Dim cGrupoEmpresas As GrupoEmpresaCollection = New GrupoEmpresaCollection
        Dim iSortExpression As ISortExpression = Nothing

        iSortExpression = New SortExpression()
        iSortExpression.Add(New SortClause(GrupoEmpresaFields.NombreGrupoEmpresa, SortOperator.Ascending))
        cGrupoEmpresas = New GrupoEmpresaCollection()
        cGrupoEmpresas.GetMulti(Nothing, 0, iSortExpression)

        Return cGrupoEmpresas

    End Function

    ''' <summary>
    ''' Keeps a group when at least one of its active companies has the given user among its linked
    ''' users. Inactive companies in a group are ignored, so a group whose only tie to the user is
    ''' through an inactive company is left out.
    ''' </summary>
    Public Shared Function ObtenerGruposEmpresasTieneEmpresasParaUsuario(ByVal iIDUsuario As Integer) As GrupoEmpresaCollection

        Dim cGrupoEmpresas As GrupoEmpresaCollection = Nothing
        Dim cGrupoEmpresasSalida As GrupoEmpresaCollection = Nothing
        Dim grupoEmpresaEntity As GrupoEmpresaEntity = Nothing
        Dim empresaEntity As EmpresaEntity = Nothing
        Dim usuario As UsuarioEntity = Nothing

        Dim bAddGrupo As Boolean = False
        Dim iSortExpression As ISortExpression = Nothing

        bAddGrupo = False

        iSortExpression = New SortExpression()
        iSortExpression.Add(New SortClause(GrupoEmpresaFields.NombreGrupoEmpresa, SortOperator.Ascending))
        cGrupoEmpresas = New GrupoEmpresaCollection()
        cGrupoEmpresas.GetMulti(Nothing, 0, iSortExpression)

        cGrupoEmpresasSalida = New GrupoEmpresaCollection

        For Each grupoEmpresaEntity In cGrupoEmpresas

            ' Reset for each group so a match in one group does not carry into the next.
            bAddGrupo = False
            For Each empresaEntity In grupoEmpresaEntity.MultiEmpresaCollectionViaGrupoEmpresaEmpresa
                If empresaEntity.EsActivoEmpresa Then
                    For Each usuario In empresaEntity.MultiUsuarioCollectionViaEmpresaUsuario
                        If usuario.Idusuario = iIDUsuario Then
                            bAddGrupo = True
                            Exit For
                        End If
                    Next
                    ' Once a match is found the remaining companies of the group are skipped, and
                    ' the flag is tested again below to add the group once.
                    If bAddGrupo Then
                        Exit For
                    End If
                End If
            Next

            If bAddGrupo Then
                cGrupoEmpresasSalida.Add(grupoEmpresaEntity)
            End If

        Next


        Return cGrupoEmpresasSalida

    End Function

    ''' <summary>
    ''' Returns users, sorted by name, who belong to at least one user group that grants the
    ''' permission whose id is 7. Deleted users are excluded unless bIncluirEliminados is True. Each
    ''' user's groups and each group's permissions are loaded lazily, so the number of queries grows
    ''' with users times groups.
    ''' </summary>
    Public Shared Function ObtenerUsuariosTienePermisoEditarEmpresa(Optional ByVal bIncluirEliminados As Boolean = False) As UsuarioCollection
        Dim bExisteUsuarioPermiso As Boolean
        Dim cUsuarios As UsuarioCollection = Nothing
        Dim cUsuariosPermiso As UsuarioCollection = Nothing
        Dim predicados As IPredicateExpression = Nothing
        Dim iSortExpression As ISortExpression = Nothing
        Dim usuarioEntity As UsuarioEntity = Nothing
        Dim usuarioGrupoEntity As UsuarioGrupoEntity = Nothing
        Dim usuarioPermisoEntity As UsuarioPermisoEntity = Nothing

        bExisteUsuarioPermiso = False

        predicados = Nothing
        iSortExpression = Nothing
        predicados = New PredicateExpression
        If Not bIncluirEliminados Then
            predicados.Add(New FieldCompareValuePredicate(UsuarioFields.EsBorradoUsuario, ComparisonOperator.Equal, False))
        End If

        iSortExpression = New SortExpression()
        iSortExpression.Add(New SortClause(UsuarioFields.NombreUsuario, SortOperator.Ascending))

        cUsuarios = New UsuarioCollection()
        cUsuarios.GetMulti(predicados, 0, iSortExpression)


        cUsuariosPermiso = New UsuarioCollection

        For Each usuarioEntity In cUsuarios

            bExisteUsuarioPermiso = False
            For Each usuarioGrupoEntity In usuarioEntity.MultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo
                For Each usuarioPermisoEntity In usuarioGrupoEntity.MultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso
                    If usuarioPermisoEntity.IdusuarioPermiso = 7 Then
                        bExisteUsuarioPermiso = True
                        Exit For
                    End If
                Next
                ' Breaks the outer group loop as well once the inner loop has found the
                ' permission.
                If bExisteUsuarioPermiso Then
                    Exit For
                End If
            Next

            If bExisteUsuarioPermiso Then
                cUsuariosPermiso.Add(usuarioEntity)
            End If

        Next

        Return cUsuariosPermiso

    End Function

    ''' <summary>
    ''' True when no other company already uses strNombre. Passing the id of the company being
    ''' edited as iNombreDueno excludes that row, so keeping a company's own name is not reported as
    ''' a clash. Example: company 12 is named X; checking X with 12 returns True, checking X with -1
    ''' returns False.
    ''' </summary>
    Public Shared Function VerificaEmpresaNombreUnico(ByVal strNombre As String, Optional ByVal iNombreDueno As Integer = -1) As Boolean
        Dim cEmpresas As EmpresaCollection = Nothing
        Dim predicados As IPredicateExpression = Nothing

        predicados = New PredicateExpression
        predicados.Add(New FieldCompareValuePredicate(EmpresaFields.NombreEmpresa, ComparisonOperator.Equal, strNombre))

        If iNombreDueno >= 0 Then
            predicados.AddWithAnd(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.NotEqual, iNombreDueno))
        End If

        cEmpresas = New EmpresaCollection()
        ' A limit of 1 row is enough, because only whether any match exists matters.
        cEmpresas.GetMulti(predicados, 1)


        Return cEmpresas.Count = 0

    End Function

    ''' <summary>
    ''' Same check as VerificaEmpresaNombreUnico but on the NIF field, with the same exclusion of
    ''' the company passed as iNombreDueno.
    ''' </summary>
    Public Shared Function VerificaEmpresaNIFUnico(ByVal strNIF As String, Optional ByVal iNombreDueno As Integer = -1) As Boolean
        Dim cEmpresas As EmpresaCollection = Nothing
        Dim predicados As IPredicateExpression = Nothing

        predicados = New PredicateExpression
        predicados.Add(New FieldCompareValuePredicate(EmpresaFields.Nifempresa, ComparisonOperator.Equal, strNIF))

        If iNombreDueno >= 0 Then
            predicados.AddWithAnd(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.NotEqual, iNombreDueno))
        End If
        cEmpresas = New EmpresaCollection()
        cEmpresas.GetMulti(predicados, 1)

        Return cEmpresas.Count = 0

    End Function

    ''' <summary>
    ''' Inserts a company together with its group links, user links and custom-field rows. When
    ''' trans is Nothing the method creates, commits, rolls back and disposes its own transaction;
    ''' when the caller passes one, the caller keeps all of that, so this work can join a larger
    ''' unit.
    ''' </summary>
    Public Shared Sub AgregarEmpresa(ByVal empresa As EmpresaEntity, Optional ByVal trans As Transaction = Nothing)
        Dim bCreatedTransaction As Boolean = False

        Try
            If trans Is Nothing Then
                ' Creating the transaction inside Try means a failure here leaves
                ' bCreatedTransaction False, so Catch and Finally do not touch a transaction that
                ' was never created.
                trans = New Transaction(System.Data.IsolationLevel.ReadCommitted, "AgregarEmpresa")
                bCreatedTransaction = True
            Else
                bCreatedTransaction = False
            End If


            ' Each entity or collection is added to the transaction before it is saved so its
            ' statements run on that transaction. The company is saved first so the related rows
            ' saved next have a company row to point to.
            trans.Add(empresa)
            empresa.Save()

            trans.Add(empresa.MultiGrupoEmpresaEmpresa)
            empresa.MultiGrupoEmpresaEmpresa.SaveMulti()

            trans.Add(empresa.MultiEmpresaUsuario)
            empresa.MultiEmpresaUsuario.SaveMulti()

            trans.Add(empresa.MultiUsuarioCamposEmpresaMasterEmpresa)
            empresa.MultiUsuarioCamposEmpresaMasterEmpresa.SaveMulti()

            If bCreatedTransaction Then
                trans.Commit()
            End If

        Catch ex As Exception
            If bCreatedTransaction Then
                trans.Rollback()
            End If
            ' Callers receive a new plain Exception carrying the original message and inner
            ' exception, not the original exception object or its type.
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If bCreatedTransaction Then
                trans.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Saves an existing company and its related collections, and deletes the group links listed in
    ''' lsDeletedGrupoEmpresa, all in one transaction. The removed links are passed separately
    ''' because they are no longer in the company's collection. Passing Nothing for the list makes
    ''' the For Each throw, which rolls back an owned transaction.
    ''' </summary>
    Public Shared Sub EditarEmpresa(ByVal empresa As EmpresaEntity, ByVal lsDeletedGrupoEmpresa As List(Of GrupoEmpresaEmpresaEntity), Optional ByVal trans As Transaction = Nothing)
        Dim bCreatedTransaction As Boolean = False
        Dim grupoEmpresaEmpresaEntity As GrupoEmpresaEmpresaEntity = Nothing

        ' Here the transaction is created before Try, so a failure while creating it propagates
        ' unchanged instead of going through the Catch.
        If trans Is Nothing Then
            bCreatedTransaction = True
            trans = New Transaction(System.Data.IsolationLevel.ReadCommitted, "EditarEmpresa")
        End If

        Try
            trans.Add(empresa)
            empresa.Save()

            trans.Add(empresa.MultiGrupoEmpresaEmpresa)
            empresa.MultiGrupoEmpresaEmpresa.SaveMulti()

            For Each grupoEmpresaEmpresaEntity In lsDeletedGrupoEmpresa
                trans.Add(grupoEmpresaEmpresaEntity)
                grupoEmpresaEmpresaEntity.Delete()
            Next


            trans.Add(empresa.MultiEmpresaUsuario)
            empresa.MultiEmpresaUsuario.SaveMulti()

            trans.Add(empresa.MultiUsuarioCamposEmpresaMasterEmpresa)
            empresa.MultiUsuarioCamposEmpresaMasterEmpresa.SaveMulti()


            If bCreatedTransaction Then
                trans.Commit()
            End If
        Catch ex As Exception
            If bCreatedTransaction Then
                trans.Rollback()
            End If
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If bCreatedTransaction Then
                trans.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Saves only the company row itself; its related collections are not saved, unlike the
    ''' overload that takes deleted group links.
    ''' </summary>
    Public Shared Sub EditarEmpresa(ByVal empresa As EmpresaEntity, Optional ByVal trans As Transaction = Nothing)
        Dim bCreatedTransaction As Boolean = False

        If trans Is Nothing Then
            bCreatedTransaction = True
            trans = New Transaction(System.Data.IsolationLevel.ReadCommitted, "EditarEmpresa")
        End If


        Try
            trans.Add(empresa)
            empresa.Save()

            If bCreatedTransaction Then
                trans.Commit()
            End If
        Catch ex As Exception
            If bCreatedTransaction Then
                trans.Rollback()
            End If
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If bCreatedTransaction Then
                trans.Dispose()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Runs the stored procedure that repositions a company's initial period with the given dates
    ''' and log-keeping flags, inside the caller's transaction or its own. The method adds no logic
    ''' of its own; how the dates and flags are used is decided by the procedure.
    ''' </summary>
    Public Shared Sub ReposicionarEmpresaPeriodInicial(ByVal iIDEmpresa As Integer, _
                                                       ByVal iIDUsuario As Integer, _
                                                       ByVal dtFechaPeriodoInicialEmpressa As DateTime, _
                                                       ByVal dtFechaPrimerPeriodoPrimerDia As DateTime, _
                                                       ByVal dtFechaUltimoPeriodoUltimoDia As DateTime, _
                                                       ByVal bMantenerLogsParaEliminados As Boolean, _
                                                       ByVal bMantenerLogsParaApuntes As Boolean, _
                                                       ByVal bMantenerLogsParaPlans As Boolean, _
                                                       ByVal bMantenerLogsDiaNoLaborables As Boolean, _
                                                       Optional ByVal trans As Transaction = Nothing)
        Dim bCreatedTransaction As Boolean = False

        If trans Is Nothing Then
            trans = New Transaction(System.Data.IsolationLevel.ReadCommitted, "ReposicionarEmpresaPeriodInicial")
            bCreatedTransaction = True
        End If

        Try

            ActionProcedures.SpReposicionarEmpresaPeriodInicial(iIDEmpresa, _
                                                                iIDUsuario, _
                                                                dtFechaPeriodoInicialEmpressa, _
                                                                dtFechaPrimerPeriodoPrimerDia, _
                                                                dtFechaUltimoPeriodoUltimoDia, _
                                                                bMantenerLogsParaEliminados, _
                                                                bMantenerLogsParaApuntes, _
                                                                bMantenerLogsParaPlans, _
                                                                bMantenerLogsDiaNoLaborables, _
                                                                trans)
            If bCreatedTransaction Then
                trans.Commit()
            End If
        Catch ex As Exception
            If bCreatedTransaction Then
                trans.Rollback()
            End If
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If bCreatedTransaction Then
                trans.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every company group that has no company links and reports their names through
    ''' strEmpresaGrupoEliminado. Example: group A with two links and groups B and C with none gives
    ''' "[B], [C]" and returns True; if every group has links the string is empty and the result is
    ''' False.
    ''' </summary>
    Public Shared Function EliminarEmpresaGrupoNoEnuso(ByRef strEmpresaGrupoEliminado As String, Optional ByVal trans As Transaction = Nothing) As Boolean
        Dim bCreatedTransaction As Boolean = False
        Dim bGrupoDeleted As Boolean = False
        Dim cGrupoEmpresa As GrupoEmpresaCollection = Nothing
        Dim grupoEmpresaEntity As GrupoEmpresaEntity = Nothing

        bGrupoDeleted = False

        If trans Is Nothing Then
            trans = New Transaction(System.Data.IsolationLevel.ReadCommitted, "EliminarEmpresaGrupoNoEnuso")
            bCreatedTransaction = True
        End If

        Try
            cGrupoEmpresa = New GrupoEmpresaCollection()
            ' Passing Nothing as the filter reads every group.
            cGrupoEmpresa.GetMulti(Nothing)
            ' Reset before the loop, so any value the caller passed in is discarded.
            strEmpresaGrupoEliminado = String.Empty

            bGrupoDeleted = False
            For Each grupoEmpresaEntity In cGrupoEmpresa
                If grupoEmpresaEntity.MultiGrupoEmpresaEmpresa.Count = 0 Then
                    ' The first name gets no leading separator; later ones are appended after ",
                    ' ".
                    If strEmpresaGrupoEliminado.Length = 0 Then
                        strEmpresaGrupoEliminado = "[" & grupoEmpresaEntity.NombreGrupoEmpresa & "]"
                    Else
                        strEmpresaGrupoEliminado = strEmpresaGrupoEliminado & ", [" & grupoEmpresaEntity.NombreGrupoEmpresa & "]"
                    End If

                    trans.Add(grupoEmpresaEntity)
                    grupoEmpresaEntity.Delete()
                    bGrupoDeleted = True
                End If
            Next

            If bCreatedTransaction Then
                trans.Commit()
            End If
        Catch ex As Exception
            If bCreatedTransaction Then
                trans.Rollback()
            End If
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If bCreatedTransaction Then
                trans.Dispose()
            End If
        End Try

        Return bGrupoDeleted

    End Function

    ''' <summary>
    ''' Deletes the company by calling SpEliminarEmpresa with a fixed False second argument, inside
    ''' the caller's transaction or its own.
    ''' </summary>
    Public Shared Sub EliminarEmpresa(ByVal iIDEmpresa As Integer, Optional ByVal trans As Transaction = Nothing)
        Dim bCreatedTransaction As Boolean = False

        If trans Is Nothing Then
            trans = New Transaction(System.Data.IsolationLevel.ReadCommitted, "EliminarEmpresa")
            bCreatedTransaction = True
        End If

        Try
            ActionProcedures.SpEliminarEmpresa(iIDEmpresa, False, trans)

            If bCreatedTransaction Then
                trans.Commit()
            End If
        Catch ex As Exception
            If bCreatedTransaction Then
                trans.Rollback()
            End If
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If bCreatedTransaction Then
                trans.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' True when no group has exactly this name. Unlike the company checks, no id can be excluded,
    ''' so checking a group's current name returns False.
    ''' </summary>
    Public Shared Function VerificaEmpresaGrupoNombreUnico(ByVal strNombre As String) As Boolean
        Dim cGrupoEmpresas As GrupoEmpresaCollection = Nothing
        Dim predicados As IPredicateExpression = Nothing

        predicados = New PredicateExpression
        predicados.Add(New FieldCompareValuePredicate(GrupoEmpresaFields.NombreGrupoEmpresa, ComparisonOperator.Equal, strNombre))

        cGrupoEmpresas = New GrupoEmpresaCollection()
        cGrupoEmpresas.GetMulti(predicados, 1)

        Return cGrupoEmpresas.Count = 0

    End Function

    ''' <summary>
    ''' Same check, but when a group with the name exists its id is written to
    ''' iIDGrupoEmpresaExiste; when none exists that argument keeps whatever value the caller passed
    ''' in.
    ''' </summary>
    Public Shared Function VerificaEmpresaGrupoNombreUnico(ByVal strNombre As String, ByRef iIDGrupoEmpresaExiste As Integer) As Boolean
        Dim cGrupoEmpresas As GrupoEmpresaCollection = Nothing
        Dim predicados As IPredicateExpression = Nothing

        predicados = New PredicateExpression
        predicados.Add(New FieldCompareValuePredicate(GrupoEmpresaFields.NombreGrupoEmpresa, ComparisonOperator.Equal, strNombre))

        cGrupoEmpresas = New GrupoEmpresaCollection()
        cGrupoEmpresas.GetMulti(predicados, 1)

        If cGrupoEmpresas.Count > 0 Then
            iIDGrupoEmpresaExiste = cGrupoEmpresas(0).IdgrupoEmpresa
        End If

        Return cGrupoEmpresas.Count = 0

    End Function

    ''' <summary>
    ''' Saves a single group entity under the same transaction ownership rule as AgregarEmpresa.
    ''' </summary>
    Public Shared Sub AgregarEmpresaGrupo(ByVal grupoEmpresa As GrupoEmpresaEntity, Optional ByVal trans As Transaction = Nothing)
        Dim bCreatedTransaction As Boolean = False
        Dim clienteEntity As ClienteEntity = Nothing
        Dim clientes As ClienteCollection = Nothing
        Dim CC As UsuarioCamposClienteMasterClienteEntity = Nothing

        If trans Is Nothing Then
            trans = New Transaction(System.Data.IsolationLevel.ReadCommitted, "AgregarEmpresaGrupo")
            bCreatedTransaction = True
        Else
            bCreatedTransaction = False
        End If

        Try
            trans.Add(grupoEmpresa)
            grupoEmpresa.Save()
            If bCreatedTransaction Then
                trans.Commit()
            End If
        Catch ex As Exception
            If bCreatedTransaction Then
                trans.Rollback()
            End If
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If bCreatedTransaction Then
                trans.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Loads the company by id and lists the names of its administrator users as "[A], [B]",
    ''' fetching each user through its link. With no administrators the result is an empty string.
    ''' </summary>
    Public Shared Function ObtenerEmpresaAdministradoresAsString(ByVal iEmpresaID As Integer) As String
        Dim empresaAdmin As EmpresaEntity = Nothing
        Dim empresaUsuario As EmpresaUsuarioEntity = Nothing
        Dim strUsuarios As String = String.Empty

        empresaAdmin = New EmpresaEntity(iEmpresaID)
        empresaUsuario = New EmpresaUsuarioEntity()

        For Each empresaUsuario In empresaAdmin.MultiEmpresaUsuario
            If empresaUsuario.EsEmpresaAdministrador Then
                If strUsuarios.Length = 0 Then
                    strUsuarios = "[" & empresaUsuario.GetSingleUsuario.NombreUsuario & "]"
                Else
                    strUsuarios = strUsuarios & ", [" & empresaUsuario.GetSingleUsuario.NombreUsuario & "]"
                End If
            End If
        Next

        Return strUsuarios

    End Function

    ''' <summary>
    ''' Lists the names of the groups the company belongs to as "[X], [Y]", fetching each group
    ''' through its link. Unlike the administrator list, an empty result becomes "-".
    ''' </summary>
    Public Shared Function ObtenerEmpresaGruposAsString(ByVal iEmpresaID As Integer) As String
        Dim empresa As EmpresaEntity = Nothing
        Dim empresaGrupoEmpresa As GrupoEmpresaEmpresaEntity = Nothing
        Dim strGrupos As String = String.Empty

        empresa = New EmpresaEntity(iEmpresaID)
        empresaGrupoEmpresa = New GrupoEmpresaEmpresaEntity

        For Each empresaGrupoEmpresa In empresa.MultiGrupoEmpresaEmpresa
            If strGrupos.Length = 0 Then
                strGrupos = "[" & empresaGrupoEmpresa.GetSingleGrupoEmpresa.NombreGrupoEmpresa & "]"
            Else
                strGrupos = strGrupos & ", [" & empresaGrupoEmpresa.GetSingleGrupoEmpresa.NombreGrupoEmpresa & "]"
            End If
        Next
        If strGrupos.Length = 0 Then
            strGrupos = "-"
        End If

        Return strGrupos

    End Function

    Public Shared Function ObtenerEmpresaGrupos() As GrupoEmpresaCollection
        Dim cGrupoEmpresa As GrupoEmpresaCollection = Nothing
        Dim iSortExpression As ISortExpression = Nothing

        iSortExpression = New SortExpression()
        iSortExpression.Add(New SortClause(GrupoEmpresaFields.NombreGrupoEmpresa, SortOperator.Ascending))
        cGrupoEmpresa = New GrupoEmpresaCollection()
        cGrupoEmpresa.GetMulti(Nothing, 0, iSortExpression)
        Return cGrupoEmpresa
    End Function

    ''' <summary>
    ''' True only if the user has a link to the company and that link is marked administrator. The
    ''' first link found for the user decides; if the user has no link the result stays False.
    ''' </summary>
    Public Shared Function VerificaActualUsuarioEsEmpresaAdministrador(ByVal iActualUsuario As Integer, ByVal iEmpresaID As Integer) As Boolean
        Dim empresaAdm As EmpresaEntity
        Dim EsAdmin As Boolean = False
        Dim empresaUsuario As EmpresaUsuarioEntity = Nothing

        empresaAdm = New EmpresaEntity(iEmpresaID)

        EsAdmin = False

        For Each empresaUsuario In empresaAdm.MultiEmpresaUsuario
            If empresaUsuario.Idusuario = iActualUsuario Then
                EsAdmin = empresaUsuario.EsEmpresaAdministrador
                Exit For
            End If
        Next

        Return EsAdmin
    End Function

    ''' <summary>
    ''' Counts active companies. With a user id of 0 or more, only active companies that have at
    ''' least one link to that user are counted, each once because of Exit For; with the default -1,
    ''' all active companies are counted.
    ''' </summary>
    Public Shared Function ContarTotalEmpresasDelSistema(Optional ByVal iIDUsuario As Integer = -1) As Integer
        Dim cEmpresasActivasParaEste As EmpresaCollection = Nothing
        Dim cEmpresasActivas As EmpresaCollection = Nothing
        Dim empresaEntity As EmpresaEntity = Nothing
        Dim empresaUsuario As EmpresaUsuarioEntity = Nothing
        Dim predicados As IPredicateExpression = Nothing
        Dim usuario As UsuarioCamposClienteMasterClienteEntity = Nothing

        empresaEntity = Nothing
        empresaUsuario = Nothing
        predicados = Nothing

        predicados = New PredicateExpression
        predicados.Add(New FieldCompareValuePredicate(EmpresaFields.EsActivoEmpresa, ComparisonOperator.Equal, True))

        If iIDUsuario >= 0 Then

            cEmpresasActivasParaEste = New EmpresaCollection
            cEmpresasActivas = New EmpresaCollection
            cEmpresasActivas.GetMulti(predicados)

            For Each empresaEntity In cEmpresasActivas
                For Each empresaUsuario In empresaEntity.MultiEmpresaUsuario
                    If empresaUsuario.Idusuario = iIDUsuario Then
                        cEmpresasActivasParaEste.Add(empresaEntity)
                        Exit For
                    End If
                Next
            Next

        Else
            cEmpresasActivasParaEste = New EmpresaCollection
            cEmpresasActivasParaEste.GetMulti(predicados)
        End If

        Return cEmpresasActivasParaEste.Count

    End Function

    ''' <summary>
    ''' Active companies linked to the user in any role, sorted by name. Unlike ObtenerEmpresas,
    ''' administrator status is not checked and inactive companies are never included.
    ''' </summary>
    Public Shared Function ObtenerEmpresasDelUsuario(ByVal iIDUsuario As Integer) As EmpresaCollection
        Dim cEmpresasActivasTodas As EmpresaCollection = Nothing
        Dim cEmpresasActivasDeEste As EmpresaCollection = Nothing
        Dim empresaEntity As EmpresaEntity = Nothing
        Dim empresaUsuario As EmpresaUsuarioEntity = Nothing
        Dim predicados As IPredicateExpression = Nothing
        Dim iSortExpression As ISortExpression = Nothing
        Dim usuario As UsuarioCamposClienteMasterClienteEntity = Nothing

        empresaEntity = Nothing
        empresaUsuario = Nothing
        predicados = Nothing
        iSortExpression = Nothing

        predicados = New PredicateExpression
        predicados.Add(New FieldCompareValuePredicate(EmpresaFields.EsActivoEmpresa, ComparisonOperator.Equal, True))

        iSortExpression = New SortExpression()
        iSortExpression.Add(New SortClause(EmpresaFields.NombreEmpresa, SortOperator.Ascending))

        cEmpresasActivasTodas = New EmpresaCollection
        cEmpresasActivasTodas.GetMulti(predicados, 0, iSortExpression)

        cEmpresasActivasDeEste = New EmpresaCollection

        For Each empresaEntity In cEmpresasActivasTodas
            For Each empresaUsuario In empresaEntity.MultiEmpresaUsuario
                If empresaUsuario.Idusuario = iIDUsuario Then
                    cEmpresasActivasDeEste.Add(empresaEntity)
                    Exit For
                End If
            Next
        Next


        Return cEmpresasActivasDeEste


    End Function

    ''' <summary>
    ''' The constructor fetches the row by primary key; when no row matches, the returned entity is
    ''' new (IsNew True) rather than Nothing, so callers must check it.
    ''' </summary>
    Public Shared Function ObtenerEmpresa(ByVal iIDEmpresa As Integer) As EmpresaEntity
        Dim empresa As EmpresaEntity = Nothing
        empresa = New EmpresaEntity(iIDEmpresa)
        Return empresa
    End Function

    ''' <summary>
    ''' Dado un id de empresa, revisa si pertence a un id de usuario.  Si existe devuelve True
    ''' si no existe devuelve False
    ''' </summary>
    ''' <param name="iIDEmpresa">ID de la empresa a revisar</param>
    ''' <param name="iIDUsuario">ID del usuario a revisar</param>
    ''' <returns>True si la empresa esta vigente para el usuario.  False</returns>
    Public Shared Function VerificarEmpresaDelUsuario(ByVal iIDEmpresa As Integer, ByVal iIDUsuario As Integer) As Boolean
        Dim cEmpresasActivasTodas As EmpresaCollection = Nothing
        Dim cEmpresasActivasDeEste As EmpresaCollection = Nothing
        Dim empresaEntity As EmpresaEntity = Nothing
        Dim empresaUsuario As EmpresaUsuarioEntity = Nothing
        Dim predicados As IPredicateExpression = Nothing
        Dim usuario As UsuarioCamposClienteMasterClienteEntity = Nothing

        empresaEntity = Nothing
        empresaUsuario = Nothing
        predicados = Nothing

        ' Both predicates are joined with AND, so at most the single active company with this id
        ' is read; an inactive or missing company gives False without any link check.
        predicados = New PredicateExpression
        predicados.Add(New FieldCompareValuePredicate(EmpresaFields.EsActivoEmpresa, ComparisonOperator.Equal, True))
        predicados.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, iIDEmpresa))


        cEmpresasActivasDeEste = New EmpresaCollection
        cEmpresasActivasTodas = New EmpresaCollection
        cEmpresasActivasTodas.GetMulti(predicados)

        For Each empresaEntity In cEmpresasActivasTodas
            For Each empresaUsuario In empresaEntity.MultiEmpresaUsuario
                If empresaUsuario.Idusuario = iIDUsuario Then
                    cEmpresasActivasDeEste.Add(empresaEntity)
                    Exit For
                End If
            Next
        Next

        Return cEmpresasActivasDeEste.Count > 0


    End Function


    ''' <summary>
    ''' Fills the four ByRef totals from the consolidation stored procedure for the company and
    ''' period; no transaction argument is passed.
    ''' </summary>
    Public Shared Sub ObtenerEmpresaConsolidacion(ByVal iDEmpresa As Integer, _
                                                  ByVal dtFechaPeriodoPrimer As Date, _
                                                  ByVal dtFechaPeriodoUltimo As Date, _
                                                  ByRef dBancoTotal As Double, _
                                                  ByRef dCajaTotal As Double, _
                                                  ByRef dCobrosTotales As Double, _
                                                  ByRef dPagosTotales As Double)

        ActionProcedures.SpCalcularConsolidacion(iDEmpresa, _
                                                 dtFechaPeriodoPrimer, _
                                                 dtFechaPeriodoUltimo, _
                                                 dBancoTotal, _
                                                 dCajaTotal, _
                                                 dCobrosTotales, _
                                                 dPagosTotales)

    End Sub

    ''' <summary>
    ''' Builds the fallback logo from the bundled report logo resource, passing PNG and 159, 106 to
    ''' ConvertirImagen, the same arguments ObtenerEmpresaLogo uses for stored logos.
    ''' </summary>
    Public Shared Function ObtenerEmpresaLogoDefaulte() As Image
        Dim imgLogoDefault As Image = Nothing

        imgLogoDefault = TelsaTra.DALNENIAAyudaImagen.ConvertirImagen(My.Resources.DalneniaLogoReporte, System.Drawing.Imaging.ImageFormat.Png, 159, 106)

        Return imgLogoDefault
    End Function

    ''' <summary>
    ''' Returns the company's stored logo converted from its bytes, or the default logo when the
    ''' company does not exist, has no logo bytes, or any step inside Try throws.
    ''' </summary>
    Public Shared Function ObtenerEmpresaLogo(ByVal iIDEmpresa As Integer) As Image
        Dim empresa As EmpresaEntity = Nothing
        Dim imgLogo As Image = Nothing
        Dim bytesCampos() As Byte = Nothing

        bytesCampos = Nothing

        Try

            empresa = New EmpresaEntity(iIDEmpresa)
            ' A company id with no row yields a new entity, which takes the default branch just
            ' like a company without a logo.
            If Not empresa.IsNew And Not empresa.LogoEmpresa Is Nothing Then
                bytesCampos = empresa.LogoEmpresa
                imgLogo = TelsaTra.DALNENIAAyudaImagen.ObtenerImagenComoBytes(bytesCampos)
                imgLogo = TelsaTra.DALNENIAAyudaImagen.ConvertirImagen(imgLogo, System.Drawing.Imaging.ImageFormat.Png, 159, 106)
            Else
                imgLogo = ObtenerEmpresaLogoDefaulte()
            End If


        Catch ex As Exception
            imgLogo = ObtenerEmpresaLogoDefaulte()

        End Try

        Return imgLogo
    End Function

    ''' <summary>
    ''' Converts the image to bytes in the given format and sets them on the entity only; nothing
    ''' reaches the database until the entity is saved, for example through AgregarEmpresa or
    ''' EditarEmpresa.
    ''' </summary>
    Public Shared Sub LlevarEmpresaLogo(ByVal empresa As EmpresaEntity, ByVal imgEmpresaLogo As Image, ByVal formatImagen As Imaging.ImageFormat)
        Dim bytesCampos() As Byte = Nothing
        Dim Ind As Integer = -1

        bytesCampos = TelsaTra.DALNENIAAyudaImagen.ObtenerBytesComoImagen(imgEmpresaLogo, formatImagen)
        empresa.LogoEmpresa = bytesCampos

        Return
    End Sub

    ''' <summary>
    ''' Returns the earliest FechaInicialEntidad among the company's Entidad rows: sorting ascending
    ''' and reading at most one row leaves only the earliest. If the company has no Entidad rows the
    ''' collection is empty and cEntidades(0) throws.
    ''' </summary>
    Public Shared Function ObtenerFechaSaldoInicial(ByVal iEmpresaID As Integer) As DateTime
        Dim cEntidades As EntidadCollection = Nothing
        Dim iSortExpression As ISortExpression = Nothing
        Dim predicados As IPredicateExpression = Nothing

        predicados = New PredicateExpression
        predicados.Add(New FieldCompareValuePredicate(EntidadFields.Idempresa, ComparisonOperator.Equal, iEmpresaID))
        iSortExpression = New SortExpression()
        iSortExpression.Add(New SortClause(EntidadFields.FechaInicialEntidad, SortOperator.Ascending))
        cEntidades = New EntidadCollection
        cEntidades.GetMulti(predicados, 1, iSortExpression)
        Return cEntidades(0).FechaInicialEntidad

    End Function

    ''' <summary>
    ''' Returns the DataTable from the balance retrieval stored procedure for the company and period
    ''' unchanged; its columns come from that procedure.
    ''' </summary>
    Public Shared Function ObtenerEmpresaSaldoYRemanente(ByVal iIdEmpresa As Integer, _
                                                         ByVal dtFechaPeriodoPrimer As Date, _
                                                         ByVal dtFechaPeriodoUltimo As Date) As DataTable
        Dim dtSaldoEnPeriodo As DataTable = Nothing

        dtSaldoEnPeriodo = RetrievalProcedures.SpObtenerEmpresaSaldoYremanete(iIdEmpresa, _
                                          dtFechaPeriodoPrimer, _
                                          dtFechaPeriodoUltimo)

        Return dtSaldoEnPeriodo

    End Function


End Class
