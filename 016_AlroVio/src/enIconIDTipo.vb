Public Enum enIconIDTipo
    Cobro = 1
    Pago = 2
    IncrementoBanco = 3
    IncrementoCaja = 4
    ''' <summary>
    ''' Members 5 to 8 are the enEntidadTipoTransferencia values plus 4.
    ''' </summary>
    TransferenciaBancoABanco = 5
    TransferenciaBancoACaja = 6
    TransferenciaCajaABanco = 7
    TransferenciaCajaACaja = 8
    DecrementoBanco = 9
    DecrementoCaja = 10
End Enum
