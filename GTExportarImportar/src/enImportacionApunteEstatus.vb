Public Enum enImportacionApunteEstatus
    Ninguno = 0
    ''' <summary>
    ''' Pendiente takes the value 1 implicitly, so a member added above it would shift that
    ''' value.
    ''' </summary>
    Pendiente
    'Valor omitido 2, proviene de la tabla Apunte Estatus
    Aplicado = 3
    ''' <summary>
    ''' frmImportarGenerel's names: an issued entry is still pending, a processed one is applied.
    ''' </summary>
    Emitido = Pendiente
    Procesado = Aplicado
End Enum
