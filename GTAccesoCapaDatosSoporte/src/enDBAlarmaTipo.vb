''' <summary>
''' Alarm scope: all entities, all banks, all cash boxes, or chosen manually.
''' </summary>
Public Enum enDBAlarmaTipo
    TodasLasEntidades = 1
    TodasLosBancos = 2
    TodasLasCajas = 3
    DefinidoManualmente = 4
End Enum
