Imports RalvoNia
Imports Xunit

''' <summary>
''' Las fechas del periodo de prueba que ManejarBBDD y ManejarLc escriben y leen con Lccre.
''' </summary>
Public Class LccrePruebas

    <Fact>
    Public Sub FechaDeInstalacionYDeUltimoUso_SeLeenComoSeEscribieron()
        Dim dtInstalacion As New Date(2026, 3, 1, 9, 30, 15)
        Dim dtUltimoUso As New Date(2026, 3, 20, 18, 5, 0)

        Assert.Equal(dtInstalacion, Lccre.ObtenerTI(Lccre.CrearTI(dtInstalacion)))
        Assert.Equal(dtUltimoUso, Lccre.ObtenerTUVU(Lccre.CrearTUVU(dtUltimoUso)))
    End Sub

    <Fact>
    Public Sub ValorAlteradoVacioOCambiado_SeLeeAntesDe1975()
        Dim strTI As String = Lccre.CrearTI(New Date(2026, 3, 1))
        Dim strAlterado As String = strTI.Substring(0, 10) & If(strTI(10) = "0"c, "1", "0") & strTI.Substring(11)

        Assert.True(Lccre.ObtenerTI(strAlterado).Year < 1975)
        Assert.True(Lccre.ObtenerTI(String.Empty).Year < 1975)
        ' Una fecha de instalacion no vale como fecha de ultimo uso.
        Assert.True(Lccre.ObtenerTUVU(strTI).Year < 1975)
    End Sub

End Class
