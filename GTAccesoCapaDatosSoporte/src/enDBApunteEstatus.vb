''' <summary>
''' Apunte status stored as 1 to 4; every other member is an alias sharing one of those four values,
''' so comparisons and Select Case cannot tell an alias from its base name.
''' TesoreriaDia.NroNotificaciones counts values 1 and 2, so aliases of Pendiente or Rechazado count
''' as notifications too.
''' </summary>
Public Enum enDBApunteEstatus
    Pendiente = 1
    Rechazado = 2
    Aplicado = 3
    Retrasado = 4
    ' Other names the callers use for the same four states.
    ApuntadoPendiente = Pendiente
    Valido = Pendiente
    Activo = Pendiente
    PrevisibleReconocido = Pendiente
    PorCobrar = Pendiente
    No_Aplicada = Pendiente
    enDapuEstAbiertoSuPeriodo = Pendiente
    ApuntadoRechazado = Rechazado
    Aprobado = Rechazado
    Anulado = Rechazado
    Cancelado = Rechazado
    Eliminado = Rechazado
    VencidaPorCobrar = Rechazado
    Aplicada_Sin_Importe = Rechazado
    enDapuEstCerradoConBajaManual = Rechazado
    ApuntadoAplicado = Aplicado
    VencidoNormal = Aplicado
    NoValido = Aplicado
    Previsto = Aplicado
    Completada = Aplicado
    Pagado_Cobrado = Aplicado
    enDapuEstNoPagadoCorProxVen = Aplicado
    ApuntadoRetrasado = Retrasado
    Aplazado = Retrasado
    Pagado = Retrasado
    Realizado = Retrasado
    CambiarApunte = Retrasado
    VencidaPorCobrarConProrroga = Retrasado
    ParcialmenteAplicada = Retrasado
    Parcialmente_Pagado_Cobrado = Retrasado
    enDapuEstCerradoPorTipoNOGestion = Retrasado
End Enum
