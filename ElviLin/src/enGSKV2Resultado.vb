''' <summary>
''' Codigos con los que el servicio de licencias contesta una activacion (frmLCCL). Son los
''' mismos numeros que frmLCCP evalua al registrar un producto: 1000 a 1003 aceptan, 0 y los
''' 9000 rechazan. NoDefinido es la falta de respuesta.
''' </summary>
Public Enum enGSKV2Resultado
    NoDefinido = -1
    OK = 0
    CVNuevoCreado = 1000
    CLinstalacionDiferente = 1001
    CVCreadoExisto = 1002
    CLSobrepasaMaxNroAlActivaciones = 1003
    AparatoInvalido = 9000
    ClavesActivacionInvalidas = 9001
    SessionCerrada = 9002
    VersionesDiferentes = 9003
    EmailInvalido = 9004
    CVCreadoDiferente = 9005
    IdentificadorHWModificado = 9006
    IdentificadorHWInvalido = 9007
End Enum
