''' <summary>
''' Criteria for searching apuntes, numbered 1 to 14. The short names at the end alias these, so
''' Cliente and ClienteApunte both mean 4, and Concepto means 13.
''' </summary>
Public Enum enDBCriterioBusquedaApunte
    TipoApunte = 1
    EntidadTipo = 2
    TipoEstatusApunte = 3
    ClienteApunte = 4
    ProveedorApunte = 5
    FechaInicialApunte = 6
    FechaUltimoApunte = 7
    SaldoApunte = 8
    FacturaApunte = 9
    NotasApunte = 10
    EntidadOrigen = 11
    EntidadDestino = 12
    ConceptoLibre = 13
    ConceptoLista = 14
    ' Other names the callers use for the same criteria.
    Estatus = TipoEstatusApunte
    Cliente = ClienteApunte
    Proveedor = ProveedorApunte
    FechaInicial = FechaInicialApunte
    FechaUltimo = FechaUltimoApunte
    Saldo = SaldoApunte
    Factura = FacturaApunte
    Notas = NotasApunte
    Concepto = ConceptoLibre
    ListaConcepto = ConceptoLista
End Enum
