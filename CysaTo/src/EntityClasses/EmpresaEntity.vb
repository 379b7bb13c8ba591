' Holds the per-instance state of a serializable entity that derives from CommonEntityBase. It
' keeps one collection field for each related entity set, and each collection is paired with two
' Boolean flags. Two Shared dictionaries of string properties sit alongside them. The collections
' are declared WithEvents, so handlers attached with Handles clauses follow whichever collection
' object is currently assigned. Each collection and its flags are linked only by a shared name
' stem, so renaming one member of a trio means renaming all three by hand.
Imports CysaTo.HelperClasses
Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	' __LLBLGENPRO_USER_CODE_REGION_START AdditionalNamespaces
	' __LLBLGENPRO_USER_CODE_REGION_END
	''' <summary>
	''' Entity class which represents the entity 'Empresa'. <br/><br/>
	''' </summary>
	<System.Serializable()> _
	Partial Public Class EmpresaEntity
		Inherits CommonEntityBase
		' __LLBLGENPRO_USER_CODE_REGION_START PrivateMembers
		' __LLBLGENPRO_USER_CODE_REGION_END
#Region "Class Member Declarations"
		''' <summary>
		''' Like every collection field below, this starts as Nothing on a new instance. Because it
		''' is WithEvents, assigning a different collection detaches handlers declared with Handles
		''' from the old object and attaches them to the new one.
		''' </summary>
		Private WithEvents _alarma As CysaTo.CollectionClasses.AlarmaCollection
		''' <summary>
		''' In VB both names before As Boolean get that type, so each line of this shape declares
		''' two Boolean fields. Both start False, so every relation begins in the (False, False)
		''' state out of the four possible combinations when an instance is created.
		''' </summary>
		Private _alwaysFetchAlarma, _alreadyFetchedAlarma As Boolean
		Private WithEvents _apunte As CysaTo.CollectionClasses.ApunteCollection
		Private _alwaysFetchApunte, _alreadyFetchedApunte As Boolean
		Private WithEvents _changeLog As CysaTo.CollectionClasses.ChangeLogCollection
		Private _alwaysFetchChangeLog, _alreadyFetchedChangeLog As Boolean
		Private WithEvents _cliente As CysaTo.CollectionClasses.ClienteCollection
		Private _alwaysFetchCliente, _alreadyFetchedCliente As Boolean
		Private WithEvents _conceptoGrupo As CysaTo.CollectionClasses.ConceptoGrupoCollection
		Private _alwaysFetchConceptoGrupo, _alreadyFetchedConceptoGrupo As Boolean
		Private WithEvents _diaNoLaborableMaster As CysaTo.CollectionClasses.DiaNoLaborableMasterCollection
		Private _alwaysFetchDiaNoLaborableMaster, _alreadyFetchedDiaNoLaborableMaster As Boolean
		Private WithEvents _empresaUsuario As CysaTo.CollectionClasses.EmpresaUsuarioCollection
		Private _alwaysFetchEmpresaUsuario, _alreadyFetchedEmpresaUsuario As Boolean
		Private WithEvents _entidad As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidad, _alreadyFetchedEntidad As Boolean
		Private WithEvents _grupoEmpresaEmpresa As CysaTo.CollectionClasses.GrupoEmpresaEmpresaCollection
		Private _alwaysFetchGrupoEmpresaEmpresa, _alreadyFetchedGrupoEmpresaEmpresa As Boolean
		Private WithEvents _importacion As CysaTo.CollectionClasses.ImportacionCollection
		Private _alwaysFetchImportacion, _alreadyFetchedImportacion As Boolean
		Private WithEvents _plan As CysaTo.CollectionClasses.PlanCollection
		Private _alwaysFetchPlan, _alreadyFetchedPlan As Boolean
		Private WithEvents _proveedor As CysaTo.CollectionClasses.ProveedorCollection
		Private _alwaysFetchProveedor, _alreadyFetchedProveedor As Boolean
		Private WithEvents _usuarioCamposClienteMaster As CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection
		Private _alwaysFetchUsuarioCamposClienteMaster, _alreadyFetchedUsuarioCamposClienteMaster As Boolean
		Private WithEvents _usuarioCamposEmpresaMasterEmpresa As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection
		Private _alwaysFetchUsuarioCamposEmpresaMasterEmpresa, _alreadyFetchedUsuarioCamposEmpresaMasterEmpresa As Boolean
		Private WithEvents _usuarioCamposEntidadBancoMaster As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection
		Private _alwaysFetchUsuarioCamposEntidadBancoMaster, _alreadyFetchedUsuarioCamposEntidadBancoMaster As Boolean
		Private WithEvents _usuarioCamposEntidadCajaMaster As CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection
		Private _alwaysFetchUsuarioCamposEntidadCajaMaster, _alreadyFetchedUsuarioCamposEntidadCajaMaster As Boolean
		Private WithEvents _usuarioCamposProveedorMaster As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection
		Private _alwaysFetchUsuarioCamposProveedorMaster, _alreadyFetchedUsuarioCamposProveedorMaster As Boolean
		''' <summary>
		''' From here to the end of the collection fields, names end in Via plus another entity
		''' name. There are 42 collection fields in all: 17 above this line and 25 from here on.
		''' </summary>
		Private WithEvents _alarmaIconCollectionViaAlarma As CysaTo.CollectionClasses.AlarmaIconCollection
		Private _alwaysFetchAlarmaIconCollectionViaAlarma, _alreadyFetchedAlarmaIconCollectionViaAlarma As Boolean
		Private WithEvents _alarmaTipoCollectionViaAlarma As CysaTo.CollectionClasses.AlarmaTipoCollection
		Private _alwaysFetchAlarmaTipoCollectionViaAlarma, _alreadyFetchedAlarmaTipoCollectionViaAlarma As Boolean
		Private WithEvents _apunteEstatusCollectionViaApunte As CysaTo.CollectionClasses.ApunteEstatusCollection
		Private _alwaysFetchApunteEstatusCollectionViaApunte, _alreadyFetchedApunteEstatusCollectionViaApunte As Boolean
		Private WithEvents _apunteTipoCollectionViaApunte As CysaTo.CollectionClasses.ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaApunte, _alreadyFetchedApunteTipoCollectionViaApunte As Boolean
		''' <summary>
		''' This has the same element type as the previous field but is a separate field with its
		''' own flags, so the two ApunteTipoCollection sets never share one object. The same holds
		''' for the repeated Cliente, Entidad, Importacion, Proveedor and Usuario collection types
		''' below.
		''' </summary>
		Private WithEvents _apunteTipoCollectionViaPlan As CysaTo.CollectionClasses.ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaPlan, _alreadyFetchedApunteTipoCollectionViaPlan As Boolean
		Private WithEvents _changeLogAccionTipoCollectionViaChangeLog As CysaTo.CollectionClasses.ChangeLogAccionTipoCollection
		Private _alwaysFetchChangeLogAccionTipoCollectionViaChangeLog, _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog As Boolean
		Private WithEvents _changeLogAreaCollectionViaChangeLog As CysaTo.CollectionClasses.ChangeLogAreaCollection
		Private _alwaysFetchChangeLogAreaCollectionViaChangeLog, _alreadyFetchedChangeLogAreaCollectionViaChangeLog As Boolean
		Private WithEvents _clienteCollectionViaPlan As CysaTo.CollectionClasses.ClienteCollection
		Private _alwaysFetchClienteCollectionViaPlan, _alreadyFetchedClienteCollectionViaPlan As Boolean
		Private WithEvents _clienteCollectionViaApunte As CysaTo.CollectionClasses.ClienteCollection
		Private _alwaysFetchClienteCollectionViaApunte, _alreadyFetchedClienteCollectionViaApunte As Boolean
		Private WithEvents _entidadCollectionViaApunte As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte, _alreadyFetchedEntidadCollectionViaApunte As Boolean
		Private WithEvents _entidadCollectionViaPlan As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaPlan, _alreadyFetchedEntidadCollectionViaPlan As Boolean
		''' <summary>
		''' VB identifiers ignore case, so a name that differed from _entidadCollectionViaApunte
		''' only in letter case would clash with it. The trailing underscore is what keeps this
		''' third EntidadCollection field distinct, and its flags carry the same underscore.
		''' </summary>
		Private WithEvents _entidadCollectionViaApunte_ As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte_, _alreadyFetchedEntidadCollectionViaApunte_ As Boolean
		Private WithEvents _entidadTipoCollectionViaEntidad As CysaTo.CollectionClasses.EntidadTipoCollection
		Private _alwaysFetchEntidadTipoCollectionViaEntidad, _alreadyFetchedEntidadTipoCollectionViaEntidad As Boolean
		Private WithEvents _grupoEmpresaCollectionViaGrupoEmpresaEmpresa As CysaTo.CollectionClasses.GrupoEmpresaCollection
		Private _alwaysFetchGrupoEmpresaCollectionViaGrupoEmpresaEmpresa, _alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa As Boolean
		Private WithEvents _importacionCollectionViaApunte As CysaTo.CollectionClasses.ImportacionCollection
		Private _alwaysFetchImportacionCollectionViaApunte, _alreadyFetchedImportacionCollectionViaApunte As Boolean
		Private WithEvents _importacionCollectionViaProveedor As CysaTo.CollectionClasses.ImportacionCollection
		Private _alwaysFetchImportacionCollectionViaProveedor, _alreadyFetchedImportacionCollectionViaProveedor As Boolean
		Private WithEvents _importacionCollectionViaCliente As CysaTo.CollectionClasses.ImportacionCollection
		Private _alwaysFetchImportacionCollectionViaCliente, _alreadyFetchedImportacionCollectionViaCliente As Boolean
		Private WithEvents _importacionAplicacionCollectionViaImportacion As CysaTo.CollectionClasses.ImportacionAplicacionCollection
		Private _alwaysFetchImportacionAplicacionCollectionViaImportacion, _alreadyFetchedImportacionAplicacionCollectionViaImportacion As Boolean
		Private WithEvents _planCollectionViaApunte As CysaTo.CollectionClasses.PlanCollection
		Private _alwaysFetchPlanCollectionViaApunte, _alreadyFetchedPlanCollectionViaApunte As Boolean
		Private WithEvents _planFrecuenciaTipoCollectionViaPlan As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
		Private _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan, _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan As Boolean
		Private WithEvents _proveedorCollectionViaPlan As CysaTo.CollectionClasses.ProveedorCollection
		Private _alwaysFetchProveedorCollectionViaPlan, _alreadyFetchedProveedorCollectionViaPlan As Boolean
		Private WithEvents _proveedorCollectionViaApunte As CysaTo.CollectionClasses.ProveedorCollection
		Private _alwaysFetchProveedorCollectionViaApunte, _alreadyFetchedProveedorCollectionViaApunte As Boolean
		Private WithEvents _usuarioCollectionViaChangeLog As CysaTo.CollectionClasses.UsuarioCollection
		Private _alwaysFetchUsuarioCollectionViaChangeLog, _alreadyFetchedUsuarioCollectionViaChangeLog As Boolean
		Private WithEvents _usuarioCollectionViaEmpresaUsuario As CysaTo.CollectionClasses.UsuarioCollection
		Private _alwaysFetchUsuarioCollectionViaEmpresaUsuario, _alreadyFetchedUsuarioCollectionViaEmpresaUsuario As Boolean
		''' <summary>
		''' This is the third UsuarioCollection field, after the ChangeLog and EmpresaUsuario
		''' variants. Each has its own pair of flags, so setting a flag for one of them leaves the
		''' other two untouched.
		''' </summary>
		Private WithEvents _usuarioCollectionViaImportacion As CysaTo.CollectionClasses.UsuarioCollection
		Private _alwaysFetchUsuarioCollectionViaImportacion, _alreadyFetchedUsuarioCollectionViaImportacion As Boolean
		Private _alwaysFetchUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa, _alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa As Boolean
		''' <summary>
		''' Shared, so one dictionary serves every EmpresaEntity instance in the application domain
		''' instead of one per entity. Serialization writes instance fields only, so this value is
		''' not carried inside a serialized entity. It has no initializer and holds Nothing until
		''' some code assigns it.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		''' <summary>
		''' A two-level lookup: an outer string key selects an inner string-to-string dictionary, so
		''' reading a value takes two key lookups, for example outer key "A" and then inner key "B".
		''' Like the dictionary above, it is Shared, has no initializer and starts as Nothing.
		''' </summary>
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

	End Class
End Namespace
