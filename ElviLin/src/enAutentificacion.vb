''' <summary>
''' Formas de autentificar el envio de correo que ofrece la pantalla de preferencias del sistema.
''' Se guardan en ConfigSistema como numero y se vuelven a leer como SMTPAuthMode, por eso cada
''' valor es el del modo SMTP que representa.
''' </summary>
Public Enum enAutentificacion
    AutentificacionGeneral = Quiksoft.EasyMail.SMTP.SMTPAuthMode.None
    AutentificacionPop = Quiksoft.EasyMail.SMTP.SMTPAuthMode.PopBeforeSmtp
    AutentificacionTls = Quiksoft.EasyMail.SMTP.SMTPAuthMode.SMTPAuthTls
    AutentificacionNormal = Quiksoft.EasyMail.SMTP.SMTPAuthMode.UseSmtpReplyCodes
End Enum
