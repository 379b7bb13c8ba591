' Checks a logged-in user against a freshly created catalog: permissions granted through group
' membership, and number formatting taken from the user's saved symbols and decimals. Each test
' inserts its data through entity Save calls or config edits before LlevarUsuario loads the user.
' The shared "DALNENIA" collection keeps xUnit from running these tests in parallel with others
' that use the same catalog.
Imports AlroVio
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports Xunit

''' <summary>
''' El usuario de la sesion sobre un catalogo nuevo: sus permisos y su presentacion de numeros.
''' </summary>
<Collection("DALNENIA")>
Public Class UsuarioConectadoPruebas

    Public Sub New()
        ' xUnit builds a new instance for each test, so each test starts on its own new catalog.
        CatalogoNuevo()
    End Sub

    <Fact>
    Public Sub UsuarioTienePermisos_SegunSuGrupo()
        Dim objGrupo As New UsuarioGrupoEntity()
        Dim objUsuario As New UsuarioEntity()
        Dim objUsuarioConectado As New UsuarioConectado()

        ' El primer usuario esta en el grupo que tiene todos los permisos.
        objUsuarioConectado.LlevarUsuario(New UsuarioEntity(1))
        Assert.True(objUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EditarAlarmas))

        ' Un usuario en un grupo sin permisos.
        objGrupo.NombreUsuarioGrupo = "Consulta"
        objGrupo.NotasUsuarioGrupo = String.Empty
        objGrupo.EsBorradoUsuarioGrupo = False
        ' The group and user are saved first so their generated ids exist before the link row
        ' refers to them.
        objGrupo.Save()
        objUsuario.NombreUsuario = "Invitado"
        objUsuario.InicialesUsuario = "INV"
        objUsuario.ContrasenaUsuario = "x"
        objUsuario.EmailUsuario = String.Empty
        objUsuario.IdiomaUsuario = "es-ES"
        objUsuario.NotasUsuario = String.Empty
        objUsuario.EsBorradoUsuario = False
        objUsuario.Save()
        Dim objEnlace As New UsuarioUsuarioGrupoEntity()
        objEnlace.Idusuario = objUsuario.Idusuario
        objEnlace.IdusuarioGrupo = objGrupo.IdusuarioGrupo
        objEnlace.Save()

        ' Uses a new instance so the result does not depend on the earlier LlevarUsuario call.
        objUsuarioConectado = New UsuarioConectado()
        objUsuarioConectado.LlevarUsuario(New UsuarioEntity(objUsuario.Idusuario))
        Assert.False(objUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EditarAlarmas))
    End Sub

    <Fact>
    Public Sub PresentacionNumeros_ConLosSimbolosYDecimalesDelUsuario()
        SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.SimboloDecimal, 1, ",")
        SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.SimboloMillares, 1, ".")
        SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.NroDecimales, 1, "2")
        SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.Mascara, 1, "3")
        SistemaPreferencias.UsuarioConectado.LlevarUsuario(New UsuarioEntity(1))

        ' -1234567.891 rounds to two decimals (",89") and the integer part is grouped in threes
        ' with ".", giving "-1.234.567,89".
        Assert.Equal("-1.234.567,89", PresentacionNumeros.GetDoubleAsString(-1234567.891))
        Assert.Equal("1234567,89", PresentacionNumeros.GetDoubleAsString(1234567.891, False))
        ' "." is read as the thousands separator and "," as the decimal separator, so "1.234,5"
        ' parses to 1234.5.
        Assert.Equal(1234.5, PresentacionNumeros.GetStringAsDouble("1.234,5"))
        ' Dos simbolos decimales no son un numero: vale 0.
        Assert.Equal(0.0, PresentacionNumeros.GetStringAsDouble("1,2,3"))
        Assert.Equal("1.234,50 EUR", PresentacionNumeros.GetDoubleAsMoneyString(1234.5, ",", 2, ".", 3, "EUR", True))
        ' The explicit arguments replace the user's settings: "." decimal, one decimal, "'" every
        ' three digits, giving "1'234.5".
        Assert.Equal("1'234.5", PresentacionNumeros.GetDoubleAsString(1234.5, ".", 1, "'", 3))
    End Sub

End Class
