Public Enum enImportacionApunteEstatus
    Ninguno = 0
    ''' <summary>
    ''' Pendiente takes the value 1 implicitly, so a member added above it would shift that
    ''' value.
    ''' </summary>
    Pendiente
    'Valor omitido 2, proviene de la tabla Apunte Estatus
    Aplicado = 3
End Enum
