' Creates EmpresaEntity instances on top of the LLBLGen Pro ORM support classes. The shared
' constructor sets up the custom property hashtables for the type. The public constructors either
' call InitClassEmpty or pass a primary key value, with an optional validator or prefetch path, to
' InitClassFetch. The protected constructor rebuilds an instance from a SerializationInfo. For
' each related collection it restores the collection and two Boolean flags stored under keys named
' after the fields, then calls the base fixup with the project's field info and persistence info
' provider instances. Two overrides send FK-change desync handling to the base class and return
' the project's inheritance info provider.
Imports CysaTo.HelperClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.ComponentModel

Namespace EntityClasses
	Partial Public Class EmpresaEntity 
		Inherits CommonEntityBase

#Region "Custom Property Hashtable Setup"
		''' <summary> Static CTor which registers the additional meta data for this entity to the static custom property hashtables. </summary>
		Shared Sub New()
			' A VB shared constructor runs once for the type, before the first instance is created
			' or any shared member is used. The custom property hashtables are therefore filled
			' before any constructor below can read them.
			SetupCustomPropertyHashtables()
		End Sub
#End Region

#Region "Private Members - for lazy loaded relations"
		''' <summary>
		''' Declared WithEvents, so any handler bound to this field with a Handles clause is
		''' detached from the old collection and attached to the new one on every assignment,
		''' including the one made during deserialization.
		''' </summary>
		Private WithEvents _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterCollection

#End Region
		

#Region "Constructors"

		''' <summary>Initializes a new instance of the <see cref="EmpresaEntity"/> class.</summary>
		Public Sub New()

			' Passing Nothing means the empty entity starts with no validator. Nothing is fetched,
			' so the entity has no key value until one is set.
			InitClassEmpty(Nothing)
		End Sub
		
		
		''' <summary>Initializes a new instance of the <see cref="EmpresaEntity"/> class.</summary>
		Public Sub New(ByVal idempresa As Int32)

			' The key is the only input; both the validator and the prefetch path are passed as
			' Nothing. Whatever InitClassFetch does for a key with no matching row is what this
			' constructor does.
			InitClassFetch(idempresa, Nothing, Nothing)
		End Sub
		
		''' <summary>Initializes a new instance of the <see cref="EmpresaEntity"/> class.</summary>
		Public Sub New(ByVal idempresa As Int32, byVal prefetchPathToUse As IPrefetchPath)

			' Same as the key-only overload, but the prefetch path is handed on so related data
			' named in it can be loaded together with the entity. The validator stays Nothing.
			InitClassFetch(idempresa, Nothing, prefetchPathToUse)
		End Sub
		
		''' <summary>Initializes a new instance of the <see cref="EmpresaEntity"/> class.</summary>
		Public Sub New(ByVal idempresa As Int32, byVal validator As IValidator)

			' Mirror of the prefetch overload: the validator is supplied and the prefetch path is
			' Nothing. No overload accepts both a validator and a prefetch path, so callers
			' needing both must use another route.
			InitClassFetch(idempresa, validator, Nothing)
		End Sub

		''' <summary>Initializes a new instance of the <see cref="EmpresaEntity"/> class.</summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The streaming context.</param>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			' VB requires the base constructor call to be the first statement. The base class
			' restores its own state from the same info before the relation fields below are read.
			MyBase.New(info, context)
			' Each relation is restored as a triple of keys: the collection under the field's own
			' name, then the two flags under the same name with the alwaysFetch and alreadyFetched
			' prefixes. For example, the Alarma relation reads "_alarma", "_alwaysFetchAlarma" and
			' "_alreadyFetchedAlarma". GetValue and GetBoolean throw a SerializationException when
			' a key is missing, so every key string must match the one used when the entity was
			' serialized.
			_alarma = CType(info.GetValue("_alarma", GetType(CysaTo.CollectionClasses.AlarmaCollection)), CysaTo.CollectionClasses.AlarmaCollection)
			_alwaysFetchAlarma = info.GetBoolean("_alwaysFetchAlarma")
			_alreadyFetchedAlarma = info.GetBoolean("_alreadyFetchedAlarma")

			' The pattern repeats unchanged for each direct relation. A stored Nothing comes back
			' as Nothing through CType, so an unloaded collection survives the round trip as an
			' empty reference rather than failing.
			_apunte = CType(info.GetValue("_apunte", GetType(CysaTo.CollectionClasses.ApunteCollection)), CysaTo.CollectionClasses.ApunteCollection)
			_alwaysFetchApunte = info.GetBoolean("_alwaysFetchApunte")
			_alreadyFetchedApunte = info.GetBoolean("_alreadyFetchedApunte")

			_changeLog = CType(info.GetValue("_changeLog", GetType(CysaTo.CollectionClasses.ChangeLogCollection)), CysaTo.CollectionClasses.ChangeLogCollection)
			_alwaysFetchChangeLog = info.GetBoolean("_alwaysFetchChangeLog")
			_alreadyFetchedChangeLog = info.GetBoolean("_alreadyFetchedChangeLog")

			' The ClienteCollection restored here is a separate field from the Cliente collections
			' reached through Plan and Apunte further down. Each has its own key and flags, so
			' they are restored independently.
			_cliente = CType(info.GetValue("_cliente", GetType(CysaTo.CollectionClasses.ClienteCollection)), CysaTo.CollectionClasses.ClienteCollection)
			_alwaysFetchCliente = info.GetBoolean("_alwaysFetchCliente")
			_alreadyFetchedCliente = info.GetBoolean("_alreadyFetchedCliente")

			_conceptoGrupo = CType(info.GetValue("_conceptoGrupo", GetType(CysaTo.CollectionClasses.ConceptoGrupoCollection)), CysaTo.CollectionClasses.ConceptoGrupoCollection)
			_alwaysFetchConceptoGrupo = info.GetBoolean("_alwaysFetchConceptoGrupo")
			_alreadyFetchedConceptoGrupo = info.GetBoolean("_alreadyFetchedConceptoGrupo")

			_diaNoLaborableMaster = CType(info.GetValue("_diaNoLaborableMaster", GetType(CysaTo.CollectionClasses.DiaNoLaborableMasterCollection)), CysaTo.CollectionClasses.DiaNoLaborableMasterCollection)
			_alwaysFetchDiaNoLaborableMaster = info.GetBoolean("_alwaysFetchDiaNoLaborableMaster")
			_alreadyFetchedDiaNoLaborableMaster = info.GetBoolean("_alreadyFetchedDiaNoLaborableMaster")

			_empresaUsuario = CType(info.GetValue("_empresaUsuario", GetType(CysaTo.CollectionClasses.EmpresaUsuarioCollection)), CysaTo.CollectionClasses.EmpresaUsuarioCollection)
			_alwaysFetchEmpresaUsuario = info.GetBoolean("_alwaysFetchEmpresaUsuario")
			_alreadyFetchedEmpresaUsuario = info.GetBoolean("_alreadyFetchedEmpresaUsuario")

			_entidad = CType(info.GetValue("_entidad", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			_alwaysFetchEntidad = info.GetBoolean("_alwaysFetchEntidad")
			_alreadyFetchedEntidad = info.GetBoolean("_alreadyFetchedEntidad")

			_grupoEmpresaEmpresa = CType(info.GetValue("_grupoEmpresaEmpresa", GetType(CysaTo.CollectionClasses.GrupoEmpresaEmpresaCollection)), CysaTo.CollectionClasses.GrupoEmpresaEmpresaCollection)
			_alwaysFetchGrupoEmpresaEmpresa = info.GetBoolean("_alwaysFetchGrupoEmpresaEmpresa")
			_alreadyFetchedGrupoEmpresaEmpresa = info.GetBoolean("_alreadyFetchedGrupoEmpresaEmpresa")

			_importacion = CType(info.GetValue("_importacion", GetType(CysaTo.CollectionClasses.ImportacionCollection)), CysaTo.CollectionClasses.ImportacionCollection)
			_alwaysFetchImportacion = info.GetBoolean("_alwaysFetchImportacion")
			_alreadyFetchedImportacion = info.GetBoolean("_alreadyFetchedImportacion")

			_plan = CType(info.GetValue("_plan", GetType(CysaTo.CollectionClasses.PlanCollection)), CysaTo.CollectionClasses.PlanCollection)
			_alwaysFetchPlan = info.GetBoolean("_alwaysFetchPlan")
			_alreadyFetchedPlan = info.GetBoolean("_alreadyFetchedPlan")

			_proveedor = CType(info.GetValue("_proveedor", GetType(CysaTo.CollectionClasses.ProveedorCollection)), CysaTo.CollectionClasses.ProveedorCollection)
			_alwaysFetchProveedor = info.GetBoolean("_alwaysFetchProveedor")
			_alreadyFetchedProveedor = info.GetBoolean("_alreadyFetchedProveedor")

			' The UsuarioCampos blocks follow the same three-key layout. Renaming any of these
			' fields without renaming its key string breaks deserialization of data written
			' earlier.
			_usuarioCamposClienteMaster = CType(info.GetValue("_usuarioCamposClienteMaster", GetType(CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection)), CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection)
			_alwaysFetchUsuarioCamposClienteMaster = info.GetBoolean("_alwaysFetchUsuarioCamposClienteMaster")
			_alreadyFetchedUsuarioCamposClienteMaster = info.GetBoolean("_alreadyFetchedUsuarioCamposClienteMaster")

			_usuarioCamposEmpresaMasterEmpresa = CType(info.GetValue("_usuarioCamposEmpresaMasterEmpresa", GetType(CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection)), CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection)
			_alwaysFetchUsuarioCamposEmpresaMasterEmpresa = info.GetBoolean("_alwaysFetchUsuarioCamposEmpresaMasterEmpresa")
			_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa = info.GetBoolean("_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa")

			_usuarioCamposEntidadBancoMaster = CType(info.GetValue("_usuarioCamposEntidadBancoMaster", GetType(CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection)), CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection)
			_alwaysFetchUsuarioCamposEntidadBancoMaster = info.GetBoolean("_alwaysFetchUsuarioCamposEntidadBancoMaster")
			_alreadyFetchedUsuarioCamposEntidadBancoMaster = info.GetBoolean("_alreadyFetchedUsuarioCamposEntidadBancoMaster")

			_usuarioCamposEntidadCajaMaster = CType(info.GetValue("_usuarioCamposEntidadCajaMaster", GetType(CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection)), CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection)
			_alwaysFetchUsuarioCamposEntidadCajaMaster = info.GetBoolean("_alwaysFetchUsuarioCamposEntidadCajaMaster")
			_alreadyFetchedUsuarioCamposEntidadCajaMaster = info.GetBoolean("_alreadyFetchedUsuarioCamposEntidadCajaMaster")

			_usuarioCamposProveedorMaster = CType(info.GetValue("_usuarioCamposProveedorMaster", GetType(CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection)), CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection)
			_alwaysFetchUsuarioCamposProveedorMaster = info.GetBoolean("_alwaysFetchUsuarioCamposProveedorMaster")
			_alreadyFetchedUsuarioCamposProveedorMaster = info.GetBoolean("_alreadyFetchedUsuarioCamposProveedorMaster")
			' From here on, the fields are collections reached through an intermediate entity,
			' shown by the Via part of the name. They keep the same collection-plus-two-flags
			' layout, and the blank-line grouping used above is no longer applied.
			_alarmaIconCollectionViaAlarma = CType(info.GetValue("_alarmaIconCollectionViaAlarma", GetType(CysaTo.CollectionClasses.AlarmaIconCollection)), CysaTo.CollectionClasses.AlarmaIconCollection)
			_alwaysFetchAlarmaIconCollectionViaAlarma = info.GetBoolean("_alwaysFetchAlarmaIconCollectionViaAlarma")
			_alreadyFetchedAlarmaIconCollectionViaAlarma = info.GetBoolean("_alreadyFetchedAlarmaIconCollectionViaAlarma")
			_alarmaTipoCollectionViaAlarma = CType(info.GetValue("_alarmaTipoCollectionViaAlarma", GetType(CysaTo.CollectionClasses.AlarmaTipoCollection)), CysaTo.CollectionClasses.AlarmaTipoCollection)
			_alwaysFetchAlarmaTipoCollectionViaAlarma = info.GetBoolean("_alwaysFetchAlarmaTipoCollectionViaAlarma")
			_alreadyFetchedAlarmaTipoCollectionViaAlarma = info.GetBoolean("_alreadyFetchedAlarmaTipoCollectionViaAlarma")
			_apunteEstatusCollectionViaApunte = CType(info.GetValue("_apunteEstatusCollectionViaApunte", GetType(CysaTo.CollectionClasses.ApunteEstatusCollection)), CysaTo.CollectionClasses.ApunteEstatusCollection)
			_alwaysFetchApunteEstatusCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteEstatusCollectionViaApunte")
			_alreadyFetchedApunteEstatusCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteEstatusCollectionViaApunte")
			' ApunteTipoCollection is restored twice, here through Apunte and below through Plan.
			' The two are distinct fields with distinct keys, so their flags can differ.
			_apunteTipoCollectionViaApunte = CType(info.GetValue("_apunteTipoCollectionViaApunte", GetType(CysaTo.CollectionClasses.ApunteTipoCollection)), CysaTo.CollectionClasses.ApunteTipoCollection)
			_alwaysFetchApunteTipoCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaApunte")
			_alreadyFetchedApunteTipoCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaApunte")
			_apunteTipoCollectionViaPlan = CType(info.GetValue("_apunteTipoCollectionViaPlan", GetType(CysaTo.CollectionClasses.ApunteTipoCollection)), CysaTo.CollectionClasses.ApunteTipoCollection)
			_alwaysFetchApunteTipoCollectionViaPlan = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaPlan")
			_alreadyFetchedApunteTipoCollectionViaPlan = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaPlan")
			_changeLogAccionTipoCollectionViaChangeLog = CType(info.GetValue("_changeLogAccionTipoCollectionViaChangeLog", GetType(CysaTo.CollectionClasses.ChangeLogAccionTipoCollection)), CysaTo.CollectionClasses.ChangeLogAccionTipoCollection)
			_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog = info.GetBoolean("_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog")
			_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = info.GetBoolean("_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog")
			_changeLogAreaCollectionViaChangeLog = CType(info.GetValue("_changeLogAreaCollectionViaChangeLog", GetType(CysaTo.CollectionClasses.ChangeLogAreaCollection)), CysaTo.CollectionClasses.ChangeLogAreaCollection)
			_alwaysFetchChangeLogAreaCollectionViaChangeLog = info.GetBoolean("_alwaysFetchChangeLogAreaCollectionViaChangeLog")
			_alreadyFetchedChangeLogAreaCollectionViaChangeLog = info.GetBoolean("_alreadyFetchedChangeLogAreaCollectionViaChangeLog")
			' Cliente, Proveedor, Entidad and Importacion each appear under more than one
			' intermediate entity. Each path needs its own triple of keys.
			_clienteCollectionViaPlan = CType(info.GetValue("_clienteCollectionViaPlan", GetType(CysaTo.CollectionClasses.ClienteCollection)), CysaTo.CollectionClasses.ClienteCollection)
			_alwaysFetchClienteCollectionViaPlan = info.GetBoolean("_alwaysFetchClienteCollectionViaPlan")
			_alreadyFetchedClienteCollectionViaPlan = info.GetBoolean("_alreadyFetchedClienteCollectionViaPlan")
			_clienteCollectionViaApunte = CType(info.GetValue("_clienteCollectionViaApunte", GetType(CysaTo.CollectionClasses.ClienteCollection)), CysaTo.CollectionClasses.ClienteCollection)
			_alwaysFetchClienteCollectionViaApunte = info.GetBoolean("_alwaysFetchClienteCollectionViaApunte")
			_alreadyFetchedClienteCollectionViaApunte = info.GetBoolean("_alreadyFetchedClienteCollectionViaApunte")
			' The Entidad collection through Apunte is restored here, and again at the
			' trailing-underscore key below.
			_entidadCollectionViaApunte = CType(info.GetValue("_entidadCollectionViaApunte", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			_alwaysFetchEntidadCollectionViaApunte = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte")
			_alreadyFetchedEntidadCollectionViaApunte = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte")
			_entidadCollectionViaPlan = CType(info.GetValue("_entidadCollectionViaPlan", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			_alwaysFetchEntidadCollectionViaPlan = info.GetBoolean("_alwaysFetchEntidadCollectionViaPlan")
			_alreadyFetchedEntidadCollectionViaPlan = info.GetBoolean("_alreadyFetchedEntidadCollectionViaPlan")
			' The trailing underscore is part of the key and field name and keeps this
			' Entidad-through-Apunte collection apart from the one at
			' "_entidadCollectionViaApunte". Dropping it would read the other field's data or fail
			' on a missing key.
			_entidadCollectionViaApunte_ = CType(info.GetValue("_entidadCollectionViaApunte_", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			_alwaysFetchEntidadCollectionViaApunte_ = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte_")
			_alreadyFetchedEntidadCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte_")
			_entidadTipoCollectionViaEntidad = CType(info.GetValue("_entidadTipoCollectionViaEntidad", GetType(CysaTo.CollectionClasses.EntidadTipoCollection)), CysaTo.CollectionClasses.EntidadTipoCollection)
			_alwaysFetchEntidadTipoCollectionViaEntidad = info.GetBoolean("_alwaysFetchEntidadTipoCollectionViaEntidad")
			_alreadyFetchedEntidadTipoCollectionViaEntidad = info.GetBoolean("_alreadyFetchedEntidadTipoCollectionViaEntidad")
			_grupoEmpresaCollectionViaGrupoEmpresaEmpresa = CType(info.GetValue("_grupoEmpresaCollectionViaGrupoEmpresaEmpresa", GetType(CysaTo.CollectionClasses.GrupoEmpresaCollection)), CysaTo.CollectionClasses.GrupoEmpresaCollection)
			_alwaysFetchGrupoEmpresaCollectionViaGrupoEmpresaEmpresa = info.GetBoolean("_alwaysFetchGrupoEmpresaCollectionViaGrupoEmpresaEmpresa")
			_alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa = info.GetBoolean("_alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa")
			' Importacion collections are restored for three intermediate paths (Apunte,
			' Proveedor, Cliente), each with separate flags.
			_importacionCollectionViaApunte = CType(info.GetValue("_importacionCollectionViaApunte", GetType(CysaTo.CollectionClasses.ImportacionCollection)), CysaTo.CollectionClasses.ImportacionCollection)
			_alwaysFetchImportacionCollectionViaApunte = info.GetBoolean("_alwaysFetchImportacionCollectionViaApunte")
			_alreadyFetchedImportacionCollectionViaApunte = info.GetBoolean("_alreadyFetchedImportacionCollectionViaApunte")
			_importacionCollectionViaProveedor = CType(info.GetValue("_importacionCollectionViaProveedor", GetType(CysaTo.CollectionClasses.ImportacionCollection)), CysaTo.CollectionClasses.ImportacionCollection)
			_alwaysFetchImportacionCollectionViaProveedor = info.GetBoolean("_alwaysFetchImportacionCollectionViaProveedor")
			_alreadyFetchedImportacionCollectionViaProveedor = info.GetBoolean("_alreadyFetchedImportacionCollectionViaProveedor")
			_importacionCollectionViaCliente = CType(info.GetValue("_importacionCollectionViaCliente", GetType(CysaTo.CollectionClasses.ImportacionCollection)), CysaTo.CollectionClasses.ImportacionCollection)
			_alwaysFetchImportacionCollectionViaCliente = info.GetBoolean("_alwaysFetchImportacionCollectionViaCliente")
			_alreadyFetchedImportacionCollectionViaCliente = info.GetBoolean("_alreadyFetchedImportacionCollectionViaCliente")
			_importacionAplicacionCollectionViaImportacion = CType(info.GetValue("_importacionAplicacionCollectionViaImportacion", GetType(CysaTo.CollectionClasses.ImportacionAplicacionCollection)), CysaTo.CollectionClasses.ImportacionAplicacionCollection)
			_alwaysFetchImportacionAplicacionCollectionViaImportacion = info.GetBoolean("_alwaysFetchImportacionAplicacionCollectionViaImportacion")
			_alreadyFetchedImportacionAplicacionCollectionViaImportacion = info.GetBoolean("_alreadyFetchedImportacionAplicacionCollectionViaImportacion")
			_planCollectionViaApunte = CType(info.GetValue("_planCollectionViaApunte", GetType(CysaTo.CollectionClasses.PlanCollection)), CysaTo.CollectionClasses.PlanCollection)
			_alwaysFetchPlanCollectionViaApunte = info.GetBoolean("_alwaysFetchPlanCollectionViaApunte")
			_alreadyFetchedPlanCollectionViaApunte = info.GetBoolean("_alreadyFetchedPlanCollectionViaApunte")
			_planFrecuenciaTipoCollectionViaPlan = CType(info.GetValue("_planFrecuenciaTipoCollectionViaPlan", GetType(CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection)), CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection)
			_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = info.GetBoolean("_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan")
			_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = info.GetBoolean("_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan")
			_proveedorCollectionViaPlan = CType(info.GetValue("_proveedorCollectionViaPlan", GetType(CysaTo.CollectionClasses.ProveedorCollection)), CysaTo.CollectionClasses.ProveedorCollection)
			_alwaysFetchProveedorCollectionViaPlan = info.GetBoolean("_alwaysFetchProveedorCollectionViaPlan")
			_alreadyFetchedProveedorCollectionViaPlan = info.GetBoolean("_alreadyFetchedProveedorCollectionViaPlan")
			_proveedorCollectionViaApunte = CType(info.GetValue("_proveedorCollectionViaApunte", GetType(CysaTo.CollectionClasses.ProveedorCollection)), CysaTo.CollectionClasses.ProveedorCollection)
			_alwaysFetchProveedorCollectionViaApunte = info.GetBoolean("_alwaysFetchProveedorCollectionViaApunte")
			_alreadyFetchedProveedorCollectionViaApunte = info.GetBoolean("_alreadyFetchedProveedorCollectionViaApunte")
			' Usuario collections are restored for the ChangeLog, EmpresaUsuario and Importacion
			' paths. Each follows the same three-key layout.
			_usuarioCollectionViaChangeLog = CType(info.GetValue("_usuarioCollectionViaChangeLog", GetType(CysaTo.CollectionClasses.UsuarioCollection)), CysaTo.CollectionClasses.UsuarioCollection)
			_alwaysFetchUsuarioCollectionViaChangeLog = info.GetBoolean("_alwaysFetchUsuarioCollectionViaChangeLog")
			_alreadyFetchedUsuarioCollectionViaChangeLog = info.GetBoolean("_alreadyFetchedUsuarioCollectionViaChangeLog")
			_usuarioCollectionViaEmpresaUsuario = CType(info.GetValue("_usuarioCollectionViaEmpresaUsuario", GetType(CysaTo.CollectionClasses.UsuarioCollection)), CysaTo.CollectionClasses.UsuarioCollection)
			_alwaysFetchUsuarioCollectionViaEmpresaUsuario = info.GetBoolean("_alwaysFetchUsuarioCollectionViaEmpresaUsuario")
			_alreadyFetchedUsuarioCollectionViaEmpresaUsuario = info.GetBoolean("_alreadyFetchedUsuarioCollectionViaEmpresaUsuario")
			_usuarioCollectionViaImportacion = CType(info.GetValue("_usuarioCollectionViaImportacion", GetType(CysaTo.CollectionClasses.UsuarioCollection)), CysaTo.CollectionClasses.UsuarioCollection)
			_alwaysFetchUsuarioCollectionViaImportacion = info.GetBoolean("_alwaysFetchUsuarioCollectionViaImportacion")
			_alreadyFetchedUsuarioCollectionViaImportacion = info.GetBoolean("_alreadyFetchedUsuarioCollectionViaImportacion")
			' Assigning this WithEvents field during deserialization attaches any Handles-bound
			' handlers to the restored collection.
			_usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa = CType(info.GetValue("_usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa", GetType(CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterCollection)), CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterCollection)
			_alwaysFetchUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa = info.GetBoolean("_alwaysFetchUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa")
			_alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa = info.GetBoolean("_alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa")
			' Called only after every relation field has been assigned, so the base fixup sees the
			' fully restored state. It passes the project's field info provider and persistence
			' info provider instances to the base class.
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())

		End Sub
		
#End Region
		
		''' <summary> Performs the desync setup when an FK field has been changed. </summary>
		''' <param name="fieldIndex">The fieldIndex.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex as Integer)
			' The integer index is cast to the entity's field index enum, so the value is handled
			' as an EmpresaFieldIndex member.
			Dim toCheck As EmpresaFieldIndex = CType(fieldIndex, EmpresaFieldIndex)
			' The override adds no per-field work of its own, so every FK field change in this
			' entity gets only the base class's desync handling.
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub
		
		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		''' <returns>Inheritance info provider instance of the project this entity instance is located in</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			' Returns whatever InheritanceInfoProviderSingleton.GetInstance yields, without using
			' any instance state. Every EmpresaEntity therefore reports the same provider.
			return InheritanceInfoProviderSingleton.GetInstance()
		End Function	
		
	End Class
End Namespace
