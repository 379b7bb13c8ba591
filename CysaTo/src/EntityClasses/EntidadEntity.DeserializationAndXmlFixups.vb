' Rebuilds an EntidadEntity (an LLBLGen Pro entity) from binary serialization data and keeps its
' lazy-load bookkeeping consistent when it is restored, read from XML, or has a foreign key
' changed. Each related collection or single entity has a pair of flags: an "always fetch" flag
' and an "already fetched" flag. The deserialization constructor restores every field and flag
' pair, re-attaches save handlers to the restored single related entities, and then calls the base
' fixup step last. PerformDesyncSetupFKFieldChange and PostReadXmlFixups change only the "already
' fetched" flags and the sync state. They leave the restored collections themselves untouched.
Option Strict Off
Option Explicit On

Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

Namespace EntityClasses
	Partial Public Class EntidadEntity
		Inherits CommonEntityBase

		''' <summary> Private constructor for deserialization.</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The base constructor runs first and restores the inherited entity state. The lines
			' below only fill in the relation fields that this class declares.
			MyBase.New(info, context)
			' Each relation is restored as three values: the collection, its "always fetch" flag
			' and its "already fetched" flag. SerializationInfo.GetValue and GetBoolean throw a
			' SerializationException when a key is absent, so each key string must match the name
			' used when the object was serialized.
			_alarmaEntidad = CType(info.GetValue("_alarmaEntidad", GetType(AlarmaEntidadCollection)), AlarmaEntidadCollection)
			_alwaysFetchAlarmaEntidad = info.GetBoolean("_alwaysFetchAlarmaEntidad")
			_alreadyFetchedAlarmaEntidad = info.GetBoolean("_alreadyFetchedAlarmaEntidad")
			' _apunte_ and _apunte are both ApunteCollection instances stored under different
			' keys. The trailing underscore is the only difference, so swapping these keys would
			' silently exchange the two relations.
			_apunte_ = CType(info.GetValue("_apunte_", GetType(ApunteCollection)), ApunteCollection)
			_alwaysFetchApunte_ = info.GetBoolean("_alwaysFetchApunte_")
			_alreadyFetchedApunte_ = info.GetBoolean("_alreadyFetchedApunte_")
			_apunte = CType(info.GetValue("_apunte", GetType(ApunteCollection)), ApunteCollection)
			_alwaysFetchApunte = info.GetBoolean("_alwaysFetchApunte")
			_alreadyFetchedApunte = info.GetBoolean("_alreadyFetchedApunte")
			_plan = CType(info.GetValue("_plan", GetType(PlanCollection)), PlanCollection)
			_alwaysFetchPlan = info.GetBoolean("_alwaysFetchPlan")
			_alreadyFetchedPlan = info.GetBoolean("_alreadyFetchedPlan")
			_usuarioCamposEntidadBancoMasterEntidad = CType(info.GetValue("_usuarioCamposEntidadBancoMasterEntidad", GetType(UsuarioCamposEntidadBancoMasterEntidadCollection)), UsuarioCamposEntidadBancoMasterEntidadCollection)
			_alwaysFetchUsuarioCamposEntidadBancoMasterEntidad = info.GetBoolean("_alwaysFetchUsuarioCamposEntidadBancoMasterEntidad")
			_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad = info.GetBoolean("_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad")
			_usuarioCamposEntidadCajaMasterEntidad = CType(info.GetValue("_usuarioCamposEntidadCajaMasterEntidad", GetType(UsuarioCamposEntidadCajaMasterEntidadCollection)), UsuarioCamposEntidadCajaMasterEntidadCollection)
			_alwaysFetchUsuarioCamposEntidadCajaMasterEntidad = info.GetBoolean("_alwaysFetchUsuarioCamposEntidadCajaMasterEntidad")
			_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad = info.GetBoolean("_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad")
			' From here on, the relations named "...Via..." follow the same three-value pattern.
			' Keys that differ only by a trailing underscore, such as
			' _apunteEstatusCollectionViaApunte and _apunteEstatusCollectionViaApunte_, are
			' distinct relations and must stay paired with their own fields.
			_alarmaCollectionViaAlarmaEntidad = CType(info.GetValue("_alarmaCollectionViaAlarmaEntidad", GetType(AlarmaCollection)), AlarmaCollection)
			_alwaysFetchAlarmaCollectionViaAlarmaEntidad = info.GetBoolean("_alwaysFetchAlarmaCollectionViaAlarmaEntidad")
			_alreadyFetchedAlarmaCollectionViaAlarmaEntidad = info.GetBoolean("_alreadyFetchedAlarmaCollectionViaAlarmaEntidad")
			_apunteEstatusCollectionViaApunte = CType(info.GetValue("_apunteEstatusCollectionViaApunte", GetType(ApunteEstatusCollection)), ApunteEstatusCollection)
			_alwaysFetchApunteEstatusCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteEstatusCollectionViaApunte")
			_alreadyFetchedApunteEstatusCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteEstatusCollectionViaApunte")
			_apunteEstatusCollectionViaApunte_ = CType(info.GetValue("_apunteEstatusCollectionViaApunte_", GetType(ApunteEstatusCollection)), ApunteEstatusCollection)
			_alwaysFetchApunteEstatusCollectionViaApunte_ = info.GetBoolean("_alwaysFetchApunteEstatusCollectionViaApunte_")
			_alreadyFetchedApunteEstatusCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedApunteEstatusCollectionViaApunte_")
			_apunteTipoCollectionViaApunte_ = CType(info.GetValue("_apunteTipoCollectionViaApunte_", GetType(ApunteTipoCollection)), ApunteTipoCollection)
			_alwaysFetchApunteTipoCollectionViaApunte_ = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaApunte_")
			_alreadyFetchedApunteTipoCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaApunte_")
			_apunteTipoCollectionViaPlan = CType(info.GetValue("_apunteTipoCollectionViaPlan", GetType(ApunteTipoCollection)), ApunteTipoCollection)
			_alwaysFetchApunteTipoCollectionViaPlan = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaPlan")
			_alreadyFetchedApunteTipoCollectionViaPlan = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaPlan")
			_apunteTipoCollectionViaApunte = CType(info.GetValue("_apunteTipoCollectionViaApunte", GetType(ApunteTipoCollection)), ApunteTipoCollection)
			_alwaysFetchApunteTipoCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaApunte")
			_alreadyFetchedApunteTipoCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaApunte")
			_clienteCollectionViaApunte = CType(info.GetValue("_clienteCollectionViaApunte", GetType(ClienteCollection)), ClienteCollection)
			_alwaysFetchClienteCollectionViaApunte = info.GetBoolean("_alwaysFetchClienteCollectionViaApunte")
			_alreadyFetchedClienteCollectionViaApunte = info.GetBoolean("_alreadyFetchedClienteCollectionViaApunte")
			_clienteCollectionViaPlan = CType(info.GetValue("_clienteCollectionViaPlan", GetType(ClienteCollection)), ClienteCollection)
			_alwaysFetchClienteCollectionViaPlan = info.GetBoolean("_alwaysFetchClienteCollectionViaPlan")
			_alreadyFetchedClienteCollectionViaPlan = info.GetBoolean("_alreadyFetchedClienteCollectionViaPlan")
			_clienteCollectionViaApunte_ = CType(info.GetValue("_clienteCollectionViaApunte_", GetType(ClienteCollection)), ClienteCollection)
			_alwaysFetchClienteCollectionViaApunte_ = info.GetBoolean("_alwaysFetchClienteCollectionViaApunte_")
			_alreadyFetchedClienteCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedClienteCollectionViaApunte_")
			_empresaCollectionViaPlan = CType(info.GetValue("_empresaCollectionViaPlan", GetType(EmpresaCollection)), EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaPlan = info.GetBoolean("_alwaysFetchEmpresaCollectionViaPlan")
			_alreadyFetchedEmpresaCollectionViaPlan = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaPlan")
			_empresaCollectionViaApunte = CType(info.GetValue("_empresaCollectionViaApunte", GetType(EmpresaCollection)), EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaApunte = info.GetBoolean("_alwaysFetchEmpresaCollectionViaApunte")
			_alreadyFetchedEmpresaCollectionViaApunte = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaApunte")
			_empresaCollectionViaApunte_ = CType(info.GetValue("_empresaCollectionViaApunte_", GetType(EmpresaCollection)), EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaApunte_ = info.GetBoolean("_alwaysFetchEmpresaCollectionViaApunte_")
			_alreadyFetchedEmpresaCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaApunte_")
			_importacionCollectionViaApunte = CType(info.GetValue("_importacionCollectionViaApunte", GetType(ImportacionCollection)), ImportacionCollection)
			_alwaysFetchImportacionCollectionViaApunte = info.GetBoolean("_alwaysFetchImportacionCollectionViaApunte")
			_alreadyFetchedImportacionCollectionViaApunte = info.GetBoolean("_alreadyFetchedImportacionCollectionViaApunte")
			_importacionCollectionViaApunte_ = CType(info.GetValue("_importacionCollectionViaApunte_", GetType(ImportacionCollection)), ImportacionCollection)
			_alwaysFetchImportacionCollectionViaApunte_ = info.GetBoolean("_alwaysFetchImportacionCollectionViaApunte_")
			_alreadyFetchedImportacionCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedImportacionCollectionViaApunte_")
			_planCollectionViaApunte_ = CType(info.GetValue("_planCollectionViaApunte_", GetType(PlanCollection)), PlanCollection)
			_alwaysFetchPlanCollectionViaApunte_ = info.GetBoolean("_alwaysFetchPlanCollectionViaApunte_")
			_alreadyFetchedPlanCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedPlanCollectionViaApunte_")
			_planCollectionViaApunte = CType(info.GetValue("_planCollectionViaApunte", GetType(PlanCollection)), PlanCollection)
			_alwaysFetchPlanCollectionViaApunte = info.GetBoolean("_alwaysFetchPlanCollectionViaApunte")
			_alreadyFetchedPlanCollectionViaApunte = info.GetBoolean("_alreadyFetchedPlanCollectionViaApunte")
			_planFrecuenciaTipoCollectionViaPlan = CType(info.GetValue("_planFrecuenciaTipoCollectionViaPlan", GetType(PlanFrecuenciaTipoCollection)), PlanFrecuenciaTipoCollection)
			_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = info.GetBoolean("_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan")
			_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = info.GetBoolean("_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan")
			_proveedorCollectionViaPlan = CType(info.GetValue("_proveedorCollectionViaPlan", GetType(ProveedorCollection)), ProveedorCollection)
			_alwaysFetchProveedorCollectionViaPlan = info.GetBoolean("_alwaysFetchProveedorCollectionViaPlan")
			_alreadyFetchedProveedorCollectionViaPlan = info.GetBoolean("_alreadyFetchedProveedorCollectionViaPlan")
			_proveedorCollectionViaApunte = CType(info.GetValue("_proveedorCollectionViaApunte", GetType(ProveedorCollection)), ProveedorCollection)
			_alwaysFetchProveedorCollectionViaApunte = info.GetBoolean("_alwaysFetchProveedorCollectionViaApunte")
			_alreadyFetchedProveedorCollectionViaApunte = info.GetBoolean("_alreadyFetchedProveedorCollectionViaApunte")
			_proveedorCollectionViaApunte_ = CType(info.GetValue("_proveedorCollectionViaApunte_", GetType(ProveedorCollection)), ProveedorCollection)
			_alwaysFetchProveedorCollectionViaApunte_ = info.GetBoolean("_alwaysFetchProveedorCollectionViaApunte_")
			_alreadyFetchedProveedorCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedProveedorCollectionViaApunte_")
			' These keys are long but still follow the field-name convention. Renaming either the
			' field or the key string on only one side breaks deserialization of existing data.
			_usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad = CType(info.GetValue("_usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad", GetType(UsuarioCamposEntidadBancoMasterCollection)), UsuarioCamposEntidadBancoMasterCollection)
			_alwaysFetchUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad = info.GetBoolean("_alwaysFetchUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad")
			_alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad = info.GetBoolean("_alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad")
			_usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad = CType(info.GetValue("_usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad", GetType(UsuarioCamposEntidadCajaMasterCollection)), UsuarioCamposEntidadCajaMasterCollection)
			_alwaysFetchUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad = info.GetBoolean("_alwaysFetchUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad")
			_alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad = info.GetBoolean("_alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad")
			' Single related entities come after the collections. They may legitimately be Nothing
			' when the relation was never set or loaded before serialization.
			_empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			' The AfterSave subscription is attached in code here rather than read from the data,
			' so it has to be re-created on every restore. The Nothing check keeps AddHandler from
			' raising a NullReferenceException when Empresa was not set.
			If Not _empresa Is Nothing Then
				AddHandler _empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			' Besides the two fetch flags, each single related entity also restores its "returns
			' new if not found" setting. All three are read even when _empresa itself is Nothing.
			_empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			_alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			_alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")
			' The same pattern applies as for Empresa: restore the reference, re-attach
			' OnEntityAfterSave only when it is present, then read its three flags.
			_entidadTipo = CType(info.GetValue("_entidadTipo", GetType(EntidadTipoEntity)), EntidadTipoEntity)
			If Not _entidadTipo Is Nothing Then
				AddHandler _entidadTipo.AfterSave, AddressOf OnEntityAfterSave
			End If
			_entidadTipoReturnsNewIfNotFound = info.GetBoolean("_entidadTipoReturnsNewIfNotFound")
			_alwaysFetchEntidadTipo = info.GetBoolean("_alwaysFetchEntidadTipo")
			_alreadyFetchedEntidadTipo = info.GetBoolean("_alreadyFetchedEntidadTipo")
			' The base fixup is called only after every field above has been assigned, so it sees
			' the fully restored relations. It receives the project's field-info and
			' persistence-info singleton providers.
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary> Performs the desync setup when an FK field has been changed.</summary>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' Field indexes 1 and 2 are the foreign-key fields tied to Empresa and EntidadTipo
			' respectively. Any other index has no relation handled in this class and goes to the
			' base implementation.
			Select Case fieldIndex
				Case 1
					' Changing field 1 first detaches the current Empresa sync and then clears
					' _alreadyFetchedEmpresa. As a result, a previously loaded Empresa is no
					' longer marked as fetched once the key points elsewhere. The desync call must
					' happen before the flag reset so both steps apply to the old reference.
					DesetupSyncEmpresa(True, False)
					_alreadyFetchedEmpresa = False
				Case 2
					' This handles field 2 symmetrically with field 1, but for EntidadTipo. The
					' two cases are independent, so changing one key leaves the other relation's
					' flags untouched.
					DesetupSyncEntidadTipo(True, False)
					_alreadyFetchedEntidadTipo = False
				Case Else
					' Unrecognised indexes are passed up so that base-class foreign-key handling
					' still runs. Dropping this branch would make other FK changes skip any desync
					' work.
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary> Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			' This returns the shared project-wide singleton instead of creating a new provider
			' per entity, so every entity in the project sees the same inheritance metadata.
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary> Will perform post-ReadXml actions.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After XML reading, the "already fetched" flags are not taken from the XML. They are
			' recomputed from what was actually loaded: a collection with at least one element
			' counts as fetched, and an empty one does not. For example, XML carrying 3
			' AlarmaEntidad rows gives Count 3, so the flag is True, while 0 rows gives False.
			' Each collection must be non-Nothing here, because calling Count on Nothing would
			' throw.
			_alreadyFetchedAlarmaEntidad = (_alarmaEntidad.Count > 0)
			_alreadyFetchedApunte_ = (_apunte_.Count > 0)
			_alreadyFetchedApunte = (_apunte.Count > 0)
			_alreadyFetchedPlan = (_plan.Count > 0)
			_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad = (_usuarioCamposEntidadBancoMasterEntidad.Count > 0)
			_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad = (_usuarioCamposEntidadCajaMasterEntidad.Count > 0)
			' The "...Via..." collections use the same Count > 0 rule. An intermediate relation
			' that was read as empty therefore stays unfetched even if the XML had listed it.
			_alreadyFetchedAlarmaCollectionViaAlarmaEntidad = (_alarmaCollectionViaAlarmaEntidad.Count > 0)
			_alreadyFetchedApunteEstatusCollectionViaApunte = (_apunteEstatusCollectionViaApunte.Count > 0)
			_alreadyFetchedApunteEstatusCollectionViaApunte_ = (_apunteEstatusCollectionViaApunte_.Count > 0)
			_alreadyFetchedApunteTipoCollectionViaApunte_ = (_apunteTipoCollectionViaApunte_.Count > 0)
			_alreadyFetchedApunteTipoCollectionViaPlan = (_apunteTipoCollectionViaPlan.Count > 0)
			_alreadyFetchedApunteTipoCollectionViaApunte = (_apunteTipoCollectionViaApunte.Count > 0)
			_alreadyFetchedClienteCollectionViaApunte = (_clienteCollectionViaApunte.Count > 0)
			_alreadyFetchedClienteCollectionViaPlan = (_clienteCollectionViaPlan.Count > 0)
			_alreadyFetchedClienteCollectionViaApunte_ = (_clienteCollectionViaApunte_.Count > 0)
			_alreadyFetchedEmpresaCollectionViaPlan = (_empresaCollectionViaPlan.Count > 0)
			_alreadyFetchedEmpresaCollectionViaApunte = (_empresaCollectionViaApunte.Count > 0)
			_alreadyFetchedEmpresaCollectionViaApunte_ = (_empresaCollectionViaApunte_.Count > 0)
			_alreadyFetchedImportacionCollectionViaApunte = (_importacionCollectionViaApunte.Count > 0)
			_alreadyFetchedImportacionCollectionViaApunte_ = (_importacionCollectionViaApunte_.Count > 0)
			_alreadyFetchedPlanCollectionViaApunte_ = (_planCollectionViaApunte_.Count > 0)
			_alreadyFetchedPlanCollectionViaApunte = (_planCollectionViaApunte.Count > 0)
			_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = (_planFrecuenciaTipoCollectionViaPlan.Count > 0)
			_alreadyFetchedProveedorCollectionViaPlan = (_proveedorCollectionViaPlan.Count > 0)
			_alreadyFetchedProveedorCollectionViaApunte = (_proveedorCollectionViaApunte.Count > 0)
			_alreadyFetchedProveedorCollectionViaApunte_ = (_proveedorCollectionViaApunte_.Count > 0)
			' The rule is the same for the long UsuarioCamposEntidad relation names. Each flag is
			' computed only from its own collection, so the order of these assignments does not
			' matter.
			_alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad = (_usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad.Count > 0)
			_alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad = (_usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad.Count > 0)
			' Single related entities count as fetched only when the reference is non-Nothing.
			' Unlike the collections, there is no Count to inspect, so presence alone decides the
			' flag.
			_alreadyFetchedEmpresa = Not (_empresa Is Nothing)
			_alreadyFetchedEntidadTipo = Not (_entidadTipo Is Nothing)
		End Sub

		''' <summary> Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection

			' The instance method simply forwards to the shared GetRelationsForField, so relation
			' lookups by field name give the same result whether they are called through an
			' instance or statically.
			Return EntidadEntity.GetRelationsForField(fieldName)

		End Function

	End Class
End Namespace
