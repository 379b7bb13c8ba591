' Checks that language support reads texts from .resources files that the test writes at run time
' into a Resources folder under the program's startup path. A neutral file and an es-ES file are
' written first. The test then switches the base name and the culture, and checks lookup, "#*#"
' filling, the missing-text reply, change-log markers and the list of languages. The earlier base
' name is put back in Finally.
Imports System.IO
Imports System.Resources
Imports MitaVo
Imports Xunit

''' <summary>
''' SoporteDeIdiomas on a Resources folder that the test writes beside the running program.
''' </summary>
Public Class SoporteDeIdiomasPruebas

    ''' <summary>
    ''' Takes keys and values in alternating order, so the pair list must have an even length, or
    ''' the last value index falls past the array end.
    ''' </summary>
    Private Shared Sub EscribirRecursos(ByVal strArchivo As String, ByVal ParamArray strPares() As String)
        Dim strCarpeta As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "Resources")

        Directory.CreateDirectory(strCarpeta)
        Using escritor As New ResourceWriter(Path.Combine(strCarpeta, strArchivo))
            For i As Integer = 0 To strPares.Length - 1 Step 2
                escritor.AddResource(strPares(i), strPares(i + 1))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TomarTexto_LeeRellenaYAvisaDeLosQueFaltan()
        ' Saved so that Finally can restore it and later tests keep their own base name.
        Dim strBaseAnterior As String = SoporteDeIdiomas.CulturaNombreBase

        EscribirRecursos("PruebaIdiomas.resources", "00042", "Neutro")
        ' The assertions below expect number 42 to find the key "00042", and each "#*#" to take
        ' one argument in order.
        EscribirRecursos("PruebaIdiomas.es-ES.resources", "00042", "Hola", "00043", "De #*# a #*#")
        Try
            OlvidarTextos()
            SoporteDeIdiomas.CulturaNombreBase = "PruebaIdiomas"
            SoporteDeIdiomas.LlevarActualInfoCultura("es-ES")

            Assert.Equal("Hola", SoporteDeIdiomas.TomarTexto(42))
            Assert.Equal("De Ana a Luis", SoporteDeIdiomas.TomarTextoConArgs(43, "Ana", "Luis"))
            ' With only one argument, the second "#*#" is left as it is.
            Assert.Equal("De Ana a #*#", SoporteDeIdiomas.TomarTextoConArgs(43, "Ana"))
            ' No key exists for 44, so the reply is the number followed by "Falta Texto", and
            ' arguments change nothing.
            Assert.Equal("44 Falta Texto", SoporteDeIdiomas.TomarTexto(44))
            Assert.Equal("44 Falta Texto", SoporteDeIdiomas.TomarTextoConArgs(44, "Ana"))
            ' The marker ##**00042**## is replaced by that key's text, and the text around it is
            ' kept.
            Assert.Equal("Texto Hola.", SoporteDeIdiomas.TomarTextoParaChangeLog("Texto ##**00042**##."))

            Dim lstIdiomas = SoporteDeIdiomas.TomarIdiomasDisponibles()
            ' Only es-ES is expected, so the neutral file written above must not count as a
            ' language.
            Assert.Single(lstIdiomas)
            Assert.Equal("es-ES", lstIdiomas(0).KeyIdioma)
        Finally
            SoporteDeIdiomas.CulturaNombreBase = strBaseAnterior
            OlvidarTextos()
        End Try
    End Sub

End Class
