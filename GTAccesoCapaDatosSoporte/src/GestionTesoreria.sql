-- ====================================================================
-- GestionTesoreria.sql: estructura y datos fundamentales de una base nueva
-- del catalogo GestionTesoreria, para el servidor MariaDB que hace de
-- instancia DALNENIA (sql_mode=MSSQL, nombres entre corchetes).
--
-- SoporteBBDDCrearYActualizar.BBDDCrear lo ejecuta con
-- DalvoLio.SQLExpressAyuda.BBDDCrearEstructuraYData dentro del catalogo que
-- SQLExpressAyuda.BBDDCrear acaba de crear, asi que aqui no se crea ni se
-- elige catalogo. Cada bloque entre lineas GO se envia como un solo comando.
--
-- GetSql lee este recurso como UTF-7: el texto se queda en ASCII y sin el
-- signo mas (en UTF-7 abre una secuencia codificada); las sumas se escriben
-- como SUM o como resta de un negativo.
--
-- Tipos: las tablas siguen CysaTo.HelperClasses.PersistenceInfoProviderCore
-- (nombres, longitudes, NULL, identidad). Int -> INT, Float -> DOUBLE (el
-- float de SQL Server es de 8 bytes), Bit -> TINYINT(1), DateTime y
-- SmallDateTime -> DATETIME(3), NVarChar(n) -> NVARCHAR(n), NChar(n) ->
-- NCHAR(n), Image -> LONGBLOB, identidad -> AUTO_INCREMENT.
-- ====================================================================
-- ====================================================================
-- Tablas
-- ====================================================================
CREATE TABLE [Alarma] (
    [IDAlarma] INT NOT NULL AUTO_INCREMENT,
    [IDAlarmaIcon] INT NOT NULL,
    [IDEmpresa] INT NOT NULL,
    [IDAlarmaTipo] INT NOT NULL,
    [IDAlarmaGrupo] INT NOT NULL,
    [NombreAlarma] NVARCHAR(50) NOT NULL,
    [NivelAlarma] DOUBLE NOT NULL,
    [NotasAlarma] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDAlarma])
)
GO
CREATE TABLE [AlarmaEntidad] (
    [IDAlarma] INT NOT NULL,
    [IDEntidad] INT NOT NULL,
    PRIMARY KEY ([IDAlarma], [IDEntidad])
)
GO
CREATE TABLE [AlarmaIcon] (
    [IDAlarmaIcon] INT NOT NULL,
    [NombreBajoAlarmaIcon] NVARCHAR(25) NOT NULL,
    [NombreMedioAlarmaIcon] NVARCHAR(25) NOT NULL,
    [NombreAltoAlarmaIcon] NVARCHAR(25) NOT NULL,
    [NombreRibbonAlarmaIcon] NVARCHAR(25) NOT NULL,
    PRIMARY KEY ([IDAlarmaIcon])
)
GO
CREATE TABLE [AlarmaTipo] (
    [IDAlarmaTipo] INT NOT NULL,
    [IDIdiomaAlarmaTipo] INT NOT NULL,
    [SecuenciaAlarmaTipo] INT NOT NULL,
    [NombreAlarmaTipo] NVARCHAR(50) NOT NULL,
    [NotasAlarmaTipo] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDAlarmaTipo])
)
GO
CREATE TABLE [Apunte] (
    [IDApunte] INT NOT NULL AUTO_INCREMENT,
    [IDApunteTipo] INT NOT NULL,
    [IDEntidadDestino] INT NOT NULL,
    [IDEntidadOrigen] INT NULL,
    [IDApunteEstatus] INT NOT NULL,
    [IDEmpresa] INT NOT NULL,
    [IDCliente] INT NULL,
    [IDProveedor] INT NULL,
    [IDPlan] INT NULL,
    [ConceptoApunte] NVARCHAR(100) NOT NULL,
    [SaldoApunte] DOUBLE NOT NULL,
    [FacturaApunte] NVARCHAR(200) NOT NULL,
    [FechaApunte] DATETIME(3) NOT NULL,
    [NotasApunte] NVARCHAR(250) NOT NULL,
    [NroVezPlanApunte] INT NULL,
    [EsCambiarSaldoApunte] TINYINT(1) NOT NULL,
    [FechaFacturaApunte] DATETIME(3) NULL,
    [IdImportacion] INT NULL,
    PRIMARY KEY ([IDApunte])
)
GO
CREATE TABLE [ApunteEstatus] (
    [IDApunteEstatus] INT NOT NULL,
    [IDIdiomaApunteEstatus] INT NOT NULL,
    [SecuenciaApunteEstatus] INT NOT NULL,
    [NombreApunteEstatus] NVARCHAR(50) NOT NULL,
    [NotasApunteEstatus] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDApunteEstatus])
)
GO
CREATE TABLE [ApunteTipo] (
    [IDApunteTipo] INT NOT NULL,
    [IDIdiomaApunteTipo] INT NOT NULL,
    [SecuenciaApunteTipo] INT NOT NULL,
    [NombreApunteTipo] NVARCHAR(50) NOT NULL,
    [NotasApunteTipo] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDApunteTipo])
)
GO
CREATE TABLE [ChangeLog] (
    [IDChangeLog] INT NOT NULL AUTO_INCREMENT,
    [IDEmpresa] INT NULL,
    [IDChangeLogArea] INT NOT NULL,
    [IDChangeLogAccionTipo] INT NOT NULL,
    [IDUsuario] INT NOT NULL,
    [IDItemChangeLog] INT NOT NULL,
    [FechaCambioChangeLog] DATETIME(3) NOT NULL,
    [DetalleChangeLog] NVARCHAR(2000) NOT NULL,
    PRIMARY KEY ([IDChangeLog])
)
GO
CREATE TABLE [ChangeLogAccionTipo] (
    [IDChangeLogAccionTipo] INT NOT NULL,
    [IDIdiomaChangeLogAccionTipo] INT NOT NULL,
    [NombreChangeLogAccionTipo] NVARCHAR(50) NOT NULL,
    [NotasChangeLogAccionTipo] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDChangeLogAccionTipo])
)
GO
CREATE TABLE [ChangeLogArea] (
    [IDChangeLogArea] INT NOT NULL,
    [IDIdiomaChangeLogArea] INT NOT NULL,
    [NombreChangeLogArea] NVARCHAR(50) NOT NULL,
    [NotasChangeLogArea] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDChangeLogArea])
)
GO
CREATE TABLE [Cliente] (
    [IDCliente] INT NOT NULL AUTO_INCREMENT,
    [IDEmpresa] INT NOT NULL,
    [CodigoCliente] NVARCHAR(30) NOT NULL,
    [NombreCliente] NVARCHAR(50) NOT NULL,
    [NIFCliente] NVARCHAR(30) NOT NULL,
    [NotasCliente] NVARCHAR(250) NOT NULL,
    [EsBorradoCliente] TINYINT(1) NOT NULL,
    [CuentaCliente] NVARCHAR(50) NOT NULL,
    [UltimoUsadoNroApuntesCliente] INT NOT NULL,
    [UltimoUsadoFrequenciaCliente] INT NOT NULL,
    [IdImportacion] INT NULL,
    PRIMARY KEY ([IDCliente])
)
GO
CREATE TABLE [Concepto] (
    [IDConcepto] INT NOT NULL AUTO_INCREMENT,
    [IDConceptoGrupo] INT NOT NULL,
    [NombreConcepto] NVARCHAR(50) NOT NULL,
    [NotasConcepto] NVARCHAR(250) NOT NULL,
    [EsActivoConcepto] TINYINT(1) NOT NULL,
    PRIMARY KEY ([IDConcepto])
)
GO
CREATE TABLE [ConceptoApunteTipo] (
    [IDConcepto] INT NOT NULL,
    [IDApunteTipo] INT NOT NULL,
    PRIMARY KEY ([IDConcepto], [IDApunteTipo])
)
GO
CREATE TABLE [ConceptoGrupo] (
    [IDConceptoGrupo] INT NOT NULL AUTO_INCREMENT,
    [IDEmpresa] INT NOT NULL,
    [NombreConceptoGrupo] NVARCHAR(50) NOT NULL,
    [NotasConceptoGrupo] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDConceptoGrupo])
)
GO
CREATE TABLE [ConfigSistema] (
    [IDConfigSistema] INT NOT NULL,
    [ValorConfigSistema] NVARCHAR(255) NOT NULL,
    PRIMARY KEY ([IDConfigSistema])
)
GO
CREATE TABLE [ConfigUsuario] (
    [IDConfigUsuario] INT NOT NULL,
    [IDUsuario] INT NOT NULL,
    [ValorConfigUsuario] NVARCHAR(50) NOT NULL,
    PRIMARY KEY ([IDConfigUsuario], [IDUsuario])
)
GO
CREATE TABLE [DiaNoLaborableMaster] (
    [IDDiaNoLaborableMaster] INT NOT NULL AUTO_INCREMENT,
    [IDEmpresa] INT NOT NULL,
    [NombreDiaNoLaborableMaster] NVARCHAR(50) NOT NULL,
    [FechaInicioDiaNoLaborableMaster] DATETIME(3) NOT NULL,
    [FechaUltimoDiaNoLaborableMaster] DATETIME(3) NOT NULL,
    [NotasDiaNoLaborableMaster] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDDiaNoLaborableMaster])
)
GO
CREATE TABLE [Empresa] (
    [IDEmpresa] INT NOT NULL AUTO_INCREMENT,
    [NombreEmpresa] NVARCHAR(50) NOT NULL,
    [NIFEmpresa] NVARCHAR(30) NOT NULL,
    [FechaPeriodoInicialEmpresa] DATETIME(3) NOT NULL,
    [EsActivoEmpresa] TINYINT(1) NOT NULL,
    [PeriodosHistoricosEmpresa] INT NOT NULL,
    [PeriodosEnEstudioEmpresa] INT NOT NULL,
    [MonedaEmpresa] NVARCHAR(5) NOT NULL,
    [ParametrizacionEmpresa] INT NOT NULL,
    [NotasEmpresa] NVARCHAR(250) NOT NULL,
    [LogoEmpresa] LONGBLOB NULL,
    [TiempoUltimoControlPeriodoEmpresa] DATETIME(3) NOT NULL,
    PRIMARY KEY ([IDEmpresa])
)
GO
CREATE TABLE [EmpresaUsuario] (
    [IDEmpresa] INT NOT NULL,
    [IDUsuario] INT NOT NULL,
    [EsEmpresaAdministrador] TINYINT(1) NOT NULL,
    PRIMARY KEY ([IDEmpresa], [IDUsuario])
)
GO
CREATE TABLE [Entidad] (
    [IDEntidad] INT NOT NULL AUTO_INCREMENT,
    [IDEmpresa] INT NOT NULL,
    [IDEntidadTipo] INT NOT NULL,
    [SecuenciaEntidad] INT NOT NULL,
    [NombreEntidad] NVARCHAR(50) NOT NULL,
    [FechaInicialEntidad] DATETIME(3) NOT NULL,
    [SaldoInicialEntidad] DOUBLE NOT NULL,
    [EsPrimariaEntidad] TINYINT(1) NOT NULL,
    [EsActivoEntidad] TINYINT(1) NOT NULL,
    [NotasEntidad] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDEntidad])
)
GO
CREATE TABLE [EntidadTipo] (
    [IDEntidadTipo] INT NOT NULL,
    [IDIdiomaEntidadTipo] INT NOT NULL,
    [SecuenciaEntidadTipo] INT NOT NULL,
    [NombreEntidadTipo] NVARCHAR(50) NOT NULL,
    [NotasEntidadTipo] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDEntidadTipo])
)
GO
CREATE TABLE [GrupoEmpresa] (
    [IDGrupoEmpresa] INT NOT NULL AUTO_INCREMENT,
    [NombreGrupoEmpresa] NVARCHAR(50) NOT NULL,
    [NotasGrupoEmpresa] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDGrupoEmpresa])
)
GO
CREATE TABLE [GrupoEmpresaEmpresa] (
    [IDGrupoEmpresa] INT NOT NULL,
    [IDEmpresa] INT NOT NULL,
    PRIMARY KEY ([IDGrupoEmpresa], [IDEmpresa])
)
GO
CREATE TABLE [Importacion] (
    [IdImportacion] INT NOT NULL AUTO_INCREMENT,
    [IDEmpresa] INT NOT NULL,
    [IDImportacionAplicacion] INT NOT NULL,
    [IDUsuario] INT NOT NULL,
    [FechaImportacion] DATETIME(3) NOT NULL,
    [NombreArchivoImportacion] NVARCHAR(255) NOT NULL,
    PRIMARY KEY ([IdImportacion])
)
GO
CREATE TABLE [ImportacionAplicacion] (
    [IDImportacionAplicacion] INT NOT NULL AUTO_INCREMENT,
    [NombreAplicacionImportacionAplicacion] NVARCHAR(255) NOT NULL,
    [DefaultSeparadorImportacionAplicacion] NVARCHAR(5) NOT NULL,
    [ActivaImportacionAplicacion] TINYINT(1) NOT NULL,
    PRIMARY KEY ([IDImportacionAplicacion])
)
GO
CREATE TABLE [ImportacionCampo] (
    [IdImportacionCampo] INT NOT NULL AUTO_INCREMENT,
    [IdImportacionTipo] INT NOT NULL,
    [IdImportacionCampoTipo] INT NOT NULL,
    [NombreImportacionCampo] NVARCHAR(50) NOT NULL,
    [EsRequeridoImportacionCampo] TINYINT(1) NOT NULL,
    [FormatImportacionCampo] NVARCHAR(50) NOT NULL,
    [LongitudMaximaImportacionCampo] INT NOT NULL,
    PRIMARY KEY ([IdImportacionCampo])
)
GO
CREATE TABLE [ImportacionCampoTipo] (
    [IdImportacionCampoTipo] INT NOT NULL,
    [NombreImportacionCampoTipo] NVARCHAR(20) NOT NULL,
    PRIMARY KEY ([IdImportacionCampoTipo])
)
GO
CREATE TABLE [ImportacionTipo] (
    [IdImportacionTipo] INT NOT NULL AUTO_INCREMENT,
    [IDImportacionAplicacion] INT NOT NULL,
    [IdIdiomaImportacionTipo] INT NOT NULL,
    [NombreImportacionTipo] NVARCHAR(50) NOT NULL,
    [OrdenImportacionTipo] INT NOT NULL,
    PRIMARY KEY ([IdImportacionTipo])
)
GO
CREATE TABLE [InfoSistema] (
    [IDInfoSistema] INT NOT NULL,
    [NombreInfoSistema] NVARCHAR(50) NOT NULL,
    [ValorInfoSistema] NVARCHAR(50) NOT NULL,
    [NotasInfoSistema] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDInfoSistema])
)
GO
CREATE TABLE [Plan] (
    [IDPlan] INT NOT NULL AUTO_INCREMENT,
    [IDApunteTipo] INT NOT NULL,
    [IDPlanFrecuenciaTipo] INT NOT NULL,
    [IDEntidadDestino] INT NOT NULL,
    [IDEmpresa] INT NOT NULL,
    [IDCliente] INT NULL,
    [IDProveedor] INT NULL,
    [ConceptoPlan] NVARCHAR(100) NOT NULL,
    [NroApuntesPlan] INT NOT NULL,
    [FechaInicialPlan] DATETIME(3) NOT NULL,
    [FechaUltimoPlan] DATETIME(3) NOT NULL,
    [PeriodicosIndefinidosPlan] TINYINT(1) NOT NULL,
    [SaldoDefaultPlan] DOUBLE NOT NULL,
    [FacturaApuntePlan] NVARCHAR(200) NOT NULL,
    [PorcentajePlan] DOUBLE NOT NULL,
    [InformacionAdicionalPlan] NVARCHAR(50) NULL,
    [NotasPlan] NVARCHAR(250) NOT NULL,
    [EsBorradoPlan] TINYINT(1) NOT NULL,
    PRIMARY KEY ([IDPlan])
)
GO
CREATE TABLE [PlanFrecuenciaTipo] (
    [IDPlanFrecuenciaTipo] INT NOT NULL,
    [IDIdiomaPlanFrequenciaTipo] INT NOT NULL,
    [NombrePlanFrecuenciaTipo] NVARCHAR(50) NOT NULL,
    [NotasPlanFrecuenciaTipo] NVARCHAR(250) NOT NULL,
    [SequenciaFrequenciaTipo] INT NOT NULL,
    PRIMARY KEY ([IDPlanFrecuenciaTipo])
)
GO
CREATE TABLE [Proveedor] (
    [IDProveedor] INT NOT NULL AUTO_INCREMENT,
    [IDEmpresa] INT NOT NULL,
    [CodigoProveedor] NVARCHAR(30) NOT NULL,
    [NombreProveedor] NVARCHAR(50) NOT NULL,
    [NIFProveedor] NVARCHAR(30) NOT NULL,
    [NotasProveedor] NVARCHAR(250) NOT NULL,
    [EsBorradoProveedor] TINYINT(1) NOT NULL,
    [CuentaProveedor] NVARCHAR(50) NOT NULL,
    [UltimoUsadoNroApuntesProveedor] INT NOT NULL,
    [UltimoUsadoFrequenciaProveedor] INT NOT NULL,
    [IdImportacion] INT NULL,
    PRIMARY KEY ([IDProveedor])
)
GO
CREATE TABLE [Usuario] (
    [IDUsuario] INT NOT NULL AUTO_INCREMENT,
    [NombreUsuario] NVARCHAR(50) NOT NULL,
    [InicialesUsuario] NVARCHAR(50) NOT NULL,
    [ContrasenaUsuario] NVARCHAR(15) NOT NULL,
    [EmailUsuario] NVARCHAR(50) NOT NULL,
    [IdiomaUsuario] NVARCHAR(10) NOT NULL,
    [NotasUsuario] NVARCHAR(250) NOT NULL,
    [EsBorradoUsuario] TINYINT(1) NOT NULL,
    PRIMARY KEY ([IDUsuario])
)
GO
CREATE TABLE [UsuarioCamposClienteMaster] (
    [IDUsuarioCamposClienteMaster] INT NOT NULL AUTO_INCREMENT,
    [IDEmpresa] INT NOT NULL,
    [SecuenciaUsuarioCamposClienteMaster] INT NOT NULL,
    [NombreUsuarioCamposClienteMaster] NVARCHAR(50) NOT NULL,
    [NotasUsuarioCamposClienteMaster] NVARCHAR(250) NOT NULL,
    [EsRequeridoUsuarioCamposClienteMaster] TINYINT(1) NOT NULL,
    [EsBorradoUsuarioCamposClienteMaster] TINYINT(1) NOT NULL,
    PRIMARY KEY ([IDUsuarioCamposClienteMaster])
)
GO
CREATE TABLE [UsuarioCamposClienteMasterCliente] (
    [IDCliente] INT NOT NULL,
    [IDUsuarioCamposClienteMaster] INT NOT NULL,
    [ValorUsuarioCamposClienteMasterCliente] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDCliente], [IDUsuarioCamposClienteMaster])
)
GO
CREATE TABLE [UsuarioCamposEmpresaMaster] (
    [IDUsuarioCamposEmpresaMaster] INT NOT NULL AUTO_INCREMENT,
    [SecuenciaUsuarioCamposEmpresaMaster] INT NOT NULL,
    [NombreUsuarioCamposEmpresaMaster] NVARCHAR(50) NOT NULL,
    [NotasUsuarioCamposEmpresaMaster] NVARCHAR(250) NOT NULL,
    [EsRequeridoUsuarioCamposEmpresaMaster] TINYINT(1) NOT NULL,
    [EsBorradoUsuarioCamposEmpresaMaster] TINYINT(1) NOT NULL,
    PRIMARY KEY ([IDUsuarioCamposEmpresaMaster])
)
GO
CREATE TABLE [UsuarioCamposEmpresaMasterEmpresa] (
    [IDEmpresa] INT NOT NULL,
    [IDUsuarioCamposEmpresaMaster] INT NOT NULL,
    [ValorEmpresaUsuarioCamposEmpresaMaster] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDEmpresa], [IDUsuarioCamposEmpresaMaster])
)
GO
CREATE TABLE [UsuarioCamposEntidadBancoMaster] (
    [IDUsuarioCamposEntidadBancoMaster] INT NOT NULL AUTO_INCREMENT,
    [IDEmpresa] INT NOT NULL,
    [SecuenciaUsuarioCamposEntidadBancoMaster] INT NOT NULL,
    [NombreUsuarioCamposEntidadBancoMaster] NVARCHAR(50) NOT NULL,
    [NotasUsuarioCamposEntidadBancoMaster] NVARCHAR(250) NOT NULL,
    [EsRequeridoUsuarioCamposEntidadBancoMaster] TINYINT(1) NOT NULL,
    [EsBorradoUsuarioCamposEntidadBancoMaster] TINYINT(1) NOT NULL,
    PRIMARY KEY ([IDUsuarioCamposEntidadBancoMaster])
)
GO
CREATE TABLE [UsuarioCamposEntidadBancoMasterEntidad] (
    [IDEntidad] INT NOT NULL,
    [IDUsuarioCamposEntidadBancoMaster] INT NOT NULL,
    [ValorUsuarioCamposEntidadBancoMasterEntidad] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDEntidad], [IDUsuarioCamposEntidadBancoMaster])
)
GO
CREATE TABLE [UsuarioCamposEntidadCajaMaster] (
    [IDUsuarioCamposEntidadCajaMaster] INT NOT NULL AUTO_INCREMENT,
    [IDEmpresa] INT NOT NULL,
    [SecuenciaUsuarioCamposEntidadCajaMaster] INT NOT NULL,
    [NombreUsuarioCamposEntidadCajaMaster] NVARCHAR(50) NOT NULL,
    [NotasUsuarioCamposEntidadCajaMaster] NVARCHAR(250) NOT NULL,
    [EsRequeridoUsuarioCamposEntidadCajaMaster] TINYINT(1) NOT NULL,
    [EsBorradoUsuarioCamposEntidadCajaMaster] TINYINT(1) NOT NULL,
    PRIMARY KEY ([IDUsuarioCamposEntidadCajaMaster])
)
GO
CREATE TABLE [UsuarioCamposEntidadCajaMasterEntidad] (
    [IDEntidad] INT NOT NULL,
    [IDUsuarioCamposEntidadCajaMaster] INT NOT NULL,
    [ValorUsuarioCamposEntidadCajaMasterEntidad] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDEntidad], [IDUsuarioCamposEntidadCajaMaster])
)
GO
CREATE TABLE [UsuarioCamposProveedorMaster] (
    [IDUsuarioCamposProveedorMaster] INT NOT NULL AUTO_INCREMENT,
    [IDEmpresa] INT NOT NULL,
    [SecuenciaUsuarioCamposProveedorMaster] INT NOT NULL,
    [NombreUsuarioCamposProveedorMaster] NVARCHAR(50) NOT NULL,
    [NotasUsuarioCamposProveedorMaster] NVARCHAR(250) NOT NULL,
    [EsRequeridoUsuarioCamposProveedorMaster] TINYINT(1) NOT NULL,
    [EsBorradoUsuarioCamposProveedorMaster] TINYINT(1) NOT NULL,
    PRIMARY KEY ([IDUsuarioCamposProveedorMaster])
)
GO
CREATE TABLE [UsuarioCamposProveedorMasterProveedor] (
    [IDProveedor] INT NOT NULL,
    [IDUsuarioCamposProveedorMaster] INT NOT NULL,
    [ValorUsuarioCamposProveedorMasterProveedor] NVARCHAR(250) NOT NULL,
    PRIMARY KEY ([IDProveedor], [IDUsuarioCamposProveedorMaster])
)
GO
CREATE TABLE [UsuarioGrupo] (
    [IDUsuarioGrupo] INT NOT NULL AUTO_INCREMENT,
    [NombreUsuarioGrupo] NVARCHAR(50) NOT NULL,
    [NotasUsuarioGrupo] NVARCHAR(249) NOT NULL,
    [EsBorradoUsuarioGrupo] TINYINT(1) NOT NULL,
    PRIMARY KEY ([IDUsuarioGrupo])
)
GO
CREATE TABLE [UsuarioGrupoUsuarioPermiso] (
    [IDUsuarioGrupo] INT NOT NULL,
    [IDUsuarioPermiso] INT NOT NULL,
    PRIMARY KEY ([IDUsuarioGrupo], [IDUsuarioPermiso])
)
GO
CREATE TABLE [UsuarioPermiso] (
    [IDUsuarioPermiso] INT NOT NULL,
    [IDIdiomaUsuarioPermiso] INT NOT NULL,
    [NombreUsuarioPermiso] NVARCHAR(50) NOT NULL,
    [NotasUsuarioPermiso] NCHAR(249) NOT NULL,
    [GrupoUsuarioPermiso] NVARCHAR(50) NOT NULL,
    PRIMARY KEY ([IDUsuarioPermiso])
)
GO
CREATE TABLE [UsuarioUsuarioGrupo] (
    [IDUsuario] INT NOT NULL,
    [IDUsuarioGrupo] INT NOT NULL,
    PRIMARY KEY ([IDUsuario], [IDUsuarioGrupo])
)
GO
-- ====================================================================
-- Claves foraneas
-- ====================================================================
ALTER TABLE [AlarmaEntidad] ADD CONSTRAINT [FK_01_AlarmaEntidad] FOREIGN KEY ([IDAlarma]) REFERENCES [Alarma] ([IDAlarma])
GO
ALTER TABLE [Alarma] ADD CONSTRAINT [FK_02_Alarma] FOREIGN KEY ([IDAlarmaIcon]) REFERENCES [AlarmaIcon] ([IDAlarmaIcon])
GO
ALTER TABLE [Alarma] ADD CONSTRAINT [FK_03_Alarma] FOREIGN KEY ([IDAlarmaTipo]) REFERENCES [AlarmaTipo] ([IDAlarmaTipo])
GO
ALTER TABLE [Apunte] ADD CONSTRAINT [FK_04_Apunte] FOREIGN KEY ([IDApunteEstatus]) REFERENCES [ApunteEstatus] ([IDApunteEstatus])
GO
ALTER TABLE [Apunte] ADD CONSTRAINT [FK_05_Apunte] FOREIGN KEY ([IDApunteTipo]) REFERENCES [ApunteTipo] ([IDApunteTipo])
GO
ALTER TABLE [ConceptoApunteTipo] ADD CONSTRAINT [FK_06_ConceptoApunteTipo] FOREIGN KEY ([IDApunteTipo]) REFERENCES [ApunteTipo] ([IDApunteTipo])
GO
ALTER TABLE [Plan] ADD CONSTRAINT [FK_07_Plan] FOREIGN KEY ([IDApunteTipo]) REFERENCES [ApunteTipo] ([IDApunteTipo])
GO
ALTER TABLE [ChangeLog] ADD CONSTRAINT [FK_08_ChangeLog] FOREIGN KEY ([IDChangeLogAccionTipo]) REFERENCES [ChangeLogAccionTipo] ([IDChangeLogAccionTipo])
GO
ALTER TABLE [ChangeLog] ADD CONSTRAINT [FK_09_ChangeLog] FOREIGN KEY ([IDChangeLogArea]) REFERENCES [ChangeLogArea] ([IDChangeLogArea])
GO
ALTER TABLE [Apunte] ADD CONSTRAINT [FK_10_Apunte] FOREIGN KEY ([IDCliente]) REFERENCES [Cliente] ([IDCliente])
GO
ALTER TABLE [Plan] ADD CONSTRAINT [FK_11_Plan] FOREIGN KEY ([IDCliente]) REFERENCES [Cliente] ([IDCliente])
GO
ALTER TABLE [UsuarioCamposClienteMasterCliente] ADD CONSTRAINT [FK_12_UsuarioCamposClienteMasterCliente] FOREIGN KEY ([IDCliente]) REFERENCES [Cliente] ([IDCliente])
GO
ALTER TABLE [ConceptoApunteTipo] ADD CONSTRAINT [FK_13_ConceptoApunteTipo] FOREIGN KEY ([IDConcepto]) REFERENCES [Concepto] ([IDConcepto])
GO
ALTER TABLE [Concepto] ADD CONSTRAINT [FK_14_Concepto] FOREIGN KEY ([IDConceptoGrupo]) REFERENCES [ConceptoGrupo] ([IDConceptoGrupo])
GO
ALTER TABLE [Alarma] ADD CONSTRAINT [FK_15_Alarma] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [Apunte] ADD CONSTRAINT [FK_16_Apunte] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [Cliente] ADD CONSTRAINT [FK_17_Cliente] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [ConceptoGrupo] ADD CONSTRAINT [FK_18_ConceptoGrupo] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [DiaNoLaborableMaster] ADD CONSTRAINT [FK_19_DiaNoLaborableMaster] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [EmpresaUsuario] ADD CONSTRAINT [FK_20_EmpresaUsuario] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [Entidad] ADD CONSTRAINT [FK_21_Entidad] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [GrupoEmpresaEmpresa] ADD CONSTRAINT [FK_22_GrupoEmpresaEmpresa] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [Importacion] ADD CONSTRAINT [FK_23_Importacion] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [Plan] ADD CONSTRAINT [FK_24_Plan] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [Proveedor] ADD CONSTRAINT [FK_25_Proveedor] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [UsuarioCamposClienteMaster] ADD CONSTRAINT [FK_26_UsuarioCamposClienteMaster] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [UsuarioCamposEmpresaMasterEmpresa] ADD CONSTRAINT [FK_27_UsuarioCamposEmpresaMasterEmpresa] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [UsuarioCamposEntidadBancoMaster] ADD CONSTRAINT [FK_28_UsuarioCamposEntidadBancoMaster] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [UsuarioCamposEntidadCajaMaster] ADD CONSTRAINT [FK_29_UsuarioCamposEntidadCajaMaster] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [UsuarioCamposProveedorMaster] ADD CONSTRAINT [FK_30_UsuarioCamposProveedorMaster] FOREIGN KEY ([IDEmpresa]) REFERENCES [Empresa] ([IDEmpresa])
GO
ALTER TABLE [AlarmaEntidad] ADD CONSTRAINT [FK_31_AlarmaEntidad] FOREIGN KEY ([IDEntidad]) REFERENCES [Entidad] ([IDEntidad])
GO
ALTER TABLE [Apunte] ADD CONSTRAINT [FK_32_Apunte] FOREIGN KEY ([IDEntidadDestino]) REFERENCES [Entidad] ([IDEntidad])
GO
ALTER TABLE [Apunte] ADD CONSTRAINT [FK_33_Apunte] FOREIGN KEY ([IDEntidadOrigen]) REFERENCES [Entidad] ([IDEntidad])
GO
ALTER TABLE [Plan] ADD CONSTRAINT [FK_34_Plan] FOREIGN KEY ([IDEntidadDestino]) REFERENCES [Entidad] ([IDEntidad])
GO
ALTER TABLE [UsuarioCamposEntidadBancoMasterEntidad] ADD CONSTRAINT [FK_35_UsuarioCamposEntidadBancoMasterEntidad] FOREIGN KEY ([IDEntidad]) REFERENCES [Entidad] ([IDEntidad])
GO
ALTER TABLE [UsuarioCamposEntidadCajaMasterEntidad] ADD CONSTRAINT [FK_36_UsuarioCamposEntidadCajaMasterEntidad] FOREIGN KEY ([IDEntidad]) REFERENCES [Entidad] ([IDEntidad])
GO
ALTER TABLE [Entidad] ADD CONSTRAINT [FK_37_Entidad] FOREIGN KEY ([IDEntidadTipo]) REFERENCES [EntidadTipo] ([IDEntidadTipo])
GO
ALTER TABLE [GrupoEmpresaEmpresa] ADD CONSTRAINT [FK_38_GrupoEmpresaEmpresa] FOREIGN KEY ([IDGrupoEmpresa]) REFERENCES [GrupoEmpresa] ([IDGrupoEmpresa])
GO
ALTER TABLE [Apunte] ADD CONSTRAINT [FK_39_Apunte] FOREIGN KEY ([IdImportacion]) REFERENCES [Importacion] ([IdImportacion])
GO
ALTER TABLE [Cliente] ADD CONSTRAINT [FK_40_Cliente] FOREIGN KEY ([IdImportacion]) REFERENCES [Importacion] ([IdImportacion])
GO
ALTER TABLE [Proveedor] ADD CONSTRAINT [FK_41_Proveedor] FOREIGN KEY ([IdImportacion]) REFERENCES [Importacion] ([IdImportacion])
GO
ALTER TABLE [Importacion] ADD CONSTRAINT [FK_42_Importacion] FOREIGN KEY ([IDImportacionAplicacion]) REFERENCES [ImportacionAplicacion] ([IDImportacionAplicacion])
GO
ALTER TABLE [ImportacionTipo] ADD CONSTRAINT [FK_43_ImportacionTipo] FOREIGN KEY ([IDImportacionAplicacion]) REFERENCES [ImportacionAplicacion] ([IDImportacionAplicacion])
GO
ALTER TABLE [ImportacionCampo] ADD CONSTRAINT [FK_44_ImportacionCampo] FOREIGN KEY ([IdImportacionCampoTipo]) REFERENCES [ImportacionCampoTipo] ([IdImportacionCampoTipo])
GO
ALTER TABLE [ImportacionCampo] ADD CONSTRAINT [FK_45_ImportacionCampo] FOREIGN KEY ([IdImportacionTipo]) REFERENCES [ImportacionTipo] ([IdImportacionTipo])
GO
ALTER TABLE [Apunte] ADD CONSTRAINT [FK_46_Apunte] FOREIGN KEY ([IDPlan]) REFERENCES [Plan] ([IDPlan])
GO
ALTER TABLE [Plan] ADD CONSTRAINT [FK_47_Plan] FOREIGN KEY ([IDPlanFrecuenciaTipo]) REFERENCES [PlanFrecuenciaTipo] ([IDPlanFrecuenciaTipo])
GO
ALTER TABLE [Apunte] ADD CONSTRAINT [FK_48_Apunte] FOREIGN KEY ([IDProveedor]) REFERENCES [Proveedor] ([IDProveedor])
GO
ALTER TABLE [Plan] ADD CONSTRAINT [FK_49_Plan] FOREIGN KEY ([IDProveedor]) REFERENCES [Proveedor] ([IDProveedor])
GO
ALTER TABLE [UsuarioCamposProveedorMasterProveedor] ADD CONSTRAINT [FK_50_UsuarioCamposProveedorMasterProveedor] FOREIGN KEY ([IDProveedor]) REFERENCES [Proveedor] ([IDProveedor])
GO
ALTER TABLE [ConfigUsuario] ADD CONSTRAINT [FK_51_ConfigUsuario] FOREIGN KEY ([IDUsuario]) REFERENCES [Usuario] ([IDUsuario])
GO
ALTER TABLE [EmpresaUsuario] ADD CONSTRAINT [FK_52_EmpresaUsuario] FOREIGN KEY ([IDUsuario]) REFERENCES [Usuario] ([IDUsuario])
GO
ALTER TABLE [UsuarioUsuarioGrupo] ADD CONSTRAINT [FK_53_UsuarioUsuarioGrupo] FOREIGN KEY ([IDUsuario]) REFERENCES [Usuario] ([IDUsuario])
GO
ALTER TABLE [UsuarioCamposClienteMasterCliente] ADD CONSTRAINT [FK_54_UsuarioCamposClienteMasterCliente] FOREIGN KEY ([IDUsuarioCamposClienteMaster]) REFERENCES [UsuarioCamposClienteMaster] ([IDUsuarioCamposClienteMaster])
GO
ALTER TABLE [UsuarioCamposEmpresaMasterEmpresa] ADD CONSTRAINT [FK_55_UsuarioCamposEmpresaMasterEmpresa] FOREIGN KEY ([IDUsuarioCamposEmpresaMaster]) REFERENCES [UsuarioCamposEmpresaMaster] ([IDUsuarioCamposEmpresaMaster])
GO
ALTER TABLE [UsuarioCamposEntidadBancoMasterEntidad] ADD CONSTRAINT [FK_56_UsuarioCamposEntidadBancoMasterEntidad] FOREIGN KEY ([IDUsuarioCamposEntidadBancoMaster]) REFERENCES [UsuarioCamposEntidadBancoMaster] ([IDUsuarioCamposEntidadBancoMaster])
GO
ALTER TABLE [UsuarioCamposEntidadCajaMasterEntidad] ADD CONSTRAINT [FK_57_UsuarioCamposEntidadCajaMasterEntidad] FOREIGN KEY ([IDUsuarioCamposEntidadCajaMaster]) REFERENCES [UsuarioCamposEntidadCajaMaster] ([IDUsuarioCamposEntidadCajaMaster])
GO
ALTER TABLE [UsuarioCamposProveedorMasterProveedor] ADD CONSTRAINT [FK_58_UsuarioCamposProveedorMasterProveedor] FOREIGN KEY ([IDUsuarioCamposProveedorMaster]) REFERENCES [UsuarioCamposProveedorMaster] ([IDUsuarioCamposProveedorMaster])
GO
ALTER TABLE [UsuarioGrupoUsuarioPermiso] ADD CONSTRAINT [FK_59_UsuarioGrupoUsuarioPermiso] FOREIGN KEY ([IDUsuarioGrupo]) REFERENCES [UsuarioGrupo] ([IDUsuarioGrupo])
GO
ALTER TABLE [UsuarioUsuarioGrupo] ADD CONSTRAINT [FK_60_UsuarioUsuarioGrupo] FOREIGN KEY ([IDUsuarioGrupo]) REFERENCES [UsuarioGrupo] ([IDUsuarioGrupo])
GO
ALTER TABLE [UsuarioGrupoUsuarioPermiso] ADD CONSTRAINT [FK_61_UsuarioGrupoUsuarioPermiso] FOREIGN KEY ([IDUsuarioPermiso]) REFERENCES [UsuarioPermiso] ([IDUsuarioPermiso])
GO
-- ====================================================================
-- Funciones de ayuda para los saldos
-- Un saldo suma el saldo inicial de la entidad (desde su fecha inicial)
-- y sus apuntes hasta el final del dia dado: Cobro (2), Transferencia
-- recibida (3) e Incremento (4) suman; Pago (1), Decremento (5) y la
-- Transferencia enviada (origen) restan. Los apuntes Rechazados (2) no
-- mueven dinero y no cuentan.
-- ====================================================================
CREATE FUNCTION [fnEntidadSaldoPorFecha] (pIDEntidad INT, pFecha DATETIME) RETURNS DOUBLE
READS SQL DATA
BEGIN
    DECLARE vHasta DATETIME;
    DECLARE vSaldo DOUBLE DEFAULT 0;
    SET vHasta = DATE_ADD(CAST(pFecha AS DATE), INTERVAL 1 DAY);
    SELECT COALESCE(SUM(m.Importe), 0) INTO vSaldo
    FROM (SELECT e.SaldoInicialEntidad AS Importe
          FROM [Entidad] e
          WHERE e.IDEntidad = pIDEntidad AND e.FechaInicialEntidad < vHasta
          UNION ALL
          SELECT CASE WHEN a.IDApunteTipo IN (1, 5) THEN -a.SaldoApunte ELSE a.SaldoApunte END
          FROM [Apunte] a
          WHERE a.IDEntidadDestino = pIDEntidad AND a.IDApunteEstatus <> 2 AND a.FechaApunte < vHasta
          UNION ALL
          SELECT -a.SaldoApunte
          FROM [Apunte] a
          WHERE a.IDEntidadOrigen = pIDEntidad AND a.IDApunteTipo = 3 AND a.IDApunteEstatus <> 2 AND a.FechaApunte < vHasta) m;
    RETURN vSaldo;
END
GO
-- Saldo, al final del dia dado, de las entidades activas que vigila una alarma:
-- todas (1), los bancos (2), las cajas (3) o las elegidas en AlarmaEntidad (4).
CREATE FUNCTION [fnAlarmaSaldoPorFecha] (pIDAlarma INT, pFecha DATETIME) RETURNS DOUBLE
READS SQL DATA
BEGIN
    DECLARE vSaldo DOUBLE DEFAULT 0;
    SELECT COALESCE(SUM([fnEntidadSaldoPorFecha](e.IDEntidad, pFecha)), 0) INTO vSaldo
    FROM [Alarma] al
    JOIN [Entidad] e ON e.IDEmpresa = al.IDEmpresa
    WHERE al.IDAlarma = pIDAlarma
      AND e.EsActivoEntidad = 1
      AND (al.IDAlarmaTipo = 1
           OR (al.IDAlarmaTipo = 2 AND e.IDEntidadTipo = 1)
           OR (al.IDAlarmaTipo = 3 AND e.IDEntidadTipo = 2)
           OR (al.IDAlarmaTipo = 4 AND EXISTS (SELECT 1 FROM [AlarmaEntidad] ae
                                               WHERE ae.IDAlarma = al.IDAlarma AND ae.IDEntidad = e.IDEntidad)));
    RETURN vSaldo;
END
GO
-- ====================================================================
-- Vistas de las TypedViews
-- ====================================================================
-- Un concepto por cada tipo de apunte al que aplica; ConceptoGrupoYNombre es el
-- texto que los apuntes y planes guardan en ConceptoApunte/ConceptoPlan.
CREATE VIEW [ViewConcepto] AS
SELECT c.IDConcepto AS IDConcepto,
       g.IDEmpresa AS IDEmpresa,
       c.NombreConcepto AS NombreConcepto,
       c.NotasConcepto AS NotasConcepto,
       c.EsActivoConcepto AS EsActivoConcepto,
       g.IDConceptoGrupo AS IDConceptoGrupo,
       g.NombreConceptoGrupo AS NombreConceptoGrupo,
       cat.IDApunteTipo AS IDApunteTipo,
       CAST(CONCAT(g.NombreConceptoGrupo, ': ', c.NombreConcepto) AS CHAR(102)) AS ConceptoGrupoYNombre
FROM [Concepto] c
JOIN [ConceptoGrupo] g ON g.IDConceptoGrupo = c.IDConceptoGrupo
JOIN [ConceptoApunteTipo] cat ON cat.IDConcepto = c.IDConcepto
GO
CREATE VIEW [ViewConceptoApunteTipo] AS
SELECT cat.IDConcepto AS IDConcepto,
       t.IDApunteTipo AS IDApunteTipo,
       t.IDIdiomaApunteTipo AS IDIdiomaApunteTipo,
       t.SecuenciaApunteTipo AS SecuenciaApunteTipo
FROM [ConceptoApunteTipo] cat
JOIN [ApunteTipo] t ON t.IDApunteTipo = cat.IDApunteTipo
GO
-- Una fila por entidad y dia con apuntes: lo movido ese dia por tipo (importes
-- positivos; Transferencia es lo recibido menos lo enviado) y EntidadTotal, el
-- saldo de la entidad al final de ese dia.
CREATE VIEW [ViewEntidadTesoreriaDiara] AS
SELECT e.IDEntidad AS IDEntidad,
       e.IDEntidadTipo AS IDEntidadTipo,
       e.NombreEntidad AS NombreEntidad,
       e.IDEmpresa AS IDEmpresa,
       d.Fecha AS Fecha,
       d.Cobro AS Cobro,
       d.Incremento AS Incremento,
       d.Pago AS Pago,
       d.Decremento AS Decremento,
       d.Transferencia AS Transferencia,
       [fnEntidadSaldoPorFecha](e.IDEntidad, d.Fecha) AS EntidadTotal
FROM [Entidad] e
JOIN (SELECT m.IDEntidad AS IDEntidad,
             m.Fecha AS Fecha,
             SUM(CASE WHEN m.Tipo = 2 THEN m.Importe ELSE 0 END) AS Cobro,
             SUM(CASE WHEN m.Tipo = 4 THEN m.Importe ELSE 0 END) AS Incremento,
             SUM(CASE WHEN m.Tipo = 1 THEN m.Importe ELSE 0 END) AS Pago,
             SUM(CASE WHEN m.Tipo = 5 THEN m.Importe ELSE 0 END) AS Decremento,
             SUM(CASE WHEN m.Tipo = 3 THEN m.Importe ELSE 0 END) AS Transferencia
      FROM (SELECT a.IDEntidadDestino AS IDEntidad, CAST(a.FechaApunte AS DATE) AS Fecha,
                   a.IDApunteTipo AS Tipo, a.SaldoApunte AS Importe
            FROM [Apunte] a
            WHERE a.IDApunteEstatus <> 2
            UNION ALL
            SELECT a.IDEntidadOrigen, CAST(a.FechaApunte AS DATE), 3, -a.SaldoApunte
            FROM [Apunte] a
            WHERE a.IDApunteTipo = 3 AND a.IDEntidadOrigen IS NOT NULL AND a.IDApunteEstatus <> 2) m
      GROUP BY m.IDEntidad, m.Fecha) d ON d.IDEntidad = e.IDEntidad
GO
-- ====================================================================
-- Procedimientos almacenados (los nombra CysaTo.StoredProcedureCallerClasses)
-- Los parametros se llaman como los SqlParameter sin la arroba. Dentro de
-- cada cuerpo las columnas van siempre con alias de tabla, porque en MariaDB
-- un parametro tapa a la columna del mismo nombre.
-- ====================================================================

-- ----- Change log -----------------------------------------------------
CREATE PROCEDURE [spCrearChangeLog] (IN IDEmpresa INT, IN IDChangeLogArea INT, IN IDChangeLogAccionTipo INT,
                                     IN IDUsuario INT, IN IDItemChangeLog INT, IN DetalleChangeLog NVARCHAR(2000))
MODIFIES SQL DATA
BEGIN
    -- Igual que SoporteChangeLog.AgregarChangeLog: una empresa <= 0 se guarda como NULL.
    INSERT INTO [ChangeLog] (IDEmpresa, IDChangeLogArea, IDChangeLogAccionTipo, IDUsuario, IDItemChangeLog, FechaCambioChangeLog, DetalleChangeLog)
    VALUES (CASE WHEN IDEmpresa > 0 THEN IDEmpresa ELSE NULL END, IDChangeLogArea, IDChangeLogAccionTipo,
            IDUsuario, IDItemChangeLog, NOW(3), COALESCE(DetalleChangeLog, ''));
END
GO
CREATE PROCEDURE [spEliminarLogs] (IN IDEmpresa INT, IN IDChangeLogArea INT, IN NroDiasMantenerLogs INT)
MODIFIES SQL DATA
BEGIN
    -- NroDiasMantenerLogs < 0 borra todos los logs del area de la empresa; si no, los
    -- anteriores a hoy menos esos dias. Empresa o area <= 0 no filtran.
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DECLARE vArea INT DEFAULT IDChangeLogArea;
    DECLARE vDias INT DEFAULT NroDiasMantenerLogs;
    DELETE FROM [ChangeLog]
    WHERE (vEmpresa <= 0 OR [ChangeLog].IDEmpresa = vEmpresa)
      AND (vArea <= 0 OR [ChangeLog].IDChangeLogArea = vArea)
      AND (vDias < 0 OR [ChangeLog].FechaCambioChangeLog < DATE_SUB(CURDATE(), INTERVAL vDias DAY));
END
GO
CREATE PROCEDURE [spEliminarLogsParaItem] (IN IDChangeLogArea INT, IN IDItemChangeLog INT)
MODIFIES SQL DATA
BEGIN
    DECLARE vArea INT DEFAULT IDChangeLogArea;
    DECLARE vItem INT DEFAULT IDItemChangeLog;
    DELETE FROM [ChangeLog] WHERE [ChangeLog].IDChangeLogArea = vArea AND [ChangeLog].IDItemChangeLog = vItem;
END
GO
CREATE PROCEDURE [spEliminarLogsParaItemsEliminados] (IN IDEmpresa INT)
MODIFIES SQL DATA
BEGIN
    -- Borra los logs de la empresa cuyo item ya no existe o esta marcado como borrado.
    -- Areas (enDBChangeLogArea): 2 Apuntes, 3 Planificacion, 4 DiasNoLaborables, 5 Clientes,
    -- 6 Proveedores, 7 Usuarios, 8-10 y 13-14 campos de usuario, 11 Entidades, 12 Conceptos.
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DELETE FROM [ChangeLog]
    WHERE [ChangeLog].IDEmpresa = vEmpresa
      AND ((([ChangeLog].IDChangeLogArea = 2) AND NOT EXISTS (SELECT 1 FROM [Apunte] x WHERE x.IDApunte = [ChangeLog].IDItemChangeLog))
        OR (([ChangeLog].IDChangeLogArea = 3) AND NOT EXISTS (SELECT 1 FROM [Plan] x WHERE x.IDPlan = [ChangeLog].IDItemChangeLog AND x.EsBorradoPlan = 0))
        OR (([ChangeLog].IDChangeLogArea = 4) AND NOT EXISTS (SELECT 1 FROM [DiaNoLaborableMaster] x WHERE x.IDDiaNoLaborableMaster = [ChangeLog].IDItemChangeLog))
        OR (([ChangeLog].IDChangeLogArea = 5) AND NOT EXISTS (SELECT 1 FROM [Cliente] x WHERE x.IDCliente = [ChangeLog].IDItemChangeLog AND x.EsBorradoCliente = 0))
        OR (([ChangeLog].IDChangeLogArea = 6) AND NOT EXISTS (SELECT 1 FROM [Proveedor] x WHERE x.IDProveedor = [ChangeLog].IDItemChangeLog AND x.EsBorradoProveedor = 0))
        OR (([ChangeLog].IDChangeLogArea = 7) AND NOT EXISTS (SELECT 1 FROM [Usuario] x WHERE x.IDUsuario = [ChangeLog].IDItemChangeLog AND x.EsBorradoUsuario = 0))
        OR (([ChangeLog].IDChangeLogArea = 8) AND NOT EXISTS (SELECT 1 FROM [UsuarioCamposEmpresaMaster] x WHERE x.IDUsuarioCamposEmpresaMaster = [ChangeLog].IDItemChangeLog AND x.EsBorradoUsuarioCamposEmpresaMaster = 0))
        OR (([ChangeLog].IDChangeLogArea = 9) AND NOT EXISTS (SELECT 1 FROM [UsuarioCamposClienteMaster] x WHERE x.IDUsuarioCamposClienteMaster = [ChangeLog].IDItemChangeLog AND x.EsBorradoUsuarioCamposClienteMaster = 0))
        OR (([ChangeLog].IDChangeLogArea = 10) AND NOT EXISTS (SELECT 1 FROM [UsuarioCamposProveedorMaster] x WHERE x.IDUsuarioCamposProveedorMaster = [ChangeLog].IDItemChangeLog AND x.EsBorradoUsuarioCamposProveedorMaster = 0))
        OR (([ChangeLog].IDChangeLogArea = 11) AND NOT EXISTS (SELECT 1 FROM [Entidad] x WHERE x.IDEntidad = [ChangeLog].IDItemChangeLog))
        OR (([ChangeLog].IDChangeLogArea = 12) AND NOT EXISTS (SELECT 1 FROM [Concepto] x WHERE x.IDConcepto = [ChangeLog].IDItemChangeLog))
        OR (([ChangeLog].IDChangeLogArea = 13) AND NOT EXISTS (SELECT 1 FROM [UsuarioCamposEntidadBancoMaster] x WHERE x.IDUsuarioCamposEntidadBancoMaster = [ChangeLog].IDItemChangeLog AND x.EsBorradoUsuarioCamposEntidadBancoMaster = 0))
        OR (([ChangeLog].IDChangeLogArea = 14) AND NOT EXISTS (SELECT 1 FROM [UsuarioCamposEntidadCajaMaster] x WHERE x.IDUsuarioCamposEntidadCajaMaster = [ChangeLog].IDItemChangeLog AND x.EsBorradoUsuarioCamposEntidadCajaMaster = 0)));
END
GO

-- ----- Borrados -------------------------------------------------------
-- EliminarPermanente = 0 solo marca el registro como borrado (EsBorrado...),
-- = 1 lo quita con lo que depende de el. EliminarLogs = 1 quita tambien sus logs.
CREATE PROCEDURE [spEliminarApunte] (IN IDApunte INT, IN EliminarLogs TINYINT(1))
MODIFIES SQL DATA
BEGIN
    DECLARE vApunte INT DEFAULT IDApunte;
    DELETE FROM [Apunte] WHERE [Apunte].IDApunte = vApunte;
    IF EliminarLogs THEN
        DELETE FROM [ChangeLog] WHERE [ChangeLog].IDChangeLogArea = 2 AND [ChangeLog].IDItemChangeLog = vApunte;
    END IF;
END
GO
CREATE PROCEDURE [spEliminarPlan] (IN IDPlan INT, IN EliminarPermanente TINYINT(1), IN EliminarLogs TINYINT(1))
MODIFIES SQL DATA
BEGIN
    DECLARE vPlan INT DEFAULT IDPlan;
    -- Sus apuntes aun pendientes (estatus 1) se van con el plan.
    DELETE FROM [Apunte] WHERE [Apunte].IDPlan = vPlan AND [Apunte].IDApunteEstatus = 1;
    IF EliminarPermanente THEN
        -- Los apuntes ya hechos quedan, sin plan.
        UPDATE [Apunte] a SET a.IDPlan = NULL WHERE a.IDPlan = vPlan;
        DELETE FROM [Plan] WHERE [Plan].IDPlan = vPlan;
    ELSE
        UPDATE [Plan] p SET p.EsBorradoPlan = 1 WHERE p.IDPlan = vPlan;
    END IF;
    IF EliminarLogs THEN
        DELETE FROM [ChangeLog] WHERE [ChangeLog].IDChangeLogArea = 3 AND [ChangeLog].IDItemChangeLog = vPlan;
    END IF;
END
GO
CREATE PROCEDURE [spEliminarCliente] (IN IDCliente INT, IN EliminarPermanente TINYINT(1), IN EliminarLogs TINYINT(1))
MODIFIES SQL DATA
BEGIN
    DECLARE vCliente INT DEFAULT IDCliente;
    IF EliminarPermanente THEN
        DELETE FROM [UsuarioCamposClienteMasterCliente] WHERE [UsuarioCamposClienteMasterCliente].IDCliente = vCliente;
        UPDATE [Apunte] a SET a.IDCliente = NULL WHERE a.IDCliente = vCliente;
        UPDATE [Plan] p SET p.IDCliente = NULL WHERE p.IDCliente = vCliente;
        DELETE FROM [Cliente] WHERE [Cliente].IDCliente = vCliente;
    ELSE
        UPDATE [Cliente] c SET c.EsBorradoCliente = 1 WHERE c.IDCliente = vCliente;
    END IF;
    IF EliminarLogs THEN
        DELETE FROM [ChangeLog] WHERE [ChangeLog].IDChangeLogArea = 5 AND [ChangeLog].IDItemChangeLog = vCliente;
    END IF;
END
GO
CREATE PROCEDURE [spEliminarProveedor] (IN IDProveedor INT, IN EliminarPermanente TINYINT(1), IN EliminarLogs TINYINT(1))
MODIFIES SQL DATA
BEGIN
    DECLARE vProveedor INT DEFAULT IDProveedor;
    IF EliminarPermanente THEN
        DELETE FROM [UsuarioCamposProveedorMasterProveedor] WHERE [UsuarioCamposProveedorMasterProveedor].IDProveedor = vProveedor;
        UPDATE [Apunte] a SET a.IDProveedor = NULL WHERE a.IDProveedor = vProveedor;
        UPDATE [Plan] p SET p.IDProveedor = NULL WHERE p.IDProveedor = vProveedor;
        DELETE FROM [Proveedor] WHERE [Proveedor].IDProveedor = vProveedor;
    ELSE
        UPDATE [Proveedor] pr SET pr.EsBorradoProveedor = 1 WHERE pr.IDProveedor = vProveedor;
    END IF;
    IF EliminarLogs THEN
        DELETE FROM [ChangeLog] WHERE [ChangeLog].IDChangeLogArea = 6 AND [ChangeLog].IDItemChangeLog = vProveedor;
    END IF;
END
GO
CREATE PROCEDURE [spEliminarUsuario] (IN IDUsuario INT, IN EliminarPermanente TINYINT(1), IN EliminarLogs TINYINT(1))
MODIFIES SQL DATA
BEGIN
    DECLARE vUsuario INT DEFAULT IDUsuario;
    IF EliminarPermanente THEN
        DELETE FROM [ConfigUsuario] WHERE [ConfigUsuario].IDUsuario = vUsuario;
        DELETE FROM [EmpresaUsuario] WHERE [EmpresaUsuario].IDUsuario = vUsuario;
        DELETE FROM [UsuarioUsuarioGrupo] WHERE [UsuarioUsuarioGrupo].IDUsuario = vUsuario;
        DELETE FROM [Usuario] WHERE [Usuario].IDUsuario = vUsuario;
    ELSE
        UPDATE [Usuario] u SET u.EsBorradoUsuario = 1 WHERE u.IDUsuario = vUsuario;
    END IF;
    IF EliminarLogs THEN
        DELETE FROM [ChangeLog] WHERE [ChangeLog].IDChangeLogArea = 7 AND [ChangeLog].IDItemChangeLog = vUsuario;
    END IF;
END
GO
CREATE PROCEDURE [spEliminarUsuarioCamposClienteMaster] (IN IDUsuarioCamposClienteMaster INT, IN EliminarPermanente TINYINT(1), IN EliminarLogs TINYINT(1))
MODIFIES SQL DATA
BEGIN
    DECLARE vCampo INT DEFAULT IDUsuarioCamposClienteMaster;
    IF EliminarPermanente THEN
        DELETE FROM [UsuarioCamposClienteMasterCliente] WHERE [UsuarioCamposClienteMasterCliente].IDUsuarioCamposClienteMaster = vCampo;
        DELETE FROM [UsuarioCamposClienteMaster] WHERE [UsuarioCamposClienteMaster].IDUsuarioCamposClienteMaster = vCampo;
    ELSE
        UPDATE [UsuarioCamposClienteMaster] m SET m.EsBorradoUsuarioCamposClienteMaster = 1 WHERE m.IDUsuarioCamposClienteMaster = vCampo;
    END IF;
    IF EliminarLogs THEN
        DELETE FROM [ChangeLog] WHERE [ChangeLog].IDChangeLogArea = 9 AND [ChangeLog].IDItemChangeLog = vCampo;
    END IF;
END
GO
CREATE PROCEDURE [spEliminarUsuarioCamposEmpresaMaster] (IN IDUsuarioCamposEmpresaMaster INT, IN EliminarPermanente TINYINT(1), IN EliminarLogs TINYINT(1))
MODIFIES SQL DATA
BEGIN
    DECLARE vCampo INT DEFAULT IDUsuarioCamposEmpresaMaster;
    IF EliminarPermanente THEN
        DELETE FROM [UsuarioCamposEmpresaMasterEmpresa] WHERE [UsuarioCamposEmpresaMasterEmpresa].IDUsuarioCamposEmpresaMaster = vCampo;
        DELETE FROM [UsuarioCamposEmpresaMaster] WHERE [UsuarioCamposEmpresaMaster].IDUsuarioCamposEmpresaMaster = vCampo;
    ELSE
        UPDATE [UsuarioCamposEmpresaMaster] m SET m.EsBorradoUsuarioCamposEmpresaMaster = 1 WHERE m.IDUsuarioCamposEmpresaMaster = vCampo;
    END IF;
    IF EliminarLogs THEN
        DELETE FROM [ChangeLog] WHERE [ChangeLog].IDChangeLogArea = 8 AND [ChangeLog].IDItemChangeLog = vCampo;
    END IF;
END
GO
CREATE PROCEDURE [spEliminarUsuarioCamposEntidadBancoMaster] (IN IDUsuarioCamposEntidadBancoMaster INT, IN EliminarPermanente TINYINT(1), IN EliminarLogs TINYINT(1))
MODIFIES SQL DATA
BEGIN
    DECLARE vCampo INT DEFAULT IDUsuarioCamposEntidadBancoMaster;
    IF EliminarPermanente THEN
        DELETE FROM [UsuarioCamposEntidadBancoMasterEntidad] WHERE [UsuarioCamposEntidadBancoMasterEntidad].IDUsuarioCamposEntidadBancoMaster = vCampo;
        DELETE FROM [UsuarioCamposEntidadBancoMaster] WHERE [UsuarioCamposEntidadBancoMaster].IDUsuarioCamposEntidadBancoMaster = vCampo;
    ELSE
        UPDATE [UsuarioCamposEntidadBancoMaster] m SET m.EsBorradoUsuarioCamposEntidadBancoMaster = 1 WHERE m.IDUsuarioCamposEntidadBancoMaster = vCampo;
    END IF;
    IF EliminarLogs THEN
        DELETE FROM [ChangeLog] WHERE [ChangeLog].IDChangeLogArea = 13 AND [ChangeLog].IDItemChangeLog = vCampo;
    END IF;
END
GO
CREATE PROCEDURE [spEliminarUsuarioCamposEntidadCajaMaster] (IN IDUsuarioCamposEntidadCajaMaster INT, IN EliminarPermanente TINYINT(1), IN EliminarLogs TINYINT(1))
MODIFIES SQL DATA
BEGIN
    DECLARE vCampo INT DEFAULT IDUsuarioCamposEntidadCajaMaster;
    IF EliminarPermanente THEN
        DELETE FROM [UsuarioCamposEntidadCajaMasterEntidad] WHERE [UsuarioCamposEntidadCajaMasterEntidad].IDUsuarioCamposEntidadCajaMaster = vCampo;
        DELETE FROM [UsuarioCamposEntidadCajaMaster] WHERE [UsuarioCamposEntidadCajaMaster].IDUsuarioCamposEntidadCajaMaster = vCampo;
    ELSE
        UPDATE [UsuarioCamposEntidadCajaMaster] m SET m.EsBorradoUsuarioCamposEntidadCajaMaster = 1 WHERE m.IDUsuarioCamposEntidadCajaMaster = vCampo;
    END IF;
    IF EliminarLogs THEN
        DELETE FROM [ChangeLog] WHERE [ChangeLog].IDChangeLogArea = 14 AND [ChangeLog].IDItemChangeLog = vCampo;
    END IF;
END
GO
CREATE PROCEDURE [spEliminarUsuarioCamposProveedorMaster] (IN IDUsuarioCamposProveedorMaster INT, IN EliminarPermanente TINYINT(1), IN EliminarLogs TINYINT(1))
MODIFIES SQL DATA
BEGIN
    DECLARE vCampo INT DEFAULT IDUsuarioCamposProveedorMaster;
    IF EliminarPermanente THEN
        DELETE FROM [UsuarioCamposProveedorMasterProveedor] WHERE [UsuarioCamposProveedorMasterProveedor].IDUsuarioCamposProveedorMaster = vCampo;
        DELETE FROM [UsuarioCamposProveedorMaster] WHERE [UsuarioCamposProveedorMaster].IDUsuarioCamposProveedorMaster = vCampo;
    ELSE
        UPDATE [UsuarioCamposProveedorMaster] m SET m.EsBorradoUsuarioCamposProveedorMaster = 1 WHERE m.IDUsuarioCamposProveedorMaster = vCampo;
    END IF;
    IF EliminarLogs THEN
        DELETE FROM [ChangeLog] WHERE [ChangeLog].IDChangeLogArea = 10 AND [ChangeLog].IDItemChangeLog = vCampo;
    END IF;
END
GO
CREATE PROCEDURE [spEliminarDiaNoLaborableMaster] (IN IDDiaNoLaborableMaster INT, IN EliminarLogs TINYINT(1))
MODIFIES SQL DATA
BEGIN
    DECLARE vDia INT DEFAULT IDDiaNoLaborableMaster;
    DELETE FROM [DiaNoLaborableMaster] WHERE [DiaNoLaborableMaster].IDDiaNoLaborableMaster = vDia;
    IF EliminarLogs THEN
        DELETE FROM [ChangeLog] WHERE [ChangeLog].IDChangeLogArea = 4 AND [ChangeLog].IDItemChangeLog = vDia;
    END IF;
END
GO
CREATE PROCEDURE [spEliminarConcepto] (IN IDConcepto INT)
MODIFIES SQL DATA
BEGIN
    -- Los apuntes y planes guardan el concepto como texto y no cambian.
    DECLARE vConcepto INT DEFAULT IDConcepto;
    DELETE FROM [ConceptoApunteTipo] WHERE [ConceptoApunteTipo].IDConcepto = vConcepto;
    DELETE FROM [Concepto] WHERE [Concepto].IDConcepto = vConcepto;
END
GO
CREATE PROCEDURE [spEliminarEntidad] (IN IDEntidad INT)
MODIFIES SQL DATA
BEGIN
    -- La entidad se va con sus apuntes (como destino u origen), sus planes con los
    -- apuntes de esos planes, sus valores de campos de usuario y sus alarmas manuales.
    DECLARE vEntidad INT DEFAULT IDEntidad;
    DELETE FROM [UsuarioCamposEntidadBancoMasterEntidad] WHERE [UsuarioCamposEntidadBancoMasterEntidad].IDEntidad = vEntidad;
    DELETE FROM [UsuarioCamposEntidadCajaMasterEntidad] WHERE [UsuarioCamposEntidadCajaMasterEntidad].IDEntidad = vEntidad;
    DELETE FROM [AlarmaEntidad] WHERE [AlarmaEntidad].IDEntidad = vEntidad;
    DELETE FROM [Apunte] WHERE [Apunte].IDEntidadDestino = vEntidad OR [Apunte].IDEntidadOrigen = vEntidad
        OR [Apunte].IDPlan IN (SELECT p.IDPlan FROM [Plan] p WHERE p.IDEntidadDestino = vEntidad);
    DELETE FROM [Plan] WHERE [Plan].IDEntidadDestino = vEntidad;
    DELETE FROM [Entidad] WHERE [Entidad].IDEntidad = vEntidad;
END
GO
CREATE PROCEDURE [spEliminarEmpresa] (IN IDEmpresa INT, IN EliminarLogs TINYINT(1))
MODIFIES SQL DATA
BEGIN
    -- Borra la empresa y todo lo que cuelga de ella, hijos primero.
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DELETE FROM [AlarmaEntidad] WHERE [AlarmaEntidad].IDAlarma IN (SELECT x.IDAlarma FROM [Alarma] x WHERE x.IDEmpresa = vEmpresa);
    DELETE FROM [Alarma] WHERE [Alarma].IDEmpresa = vEmpresa;
    DELETE FROM [UsuarioCamposEntidadBancoMasterEntidad] WHERE [UsuarioCamposEntidadBancoMasterEntidad].IDEntidad IN (SELECT x.IDEntidad FROM [Entidad] x WHERE x.IDEmpresa = vEmpresa)
        OR [UsuarioCamposEntidadBancoMasterEntidad].IDUsuarioCamposEntidadBancoMaster IN (SELECT x.IDUsuarioCamposEntidadBancoMaster FROM [UsuarioCamposEntidadBancoMaster] x WHERE x.IDEmpresa = vEmpresa);
    DELETE FROM [UsuarioCamposEntidadCajaMasterEntidad] WHERE [UsuarioCamposEntidadCajaMasterEntidad].IDEntidad IN (SELECT x.IDEntidad FROM [Entidad] x WHERE x.IDEmpresa = vEmpresa)
        OR [UsuarioCamposEntidadCajaMasterEntidad].IDUsuarioCamposEntidadCajaMaster IN (SELECT x.IDUsuarioCamposEntidadCajaMaster FROM [UsuarioCamposEntidadCajaMaster] x WHERE x.IDEmpresa = vEmpresa);
    DELETE FROM [UsuarioCamposClienteMasterCliente] WHERE [UsuarioCamposClienteMasterCliente].IDCliente IN (SELECT x.IDCliente FROM [Cliente] x WHERE x.IDEmpresa = vEmpresa)
        OR [UsuarioCamposClienteMasterCliente].IDUsuarioCamposClienteMaster IN (SELECT x.IDUsuarioCamposClienteMaster FROM [UsuarioCamposClienteMaster] x WHERE x.IDEmpresa = vEmpresa);
    DELETE FROM [UsuarioCamposProveedorMasterProveedor] WHERE [UsuarioCamposProveedorMasterProveedor].IDProveedor IN (SELECT x.IDProveedor FROM [Proveedor] x WHERE x.IDEmpresa = vEmpresa)
        OR [UsuarioCamposProveedorMasterProveedor].IDUsuarioCamposProveedorMaster IN (SELECT x.IDUsuarioCamposProveedorMaster FROM [UsuarioCamposProveedorMaster] x WHERE x.IDEmpresa = vEmpresa);
    DELETE FROM [UsuarioCamposEmpresaMasterEmpresa] WHERE [UsuarioCamposEmpresaMasterEmpresa].IDEmpresa = vEmpresa;
    DELETE FROM [UsuarioCamposEntidadBancoMaster] WHERE [UsuarioCamposEntidadBancoMaster].IDEmpresa = vEmpresa;
    DELETE FROM [UsuarioCamposEntidadCajaMaster] WHERE [UsuarioCamposEntidadCajaMaster].IDEmpresa = vEmpresa;
    DELETE FROM [UsuarioCamposClienteMaster] WHERE [UsuarioCamposClienteMaster].IDEmpresa = vEmpresa;
    DELETE FROM [UsuarioCamposProveedorMaster] WHERE [UsuarioCamposProveedorMaster].IDEmpresa = vEmpresa;
    DELETE FROM [Apunte] WHERE [Apunte].IDEmpresa = vEmpresa;
    DELETE FROM [Plan] WHERE [Plan].IDEmpresa = vEmpresa;
    DELETE FROM [Cliente] WHERE [Cliente].IDEmpresa = vEmpresa;
    DELETE FROM [Proveedor] WHERE [Proveedor].IDEmpresa = vEmpresa;
    DELETE FROM [Importacion] WHERE [Importacion].IDEmpresa = vEmpresa;
    DELETE FROM [Entidad] WHERE [Entidad].IDEmpresa = vEmpresa;
    DELETE FROM [ConceptoApunteTipo] WHERE [ConceptoApunteTipo].IDConcepto IN
        (SELECT c.IDConcepto FROM [Concepto] c JOIN [ConceptoGrupo] g ON g.IDConceptoGrupo = c.IDConceptoGrupo WHERE g.IDEmpresa = vEmpresa);
    DELETE FROM [Concepto] WHERE [Concepto].IDConceptoGrupo IN (SELECT g.IDConceptoGrupo FROM [ConceptoGrupo] g WHERE g.IDEmpresa = vEmpresa);
    DELETE FROM [ConceptoGrupo] WHERE [ConceptoGrupo].IDEmpresa = vEmpresa;
    DELETE FROM [DiaNoLaborableMaster] WHERE [DiaNoLaborableMaster].IDEmpresa = vEmpresa;
    DELETE FROM [EmpresaUsuario] WHERE [EmpresaUsuario].IDEmpresa = vEmpresa;
    DELETE FROM [GrupoEmpresaEmpresa] WHERE [GrupoEmpresaEmpresa].IDEmpresa = vEmpresa;
    IF EliminarLogs THEN
        DELETE FROM [ChangeLog] WHERE [ChangeLog].IDEmpresa = vEmpresa;
    END IF;
    DELETE FROM [Empresa] WHERE [Empresa].IDEmpresa = vEmpresa;
END
GO
CREATE PROCEDURE [spResetearBBDD] ()
MODIFIES SQL DATA
BEGIN
    -- Deja la base como recien creada: sin empresas ni nada de ellas, sin grupos de
    -- empresas, campos de usuario de empresa, importaciones ni logs. Usuarios, grupos,
    -- permisos, configuracion y datos fundamentales se quedan.
    DELETE FROM [AlarmaEntidad];
    DELETE FROM [Alarma];
    DELETE FROM [UsuarioCamposEntidadBancoMasterEntidad];
    DELETE FROM [UsuarioCamposEntidadCajaMasterEntidad];
    DELETE FROM [UsuarioCamposClienteMasterCliente];
    DELETE FROM [UsuarioCamposProveedorMasterProveedor];
    DELETE FROM [UsuarioCamposEmpresaMasterEmpresa];
    DELETE FROM [UsuarioCamposEntidadBancoMaster];
    DELETE FROM [UsuarioCamposEntidadCajaMaster];
    DELETE FROM [UsuarioCamposClienteMaster];
    DELETE FROM [UsuarioCamposProveedorMaster];
    DELETE FROM [UsuarioCamposEmpresaMaster];
    DELETE FROM [Apunte];
    DELETE FROM [Plan];
    DELETE FROM [Cliente];
    DELETE FROM [Proveedor];
    DELETE FROM [Importacion];
    DELETE FROM [Entidad];
    DELETE FROM [ConceptoApunteTipo];
    DELETE FROM [Concepto];
    DELETE FROM [ConceptoGrupo];
    DELETE FROM [DiaNoLaborableMaster];
    DELETE FROM [EmpresaUsuario];
    DELETE FROM [GrupoEmpresaEmpresa];
    DELETE FROM [GrupoEmpresa];
    DELETE FROM [ChangeLog];
    DELETE FROM [Empresa];
END
GO

-- ----- Conceptos ------------------------------------------------------
CREATE PROCEDURE [spCambiarConceptoNombre] (IN ConceptoNombreOriginal NVARCHAR(100), IN ConceptoNombreNuevo NVARCHAR(100))
MODIFIES SQL DATA
BEGIN
    -- Los apuntes y planes guardan el concepto como texto "Grupo: Nombre"; los nombres de
    -- grupo son unicos en todas las empresas.
    DECLARE vOriginal NVARCHAR(100) DEFAULT ConceptoNombreOriginal;
    DECLARE vNuevo NVARCHAR(100) DEFAULT ConceptoNombreNuevo;
    UPDATE [Apunte] a SET a.ConceptoApunte = vNuevo WHERE a.ConceptoApunte = vOriginal;
    UPDATE [Plan] p SET p.ConceptoPlan = vNuevo WHERE p.ConceptoPlan = vOriginal;
END
GO
CREATE PROCEDURE [spCalcularNroApuntesYPlanPorConcepto] (IN IDEmpresa INT, IN IDApunteTipo INT, IN Concepto NVARCHAR(100),
                                                         INOUT NroPorPlan INT, INOUT NroPorApunte INT)
READS SQL DATA
BEGIN
    -- Cuantos planes (no borrados) y apuntes de la empresa usan el concepto; IDApunteTipo -1 = todos los tipos.
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DECLARE vTipo INT DEFAULT IDApunteTipo;
    DECLARE vConcepto NVARCHAR(100) DEFAULT Concepto;
    SELECT COUNT(*) INTO NroPorPlan FROM [Plan] p
    WHERE p.IDEmpresa = vEmpresa AND p.ConceptoPlan = vConcepto AND p.EsBorradoPlan = 0
      AND (vTipo = -1 OR p.IDApunteTipo = vTipo);
    SELECT COUNT(*) INTO NroPorApunte FROM [Apunte] a
    WHERE a.IDEmpresa = vEmpresa AND a.ConceptoApunte = vConcepto
      AND (vTipo = -1 OR a.IDApunteTipo = vTipo);
END
GO

-- ----- Entidades ------------------------------------------------------
CREATE PROCEDURE [spLlevarEntidadPrimariaYSecuencia] (IN IDEmpresa INT, IN IDEntidadActual INT, IN IDEntidadActualEsPrimaria TINYINT(1))
MODIFIES SQL DATA
BEGIN
    -- Una sola entidad primaria activa por empresa y tipo, y secuencias 1..n sin huecos
    -- para las activas (en su orden actual); las inactivas llevan -1 y no son primarias.
    -- La entidad editada toma la posicion dada: en el empate con la que ya la tenia va
    -- delante si sube y detras si baja (baja si le faltan otras antes de su posicion).
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DECLARE vActual INT DEFAULT IDEntidadActual;
    DECLARE vBaja TINYINT(1) DEFAULT 0;
    IF vActual > 0 THEN
        SELECT (SELECT COUNT(*) FROM [Entidad] e
                WHERE e.IDEmpresa = vEmpresa AND e.IDEntidadTipo = ea.IDEntidadTipo AND e.EsActivoEntidad = 1
                  AND e.IDEntidad <> vActual AND e.SecuenciaEntidad BETWEEN 1 AND ea.SecuenciaEntidad - 1) < ea.SecuenciaEntidad - 1
        INTO vBaja FROM [Entidad] ea WHERE ea.IDEntidad = vActual;
    END IF;
    IF vActual > 0 AND IDEntidadActualEsPrimaria THEN
        UPDATE [Entidad] e
        JOIN [Entidad] ea ON ea.IDEntidad = vActual
        SET e.EsPrimariaEntidad = CASE WHEN e.IDEntidad = vActual THEN 1 ELSE 0 END
        WHERE e.IDEmpresa = vEmpresa AND e.IDEntidadTipo = ea.IDEntidadTipo;
    END IF;
    UPDATE [Entidad] e SET e.EsPrimariaEntidad = 0, e.SecuenciaEntidad = -1
    WHERE e.IDEmpresa = vEmpresa AND e.EsActivoEntidad = 0;
    DROP TEMPORARY TABLE IF EXISTS tmpEntidadSecuencia;
    CREATE TEMPORARY TABLE tmpEntidadSecuencia (IDEntidad INT PRIMARY KEY, Secuencia INT, Primaria TINYINT(1));
    INSERT INTO tmpEntidadSecuencia (IDEntidad, Secuencia, Primaria)
    SELECT s.IDEntidad, s.Secuencia,
           CASE WHEN s.NroPrimarias = 0 THEN (s.Secuencia = 1)
                ELSE (s.EsPrimariaEntidad = 1 AND s.OrdenPrimaria = 1) END
    FROM (SELECT e.IDEntidad, e.EsPrimariaEntidad,
                 ROW_NUMBER() OVER (PARTITION BY e.IDEntidadTipo
                                    ORDER BY CASE WHEN e.SecuenciaEntidad > 0 THEN 0 ELSE 1 END, e.SecuenciaEntidad,
                                             CASE WHEN e.IDEntidad = vActual THEN IF(vBaja, 1, -1) ELSE 0 END, e.IDEntidad) AS Secuencia,
                 SUM(e.EsPrimariaEntidad) OVER (PARTITION BY e.IDEntidadTipo) AS NroPrimarias,
                 ROW_NUMBER() OVER (PARTITION BY e.IDEntidadTipo, e.EsPrimariaEntidad
                                    ORDER BY CASE WHEN e.IDEntidad = vActual THEN 0 ELSE 1 END, e.SecuenciaEntidad, e.IDEntidad) AS OrdenPrimaria
          FROM [Entidad] e
          WHERE e.IDEmpresa = vEmpresa AND e.EsActivoEntidad = 1) s;
    UPDATE [Entidad] e JOIN tmpEntidadSecuencia t ON t.IDEntidad = e.IDEntidad
    SET e.SecuenciaEntidad = t.Secuencia, e.EsPrimariaEntidad = t.Primaria;
    DROP TEMPORARY TABLE tmpEntidadSecuencia;
END
GO
CREATE PROCEDURE [spObtenerEntidadContarParaEntidadTipo] (IN IDEmpresa INT, IN IDEntidadTipo INT, IN IncluirInactivo TINYINT(1), INOUT EntidadContado INT)
READS SQL DATA
BEGIN
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DECLARE vTipo INT DEFAULT IDEntidadTipo;
    SELECT COUNT(*) INTO EntidadContado FROM [Entidad] e
    WHERE e.IDEmpresa = vEmpresa AND e.IDEntidadTipo = vTipo AND (IncluirInactivo OR e.EsActivoEntidad = 1);
END
GO
CREATE PROCEDURE [spObtenerNroApuntesPorEntidad] (IN IDEntidad INT, INOUT NroApuntes INT)
READS SQL DATA
BEGIN
    DECLARE vEntidad INT DEFAULT IDEntidad;
    SELECT COUNT(*) INTO NroApuntes FROM [Apunte] a
    WHERE a.IDEntidadDestino = vEntidad OR a.IDEntidadOrigen = vEntidad;
END
GO
CREATE PROCEDURE [spObtenerEntidadSaldoPorFecha] (IN IDEntidad INT, IN Fecha DATETIME, INOUT EntidadTotal DOUBLE)
READS SQL DATA
BEGIN
    -- Saldo de la entidad al final del dia Fecha.
    SET EntidadTotal = [fnEntidadSaldoPorFecha](IDEntidad, Fecha);
END
GO
CREATE PROCEDURE [spObtenerDescripcionEntidadPorTipo] (IN IDEmpresa INT, IN IDEntidadTipo INT, IN Fecha DATETIME,
                                                       INOUT NroActivas INT, INOUT NroInactivas INT, INOUT ImporteTodasEntidades DOUBLE)
READS SQL DATA
BEGIN
    -- Entidades activas e inactivas del tipo y la suma de sus saldos al final del dia Fecha.
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DECLARE vTipo INT DEFAULT IDEntidadTipo;
    DECLARE vFecha DATETIME DEFAULT Fecha;
    SELECT COALESCE(SUM(CASE WHEN e.EsActivoEntidad = 1 THEN 1 ELSE 0 END), 0),
           COALESCE(SUM(CASE WHEN e.EsActivoEntidad = 1 THEN 0 ELSE 1 END), 0),
           COALESCE(SUM([fnEntidadSaldoPorFecha](e.IDEntidad, vFecha)), 0)
    INTO NroActivas, NroInactivas, ImporteTodasEntidades
    FROM [Entidad] e
    WHERE e.IDEmpresa = vEmpresa AND e.IDEntidadTipo = vTipo;
END
GO
CREATE PROCEDURE [spValidarParametrosParaEntidad] (IN IDEntidad INT, IN CheckApunteEnElFuturo TINYINT(1), IN CheckRemanenteCero TINYINT(1),
                                                   INOUT EntidadTieneAlarmas TINYINT(1), INOUT EntidadTieneApuntesEnElFuturo TINYINT(1),
                                                   INOUT EntidadTienePlanificacionesEnElFuturo TINYINT(1), INOUT ImporteEntidadEsCero TINYINT(1))
READS SQL DATA
BEGIN
    -- Antes de desactivar o borrar una entidad: si la eligen alarmas manuales, si tiene
    -- apuntes o planes despues de hoy y si su saldo de hoy es cero. Lo que no se pide vuelve 0.
    DECLARE vEntidad INT DEFAULT IDEntidad;
    DECLARE vManana DATETIME DEFAULT DATE_ADD(CURDATE(), INTERVAL 1 DAY);
    SET EntidadTieneAlarmas = EXISTS (SELECT 1 FROM [AlarmaEntidad] ae WHERE ae.IDEntidad = vEntidad);
    SET EntidadTieneApuntesEnElFuturo = 0;
    SET EntidadTienePlanificacionesEnElFuturo = 0;
    SET ImporteEntidadEsCero = 0;
    IF CheckApunteEnElFuturo THEN
        SET EntidadTieneApuntesEnElFuturo = EXISTS (SELECT 1 FROM [Apunte] a
            WHERE (a.IDEntidadDestino = vEntidad OR a.IDEntidadOrigen = vEntidad) AND a.FechaApunte >= vManana);
        SET EntidadTienePlanificacionesEnElFuturo = EXISTS (SELECT 1 FROM [Plan] p
            WHERE p.IDEntidadDestino = vEntidad AND p.EsBorradoPlan = 0
              AND (p.PeriodicosIndefinidosPlan = 1 OR p.FechaUltimoPlan >= vManana));
    END IF;
    IF CheckRemanenteCero THEN
        SET ImporteEntidadEsCero = (ABS([fnEntidadSaldoPorFecha](vEntidad, CURDATE())) < 0.005);
    END IF;
END
GO
CREATE PROCEDURE [spObtenerEntidadValoresPorPeriodo] (IN IDEntidad INT, IN FechaInicial DATETIME, IN FechaUltimo DATETIME,
                                                      IN Clientes NVARCHAR(4000), IN IncluirCobroApunteSinCliente TINYINT(1),
                                                      IN Proveedores NVARCHAR(4000), IN IncluirPagoApunteSinProveedor TINYINT(1),
                                                      INOUT Cobros DOUBLE, INOUT Pagos DOUBLE, INOUT Transferencias DOUBLE,
                                                      INOUT Ajustes DOUBLE, INOUT Total DOUBLE, INOUT Remanente DOUBLE)
READS SQL DATA
BEGIN
    -- Lo movido por la entidad entre FechaInicial y FechaUltimo (dias enteros): Cobros
    -- (positivo), Pagos (negativo), Transferencias (recibido menos enviado), Ajustes
    -- (incrementos menos decrementos), Total (su suma) y Remanente, el saldo al final de
    -- FechaUltimo. Clientes/Proveedores: lista de ids separada por comas; vacia = sin
    -- filtro; los Incluir... anaden los cobros sin cliente / pagos sin proveedor.
    DECLARE vEntidad INT DEFAULT IDEntidad;
    DECLARE vDesde DATETIME DEFAULT CAST(FechaInicial AS DATE);
    DECLARE vHasta DATETIME DEFAULT DATE_ADD(CAST(FechaUltimo AS DATE), INTERVAL 1 DAY);
    DECLARE vClientes NVARCHAR(4000) DEFAULT COALESCE(Clientes, '');
    DECLARE vProveedores NVARCHAR(4000) DEFAULT COALESCE(Proveedores, '');
    SELECT COALESCE(SUM(CASE WHEN m.Tipo = 2 THEN m.Importe ELSE 0 END), 0),
           COALESCE(SUM(CASE WHEN m.Tipo = 1 THEN m.Importe ELSE 0 END), 0),
           COALESCE(SUM(CASE WHEN m.Tipo = 3 THEN m.Importe ELSE 0 END), 0),
           COALESCE(SUM(CASE WHEN m.Tipo IN (4, 5) THEN m.Importe ELSE 0 END), 0),
           COALESCE(SUM(m.Importe), 0)
    INTO Cobros, Pagos, Transferencias, Ajustes, Total
    FROM (SELECT a.IDApunteTipo AS Tipo,
                 CASE WHEN a.IDApunteTipo IN (1, 5) THEN -a.SaldoApunte ELSE a.SaldoApunte END AS Importe
          FROM [Apunte] a
          WHERE a.IDEntidadDestino = vEntidad AND a.IDApunteEstatus <> 2
            AND a.FechaApunte >= vDesde AND a.FechaApunte < vHasta
            AND (a.IDApunteTipo <> 2 OR vClientes = ''
                 OR FIND_IN_SET(a.IDCliente, vClientes) > 0
                 OR (IncluirCobroApunteSinCliente AND COALESCE(a.IDCliente, 0) = 0))
            AND (a.IDApunteTipo <> 1 OR vProveedores = ''
                 OR FIND_IN_SET(a.IDProveedor, vProveedores) > 0
                 OR (IncluirPagoApunteSinProveedor AND COALESCE(a.IDProveedor, 0) = 0))
          UNION ALL
          SELECT 3, -a.SaldoApunte
          FROM [Apunte] a
          WHERE a.IDEntidadOrigen = vEntidad AND a.IDApunteTipo = 3 AND a.IDApunteEstatus <> 2
            AND a.FechaApunte >= vDesde AND a.FechaApunte < vHasta) m;
    SET Remanente = [fnEntidadSaldoPorFecha](vEntidad, FechaUltimo);
END
GO
CREATE PROCEDURE [spObtenerEntidadesPorFecha] (IN IDEmpresa INT, IN IDEntidadTipo INT, IN FechaAlDia DATETIME, IN IncluirEntidadesInactivo TINYINT(1))
READS SQL DATA
BEGIN
    -- Las entidades de la empresa (del tipo, o todas con -1) con su saldo al final del dia.
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DECLARE vTipo INT DEFAULT IDEntidadTipo;
    DECLARE vFecha DATETIME DEFAULT FechaAlDia;
    SELECT e.IDEntidad AS IDEntidad,
           e.IDEntidadTipo AS IDEntidadTipo,
           e.SecuenciaEntidad AS SecuenciaEntidad,
           e.NombreEntidad AS NombreEntidad,
           [fnEntidadSaldoPorFecha](e.IDEntidad, vFecha) AS RemanenteEntidad,
           e.EsActivoEntidad AS EsActivo
    FROM [Entidad] e
    WHERE e.IDEmpresa = vEmpresa
      AND (vTipo = -1 OR e.IDEntidadTipo = vTipo)
      AND (IncluirEntidadesInactivo OR e.EsActivoEntidad = 1)
    ORDER BY e.IDEntidadTipo, e.EsActivoEntidad DESC, e.SecuenciaEntidad, e.NombreEntidad;
END
GO

-- ----- Empresa: saldos, consolidacion y periodos -----------------------
CREATE PROCEDURE [spObtenerEmpresaSaldoYRemanete] (IN IDEmpresa INT, IN FechaPeriodoPrimer DATETIME, IN FechaPeriodoUltimo DATETIME)
READS SQL DATA
BEGIN
    -- Una fila por dia del rango: Cobro del dia (positivo), Pago del dia (negativo), y el
    -- saldo de todos los bancos (Banco) y de todas las cajas (Caja) al final del dia.
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DECLARE vDesde DATE DEFAULT CAST(FechaPeriodoPrimer AS DATE);
    DECLARE vHasta DATE DEFAULT CAST(FechaPeriodoUltimo AS DATE);
    -- Lo anterior al rango se acumula en su primer dia; la suma corrida da los saldos.
    SELECT d.Fecha AS Fecha,
           COALESCE(b.Cobro, 0) AS Cobro,
           COALESCE(b.Pago, 0) AS Pago,
           SUM(COALESCE(b.Banco, 0)) OVER (ORDER BY d.Fecha) AS Banco,
           SUM(COALESCE(b.Caja, 0)) OVER (ORDER BY d.Fecha) AS Caja
    FROM (SELECT DATE_ADD(vDesde, INTERVAL s.seq DAY) AS Fecha
          FROM seq_0_to_36600 s
          WHERE s.seq <= DATEDIFF(vHasta, vDesde)) d
    LEFT JOIN (SELECT GREATEST(CAST(m.F AS DATE), vDesde) AS Dia,
                      SUM(CASE WHEN m.Tipo = 1 THEN m.Importe ELSE 0 END) AS Banco,
                      SUM(CASE WHEN m.Tipo = 2 THEN m.Importe ELSE 0 END) AS Caja,
                      SUM(CASE WHEN CAST(m.F AS DATE) >= vDesde THEN m.Cobro ELSE 0 END) AS Cobro,
                      SUM(CASE WHEN CAST(m.F AS DATE) >= vDesde THEN m.Pago ELSE 0 END) AS Pago
               FROM (SELECT e.IDEntidadTipo AS Tipo, e.FechaInicialEntidad AS F, e.SaldoInicialEntidad AS Importe,
                            0 AS Cobro, 0 AS Pago
                     FROM [Entidad] e
                     WHERE e.IDEmpresa = vEmpresa
                     UNION ALL
                     SELECT e.IDEntidadTipo, a.FechaApunte,
                            CASE WHEN a.IDApunteTipo IN (1, 5) THEN -a.SaldoApunte ELSE a.SaldoApunte END,
                            CASE WHEN a.IDApunteTipo = 2 THEN a.SaldoApunte ELSE 0 END,
                            CASE WHEN a.IDApunteTipo = 1 THEN -a.SaldoApunte ELSE 0 END
                     FROM [Apunte] a JOIN [Entidad] e ON e.IDEntidad = a.IDEntidadDestino
                     WHERE a.IDEmpresa = vEmpresa AND a.IDApunteEstatus <> 2
                     UNION ALL
                     SELECT e.IDEntidadTipo, a.FechaApunte, -a.SaldoApunte, 0, 0
                     FROM [Apunte] a JOIN [Entidad] e ON e.IDEntidad = a.IDEntidadOrigen
                     WHERE a.IDEmpresa = vEmpresa AND a.IDApunteTipo = 3 AND a.IDApunteEstatus <> 2) m
               WHERE m.F < DATE_ADD(vHasta, INTERVAL 1 DAY)
               GROUP BY GREATEST(CAST(m.F AS DATE), vDesde)) b ON b.Dia = d.Fecha
    ORDER BY d.Fecha;
END
GO
CREATE PROCEDURE [spCalcularConsolidacion] (IN IDEmpresa INT, IN FechaInicio DATETIME, IN FechaUltimo DATETIME,
                                            INOUT Banco DOUBLE, INOUT Caja DOUBLE, INOUT CobrosTotales DOUBLE, INOUT PagosTotales DOUBLE)
READS SQL DATA
BEGIN
    -- Saldos de bancos y cajas al final de FechaUltimo, y cobros y pagos (ambos positivos)
    -- de FechaInicio a FechaUltimo.
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DECLARE vDesde DATETIME DEFAULT CAST(FechaInicio AS DATE);
    DECLARE vHasta DATETIME DEFAULT DATE_ADD(CAST(FechaUltimo AS DATE), INTERVAL 1 DAY);
    DECLARE vFecha DATETIME DEFAULT FechaUltimo;
    SELECT COALESCE(SUM(CASE WHEN e.IDEntidadTipo = 1 THEN [fnEntidadSaldoPorFecha](e.IDEntidad, vFecha) ELSE 0 END), 0),
           COALESCE(SUM(CASE WHEN e.IDEntidadTipo = 2 THEN [fnEntidadSaldoPorFecha](e.IDEntidad, vFecha) ELSE 0 END), 0)
    INTO Banco, Caja
    FROM [Entidad] e WHERE e.IDEmpresa = vEmpresa;
    SELECT COALESCE(SUM(CASE WHEN a.IDApunteTipo = 2 THEN a.SaldoApunte ELSE 0 END), 0),
           COALESCE(SUM(CASE WHEN a.IDApunteTipo = 1 THEN a.SaldoApunte ELSE 0 END), 0)
    INTO CobrosTotales, PagosTotales
    FROM [Apunte] a
    WHERE a.IDEmpresa = vEmpresa AND a.IDApunteEstatus <> 2
      AND a.FechaApunte >= vDesde AND a.FechaApunte < vHasta;
END
GO
CREATE PROCEDURE [spReposicionarEmpresaPeriodInicial] (IN IDEmpresa INT, IN IDUsuario INT, IN FechaPeriodoInicial DATETIME,
                                                       IN FechaPrimerPeriodoPrimerDia DATETIME, IN FechaUltimoPeriodoUltimoDia DATETIME,
                                                       IN MantenerLogsParaEliminados TINYINT(1), IN MantenerLogsParaApuntes TINYINT(1),
                                                       IN MantenerLogsParaPlanes TINYINT(1), IN MantenerLogsParaDiaNoLaborables TINYINT(1))
MODIFIES SQL DATA
BEGIN
    -- Mueve el periodo inicial de la empresa y quita lo que cae fuera de los periodos
    -- nuevos [FechaPrimerPeriodoPrimerDia, FechaUltimoPeriodoUltimoDia]. Las entidades que
    -- empezaban antes pasan a empezar el primer dia con el saldo que tenian la vispera,
    -- asi sus saldos no cambian. Los logs de lo quitado se van salvo que la empresa los
    -- mantenga (MantenerLogsParaEliminados y el del area).
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DECLARE vDesde DATETIME DEFAULT CAST(FechaPrimerPeriodoPrimerDia AS DATE);
    DECLARE vHasta DATETIME DEFAULT DATE_ADD(CAST(FechaUltimoPeriodoUltimoDia AS DATE), INTERVAL 1 DAY);
    DECLARE vVispera DATETIME DEFAULT DATE_SUB(CAST(FechaPrimerPeriodoPrimerDia AS DATE), INTERVAL 1 DAY);
    DECLARE vAnterior DATETIME;
    SELECT em.FechaPeriodoInicialEmpresa INTO vAnterior FROM [Empresa] em WHERE em.IDEmpresa = vEmpresa;

    UPDATE [Entidad] e
    SET e.SaldoInicialEntidad = [fnEntidadSaldoPorFecha](e.IDEntidad, vVispera),
        e.FechaInicialEntidad = vDesde
    WHERE e.IDEmpresa = vEmpresa AND e.FechaInicialEntidad < vDesde;

    DROP TEMPORARY TABLE IF EXISTS tmpReposicionado;
    CREATE TEMPORARY TABLE tmpReposicionado (IDChangeLogArea INT, IDItem INT);
    INSERT INTO tmpReposicionado (IDChangeLogArea, IDItem)
    SELECT 2, a.IDApunte FROM [Apunte] a
    WHERE a.IDEmpresa = vEmpresa AND (a.FechaApunte < vDesde OR a.FechaApunte >= vHasta);
    DELETE FROM [Apunte] WHERE [Apunte].IDEmpresa = vEmpresa AND ([Apunte].FechaApunte < vDesde OR [Apunte].FechaApunte >= vHasta);

    INSERT INTO tmpReposicionado (IDChangeLogArea, IDItem)
    SELECT 3, p.IDPlan FROM [Plan] p
    WHERE p.IDEmpresa = vEmpresa AND (p.FechaUltimoPlan < vDesde OR p.FechaInicialPlan >= vHasta)
      AND p.PeriodicosIndefinidosPlan = 0
      AND NOT EXISTS (SELECT 1 FROM [Apunte] a WHERE a.IDPlan = p.IDPlan);
    DELETE FROM [Plan] WHERE [Plan].IDPlan IN (SELECT t.IDItem FROM tmpReposicionado t WHERE t.IDChangeLogArea = 3);

    INSERT INTO tmpReposicionado (IDChangeLogArea, IDItem)
    SELECT 4, d.IDDiaNoLaborableMaster FROM [DiaNoLaborableMaster] d
    WHERE d.IDEmpresa = vEmpresa AND (d.FechaUltimoDiaNoLaborableMaster < vDesde OR d.FechaInicioDiaNoLaborableMaster >= vHasta);
    DELETE FROM [DiaNoLaborableMaster] WHERE [DiaNoLaborableMaster].IDDiaNoLaborableMaster IN
        (SELECT t.IDItem FROM tmpReposicionado t WHERE t.IDChangeLogArea = 4);

    DELETE FROM [ChangeLog]
    WHERE [ChangeLog].IDEmpresa = vEmpresa
      AND EXISTS (SELECT 1 FROM tmpReposicionado t
                  WHERE t.IDChangeLogArea = [ChangeLog].IDChangeLogArea AND t.IDItem = [ChangeLog].IDItemChangeLog
                    AND NOT (MantenerLogsParaEliminados
                             AND ((t.IDChangeLogArea = 2 AND MantenerLogsParaApuntes)
                               OR (t.IDChangeLogArea = 3 AND MantenerLogsParaPlanes)
                               OR (t.IDChangeLogArea = 4 AND MantenerLogsParaDiaNoLaborables))));
    DROP TEMPORARY TABLE tmpReposicionado;

    UPDATE [Empresa] em SET em.FechaPeriodoInicialEmpresa = FechaPeriodoInicial WHERE em.IDEmpresa = vEmpresa;

    -- Empresas (1), Cambiar (2)
    INSERT INTO [ChangeLog] (IDEmpresa, IDChangeLogArea, IDChangeLogAccionTipo, IDUsuario, IDItemChangeLog, FechaCambioChangeLog, DetalleChangeLog)
    VALUES (vEmpresa, 1, 2, IDUsuario, vEmpresa, NOW(3),
            CONCAT('FechaPeriodoInicialEmpresa: ', DATE_FORMAT(vAnterior, '%d/%m/%Y'), ' - ', DATE_FORMAT(FechaPeriodoInicial, '%d/%m/%Y')));
END
GO

-- ----- Alarmas --------------------------------------------------------
CREATE PROCEDURE [spObtenerEntidadesPorAlarma] (IN IDAlarma INT, INOUT EntidadPorAlarma NVARCHAR(2000))
READS SQL DATA
BEGIN
    -- Los nombres de las entidades elegidas para la alarma, separados por comas.
    DECLARE vAlarma INT DEFAULT IDAlarma;
    SELECT COALESCE(GROUP_CONCAT(e.NombreEntidad ORDER BY e.IDEntidadTipo, e.SecuenciaEntidad, e.NombreEntidad SEPARATOR ', '), '')
    INTO EntidadPorAlarma
    FROM [AlarmaEntidad] ae JOIN [Entidad] e ON e.IDEntidad = ae.IDEntidad
    WHERE ae.IDAlarma = vAlarma;
END
GO
CREATE PROCEDURE [spObtenerListaAlarmasGrupoPorEmpresa] (IN IDEmpresa INT)
READS SQL DATA
BEGIN
    -- Los grupos 1..(mayor grupo usado en la empresa, mas uno) con cuantas alarmas tiene
    -- cada uno; el ultimo siempre esta libre para empezar un grupo nuevo.
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DECLARE vMax INT DEFAULT 0;
    SELECT COALESCE(MAX(al.IDAlarmaGrupo), 0) INTO vMax FROM [Alarma] al WHERE al.IDEmpresa = vEmpresa;
    SELECT CAST(s.seq AS INT) AS IDAlarmaGrupo,
           (SELECT COUNT(*) FROM [Alarma] al WHERE al.IDEmpresa = vEmpresa AND al.IDAlarmaGrupo = s.seq) AS NroAlarmas
    FROM seq_1_to_100000 s
    WHERE s.seq - 1 <= vMax
    ORDER BY s.seq;
END
GO
CREATE PROCEDURE [spObtenerAlarmasExpiradasPorFecha] (IN IDEmpresa INT)
READS SQL DATA
BEGIN
    -- Cada alarma de la empresa con el primer dia, desde hoy hasta el final de los
    -- periodos en estudio, en que el saldo de sus entidades queda por debajo de su nivel
    -- (FechaAlarmaExpirada; NULL si no llega a ocurrir).
    DECLARE vEmpresa INT DEFAULT IDEmpresa;
    DECLARE vHoy DATE DEFAULT CURDATE();
    DECLARE vInicio DATE;
    DECLARE vEnEstudio INT DEFAULT 0;
    DECLARE vFin DATE;
    SELECT CAST(em.FechaPeriodoInicialEmpresa AS DATE), em.PeriodosEnEstudioEmpresa INTO vInicio, vEnEstudio
    FROM [Empresa] em WHERE em.IDEmpresa = vEmpresa;
    -- Primer dia del periodo en curso: el aniversario del periodo inicial que no pasa de hoy.
    SET vInicio = DATE_ADD(vInicio, INTERVAL TIMESTAMPDIFF(YEAR, vInicio, vHoy) YEAR);
    IF vInicio > vHoy THEN
        SET vInicio = DATE_SUB(vInicio, INTERVAL 1 YEAR);
    END IF;
    SET vFin = DATE_SUB(DATE_ADD(vInicio, INTERVAL (1 - (-COALESCE(vEnEstudio, 0))) YEAR), INTERVAL 1 DAY);
    -- El saldo solo cambia hoy o en los dias con apuntes o saldos iniciales.
    DROP TEMPORARY TABLE IF EXISTS tmpAlarmaDia;
    CREATE TEMPORARY TABLE tmpAlarmaDia (Fecha DATE PRIMARY KEY);
    INSERT INTO tmpAlarmaDia (Fecha) VALUES (vHoy);
    INSERT IGNORE INTO tmpAlarmaDia (Fecha)
    SELECT CAST(a.FechaApunte AS DATE) FROM [Apunte] a
    WHERE a.IDEmpresa = vEmpresa AND a.FechaApunte > vHoy AND a.FechaApunte < DATE_ADD(vFin, INTERVAL 1 DAY);
    INSERT IGNORE INTO tmpAlarmaDia (Fecha)
    SELECT CAST(e.FechaInicialEntidad AS DATE) FROM [Entidad] e
    WHERE e.IDEmpresa = vEmpresa AND e.FechaInicialEntidad > vHoy AND e.FechaInicialEntidad < DATE_ADD(vFin, INTERVAL 1 DAY);
    SELECT al.IDAlarma AS IDAlarma,
           al.IDAlarmaTipo AS IDAlarmaTipo,
           al.IDAlarmaGrupo AS IDAlarmaGrupo,
           al.NombreAlarma AS NombreAlarma,
           al.NivelAlarma AS NivelAlarma,
           (SELECT CAST(MIN(d.Fecha) AS DATETIME) FROM tmpAlarmaDia d
            WHERE [fnAlarmaSaldoPorFecha](al.IDAlarma, d.Fecha) < al.NivelAlarma) AS FechaAlarmaExpirada
    FROM [Alarma] al
    WHERE al.IDEmpresa = vEmpresa
    ORDER BY al.IDAlarmaGrupo, al.NivelAlarma DESC, al.NombreAlarma;
    DROP TEMPORARY TABLE tmpAlarmaDia;
END
GO
-- ====================================================================
-- Datos fundamentales
-- Los ID de las tablas de tipos son los valores de los enum enDB* de
-- GTAccesoCapaDatosSoporte; IDIdioma... es el numero de texto que la
-- aplicacion muestra con SoporteDeIdiomas.TomarTexto.
-- ====================================================================
-- enDBApunteTipo
INSERT INTO [ApunteTipo] (IDApunteTipo, IDIdiomaApunteTipo, SecuenciaApunteTipo, NombreApunteTipo, NotasApunteTipo) VALUES
(1, 90101, 2, 'Pago', ''),
(2, 90102, 1, 'Cobro', ''),
(3, 90103, 3, 'Transferencia', ''),
(4, 90104, 4, 'Incremento de caja o banco', ''),
(5, 90105, 5, 'Decremento de caja o banco', '')
GO
-- enDBApunteEstatus
INSERT INTO [ApunteEstatus] (IDApunteEstatus, IDIdiomaApunteEstatus, SecuenciaApunteEstatus, NombreApunteEstatus, NotasApunteEstatus) VALUES
(1, 90111, 1, 'Pendiente', ''),
(2, 90112, 3, 'Rechazado', ''),
(3, 90113, 2, 'Aplicado', ''),
(4, 90114, 4, 'Retrasado', '')
GO
-- enDBEntidadTipo (10023 y 10024 son los textos Banco y Caja)
INSERT INTO [EntidadTipo] (IDEntidadTipo, IDIdiomaEntidadTipo, SecuenciaEntidadTipo, NombreEntidadTipo, NotasEntidadTipo) VALUES
(1, 10023, 1, 'Banco', ''),
(2, 10024, 2, 'Caja', '')
GO
-- enDBAlarmaTipo (1401 a 1403 son los textos que usa ReporteAlarmas para los tipos 1 a 3)
INSERT INTO [AlarmaTipo] (IDAlarmaTipo, IDIdiomaAlarmaTipo, SecuenciaAlarmaTipo, NombreAlarmaTipo, NotasAlarmaTipo) VALUES
(1, 1401, 1, 'Todas las entidades', ''),
(2, 1402, 2, 'Todos los bancos', ''),
(3, 1403, 3, 'Todas las cajas', ''),
(4, 1404, 4, 'Definido manualmente', '')
GO
-- Simbolos de alarma: nombres de imagenes de los recursos de ElviLin, GTPlugIn y
-- GTAdministradores (bajo, medio y alto segun la altura de fila; ribbon).
INSERT INTO [AlarmaIcon] (IDAlarmaIcon, NombreBajoAlarmaIcon, NombreMedioAlarmaIcon, NombreAltoAlarmaIcon, NombreRibbonAlarmaIcon) VALUES
(1, 'Alarmas_18x18', 'Alarmas_21x21', 'Alarmas_24x24', 'Alarmas_48x48')
GO
-- enDBChangeLogAccionTipo
INSERT INTO [ChangeLogAccionTipo] (IDChangeLogAccionTipo, IDIdiomaChangeLogAccionTipo, NombreChangeLogAccionTipo, NotasChangeLogAccionTipo) VALUES
(1, 90131, 'Agregar', ''),
(2, 90132, 'Cambiar', ''),
(3, 90133, 'Eliminar', '')
GO
-- enDBChangeLogArea
INSERT INTO [ChangeLogArea] (IDChangeLogArea, IDIdiomaChangeLogArea, NombreChangeLogArea, NotasChangeLogArea) VALUES
(1, 90141, 'Empresas', ''),
(2, 90142, 'Apuntes', ''),
(3, 90143, 'Planificacion', ''),
(4, 90144, 'Dias no laborables', ''),
(5, 90145, 'Clientes', ''),
(6, 90146, 'Proveedores', ''),
(7, 90147, 'Usuarios', ''),
(8, 90148, 'Campos de usuario de empresas', ''),
(9, 90149, 'Campos de usuario de clientes', ''),
(10, 90150, 'Campos de usuario de proveedores', ''),
(11, 90151, 'Entidades', ''),
(12, 90152, 'Conceptos', ''),
(13, 90153, 'Campos de usuario de bancos', ''),
(14, 90154, 'Campos de usuario de cajas', '')
GO
-- enDBPlanFrecuenciaTipo
INSERT INTO [PlanFrecuenciaTipo] (IDPlanFrecuenciaTipo, IDIdiomaPlanFrequenciaTipo, NombrePlanFrecuenciaTipo, NotasPlanFrecuenciaTipo, SequenciaFrequenciaTipo) VALUES
(1, 90161, 'Diario', '', 1),
(2, 90162, 'Semanal', '', 2),
(3, 90163, 'Quincenal', '', 3),
(4, 90164, 'Mensual', '', 4),
(5, 90165, 'Bimestral', '', 5),
(6, 90166, 'Trimestral', '', 6),
(7, 90167, 'Semestral', '', 7),
(8, 90168, 'Anual', '', 8),
(9, 90169, 'Rango de dias', '', 9)
GO
-- enDBUsuarioPermiso
INSERT INTO [UsuarioPermiso] (IDUsuarioPermiso, IDIdiomaUsuarioPermiso, NombreUsuarioPermiso, NotasUsuarioPermiso, GrupoUsuarioPermiso) VALUES
(1, 90201, 'EditarAlarmas', '', 'Alarmas'),
(2, 90202, 'EditarApunte', '', 'Apunte'),
(3, 90203, 'EditarCamposDeUsuario', '', 'CamposDeUsuario'),
(4, 90204, 'EditarClientes', '', 'Clientes'),
(5, 90205, 'EditarDiasNoLaborables', '', 'DiasNoLaborables'),
(6, 90206, 'EditarBancoYDeCaja', '', 'BancoYDeCaja'),
(7, 90207, 'EditarEmpresa', '', 'Empresa'),
(8, 90208, 'EditarGruposDeUsuarios', '', 'GruposDeUsuarios'),
(9, 90209, 'EditarPeriodo', '', 'Periodo'),
(10, 90210, 'EditarPlanificacion', '', 'Planificacion'),
(11, 90211, 'EditarPreferencias', '', 'Preferencias'),
(12, 90212, 'EditarProveedores', '', 'Proveedores'),
(13, 90213, 'EditarUsuarios', '', 'Usuarios'),
(14, 90214, 'EscribirAlarmas', '', 'Alarmas'),
(15, 90215, 'EscribirApunte', '', 'Apunte'),
(16, 90216, 'EscribirCamposDeUsuario', '', 'CamposDeUsuario'),
(17, 90217, 'EscribirClientes', '', 'Clientes'),
(18, 90218, 'EscribirDiasNoLaborables', '', 'DiasNoLaborables'),
(19, 90219, 'EscribirEmpresa', '', 'Empresa'),
(20, 90220, 'EscribirGruposDeUsuarios', '', 'GruposDeUsuarios'),
(21, 90221, 'EscribirPlanificacion', '', 'Planificacion'),
(22, 90222, 'EscribirProveedores', '', 'Proveedores'),
(23, 90223, 'EscribirUsuarios', '', 'Usuarios'),
(24, 90224, 'HacerReporte', '', 'Reporte'),
(25, 90225, 'HacerImportacion', '', 'Importacion'),
(26, 90226, 'LeerAlarmas', '', 'Alarmas'),
(27, 90227, 'LeerApunte', '', 'Apunte'),
(28, 90228, 'LeerClientes', '', 'Clientes'),
(29, 90229, 'LeerDiasNoLaborables', '', 'DiasNoLaborables'),
(30, 90230, 'LeerEmpresa', '', 'Empresa'),
(31, 90231, 'LeerGruposDeUsuarios', '', 'GruposDeUsuarios'),
(32, 90232, 'LeerLogs', '', 'Logs'),
(33, 90233, 'LeerPeriodo', '', 'Periodo'),
(34, 90234, 'LeerPlanificacion', '', 'Planificacion'),
(35, 90235, 'LeerProveedores', '', 'Proveedores'),
(36, 90236, 'LeerUsuarios', '', 'Usuarios'),
(37, 90237, 'HacerRespaldoBaseDatos', '', 'RespaldoBaseDatos'),
(38, 90238, 'HacerRestauracionBaseDatos', '', 'RestauracionBaseDatos'),
(39, 90239, 'HacerEmpresaExportacion', '', 'EmpresaExportacion'),
(40, 90240, 'HacerEmpresaImportacion', '', 'EmpresaImportacion'),
(41, 90241, 'PermitirGestionarApuntesPeriodosHistoricos', '', 'Apunte')
GO
-- Importacion de ficheros (frmImportarGenerel): tipos 1 y 2 y tipos de campo 1 a 4
-- son los de sus enum enImportacionTipo y enImportacionCampoTipo; los nombres de
-- campo son los que leen ImportacionGeneralClienteOProveedor e ImportacionApunte.
INSERT INTO [ImportacionCampoTipo] (IdImportacionCampoTipo, NombreImportacionCampoTipo) VALUES
(1, 'String'),
(2, 'Integer'),
(3, 'Fecha'),
(4, 'Long')
GO
INSERT INTO [ImportacionAplicacion] (IDImportacionAplicacion, NombreAplicacionImportacionAplicacion, DefaultSeparadorImportacionAplicacion, ActivaImportacionAplicacion) VALUES
(1, 'Control y Gestion de Tesoreria', ';', 1)
GO
INSERT INTO [ImportacionTipo] (IdImportacionTipo, IDImportacionAplicacion, IdIdiomaImportacionTipo, NombreImportacionTipo, OrdenImportacionTipo) VALUES
(1, 1, 90301, 'Clientes y proveedores', 1),
(2, 1, 90302, 'Apuntes', 2)
GO
INSERT INTO [ImportacionCampo] (IdImportacionTipo, IdImportacionCampoTipo, NombreImportacionCampo, EsRequeridoImportacionCampo, FormatImportacionCampo, LongitudMaximaImportacionCampo) VALUES
(1, 1, 'tipo', 1, '', 1),
(1, 1, 'codigo', 1, '', 30),
(1, 1, 'nombre', 1, '', 50),
(1, 1, 'nif', 0, '', 30),
(1, 1, 'cuenta', 0, '', 50),
(2, 1, 'tipo', 1, '', 1),
(2, 3, 'fecha', 1, 'dd/MM/yyyy', 0),
(2, 1, 'status', 1, '', 1),
(2, 1, 'concepto', 1, '', 100),
(2, 1, 'codigo', 0, '', 30),
(2, 1, 'tipoe', 1, '', 1),
(2, 1, 'entidad', 1, '', 50),
(2, 4, 'importe', 1, '', 0),
(2, 1, 'numfac', 0, '', 200),
(2, 3, 'fechafac', 0, 'dd/MM/yyyy', 0)
GO
-- Version de la base (enDBInfoSistema.VersioneDB, que ManejarBBDD lee como DBVersion).
-- Las marcas de licencia y prueba las escribe el programa en su primer arranque.
INSERT INTO [InfoSistema] (IDInfoSistema, NombreInfoSistema, ValorInfoSistema, NotasInfoSistema) VALUES
(1, 'DBVersion', '1.1.4', '')
GO
-- Idioma de la aplicacion (enDBConfigSistema.IdiomaUltimoUsuarioConectado, que
-- Aplicacion.Main lee como Idioma).
INSERT INTO [ConfigSistema] (IDConfigSistema, ValorConfigSistema) VALUES
(101, 'es-ES')
GO
-- Primer grupo, con todos los permisos, y primer usuario.
INSERT INTO [UsuarioGrupo] (IDUsuarioGrupo, NombreUsuarioGrupo, NotasUsuarioGrupo, EsBorradoUsuarioGrupo) VALUES
(1, 'Administradores', 'Todos los permisos', 0)
GO
INSERT INTO [UsuarioGrupoUsuarioPermiso] (IDUsuarioGrupo, IDUsuarioPermiso)
SELECT 1, p.IDUsuarioPermiso FROM [UsuarioPermiso] p
GO
INSERT INTO [Usuario] (IDUsuario, NombreUsuario, InicialesUsuario, ContrasenaUsuario, EmailUsuario, IdiomaUsuario, NotasUsuario, EsBorradoUsuario) VALUES
(1, 'Administrador', 'ADM', 'admin', '', 'es-ES', '', 0)
GO
INSERT INTO [UsuarioUsuarioGrupo] (IDUsuario, IDUsuarioGrupo) VALUES
(1, 1)
GO
