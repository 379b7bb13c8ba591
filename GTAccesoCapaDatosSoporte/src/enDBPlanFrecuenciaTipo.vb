''' <summary>
''' Values are explicit from 1 to 9, so zero matches no frequency.
''' </summary>
Public Enum enDBPlanFrecuenciaTipo
    Diario = 1
    Semanal = 2
    Quincenal = 3
    Mensual = 4
    Bimestral = 5
    Trimestral = 6
    Semestral = 7
    Anual = 8
    RangoDeDias = 9
    ' No frequency chosen yet; no row has this value.
    Ninguno = 0
    ' Other names the callers use for the same values.
    [DEFAULT] = Ninguno
    CadaDias = RangoDeDias
End Enum
