Imports DalvoLio
Imports Xunit

''' <summary>
''' Every test that uses the database runs in this one collection, one after another.
''' </summary>
<CollectionDefinition("DALNENIA")>
Public Class ColeccionDALNENIA
End Class

''' <summary>
''' A new catalog GestiónTesoreria, created the program's way: the empty catalog (DalvoLio), then
''' the embedded script GestionTesoreria.sql (GTAccesoCapaDatosSoporte).
''' </summary>
Public Module Catalogo

    Public Sub CatalogoNuevo()
        Dim blnYaExiste As Boolean
        Dim strMsjErr As String = String.Empty

        SQLExpressAyuda.Producto = SQLExpressAyuda.enProducto.GestionTesoreria
        SQLExpressAyuda.ExecuteSqlNonQuery("DROP DATABASE IF EXISTS `GestiónTesoreria`", "master")
        Assert.True(SQLExpressAyuda.BBDDCrear(blnYaExiste, strMsjErr), strMsjErr)
        Assert.True(GTAccesoCapaDatosSoporte.SoporteBBDDCrearYActualizar.BBDDCrear(strMsjErr), strMsjErr)
    End Sub

End Module
