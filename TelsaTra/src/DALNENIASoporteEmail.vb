''' <summary>
''' Wraps the EasyMail SMTP component. ValidarEmailAddress checks the format of one address, and
''' ValidarEnviarEmail checks server, port and sender before a send. EnviarEmails builds a
''' plain-text message with recipients and attachments and sends it through one configured server.
''' Each returns True on success and writes a Spanish explanation to the ByRef error string only on
''' failure, so that string is meaningful only after a False result.
''' </summary>
Public Class DALNENIASoporteEmail

    ''' <summary>
    ''' strEmailAddress must not be Nothing because Trim is called on it. The trimmed text is what
    ''' gets validated while the message quotes the original, so surrounding spaces never cause a
    ''' rejection.
    ''' </summary>
    Public Shared Function ValidarEmailAddress(ByVal strEmailAddress As String, _
                                               ByRef strMsjError As String) As Boolean
        Dim bContinuar As Boolean = True
        Dim qEasyMailSmtp As Quiksoft.EasyMail.SMTP.SMTP = Nothing

        qEasyMailSmtp = New Quiksoft.EasyMail.SMTP.SMTP()

        If qEasyMailSmtp.ValidateEmailAddress(strEmailAddress.Trim) <> Quiksoft.EasyMail.SMTP.AddressStatus.asOK Then
            'email NO es correcto
            strMsjError = "El formato de la dirección electronica [" & strEmailAddress & "] es incorrecto."
            bContinuar = False
        End If

        ValidarEmailAddress = bContinuar
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, so only one message comes back; for
    ''' example, a blank server with port 0 reports only the server.
    ''' </summary>
    Public Shared Function ValidarEnviarEmail(ByVal strSmtpServer As String, _
                                              ByVal iPuerto As Integer, _
                                              ByVal strEmailMisor As String, _
                                              ByRef strMsjError As String) As Boolean
        Dim bContinuar As Boolean = True

        If strSmtpServer.Trim.Length <= 0 Then
            strMsjError = "Se requiere de SMTP para enviar emails."
            bContinuar = False
        End If

        If bContinuar Then
            ' Accepts 1 to 65535, so 25 passes while 0 and 70000 fail.
            If iPuerto <= 0 Or iPuerto > 65535 Then
                strMsjError = "El puerto [" & iPuerto.ToString & "] debe estar en el rango 1 - 65535 para enviar emails."
                bContinuar = False
            End If
        End If

        If bContinuar Then
            If strEmailMisor.Trim.Length <= 0 Then
                strMsjError = "El actual usuario conectado debe tener correo electrónico para enviar emails."
                bContinuar = False
            End If
        End If

        ValidarEnviarEmail = bContinuar
    End Function


    ''' <summary>
    ''' Only qSMTP.Send sits inside the Try. lsEnviador and lsArchivosAdjunto must be non-Nothing
    ''' lists, though they may be empty, and errors while building the message reach the caller as
    ''' exceptions.
    ''' </summary>
    Public Shared Function EnviarEmails(ByVal strSMTPServer As String, _
                                        ByVal iPuerto As Integer, _
                                        ByVal autentificacionMode As Quiksoft.EasyMail.SMTP.SMTPAuthMode, _
                                        ByVal strCuenta As String, _
                                        ByVal strCuentaContrasena As String, _
                                        ByVal desde As Quiksoft.EasyMail.SMTP.Address, _
                                        ByVal lsEnviador As List(Of Quiksoft.EasyMail.SMTP.Recipient), _
                                        ByVal strAsunto As String, _
                                        ByVal strCuerpo As String, _
                                        ByVal lsArchivosAdjunto As List(Of Quiksoft.EasyMail.SMTP.Attachment), _
                                        ByRef strMsjError As String) As Boolean
        Dim bContinuar As Boolean = True
        Dim qEmailMessage As Quiksoft.EasyMail.SMTP.EmailMessage = Nothing
        Dim qSMTP As Quiksoft.EasyMail.SMTP.SMTP = Nothing
        Dim recipient As Quiksoft.EasyMail.SMTP.Recipient = Nothing
        Dim attachment As Quiksoft.EasyMail.SMTP.Attachment = Nothing

        ' Enter license code for add-on component
        Quiksoft.EasyMail.SMTP.License.Key = "LICENSE-KEY-PLACEHOLDER"

        'create the message
        qEmailMessage = New Quiksoft.EasyMail.SMTP.EmailMessage()
        qEmailMessage.From = desde

        For Each recipient In lsEnviador
            qEmailMessage.Recipients.Add(recipient)
        Next
        qEmailMessage.Subject = strAsunto
        ' The body is a single plain-text part in quoted-printable encoding, so strCuerpo is not
        ' treated as HTML.
        qEmailMessage.BodyParts.Add(strCuerpo, _
                                    Quiksoft.EasyMail.SMTP.BodyPartFormat.bpfText, _
                                    Quiksoft.EasyMail.SMTP.BodyPartEncoding.bpeQuotedPrintable)

        'adjunto
        For Each attachment In lsArchivosAdjunto
            qEmailMessage.Attachments.Add(attachment)
        Next

        qSMTP = New Quiksoft.EasyMail.SMTP.SMTP()

        ' Account and password are passed only for LOGIN, PLAIN and MD5 modes. Any other mode adds
        ' the server with host and port alone and ignores strCuenta and strCuentaContrasena.
        If autentificacionMode = Quiksoft.EasyMail.SMTP.SMTPAuthMode.smtpAuthLOGIN Or _
            autentificacionMode = Quiksoft.EasyMail.SMTP.SMTPAuthMode.smtpAuthPLAIN Or _
            autentificacionMode = Quiksoft.EasyMail.SMTP.SMTPAuthMode.smtpAuthMD5 Then
            qSMTP.SMTPServers.Add(strSMTPServer, iPuerto, 0, autentificacionMode, strCuenta, strCuentaContrasena)
        Else
            qSMTP.SMTPServers.Add(strSMTPServer, iPuerto)
        End If

        Try
            ' send message
            qSMTP.Send(qEmailMessage)
            EnviarEmails = True
        Catch ex As Exception
            ' strMsjError takes the text from DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj for
            ' the send failure.
            strMsjError = DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            EnviarEmails = False
        End Try
    End Function

End Class
