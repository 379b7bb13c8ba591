' Builds the join paths used to fetch EntidadEntity's related data and writes that related data
' into a SerializationInfo. GetRelationsForField maps a related-field name to relations: one
' relation for a direct link, or two aliased relations for a "...Via..." path that passes through
' an intermediate entity. GetObjectData stores every related collection and single related entity,
' each with its fetch flags, under a key equal to its field name. When the entity is marked for
' deletion, the related objects themselves are stored as Nothing but their flags are still
' written. The base class is called last to add its own state.
Imports System
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
	Partial Public Class EntidadEntity
		Inherits CommonEntityBase
		
		
#Region "Class Property Declarations"
		''' <summary>Returns the relations needed to fetch the related entity or collection with the given name.</summary>
		''' <param name="fieldName">Name of the related field</param>
		''' <returns>a new RelationCollection with the relations for the field; empty if the name is unknown</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' A new collection is built on every call, so callers may add to it without touching
			' any shared state. A name that matches no Case falls through the Select and returns
			' this collection empty, not Nothing.
			Dim toReturn As RelationCollection = New RelationCollection()
			' Each Case name is a related-field name of this entity, and a call runs only one
			' branch. The aliases used in a multi-relation branch therefore cannot collide with
			' the aliases of another branch.
			Select Case fieldName
				' Empresa and EntidadTipo are single related entities (see _empresa and
				' _entidadTipo in GetObjectData). One unaliased relation from this entity is
				' enough to reach them.
				Case "Empresa"
					toReturn.Add(Relations.EmpresaEntityUsingIdempresa)
				Case "EntidadTipo"
					toReturn.Add(Relations.EntidadTipoEntityUsingIdentidadTipo)
				' The direct collection fields also need only one relation each, keyed on this
				' entity's Identidad column in the related table.
				Case "AlarmaEntidad"
					toReturn.Add(Relations.AlarmaEntidadEntityUsingIdentidad)
				' Apunte has two relations to this entity. "Apunte_" follows IdentidadOrigen and
				' "Apunte" follows IdentidadDestino. The trailing underscore is the only thing in
				' the name that tells the two apart, so keep it exact.
				Case "Apunte_"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadOrigen)
				Case "Apunte"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadDestino)
				' Plan is reached only through its IdentidadDestino column. No origin-side Plan
				' field is handled here.
				Case "Plan"
					toReturn.Add(Relations.PlanEntityUsingIdentidadDestino)
				Case "UsuarioCamposEntidadBancoMasterEntidad"
					toReturn.Add(Relations.UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdentidad)
				Case "UsuarioCamposEntidadCajaMasterEntidad"
					toReturn.Add(Relations.UsuarioCamposEntidadCajaMasterEntidadEntityUsingIdentidad)
				' Each "Via" branch adds two relations with matching aliases. The first joins this
				' entity, aliased "EntidadEntity__", to the intermediate entity under an alias.
				' The second starts from that same alias and joins to the target with an empty
				' alias. For example, "AlarmaCollectionViaAlarmaEntidad" gives EntidadEntity__ to
				' AlarmaEntidad_ on Identidad, then AlarmaEntidad_ to Alarma on Idalarma. If
				' either alias string is changed alone, the second join no longer starts from the
				' first one's table.
				Case "AlarmaCollectionViaAlarmaEntidad"
					toReturn.Add(Relations.AlarmaEntidadEntityUsingIdentidad, "EntidadEntity__", "AlarmaEntidad_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(AlarmaEntidadEntity.Relations.AlarmaEntityUsingIdalarma, "AlarmaEntidad_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				' This branch reaches ApunteEstatus through the destination-side Apunte relation
				' (IdentidadDestino).
				Case "ApunteEstatusCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadDestino, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				' This "_" twin of the branch above uses IdentidadOrigen instead. The intermediate
				' alias is still "Apunte_", because only one branch runs per call.
				Case "ApunteEstatusCollectionViaApunte_"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadOrigen, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				' Apunte-based Via branches come in pairs like this one and
				' "ApunteTipoCollectionViaApunte" further down. A name ending in "_" joins on
				' IdentidadOrigen, and one without it joins on IdentidadDestino.
				Case "ApunteTipoCollectionViaApunte_"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadOrigen, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				' Plan-based Via branches alias the intermediate entity as "Plan_" and always
				' start from PlanEntityUsingIdentidadDestino. The second relation is then taken
				' from PlanEntity.Relations.
				Case "ApunteTipoCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdentidadDestino, "EntidadEntity__", "Plan_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "ApunteTipoCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadDestino, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				' Cliente can be reached three ways, through destination Apunte, through Plan, or
				' through origin Apunte. Each way has its own field name and its own join path.
				Case "ClienteCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadDestino, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "ClienteCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdentidadDestino, "EntidadEntity__", "Plan_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "ClienteCollectionViaApunte_"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadOrigen, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "EmpresaCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdentidadDestino, "EntidadEntity__", "Plan_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "EmpresaCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadDestino, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "EmpresaCollectionViaApunte_"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadOrigen, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				' Importacion is joined from Apunte on IdImpExt, not on an Id-plus-entity-name
				' column like the other targets.
				Case "ImportacionCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadDestino, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "ImportacionCollectionViaApunte_"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadOrigen, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				' Here the target is Plan itself, reached through Apunte's Idplan. This is a
				' different path from the direct "Plan" field, which joins Plan on
				' IdentidadDestino.
				Case "PlanCollectionViaApunte_"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadOrigen, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "PlanCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadDestino, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "PlanFrecuenciaTipoCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdentidadDestino, "EntidadEntity__", "Plan_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "ProveedorCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdentidadDestino, "EntidadEntity__", "Plan_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "ProveedorCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadDestino, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "ProveedorCollectionViaApunte_"
					toReturn.Add(Relations.ApunteEntityUsingIdentidadOrigen, "EntidadEntity__", "Apunte_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				' The two UsuarioCampos Via branches follow the same two-step pattern. The link
				' entity's name, with a trailing underscore, is used as the intermediate alias.
				Case "UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad"
					toReturn.Add(Relations.UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdentidad, "EntidadEntity__", "UsuarioCamposEntidadBancoMasterEntidad_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.UsuarioCamposEntidadBancoMasterEntityUsingIdusuarioCamposEntidadBancoMaster, "UsuarioCamposEntidadBancoMasterEntidad_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
				Case "UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad"
					toReturn.Add(Relations.UsuarioCamposEntidadCajaMasterEntidadEntityUsingIdentidad, "EntidadEntity__", "UsuarioCamposEntidadCajaMasterEntidad_", CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
					toReturn.Add(UsuarioCamposEntidadCajaMasterEntidadEntity.Relations.UsuarioCamposEntidadCajaMasterEntityUsingIdusuarioCamposEntidadCajaMaster, "UsuarioCamposEntidadCajaMasterEntidad_", String.Empty, CType(JoinHint.None, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint))
			End Select
			' The result holds zero, one or two relations, depending on which branch matched.
			Return toReturn
		End Function		
#End Region
		
#Region "Custom Entity code"
		''' <summary>
		''' The serialization infrastructure calls this through ISerializable. The attribute only
		''' hides it from editor member lists.
		''' </summary>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			' These two holders are reused for every member: collections go through
			' collectionToReturn and single entities through entityToReturn.
			Dim collectionToReturn As IEntityCollection = Nothing
			Dim entityToReturn As IEntity = Nothing

			' Each block resets its holder to Nothing and fills it only when the entity is not
			' marked for deletion. A deleted entity therefore serializes Nothing for every related
			' object. For example, if _alarmaEntidad holds three items and MarkedForDeletion is
			' True, "_alarmaEntidad" is stored as Nothing.
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _alarmaEntidad
			End If
			' Every key is the exact name of the field it holds. Anything that reads this
			' SerializationInfo must look up the same strings, so renaming a field here without
			' renaming the key everywhere breaks the round trip.
			info.AddValue("_alarmaEntidad", collectionToReturn)
			' Both fetch flags are written whether or not the collection was blanked, so they
			' always keep the entity's current values.
			info.AddValue("_alwaysFetchAlarmaEntidad", _alwaysFetchAlarmaEntidad)
			info.AddValue("_alreadyFetchedAlarmaEntidad", _alreadyFetchedAlarmaEntidad)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _apunte_
			End If
			' This is the origin-side Apunte collection (see the "Apunte_" relation). Its key
			' keeps the trailing underscore that separates it from "_apunte" below.
			info.AddValue("_apunte_", collectionToReturn)
			info.AddValue("_alwaysFetchApunte_", _alwaysFetchApunte_)
			info.AddValue("_alreadyFetchedApunte_", _alreadyFetchedApunte_)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _apunte
			End If
			' This is the destination-side Apunte collection, stored under a key without the
			' underscore.
			info.AddValue("_apunte", collectionToReturn)
			info.AddValue("_alwaysFetchApunte", _alwaysFetchApunte)
			info.AddValue("_alreadyFetchedApunte", _alreadyFetchedApunte)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _plan
			End If
			' This is the Plan collection linked through IdentidadDestino. The same three writes
			' follow: object or Nothing, then alwaysFetch, then alreadyFetched.
			info.AddValue("_plan", collectionToReturn)
			info.AddValue("_alwaysFetchPlan", _alwaysFetchPlan)
			info.AddValue("_alreadyFetchedPlan", _alreadyFetchedPlan)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				' The two link-entity collections for banco and caja are handled the same way as
				' the direct collections above.
				collectionToReturn = _usuarioCamposEntidadBancoMasterEntidad
			End If
			info.AddValue("_usuarioCamposEntidadBancoMasterEntidad", collectionToReturn)
			info.AddValue("_alwaysFetchUsuarioCamposEntidadBancoMasterEntidad", _alwaysFetchUsuarioCamposEntidadBancoMasterEntidad)
			info.AddValue("_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad", _alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _usuarioCamposEntidadCajaMasterEntidad
			End If
			info.AddValue("_usuarioCamposEntidadCajaMasterEntidad", collectionToReturn)
			info.AddValue("_alwaysFetchUsuarioCamposEntidadCajaMasterEntidad", _alwaysFetchUsuarioCamposEntidadCajaMasterEntidad)
			info.AddValue("_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad", _alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				' From here on the blocks serialize the many-to-many collections, whose join paths
				' are the "Via" branches of GetRelationsForField. Each block is blanked on
				' deletion in the same way.
				collectionToReturn = _alarmaCollectionViaAlarmaEntidad
			End If
			info.AddValue("_alarmaCollectionViaAlarmaEntidad", collectionToReturn)
			info.AddValue("_alwaysFetchAlarmaCollectionViaAlarmaEntidad", _alwaysFetchAlarmaCollectionViaAlarmaEntidad)
			info.AddValue("_alreadyFetchedAlarmaCollectionViaAlarmaEntidad", _alreadyFetchedAlarmaCollectionViaAlarmaEntidad)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _apunteEstatusCollectionViaApunte
			End If
			info.AddValue("_apunteEstatusCollectionViaApunte", collectionToReturn)
			info.AddValue("_alwaysFetchApunteEstatusCollectionViaApunte", _alwaysFetchApunteEstatusCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteEstatusCollectionViaApunte", _alreadyFetchedApunteEstatusCollectionViaApunte)
			' This is the "_" twin of the previous block. Both are written, even when only one of
			' them was ever fetched.
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _apunteEstatusCollectionViaApunte_
			End If
			info.AddValue("_apunteEstatusCollectionViaApunte_", collectionToReturn)
			info.AddValue("_alwaysFetchApunteEstatusCollectionViaApunte_", _alwaysFetchApunteEstatusCollectionViaApunte_)
			info.AddValue("_alreadyFetchedApunteEstatusCollectionViaApunte_", _alreadyFetchedApunteEstatusCollectionViaApunte_)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _apunteTipoCollectionViaApunte_
			End If
			info.AddValue("_apunteTipoCollectionViaApunte_", collectionToReturn)
			info.AddValue("_alwaysFetchApunteTipoCollectionViaApunte_", _alwaysFetchApunteTipoCollectionViaApunte_)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaApunte_", _alreadyFetchedApunteTipoCollectionViaApunte_)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _apunteTipoCollectionViaPlan
			End If
			info.AddValue("_apunteTipoCollectionViaPlan", collectionToReturn)
			info.AddValue("_alwaysFetchApunteTipoCollectionViaPlan", _alwaysFetchApunteTipoCollectionViaPlan)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaPlan", _alreadyFetchedApunteTipoCollectionViaPlan)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _apunteTipoCollectionViaApunte
			End If
			info.AddValue("_apunteTipoCollectionViaApunte", collectionToReturn)
			info.AddValue("_alwaysFetchApunteTipoCollectionViaApunte", _alwaysFetchApunteTipoCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaApunte", _alreadyFetchedApunteTipoCollectionViaApunte)
			' The three Cliente collections are stored separately, one per join path, under keys
			' that match their fields.
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _clienteCollectionViaApunte
			End If
			info.AddValue("_clienteCollectionViaApunte", collectionToReturn)
			info.AddValue("_alwaysFetchClienteCollectionViaApunte", _alwaysFetchClienteCollectionViaApunte)
			info.AddValue("_alreadyFetchedClienteCollectionViaApunte", _alreadyFetchedClienteCollectionViaApunte)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _clienteCollectionViaPlan
			End If
			info.AddValue("_clienteCollectionViaPlan", collectionToReturn)
			info.AddValue("_alwaysFetchClienteCollectionViaPlan", _alwaysFetchClienteCollectionViaPlan)
			info.AddValue("_alreadyFetchedClienteCollectionViaPlan", _alreadyFetchedClienteCollectionViaPlan)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _clienteCollectionViaApunte_
			End If
			info.AddValue("_clienteCollectionViaApunte_", collectionToReturn)
			info.AddValue("_alwaysFetchClienteCollectionViaApunte_", _alwaysFetchClienteCollectionViaApunte_)
			info.AddValue("_alreadyFetchedClienteCollectionViaApunte_", _alreadyFetchedClienteCollectionViaApunte_)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _empresaCollectionViaPlan
			End If
			info.AddValue("_empresaCollectionViaPlan", collectionToReturn)
			info.AddValue("_alwaysFetchEmpresaCollectionViaPlan", _alwaysFetchEmpresaCollectionViaPlan)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaPlan", _alreadyFetchedEmpresaCollectionViaPlan)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _empresaCollectionViaApunte
			End If
			info.AddValue("_empresaCollectionViaApunte", collectionToReturn)
			info.AddValue("_alwaysFetchEmpresaCollectionViaApunte", _alwaysFetchEmpresaCollectionViaApunte)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaApunte", _alreadyFetchedEmpresaCollectionViaApunte)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _empresaCollectionViaApunte_
			End If
			info.AddValue("_empresaCollectionViaApunte_", collectionToReturn)
			info.AddValue("_alwaysFetchEmpresaCollectionViaApunte_", _alwaysFetchEmpresaCollectionViaApunte_)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaApunte_", _alreadyFetchedEmpresaCollectionViaApunte_)
			' Importacion collections reached through destination Apunte and through origin Apunte
			' are also stored separately.
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _importacionCollectionViaApunte
			End If
			info.AddValue("_importacionCollectionViaApunte", collectionToReturn)
			info.AddValue("_alwaysFetchImportacionCollectionViaApunte", _alwaysFetchImportacionCollectionViaApunte)
			info.AddValue("_alreadyFetchedImportacionCollectionViaApunte", _alreadyFetchedImportacionCollectionViaApunte)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _importacionCollectionViaApunte_
			End If
			info.AddValue("_importacionCollectionViaApunte_", collectionToReturn)
			info.AddValue("_alwaysFetchImportacionCollectionViaApunte_", _alwaysFetchImportacionCollectionViaApunte_)
			info.AddValue("_alreadyFetchedImportacionCollectionViaApunte_", _alreadyFetchedImportacionCollectionViaApunte_)
			' The Plan-via-Apunte collections are written here, apart from the direct _plan
			' collection written earlier.
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _planCollectionViaApunte_
			End If
			info.AddValue("_planCollectionViaApunte_", collectionToReturn)
			info.AddValue("_alwaysFetchPlanCollectionViaApunte_", _alwaysFetchPlanCollectionViaApunte_)
			info.AddValue("_alreadyFetchedPlanCollectionViaApunte_", _alreadyFetchedPlanCollectionViaApunte_)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _planCollectionViaApunte
			End If
			info.AddValue("_planCollectionViaApunte", collectionToReturn)
			info.AddValue("_alwaysFetchPlanCollectionViaApunte", _alwaysFetchPlanCollectionViaApunte)
			info.AddValue("_alreadyFetchedPlanCollectionViaApunte", _alreadyFetchedPlanCollectionViaApunte)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _planFrecuenciaTipoCollectionViaPlan
			End If
			info.AddValue("_planFrecuenciaTipoCollectionViaPlan", collectionToReturn)
			info.AddValue("_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan", _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan)
			info.AddValue("_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan", _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _proveedorCollectionViaPlan
			End If
			info.AddValue("_proveedorCollectionViaPlan", collectionToReturn)
			info.AddValue("_alwaysFetchProveedorCollectionViaPlan", _alwaysFetchProveedorCollectionViaPlan)
			info.AddValue("_alreadyFetchedProveedorCollectionViaPlan", _alreadyFetchedProveedorCollectionViaPlan)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _proveedorCollectionViaApunte
			End If
			info.AddValue("_proveedorCollectionViaApunte", collectionToReturn)
			info.AddValue("_alwaysFetchProveedorCollectionViaApunte", _alwaysFetchProveedorCollectionViaApunte)
			info.AddValue("_alreadyFetchedProveedorCollectionViaApunte", _alreadyFetchedProveedorCollectionViaApunte)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _proveedorCollectionViaApunte_
			End If
			info.AddValue("_proveedorCollectionViaApunte_", collectionToReturn)
			info.AddValue("_alwaysFetchProveedorCollectionViaApunte_", _alwaysFetchProveedorCollectionViaApunte_)
			info.AddValue("_alreadyFetchedProveedorCollectionViaApunte_", _alreadyFetchedProveedorCollectionViaApunte_)
			' Long keys are still exactly the field names. Keep both strings in step if either
			' field is renamed.
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad
			End If
			info.AddValue("_usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad", collectionToReturn)
			info.AddValue("_alwaysFetchUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad", _alwaysFetchUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad)
			info.AddValue("_alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad", _alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad)
			collectionToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToReturn = _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad
			End If
			info.AddValue("_usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad", collectionToReturn)
			info.AddValue("_alwaysFetchUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad", _alwaysFetchUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad)
			info.AddValue("_alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad", _alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad)
			' Single related entities use the IEntity holder and write one extra flag,
			' ReturnsNewIfNotFound, before the two fetch flags.
			entityToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				entityToReturn = _empresa
			End If
			info.AddValue("_empresa", entityToReturn)
			' This flag is written even when _empresa itself was stored as Nothing because of
			' deletion.
			info.AddValue("_empresaReturnsNewIfNotFound", _empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", _alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", _alreadyFetchedEmpresa)
			' The same four-value pattern repeats for EntidadTipo: the entity or Nothing,
			' ReturnsNewIfNotFound, alwaysFetch, then alreadyFetched.
			entityToReturn = Nothing
			If Not Me.MarkedForDeletion Then
				entityToReturn = _entidadTipo
			End If
			info.AddValue("_entidadTipo", entityToReturn)
			info.AddValue("_entidadTipoReturnsNewIfNotFound", _entidadTipoReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEntidadTipo", _alwaysFetchEntidadTipo)
			info.AddValue("_alreadyFetchedEntidadTipo", _alreadyFetchedEntidadTipo)

			' The base class adds its own data to the same info after all related members have
			' been written.
			MyBase.GetObjectData(info, context)
		End Sub

#End Region
		
	End Class
End Namespace
