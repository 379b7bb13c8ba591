Option Explicit On
Option Strict On

''' <summary>Enumeration which defines the field indexes for the entity 'Alarma'.</summary>
Public Enum AlarmaFieldIndex
    ''' <summary>Member Idalarma </summary>
    Idalarma
    ''' <summary>Member IdalarmaIcon </summary>
    IdalarmaIcon
    ''' <summary>Member Idempresa </summary>
    Idempresa
    ''' <summary>Member IdalarmaTipo </summary>
    IdalarmaTipo
    ''' <summary>Member IdalarmaGrupo </summary>
    IdalarmaGrupo
    ''' <summary>Member NombreAlarma </summary>
    NombreAlarma
    ''' <summary>Member NivelAlarma </summary>
    NivelAlarma
    ''' <summary>Member NotasAlarma </summary>
    NotasAlarma
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'AlarmaEntidad'.</summary>
Public Enum AlarmaEntidadFieldIndex
    ''' <summary>Member Idalarma </summary>
    Idalarma
    ''' <summary>Member Identidad </summary>
    Identidad
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'AlarmaIcon'.</summary>
Public Enum AlarmaIconFieldIndex
    ''' <summary>Member IdalarmaIcon </summary>
    IdalarmaIcon
    ''' <summary>Member NombreBajoAlarmaIcon </summary>
    NombreBajoAlarmaIcon
    ''' <summary>Member NombreMedioAlarmaIcon </summary>
    NombreMedioAlarmaIcon
    ''' <summary>Member NombreAltoAlarmaIcon </summary>
    NombreAltoAlarmaIcon
    ''' <summary>Member NombreRibbonAlarmaIcon </summary>
    NombreRibbonAlarmaIcon
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'AlarmaTipo'.</summary>
Public Enum AlarmaTipoFieldIndex
    ''' <summary>Member IdalarmaTipo </summary>
    IdalarmaTipo
    ''' <summary>Member IdidiomaAlarmaTipo </summary>
    IdidiomaAlarmaTipo
    ''' <summary>Member SecuenciaAlarmaTipo </summary>
    SecuenciaAlarmaTipo
    ''' <summary>Member NombreAlarmaTipo </summary>
    NombreAlarmaTipo
    ''' <summary>Member NotasAlarmaTipo </summary>
    NotasAlarmaTipo
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'ApunteEstatus'.</summary>
Public Enum ApunteEstatusFieldIndex
    ''' <summary>Member IdapunteEstatus </summary>
    IdapunteEstatus
    ''' <summary>Member IdidiomaApunteEstatus </summary>
    IdidiomaApunteEstatus
    ''' <summary>Member SecuenciaApunteEstatus </summary>
    SecuenciaApunteEstatus
    ''' <summary>Member NombreApunteEstatus </summary>
    NombreApunteEstatus
    ''' <summary>Member NotasApunteEstatus </summary>
    NotasApunteEstatus
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'Apunte'.</summary>
Public Enum ApunteFieldIndex
    ''' <summary>Member Idapunte </summary>
    Idapunte
    ''' <summary>Member IdapunteTipo </summary>
    IdapunteTipo
    ''' <summary>Member IdentidadDestino </summary>
    IdentidadDestino
    ''' <summary>Member IdentidadOrigen </summary>
    IdentidadOrigen
    ''' <summary>Member IdapunteEstatus </summary>
    IdapunteEstatus
    ''' <summary>Member Idempresa </summary>
    Idempresa
    ''' <summary>Member Idcliente </summary>
    Idcliente
    ''' <summary>Member Idproveedor </summary>
    Idproveedor
    ''' <summary>Member Idplan </summary>
    Idplan
    ''' <summary>Member ConceptoApunte </summary>
    ConceptoApunte
    ''' <summary>Member SaldoApunte </summary>
    SaldoApunte
    ''' <summary>Member FacturaApunte </summary>
    FacturaApunte
    ''' <summary>Member FechaApunte </summary>
    FechaApunte
    ''' <summary>Member NotasApunte </summary>
    NotasApunte
    ''' <summary>Member NroVezPlanApunte </summary>
    NroVezPlanApunte
    ''' <summary>Member EsCambiarSaldoApunte </summary>
    EsCambiarSaldoApunte
    ''' <summary>Member FechaFacturaApunte </summary>
    FechaFacturaApunte
    ''' <summary>Member IdImpExt </summary>
    IdImpExt
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
    ''' <summary>Nombres con los que otras partes llaman a campos de Apunte.</summary>
    NumeroFacturaApunte = FacturaApunte : Factura = FacturaApunte
    IdclienteDEPRECATED = Idcliente : IdclienteAlmacen = Idcliente : IdclienteVenta = Idcliente
    IdproveedorDEPRECATED = Idproveedor : ClaveProveedor = Idproveedor
    Idimportacion = IdImpExt
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'ApunteTipo'.</summary>
Public Enum ApunteTipoFieldIndex
    ''' <summary>Member IdapunteTipo </summary>
    IdapunteTipo
    ''' <summary>Member IdidiomaApunteTipo </summary>
    IdidiomaApunteTipo
    ''' <summary>Member SecuenciaApunteTipo </summary>
    SecuenciaApunteTipo
    ''' <summary>Member NombreApunteTipo </summary>
    NombreApunteTipo
    ''' <summary>Member NotasApunteTipo </summary>
    NotasApunteTipo
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'ChangeLog'.</summary>
Public Enum ChangeLogFieldIndex
    ''' <summary>Member IdchangeLog </summary>
    IdchangeLog
    ''' <summary>Member Idempresa </summary>
    Idempresa
    ''' <summary>Member IdchangeLogArea </summary>
    IdchangeLogArea
    ''' <summary>Member IdchangeLogAccionTipo </summary>
    IdchangeLogAccionTipo
    ''' <summary>Member Idusuario </summary>
    Idusuario
    ''' <summary>Member IditemChangeLog </summary>
    IditemChangeLog
    ''' <summary>Member FechaCambioChangeLog </summary>
    FechaCambioChangeLog
    ''' <summary>Member DetalleChangeLog </summary>
    DetalleChangeLog
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'ChangeLogAccionTipo'.</summary>
Public Enum ChangeLogAccionTipoFieldIndex
    ''' <summary>Member IdchangeLogAccionTipo </summary>
    IdchangeLogAccionTipo
    ''' <summary>Member IdidiomaChangeLogAccionTipo </summary>
    IdidiomaChangeLogAccionTipo
    ''' <summary>Member NombreChangeLogAccionTipo </summary>
    NombreChangeLogAccionTipo
    ''' <summary>Member NotasChangeLogAccionTipo </summary>
    NotasChangeLogAccionTipo
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'ChangeLogArea'.</summary>
Public Enum ChangeLogAreaFieldIndex
    ''' <summary>Member IdchangeLogArea </summary>
    IdchangeLogArea
    ''' <summary>Member IdidiomaChangeLogArea </summary>
    IdidiomaChangeLogArea
    ''' <summary>Member NombreChangeLogArea </summary>
    NombreChangeLogArea
    ''' <summary>Member NotasChangeLogArea </summary>
    NotasChangeLogArea
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'Cliente'.</summary>
Public Enum ClienteFieldIndex
    ''' <summary>Member Idcliente </summary>
    Idcliente
    ''' <summary>Member Idempresa </summary>
    Idempresa
    ''' <summary>Member CodigoCliente </summary>
    CodigoCliente
    ''' <summary>Member NombreCliente </summary>
    NombreCliente
    ''' <summary>Member Nifcliente </summary>
    Nifcliente
    ''' <summary>Member NotasCliente </summary>
    NotasCliente
    ''' <summary>Member EsBorradoCliente </summary>
    EsBorradoCliente
    ''' <summary>Member CuentaCliente </summary>
    CuentaCliente
    ''' <summary>Member UltimoUsadoNroApuntesCliente </summary>
    UltimoUsadoNroApuntesCliente
    ''' <summary>Member UltimoUsadoFrequenciaCliente </summary>
    UltimoUsadoFrequenciaCliente
    ''' <summary>Member IdImpExt </summary>
    IdImpExt
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'Concepto'.</summary>
Public Enum ConceptoFieldIndex
    ''' <summary>Member Idconcepto </summary>
    Idconcepto
    ''' <summary>Member IdconceptoGrupo </summary>
    IdconceptoGrupo
    ''' <summary>Member NombreConcepto </summary>
    NombreConcepto
    ''' <summary>Member NotasConcepto </summary>
    NotasConcepto
    ''' <summary>Member EsActivoConcepto </summary>
    EsActivoConcepto
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'ConceptoApunteTipo'.</summary>
Public Enum ConceptoApunteTipoFieldIndex
    ''' <summary>Member Idconcepto </summary>
    Idconcepto
    ''' <summary>Member IdapunteTipo </summary>
    IdapunteTipo
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'ConceptoGrupo'.</summary>
Public Enum ConceptoGrupoFieldIndex
    ''' <summary>Member IdconceptoGrupo </summary>
    IdconceptoGrupo
    ''' <summary>Member Idempresa </summary>
    Idempresa
    ''' <summary>Member NombreConceptoGrupo </summary>
    NombreConceptoGrupo
    ''' <summary>Member NotasConceptoGrupo </summary>
    NotasConceptoGrupo
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'ConfigSistema'.</summary>
Public Enum ConfigSistemaFieldIndex
    ''' <summary>Member IdconfigSistema </summary>
    IdconfigSistema
    ''' <summary>Member ValorConfigSistema </summary>
    ValorConfigSistema
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'ConfigUsuario'.</summary>
Public Enum ConfigUsuarioFieldIndex
    ''' <summary>Member IdconfigUsuario </summary>
    IdconfigUsuario
    ''' <summary>Member Idusuario </summary>
    Idusuario
    ''' <summary>Member ValorConfigUsuario </summary>
    ValorConfigUsuario
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'DiaNoLaborableMaster'.</summary>
Public Enum DiaNoLaborableMasterFieldIndex
    ''' <summary>Member IddiaNoLaborableMaster </summary>
    IddiaNoLaborableMaster
    ''' <summary>Member Idempresa </summary>
    Idempresa
    ''' <summary>Member NombreDiaNoLaborableMaster </summary>
    NombreDiaNoLaborableMaster
    ''' <summary>Member FechaInicioDiaNoLaborableMaster </summary>
    FechaInicioDiaNoLaborableMaster
    ''' <summary>Member FechaUltimoDiaNoLaborableMaster </summary>
    FechaUltimoDiaNoLaborableMaster
    ''' <summary>Member NotasDiaNoLaborableMaster </summary>
    NotasDiaNoLaborableMaster
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'Empresa'.</summary>
Public Enum EmpresaFieldIndex
    ''' <summary>Member Idempresa </summary>
    Idempresa
    ''' <summary>Member NombreEmpresa </summary>
    NombreEmpresa
    ''' <summary>Member Nifempresa </summary>
    Nifempresa
    ''' <summary>Member FechaPeriodoInicialEmpresa </summary>
    FechaPeriodoInicialEmpresa
    ''' <summary>Member EsActivoEmpresa </summary>
    EsActivoEmpresa
    ''' <summary>Member PeriodosHistoricosEmpresa </summary>
    PeriodosHistoricosEmpresa
    ''' <summary>Member PeriodosEnEstudioEmpresa </summary>
    PeriodosEnEstudioEmpresa
    ''' <summary>Member MonedaEmpresa </summary>
    MonedaEmpresa
    ''' <summary>Member ParametrizacionEmpresa </summary>
    ParametrizacionEmpresa
    ''' <summary>Member NotasEmpresa </summary>
    NotasEmpresa
    ''' <summary>Member LogoEmpresa </summary>
    LogoEmpresa
    ''' <summary>Member TiempoUltimoControlPeriodoEmpresa </summary>
    TiempoUltimoControlPeriodoEmpresa
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum

''' <summary>Enumeration which defines the field indexes for the entity 'EmpresaUsuario'.</summary>
Public Enum EmpresaUsuarioFieldIndex
    ''' <summary>Member Idempresa </summary>
    Idempresa
    ''' <summary>Member Idusuario </summary>
    Idusuario
    ''' <summary>Member EsEmpresaAdministrador </summary>
    EsEmpresaAdministrador
    ''' <summary>Dummy value which is the amount of fields of this enum</summary>
    AmountOfFields
End Enum
