''' <summary>
''' Apunte kind stored as 1 to 5, with Nada as 0, the value an unset variable of this enum holds.
''' The other members alias those values, so testing for Pago also matches Egreso, Debe and the
''' other names set equal to it, and ToString on such a value gives one of the names that share it.
''' </summary>
Public Enum enDBApunteTipo
    Pago = 1
    Cobro = 2
    Transferencia = 3
    IncrementoCajaOBanco = 4
    DecrementoCajaOBanco = 5

    ' No type chosen yet; no row has this value.
    Nada = 0
    ' Other names the callers use for the same five types.
    Pagos = Pago
    Egreso = Pago
    Debe = Pago
    CuentasPorPagar = Pago
    enDapuTipoVencimientoEmitidoGestionProveedorPagar = Pago
    Cobros = Cobro
    Ingreso = Cobro
    Haber = Cobro
    Recibo = Cobro
    enDapuTipoVencimientoEmitidoGestionClienteCobrar = Cobro
    TraCajaABancoYApuntesDeUnProyecto = Transferencia
    enDapuTipoNomina = Transferencia
    Ajuste = IncrementoCajaOBanco
    Avance = IncrementoCajaOBanco
    Variacion = IncrementoCajaOBanco
    AJUSTE_INGRESO = IncrementoCajaOBanco
    TraBancoDeCobros = IncrementoCajaOBanco
    enDapuTipoVencimientoNOGestionLeasing = IncrementoCajaOBanco
    EntreMisCuentas = DecrementoCajaOBanco
    Rembolso = DecrementoCajaOBanco
    Retroceso = DecrementoCajaOBanco
    VariacionANegativo = DecrementoCajaOBanco
    AJUSTE_GASTO = DecrementoCajaOBanco
    Seguro = DecrementoCajaOBanco
    enDapuTipoTareaSistema = DecrementoCajaOBanco
End Enum
