' Tests e-mail address checking, e-mail sending and service status lookup. For sending, a
' TcpListener on a free loopback port is served by AtenderSmtp on a background task. EnviarEmails
' is pointed at that port, and the test then waits for the task and searches its raw transcript
' for the subject, the body and the attachment name. The listener is stopped and the temporary
' attachment deleted in Finally, whatever the asserts do.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading.Tasks
Imports Quiksoft.EasyMail.SMTP
Imports TelsaTra
Imports Xunit

''' <summary>
''' TelsaTra: e-mail addresses and sending (DALNENIASoporteEmail), the database service (DALNENIAServicios).
''' </summary>
Public Class TelsaTraPruebas

#Region " Servidor SMTP de prueba "

    ''' <summary>
    ''' Takes one connection on the listener, answers just enough SMTP and returns all the client
    ''' wrote.
    ''' </summary>
    Private Shared Function AtenderSmtp(ByVal escucha As TcpListener) As String
        Dim sbRecibido As New System.Text.StringBuilder()
        Dim strLinea As String
        ' Is True between DATA and the lone "." line, where lines are only recorded and get no
        ' reply.
        Dim blnEnDatos As Boolean = False

        Using cliente As TcpClient = escucha.AcceptTcpClient()
            ' A 20-second read limit makes a silent client end the read with an exception instead
            ' of holding the task forever.
            cliente.ReceiveTimeout = 20000
            Using flujo As NetworkStream = cliente.GetStream(), _
                  lector As New StreamReader(flujo, System.Text.Encoding.ASCII), _
                  escritor As New StreamWriter(flujo, System.Text.Encoding.ASCII)
                ' SMTP replies end in CRLF, and AutoFlush sends each reply at once so the client
                ' is not left waiting for it.
                escritor.NewLine = vbCrLf
                escritor.AutoFlush = True
                ' The greeting must come before the client sends its first command.
                escritor.WriteLine("220 prueba")
                strLinea = lector.ReadLine()
                While strLinea IsNot Nothing
                    sbRecibido.AppendLine(strLinea)
                    If blnEnDatos Then
                        ' A line holding only "." ends the message body, and the 250 reply accepts
                        ' it.
                        If strLinea = "." Then
                            blnEnDatos = False
                            escritor.WriteLine("250 recibido")
                        End If
                    ElseIf strLinea.ToUpperInvariant().StartsWith("DATA") Then
                        blnEnDatos = True
                        escritor.WriteLine("354 adelante")
                    ElseIf strLinea.ToUpperInvariant().StartsWith("QUIT") Then
                        escritor.WriteLine("221 adios")
                        Exit While
                    Else
                        ' Every other command, such as the greeting, sender or recipient lines,
                        ' gets a generic 250 OK.
                        escritor.WriteLine("250 OK")
                    End If
                    strLinea = lector.ReadLine()
                End While
            End Using
        End Using
        ' Returns commands and message data together, so tests can search headers and body text
        ' alike.
        Return sbRecibido.ToString()
    End Function

#End Region

#Region " DALNENIASoporteEmail "

    <Fact>
    Public Sub ValidarEmailAddress_AceptaLaCorrectaYRechazaLaMala()
        Dim strMsjError As String = String.Empty

        ' Surrounding spaces still pass, and the message stays empty on success.
        Assert.True(DALNENIASoporteEmail.ValidarEmailAddress(" tesoreria@empresa.es ", strMsjError))
        Assert.Equal(String.Empty, strMsjError)
        ' A doubled @ fails, and the message is expected to quote the bad address.
        Assert.False(DALNENIASoporteEmail.ValidarEmailAddress("tesoreria@@empresa", strMsjError))
        Assert.Contains("tesoreria@@empresa", strMsjError)
    End Sub

    <Fact>
    Public Sub EnviarEmails_EntregaAsuntoCuerpoYAdjunto()
        ' Port 0 lets the system choose a free port, which is read back later from LocalEndpoint.
        Dim escucha As New TcpListener(IPAddress.Loopback, 0)
        Dim strAdjunto As String = Path.Combine(Path.GetTempPath(), "ExtractoPrueba.txt")
        Dim strMsjError As String = String.Empty
        Dim tareaServidor As Task(Of String)
        Dim lsDestinatarios As New List(Of Recipient)
        Dim lsAdjuntos As New List(Of Attachment)

        File.WriteAllText(strAdjunto, "saldo 100")
        lsDestinatarios.Add(New Recipient("banco@empresa.es", "Banco", RecipientType.To))
        lsAdjuntos.Add(New Attachment(strAdjunto, Path.GetFileName(strAdjunto)))
        escucha.Start()
        Try
            ' The server runs on another thread because EnviarEmails blocks while it talks to it;
            ' the listener is already started, so the connection is queued.
            tareaServidor = Task.Run(Function() AtenderSmtp(escucha))

            Assert.True(DALNENIASoporteEmail.EnviarEmails("127.0.0.1", CType(escucha.LocalEndpoint, IPEndPoint).Port, SMTPAuthMode.None, _
                                                          String.Empty, String.Empty, New Address("tesoreria@empresa.es", "Tesoreria"), _
                                                          lsDestinatarios, "Cierre de caja", "Adjunto el extracto del dia.", lsAdjuntos, strMsjError), strMsjError)
            ' A bounded wait makes the test fail instead of hanging if the session never ends.
            Assert.True(tareaServidor.Wait(20000))
            Assert.Contains("Subject: Cierre de caja", tareaServidor.Result)
            Assert.Contains("Adjunto el extracto del dia.", tareaServidor.Result)
            Assert.Contains("ExtractoPrueba.txt", tareaServidor.Result)
        Finally
            escucha.Stop()
            File.Delete(strAdjunto)
        End Try
    End Sub

#End Region

#Region " DALNENIAServicios "

    ''' <summary>
    ''' Needs the database stand-in up (stubs/DALNENIA/start).
    ''' </summary>
    <Fact>
    Public Sub ServicioEstatus_CorriendoParaLaBBDDYNoExisteParaOtro()
        Dim estatus As DALNENIAServicios.enServicioEstatus = DALNENIAServicios.enServicioEstatus.Desconocido
        Dim strMsjErr As String = String.Empty

        ' Both calls are expected to return True, so only the status tells a running service from
        ' one that does not exist.
        Assert.True(DALNENIAServicios.ServicioEstatus("MSSQL$DALNENIA", estatus, strMsjErr), strMsjErr)
        Assert.Equal(DALNENIAServicios.enServicioEstatus.Corriendo, estatus)
        Assert.True(DALNENIAServicios.ServicioEstatus("ServicioInexistente", estatus, strMsjErr), strMsjErr)
        Assert.Equal(DALNENIAServicios.enServicioEstatus.NoExiste, estatus)
    End Sub

#End Region

End Class
