''' <summary>
''' Permission ids are explicit from 1 to 41 and are not grouped by kind. Add new permissions after
''' the last value and never renumber, so existing values keep their meaning.
''' </summary>
Public Enum enDBUsuarioPermiso
    EditarAlarmas = 1
    EditarApunte = 2
    EditarCamposDeUsuario = 3
    EditarClientes = 4
    EditarDiasNoLaborables = 5
    EditarBancoYDeCaja = 6
    EditarEmpresa = 7
    EditarGruposDeUsuarios = 8
    EditarPeriodo = 9
    EditarPlanificacion = 10
    EditarPreferencias = 11
    EditarProveedores = 12
    EditarUsuarios = 13
    EscribirAlarmas = 14
    EscribirApunte = 15
    EscribirCamposDeUsuario = 16
    EscribirClientes = 17
    EscribirDiasNoLaborables = 18
    EscribirEmpresa = 19
    EscribirGruposDeUsuarios = 20
    EscribirPlanificacion = 21
    EscribirProveedores = 22
    EscribirUsuarios = 23
    HacerReporte = 24
    HacerImportacion = 25
    LeerAlarmas = 26
    LeerApunte = 27
    LeerClientes = 28
    LeerDiasNoLaborables = 29
    LeerEmpresa = 30
    LeerGruposDeUsuarios = 31
    LeerLogs = 32
    LeerPeriodo = 33
    LeerPlanificacion = 34
    LeerProveedores = 35
    LeerUsuarios = 36
    HacerRespaldoBaseDatos = 37
    HacerRestauracionBaseDatos = 38
    HacerEmpresaExportacion = 39
    HacerEmpresaImportacion = 40
    PermitirGestionarApuntesPeriodosHistoricos = 41
End Enum
