''' <summary>
''' Frequencia (16) and TipoFrecuenciaPlan (4) are separate members with separate values.
''' </summary>
Public Enum enDBCriterioBusquedaPlanificacion
    ''' <summary>
    ''' The values run from 1 to 16 with no gaps, so renumbering a member changes which criterion a
    ''' given number selects.
    ''' </summary>
    TipoApuntePlan = 1
    EntidadTipo = 2
    Entidad = 3
    TipoFrecuenciaPlan = 4
    ClientePlan = 5
    ProveedorPlan = 6
    ConceptoPlan = 7
    ConceptoListaPlan = 8
    NroApuntesPlan = 9
    FechaInicialPlan = 10
    FechaUltimoPlan = 11
    SaldoPlan = 12
    FacturaPlan = 13
    PorcentajePlan = 14
    NotasPlan = 15
    Frequencia = 16
    ' Other names the callers use for the same criteria.
    ApunteTipos = TipoApuntePlan
    EntidadTipos = EntidadTipo
    EntidadDestinos = Entidad
    PlanFrecuenciaTipos = TipoFrecuenciaPlan
    Cliente = ClientePlan
    Proveedor = ProveedorPlan
    Concepto = ConceptoPlan
    Conceptos = ConceptoListaPlan
    NroApuntesPlanificados = NroApuntesPlan
    FechaInicio = FechaInicialPlan
    FechaFinal = FechaUltimoPlan
    SaldoApuntesPorPlanificar = SaldoPlan
    FacturaReferencia = FacturaPlan
    PorcentajeApunte = PorcentajePlan
    NotasPlanificacion = NotasPlan
    ''' <summary>
    ''' FrequencyRange is 16, while PlanFrecuenciaTipos is 4.
    ''' </summary>
    FrequencyRange = Frequencia
End Enum
