' Loads the companies and the user groups linked to one user ID through LLBLGen Pro many-to-many
' collection fetches, each sorted ascending by name.
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses

Public Class SoporteComun


    Public Shared Function ObtenerEmpresasUsuarios(iUsuarioID As Integer) As EmpresaCollection

        ' The user entity serves as the related entity for the fetch, so its ID selects which
        ' company links are read.
        Dim oUsuarioEnt As New UsuarioEntity(iUsuarioID)
        Dim oEmpresasColl As New EmpresaCollection
        Dim oSort As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing


        oSort = New SD.LLBLGen.Pro.ORMSupportClasses.SortExpression()

        oSort.Add(New SD.LLBLGen.Pro.ORMSupportClasses.SortClause(EmpresaFields.NombreEmpresa, SD.LLBLGen.Pro.ORMSupportClasses.SortOperator.Ascending))

        ' Companies are reached through the EmpresaUsuario link table, and a maximum of 0 returns
        ' every matching row.
        oEmpresasColl.GetMultiManyToManyUsingUsuarioCollectionViaEmpresaUsuario(oUsuarioEnt, 0, oSort)
        Return oEmpresasColl

    End Function

    Public Shared Function ObtenerUsuariosTiposUsuarios(iUsuarioID As Integer, Optional bIncluierBorrado As Boolean = False) As UsuarioGrupoCollection

        Dim oUsuarioEnt As New UsuarioEntity(iUsuarioID)
        Dim oUsuariosTipos As New UsuarioGrupoCollection
        Dim oSort As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing

        oSort = New SD.LLBLGen.Pro.ORMSupportClasses.SortExpression()

        oSort.Add(New SD.LLBLGen.Pro.ORMSupportClasses.SortClause(UsuarioGrupoFields.NombreUsuarioGrupo, SD.LLBLGen.Pro.ORMSupportClasses.SortOperator.Ascending))

        ' Groups are reached through the UsuarioUsuarioGrupo link table, with no row limit and
        ' sorted by group name.
        oUsuariosTipos.GetMultiManyToManyUsingUsuarioCollectionViaUsuarioUsuarioGrupo(oUsuarioEnt, 0, oSort)

        Return oUsuariosTipos

    End Function

End Class
