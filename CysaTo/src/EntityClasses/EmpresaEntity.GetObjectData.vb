' Serializes an EmpresaEntity through the ISerializable path by overriding GetObjectData. For each
' of 43 related collections it writes three named entries into the SerializationInfo: the
' collection itself, and the alwaysFetch and alreadyFetched values that go with it. The collection
' entry is Nothing whenever the entity is MarkedForDeletion, but the two flag entries are written
' either way. After all relation entries are added, control passes to the base class, which adds
' its own members to the same SerializationInfo, so every key used here must differ from the keys
' the base writes.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	Partial Public Class EmpresaEntity
		Inherits CommonEntityBase

#Region "Private Member Declarations"
#End Region

		''' <summary> GetObjectData override which is used to serialize member variables and fetch status of prefetch path elements.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			Dim toSerializeSingle As IEntity
			' A single variable holds the value for all 43 relation blocks below, one at a time.
			' Because it is declared as IEntityCollection, each relation field assigned to it is
			' handled through that interface rather than through its concrete collection type.
			Dim toSerialize As IEntityCollection = Nothing
			toSerializeSingle = Nothing
			' Starting from Nothing matters for the first block. When the entity is marked for
			' deletion, the If on the next line does not assign, and this Nothing is the value
			' written under "_alarma".
			toSerialize = Nothing
			' MarkedForDeletion only decides whether the live collection or Nothing is stored. An
			' entity flagged for deletion therefore puts no related rows into the stream under any
			' of the 43 collection keys, while its flag entries are still written.
			If Not MarkedForDeletion Then toSerialize = _alarma
			' CObj makes the call bind to AddValue(String, Object), so the collection is stored as
			' an object graph under "_alarma". SerializationInfo finds values by name, so this key
			' string, not the position of the call, is what a reader must ask for. Reordering the
			' blocks does not change what can be read back.
			info.AddValue("_alarma", CObj(toSerialize))
			' The flag entries ignore MarkedForDeletion. For example, with MarkedForDeletion True
			' and _alreadyFetchedAlarma True, the stream holds "_alarma" = Nothing next to
			' "_alreadyFetchedAlarma" = True. The flag values are kept even though the collection
			' itself is not.
			info.AddValue("_alwaysFetchAlarma", _alwaysFetchAlarma)
			' The flag fields are passed without CObj, so AddValue binds to the overload that
			' matches each field's declared type. The collection entries, by contrast, are always
			' stored as Object.
			info.AddValue("_alreadyFetchedAlarma", _alreadyFetchedAlarma)
			' Each block resets the holding variable before its conditional assignment. Without
			' the reset, a collection from the previous relation could be written under this
			' relation's key whenever the If that follows does not assign. Every block below
			' repeats the same reset, assign and add steps.
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _apunte
			info.AddValue("_apunte", CObj(toSerialize))
			info.AddValue("_alwaysFetchApunte", _alwaysFetchApunte)
			info.AddValue("_alreadyFetchedApunte", _alreadyFetchedApunte)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _changeLog
			info.AddValue("_changeLog", CObj(toSerialize))
			info.AddValue("_alwaysFetchChangeLog", _alwaysFetchChangeLog)
			info.AddValue("_alreadyFetchedChangeLog", _alreadyFetchedChangeLog)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _cliente
			info.AddValue("_cliente", CObj(toSerialize))
			info.AddValue("_alwaysFetchCliente", _alwaysFetchCliente)
			info.AddValue("_alreadyFetchedCliente", _alreadyFetchedCliente)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _conceptoGrupo
			info.AddValue("_conceptoGrupo", CObj(toSerialize))
			info.AddValue("_alwaysFetchConceptoGrupo", _alwaysFetchConceptoGrupo)
			info.AddValue("_alreadyFetchedConceptoGrupo", _alreadyFetchedConceptoGrupo)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _diaNoLaborableMaster
			info.AddValue("_diaNoLaborableMaster", CObj(toSerialize))
			info.AddValue("_alwaysFetchDiaNoLaborableMaster", _alwaysFetchDiaNoLaborableMaster)
			info.AddValue("_alreadyFetchedDiaNoLaborableMaster", _alreadyFetchedDiaNoLaborableMaster)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _empresaUsuario
			info.AddValue("_empresaUsuario", CObj(toSerialize))
			info.AddValue("_alwaysFetchEmpresaUsuario", _alwaysFetchEmpresaUsuario)
			info.AddValue("_alreadyFetchedEmpresaUsuario", _alreadyFetchedEmpresaUsuario)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _entidad
			info.AddValue("_entidad", CObj(toSerialize))
			info.AddValue("_alwaysFetchEntidad", _alwaysFetchEntidad)
			info.AddValue("_alreadyFetchedEntidad", _alreadyFetchedEntidad)
			toSerialize = Nothing
			' Key strings are written out literally and match their field names character for
			' character. Renaming a field does not change its key unless the string in both
			' AddValue calls is edited as well.
			If Not MarkedForDeletion Then toSerialize = _grupoEmpresaEmpresa
			info.AddValue("_grupoEmpresaEmpresa", CObj(toSerialize))
			info.AddValue("_alwaysFetchGrupoEmpresaEmpresa", _alwaysFetchGrupoEmpresaEmpresa)
			info.AddValue("_alreadyFetchedGrupoEmpresaEmpresa", _alreadyFetchedGrupoEmpresaEmpresa)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _importacion
			info.AddValue("_importacion", CObj(toSerialize))
			info.AddValue("_alwaysFetchImportacion", _alwaysFetchImportacion)
			info.AddValue("_alreadyFetchedImportacion", _alreadyFetchedImportacion)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _plan
			info.AddValue("_plan", CObj(toSerialize))
			info.AddValue("_alwaysFetchPlan", _alwaysFetchPlan)
			info.AddValue("_alreadyFetchedPlan", _alreadyFetchedPlan)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _proveedor
			info.AddValue("_proveedor", CObj(toSerialize))
			info.AddValue("_alwaysFetchProveedor", _alwaysFetchProveedor)
			info.AddValue("_alreadyFetchedProveedor", _alreadyFetchedProveedor)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _usuarioCamposClienteMaster
			info.AddValue("_usuarioCamposClienteMaster", CObj(toSerialize))
			info.AddValue("_alwaysFetchUsuarioCamposClienteMaster", _alwaysFetchUsuarioCamposClienteMaster)
			info.AddValue("_alreadyFetchedUsuarioCamposClienteMaster", _alreadyFetchedUsuarioCamposClienteMaster)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _usuarioCamposEmpresaMasterEmpresa
			info.AddValue("_usuarioCamposEmpresaMasterEmpresa", CObj(toSerialize))
			info.AddValue("_alwaysFetchUsuarioCamposEmpresaMasterEmpresa", _alwaysFetchUsuarioCamposEmpresaMasterEmpresa)
			info.AddValue("_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa", _alreadyFetchedUsuarioCamposEmpresaMasterEmpresa)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _usuarioCamposEntidadBancoMaster
			info.AddValue("_usuarioCamposEntidadBancoMaster", CObj(toSerialize))
			info.AddValue("_alwaysFetchUsuarioCamposEntidadBancoMaster", _alwaysFetchUsuarioCamposEntidadBancoMaster)
			info.AddValue("_alreadyFetchedUsuarioCamposEntidadBancoMaster", _alreadyFetchedUsuarioCamposEntidadBancoMaster)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _usuarioCamposEntidadCajaMaster
			info.AddValue("_usuarioCamposEntidadCajaMaster", CObj(toSerialize))
			info.AddValue("_alwaysFetchUsuarioCamposEntidadCajaMaster", _alwaysFetchUsuarioCamposEntidadCajaMaster)
			info.AddValue("_alreadyFetchedUsuarioCamposEntidadCajaMaster", _alreadyFetchedUsuarioCamposEntidadCajaMaster)
			toSerialize = Nothing
			' Each relation must add exactly three keys, and every key must be unique. If a name
			' is added twice to one SerializationInfo, here or in the base class, AddValue throws
			' a SerializationException and nothing is serialized.
			If Not MarkedForDeletion Then toSerialize = _usuarioCamposProveedorMaster
			info.AddValue("_usuarioCamposProveedorMaster", CObj(toSerialize))
			info.AddValue("_alwaysFetchUsuarioCamposProveedorMaster", _alwaysFetchUsuarioCamposProveedorMaster)
			info.AddValue("_alreadyFetchedUsuarioCamposProveedorMaster", _alreadyFetchedUsuarioCamposProveedorMaster)
			toSerialize = Nothing
			' From here on, the entries cover the collections whose names contain Via followed by
			' another relation name. They are written with exactly the same three-entry shape and
			' the same deletion rule as the direct relations above.
			If Not MarkedForDeletion Then toSerialize = _alarmaIconCollectionViaAlarma
			info.AddValue("_alarmaIconCollectionViaAlarma", CObj(toSerialize))
			info.AddValue("_alwaysFetchAlarmaIconCollectionViaAlarma", _alwaysFetchAlarmaIconCollectionViaAlarma)
			info.AddValue("_alreadyFetchedAlarmaIconCollectionViaAlarma", _alreadyFetchedAlarmaIconCollectionViaAlarma)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _alarmaTipoCollectionViaAlarma
			info.AddValue("_alarmaTipoCollectionViaAlarma", CObj(toSerialize))
			info.AddValue("_alwaysFetchAlarmaTipoCollectionViaAlarma", _alwaysFetchAlarmaTipoCollectionViaAlarma)
			info.AddValue("_alreadyFetchedAlarmaTipoCollectionViaAlarma", _alreadyFetchedAlarmaTipoCollectionViaAlarma)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _apunteEstatusCollectionViaApunte
			info.AddValue("_apunteEstatusCollectionViaApunte", CObj(toSerialize))
			info.AddValue("_alwaysFetchApunteEstatusCollectionViaApunte", _alwaysFetchApunteEstatusCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteEstatusCollectionViaApunte", _alreadyFetchedApunteEstatusCollectionViaApunte)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _apunteTipoCollectionViaApunte
			info.AddValue("_apunteTipoCollectionViaApunte", CObj(toSerialize))
			info.AddValue("_alwaysFetchApunteTipoCollectionViaApunte", _alwaysFetchApunteTipoCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaApunte", _alreadyFetchedApunteTipoCollectionViaApunte)
			toSerialize = Nothing
			' _apunteTipoCollectionViaApunte and _apunteTipoCollectionViaPlan are separate fields
			' with separate keys. Each set of alwaysFetch and alreadyFetched values describes only
			' its own collection.
			If Not MarkedForDeletion Then toSerialize = _apunteTipoCollectionViaPlan
			info.AddValue("_apunteTipoCollectionViaPlan", CObj(toSerialize))
			info.AddValue("_alwaysFetchApunteTipoCollectionViaPlan", _alwaysFetchApunteTipoCollectionViaPlan)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaPlan", _alreadyFetchedApunteTipoCollectionViaPlan)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _changeLogAccionTipoCollectionViaChangeLog
			info.AddValue("_changeLogAccionTipoCollectionViaChangeLog", CObj(toSerialize))
			info.AddValue("_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog", _alwaysFetchChangeLogAccionTipoCollectionViaChangeLog)
			info.AddValue("_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog", _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _changeLogAreaCollectionViaChangeLog
			info.AddValue("_changeLogAreaCollectionViaChangeLog", CObj(toSerialize))
			info.AddValue("_alwaysFetchChangeLogAreaCollectionViaChangeLog", _alwaysFetchChangeLogAreaCollectionViaChangeLog)
			info.AddValue("_alreadyFetchedChangeLogAreaCollectionViaChangeLog", _alreadyFetchedChangeLogAreaCollectionViaChangeLog)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _clienteCollectionViaPlan
			info.AddValue("_clienteCollectionViaPlan", CObj(toSerialize))
			info.AddValue("_alwaysFetchClienteCollectionViaPlan", _alwaysFetchClienteCollectionViaPlan)
			info.AddValue("_alreadyFetchedClienteCollectionViaPlan", _alreadyFetchedClienteCollectionViaPlan)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _clienteCollectionViaApunte
			info.AddValue("_clienteCollectionViaApunte", CObj(toSerialize))
			info.AddValue("_alwaysFetchClienteCollectionViaApunte", _alwaysFetchClienteCollectionViaApunte)
			info.AddValue("_alreadyFetchedClienteCollectionViaApunte", _alreadyFetchedClienteCollectionViaApunte)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _entidadCollectionViaApunte
			info.AddValue("_entidadCollectionViaApunte", CObj(toSerialize))
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte", _alwaysFetchEntidadCollectionViaApunte)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte", _alreadyFetchedEntidadCollectionViaApunte)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _entidadCollectionViaPlan
			info.AddValue("_entidadCollectionViaPlan", CObj(toSerialize))
			info.AddValue("_alwaysFetchEntidadCollectionViaPlan", _alwaysFetchEntidadCollectionViaPlan)
			info.AddValue("_alreadyFetchedEntidadCollectionViaPlan", _alreadyFetchedEntidadCollectionViaPlan)
			toSerialize = Nothing
			' This key differs from "_entidadCollectionViaApunte" only by its trailing underscore.
			' Both are distinct entries, and the underscore must be kept in all three key strings,
			' or the names would collide and AddValue would throw.
			If Not MarkedForDeletion Then toSerialize = _entidadCollectionViaApunte_
			info.AddValue("_entidadCollectionViaApunte_", CObj(toSerialize))
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte_", _alwaysFetchEntidadCollectionViaApunte_)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte_", _alreadyFetchedEntidadCollectionViaApunte_)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _entidadTipoCollectionViaEntidad
			info.AddValue("_entidadTipoCollectionViaEntidad", CObj(toSerialize))
			info.AddValue("_alwaysFetchEntidadTipoCollectionViaEntidad", _alwaysFetchEntidadTipoCollectionViaEntidad)
			info.AddValue("_alreadyFetchedEntidadTipoCollectionViaEntidad", _alreadyFetchedEntidadTipoCollectionViaEntidad)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _grupoEmpresaCollectionViaGrupoEmpresaEmpresa
			info.AddValue("_grupoEmpresaCollectionViaGrupoEmpresaEmpresa", CObj(toSerialize))
			info.AddValue("_alwaysFetchGrupoEmpresaCollectionViaGrupoEmpresaEmpresa", _alwaysFetchGrupoEmpresaCollectionViaGrupoEmpresaEmpresa)
			info.AddValue("_alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa", _alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _importacionCollectionViaApunte
			info.AddValue("_importacionCollectionViaApunte", CObj(toSerialize))
			info.AddValue("_alwaysFetchImportacionCollectionViaApunte", _alwaysFetchImportacionCollectionViaApunte)
			info.AddValue("_alreadyFetchedImportacionCollectionViaApunte", _alreadyFetchedImportacionCollectionViaApunte)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _importacionCollectionViaProveedor
			info.AddValue("_importacionCollectionViaProveedor", CObj(toSerialize))
			info.AddValue("_alwaysFetchImportacionCollectionViaProveedor", _alwaysFetchImportacionCollectionViaProveedor)
			info.AddValue("_alreadyFetchedImportacionCollectionViaProveedor", _alreadyFetchedImportacionCollectionViaProveedor)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _importacionCollectionViaCliente
			info.AddValue("_importacionCollectionViaCliente", CObj(toSerialize))
			info.AddValue("_alwaysFetchImportacionCollectionViaCliente", _alwaysFetchImportacionCollectionViaCliente)
			info.AddValue("_alreadyFetchedImportacionCollectionViaCliente", _alreadyFetchedImportacionCollectionViaCliente)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _importacionAplicacionCollectionViaImportacion
			info.AddValue("_importacionAplicacionCollectionViaImportacion", CObj(toSerialize))
			info.AddValue("_alwaysFetchImportacionAplicacionCollectionViaImportacion", _alwaysFetchImportacionAplicacionCollectionViaImportacion)
			info.AddValue("_alreadyFetchedImportacionAplicacionCollectionViaImportacion", _alreadyFetchedImportacionAplicacionCollectionViaImportacion)
			toSerialize = Nothing
			' If a relation field was never created and is Nothing, AddValue still accepts it and
			' records a null entry under the key. The stored result then matches the
			' deleted-entity case for that key.
			If Not MarkedForDeletion Then toSerialize = _planCollectionViaApunte
			info.AddValue("_planCollectionViaApunte", CObj(toSerialize))
			info.AddValue("_alwaysFetchPlanCollectionViaApunte", _alwaysFetchPlanCollectionViaApunte)
			info.AddValue("_alreadyFetchedPlanCollectionViaApunte", _alreadyFetchedPlanCollectionViaApunte)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _planFrecuenciaTipoCollectionViaPlan
			info.AddValue("_planFrecuenciaTipoCollectionViaPlan", CObj(toSerialize))
			info.AddValue("_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan", _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan)
			info.AddValue("_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan", _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _proveedorCollectionViaPlan
			info.AddValue("_proveedorCollectionViaPlan", CObj(toSerialize))
			info.AddValue("_alwaysFetchProveedorCollectionViaPlan", _alwaysFetchProveedorCollectionViaPlan)
			info.AddValue("_alreadyFetchedProveedorCollectionViaPlan", _alreadyFetchedProveedorCollectionViaPlan)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _proveedorCollectionViaApunte
			info.AddValue("_proveedorCollectionViaApunte", CObj(toSerialize))
			info.AddValue("_alwaysFetchProveedorCollectionViaApunte", _alwaysFetchProveedorCollectionViaApunte)
			info.AddValue("_alreadyFetchedProveedorCollectionViaApunte", _alreadyFetchedProveedorCollectionViaApunte)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _usuarioCollectionViaChangeLog
			info.AddValue("_usuarioCollectionViaChangeLog", CObj(toSerialize))
			info.AddValue("_alwaysFetchUsuarioCollectionViaChangeLog", _alwaysFetchUsuarioCollectionViaChangeLog)
			info.AddValue("_alreadyFetchedUsuarioCollectionViaChangeLog", _alreadyFetchedUsuarioCollectionViaChangeLog)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _usuarioCollectionViaEmpresaUsuario
			info.AddValue("_usuarioCollectionViaEmpresaUsuario", CObj(toSerialize))
			info.AddValue("_alwaysFetchUsuarioCollectionViaEmpresaUsuario", _alwaysFetchUsuarioCollectionViaEmpresaUsuario)
			info.AddValue("_alreadyFetchedUsuarioCollectionViaEmpresaUsuario", _alreadyFetchedUsuarioCollectionViaEmpresaUsuario)
			toSerialize = Nothing
			If Not MarkedForDeletion Then toSerialize = _usuarioCollectionViaImportacion
			info.AddValue("_usuarioCollectionViaImportacion", CObj(toSerialize))
			info.AddValue("_alwaysFetchUsuarioCollectionViaImportacion", _alwaysFetchUsuarioCollectionViaImportacion)
			info.AddValue("_alreadyFetchedUsuarioCollectionViaImportacion", _alreadyFetchedUsuarioCollectionViaImportacion)
			toSerialize = Nothing
			' This block uses the longest names in the method, and its keys are spelled out in
			' full rather than shortened. Any key here must stay identical to the name a reader
			' asks for, or that value cannot be found by name.
			If Not MarkedForDeletion Then toSerialize = _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa
			info.AddValue("_usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa", CObj(toSerialize))
			info.AddValue("_alwaysFetchUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa", _alwaysFetchUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa)
			info.AddValue("_alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa", _alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa)

			' The base call comes last, after all 129 relation entries have been added to the same
			' SerializationInfo. The base then writes its own members alongside them, so the
			' entity's remaining state is stored together with the relation data in one object.
			MyBase.GetObjectData(info, context)
		End Sub

	End Class
End Namespace
