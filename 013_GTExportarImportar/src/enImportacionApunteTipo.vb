Public Enum enImportacionApunteTipo
    ''' <summary>
    ''' Zero, so any unassigned variable of this type reads as Ninguno.
    ''' </summary>
    Ninguno = 0
    Pago = 1
    Cobro = 2
End Enum
