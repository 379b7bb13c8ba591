''' <summary>
''' Keys of system configuration entries, grouped by range: 1 to 5 for SMTP mail settings, 100 and
''' 101 for the last connected user's initials and language, 200 to 203 for the last backup file and
''' its options, and 300 to 304 for the last import file settings. The other members alias these
''' values, so reading or writing through an alias reaches the same entry as its base name; for
''' example, Idioma and IdiomaUltimoUsuarioConectado are both 101.
''' </summary>
Public Enum enDBConfigSistema
    SMTPServer = 1
    SMTPPuerto = 2
    SMTPCuenta = 3
    SMTPContrasena = 4
    SMTPAutentificacion = 5
    InicialesUltimoUsuarioConectado = 100
    IdiomaUltimoUsuarioConectado = 101
    UltimoArchivoRespaldo = 200
    UltimoArchivoRespaldoReescrito = 201
    UltimoArchivoRespaldoEnviadoPorEmail = 202
    UltimoArchivoRespaldoDescripcion = 203
    UltimoArchivoImportacionAplicacione = 300
    UltimoArchivoImportacionTipo = 301
    UltimoArchivoImportacionSeperador = 302
    UltimoArchivoImportacionRuta = 303
    UltimoArchivoImportacionFilterIndex = 304
    ' Other names the callers use for the same keys.
    eSMTPServer = SMTPServer
    eSMTPPort = SMTPPuerto
    eSMTPUsername = SMTPCuenta
    eSMTPPwd = SMTPContrasena
    eSMTPAUTHType = SMTPAutentificacion
    INICIALES_USUARIO_DEFAULT_LOGIN = InicialesUltimoUsuarioConectado
    CS100_CreadoPorUltimaVez = InicialesUltimoUsuarioConectado
    Idioma = IdiomaUltimoUsuarioConectado
    CS101_FechaUltimoBackup = IdiomaUltimoUsuarioConectado
    BBDDRespaldoPorDefectoArchivo = UltimoArchivoRespaldo
    BBDD_BackupName = UltimoArchivoRespaldo
    BBDDRespaldoPorDefectoVerificarSobreescribir = UltimoArchivoRespaldoReescrito
    BBDDRespaldoPorDefectoEnviarPorEmail = UltimoArchivoRespaldoEnviadoPorEmail
    BBDDRespaldoPorDefectoDescripcion = UltimoArchivoRespaldoDescripcion
    mtImportacionAplicacionDefault = UltimoArchivoImportacionAplicacione
    mtImportacionTipoDefault = UltimoArchivoImportacionTipo
    mtImportacionSeparadorDefault = UltimoArchivoImportacionSeperador
    mtImportacionUltimoArchivoImportacionDirectorio = UltimoArchivoImportacionRuta
    mtImportacionUltimoArchivoImportacionFilterIndex = UltimoArchivoImportacionFilterIndex
End Enum
