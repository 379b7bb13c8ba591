Imports System.Reflection
Imports DalvoLio
Imports MitaVo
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

    ''' <summary>
    ''' SoporteDeIdiomas builds its text reader once per process: forget it, so that the next text is
    ''' read with the current base name.
    ''' </summary>
    Public Sub OlvidarTextos()
        For Each strCampo As String In {"_resManager", "_culInfo"}
            GetType(SoporteDeIdiomas).GetField(strCampo, BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        Next
    End Sub

    Public Sub CatalogoNuevo()
        Dim blnYaExiste As Boolean
        Dim strMsjErr As String = String.Empty

        ' The program names its texts first of all (Aplicacion.Main).
        SoporteDeIdiomas.CulturaNombreBase = "GestionTesoreria"
        OlvidarTextos()

        SQLExpressAyuda.Producto = SQLExpressAyuda.enProducto.GestionTesoreria
        SQLExpressAyuda.ExecuteSqlNonQuery("DROP DATABASE IF EXISTS `GestiónTesoreria`", "master")
        Assert.True(SQLExpressAyuda.BBDDCrear(blnYaExiste, strMsjErr), strMsjErr)
        Assert.True(GTAccesoCapaDatosSoporte.SoporteBBDDCrearYActualizar.BBDDCrear(strMsjErr), strMsjErr)
    End Sub

End Module
