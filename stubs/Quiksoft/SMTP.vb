' Stand-in for Quiksoft EasyMail .NET, namespace Quiksoft.EasyMail.SMTP: the members the program calls
' (TelsaTra, RalvoNia, ElviLin, GTPlugIn), written from those callers. Sending hands on to System.Net.Mail.
Imports System.Collections.Generic
Imports System.Net.Mail

Namespace Quiksoft.EasyMail.SMTP

    ''' <summary>
    ''' Licence key of the component. It is kept and never checked.
    ''' </summary>
    Public NotInheritable Class License
        Private Shared _strKey As String = String.Empty

        Public Shared Property Key() As String
            Get
                Return _strKey
            End Get
            Set(ByVal value As String)
                _strKey = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Result of SMTP.ValidateEmailAddress. asOK is 0: RalvoNia takes any other value as invalid.
    ''' </summary>
    Public Enum AddressStatus
        asOK = 0
        asBadSyntax = 1
    End Enum

    ''' <summary>
    ''' Authentication against the SMTP server. The value is stored as a number in the program's
    ''' configuration, so one way of logging in has one value under all the names the callers use.
    ''' </summary>
    Public Enum SMTPAuthMode
        None = 0
        SMTPAuthLogin = 1
        smtpAuthPLAIN = 2
        SMTPAuthCramMD5 = 3
        SMTPAuthNTLM = 4
        PopBeforeSmtp = 5
        SMTPAuthTls = 6
        UseSmtpReplyCodes = 7
        AUTH_LOGIN_V2 = SMTPAuthLogin
        AUTH_PLAIN = smtpAuthPLAIN
        AUTH_CRAM_MD5 = SMTPAuthCramMD5
        smtpAuthMD5 = SMTPAuthCramMD5
    End Enum

    Public Enum RecipientType
        [To] = 0
        Cc = 1
    End Enum

    Public Enum BodyPartFormat
        Plain = 0
        bpfText = Plain
    End Enum

    Public Enum BodyPartEncoding
        bpeQuotedPrintable = 0
    End Enum

    Public Class Address
        Public Property Email As String
        Public Property Name As String

        Public Sub New(ByVal strEmail As String, ByVal strName As String)
            Email = strEmail
            Name = strName
        End Sub

        Friend Function CrearMailAddress() As MailAddress
            Return New MailAddress(Email, Name)
        End Function
    End Class

    Public Class Recipient
        Inherits Address

        Public Property Type As RecipientType

        Public Sub New(ByVal strEmail As String, ByVal strName As String, ByVal tipo As RecipientType)
            MyBase.New(strEmail, strName)
            Type = tipo
        End Sub
    End Class

    ''' <summary>
    ''' A file attached by path (read when the message is sent) or the contents of a stream, read
    ''' from its current position when the attachment is made.
    ''' </summary>
    Public Class Attachment
        Private _strRutaArchivo As String = Nothing
        Private _arContenido As Byte() = Nothing

        Public Property Name As String

        Public Sub New(ByVal strRutaArchivo As String, ByVal strNombre As String)
            _strRutaArchivo = strRutaArchivo
            Name = strNombre
        End Sub

        Public Sub New(ByVal objStream As System.IO.Stream, ByVal strNombre As String)
            Dim ms As New System.IO.MemoryStream()
            objStream.CopyTo(ms)
            _arContenido = ms.ToArray()
            Name = strNombre
        End Sub

        Friend Function CrearAdjunto() As System.Net.Mail.Attachment
            Dim adjunto As System.Net.Mail.Attachment
            If _arContenido Is Nothing Then
                adjunto = New System.Net.Mail.Attachment(_strRutaArchivo)
            Else
                adjunto = New System.Net.Mail.Attachment(New System.IO.MemoryStream(_arContenido), Name)
            End If
            If Not String.IsNullOrEmpty(Name) Then
                adjunto.Name = Name
            End If
            Return adjunto
        End Function
    End Class

    Public Class BodyPart
        Public Property Text As String
        Public Property Format As BodyPartFormat
        Public Property Encoding As BodyPartEncoding
    End Class

    Public Class BodyPartCollection
        Inherits List(Of BodyPart)

        Public Overloads Sub Add(ByVal strTexto As String, ByVal formato As BodyPartFormat)
            Add(strTexto, formato, BodyPartEncoding.bpeQuotedPrintable)
        End Sub

        Public Overloads Sub Add(ByVal strTexto As String, ByVal formato As BodyPartFormat, ByVal codificacion As BodyPartEncoding)
            Add(New BodyPart With {.Text = strTexto, .Format = formato, .Encoding = codificacion})
        End Sub
    End Class

    Public Class EmailMessage
        Public Property From As Address
        Public Property Subject As String = String.Empty
        Public ReadOnly Property Recipients As New List(Of Recipient)
        Public ReadOnly Property BodyParts As New BodyPartCollection
        Public ReadOnly Property Attachments As New List(Of Attachment)

        ''' <summary>
        ''' The first body part is the body, further parts go as alternate views. System.Net.Mail
        ''' picks the charset and transfer encoding itself (Mono's MailMessage cannot be told).
        ''' </summary>
        Friend Function CrearMailMessage() As MailMessage
            Dim correo As New MailMessage()
            correo.From = From.CrearMailAddress()
            For Each destinatario As Recipient In Recipients
                If destinatario.Type = RecipientType.Cc Then
                    correo.CC.Add(destinatario.CrearMailAddress())
                Else
                    correo.To.Add(destinatario.CrearMailAddress())
                End If
            Next
            correo.Subject = Subject
            For Each parte As BodyPart In BodyParts
                If parte Is BodyParts(0) Then
                    correo.Body = parte.Text
                Else
                    correo.AlternateViews.Add(AlternateView.CreateAlternateViewFromString(parte.Text, New System.Text.UTF8Encoding(False), "text/plain"))
                End If
            Next
            For Each adjunto As Attachment In Attachments
                correo.Attachments.Add(adjunto.CrearAdjunto())
            Next
            Return correo
        End Function
    End Class

    Public Class SMTPServer
        Public Property Name As String
        Public Property Port As Integer
        Public Property Timeout As Integer
        Public Property AuthMode As SMTPAuthMode
        Public Property Account As String
        Public Property Password As String

        ''' <summary>
        ''' LOGIN, PLAIN, CRAM-MD5 and NTLM log in with the account; TLS asks for STARTTLS. A
        ''' Timeout of 0 keeps System.Net.Mail's own.
        ''' </summary>
        Friend Function CrearSmtpClient() As SmtpClient
            Dim cliente As New SmtpClient(Name, Port)
            cliente.DeliveryMethod = SmtpDeliveryMethod.Network
            If Timeout > 0 Then
                cliente.Timeout = Timeout * 1000
            End If
            Select Case AuthMode
                Case SMTPAuthMode.SMTPAuthLogin, SMTPAuthMode.smtpAuthPLAIN, SMTPAuthMode.SMTPAuthCramMD5, SMTPAuthMode.SMTPAuthNTLM
                    cliente.Credentials = New System.Net.NetworkCredential(Account, Password)
                Case SMTPAuthMode.SMTPAuthTls
                    cliente.EnableSsl = True
                    If Not String.IsNullOrEmpty(Account) Then
                        cliente.Credentials = New System.Net.NetworkCredential(Account, Password)
                    End If
            End Select
            Return cliente
        End Function
    End Class

    Public Class SMTPServerCollection
        Inherits List(Of SMTPServer)

        Public Overloads Sub Add(ByVal strServidor As String, ByVal intPuerto As Integer)
            Add(strServidor, intPuerto, 0, SMTPAuthMode.None, String.Empty, String.Empty)
        End Sub

        Public Overloads Sub Add(ByVal strServidor As String, ByVal intPuerto As Integer, ByVal intTimeout As Integer, _
                                 ByVal modo As SMTPAuthMode, ByVal strCuenta As String, ByVal strContrasena As String)
            Add(New SMTPServer With {.Name = strServidor, .Port = intPuerto, .Timeout = intTimeout, _
                                     .AuthMode = modo, .Account = strCuenta, .Password = strContrasena})
        End Sub
    End Class

    Public Class SMTP
        Public ReadOnly Property SMTPServers As New SMTPServerCollection

        ''' <summary>
        ''' Syntax check: System.Net.Mail must parse the address as a bare address, and its domain
        ''' must hold a dot between non-empty labels.
        ''' </summary>
        Public Function ValidateEmailAddress(ByVal strEmail As String) As AddressStatus
            Dim direccion As MailAddress
            Try
                direccion = New MailAddress(strEmail)
            Catch ex As FormatException
                Return AddressStatus.asBadSyntax
            Catch ex As ArgumentException
                Return AddressStatus.asBadSyntax
            End Try
            If direccion.Address <> strEmail Then
                Return AddressStatus.asBadSyntax
            End If
            For Each strEtiqueta As String In direccion.Host.Split("."c)
                If strEtiqueta.Length = 0 Then
                    Return AddressStatus.asBadSyntax
                End If
            Next
            If Not direccion.Host.Contains(".") Then
                Return AddressStatus.asBadSyntax
            End If
            Return AddressStatus.asOK
        End Function

        ''' <summary>
        ''' Sends through the servers in the order they were added; the first that takes the
        ''' message ends it. When none does, the last server's error is thrown.
        ''' </summary>
        Public Sub Send(ByVal mensaje As EmailMessage)
            Dim errUltimo As Exception = New InvalidOperationException("No SMTP server was added.")
            For Each servidor As SMTPServer In SMTPServers
                Try
                    Using correo As MailMessage = mensaje.CrearMailMessage(), cliente As SmtpClient = servidor.CrearSmtpClient()
                        cliente.Send(correo)
                    End Using
                    Return
                Catch ex As Exception
                    errUltimo = ex
                End Try
            Next
            Throw errUltimo
        End Sub
    End Class

End Namespace
