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

    ''' <summary>
    ''' Sin tipo: valor inicial antes de conocer el tipo del apunte.
    ''' </summary>
    NODEFINIDO = 0
    enitCalendario = NODEFINIDO
    apunte_Transfererencia = NODEFINIDO

    ' Otros nombres de los mismos tipos (iconos de grid, notificaciones, busqueda e informes).
    ' IconoParaGrid da al ingreso ApunteTipoPago y al egreso ApunteTipoCobro: el cobro es Cobro.
    ApunteTipoCobro = Pago
    ApunteProyecto = Cobro
    enitTarea = Cobro
    ApunteTipoPago = Cobro
    AnyadirCobro = Pago
    enitDocumentosCobrar = Pago
    ApunteTipoIncrementoBanco = IncrementoBanco
    Pagos = IncrementoBanco
    enitFacturaPagar = IncrementoBanco
    ApunteTipoIncrementoCaja = IncrementoCaja
    Seguro = IncrementoCaja
    enitFacturaCobrar = IncrementoCaja
    ApunteTipoTransferenciaBancoABanco = TransferenciaBancoABanco
    TraBancoAPagos = TransferenciaBancoABanco
    enitNotaEntrada = TransferenciaBancoABanco
    apunte_AjusteIngreso = TransferenciaBancoABanco
    ApunteTipoTransferenciaBancoACaja = TransferenciaBancoACaja
    TraBancoDeCobros = TransferenciaBancoACaja
    enitNotaSalida = TransferenciaBancoACaja
    entidad_Banco = TransferenciaBancoACaja
    ApunteTipoTransferenciaCajaABanco = TransferenciaCajaABanco
    TraCajaABanco = TransferenciaCajaABanco
    enitVencimientoAbiertoLeasing = TransferenciaCajaABanco
    entidad_TarjetaCredito = TransferenciaCajaABanco
    ApunteTipoTransferenciaCajaACaja = TransferenciaCajaACaja
    Transferencia = TransferenciaCajaACaja
    enitNomina = TransferenciaCajaACaja
    entidad_Cobrador = TransferenciaCajaACaja
    ApunteTipoDecrementoBanco = DecrementoBanco
    RecepcionDeCobro = DecrementoBanco
    ApunteTipoDecrementoCaja = DecrementoCaja
    EnvioDeDocumentoApagar = DecrementoCaja
End Enum
