' Wraps the EasyMail SMTP component for three jobs: checking an address, checking the system's
' SMTP settings and the connected user before sending, and sending. Each function returns True on
' success. On failure it puts a message in strMsjError, which is left untouched on success.
' Server, port, authentication type, username and password come from SoporteConfigSistema.
' ValidarEnviarEmail checks server and port, while EnviarEmails reads them again without checking.
Imports Quiksoft.EasyMail.SMTP
Imports MitaVo
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte

Public Class SoporteEmail
    ''' ' ' <summary>
    ''' ' ' verifica que el email tenga sintaxis valida y el dominio exista
    ''' ' ' </summary>
    Public Shared Function ValidarEmailAddress(ByVal strEmailAddress As String, ByRef strMsjError As String) As Boolean
        Dim bresult As Boolean = True
        Dim smtpSfotware As Quiksoft.EasyMail.SMTP.SMTP = Nothing
        Dim resultSMTP As Integer

        smtpSfotware = New Quiksoft.EasyMail.SMTP.SMTP
        ' The address is trimmed first, and any non-zero result code counts as invalid. The
        ' untrimmed address is what goes into the message.
        resultSMTP = smtpSfotware.ValidateEmailAddress(strEmailAddress.Trim)
        If resultSMTP <> 0 Then
            strMsjError = SoporteDeIdiomas.TomarTextoConArgs(CInt(EN_MSJS_ID.eEMAIL_NO_ES_VALIDO), strEmailAddress)
            bresult = False
        End If
        Return bresult
    End Function
    ''' ' ' <summary>
    ''' ' ' Grabar tabla settings y usuarios con correos.
    ''' ' ' </summary>
    ''' ' ' <param name="usuarioConectado"></param>
    ''' ' ' <param name="strMsjError"></param>
    ''' ' ' <returns></returns>
    ''' ' ' <remarks></remarks>
    Public Shared Function ValidarEnviarEmail(ByVal usuarioConectado As UsuarioEntity, ByRef strMsjError As String) As Boolean
        Dim bresult As Boolean = True
        Dim strSMTPServer As String = String.Empty
        Dim nSMTPPort As Integer

        nSMTPPort = -1

        strSMTPServer = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.eSMTPServer)
        ' The checks run in order and stop at the first failure, so the message describes only the
        ' first problem: missing server, then bad port, then missing user address.
        If strSMTPServer.Trim.Length <= 0 Then
            strMsjError = SoporteDeIdiomas.TomarTexto(CInt(EN_MSJS_ID.eERROR_SMTP_SERVER_CONFIG_VALUE))
            bresult = False
        End If

        If bresult Then
            nSMTPPort = CType(SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.eSMTPPort), Integer)
            ' The port must be in 1 to 65535. Example: a stored port of 70000 fails here, and
            ' "70000" is passed into the message text.
            If nSMTPPort <= 0 Or nSMTPPort > 65535 Then
                strMsjError = SoporteDeIdiomas.TomarTextoConArgs(CInt(EN_MSJS_ID.eERROR_SMTP_PORT_CONFIG_VALUE), nSMTPPort.ToString)
                bresult = False
            End If
        End If

        If bresult Then
            ' The connected user's own address must be non-empty.
            If usuarioConectado.EmailUsuario.Trim.Length <= 0 Then
                strMsjError = SoporteDeIdiomas.TomarTexto(CInt(EN_MSJS_ID.eERROR_USUARIO_SIN_EMAIL_ADDRESS))
                bresult = False
            End If
        End If

        Return bresult
    End Function

    Public Shared Function EnviarEmails(ByVal desde As Address, ByVal lsEnviador As List(Of Recipient), ByVal strAsunto As String, _
                                         ByVal strCuerpo As String, ByVal lsArchivosAdjunto As List(Of Attachment), ByRef strMsjError As String) As Boolean
        Dim breturn As Boolean = True
        Dim enviador As EmailMessage = Nothing
        Dim iterEnviador As Recipient = Nothing
        Dim smtpEnvio As Quiksoft.EasyMail.SMTP.SMTP = Nothing
        Dim archivoAdjunto As Attachment = Nothing

        Dim strSMTPServer As String = String.Empty
        Dim nSMTPPort As Integer = -1
        Dim nSMTPAuthMode As SMTPAuthMode = Nothing
        Dim strSMTPUsuario As String = String.Empty
        Dim strSMTPPass As String = String.Empty

        enviador = New EmailMessage
        enviador.From = desde

        ' The recipient list must not be Nothing, while the attachment list may be.
        For Each iterEnviador In lsEnviador
            enviador.Recipients.Add(iterEnviador)
        Next

        enviador.Subject = strAsunto
        ' The body is always sent as plain text.
        enviador.BodyParts.Add(strCuerpo, BodyPartFormat.Plain)

        If lsArchivosAdjunto IsNot Nothing Then
            For Each archivoAdjunto In lsArchivosAdjunto
                enviador.Attachments.Add(archivoAdjunto)
            Next
        End If

        smtpEnvio = New Quiksoft.EasyMail.SMTP.SMTP
        strSMTPServer = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.eSMTPServer)
        nSMTPPort = CType(SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.eSMTPPort), Integer)

        ' The authentication type is stored as a number and cast to SMTPAuthMode.
        nSMTPAuthMode = CType(CInt(SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.eSMTPAUTHType)), SMTPAuthMode)
        strSMTPUsuario = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.eSMTPUsername)
        strSMTPPass = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.eSMTPPwd)

        '' ' Hay tres formas de autenticar el envio de correso: por Outlook (ver MAPILogon), por autenticar (SMTPautentica) a traves de un usuario y un password y esta forma y la 3ra (enviar y no autenticar usuario)

        If nSMTPAuthMode = SMTPAuthMode.AUTH_LOGIN_V2 Or _
            nSMTPAuthMode = SMTPAuthMode.AUTH_PLAIN Or _
            nSMTPAuthMode = SMTPAuthMode.AUTH_CRAM_MD5 Then

            ' LOGIN_V2, PLAIN and CRAM_MD5 send the stored username and password. Any other mode
            ' registers only server and port, leaving the credentials unused.
            smtpEnvio.SMTPServers.Add(strSMTPServer, nSMTPPort, 0, nSMTPAuthMode, strSMTPUsuario, strSMTPPass)
        Else
            '' ' normal
            smtpEnvio.SMTPServers.Add(strSMTPServer, nSMTPPort)
        End If

        Try
            ' Send errors are not passed to the caller. The innermost exception's message goes to
            ' strMsjError and False is returned.
            smtpEnvio.Send(enviador)
            breturn = True
        Catch ex As Exception
            strMsjError = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            breturn = False
        End Try

        Return breturn
    End Function


End Class

''' <summary>
''' Textos (TomarTexto) de los mensajes de SoporteEmail. El del puerto es el mismo que usa la
''' pantalla de preferencias del sistema para un puerto no valido.
''' </summary>
Public Enum EN_MSJS_ID
    eERROR_SMTP_PORT_CONFIG_VALUE = 61600
    eERROR_SMTP_SERVER_CONFIG_VALUE = 61602
    eEMAIL_NO_ES_VALIDO = 61603
    eERROR_USUARIO_SIN_EMAIL_ADDRESS = 61604
End Enum
