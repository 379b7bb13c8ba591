' Reads user groups and their permissions through LLBLGen self-servicing collections, and writes
' groups inside ReadCommitted transactions. Group deletion is soft: it sets EsBorradoUsuarioGrupo,
' which the group query then hides by default. Permission display text is built from
' SoporteDeIdiomas texts. The name-uniqueness and deletability checks are separate queries, and
' none of the write methods calls them.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports MitaVo

Public Class SoporteGrupodeUsuarios

#Region "Obtener"
    ''' <summary>
    ''' By default, groups marked EsBorradoUsuarioGrupo are excluded. With bIncluierBorrado True the
    ''' predicate stays empty, so every group is returned, sorted by name.
    ''' </summary>
    Public Shared Function ObtenerUsuarioGrupos(Optional ByVal bIncluierBorrado As Boolean = False) As UsuarioGrupoCollection

        Dim col As New UsuarioGrupoCollection

        Dim filter As IPredicateExpression = Nothing
        Dim sort As ISortExpression = Nothing

        filter = New PredicateExpression()
        If Not bIncluierBorrado Then
            filter.Add(UsuarioGrupoFields.EsBorradoUsuarioGrupo = False)
        End If

        sort = New SortExpression()
        sort.Add(New SortClause(UsuarioGrupoFields.NombreUsuarioGrupo, SortOperator.Ascending))

        col = New UsuarioGrupoCollection
        col.GetMulti(filter, , sort)

        Return col

    End Function

    ''' <summary>
    ''' Returns all permissions, sorted first by GrupoUsuarioPermiso and then by name, so
    ''' permissions of one group sit together.
    ''' </summary>
    Public Shared Function ObtenerUsuarioGrupoPermisos() As UsuarioPermisoCollection

        Dim col As New UsuarioPermisoCollection

        Dim sort As ISortExpression = Nothing
        sort = New SortExpression()
        sort.Add(New SortClause(UsuarioPermisoFields.GrupoUsuarioPermiso, SortOperator.Ascending))
        sort.Add(New SortClause(UsuarioPermisoFields.NombreUsuarioPermiso, SortOperator.Ascending))

        col = New UsuarioPermisoCollection
        col.GetMulti(Nothing, , sort)

        Return col

    End Function

    ''' <summary>
    ''' Loads the group's permissions through the UsuarioGrupoUsuarioPermiso link table and turns
    ''' them into bracketed, translated names.
    ''' </summary>
    Public Shared Function ObtenerUsuarioGrupoPermisosComoString(ByVal iUsuarioGrupoID As Integer) As String

        Dim ent As New UsuarioGrupoEntity(iUsuarioGrupoID)
        Dim colUsuarioPermiso As New UsuarioPermisoCollection
        Dim ePermiso As UsuarioPermisoEntity = Nothing
        Dim strRetorno As String = String.Empty

        colUsuarioPermiso.GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(ent)

        ' If the group has as many permissions as exist in total, the single text 17000 replaces
        ' the list. For example, 5 of 5 gives "[text 17000]", 2 of 5 gives "[A], [B]", and 0 gives
        ' "-".
        If colUsuarioPermiso.Count = SoporteGrupodeUsuarios.ObtenerUsuarioGrupoPermisos.Count Then
            strRetorno = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        Else
            For Each ePermiso In colUsuarioPermiso
                If strRetorno.Length > 0 Then
                    strRetorno = strRetorno & ", " & "[" & SoporteDeIdiomas.TomarTexto(ePermiso.IdidiomaUsuarioPermiso) & "]"
                Else
                    strRetorno = "[" & SoporteDeIdiomas.TomarTexto(ePermiso.IdidiomaUsuarioPermiso) & "]"
                End If
            Next
            If strRetorno.Length = 0 Then
                strRetorno = "-"
            End If
        End If

        Return strRetorno

    End Function
#End Region

#Region "Agregar/Editar"
    ''' <summary>
    ''' Saves a new group, marked not deleted, and then its permission link rows, in one
    ''' transaction, so a failure in either save rolls back both.
    ''' </summary>
    Public Shared Sub AgregarUsuarioGrupo(ByVal grupoUsuario As UsuarioGrupoEntity)

        Dim trans As Transaction = Nothing
        trans = New Transaction(System.Data.IsolationLevel.ReadCommitted, "AgregarUsuarioGrupo")
        Try
            ' The entity is enlisted before Save so the save runs inside the transaction.
            trans.Add(grupoUsuario)

            grupoUsuario.EsBorradoUsuarioGrupo = False
            grupoUsuario.Save()

            ' The link rows are saved after the group, so the group row already exists when they
            ' are written.
            trans.Add(grupoUsuario.GetMultiUsuarioGrupoUsuarioPermiso(False))
            grupoUsuario.GetMultiUsuarioGrupoUsuarioPermiso(False).SaveMulti()
            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            ' The rethrown exception carries the caught message and that exception's own
            ' InnerException.
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            trans.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Saves the group and its current link rows, then deletes the links the caller removed, all in
    ''' one transaction. lsDeletedPermiso must not be Nothing; an empty list skips the deletes.
    ''' EsBorradoUsuarioGrupo is left as it is.
    ''' </summary>
    Public Shared Sub EditarUsuarioGrupo(ByVal grupoUsuario As UsuarioGrupoEntity, ByVal lsDeletedPermiso As List(Of UsuarioGrupoUsuarioPermisoEntity))

        Dim trans As Transaction = Nothing
        Dim eDeletedPermiso As UsuarioGrupoUsuarioPermisoEntity = Nothing
        trans = New Transaction(System.Data.IsolationLevel.ReadCommitted, "EditarUsuarioGrupo")
        Try
            trans.Add(grupoUsuario)

            grupoUsuario.Save()

            trans.Add(grupoUsuario.GetMultiUsuarioGrupoUsuarioPermiso(False))
            grupoUsuario.GetMultiUsuarioGrupoUsuarioPermiso(False).SaveMulti()

            ' Each removed link is enlisted before Delete, so a failed delete also undoes the
            ' saves above.
            For Each eDeletedPermiso In lsDeletedPermiso
                trans.Add(eDeletedPermiso)
                eDeletedPermiso.Delete()
            Next

            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            trans.Dispose()
        End Try

    End Sub
#End Region

#Region "Verifica/Elimina"
    ''' <summary>
    ''' Returns True when no group other than iNombreDueno has this name. Any negative ID checks
    ''' every group. For example, if "Admin" belongs to group 3, passing 3 gives True. Soft-deleted
    ''' groups still count.
    ''' </summary>
    Public Shared Function VerificaUsuarioGrupoClienteNombreUnico(ByVal strNombre As String, _
                                              Optional ByVal iNombreDueno As Integer = -1) As Boolean

        Dim colUsuarioGrupo As UsuarioGrupoCollection = Nothing
        Dim filter As IPredicateExpression = Nothing

        filter = New PredicateExpression
        filter.Add(UsuarioGrupoFields.NombreUsuarioGrupo = strNombre)
        If iNombreDueno >= 0 Then
            filter.Add(UsuarioGrupoFields.IdusuarioGrupo <> iNombreDueno)
        End If
        colUsuarioGrupo = New UsuarioGrupoCollection
        ' One matching row is enough to decide, so the fetch is capped at one.
        colUsuarioGrupo.GetMulti(filter, 1)

        Return colUsuarioGrupo.Count = 0

    End Function

    ''' <summary>
    ''' Returns False and fills strUsuariosParaGrupo with the group's user names, comma-separated,
    ''' for example "Ana, Luis". Returns True with an empty string when the group has no users.
    ''' </summary>
    Public Shared Function EsPosibleEliminarUsuarioGrupo(ByVal grupoUsuario As UsuarioGrupoEntity, _
                                                ByRef strUsuariosParaGrupo As String) As Boolean
        Dim usuarios As UsuarioCollection = Nothing
        Dim sort As ISortExpression = Nothing
        Dim eUsuario As UsuarioEntity = Nothing

        sort = Nothing
        sort = New SortExpression()
        sort.Add(New SortClause(UsuarioFields.NombreUsuario, SortOperator.Ascending))

        usuarios = grupoUsuario.GetMultiUsuarioCollectionViaUsuarioUsuarioGrupo(False)
        usuarios.SortClauses = sort
        ' Sorts the fetched users in memory by the NombreUsuario field index, so the joined names
        ' come out alphabetical.
        usuarios.Sort(CInt(UsuarioFieldIndex.NombreUsuario), ListSortDirection.Ascending)

        If usuarios.Count > 0 Then
            strUsuariosParaGrupo = String.Empty
            For Each eUsuario In usuarios
                If strUsuariosParaGrupo.Length = 0 Then
                    strUsuariosParaGrupo = strUsuariosParaGrupo & eUsuario.NombreUsuario
                Else
                    strUsuariosParaGrupo = strUsuariosParaGrupo & ", " & eUsuario.NombreUsuario
                End If
            Next
            Return False
        Else
            strUsuariosParaGrupo = String.Empty
            Return True
        End If

    End Function

    ''' <summary>
    ''' Only sets EsBorradoUsuarioGrupo and saves, so the row and its permission links stay in the
    ''' database.
    ''' </summary>
    Public Shared Sub EliminarUsuarioGrupo(ByVal grupoUsuario As UsuarioGrupoEntity)

        Dim trans As Transaction = Nothing
        trans = New Transaction(System.Data.IsolationLevel.ReadCommitted, "EliminarUsuarioGrupo")
        Try
            grupoUsuario.EsBorradoUsuarioGrupo = True
            trans.Add(grupoUsuario)
            grupoUsuario.Save()
            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            trans.Dispose()
        End Try

    End Sub
#End Region

End Class
