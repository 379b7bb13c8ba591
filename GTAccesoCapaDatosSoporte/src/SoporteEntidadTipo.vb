' Loads every entity-type row, with no filter, ordered ascending by SecuenciaEntidadTipo.
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Public Class SoporteEntidadTipo

    Public Shared Function ObtenerEntidadTipo() As EntidadTipoCollection

        Dim col As New EntidadTipoCollection

        Dim sort As ISortExpression = Nothing
        sort = New SortExpression()
        sort.Add(New SortClause(EntidadTipoFields.SecuenciaEntidadTipo, SortOperator.Ascending))

        col = New EntidadTipoCollection
        ' A Nothing filter reads all rows, and the omitted middle argument leaves the row count
        ' unlimited.
        col.GetMulti(Nothing, , sort)

        Return col

    End Function

End Class
