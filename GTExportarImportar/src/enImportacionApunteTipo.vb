Public Enum enImportacionApunteTipo
    ''' <summary>
    ''' Zero, so any unassigned variable of this type reads as Ninguno.
    ''' </summary>
    Ninguno = 0
    Pago = 1
    Cobro = 2
    ''' <summary>
    ''' frmImportarGenerel's name for a supplier's invoice row: it is paid, so it is a Pago.
    ''' </summary>
    Factura = Pago
End Enum
