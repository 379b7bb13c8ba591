' Tests SQLExpressAyuda against the DALNENIA server with the product set to Indefinido, and the
' constructor drops the Indefinido catalog so every fact starts without it. Two helpers support
' the facts: one runs the stub start/stop scripts through bash, and the other counts rows through
' its own MySqlConnector connection, apart from the helper being tested. The facts cover how
' existence is reported, creation twice in a row, scripts split on GO, how server errors come
' back, and an SMO backup and restore round trip.
Imports System.Configuration
Imports System.IO
Imports DalvoLio
Imports Microsoft.SqlServer.Management.Smo
Imports MySqlConnector
Imports Xunit

''' <summary>
''' DalvoLio.SQLExpressAyuda sobre la instancia de sustitución: comprobar, crear, ejecutar scripts con GO,
''' y respaldar y restaurar como lo hacen frmBBDDRespaldo y frmBBDDRestauracion. Usa el catálogo del
''' producto Indefinido ("Indefinido"), que cada prueba empieza sin él.
''' </summary>
<Collection("DALNENIA")>
Public Class DalvoLioPruebas

    ''' <summary>
    ''' Producto is set before any call, since the catalog the helper works on depends on it.
    ''' </summary>
    Public Sub New()
        SQLExpressAyuda.Producto = SQLExpressAyuda.enProducto.Indefinido
        ' Sent to "master", because the catalog being dropped may not exist; IF EXISTS keeps that
        ' case from failing.
        SQLExpressAyuda.ExecuteSqlNonQuery("DROP DATABASE IF EXISTS Indefinido", "master")
    End Sub

#Region " Ayudas "

    ''' <summary>
    ''' Ejecuta stubs/DALNENIA/start o stop, buscando la carpeta desde la de las pruebas hacia arriba.
    ''' </summary>
    Private Shared Sub Instancia(ByVal strAccion As String)
        ' The search starts at the folder the tests run from and climbs one parent at a time.
        Dim dirCarpeta As DirectoryInfo = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(dirCarpeta.FullName, "stubs", "DALNENIA", strAccion))
            dirCarpeta = dirCarpeta.Parent
        End While
        ' The script path is quoted so that folders with spaces reach bash as one argument.
        Using prc As Process = Process.Start("bash", """" & Path.Combine(dirCarpeta.FullName, "stubs", "DALNENIA", strAccion) & """")
            ' Waiting makes the server's new state settled before the test goes on.
            prc.WaitForExit()
        End Using
    End Sub

    Private Shared Function ContarFilas(ByVal strTabla As String) As Long
        ' Reads the DALNENIA connection string from the app configuration and changes only its
        ' database to Indefinido.
        Dim objCadena As New MySqlConnectionStringBuilder(ConfigurationManager.ConnectionStrings("DALNENIA").ConnectionString)
        objCadena.Database = "Indefinido"
        Using cn As New MySqlConnection(objCadena.ConnectionString), cmd As New MySqlCommand("SELECT COUNT(*) FROM " & strTabla, cn)
            cn.Open()
            ' COUNT(*) comes back as an object, and Convert.ToInt64 turns it into the Long that
            ' the facts compare.
            Return Convert.ToInt64(cmd.ExecuteScalar())
        End Using
    End Function

#End Region

    <Fact>
    Public Sub BBDDAsegurarExiste_CatalogoQueFalta_PideCrearlo()
        Dim blnNecesitoCrear As Boolean
        Dim strMsjErr As String = String.Empty

        ' The call succeeds (True) because the check itself worked. The flag then says the catalog
        ' still has to be created.
        Assert.True(SQLExpressAyuda.BBDDAsegurarExiste(blnNecesitoCrear, strMsjErr), strMsjErr)
        Assert.True(blnNecesitoCrear)
    End Sub

    <Fact>
    Public Sub BBDDAsegurarExiste_InstanciaDetenida_FallaConElMensajeDelServicio()
        Dim blnNecesitoCrear As Boolean
        Dim strMsjErr As String = String.Empty

        ' The server is stopped, and the Finally starts it again even if an assertion fails, so
        ' later facts in the collection find it running.
        Instancia("stop")
        Try
            ' Detenido se espera como estado pasajero: unos 90 s antes del mensaje.
            Assert.False(SQLExpressAyuda.BBDDAsegurarExiste(blnNecesitoCrear, strMsjErr))
            Assert.Equal("El servicio de SQL Express no ha sido iniciado.", strMsjErr)
        Finally
            Instancia("start")
        End Try
    End Sub

    <Fact>
    Public Sub BBDDCrear_CreaElCatalogoYLaSegundaVezYaEstaba()
        Dim blnYaExiste As Boolean
        Dim strMsjErr As String = String.Empty

        ' The first call creates the catalog, so blnYaExiste comes back False.
        Assert.True(SQLExpressAyuda.BBDDCrear(blnYaExiste, strMsjErr), strMsjErr)
        Assert.False(blnYaExiste)
        ' The second call finds the catalog already there and sets blnYaExiste to True, while
        ' still returning True.
        Assert.True(SQLExpressAyuda.BBDDCrear(blnYaExiste, strMsjErr), strMsjErr)
        Assert.True(blnYaExiste)
    End Sub

    <Fact>
    Public Sub ExecuteSqlNonQuery_DosLotesSeparadosPorGO()
        ' Only setup here; the result is not checked.
        SQLExpressAyuda.BBDDCrear(False, String.Empty)

        ' The GO lines split the script into two batches, the table and then the procedure, so the
        ' procedure body keeps its inner semicolon within one batch.
        SQLExpressAyuda.ExecuteSqlNonQuery("CREATE TABLE Prueba (Id INT NOT NULL PRIMARY KEY)" & vbCrLf & "GO" & vbCrLf &
                                           "CREATE PROCEDURE spPrueba()" & vbCrLf & "BEGIN" & vbCrLf & "  INSERT INTO Prueba VALUES (1);" & vbCrLf & "END" & vbCrLf & "GO")
        SQLExpressAyuda.ExecuteSqlNonQuery("CALL spPrueba()")

        ' A count of exactly 1 shows that the procedure from the second batch was created and ran.
        Assert.Equal(1L, ContarFilas("Prueba"))
    End Sub

    <Fact>
    Public Sub ExecuteSqlNonQuery_ErrorDelServidor_SeRelanzaConSuMensaje()
        SQLExpressAyuda.BBDDCrear(False, String.Empty)

        ' The first batch runs and the second fails. Assert.Throws matches the exact type, so the
        ' error has to come back as a plain Exception.
        Dim ex As Exception = Assert.Throws(Of Exception)(Sub() SQLExpressAyuda.ExecuteSqlNonQuery("SELECT 1" & vbCrLf & "GO" & vbCrLf & "INSERT INTO NoExiste VALUES (1)"))

        ' The server's text, with the table name in it, has to survive the rethrow.
        Assert.Contains("NoExiste", ex.Message)
    End Sub

    <Fact>
    Public Sub Respaldo_FilaBorrada_LaRestauracionLaDevuelve()
        ' GetTempFileName creates an empty file. Initialize set to True overwrites it, so the file
        ' holds one backup set, which FileNumber 1 then selects.
        Dim strArchivo As String = Path.GetTempFileName()
        Dim srv As New Server(".\DALNENIA")
        Dim bkRespaldo As New Backup With {.Action = BackupActionType.Database, .Database = "Indefinido", .Initialize = True}
        Dim rsRestaurar As New Restore With {.Database = "Indefinido", .ReplaceDatabase = True, .FileNumber = 1}
        SQLExpressAyuda.BBDDCrear(False, String.Empty)
        SQLExpressAyuda.ExecuteSqlNonQuery("CREATE TABLE Prueba (Id INT NOT NULL PRIMARY KEY)" & vbCrLf & "GO" & vbCrLf & "INSERT INTO Prueba VALUES (1)")
        Try
            bkRespaldo.Devices.Add(New BackupDeviceItem(strArchivo, DeviceType.File))
            ' The backup is taken while the one row is still there, before the delete below.
            bkRespaldo.SqlBackup(srv)
            SQLExpressAyuda.ExecuteSqlNonQuery("DELETE FROM Prueba")
            Assert.Equal(0L, ContarFilas("Prueba"))

            rsRestaurar.Devices.AddDevice(strArchivo, DeviceType.File)
            ' One header row confirms that the file holds a single backup set.
            Assert.Equal(1, rsRestaurar.ReadBackupHeader(srv).Rows.Count)
            ' ReplaceDatabase lets the restore overwrite the catalog that still exists.
            rsRestaurar.SqlRestore(srv)

            Assert.Equal(1L, ContarFilas("Prueba"))
        Finally
            ' The temporary backup file is removed whether or not the asserts passed.
            File.Delete(strArchivo)
        End Try
    End Sub

End Class
