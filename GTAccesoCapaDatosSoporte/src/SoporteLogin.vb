' Finds login candidates whose name or initials match the given text. Also collects the distinct
' permission IDs a user receives through every group they belong to. Soft-deleted users and groups
' are skipped unless the caller asks to include them.
Imports System.Collections.Generic
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo
Imports SD.LLBLGen.Pro.ORMSupportClasses

Public Class SoporteLogin

#Region "Load"
    Public Shared Function ObtenerUsuariosParaNombreOInicial(ByVal strNombreOInicial As String, _
                                                            Optional ByVal bIncluierBorrado As Boolean = False) As UsuarioCollection

        Dim colUsuario As UsuarioCollection = Nothing
        Dim filter As IPredicateExpression = Nothing
        Dim filterInterior As IPredicateExpression = Nothing

        ' The inner predicate groups the name-or-initials OR, so the deleted-flag AND applies to
        ' both alternatives. Several users can match, and no match returns an empty collection.
        filter = New PredicateExpression
        filterInterior = New PredicateExpression
        filterInterior.Add(UsuarioFields.NombreUsuario = strNombreOInicial)
        filterInterior.AddWithOr(UsuarioFields.InicialesUsuario = strNombreOInicial)

        filter.Add(filterInterior)
        If Not bIncluierBorrado Then
            filter.AddWithAnd(New FieldCompareValuePredicate(UsuarioFields.EsBorradoUsuario, ComparisonOperator.Equal, False))
        End If
        colUsuario = New UsuarioCollection
        colUsuario.GetMulti(filter)

        Return colUsuario

    End Function

    ''' <summary>
    ''' Builds the union of permission IDs across the user's groups, in first-seen order. For
    ''' example, groups {1,2} and {2,5} give [1,2,5].
    ''' </summary>
    Public Shared Function ObtenerPermisosUsuario(ByVal iUsuarioID As Integer, Optional ByVal bIncluierBorrado As Boolean = False) As List(Of Integer)

        Dim eUsuario As New UsuarioEntity(iUsuarioID)
        Dim colGrupoUsuario As New UsuarioGrupoCollection
        Dim eGrupoUsuario As UsuarioGrupoEntity = Nothing
        Dim colUsuarioPermiso As UsuarioPermisoCollection = Nothing
        Dim lsRetorno As New List(Of Integer)
        Dim ePermiso As UsuarioPermisoEntity = Nothing

        colGrupoUsuario.GetMultiManyToManyUsingUsuarioCollectionViaUsuarioUsuarioGrupo(eUsuario)

        For Each eGrupoUsuario In colGrupoUsuario
            ' A deleted group is skipped unless bIncluierBorrado is True.
            If Not eGrupoUsuario.EsBorradoUsuarioGrupo Or bIncluierBorrado Then

                colUsuarioPermiso = New UsuarioPermisoCollection
                colUsuarioPermiso.GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(eGrupoUsuario)

                For Each ePermiso In colUsuarioPermiso
                    ' A permission shared by several groups is added only once.
                    If Not lsRetorno.Contains(ePermiso.IdusuarioPermiso) Then
                        lsRetorno.Add(ePermiso.IdusuarioPermiso)
                    End If
                Next
            End If
        Next

        Return lsRetorno

    End Function
#End Region

End Class
