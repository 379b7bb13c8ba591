' Prepares and maintains, through SMO, the SQL Server Express database of the selected product on
' the local named instance DALNENIA. Setting Producto fixes the database name used by every call.
' It also pushes the long product name to SQLExpressRutasYArchivos, which rebuilds the folder
' paths, so Producto must be set before the database or folder methods. BBDDAsegurarExiste waits
' for the instance service to run, checks that master answers and reports through
' bBBDDNecesitoCrear whether BBDDCrear is needed; BBDDCrearEstructuraYData then runs scripts in
' that database. All state is shared, and most failures come back as False plus text in a ByRef
' message built from the replaceable templates below.
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common

Public Class SQLExpressAyuda
    ''' <summary>
    ''' The "#*#" marker is replaced by a database name before each connection, so one template
    ''' serves master and the product database alike; the server part points at the named instance
    ''' whose service BBDDAsegurarExiste polls.
    ''' </summary>
    Private Const DB_ConexionString As String = "data source=.;server=.\DALNENIA;initial catalog=#*#;integrated security=SSPI;persist security info=False;packet size=4096"
    Private Const BBDD_NombreMaster As String = "master"
    ''' <summary>
    ''' Templates containing "#*#" get details substituted with Replace; if a replacement text
    ''' passed to LlevarTextos lacks the marker, the details are silently dropped from the message.
    ''' </summary>
    Private Shared _strGeneralError As String = "Error: #*#"
    Private Shared _strGeneralErrorEstructura As String = "No fue posible crear las estructuras de archivos."
    Private Shared _strGeneralErrorBBDDConexion As String = "No es posible establecer la conexión a la base de datos [#*#]."
    Private Shared _strGeneralErrorBBDDConexionTiempoEspera As String = "Tiempo de espera por la conexion ha expirado."
    Private Shared _strGeneralErrorBBDDCreado As String = "No es posible crear la base de datos [#*#]."
    Private Shared _strGeneralErrorBBDDServicioChequeaba As String = "Error cuando se chequeaba el estatus de SQL Express."
    Private Shared _strGeneralErrorBBDDServicioIncorrectaInstalacion As String = "SQL Express no está instalado correctamente."
    Private Shared _strGeneralErrorBBDDServicioNoIniciado As String = "El servicio de SQL Express no ha sido iniciado."
    ''' <summary>
    ''' Starts as Indefinido, so until Producto is set, both name functions return "Indefinido" and
    ''' that is the database name used.
    ''' </summary>
    Private Shared _producto As enProducto = SQLExpressAyuda.enProducto.Indefinido

    ''' <summary>
    ''' Definimos cuales son los productos posibles.
    ''' </summary>
    ''' <remarks>Con esta enumeracion podremos evaluar cual producto elegir y manipular el comportamiento de la aplicacion en cuanto a construccion de las estructuras de los datos y nombres de los productos.</remarks>
    Public Enum enProducto
        Indefinido = 0
        GestionTesoreria = 1
    End Enum


    Public Shared Property Producto() As enProducto
        Get
            Return _producto
        End Get
        Set(ByVal value As enProducto)
            ' The paths are recomputed only on a real change; assigning Indefinido at start pushes
            ' nothing, which matches the "Indefinido" default already held by
            ' SQLExpressRutasYArchivos.
            If Not _producto = value Then
                _producto = value
                SQLExpressRutasYArchivos.NombreProducto = ObtenerNombreProductoLargo()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Pasamos los textos necesarios que se muestran en diferentes contextos.
    ''' </summary>
    Public Shared Sub LlevarTextos(ByVal strGeneralError As String, ByVal strGeneralErrorEstructura As String, ByVal strGeneralErrorBBDDConexion As String, ByVal strGeneralErrorBBDDConexionTiempoEspera As String, ByVal strGeneralErrorBBDDCreado As String, ByVal strGeneralErrorBBDDServicioChequeaba As String, ByVal strGeneralErrorBBDDServicioIncorrectaInstalacion As String, ByVal strGeneralErrorBBDDServicioNoIniciado As String)
        ' Overwrites all eight templates at once; callers cannot change just one.
        _strGeneralError = strGeneralError
        _strGeneralErrorEstructura = strGeneralErrorEstructura
        _strGeneralErrorBBDDConexion = strGeneralErrorBBDDConexion
        _strGeneralErrorBBDDConexionTiempoEspera = strGeneralErrorBBDDConexionTiempoEspera
        _strGeneralErrorBBDDCreado = strGeneralErrorBBDDCreado
        _strGeneralErrorBBDDServicioChequeaba = strGeneralErrorBBDDServicioChequeaba
        _strGeneralErrorBBDDServicioIncorrectaInstalacion = strGeneralErrorBBDDServicioIncorrectaInstalacion
        _strGeneralErrorBBDDServicioNoIniciado = strGeneralErrorBBDDServicioNoIniciado
    End Sub

    ''' <summary>
    ''' Por cualquier eventualidad, es posible que las estructuras de archivos no existan, por lo tanto
    ''' esto asegura que estén.
    ''' </summary>
    Public Shared Function AsegurarEstructuraCarpetaCorrecta(ByRef strMsjErr As String) As Boolean
        ' bSigo starts True and is cleared on the first failure, the same pattern used by the
        ' other methods here.
        Dim bSigo As Boolean = True
        Dim strCarpeta As String = String.Empty

        ' Nos aseguramos de que las carpetas existan
        If bSigo Then
            Try
                ' strCarpeta receives the path helper's error text on failure, not a folder name,
                ' and that text fills the "#*#" of the general error.
                bSigo = SQLExpressRutasYArchivos.AsegurarEstructuraCarpetaCorrecta(strCarpeta)
                If Not bSigo Then
                    strMsjErr = _strGeneralErrorEstructura & " " & _strGeneralError.Replace("#*#", strCarpeta)
                End If
            Catch ex As Exception
                ' Reached only if the path helper throws instead of returning False; the innermost
                ' exception message is reported.
                strMsjErr = _strGeneralErrorEstructura & " " & _strGeneralError.Replace("#*#", TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex))
                bSigo = False
            End Try
        End If

        Return bSigo
    End Function

    ''' <summary>
    ''' Nos aseguramos de que tengamos la base de datos principal instalada.
    ''' </summary>
    Public Shared Function BBDDAsegurarExiste(ByRef bBBDDNecesitoCrear As Boolean, ByRef strMsjErr As String) As Boolean
        ' Returns False with strMsjErr set when the service cannot be queried, is not running,
        ' never settles, or master refuses a connection.
        Dim bSigo As Boolean = True
        Dim bNecesitoChekear As Boolean
        Dim intContador As Integer = -1
        Dim eEstatus As TelsaTra.DALNENIAServicios.enServicioEstatus = Nothing
        Dim strMsgError As String = String.Empty

        eEstatus = 0
        bNecesitoChekear = False
        ' Reset first so that on any failure the caller never sees a request to create the
        ' database.
        bBBDDNecesitoCrear = False

        ' Primero necesitamos chequear que exista el servicio de bbdd
        If bSigo Then
            ' The service name matches the DALNENIA instance named in the connection string.
            bSigo = TelsaTra.DALNENIAServicios.ServicioEstatus("MSSQL$DALNENIA", eEstatus, strMsgError)

            If Not bSigo Then
                strMsjErr = _strGeneralErrorBBDDServicioChequeaba & " " & _strGeneralError.Replace("#*#", strMsgError)
            Else
                Select Case eEstatus
                    Case 8
                        strMsjErr = _strGeneralErrorBBDDServicioIncorrectaInstalacion
                        bSigo = False
                    Case 1, 2, 3, 5, 6 ' Significa que el servicio está:
                        ' PENDIENTE or CONTINUA or PAUSA or DETENIÉNDOSE or INICIANTDO
                        intContador = 1
                        bNecesitoChekear = True
                        ' Keeps polling while the status is one of the transitional values listed
                        ' in the code's own comments and ends as soon as it turns to running (4),
                        ' to 8, or to any other value.
                        While bSigo And bNecesitoChekear
                            System.Threading.Thread.Sleep(500)
                            bSigo = TelsaTra.DALNENIAServicios.ServicioEstatus("MSSQL$DALNENIA", eEstatus, strMsgError)

                            If Not bSigo Then
                                strMsjErr = _strGeneralErrorBBDDServicioChequeaba & " " & _strGeneralError.Replace("#*#", strMsgError)
                                bNecesitoChekear = False
                            Else
                                Select Case eEstatus
                                    Case 8
                                        ' Incorrecta instalación
                                        strMsjErr = _strGeneralErrorBBDDServicioIncorrectaInstalacion
                                        bNecesitoChekear = False
                                        bSigo = False
                                    Case 4
                                        ' Significa que el servicio está en ejecución
                                        bNecesitoChekear = False
                                    Case 1, 2, 3, 5, 6
                                        ' Significa que el servicio está:
                                        ' PENDIENTE or CONTINUA or PAUSA or DETENIÉNDOSE or INICIANTDO
                                    Case Else
                                        strMsjErr = _strGeneralErrorBBDDServicioNoIniciado
                                        bNecesitoChekear = False
                                        bSigo = False
                                End Select
                            End If

                            intContador += 1
                            ' Once the counter passes 180 the wait counts as a failure, even if
                            ' that last poll found the service running.
                            If intContador > 180 Then
                                strMsjErr = _strGeneralErrorBBDDServicioNoIniciado
                                bNecesitoChekear = False
                                bSigo = False
                            End If
                        End While
                    Case 4
                        ' Significa que el servicio está en ejecución

                    Case Else
                        strMsjErr = _strGeneralErrorBBDDServicioNoIniciado
                        bSigo = False
                End Select
            End If
        End If

        ' Dormimos un poco antes de comenzar porque hemos detectado que hay un pequeño lag
        If bSigo Then
            ' Even with the service running, connections may not be accepted yet, so a short pause
            ' comes before the master check.
            System.Threading.Thread.Sleep(500)
            bSigo = ExisteDBMaster(strMsjErr)
        End If

        If bSigo Then
            ' ExisteDB treats any failed connection as a missing database, so a login or network
            ' problem here also asks the caller to create it.
            bBBDDNecesitoCrear = Not ExisteDB()
        End If

        Return bSigo
    End Function

    ''' <summary>
    ''' Si la base de datos principal no existe, entonces hay que crearla.
    ''' </summary>
    Public Shared Function BBDDCrear(ByRef bBBDDYaExiste As Boolean, ByRef strMsjErr As String) As Boolean
        ' When the database already exists, nothing is created and the method returns True with
        ' bBBDDYaExiste set.
        Dim bSigo As Boolean = True
        Dim strNombreTMP As String = String.Empty
        Dim strSQL As String = String.Empty
        Dim intContador As Integer = -1

        strNombreTMP = ObtenerNombreProductoCorto()
        bBBDDYaExiste = False

        ' Obtemos si BBDD ya existe
        If bSigo Then
            bBBDDYaExiste = ExisteDB()
        End If

        ' Crreamos la base de datos
        If bSigo And Not bBBDDYaExiste Then
            Try
                ' The database takes the short product name unquoted, so with Producto unset it is
                ' called "Indefinido"; GO is a batch separator handled by the SMO connection's
                ' ExecuteNonQuery.
                ExecuteSqlNonQuery("CREATE DATABASE " & strNombreTMP & Environment.NewLine & "GO", BBDD_NombreMaster)
            Catch exe As Exception
                strMsjErr = _strGeneralErrorBBDDCreado.Replace("#*#", strNombreTMP) & " " & _strGeneralError.Replace("#*#", TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exe))
                bSigo = False
            End Try
        End If

        ' Hay que chequear que BBDD ya es capaz de eperar conexiones
        If bSigo And Not bBBDDYaExiste Then
            Try
                intContador = 0
                ' Polls every 100 ms until a connection to the new database succeeds, for at most
                ' 1200 tries, about 120 seconds.
                While Not ExisteDB() And intContador < 1200
                    System.Threading.Thread.Sleep(100)
                    intContador += 1
                End While

                ' A database that never accepts connections is dropped, ignoring drop errors, so a
                ' later BBDDAsegurarExiste does not find it and skip creation.
                If intContador = 1200 Then
                    strMsjErr = _strGeneralErrorBBDDConexion.Replace("#*#", strNombreTMP) & " " & _strGeneralError.Replace("#*#", _strGeneralErrorBBDDConexionTiempoEspera)
                    Try
                        ExecuteSqlNonQuery("DROP DATABASE " & strNombreTMP & Environment.NewLine & "GO", BBDD_NombreMaster)
                    Catch
                    End Try
                    bSigo = False
                Else
                    bSigo = True
                End If

            Catch exe As Exception
                ' On an unexpected error during the wait, the same best-effort drop runs before
                ' reporting failure.
                strMsjErr = _strGeneralErrorBBDDConexion.Replace("#*#", strNombreTMP) & " " & _strGeneralError.Replace("#*#", TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exe))

                Try
                    ExecuteSqlNonQuery("DROP DATABASE " & strNombreTMP & Environment.NewLine & "GO", BBDD_NombreMaster)
                Catch
                End Try

                bSigo = False
            End Try
        End If

        Return bSigo
    End Function


    ''' <summary>
    ''' Reducimos el tamaño físico de la base de datos.
    ''' </summary>
    ''' <remarks>Si estamos desarrollando la aplicación, y cometemos algun error que nos genera muchas filas en bases de datos, es increible que mucho espacio sigue siendo utilizado a pesar de que usemos DELETE en nuestras tablas. Esto es así porque SQLExpress alloca mucho espacio innecesario. Esta función impide que esto ocurra demasiado.</remarks>
    Public Shared Sub BBDDShrink()
        ' Errors are swallowed, so callers cannot tell whether the shrink took place.
        Dim srv As Server = New Server()
        Dim db As Database = Nothing
        srv.ConnectionContext.ConnectionString = DB_ConexionString.Replace("#*#", ObtenerNombreProductoCorto())
        Try
            srv.ConnectionContext.Connect()
            db = srv.Databases(ObtenerNombreProductoCorto())
            ' Asks SMO to shrink the product database while leaving 10 percent free space, then
            ' truncates its transaction log.
            db.Shrink(10, ShrinkMethod.Default)
            db.TruncateLog()
        Catch
        Finally
            Try
                db = Nothing
                srv.ConnectionContext.Disconnect()
                srv = Nothing
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Runs the whole script, which may hold GO batches, in the product database; on failure the
    ''' message is only the innermost exception text, with no template.
    ''' </summary>
    Public Shared Function BBDDCrearEstructuraYData(ByVal strSQLEstructura As String, ByRef strMsjErr As String) As Boolean
        Dim bSigo As Boolean = True
        Try
            ExecuteSqlNonQuery(strSQLEstructura, ObtenerNombreProductoCorto())
        Catch ex As Exception
            bSigo = False
            strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
        End Try
        Return bSigo
    End Function

    ''' <summary>
    ''' This name is both the CREATE DATABASE name and the catalog for every later connection, so
    ''' changing it makes existing databases look missing.
    ''' </summary>
    Private Shared Function ObtenerNombreProductoCorto() As String
        Dim strNombreTMP As String = String.Empty

        Select Case _producto
            Case enProducto.GestionTesoreria
                strNombreTMP = "GestiónTesoreria"

            Case Else
                strNombreTMP = "Indefinido"
        End Select

        Return strNombreTMP
    End Function

    ''' <summary>
    ''' This is the folder name under DALNENIA. Changing it changes where folders and backups
    ''' are looked for.
    ''' </summary>
    Private Shared Function ObtenerNombreProductoLargo() As String
        Dim strNombreTMP As String = String.Empty

        ' Reaches the folder class only through the Producto setter, never through a direct call.
        Select Case _producto
            Case enProducto.GestionTesoreria
                strNombreTMP = "Control y Gestion de Tesoreria"

            Case Else
                strNombreTMP = "Indefinido"
        End Select

        Return strNombreTMP
    End Function

    ''' <summary>
    ''' Connecting to master proves the instance accepts logins; unlike ExisteDB, a failure is
    ''' described in strMsjErr.
    ''' </summary>
    Private Shared Function ExisteDBMaster(ByRef strMsjErr As String) As Boolean
        Dim bSigo As Boolean = False

        Dim srv As Server = New Server()
        srv.ConnectionContext.ConnectionString = DB_ConexionString.Replace("#*#", BBDD_NombreMaster)
        Try
            srv.ConnectionContext.Connect()
            bSigo = True
        Catch exe As Exception
            strMsjErr = _strGeneralErrorBBDDConexion.Replace("#*#", BBDD_NombreMaster) & " " & _strGeneralError.Replace("#*#", TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exe))
            bSigo = False
        Finally
            Try
                srv.ConnectionContext.Disconnect()
                srv = Nothing
            Catch
            End Try
        End Try

        Return bSigo
    End Function

    ''' <summary>
    ''' Existence is judged by whether a connection opens; an empty name means the current product
    ''' database, and any failure returns False without a message.
    ''' </summary>
    Private Shared Function ExisteDB(Optional ByVal strBBDDNombre As String = "") As Boolean
        Dim bSigo As Boolean = False

        Dim srv As Server = New Server()
        If strBBDDNombre.Length > 0 Then
            srv.ConnectionContext.ConnectionString = DB_ConexionString.Replace("#*#", strBBDDNombre)
        Else
            srv.ConnectionContext.ConnectionString = DB_ConexionString.Replace("#*#", ObtenerNombreProductoCorto())
        End If
        Try
            srv.ConnectionContext.Connect()
            bSigo = True
        Catch
            bSigo = False
        Finally
            Try
                srv.ConnectionContext.Disconnect()
                srv = Nothing
            Catch
            End Try
        End Try
        Return bSigo
    End Function

    ''' <summary>
    ''' A blank or whitespace name means the product database; other names are trimmed first.
    ''' </summary>
    Public Shared Sub ExecuteSqlNonQuery(ByVal strSQL As String, Optional ByVal strNombreBBDD As String = "")
        Dim srv As Server = Nothing
        srv = New Server()
        If strNombreBBDD.Trim.Length = 0 Then
            srv.ConnectionContext.ConnectionString = DB_ConexionString.Replace("#*#", ObtenerNombreProductoCorto())
        Else
            srv.ConnectionContext.ConnectionString = DB_ConexionString.Replace("#*#", strNombreBBDD.Trim)
        End If
        Try
            srv.ConnectionContext.ExecuteNonQuery(strSQL)
        Catch objE As Exception
            ' Rethrows as a plain Exception keeping the original message and inner exception, so
            ' the error helper used by callers still reaches the innermost message.
            Throw New Exception(objE.Message, objE.InnerException)
        Finally
            Try
                srv = Nothing
            Catch
            End Try
        End Try
    End Sub

End Class
