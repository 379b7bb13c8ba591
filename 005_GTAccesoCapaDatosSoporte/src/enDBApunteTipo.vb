''' <summary>
''' Values are explicit from 1 to 5; TesoreriaDia does not filter entries by type.
''' </summary>
Public Enum enDBApunteTipo
    Pago = 1
    Cobro = 2
    Transferencia = 3
    IncrementoCajaOBanco = 4
    DecrementoCajaOBanco = 5

End Enum
