''' <summary>
''' Pendiente and Rechazado are the two states NroNotificaciones counts for days already past.
''' </summary>
Public Enum enDBApunteEstatus
    Pendiente = 1
    Rechazado = 2
    Aplicado = 3
    Retrasado = 4
End Enum
