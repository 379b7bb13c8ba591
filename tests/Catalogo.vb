Imports System.Reflection
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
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

    ''' <summary>
    ''' A bank or cash box of the company, added as the entity form adds it, from the company's first day.
    ''' </summary>
    Public Function EntidadAgregar(ByVal objEmpresa As EmpresaEntity, ByVal intTipo As enDBEntidadTipo, ByVal strNombre As String, ByVal dblSaldoInicial As Double) As EntidadEntity
        Dim objEntidad As EntidadEntity = objEmpresa.Entidad.AddNew()

        objEntidad.SecuenciaEntidad = 1
        objEntidad.NombreEntidad = strNombre
        objEntidad.IdentidadTipo = intTipo
        objEntidad.FechaInicialEntidad = objEmpresa.FechaPeriodoInicialEmpresa
        objEntidad.SaldoInicialEntidad = dblSaldoInicial
        objEntidad.EsActivoEntidad = True
        objEntidad.EsPrimariaEntidad = True
        objEntidad.NotasEntidad = String.Empty
        SoporteEntidades.AgregarEntidad(objEmpresa.Idempresa, objEntidad, Nothing)
        Return objEntidad
    End Function

    ''' <summary>
    ''' A pending entry dated today on the account, added as the entry form adds it.
    ''' </summary>
    Public Sub ApunteAgregar(ByVal intIDEmpresa As Integer, ByVal intTipo As enDBApunteTipo, ByVal intIDDestino As Integer, ByVal dblSaldo As Double)
        Dim objApunte As New ApunteEntity()

        objApunte.IdapunteTipo = intTipo
        objApunte.IdapunteEstatus = enDBApunteEstatus.Pendiente
        objApunte.IdentidadDestino = intIDDestino
        objApunte.IdentidadOrigen = Nothing
        objApunte.ConceptoApunte = "Varios: " & intTipo.ToString
        objApunte.SaldoApunte = dblSaldo
        objApunte.FacturaApunte = String.Empty
        objApunte.FechaApunte = Today
        objApunte.NotasApunte = String.Empty
        SoporteApunte.AgregarApunte(objApunte, intIDEmpresa, Nothing)
    End Sub

End Module
