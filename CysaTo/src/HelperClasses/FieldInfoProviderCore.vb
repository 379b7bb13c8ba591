' Registers LLBLGen field metadata for 47 entities and 3 typed views, then builds the per-element
' field structures from it. The constructor runs Init, which runs in three phases. It sizes the
' store inherited from FieldInfoProviderBase with InitClass, then calls one Init...Infos method
' per element, each adding that element's columns through AddElementFieldInfo. Last, it calls
' ConstructElementFieldStructures with the inheritance info returned by
' InheritanceInfoProviderSingleton. The class declares no fields of its own, so all registered
' data lives in the inherited store. The phases must keep this order, because the structures are
' built only from infos already added.
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace HelperClasses
	''' <summary>
	''' Holds the per-field metadata that LLBLGen uses to build the field structures of every entity
	''' and typed view. Each AddElementFieldInfo call takes, in order: element name, field name,
	''' .NET type, primary key, foreign key, read-only, nullable, field index, max length, scale and
	''' precision.
	''' </summary>
	Friend Class FieldInfoProviderCore
		Inherits FieldInfoProviderBase

		#Region "Class Constructor"
		''' <summary>
		''' Creates a new instance of the <see cref="FieldInfoProviderCore"/> class.
		''' </summary>
		Friend Sub New()
			' All registration happens in the constructor, so an instance is complete as soon as
			' it is created.
			Init()
		End Sub
		
		''' <summary> Method which initializes the datastructures</summary>
		Private Sub Init()
			' The 50 passed here equals the number of Init...Infos calls below: 47 entities and 3
			' typed views. Adding or removing an element means changing this count to match.
			Me.InitClass(50)
			' Each Init method below passes a single element name to all of its
			' AddElementFieldInfo calls, so an element's columns are defined in one place. Field
			' indexes are passed explicitly per element, so reordering these calls does not
			' renumber any field.
			InitAlarmaEntityInfos()
			InitAlarmaEntidadEntityInfos()
			InitAlarmaIconEntityInfos()
			InitAlarmaTipoEntityInfos()
			InitApunteEntityInfos()
			InitApunteEstatusEntityInfos()
			InitApunteTipoEntityInfos()
			InitChangeLogEntityInfos()
			InitChangeLogAccionTipoEntityInfos()
			InitChangeLogAreaEntityInfos()
			InitClienteEntityInfos()
			InitConceptoEntityInfos()
			InitConceptoApunteTipoEntityInfos()
			InitConceptoGrupoEntityInfos()
			InitConfigSistemaEntityInfos()
			InitConfigUsuarioEntityInfos()
			InitDiaNoLaborableMasterEntityInfos()
			InitEmpresaEntityInfos()
			InitEmpresaUsuarioEntityInfos()
			InitEntidadEntityInfos()
			InitEntidadTipoEntityInfos()
			InitGrupoEmpresaEntityInfos()
			InitGrupoEmpresaEmpresaEntityInfos()
			InitImportacionEntityInfos()
			InitImportacionAplicacionEntityInfos()
			InitImportacionCampoEntityInfos()
			InitImportacionCampoTipoEntityInfos()
			InitImportacionTipoEntityInfos()
			InitInfoSistemaEntityInfos()
			InitPlanEntityInfos()
			InitPlanFrecuenciaTipoEntityInfos()
			InitProveedorEntityInfos()
			InitUsuarioEntityInfos()
			InitUsuarioCamposClienteMasterEntityInfos()
			InitUsuarioCamposClienteMasterClienteEntityInfos()
			InitUsuarioCamposEmpresaMasterEntityInfos()
			InitUsuarioCamposEmpresaMasterEmpresaEntityInfos()
			InitUsuarioCamposEntidadBancoMasterEntityInfos()
			InitUsuarioCamposEntidadBancoMasterEntidadEntityInfos()
			InitUsuarioCamposEntidadCajaMasterEntityInfos()
			InitUsuarioCamposEntidadCajaMasterEntidadEntityInfos()
			InitUsuarioCamposProveedorMasterEntityInfos()
			InitUsuarioCamposProveedorMasterProveedorEntityInfos()
			InitUsuarioGrupoEntityInfos()
			InitUsuarioGrupoUsuarioPermisoEntityInfos()
			InitUsuarioPermisoEntityInfos()
			InitUsuarioUsuarioGrupoEntityInfos()
			' From here on the registered elements are typed views rather than entities. They go
			' into the same AddElementFieldInfo store and differ only in the flags and indexes
			' they pass.
			InitViewConceptoTypedViewInfos()
			InitViewConceptoApunteTipoTypedViewInfos()
			InitViewEntidadTesoreriaDiaraTypedViewInfos()
			' This must stay the last step. It builds the field structures from the infos
			' registered above, so every AddElementFieldInfo call has to run before it.
			Me.ConstructElementFieldStructures(InheritanceInfoProviderSingleton.GetInstance())
		End Sub
		
		''' <summary>
		''' Field indexes in each element run from 0 with no gaps or repeats. A new column is
		''' appended with the next index, 8 here, rather than inserted in the middle.
		''' </summary>
		Private Sub InitAlarmaEntityInfos()
			' Identity key: the read-only flag is set, so the database supplies Idalarma on
			' insert. Precision 10 for Int32 is the digit count of Int32.MaxValue, 2,147,483,647.
			AddElementFieldInfo("AlarmaEntity", "Idalarma", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			' This is a required foreign key: the type is plain Int32 and the nullable flag is
			' off, so an alarm row cannot leave IdalarmaIcon empty. The matching AlarmaIconEntity
			' key is registered below with the same Int32 type and precision 10.
			AddElementFieldInfo("AlarmaEntity", "IdalarmaIcon", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			' Idempresa is registered here as a required Int32 foreign key. The same column, with
			' the same flags, recurs in most company-owned entities below, such as Apunte,
			' Cliente, Entidad, Plan and Proveedor.
			AddElementFieldInfo("AlarmaEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 2, 0, 0, 10)
			' AlarmaTipoEntity's key is registered with the read-only flag off, so the values held
			' here point at rows that were inserted with explicit keys.
			AddElementFieldInfo("AlarmaEntity", "IdalarmaTipo", GetType(System.Int32), False, True, False, False, 3, 0, 0, 10)
			' IdalarmaGrupo carries no foreign-key flag, unlike the other Id columns of this
			' entity.
			AddElementFieldInfo("AlarmaEntity", "IdalarmaGrupo", GetType(System.Int32), False, False, False, False, 4, 0, 0, 10)
			' For strings, max length mirrors the column size, with scale and precision left at 0.
			' Strings here are non-nullable unless the nullable flag is set.
			AddElementFieldInfo("AlarmaEntity", "NombreAlarma", GetType(System.String), False, False, False, False, 5, 50, 0, 0)
			' Every Double in this provider is recorded with scale 0 and precision 38.
			AddElementFieldInfo("AlarmaEntity", "NivelAlarma", GetType(System.Double), False, False, False, False, 6, 0, 0, 38)
			' NotasAlarma is a 250-character string with the nullable flag off. Index 7 closes
			' this entity's eight fields, which run 0 to 7.
			AddElementFieldInfo("AlarmaEntity", "NotasAlarma", GetType(System.String), False, False, False, False, 7, 250, 0, 0)
		End Sub
		''' <summary>
		''' Link table: both columns are primary key and foreign key together, so the pair
		''' Idalarma/Identidad forms the key.
		''' </summary>
		Private Sub InitAlarmaEntidadEntityInfos()
			' Neither part of the composite key is read-only, so both values must be set when a
			' link row is created. The foreign-key flag ties each value to an existing row.
			AddElementFieldInfo("AlarmaEntidadEntity", "Idalarma", GetType(System.Int32), True, True, False, False, 0, 0, 0, 10)
			' Index 1 makes Identidad the second key part. No value column follows, so this
			' element has exactly two fields.
			AddElementFieldInfo("AlarmaEntidadEntity", "Identidad", GetType(System.Int32), True, True, False, False, 1, 0, 0, 10)
		End Sub
		''' <summary>
		''' AlarmaIconEntity holds a caller-supplied key followed by four name strings of identical
		''' shape.
		''' </summary>
		Private Sub InitAlarmaIconEntityInfos()
			' This key is neither read-only nor identity, so the caller must supply IdalarmaIcon.
			' The same holds for the other keys registered with the read-only flag off, such as
			' the Tipo, Estatus, Area, ConfigSistema, InfoSistema and UsuarioPermiso keys.
			AddElementFieldInfo("AlarmaIconEntity", "IdalarmaIcon", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			' The four name columns at indexes 1 to 4 are each 25-character, non-nullable strings.
			' A further name would be appended as index 5 so that these four keep their positions.
			AddElementFieldInfo("AlarmaIconEntity", "NombreBajoAlarmaIcon", GetType(System.String), False, False, False, False, 1, 25, 0, 0)
			AddElementFieldInfo("AlarmaIconEntity", "NombreMedioAlarmaIcon", GetType(System.String), False, False, False, False, 2, 25, 0, 0)
			AddElementFieldInfo("AlarmaIconEntity", "NombreAltoAlarmaIcon", GetType(System.String), False, False, False, False, 3, 25, 0, 0)
			AddElementFieldInfo("AlarmaIconEntity", "NombreRibbonAlarmaIcon", GetType(System.String), False, False, False, False, 4, 25, 0, 0)
		End Sub
		''' <summary>
		''' AlarmaTipoEntity uses a five-field lookup layout: key, Ididioma..., Secuencia..., a
		''' 50-character Nombre... and a 250-character Notas.... ApunteEstatusEntity,
		''' ApunteTipoEntity and EntidadTipoEntity register the same layout with the same flags.
		''' </summary>
		Private Sub InitAlarmaTipoEntityInfos()
			AddElementFieldInfo("AlarmaTipoEntity", "IdalarmaTipo", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			' This language column is a plain required Int32 with no foreign-key flag. The same
			' holds for each Ididioma or IdIdioma column registered in this provider.
			AddElementFieldInfo("AlarmaTipoEntity", "IdidiomaAlarmaTipo", GetType(System.Int32), False, False, False, False, 1, 0, 0, 10)
			' Secuencia is a required Int32 that carries no key flags. Its value is stored like
			' any other column and plays no part in identity.
			AddElementFieldInfo("AlarmaTipoEntity", "SecuenciaAlarmaTipo", GetType(System.Int32), False, False, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("AlarmaTipoEntity", "NombreAlarmaTipo", GetType(System.String), False, False, False, False, 3, 50, 0, 0)
			AddElementFieldInfo("AlarmaTipoEntity", "NotasAlarmaTipo", GetType(System.String), False, False, False, False, 4, 250, 0, 0)
		End Sub
		''' <summary>
		''' ApunteEntity registers eighteen fields, indexes 0 to 17, the same count as PlanEntity.
		''' Most of its references are flagged foreign keys, and the nullable ones are marked both
		''' by type and by flag.
		''' </summary>
		Private Sub InitApunteEntityInfos()
			' Identity key of the entry, filled in by the database.
			AddElementFieldInfo("ApunteEntity", "Idapunte", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			' Required foreign key. Its Int32 type matches ApunteTipoEntity.IdapunteTipo, which is
			' a caller-supplied key.
			AddElementFieldInfo("ApunteEntity", "IdapunteTipo", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			' IdentidadDestino is required, with a non-nullable Int32 type and the nullable flag
			' off. PlanEntity registers a required IdentidadDestino in the same way.
			AddElementFieldInfo("ApunteEntity", "IdentidadDestino", GetType(System.Int32), False, True, False, False, 2, 0, 0, 10)
			' IdentidadOrigen is optional while IdentidadDestino is required. A nullable column
			' uses Nullable(Of Int32) and sets the nullable flag; the type and the flag have to be
			' changed together.
			AddElementFieldInfo("ApunteEntity", "IdentidadOrigen", GetType(System.Nullable(Of System.Int32)), False, True, False, True, 3, 0, 0, 10)
			' Required reference to ApunteEstatusEntity, whose key is registered with the
			' read-only flag off and so is caller-supplied.
			AddElementFieldInfo("ApunteEntity", "IdapunteEstatus", GetType(System.Int32), False, True, False, False, 4, 0, 0, 10)
			' Idempresa is required here, so each entry belongs to one company even though its
			' client, supplier and plan references may all be empty.
			AddElementFieldInfo("ApunteEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 5, 0, 0, 10)
			' Idcliente, Idproveedor and Idplan are all optional foreign keys, so an entry may
			' have none of them.
			AddElementFieldInfo("ApunteEntity", "Idcliente", GetType(System.Nullable(Of System.Int32)), False, True, False, True, 6, 0, 0, 10)
			AddElementFieldInfo("ApunteEntity", "Idproveedor", GetType(System.Nullable(Of System.Int32)), False, True, False, True, 7, 0, 0, 10)
			AddElementFieldInfo("ApunteEntity", "Idplan", GetType(System.Nullable(Of System.Int32)), False, True, False, True, 8, 0, 0, 10)
			' ConceptoApunte is 100 characters wide, matching ConceptoPlan on PlanEntity. A value
			' copied from a plan therefore fits without truncation.
			AddElementFieldInfo("ApunteEntity", "ConceptoApunte", GetType(System.String), False, False, False, False, 9, 100, 0, 0)
			' SaldoApunte is a non-nullable Double, so an entry has no empty amount state and
			' needs a number on every row.
			AddElementFieldInfo("ApunteEntity", "SaldoApunte", GetType(System.Double), False, False, False, False, 10, 0, 0, 38)
			' FacturaApunte is 200 characters, the same width as FacturaApuntePlan on PlanEntity.
			AddElementFieldInfo("ApunteEntity", "FacturaApunte", GetType(System.String), False, False, False, False, 11, 200, 0, 0)
			' DateTime and Boolean fields record no length, scale or precision.
			AddElementFieldInfo("ApunteEntity", "FechaApunte", GetType(System.DateTime), False, False, False, False, 12, 0, 0, 0)
			' NotasApunte is a 250-character, non-nullable string at index 13.
			AddElementFieldInfo("ApunteEntity", "NotasApunte", GetType(System.String), False, False, False, False, 13, 250, 0, 0)
			' NroVezPlanApunte is a nullable value column with no foreign-key flag.
			AddElementFieldInfo("ApunteEntity", "NroVezPlanApunte", GetType(System.Nullable(Of System.Int32)), False, False, False, True, 14, 0, 0, 10)
			' EsCambiarSaldoApunte is a required Boolean and records no length, scale or
			' precision.
			AddElementFieldInfo("ApunteEntity", "EsCambiarSaldoApunte", GetType(System.Boolean), False, False, False, False, 15, 0, 0, 0)
			' FechaFacturaApunte may hold Nothing: its type is Nullable(Of DateTime) and its
			' nullable flag is on. FechaApunte at index 12, by contrast, must hold a date.
			AddElementFieldInfo("ApunteEntity", "FechaFacturaApunte", GetType(System.Nullable(Of System.DateTime)), False, False, False, True, 16, 0, 0, 0)
			' IdImpExt is an optional foreign key. Cliente and Proveedor carry the same column.
			AddElementFieldInfo("ApunteEntity", "IdImpExt", GetType(System.Nullable(Of System.Int32)), False, True, False, True, 17, 0, 0, 10)
		End Sub
		''' <summary>
		''' ApunteEstatusEntity uses the same five-field lookup layout and flags as
		''' AlarmaTipoEntity.
		''' </summary>
		Private Sub InitApunteEstatusEntityInfos()
			AddElementFieldInfo("ApunteEstatusEntity", "IdapunteEstatus", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("ApunteEstatusEntity", "IdidiomaApunteEstatus", GetType(System.Int32), False, False, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("ApunteEstatusEntity", "SecuenciaApunteEstatus", GetType(System.Int32), False, False, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("ApunteEstatusEntity", "NombreApunteEstatus", GetType(System.String), False, False, False, False, 3, 50, 0, 0)
			AddElementFieldInfo("ApunteEstatusEntity", "NotasApunteEstatus", GetType(System.String), False, False, False, False, 4, 250, 0, 0)
		End Sub
		''' <summary>
		''' ApunteTipoEntity's key is caller-supplied. An IdapunteTipo field is also registered in
		''' ApunteEntity, PlanEntity, ConceptoApunteTipoEntity and both Concepto typed views.
		''' </summary>
		Private Sub InitApunteTipoEntityInfos()
			AddElementFieldInfo("ApunteTipoEntity", "IdapunteTipo", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("ApunteTipoEntity", "IdidiomaApunteTipo", GetType(System.Int32), False, False, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("ApunteTipoEntity", "SecuenciaApunteTipo", GetType(System.Int32), False, False, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("ApunteTipoEntity", "NombreApunteTipo", GetType(System.String), False, False, False, False, 3, 50, 0, 0)
			AddElementFieldInfo("ApunteTipoEntity", "NotasApunteTipo", GetType(System.String), False, False, False, False, 4, 250, 0, 0)
		End Sub
		''' <summary>
		''' ChangeLogEntity has an identity key, since the read-only flag is set, so new log rows
		''' receive IdchangeLog from the database.
		''' </summary>
		Private Sub InitChangeLogEntityInfos()
			AddElementFieldInfo("ChangeLogEntity", "IdchangeLog", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			' Idempresa is nullable here, unlike in the other entities that carry it, so a
			' change-log row need not belong to a company.
			AddElementFieldInfo("ChangeLogEntity", "Idempresa", GetType(System.Nullable(Of System.Int32)), False, True, False, True, 1, 0, 0, 10)
			' The area, action type and user references are required foreign keys, so only the
			' company reference at index 1 can be left empty.
			AddElementFieldInfo("ChangeLogEntity", "IdchangeLogArea", GetType(System.Int32), False, True, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("ChangeLogEntity", "IdchangeLogAccionTipo", GetType(System.Int32), False, True, False, False, 3, 0, 0, 10)
			AddElementFieldInfo("ChangeLogEntity", "Idusuario", GetType(System.Int32), False, True, False, False, 4, 0, 0, 10)
			' IditemChangeLog is a plain Int32 with no foreign-key flag.
			AddElementFieldInfo("ChangeLogEntity", "IditemChangeLog", GetType(System.Int32), False, False, False, False, 5, 0, 0, 10)
			' FechaCambioChangeLog is a required DateTime with no length, scale or precision
			' recorded.
			AddElementFieldInfo("ChangeLogEntity", "FechaCambioChangeLog", GetType(System.DateTime), False, False, False, False, 6, 0, 0, 0)
			' At 2000 characters, this is the widest string column in the provider apart from the
			' unbounded binary column.
			AddElementFieldInfo("ChangeLogEntity", "DetalleChangeLog", GetType(System.String), False, False, False, False, 7, 2000, 0, 0)
		End Sub
		''' <summary>
		''' ChangeLogAccionTipoEntity is a four-field lookup: key, Ididioma..., Nombre... and
		''' Notas..., with no Secuencia column. ChangeLogAreaEntity registers the same shape.
		''' </summary>
		Private Sub InitChangeLogAccionTipoEntityInfos()
			AddElementFieldInfo("ChangeLogAccionTipoEntity", "IdchangeLogAccionTipo", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("ChangeLogAccionTipoEntity", "IdidiomaChangeLogAccionTipo", GetType(System.Int32), False, False, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("ChangeLogAccionTipoEntity", "NombreChangeLogAccionTipo", GetType(System.String), False, False, False, False, 2, 50, 0, 0)
			AddElementFieldInfo("ChangeLogAccionTipoEntity", "NotasChangeLogAccionTipo", GetType(System.String), False, False, False, False, 3, 250, 0, 0)
		End Sub
		''' <summary>
		''' ChangeLogAreaEntity has a caller-supplied key and the same four fields and widths as
		''' ChangeLogAccionTipoEntity.
		''' </summary>
		Private Sub InitChangeLogAreaEntityInfos()
			AddElementFieldInfo("ChangeLogAreaEntity", "IdchangeLogArea", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("ChangeLogAreaEntity", "IdidiomaChangeLogArea", GetType(System.Int32), False, False, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("ChangeLogAreaEntity", "NombreChangeLogArea", GetType(System.String), False, False, False, False, 2, 50, 0, 0)
			AddElementFieldInfo("ChangeLogAreaEntity", "NotasChangeLogArea", GetType(System.String), False, False, False, False, 3, 250, 0, 0)
		End Sub
		''' <summary>
		''' ClienteEntity has eleven fields, indexes 0 to 10. ProveedorEntity registers the same
		''' column order, types, widths and flags, so a change to one usually needs the same change
		''' in the other.
		''' </summary>
		Private Sub InitClienteEntityInfos()
			AddElementFieldInfo("ClienteEntity", "Idcliente", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("ClienteEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			' The code and NIF columns are 30 characters each, and the name column is 50.
			AddElementFieldInfo("ClienteEntity", "CodigoCliente", GetType(System.String), False, False, False, False, 2, 30, 0, 0)
			AddElementFieldInfo("ClienteEntity", "NombreCliente", GetType(System.String), False, False, False, False, 3, 50, 0, 0)
			AddElementFieldInfo("ClienteEntity", "Nifcliente", GetType(System.String), False, False, False, False, 4, 30, 0, 0)
			AddElementFieldInfo("ClienteEntity", "NotasCliente", GetType(System.String), False, False, False, False, 5, 250, 0, 0)
			' EsBorradoCliente is a required Boolean stored on the row. It has no effect on the
			' key or foreign-key flags.
			AddElementFieldInfo("ClienteEntity", "EsBorradoCliente", GetType(System.Boolean), False, False, False, False, 6, 0, 0, 0)
			AddElementFieldInfo("ClienteEntity", "CuentaCliente", GetType(System.String), False, False, False, False, 7, 50, 0, 0)
			' The two UltimoUsado... columns are required Int32 values and carry no key flags.
			AddElementFieldInfo("ClienteEntity", "UltimoUsadoNroApuntesCliente", GetType(System.Int32), False, False, False, False, 8, 0, 0, 10)
			AddElementFieldInfo("ClienteEntity", "UltimoUsadoFrequenciaCliente", GetType(System.Int32), False, False, False, False, 9, 0, 0, 10)
			' Optional IdImpExt sits at index 10, the last field. ProveedorEntity places it at the
			' same index.
			AddElementFieldInfo("ClienteEntity", "IdImpExt", GetType(System.Nullable(Of System.Int32)), False, True, False, True, 10, 0, 0, 10)
		End Sub
		''' <summary>
		''' ConceptoEntity has an identity key. It has no Idempresa column of its own, only the
		''' required IdconceptoGrupo foreign key.
		''' </summary>
		Private Sub InitConceptoEntityInfos()
			AddElementFieldInfo("ConceptoEntity", "Idconcepto", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("ConceptoEntity", "IdconceptoGrupo", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("ConceptoEntity", "NombreConcepto", GetType(System.String), False, False, False, False, 2, 50, 0, 0)
			AddElementFieldInfo("ConceptoEntity", "NotasConcepto", GetType(System.String), False, False, False, False, 3, 250, 0, 0)
			' EsActivoConcepto is a required Boolean at index 4, the last field of the entity.
			AddElementFieldInfo("ConceptoEntity", "EsActivoConcepto", GetType(System.Boolean), False, False, False, False, 4, 0, 0, 0)
		End Sub
		Private Sub InitConceptoApunteTipoEntityInfos()
			' Link table between Concepto and ApunteTipo, with a composite key of both foreign
			' keys.
			AddElementFieldInfo("ConceptoApunteTipoEntity", "Idconcepto", GetType(System.Int32), True, True, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("ConceptoApunteTipoEntity", "IdapunteTipo", GetType(System.Int32), True, True, False, False, 1, 0, 0, 10)
		End Sub
		''' <summary>
		''' ConceptoGrupoEntity carries the required Idempresa foreign key. ConceptoEntity reaches
		''' its company through IdconceptoGrupo, and ViewConceptoTypedView exposes that company as
		''' its own Idempresa column.
		''' </summary>
		Private Sub InitConceptoGrupoEntityInfos()
			AddElementFieldInfo("ConceptoGrupoEntity", "IdconceptoGrupo", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("ConceptoGrupoEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("ConceptoGrupoEntity", "NombreConceptoGrupo", GetType(System.String), False, False, False, False, 2, 50, 0, 0)
			AddElementFieldInfo("ConceptoGrupoEntity", "NotasConceptoGrupo", GetType(System.String), False, False, False, False, 3, 250, 0, 0)
		End Sub
		Private Sub InitConfigSistemaEntityInfos()
			' The key is supplied by the caller; only the value string, up to 255 characters, is
			' stored alongside it.
			AddElementFieldInfo("ConfigSistemaEntity", "IdconfigSistema", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			' ValorConfigSistema is non-nullable, so each configuration row needs a string value
			' up to 255 characters.
			AddElementFieldInfo("ConfigSistemaEntity", "ValorConfigSistema", GetType(System.String), False, False, False, False, 1, 255, 0, 0)
		End Sub
		Private Sub InitConfigUsuarioEntityInfos()
			' Composite key. IdconfigUsuario is key-only and not a foreign key.
			AddElementFieldInfo("ConfigUsuarioEntity", "IdconfigUsuario", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			' Idusuario is both part of the key and a foreign key, so each IdconfigUsuario appears
			' at most once per user.
			AddElementFieldInfo("ConfigUsuarioEntity", "Idusuario", GetType(System.Int32), True, True, False, False, 1, 0, 0, 10)
			' ValorConfigUsuario is limited to 50 characters, much narrower than the 255 of
			' ValorConfigSistema.
			AddElementFieldInfo("ConfigUsuarioEntity", "ValorConfigUsuario", GetType(System.String), False, False, False, False, 2, 50, 0, 0)
		End Sub
		''' <summary>
		''' DiaNoLaborableMasterEntity has an identity key and a required company foreign key. Both
		''' of its date columns are required DateTimes.
		''' </summary>
		Private Sub InitDiaNoLaborableMasterEntityInfos()
			AddElementFieldInfo("DiaNoLaborableMasterEntity", "IddiaNoLaborableMaster", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("DiaNoLaborableMasterEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("DiaNoLaborableMasterEntity", "NombreDiaNoLaborableMaster", GetType(System.String), False, False, False, False, 2, 50, 0, 0)
			AddElementFieldInfo("DiaNoLaborableMasterEntity", "FechaInicioDiaNoLaborableMaster", GetType(System.DateTime), False, False, False, False, 3, 0, 0, 0)
			AddElementFieldInfo("DiaNoLaborableMasterEntity", "FechaUltimoDiaNoLaborableMaster", GetType(System.DateTime), False, False, False, False, 4, 0, 0, 0)
			AddElementFieldInfo("DiaNoLaborableMasterEntity", "NotasDiaNoLaborableMaster", GetType(System.String), False, False, False, False, 5, 250, 0, 0)
		End Sub
		''' <summary>
		''' EmpresaEntity has twelve fields, indexes 0 to 11, and an identity key. Many other
		''' entities refer to it through Idempresa.
		''' </summary>
		Private Sub InitEmpresaEntityInfos()
			AddElementFieldInfo("EmpresaEntity", "Idempresa", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("EmpresaEntity", "NombreEmpresa", GetType(System.String), False, False, False, False, 1, 50, 0, 0)
			AddElementFieldInfo("EmpresaEntity", "Nifempresa", GetType(System.String), False, False, False, False, 2, 30, 0, 0)
			' FechaPeriodoInicialEmpresa is a required DateTime.
			AddElementFieldInfo("EmpresaEntity", "FechaPeriodoInicialEmpresa", GetType(System.DateTime), False, False, False, False, 3, 0, 0, 0)
			AddElementFieldInfo("EmpresaEntity", "EsActivoEmpresa", GetType(System.Boolean), False, False, False, False, 4, 0, 0, 0)
			' PeriodosHistoricosEmpresa and PeriodosEnEstudioEmpresa are required Int32 counts
			' with precision 10.
			AddElementFieldInfo("EmpresaEntity", "PeriodosHistoricosEmpresa", GetType(System.Int32), False, False, False, False, 5, 0, 0, 10)
			AddElementFieldInfo("EmpresaEntity", "PeriodosEnEstudioEmpresa", GetType(System.Int32), False, False, False, False, 6, 0, 0, 10)
			' MonedaEmpresa is a 5-character string.
			AddElementFieldInfo("EmpresaEntity", "MonedaEmpresa", GetType(System.String), False, False, False, False, 7, 5, 0, 0)
			AddElementFieldInfo("EmpresaEntity", "ParametrizacionEmpresa", GetType(System.Int32), False, False, False, False, 8, 0, 0, 10)
			AddElementFieldInfo("EmpresaEntity", "NotasEmpresa", GetType(System.String), False, False, False, False, 9, 250, 0, 0)
			' 2147483647 is Int32.MaxValue, the length recorded for this unbounded binary column.
			' The nullable flag is set while the type stays Byte(), because an array can already
			' hold Nothing.
			AddElementFieldInfo("EmpresaEntity", "LogoEmpresa", GetType(System.Byte()), False, False, False, True, 10, 2147483647, 0, 0)
			' TiempoUltimoControlPeriodoEmpresa is a required DateTime appended at index 11, after
			' the binary logo column.
			AddElementFieldInfo("EmpresaEntity", "TiempoUltimoControlPeriodoEmpresa", GetType(System.DateTime), False, False, False, False, 11, 0, 0, 0)
		End Sub
		''' <summary>
		''' The composite key is Idempresa plus Idusuario, both foreign keys, so a given user
		''' appears at most once per company.
		''' </summary>
		Private Sub InitEmpresaUsuarioEntityInfos()
			' Link table with a composite key. EsEmpresaAdministrador is the only value column.
			AddElementFieldInfo("EmpresaUsuarioEntity", "Idempresa", GetType(System.Int32), True, True, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("EmpresaUsuarioEntity", "Idusuario", GetType(System.Int32), True, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("EmpresaUsuarioEntity", "EsEmpresaAdministrador", GetType(System.Boolean), False, False, False, False, 2, 0, 0, 0)
		End Sub
		''' <summary>
		''' EntidadEntity has ten fields, indexes 0 to 9, and an identity key. Both its company and
		''' its type are required foreign keys.
		''' </summary>
		Private Sub InitEntidadEntityInfos()
			AddElementFieldInfo("EntidadEntity", "Identidad", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("EntidadEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("EntidadEntity", "IdentidadTipo", GetType(System.Int32), False, True, False, False, 2, 0, 0, 10)
			' SecuenciaEntidad is a required Int32 with no key flags.
			AddElementFieldInfo("EntidadEntity", "SecuenciaEntidad", GetType(System.Int32), False, False, False, False, 3, 0, 0, 10)
			AddElementFieldInfo("EntidadEntity", "NombreEntidad", GetType(System.String), False, False, False, False, 4, 50, 0, 0)
			AddElementFieldInfo("EntidadEntity", "FechaInicialEntidad", GetType(System.DateTime), False, False, False, False, 5, 0, 0, 0)
			' SaldoInicialEntidad is a non-nullable Double recorded with scale 0 and precision 38,
			' and FechaInicialEntidad at index 5 is also required.
			AddElementFieldInfo("EntidadEntity", "SaldoInicialEntidad", GetType(System.Double), False, False, False, False, 6, 0, 0, 38)
			' EsPrimariaEntidad and EsActivoEntidad are required Booleans at indexes 7 and 8.
			AddElementFieldInfo("EntidadEntity", "EsPrimariaEntidad", GetType(System.Boolean), False, False, False, False, 7, 0, 0, 0)
			AddElementFieldInfo("EntidadEntity", "EsActivoEntidad", GetType(System.Boolean), False, False, False, False, 8, 0, 0, 0)
			AddElementFieldInfo("EntidadEntity", "NotasEntidad", GetType(System.String), False, False, False, False, 9, 250, 0, 0)
		End Sub
		Private Sub InitEntidadTipoEntityInfos()
			' EntidadTipoEntity's key is caller-supplied, with the read-only flag off. The rest of
			' the entity follows the five-field lookup layout of AlarmaTipoEntity.
			AddElementFieldInfo("EntidadTipoEntity", "IdentidadTipo", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("EntidadTipoEntity", "IdidiomaEntidadTipo", GetType(System.Int32), False, False, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("EntidadTipoEntity", "SecuenciaEntidadTipo", GetType(System.Int32), False, False, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("EntidadTipoEntity", "NombreEntidadTipo", GetType(System.String), False, False, False, False, 3, 50, 0, 0)
			AddElementFieldInfo("EntidadTipoEntity", "NotasEntidadTipo", GetType(System.String), False, False, False, False, 4, 250, 0, 0)
		End Sub
		Private Sub InitGrupoEmpresaEntityInfos()
			' GrupoEmpresaEntity is an identity-keyed group with a 50-character name and
			' 250-character notes. Its members are held in the link table that follows.
			AddElementFieldInfo("GrupoEmpresaEntity", "IdgrupoEmpresa", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("GrupoEmpresaEntity", "NombreGrupoEmpresa", GetType(System.String), False, False, False, False, 1, 50, 0, 0)
			AddElementFieldInfo("GrupoEmpresaEntity", "NotasGrupoEmpresa", GetType(System.String), False, False, False, False, 2, 250, 0, 0)
		End Sub
		Private Sub InitGrupoEmpresaEmpresaEntityInfos()
			' Link table between GrupoEmpresa and Empresa, keyed on both foreign keys.
			AddElementFieldInfo("GrupoEmpresaEmpresaEntity", "IdgrupoEmpresa", GetType(System.Int32), True, True, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("GrupoEmpresaEmpresaEntity", "Idempresa", GetType(System.Int32), True, True, False, False, 1, 0, 0, 10)
		End Sub
		Private Sub InitImportacionEntityInfos()
			' IdImportacion is an identity key. Idempresa, IdimportacionAplicacion and Idusuario
			' are all required foreign keys.
			AddElementFieldInfo("ImportacionEntity", "IdImportacion", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("ImportacionEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("ImportacionEntity", "IdimportacionAplicacion", GetType(System.Int32), False, True, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("ImportacionEntity", "Idusuario", GetType(System.Int32), False, True, False, False, 3, 0, 0, 10)
			' FechaImportacion is a required DateTime and NombreArchivoImportacion is a
			' 255-character string.
			AddElementFieldInfo("ImportacionEntity", "FechaImportacion", GetType(System.DateTime), False, False, False, False, 4, 0, 0, 0)
			AddElementFieldInfo("ImportacionEntity", "NombreArchivoImportacion", GetType(System.String), False, False, False, False, 5, 255, 0, 0)
		End Sub
		Private Sub InitImportacionAplicacionEntityInfos()
			' ImportacionAplicacionEntity has an identity key. Both ImportacionEntity and
			' ImportacionTipoEntity hold a required IdimportacionAplicacion foreign key.
			AddElementFieldInfo("ImportacionAplicacionEntity", "IdimportacionAplicacion", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("ImportacionAplicacionEntity", "NombreAplicacionImportacionAplicacion", GetType(System.String), False, False, False, False, 1, 255, 0, 0)
			' DefaultSeparadorImportacionAplicacion is limited to 5 characters.
			AddElementFieldInfo("ImportacionAplicacionEntity", "DefaultSeparadorImportacionAplicacion", GetType(System.String), False, False, False, False, 2, 5, 0, 0)
			' ActivaImportacionAplicacion is a required Boolean.
			AddElementFieldInfo("ImportacionAplicacionEntity", "ActivaImportacionAplicacion", GetType(System.Boolean), False, False, False, False, 3, 0, 0, 0)
		End Sub
		Private Sub InitImportacionCampoEntityInfos()
			' ImportacionCampoEntity has an identity key and two required references: one to
			' ImportacionTipoEntity and one to ImportacionCampoTipoEntity, whose key is
			' caller-supplied.
			AddElementFieldInfo("ImportacionCampoEntity", "IdImportacionCampo", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("ImportacionCampoEntity", "IdImportacionTipo", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("ImportacionCampoEntity", "IdImportacionCampoTipo", GetType(System.Int32), False, True, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("ImportacionCampoEntity", "NombreImportacionCampo", GetType(System.String), False, False, False, False, 3, 50, 0, 0)
			' EsRequeridoImportacionCampo is a required Boolean, and FormatImportacionCampo is a
			' 50-character string.
			AddElementFieldInfo("ImportacionCampoEntity", "EsRequeridoImportacionCampo", GetType(System.Boolean), False, False, False, False, 4, 0, 0, 0)
			AddElementFieldInfo("ImportacionCampoEntity", "FormatImportacionCampo", GetType(System.String), False, False, False, False, 5, 50, 0, 0)
			' LongitudMaximaImportacionCampo is an ordinary stored Int32. The length limits this
			' provider registers come from the max-length arguments, not from this column.
			AddElementFieldInfo("ImportacionCampoEntity", "LongitudMaximaImportacionCampo", GetType(System.Int32), False, False, False, False, 6, 0, 0, 10)
		End Sub
		Private Sub InitImportacionCampoTipoEntityInfos()
			' Caller-supplied key with a 20-character name.
			AddElementFieldInfo("ImportacionCampoTipoEntity", "IdImportacionCampoTipo", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("ImportacionCampoTipoEntity", "NombreImportacionCampoTipo", GetType(System.String), False, False, False, False, 1, 20, 0, 0)
		End Sub
		Private Sub InitImportacionTipoEntityInfos()
			' ImportacionTipoEntity has an identity key and a required foreign key to
			' ImportacionAplicacionEntity.
			AddElementFieldInfo("ImportacionTipoEntity", "IdImportacionTipo", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("ImportacionTipoEntity", "IdimportacionAplicacion", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			' IdIdiomaImportacionTipo is a plain required Int32 with no foreign-key flag, like the
			' other language columns.
			AddElementFieldInfo("ImportacionTipoEntity", "IdIdiomaImportacionTipo", GetType(System.Int32), False, False, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("ImportacionTipoEntity", "NombreImportacionTipo", GetType(System.String), False, False, False, False, 3, 50, 0, 0)
			' OrdenImportacionTipo is a required Int32 at index 4, the last field.
			AddElementFieldInfo("ImportacionTipoEntity", "OrdenImportacionTipo", GetType(System.Int32), False, False, False, False, 4, 0, 0, 10)
		End Sub
		Private Sub InitInfoSistemaEntityInfos()
			' InfoSistemaEntity's key is caller-supplied. Name and value are both 50-character,
			' non-nullable strings.
			AddElementFieldInfo("InfoSistemaEntity", "IdinfoSistema", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("InfoSistemaEntity", "NombreInfoSistema", GetType(System.String), False, False, False, False, 1, 50, 0, 0)
			AddElementFieldInfo("InfoSistemaEntity", "ValorInfoSistema", GetType(System.String), False, False, False, False, 2, 50, 0, 0)
			AddElementFieldInfo("InfoSistemaEntity", "NotasInfoSistema", GetType(System.String), False, False, False, False, 3, 250, 0, 0)
		End Sub
		Private Sub InitPlanEntityInfos()
			' PlanEntity has an identity key and four required foreign keys: type, frequency,
			' destination Entidad and company.
			AddElementFieldInfo("PlanEntity", "Idplan", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("PlanEntity", "IdapunteTipo", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("PlanEntity", "IdplanFrecuenciaTipo", GetType(System.Int32), False, True, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("PlanEntity", "IdentidadDestino", GetType(System.Int32), False, True, False, False, 3, 0, 0, 10)
			AddElementFieldInfo("PlanEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 4, 0, 0, 10)
			' Idcliente and Idproveedor are optional foreign keys on a plan, just as on an entry.
			AddElementFieldInfo("PlanEntity", "Idcliente", GetType(System.Nullable(Of System.Int32)), False, True, False, True, 5, 0, 0, 10)
			AddElementFieldInfo("PlanEntity", "Idproveedor", GetType(System.Nullable(Of System.Int32)), False, True, False, True, 6, 0, 0, 10)
			AddElementFieldInfo("PlanEntity", "ConceptoPlan", GetType(System.String), False, False, False, False, 7, 100, 0, 0)
			' NroApuntesPlan is a required Int32 with precision 10 and no key flags.
			AddElementFieldInfo("PlanEntity", "NroApuntesPlan", GetType(System.Int32), False, False, False, False, 8, 0, 0, 10)
			' FechaInicialPlan and FechaUltimoPlan are both required DateTimes, so neither can be
			' Nothing.
			AddElementFieldInfo("PlanEntity", "FechaInicialPlan", GetType(System.DateTime), False, False, False, False, 9, 0, 0, 0)
			AddElementFieldInfo("PlanEntity", "FechaUltimoPlan", GetType(System.DateTime), False, False, False, False, 10, 0, 0, 0)
			' PeriodicosIndefinidosPlan is a required Boolean.
			AddElementFieldInfo("PlanEntity", "PeriodicosIndefinidosPlan", GetType(System.Boolean), False, False, False, False, 11, 0, 0, 0)
			' SaldoDefaultPlan and PorcentajePlan are both non-nullable Doubles with precision 38.
			AddElementFieldInfo("PlanEntity", "SaldoDefaultPlan", GetType(System.Double), False, False, False, False, 12, 0, 0, 38)
			AddElementFieldInfo("PlanEntity", "FacturaApuntePlan", GetType(System.String), False, False, False, False, 13, 200, 0, 0)
			AddElementFieldInfo("PlanEntity", "PorcentajePlan", GetType(System.Double), False, False, False, False, 14, 0, 0, 38)
			' The only nullable string in the provider. The type remains String and only the
			' nullable flag marks it.
			AddElementFieldInfo("PlanEntity", "InformacionAdicionalPlan", GetType(System.String), False, False, False, True, 15, 50, 0, 0)
			' NotasPlan is non-nullable, unlike InformacionAdicionalPlan at index 15.
			AddElementFieldInfo("PlanEntity", "NotasPlan", GetType(System.String), False, False, False, False, 16, 250, 0, 0)
			' EsBorradoPlan is a required Boolean at index 17, the last of PlanEntity's eighteen
			' fields.
			AddElementFieldInfo("PlanEntity", "EsBorradoPlan", GetType(System.Boolean), False, False, False, False, 17, 0, 0, 0)
		End Sub
		Private Sub InitPlanFrecuenciaTipoEntityInfos()
			' Caller-supplied key, referenced by PlanEntity.IdplanFrecuenciaTipo.
			AddElementFieldInfo("PlanFrecuenciaTipoEntity", "IdplanFrecuenciaTipo", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			' The language column of this lookup is a plain required Int32 with no foreign-key
			' flag.
			AddElementFieldInfo("PlanFrecuenciaTipoEntity", "IdidiomaPlanFrequenciaTipo", GetType(System.Int32), False, False, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("PlanFrecuenciaTipoEntity", "NombrePlanFrecuenciaTipo", GetType(System.String), False, False, False, False, 2, 50, 0, 0)
			AddElementFieldInfo("PlanFrecuenciaTipoEntity", "NotasPlanFrecuenciaTipo", GetType(System.String), False, False, False, False, 3, 250, 0, 0)
			' In this lookup the sequence column sits last, at index 4, whereas the other lookups
			' that have one register it at index 2.
			AddElementFieldInfo("PlanFrecuenciaTipoEntity", "SequenciaFrequenciaTipo", GetType(System.Int32), False, False, False, False, 4, 0, 0, 10)
		End Sub
		Private Sub InitProveedorEntityInfos()
			' ProveedorEntity mirrors ClienteEntity field for field, from the identity key at
			' index 0 to IdImpExt at index 10.
			AddElementFieldInfo("ProveedorEntity", "Idproveedor", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("ProveedorEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("ProveedorEntity", "CodigoProveedor", GetType(System.String), False, False, False, False, 2, 30, 0, 0)
			AddElementFieldInfo("ProveedorEntity", "NombreProveedor", GetType(System.String), False, False, False, False, 3, 50, 0, 0)
			AddElementFieldInfo("ProveedorEntity", "Nifproveedor", GetType(System.String), False, False, False, False, 4, 30, 0, 0)
			AddElementFieldInfo("ProveedorEntity", "NotasProveedor", GetType(System.String), False, False, False, False, 5, 250, 0, 0)
			AddElementFieldInfo("ProveedorEntity", "EsBorradoProveedor", GetType(System.Boolean), False, False, False, False, 6, 0, 0, 0)
			AddElementFieldInfo("ProveedorEntity", "CuentaProveedor", GetType(System.String), False, False, False, False, 7, 50, 0, 0)
			AddElementFieldInfo("ProveedorEntity", "UltimoUsadoNroApuntesProveedor", GetType(System.Int32), False, False, False, False, 8, 0, 0, 10)
			AddElementFieldInfo("ProveedorEntity", "UltimoUsadoFrequenciaProveedor", GetType(System.Int32), False, False, False, False, 9, 0, 0, 10)
			AddElementFieldInfo("ProveedorEntity", "IdImpExt", GetType(System.Nullable(Of System.Int32)), False, True, False, True, 10, 0, 0, 10)
		End Sub
		Private Sub InitUsuarioEntityInfos()
			' UsuarioEntity has eight fields, indexes 0 to 7, and an identity key. Other entities
			' refer to it through required Idusuario foreign keys.
			AddElementFieldInfo("UsuarioEntity", "Idusuario", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("UsuarioEntity", "NombreUsuario", GetType(System.String), False, False, False, False, 1, 50, 0, 0)
			AddElementFieldInfo("UsuarioEntity", "InicialesUsuario", GetType(System.String), False, False, False, False, 2, 50, 0, 0)
			' Length 15 is recorded for this column.
			AddElementFieldInfo("UsuarioEntity", "ContrasenaUsuario", GetType(System.String), False, False, False, False, 3, 15, 0, 0)
			' EmailUsuario is a 50-character string, and InicialesUsuario at index 2 has the same
			' width.
			AddElementFieldInfo("UsuarioEntity", "EmailUsuario", GetType(System.String), False, False, False, False, 4, 50, 0, 0)
			' IdiomaUsuario is a 10-character string, whereas the lookup tables hold their
			' language as Int32 Ididioma columns.
			AddElementFieldInfo("UsuarioEntity", "IdiomaUsuario", GetType(System.String), False, False, False, False, 5, 10, 0, 0)
			AddElementFieldInfo("UsuarioEntity", "NotasUsuario", GetType(System.String), False, False, False, False, 6, 250, 0, 0)
			' EsBorradoUsuario is a required Boolean at index 7.
			AddElementFieldInfo("UsuarioEntity", "EsBorradoUsuario", GetType(System.Boolean), False, False, False, False, 7, 0, 0, 0)
		End Sub
		Private Sub InitUsuarioCamposClienteMasterEntityInfos()
			' UsuarioCamposClienteMasterEntity registers seven fields: identity key, company,
			' sequence, name, notes and two Booleans. The EntidadBanco, EntidadCaja and Proveedor
			' masters use the same order and flags.
			AddElementFieldInfo("UsuarioCamposClienteMasterEntity", "IdusuarioCamposClienteMaster", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposClienteMasterEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposClienteMasterEntity", "SecuenciaUsuarioCamposClienteMaster", GetType(System.Int32), False, False, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposClienteMasterEntity", "NombreUsuarioCamposClienteMaster", GetType(System.String), False, False, False, False, 3, 50, 0, 0)
			AddElementFieldInfo("UsuarioCamposClienteMasterEntity", "NotasUsuarioCamposClienteMaster", GetType(System.String), False, False, False, False, 4, 250, 0, 0)
			' EsRequerido... and EsBorrado... are required Booleans at indexes 5 and 6.
			AddElementFieldInfo("UsuarioCamposClienteMasterEntity", "EsRequeridoUsuarioCamposClienteMaster", GetType(System.Boolean), False, False, False, False, 5, 0, 0, 0)
			AddElementFieldInfo("UsuarioCamposClienteMasterEntity", "EsBorradoUsuarioCamposClienteMaster", GetType(System.Boolean), False, False, False, False, 6, 0, 0, 0)
		End Sub
		Private Sub InitUsuarioCamposClienteMasterClienteEntityInfos()
			' Link rows between Cliente and a user-defined field master, keyed on both foreign
			' keys, with one 250-character value per pair. The Empresa, EntidadBanco, EntidadCaja
			' and Proveedor variants below follow the same layout.
			AddElementFieldInfo("UsuarioCamposClienteMasterClienteEntity", "Idcliente", GetType(System.Int32), True, True, False, False, 0, 0, 0, 10)
			' The master id is the second key part. One Cliente row can therefore hold one value
			' for each defined master field.
			AddElementFieldInfo("UsuarioCamposClienteMasterClienteEntity", "IdusuarioCamposClienteMaster", GetType(System.Int32), True, True, False, False, 1, 0, 0, 10)
			' The value column is a 250-character, non-nullable string.
			AddElementFieldInfo("UsuarioCamposClienteMasterClienteEntity", "ValorUsuarioCamposClienteMasterCliente", GetType(System.String), False, False, False, False, 2, 250, 0, 0)
		End Sub
		Private Sub InitUsuarioCamposEmpresaMasterEntityInfos()
			' Unlike the other UsuarioCampos...Master entities, this one has no Idempresa column,
			' so its field indexes start their value columns at 1.
			AddElementFieldInfo("UsuarioCamposEmpresaMasterEntity", "IdusuarioCamposEmpresaMaster", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			' Without the company column, sequence, name, notes and the two Booleans sit at
			' indexes 1 to 5, one lower than in the other masters.
			AddElementFieldInfo("UsuarioCamposEmpresaMasterEntity", "SecuenciaUsuarioCamposEmpresaMaster", GetType(System.Int32), False, False, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposEmpresaMasterEntity", "NombreUsuarioCamposEmpresaMaster", GetType(System.String), False, False, False, False, 2, 50, 0, 0)
			AddElementFieldInfo("UsuarioCamposEmpresaMasterEntity", "NotasUsuarioCamposEmpresaMaster", GetType(System.String), False, False, False, False, 3, 250, 0, 0)
			AddElementFieldInfo("UsuarioCamposEmpresaMasterEntity", "EsRequeridoUsuarioCamposEmpresaMaster", GetType(System.Boolean), False, False, False, False, 4, 0, 0, 0)
			AddElementFieldInfo("UsuarioCamposEmpresaMasterEntity", "EsBorradoUsuarioCamposEmpresaMaster", GetType(System.Boolean), False, False, False, False, 5, 0, 0, 0)
		End Sub
		Private Sub InitUsuarioCamposEmpresaMasterEmpresaEntityInfos()
			' Idempresa comes first here and is part of the composite key together with
			' IdusuarioCamposEmpresaMaster.
			AddElementFieldInfo("UsuarioCamposEmpresaMasterEmpresaEntity", "Idempresa", GetType(System.Int32), True, True, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposEmpresaMasterEmpresaEntity", "IdusuarioCamposEmpresaMaster", GetType(System.Int32), True, True, False, False, 1, 0, 0, 10)
			' The value column keeps its name as written and holds up to 250 characters, like the
			' value columns of the other master link tables.
			AddElementFieldInfo("UsuarioCamposEmpresaMasterEmpresaEntity", "ValorEmpresaUsuarioCamposEmpresaMaster", GetType(System.String), False, False, False, False, 2, 250, 0, 0)
		End Sub
		Private Sub InitUsuarioCamposEntidadBancoMasterEntityInfos()
			' UsuarioCamposEntidadBancoMasterEntity has the same seven-field layout as the Cliente
			' master.
			AddElementFieldInfo("UsuarioCamposEntidadBancoMasterEntity", "IdusuarioCamposEntidadBancoMaster", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposEntidadBancoMasterEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposEntidadBancoMasterEntity", "SecuenciaUsuarioCamposEntidadBancoMaster", GetType(System.Int32), False, False, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposEntidadBancoMasterEntity", "NombreUsuarioCamposEntidadBancoMaster", GetType(System.String), False, False, False, False, 3, 50, 0, 0)
			AddElementFieldInfo("UsuarioCamposEntidadBancoMasterEntity", "NotasUsuarioCamposEntidadBancoMaster", GetType(System.String), False, False, False, False, 4, 250, 0, 0)
			AddElementFieldInfo("UsuarioCamposEntidadBancoMasterEntity", "EsRequeridoUsuarioCamposEntidadBancoMaster", GetType(System.Boolean), False, False, False, False, 5, 0, 0, 0)
			AddElementFieldInfo("UsuarioCamposEntidadBancoMasterEntity", "EsBorradoUsuarioCamposEntidadBancoMaster", GetType(System.Boolean), False, False, False, False, 6, 0, 0, 0)
		End Sub
		Private Sub InitUsuarioCamposEntidadBancoMasterEntidadEntityInfos()
			' The Entidad reference is the first key part here, followed by the master id at index
			' 1.
			AddElementFieldInfo("UsuarioCamposEntidadBancoMasterEntidadEntity", "Identidad", GetType(System.Int32), True, True, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposEntidadBancoMasterEntidadEntity", "IdusuarioCamposEntidadBancoMaster", GetType(System.Int32), True, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposEntidadBancoMasterEntidadEntity", "ValorUsuarioCamposEntidadBancoMasterEntidad", GetType(System.String), False, False, False, False, 2, 250, 0, 0)
		End Sub
		Private Sub InitUsuarioCamposEntidadCajaMasterEntityInfos()
			' UsuarioCamposEntidadCajaMasterEntity has the same seven-field layout as the
			' EntidadBanco master.
			AddElementFieldInfo("UsuarioCamposEntidadCajaMasterEntity", "IdusuarioCamposEntidadCajaMaster", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposEntidadCajaMasterEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposEntidadCajaMasterEntity", "SecuenciaUsuarioCamposEntidadCajaMaster", GetType(System.Int32), False, False, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposEntidadCajaMasterEntity", "NombreUsuarioCamposEntidadCajaMaster", GetType(System.String), False, False, False, False, 3, 50, 0, 0)
			AddElementFieldInfo("UsuarioCamposEntidadCajaMasterEntity", "NotasUsuarioCamposEntidadCajaMaster", GetType(System.String), False, False, False, False, 4, 250, 0, 0)
			AddElementFieldInfo("UsuarioCamposEntidadCajaMasterEntity", "EsRequeridoUsuarioCamposEntidadCajaMaster", GetType(System.Boolean), False, False, False, False, 5, 0, 0, 0)
			AddElementFieldInfo("UsuarioCamposEntidadCajaMasterEntity", "EsBorradoUsuarioCamposEntidadCajaMaster", GetType(System.Boolean), False, False, False, False, 6, 0, 0, 0)
		End Sub
		Private Sub InitUsuarioCamposEntidadCajaMasterEntidadEntityInfos()
			' Identidad and IdusuarioCamposEntidadCajaMaster form the composite key, both flagged
			' as foreign keys.
			AddElementFieldInfo("UsuarioCamposEntidadCajaMasterEntidadEntity", "Identidad", GetType(System.Int32), True, True, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposEntidadCajaMasterEntidadEntity", "IdusuarioCamposEntidadCajaMaster", GetType(System.Int32), True, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposEntidadCajaMasterEntidadEntity", "ValorUsuarioCamposEntidadCajaMasterEntidad", GetType(System.String), False, False, False, False, 2, 250, 0, 0)
		End Sub
		Private Sub InitUsuarioCamposProveedorMasterEntityInfos()
			' UsuarioCamposProveedorMasterEntity has the same seven-field layout as the Cliente
			' master.
			AddElementFieldInfo("UsuarioCamposProveedorMasterEntity", "IdusuarioCamposProveedorMaster", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposProveedorMasterEntity", "Idempresa", GetType(System.Int32), False, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposProveedorMasterEntity", "SecuenciaUsuarioCamposProveedorMaster", GetType(System.Int32), False, False, False, False, 2, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposProveedorMasterEntity", "NombreUsuarioCamposProveedorMaster", GetType(System.String), False, False, False, False, 3, 50, 0, 0)
			AddElementFieldInfo("UsuarioCamposProveedorMasterEntity", "NotasUsuarioCamposProveedorMaster", GetType(System.String), False, False, False, False, 4, 250, 0, 0)
			AddElementFieldInfo("UsuarioCamposProveedorMasterEntity", "EsRequeridoUsuarioCamposProveedorMaster", GetType(System.Boolean), False, False, False, False, 5, 0, 0, 0)
			AddElementFieldInfo("UsuarioCamposProveedorMasterEntity", "EsBorradoUsuarioCamposProveedorMaster", GetType(System.Boolean), False, False, False, False, 6, 0, 0, 0)
		End Sub
		Private Sub InitUsuarioCamposProveedorMasterProveedorEntityInfos()
			' Idproveedor and the master id form the composite key, followed by a 250-character
			' value.
			AddElementFieldInfo("UsuarioCamposProveedorMasterProveedorEntity", "Idproveedor", GetType(System.Int32), True, True, False, False, 0, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposProveedorMasterProveedorEntity", "IdusuarioCamposProveedorMaster", GetType(System.Int32), True, True, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("UsuarioCamposProveedorMasterProveedorEntity", "ValorUsuarioCamposProveedorMasterProveedor", GetType(System.String), False, False, False, False, 2, 250, 0, 0)
		End Sub
		Private Sub InitUsuarioGrupoEntityInfos()
			' UsuarioGrupoEntity has an identity key. Users join groups through
			' UsuarioUsuarioGrupoEntity, and groups receive permissions through
			' UsuarioGrupoUsuarioPermisoEntity.
			AddElementFieldInfo("UsuarioGrupoEntity", "IdusuarioGrupo", GetType(System.Int32), True, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("UsuarioGrupoEntity", "NombreUsuarioGrupo", GetType(System.String), False, False, False, False, 1, 50, 0, 0)
			' The max length is 249 here, not the 250 of the other Notas columns, and must stay
			' equal to the column size.
			AddElementFieldInfo("UsuarioGrupoEntity", "NotasUsuarioGrupo", GetType(System.String), False, False, False, False, 2, 249, 0, 0)
			' EsBorradoUsuarioGrupo is a required Boolean at index 3.
			AddElementFieldInfo("UsuarioGrupoEntity", "EsBorradoUsuarioGrupo", GetType(System.Boolean), False, False, False, False, 3, 0, 0, 0)
		End Sub
		Private Sub InitUsuarioGrupoUsuarioPermisoEntityInfos()
			' Link table between user groups and permissions, keyed on both foreign keys.
			AddElementFieldInfo("UsuarioGrupoUsuarioPermisoEntity", "IdusuarioGrupo", GetType(System.Int32), True, True, False, False, 0, 0, 0, 10)
			' IdusuarioPermiso points at a caller-supplied key, so the permission rows must exist
			' before any link row refers to them.
			AddElementFieldInfo("UsuarioGrupoUsuarioPermisoEntity", "IdusuarioPermiso", GetType(System.Int32), True, True, False, False, 1, 0, 0, 10)
		End Sub
		Private Sub InitUsuarioPermisoEntityInfos()
			' Caller-supplied key, referenced by the UsuarioGrupoUsuarioPermiso link table.
			AddElementFieldInfo("UsuarioPermisoEntity", "IdusuarioPermiso", GetType(System.Int32), True, False, False, False, 0, 0, 0, 10)
			' The language column is a plain Int32 with no foreign-key flag.
			AddElementFieldInfo("UsuarioPermisoEntity", "IdidiomaUsuarioPermiso", GetType(System.Int32), False, False, False, False, 1, 0, 0, 10)
			AddElementFieldInfo("UsuarioPermisoEntity", "NombreUsuarioPermiso", GetType(System.String), False, False, False, False, 2, 50, 0, 0)
			' The max length is 249, as for NotasUsuarioGrupo.
			AddElementFieldInfo("UsuarioPermisoEntity", "NotasUsuarioPermiso", GetType(System.String), False, False, False, False, 3, 249, 0, 0)
			' GrupoUsuarioPermiso is a 50-character string with no key flags. It is not a
			' reference to UsuarioGrupoEntity, which is linked through IdusuarioGrupo instead.
			AddElementFieldInfo("UsuarioPermisoEntity", "GrupoUsuarioPermiso", GetType(System.String), False, False, False, False, 4, 50, 0, 0)
		End Sub
		Private Sub InitUsuarioUsuarioGrupoEntityInfos()
			' Link table between users and user groups, keyed on both foreign keys.
			AddElementFieldInfo("UsuarioUsuarioGrupoEntity", "Idusuario", GetType(System.Int32), True, True, False, False, 0, 0, 0, 10)
			' A user can be in several groups and a group can hold several users. Each pair
			' appears once because the pair is the key.
			AddElementFieldInfo("UsuarioUsuarioGrupoEntity", "IdusuarioGrupo", GetType(System.Int32), True, True, False, False, 1, 0, 0, 10)
		End Sub
		''' <summary>
		''' Typed-view fields have no primary or foreign key flags and are all read-only. Indexes
		''' follow the view's column order, 0 to 8 here.
		''' </summary>
		Private Sub InitViewConceptoTypedViewInfos()
			' Each column of this view is registered as non-nullable, so the view's schema must
			' not return nulls for these fields.
			AddElementFieldInfo("ViewConceptoTypedView", "Idconcepto", GetType(System.Int32), False, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("ViewConceptoTypedView", "Idempresa", GetType(System.Int32), False, False, True, False, 1, 0, 0, 10)
			' NombreConcepto and NotasConcepto keep the widths of ConceptoEntity, 50 and 250.
			AddElementFieldInfo("ViewConceptoTypedView", "NombreConcepto", GetType(System.String), False, False, True, False, 2, 50, 0, 0)
			AddElementFieldInfo("ViewConceptoTypedView", "NotasConcepto", GetType(System.String), False, False, True, False, 3, 250, 0, 0)
			AddElementFieldInfo("ViewConceptoTypedView", "EsActivoConcepto", GetType(System.Boolean), False, False, True, False, 4, 0, 0, 0)
			' IdconceptoGrupo and NombreConceptoGrupo mirror ConceptoGrupoEntity's key and its
			' 50-character name.
			AddElementFieldInfo("ViewConceptoTypedView", "IdconceptoGrupo", GetType(System.Int32), False, False, True, False, 5, 0, 0, 10)
			AddElementFieldInfo("ViewConceptoTypedView", "NombreConceptoGrupo", GetType(System.String), False, False, True, False, 6, 50, 0, 0)
			' IdapunteTipo is a non-nullable Int32 in this view, with no key flags.
			AddElementFieldInfo("ViewConceptoTypedView", "IdapunteTipo", GetType(System.Int32), False, False, True, False, 7, 0, 0, 10)
			' ConceptoGrupoYnombre is registered with a max length of 102.
			AddElementFieldInfo("ViewConceptoTypedView", "ConceptoGrupoYnombre", GetType(System.String), False, False, True, False, 8, 102, 0, 0)
		End Sub
		Private Sub InitViewConceptoApunteTipoTypedViewInfos()
			' Read-only projection of the Concepto/ApunteTipo link plus two ApunteTipo columns.
			AddElementFieldInfo("ViewConceptoApunteTipoTypedView", "Idconcepto", GetType(System.Int32), False, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("ViewConceptoApunteTipoTypedView", "IdapunteTipo", GetType(System.Int32), False, False, True, False, 1, 0, 0, 10)
			' IdidiomaApunteTipo and SecuenciaApunteTipo mirror the ApunteTipoEntity columns of
			' the same names.
			AddElementFieldInfo("ViewConceptoApunteTipoTypedView", "IdidiomaApunteTipo", GetType(System.Int32), False, False, True, False, 2, 0, 0, 10)
			AddElementFieldInfo("ViewConceptoApunteTipoTypedView", "SecuenciaApunteTipo", GetType(System.Int32), False, False, True, False, 3, 0, 0, 10)
		End Sub
		Private Sub InitViewEntidadTesoreriaDiaraTypedViewInfos()
			' Every field of this view is read-only. The amount columns, indexes 5 to 10, are
			' Doubles with precision 38 like the entity amounts.
			AddElementFieldInfo("ViewEntidadTesoreriaDiaraTypedView", "Identidad", GetType(System.Int32), False, False, True, False, 0, 0, 0, 10)
			AddElementFieldInfo("ViewEntidadTesoreriaDiaraTypedView", "IdentidadTipo", GetType(System.Int32), False, False, True, False, 1, 0, 0, 10)
			' NombreEntidad keeps the 50-character width of EntidadEntity.NombreEntidad.
			AddElementFieldInfo("ViewEntidadTesoreriaDiaraTypedView", "NombreEntidad", GetType(System.String), False, False, True, False, 2, 50, 0, 0)
			AddElementFieldInfo("ViewEntidadTesoreriaDiaraTypedView", "Idempresa", GetType(System.Int32), False, False, True, False, 3, 0, 0, 10)
			' Fecha is a non-nullable DateTime in this view.
			AddElementFieldInfo("ViewEntidadTesoreriaDiaraTypedView", "Fecha", GetType(System.DateTime), False, False, True, False, 4, 0, 0, 0)
			' Cobro is a non-nullable Double in this view.
			AddElementFieldInfo("ViewEntidadTesoreriaDiaraTypedView", "Cobro", GetType(System.Double), False, False, True, False, 5, 0, 0, 38)
			AddElementFieldInfo("ViewEntidadTesoreriaDiaraTypedView", "Incremento", GetType(System.Double), False, False, True, False, 6, 0, 0, 38)
			AddElementFieldInfo("ViewEntidadTesoreriaDiaraTypedView", "Pago", GetType(System.Double), False, False, True, False, 7, 0, 0, 38)
			AddElementFieldInfo("ViewEntidadTesoreriaDiaraTypedView", "Decremento", GetType(System.Double), False, False, True, False, 8, 0, 0, 38)
			AddElementFieldInfo("ViewEntidadTesoreriaDiaraTypedView", "Transferencia", GetType(System.Double), False, False, True, False, 9, 0, 0, 38)
			' EntidadTotal closes the view at index 10, and like the other amounts it is
			' registered without the nullable flag.
			AddElementFieldInfo("ViewEntidadTesoreriaDiaraTypedView", "EntidadTotal", GetType(System.Double), False, False, True, False, 10, 0, 0, 38)
		End Sub
		#End Region

	End Class
End Namespace
