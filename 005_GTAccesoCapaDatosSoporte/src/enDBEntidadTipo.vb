''' <summary>
''' There are only these two kinds; a default of zero matches neither.
''' </summary>
Public Enum enDBEntidadTipo
    Banco = 1
    Caja = 2
End Enum
