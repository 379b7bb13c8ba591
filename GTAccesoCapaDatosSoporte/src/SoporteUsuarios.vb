Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.StoredProcedureCallerClasses
''' <summary>
''' Shared data-access helpers for users. Every write below runs in its own ReadCommitted
''' transaction, except the EditarUsuario overload that accepts a caller's transaction.
''' </summary>
Public Class SoporteUsuarios

#Region "Objetos Públicos"

    ''' <summary>
    ''' Obtiene el primer usuario de la base de datos
    ''' </summary>
    Public Shared Function ObtenerPrimerUsuarioDefinido() As UsuarioEntity

        Dim colUsuarios As UsuarioCollection = Nothing
        Dim pe As IPredicateExpression = Nothing
        Dim so As ISortExpression = Nothing

        pe = New PredicateExpression

        'Queremos solo los visibles (los no eliminados)
        pe.Add(UsuarioFields.EsBorradoUsuario = False)

        so = New SortExpression
        so.Add(New SortClause(UsuarioFields.Idusuario, SortOperator.Ascending))

        colUsuarios = New UsuarioCollection
        ' The limit of 1 row with ascending Idusuario returns the non-deleted user with the lowest
        ' id. With no such user the method returns Nothing.
        colUsuarios.GetMulti(pe, 1, so)

        If colUsuarios.Count > 0 Then
            Return colUsuarios(0)
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Obtiene todos los usuarios que hay con un criterio dado
    ''' </summary>
    ''' <param name="dicCriterioBusqueda">Los filtros a aplicar en la búsqueda</param>
    ''' <returns>Todos los usuarios no eliminados ordenados por iniciales</returns>
    Public Shared Function ObtenerUsuarios(ByVal dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaUsuario, Object), Optional ByVal bIncluirEliminados As Boolean = False) As UsuarioCollection
        Dim bWhereEmpresaNoEstaAgregado As Boolean
        Dim bWhereGrupoNoEstaAgregado As Boolean
        Dim colUsuarios As UsuarioCollection = Nothing
        Dim colUsuarioAIncluir As UsuarioCollection = Nothing
        Dim entEmpresaUsuario As EmpresaUsuarioEntity
        Dim pe As IPredicateExpression = Nothing
        Dim peAdicionales As IPredicateExpression = Nothing
        Dim lsInt32 As List(Of Int32) = Nothing
        Dim lsIdioma As List(Of String) = Nothing
        Dim strIniciales As String = String.Empty
        Dim iOffset As Integer = -1
        Dim so As ISortExpression = Nothing
        Dim usuario As UsuarioEntity = Nothing
        entEmpresaUsuario = Nothing

        Dim entUsuarioUsuarioGrupo As UsuarioUsuarioGrupoEntity = Nothing

        pe = New PredicateExpression

        'Construimos el predicado por cada criterio que esté presente en el diccionario obtenido.
        'La búsqueda por grupo de trabajo y empresa no se hace vía predicado, sino
        'por código (listas)

        'Queremos solo los visibles (los no eliminados)
        If (Not bIncluirEliminados) Then
            pe.Add(UsuarioFields.EsBorradoUsuario = False)
        End If

        ' Text criteria are combined with AND. The first one goes in with Add and later ones with
        ' AddWithAnd, which is why each branch checks pe.Count. Without bIncluirEliminados the
        ' deleted-user filter is already there.
        If (dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.InicialesUsuario)) Then

            If (pe.Count = 0) Then
                ' Wrapping the value in % makes this a "contains" match. For example, "AB" matches
                ' "XABY". Any % or _ inside the value is passed through as a LIKE wildcard.
                pe.Add(New FieldLikePredicate(UsuarioFields.InicialesUsuario, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaUsuario.InicialesUsuario)) & "%"))
            Else
                pe.AddWithAnd(New FieldLikePredicate(UsuarioFields.InicialesUsuario, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaUsuario.InicialesUsuario)) & "%"))
            End If

        End If

        If (dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.NombreUsuario)) Then

            If (pe.Count = 0) Then
                pe.Add(New FieldLikePredicate(UsuarioFields.NombreUsuario, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaUsuario.NombreUsuario)) & "%"))
            Else
                pe.AddWithAnd(New FieldLikePredicate(UsuarioFields.NombreUsuario, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaUsuario.NombreUsuario)) & "%"))
            End If

        End If

        If (dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.IdiomaUsuario)) Then
            ' The value stored under this key must be a List(Of String), or the assignment fails
            ' with a cast error.
            lsIdioma = dicCriterioBusqueda(enDBCriterioBusquedaUsuario.IdiomaUsuario)

            ' A "-1" anywhere in the list means any language, so no language filter is added.
            If (Not lsIdioma.Contains("-1")) Then
                peAdicionales = New PredicateExpression
                ' Languages are ORed together and the group is then ANDed with the rest. LIKE is
                ' used with no % added, so a value matches exactly unless it contains wildcards
                ' itself.
                For Each strIniciales In lsIdioma
                    If (peAdicionales.Count = 0) Then
                        peAdicionales.Add(New FieldLikePredicate(UsuarioFields.IdiomaUsuario, strIniciales))
                    Else
                        peAdicionales.AddWithOr(New FieldLikePredicate(UsuarioFields.IdiomaUsuario, strIniciales))
                    End If
                Next

                If (pe.Count = 0) Then
                    pe.Add(peAdicionales)
                Else
                    pe.AddWithAnd(peAdicionales)
                End If
            End If
        End If

        If (dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.EmailUsuario)) Then

            If (pe.Count = 0) Then
                pe.Add(New FieldLikePredicate(UsuarioFields.EmailUsuario, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaUsuario.EmailUsuario)) & "%"))
            Else
                pe.AddWithAnd(New FieldLikePredicate(UsuarioFields.EmailUsuario, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaUsuario.EmailUsuario)) & "%"))
            End If

        End If

        If (dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.NotasUsuario)) Then

            If (pe.Count = 0) Then
                pe.Add(New FieldLikePredicate(UsuarioFields.NotasUsuario, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaUsuario.NotasUsuario)) & "%"))
            Else
                pe.AddWithAnd(New FieldLikePredicate(UsuarioFields.NotasUsuario, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaUsuario.NotasUsuario)) & "%"))
            End If

        End If

        so = New SortExpression
        so.Add(New SortClause(UsuarioFields.InicialesUsuario, SortOperator.Ascending))

        colUsuarios = New UsuarioCollection
        ' A row limit of 0 means no limit, so every matching user is loaded before the company and
        ' group checks run in memory.
        colUsuarios.GetMulti(pe, 0, so)

        colUsuarioAIncluir = New UsuarioCollection

        'Ahora bien, si se está buscando por empresa y/o grupo, añadimos sólo los usuarios que cumplen ambos criterios.
        If (dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.GrupoUsuario) Or dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.Empresas)) Then

            'Iteramos los usuarios obtenidos
            For Each usuario In colUsuarios

                bWhereEmpresaNoEstaAgregado = Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.Empresas)
                bWhereGrupoNoEstaAgregado = Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.GrupoUsuario)

                'Componemos la condición de empresa 
                If (dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.Empresas)) Then

                    ' The value under Empresas, and likewise under GrupoUsuario, must be a List(Of
                    ' Int32). A -1 in the list accepts the user without looking at their links.
                    lsInt32 = dicCriterioBusqueda(enDBCriterioBusquedaUsuario.Empresas)
                    If (lsInt32.Contains(-1)) Then
                        bWhereEmpresaNoEstaAgregado = True
                    Else
                        ' Passing False reuses a related collection that is already loaded.
                        ' Otherwise this fetches the user's company links, which means one query
                        ' per user in the result.
                        For Each entEmpresaUsuario In usuario.GetMultiEmpresaUsuario(False)
                            If (lsInt32.Contains(entEmpresaUsuario.Idempresa)) Then
                                bWhereEmpresaNoEstaAgregado = True
                                Exit For
                            End If
                        Next
                    End If
                End If

                'Componemos la condición del grupo.
                If (dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.GrupoUsuario)) Then

                    lsInt32 = dicCriterioBusqueda(enDBCriterioBusquedaUsuario.GrupoUsuario)

                    If (lsInt32.Contains(-1)) Then
                        bWhereGrupoNoEstaAgregado = True
                    Else
                        'UsuarioUsuarioGrupo
                        For Each entUsuarioUsuarioGrupo In usuario.GetMultiUsuarioUsuarioGrupo(False)

                            If (lsInt32.Contains(entUsuarioUsuarioGrupo.IdusuarioGrupo)) Then
                                bWhereGrupoNoEstaAgregado = True
                                Exit For
                            End If

                        Next
                    End If
                End If

                ' A user is kept only when both flags are set. A flag starts true when its key is
                ' absent; otherwise it becomes true when the key holds -1 or matches one of the user's links.
                If (bWhereEmpresaNoEstaAgregado And bWhereGrupoNoEstaAgregado) Then
                    colUsuarioAIncluir.Add(usuario)
                End If

            Next

        Else
            colUsuarioAIncluir = colUsuarios
        End If

        Return colUsuarioAIncluir

    End Function

    ''' <summary>
    ''' Obtiene todos los usuarios ordenados
    ''' </summary>
    ''' <param name="bIncluirEliminados">Define si se deberían obtener o no los usuarios eliminados</param>
    ''' <returns>Una colección de usuarios</returns>
    Public Shared Function ObtenerUsuarios(Optional ByVal bIncluirEliminados As Boolean = False) As UsuarioCollection
        Dim colUsuarios As UsuarioCollection = Nothing
        Dim pe As IPredicateExpression = Nothing
        Dim so As ISortExpression = Nothing

        pe = New PredicateExpression

        'Queremos solo los visibles (los no eliminados)
        If (Not bIncluirEliminados) Then
            ' Deleted users are included only when the caller asks for them. The result is sorted
            ' by initials, with no row limit.
            pe.Add(UsuarioFields.EsBorradoUsuario = False)
        End If

        so = New SortExpression
        so.Add(New SortClause(UsuarioFields.InicialesUsuario, SortOperator.Ascending))

        colUsuarios = New UsuarioCollection
        colUsuarios.GetMulti(pe, 0, so)

        Return colUsuarios
    End Function

    ''' <summary>
    ''' Obtiene todos los usuarios ordenados
    ''' </summary>
    ''' <param name="bIncluirEliminados">Define si se deberían obtener o no los usuarios eliminados</param>
    ''' <returns>Una colección de usuarios</returns>
    Public Shared Function ObtenerUsuariosConEmail(Optional ByVal bIncluirEliminados As Boolean = False) As UsuarioCollection
        Dim colUsuarios As UsuarioCollection = Nothing
        Dim pe As IPredicateExpression = Nothing
        Dim so As ISortExpression = Nothing

        pe = New PredicateExpression

        'Queremos solo los visibles (los no eliminados)
        If (Not bIncluirEliminados) Then
            pe.Add(UsuarioFields.EsBorradoUsuario = False)
        End If

        pe.AddWithAnd(New FieldCompareNullPredicate(UsuarioFields.EmailUsuario, True))


        so = New SortExpression
        so.Add(New SortClause(UsuarioFields.InicialesUsuario, SortOperator.Ascending))

        colUsuarios = New UsuarioCollection
        colUsuarios.GetMulti(pe, 0, so)

        Return colUsuarios
    End Function

    ''' <summary>
    ''' Obtener un usuario dado su ID
    ''' </summary>
    ''' <param name="iIDUsuario">El ID del Usuario</param>
    ''' <returns>Un Usuario reconstruido</returns>
    Public Shared Function ObtenerUsuario(ByVal iIDUsuario As Integer) As UsuarioEntity
        Dim usuario As UsuarioEntity = Nothing

        ' The user is looked up by primary key when the entity is constructed. No deleted filter
        ' is applied here.
        usuario = New UsuarioEntity(iIDUsuario)

        Return usuario
    End Function

    ''' <summary>
    ''' Obtiene las empresas de la BD como un string.
    ''' </summary>
    ''' <param name="iUsuarioID">El ID del Usuario</param>
    ''' <returns>El resultado formateado para salida.</returns>
    Public Shared Function ObtenerEmpresasUsuarioAsString(ByVal iUsuarioID As Int32) As String

        Dim colEmpresas As New EmpresaCollection
        Dim entEmpresa As EmpresaEntity = Nothing
        Dim strNombreEmpresa As String = String.Empty
        Dim strResultado As String = String.Empty

        'Obtenemos las empresas de ese usuario.
        colEmpresas = SoporteComun.ObtenerEmpresasUsuarios(iUsuarioID)

        For Each entEmpresa In colEmpresas
            ' Only active companies are listed. The result looks like "[A], [B]", and "-" when no
            ' active company is found.
            If (entEmpresa.EsActivoEmpresa) Then
                strNombreEmpresa = entEmpresa.NombreEmpresa
                If (strResultado.Length > 0) Then
                    strResultado = strResultado & ", [" & strNombreEmpresa & "]"
                Else
                    strResultado = "[" & strNombreEmpresa & "]"
                End If
            End If
        Next

        If (strResultado.Length = 0) Then
            strResultado = "-"
        End If

        Return strResultado

    End Function

    ''' <summary>
    ''' Obtiene los tipos de los Usuario como un string.
    ''' </summary>
    ''' <param name="iUsuarioID">El ID del Usuario</param>
    ''' <param name="bIncluierBorrado">Incluye los grupos elimnados</param>
    ''' <returns>El resultado formateado para salida.</returns>
    Public Shared Function ObtenerUsuarioGruposUsuarioAsString(ByVal iUsuarioID As Int32, Optional ByVal bIncluierBorrado As Boolean = False) As String

        Dim colUsuarioGrupos As New UsuarioGrupoCollection
        Dim entUsuarioGrupo As UsuarioGrupoEntity = Nothing
        Dim strNombreGrupo As String = String.Empty
        Dim strResultado As String = String.Empty

        'Obtenemos los grupos de ese usuario.
        colUsuarioGrupos = SoporteComun.ObtenerUsuariosTiposUsuarios(iUsuarioID, False)

        For Each entUsuarioGrupo In colUsuarioGrupos
            ' Deleted groups are listed only when bIncluierBorrado is True. The format matches the
            ' company list: "[G1], [G2]", or "-" when empty.
            If (Not entUsuarioGrupo.EsBorradoUsuarioGrupo Or bIncluierBorrado) Then
                strNombreGrupo = entUsuarioGrupo.NombreUsuarioGrupo
                If (strResultado.Length > 0) Then
                    strResultado = strResultado & ", [" & strNombreGrupo & "]"
                Else
                    strResultado = "[" & strNombreGrupo & "]"
                End If
            End If
        Next

        If (strResultado.Length = 0) Then
            strResultado = "-"
        End If

        Return strResultado

    End Function

    ''' <summary>
    ''' Determina si el nombre del Usuario ya existe o no
    ''' </summary>
    ''' <param name="strInicialesONombre">La nombre</param>
    ''' <param name="iNombreDueno">-1 indica que el nombre se asigna a sí mismo. Cualquier número positivo, el usuario dado</param>
    ''' <returns>True si no existe, False en cualquier otro caso</returns>
    Public Shared Function VerificaUsuarioInicialesONombreUnico(ByVal strInicialesONombre As String, Optional ByVal iNombreDueno As Integer = -1) As Boolean
        Dim colUsuarioTipos As UsuarioCollection = Nothing
        Dim pe As IPredicateExpression = Nothing
        Dim peAdicional As IPredicateExpression = Nothing


        pe = New PredicateExpression

        'Buscamos usuarios cuyas iniciales o nombre coincidan
        peAdicional = New PredicateExpression
        ' The text is compared for exact equality against both initials and names. For example,
        ' "JS" counts as taken if another user has initials "JS" or the name "JS". Deleted users
        ' are also checked, because there is no EsBorradoUsuario filter.
        peAdicional.Add(UsuarioFields.InicialesUsuario = strInicialesONombre)
        peAdicional.AddWithOr(UsuarioFields.NombreUsuario = strInicialesONombre)

        pe.Add(peAdicional)
        ' A negative id, which is the default -1, checks against every user. A value of 0 or more
        ' excludes that user, so an edited user can keep their own name.
        If (iNombreDueno >= 0) Then
            'Añadimos esta condición para que permita la comparación del nombre del Usuario contra sí mismo.
            pe.AddWithAnd(UsuarioFields.Idusuario <> iNombreDueno)
        End If

        colUsuarioTipos = New UsuarioCollection
        ' Only existence matters, so fetching one row is enough. The method returns True when no
        ' other user uses the text.
        colUsuarioTipos.GetMulti(pe, 1)

        Return colUsuarioTipos.Count = 0

    End Function

    ''' <summary>
    ''' Determina cuántos permisos hay en el sistema.
    ''' </summary>
    ''' <returns>El número de posibles permisos para asignar.</returns>
    Public Shared Function TieneNroOfPermisosSistema() As Integer
        Dim colUsuarioPermiso As UsuarioPermisoCollection = Nothing
        colUsuarioPermiso = New UsuarioPermisoCollection
        ' This counts every row in UsuarioPermiso with no filter. That count is the total number
        ' of permissions a group is compared against.
        colUsuarioPermiso.GetMulti(Nothing)

        Return colUsuarioPermiso.Count

    End Function

    ''' <summary>
    ''' Determina si hay algún grupo de permisos que tengan el control administrator
    ''' </summary>
    ''' <param name="iNombreDueno">El usuario a excluir de la búsqueda.</param>
    ''' <returns>True si hay Administradores, False para todos los demás casos.</returns>
    Public Shared Function TieneSistemaAdministrador(Optional ByVal iNombreDueno As Integer = -1) As Boolean
        Dim bRetorno As Boolean = False
        Dim colUsuario As UsuarioCollection = Nothing
        Dim pe As IPredicateExpression = Nothing
        Dim entUsuario As UsuarioEntity = Nothing
        Dim entUsuarioGrupo As UsuarioGrupoEntity = Nothing

        bRetorno = False

        pe = New PredicateExpression()
        pe.Add(UsuarioFields.EsBorradoUsuario = False)
        ' The excluded user lets a caller ask whether some other administrator would still exist
        ' if this user changed.
        If (iNombreDueno >= 0) Then
            pe.AddWithAnd(UsuarioFields.Idusuario <> iNombreDueno)
        End If

        'Obtenemos los Usuarios.
        colUsuario = New UsuarioCollection
        colUsuario.GetMulti(pe)

        'Verificamos si tenemos todos los permisos, para entonces tener el control.
        bRetorno = False
        ' A non-deleted user counts as an administrator when any of their groups holds exactly as
        ' many permissions as exist in the system. If no permissions are defined, a group with
        ' none also matches. Exit For only leaves the group loop, so the remaining users are still
        ' scanned.
        For Each entUsuario In colUsuario
            'Entramos todos los grupos.
            For Each entUsuarioGrupo In entUsuario.GetMultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(False)
                ' The total is queried again for every group checked. A permission added between
                ' calls can change the comparison partway through the loop.
                If (entUsuarioGrupo.GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(False).Count = TieneNroOfPermisosSistema()) Then
                    bRetorno = True
                    Exit For
                End If
            Next
        Next

        Return bRetorno

    End Function

    ''' <summary>
    ''' Agrega un nuevo Usuario a la base de datos
    ''' </summary>
    ''' <param name="usuario">El Usuario a añadir</param>
    Public Shared Sub AgregarUsuario(ByVal usuario As UsuarioEntity)

        Dim trans As Transaction = Nothing
        Dim ex As Exception

        trans = New Transaction(IsolationLevel.ReadCommitted, "AgregarUsuario")

        Try
            'Guardamos el usuario antes de agregarle los permisos.
            'Agregamos el Usuario
            trans.Add(usuario)
            ' New users always start as not deleted, whatever the caller set.
            usuario.EsBorradoUsuario = False
            ' The user row is saved before its group and company links, so the links are written
            ' after the user they refer to. Each collection joins the transaction before
            ' SaveMulti, so a failure anywhere rolls back all of it.
            usuario.Save()

            trans.Add(usuario.GetMultiUsuarioUsuarioGrupo(False))
            usuario.GetMultiUsuarioUsuarioGrupo(False).SaveMulti()

            trans.Add(usuario.GetMultiEmpresaUsuario(False))
            usuario.GetMultiEmpresaUsuario(False).SaveMulti()

            trans.Commit()
        Catch ex
            trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            trans.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Guarda los cambios para el Usuario
    ''' </summary>
    ''' <param name="usuario">El Usuario con los cambios</param>
    Public Shared Sub EditarUsuario(ByVal usuario As UsuarioEntity, ByVal lsDeletedUsuarioGrupo As List(Of UsuarioUsuarioGrupoEntity), ByVal lsDeletedEmpresa As List(Of EmpresaUsuarioEntity), Optional ByVal trans As Transaction = Nothing)
        Dim bCommitTransaction As Boolean = False
        Dim entEmpresaUsuario As EmpresaUsuarioEntity = Nothing
        Dim entUsuarioUsuarioGrupo As UsuarioUsuarioGrupoEntity = Nothing
        Dim ex As Exception

        entEmpresaUsuario = Nothing

        ' When a transaction is passed in, the caller owns it. This method then never commits,
        ' rolls back or disposes it, and the caller must do that.
        If (trans Is Nothing) Then
            trans = New Transaction(IsolationLevel.ReadCommitted, "EditarUsuario")
            bCommitTransaction = True
        Else
            bCommitTransaction = False
        End If

        Try
            'Guardamos el usuario antes de agregarle los permisos.
            trans.Add(usuario)
            usuario.Save()

            trans.Add(usuario.GetMultiUsuarioUsuarioGrupo(False))
            usuario.GetMultiUsuarioUsuarioGrupo(False).SaveMulti()
            ' The removed group links are deleted after the current links are saved, inside the
            ' same transaction. A Nothing list skips this step.
            If (Not lsDeletedUsuarioGrupo Is Nothing) Then
                For Each entUsuarioUsuarioGrupo In lsDeletedUsuarioGrupo
                    trans.Add(entUsuarioUsuarioGrupo)
                    entUsuarioUsuarioGrupo.Delete()
                Next
            End If

            trans.Add(usuario.GetMultiEmpresaUsuario(False))
            usuario.GetMultiEmpresaUsuario(False).SaveMulti()

            ' The removed company links are handled the same way. A Nothing list means no company
            ' links are removed.
            If (Not lsDeletedEmpresa Is Nothing) Then
                For Each entEmpresaUsuario In lsDeletedEmpresa
                    trans.Add(entEmpresaUsuario)
                    entEmpresaUsuario.Delete()
                Next
            End If

            If (bCommitTransaction) Then
                trans.Commit()
            End If
        Catch ex
            If (bCommitTransaction) Then
                trans.Rollback()
            End If
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If (bCommitTransaction) Then
                trans.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Guarda los cambios para el Usuario
    ''' </summary>
    ''' <param name="usuario">El Usuario con los cambios</param>
    Public Shared Sub EditarUsuario(ByVal usuario As UsuarioEntity)

        Dim trans As Transaction = Nothing
        Dim ex As Exception
        Dim entEmpresa As EmpresaUsuarioEntity = Nothing

        entEmpresa = Nothing

        trans = New Transaction(IsolationLevel.ReadCommitted, "EditarUsuario")

        Dim entUsuarioUsuarioGrupo As UsuarioUsuarioGrupoEntity = Nothing

        Try
            'Guardamos el usuario antes de agregarle los permisos.
            trans.Add(usuario)
            ' Only the user row is saved. Changes to its group or company collections are not
            ' written by this overload.
            usuario.Save()
            trans.Commit()
        Catch ex
            trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            trans.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' En realidad no elimina sino que marca como eliminado! 
    ''' </summary>
    ''' <param name="usuario">El Usuario a marcar como eliminado.</param>
    Public Shared Sub EliminarUsuario(ByVal usuario As UsuarioEntity, ByVal bEliminarLogs As Boolean)
        Dim trans As Transaction = Nothing
        Dim ex As Exception

        trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarUsuario")

        Try
            ' The stored procedure marks the user as deleted rather than removing the row.
            ' bEliminarLogs is passed through unchanged.
            ActionProcedures.SpEliminarUsuario(usuario.Idusuario, False, bEliminarLogs)

            trans.Commit()
        Catch ex
            trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            trans.Dispose()
        End Try

    End Sub

#End Region

End Class
