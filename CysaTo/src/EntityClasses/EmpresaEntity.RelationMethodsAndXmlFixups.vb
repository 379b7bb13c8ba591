' Maps the name of each related field of EmpresaEntity to the LLBLGen relations needed to reach
' it, and restores lazy-load bookkeeping after the entity is read from XML.
' GetRelationsForFieldOfType is the instance entry point and delegates to the shared
' GetRelationsForField, which builds a new RelationCollection per call. Direct child collections
' map to one relation keyed on Idempresa. The "Via" collections map to two chained relations
' through an aliased intermediate entity. PostReadXmlFixups sets every _alreadyFetched flag from
' whether the matching collection field came back from XML with any items.
Namespace EntityClasses
	Partial Public Class EmpresaEntity
		Inherits CommonEntityBase

#Region "Relation methods"

		''' <summary>Gets the relations for a field. This method gets all relations for related entities for a field and returns that in a relationcollection, so relations to multiple entities are returned in this collection.</summary>
		''' <param name="fieldName">Name of field.</param>
		''' <returns>a RelationCollection instance with the relations to multiple entities</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			' Delegates to the shared version so that callers holding only a base-class reference
			' get exactly the same relations as a static call by name.
			Return EmpresaEntity.GetRelationsForField(fieldName)
		End Function


		''' <summary>Gets the relations for a field. This method gets all relations for related entities for a field and returns that in a relationcollection, so relations to multiple entities are returned in this collection.</summary>
		''' <param name="fieldName">Name of field.</param>
		''' <returns>a RelationCollection instance with the relations to multiple entities</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			' A fresh collection is built on every call, so callers may add to or alter the result
			' without affecting later calls. A name with no matching Case (there is no Case Else)
			' returns this collection empty rather than raising an error.
			Dim toReturn As New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			Select Case fieldName
				' Direct child collections each add a single relation, from this entity's primary
				' key to the child's Idempresa foreign key, with no aliases. For example,
				' "Cliente" yields a collection with exactly one relation.
				Case "Alarma"
					toReturn.Add(Relations.AlarmaEntityUsingIdempresa)
				Case "Apunte"
					toReturn.Add(Relations.ApunteEntityUsingIdempresa)
				Case "ChangeLog"
					toReturn.Add(Relations.ChangeLogEntityUsingIdempresa)
				Case "Cliente"
					toReturn.Add(Relations.ClienteEntityUsingIdempresa)
				Case "ConceptoGrupo"
					toReturn.Add(Relations.ConceptoGrupoEntityUsingIdempresa)
				Case "DiaNoLaborableMaster"
					toReturn.Add(Relations.DiaNoLaborableMasterEntityUsingIdempresa)
				Case "EmpresaUsuario"
					toReturn.Add(Relations.EmpresaUsuarioEntityUsingIdempresa)
				Case "Entidad"
					toReturn.Add(Relations.EntidadEntityUsingIdempresa)
				Case "GrupoEmpresaEmpresa"
					toReturn.Add(Relations.GrupoEmpresaEmpresaEntityUsingIdempresa)
				Case "Importacion"
					toReturn.Add(Relations.ImportacionEntityUsingIdempresa)
				Case "Plan"
					toReturn.Add(Relations.PlanEntityUsingIdempresa)
				Case "Proveedor"
					toReturn.Add(Relations.ProveedorEntityUsingIdempresa)
				Case "UsuarioCamposClienteMaster"
					toReturn.Add(Relations.UsuarioCamposClienteMasterEntityUsingIdempresa)
				Case "UsuarioCamposEmpresaMasterEmpresa"
					toReturn.Add(Relations.UsuarioCamposEmpresaMasterEmpresaEntityUsingIdempresa)
				Case "UsuarioCamposEntidadBancoMaster"
					toReturn.Add(Relations.UsuarioCamposEntidadBancoMasterEntityUsingIdempresa)
				Case "UsuarioCamposEntidadCajaMaster"
					toReturn.Add(Relations.UsuarioCamposEntidadCajaMasterEntityUsingIdempresa)
				Case "UsuarioCamposProveedorMaster"
					toReturn.Add(Relations.UsuarioCamposProveedorMasterEntityUsingIdempresa)
				' Two-hop fields add two relations that must stay paired. The first aliases this
				' entity as "EmpresaEntity__" and the intermediate as "Alarma_". The second starts
				' from that same "Alarma_" alias and leaves the target unaliased.
				' "AlarmaIconCollectionViaAlarma" therefore yields Empresa -> Alarma ->
				' AlarmaIcon, two relations in total. Changing one alias without the other breaks
				' the join chain.
				Case "AlarmaIconCollectionViaAlarma"
					toReturn.Add(Relations.AlarmaEntityUsingIdempresa, "EmpresaEntity__", "Alarma_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(AlarmaEntity.Relations.AlarmaIconEntityUsingIdalarmaIcon, "Alarma_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Same intermediate as the previous case, Alarma, but the second hop follows
				' AlarmaTipo through IdalarmaTipo instead of AlarmaIcon.
				Case "AlarmaTipoCollectionViaAlarma"
					toReturn.Add(Relations.AlarmaEntityUsingIdempresa, "EmpresaEntity__", "Alarma_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(AlarmaEntity.Relations.AlarmaTipoEntityUsingIdalarmaTipo, "Alarma_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Apunte cases start from the same first relation and alias "Apunte_", and differ
				' only in the foreign key followed on the second hop.
				Case "ApunteEstatusCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdempresa, "EmpresaEntity__", "Apunte_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				Case "ApunteTipoCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdempresa, "EmpresaEntity__", "Apunte_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' ApunteTipo is reachable through two intermediates. The field name alone picks
				' Plan here and Apunte in the case above, so both names must stay distinct.
				Case "ApunteTipoCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdempresa, "EmpresaEntity__", "Plan_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' ChangeLog-based cases reuse the alias "ChangeLog_" for the intermediate, which
				' the second relation must repeat exactly.
				Case "ChangeLogAccionTipoCollectionViaChangeLog"
					toReturn.Add(Relations.ChangeLogEntityUsingIdempresa, "EmpresaEntity__", "ChangeLog_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ChangeLogEntity.Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo, "ChangeLog_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				Case "ChangeLogAreaCollectionViaChangeLog"
					toReturn.Add(Relations.ChangeLogEntityUsingIdempresa, "EmpresaEntity__", "ChangeLog_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ChangeLogEntity.Relations.ChangeLogAreaEntityUsingIdchangeLogArea, "ChangeLog_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Cliente through Plan and through Apunte are separate fields. Each joins through
				' its own intermediate alias and reaches Cliente by that intermediate's Idcliente
				' key.
				Case "ClienteCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdempresa, "EmpresaEntity__", "Plan_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				Case "ClienteCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdempresa, "EmpresaEntity__", "Apunte_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Apunte links to Entidad twice. This field follows IdentidadDestino, while
				' "EntidadCollectionViaApunte_" further down follows IdentidadOrigen. The trailing
				' underscore is the only thing telling the two routes apart.
				Case "EntidadCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdempresa, "EmpresaEntity__", "Apunte_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Through Plan, only the destination key IdentidadDestino is used to reach
				' Entidad.
				Case "EntidadCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdempresa, "EmpresaEntity__", "Plan_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Trailing-underscore variant: same intermediate and aliases as
				' "EntidadCollectionViaApunte", but the second hop uses IdentidadOrigen, so the
				' two fields can return different Entidad sets.
				Case "EntidadCollectionViaApunte_"
					toReturn.Add(Relations.ApunteEntityUsingIdempresa, "EmpresaEntity__", "Apunte_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' The first hop goes through the direct Entidad child relation, and the second
				' reaches EntidadTipo by IdentidadTipo.
				Case "EntidadTipoCollectionViaEntidad"
					toReturn.Add(Relations.EntidadEntityUsingIdempresa, "EmpresaEntity__", "Entidad_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(EntidadEntity.Relations.EntidadTipoEntityUsingIdentidadTipo, "Entidad_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' GrupoEmpresaEmpresa acts as a linking entity, so this two-hop chain reaches the
				' GrupoEmpresa rows this company belongs to.
				Case "GrupoEmpresaCollectionViaGrupoEmpresaEmpresa"
					toReturn.Add(Relations.GrupoEmpresaEmpresaEntityUsingIdempresa, "EmpresaEntity__", "GrupoEmpresaEmpresa_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(GrupoEmpresaEmpresaEntity.Relations.GrupoEmpresaEntityUsingIdgrupoEmpresa, "GrupoEmpresaEmpresa_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Importacion is reachable through three intermediates (Apunte, Proveedor,
				' Cliente). Each reaches it by its own IdImpExt key, with the intermediate alias
				' matching the entity passed through.
				Case "ImportacionCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdempresa, "EmpresaEntity__", "Apunte_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Same target as the previous case but joined through Proveedor, whose alias
				' "Proveedor_" appears in both relations.
				Case "ImportacionCollectionViaProveedor"
					toReturn.Add(Relations.ProveedorEntityUsingIdempresa, "EmpresaEntity__", "Proveedor_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ProveedorEntity.Relations.ImportacionEntityUsingIdImpExt, "Proveedor_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Third route to Importacion, through Cliente.
				Case "ImportacionCollectionViaCliente"
					toReturn.Add(Relations.ClienteEntityUsingIdempresa, "EmpresaEntity__", "Cliente_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ClienteEntity.Relations.ImportacionEntityUsingIdImpExt, "Cliente_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' This is the only case where Importacion is the intermediate rather than the
				' target. It continues to ImportacionAplicacion.
				Case "ImportacionAplicacionCollectionViaImportacion"
					toReturn.Add(Relations.ImportacionEntityUsingIdempresa, "EmpresaEntity__", "Importacion_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ImportacionEntity.Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion, "Importacion_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Plan is both a direct child ("Plan") and reachable here through Apunte's Idplan.
				' The two fields can hold different rows.
				Case "PlanCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdempresa, "EmpresaEntity__", "Apunte_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Second hop reaches PlanFrecuenciaTipo by IdplanFrecuenciaTipo through the
				' aliased Plan.
				Case "PlanFrecuenciaTipoCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdempresa, "EmpresaEntity__", "Plan_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Proveedor through Plan and through Apunte mirror the two Cliente cases, each
				' using Idproveedor on the intermediate.
				Case "ProveedorCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdempresa, "EmpresaEntity__", "Plan_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				Case "ProveedorCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdempresa, "EmpresaEntity__", "Apunte_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Usuario is reachable through three intermediates (ChangeLog, EmpresaUsuario,
				' Importacion), each by its own Idusuario key.
				Case "UsuarioCollectionViaChangeLog"
					toReturn.Add(Relations.ChangeLogEntityUsingIdempresa, "EmpresaEntity__", "ChangeLog_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ChangeLogEntity.Relations.UsuarioEntityUsingIdusuario, "ChangeLog_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' EmpresaUsuario acts as a linking entity between this company and Usuario.
				Case "UsuarioCollectionViaEmpresaUsuario"
					toReturn.Add(Relations.EmpresaUsuarioEntityUsingIdempresa, "EmpresaEntity__", "EmpresaUsuario_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(EmpresaUsuarioEntity.Relations.UsuarioEntityUsingIdusuario, "EmpresaUsuario_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				Case "UsuarioCollectionViaImportacion"
					toReturn.Add(Relations.ImportacionEntityUsingIdempresa, "EmpresaEntity__", "Importacion_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(ImportacionEntity.Relations.UsuarioEntityUsingIdusuario, "Importacion_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
				' Longest alias in the method. The second relation must repeat
				' "UsuarioCamposEmpresaMasterEmpresa_" exactly for the join to connect.
				Case "UsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa"
					toReturn.Add(Relations.UsuarioCamposEmpresaMasterEmpresaEntityUsingIdempresa, "EmpresaEntity__", "UsuarioCamposEmpresaMasterEmpresa_", SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
					toReturn.Add(UsuarioCamposEmpresaMasterEmpresaEntity.Relations.UsuarioCamposEmpresaMasterEntityUsingIdusuarioCamposEmpresaMaster, "UsuarioCamposEmpresaMasterEmpresa_", String.Empty, SD.LLBLGen.Pro.ORMSupportClasses.JoinHint.None)
			End Select
			' Returns zero, one or two relations depending on which group of cases matched.
			Return toReturn
		End Function

#End Region

#Region "PostReadXmlFixups routine"

		''' <summary>
		''' Runs after the entity has been read back from XML. Each flag becomes True only when its
		''' collection holds at least one item, so a collection with 3 deserialized items is treated
		''' as already fetched, while an empty one stays False. Each collection field must be
		''' non-null here, because Count is read through the cast without a check.
		''' </summary>
		Protected Overrides Sub PostReadXmlFixups()
			' The cast to CollectionCore(Of T) is what exposes Count on the stored field. The
			' element type in each cast must match the entity type of that collection.
			_alreadyFetchedAlarma = CType(_alarma, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of AlarmaEntity)).Count > 0
			_alreadyFetchedApunte = CType(_apunte, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ApunteEntity)).Count > 0
			_alreadyFetchedChangeLog = CType(_changeLog, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ChangeLogEntity)).Count > 0
			_alreadyFetchedCliente = CType(_cliente, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ClienteEntity)).Count > 0
			_alreadyFetchedConceptoGrupo = CType(_conceptoGrupo, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ConceptoGrupoEntity)).Count > 0
			_alreadyFetchedDiaNoLaborableMaster = CType(_diaNoLaborableMaster, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of DiaNoLaborableMasterEntity)).Count > 0
			_alreadyFetchedEmpresaUsuario = CType(_empresaUsuario, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of EmpresaUsuarioEntity)).Count > 0
			_alreadyFetchedEntidad = CType(_entidad, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of EntidadEntity)).Count > 0
			_alreadyFetchedGrupoEmpresaEmpresa = CType(_grupoEmpresaEmpresa, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of GrupoEmpresaEmpresaEntity)).Count > 0
			_alreadyFetchedImportacion = CType(_importacion, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ImportacionEntity)).Count > 0
			' The Plan flag is set on its own, regardless of what the XML contained for the
			' Plan-based "Via" collections further down.
			_alreadyFetchedPlan = CType(_plan, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of PlanEntity)).Count > 0
			_alreadyFetchedProveedor = CType(_proveedor, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ProveedorEntity)).Count > 0
			_alreadyFetchedUsuarioCamposClienteMaster = CType(_usuarioCamposClienteMaster, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of UsuarioCamposClienteMasterEntity)).Count > 0
			_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa = CType(_usuarioCamposEmpresaMasterEmpresa, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of UsuarioCamposEmpresaMasterEmpresaEntity)).Count > 0
			_alreadyFetchedUsuarioCamposEntidadBancoMaster = CType(_usuarioCamposEntidadBancoMaster, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of UsuarioCamposEntidadBancoMasterEntity)).Count > 0
			_alreadyFetchedUsuarioCamposEntidadCajaMaster = CType(_usuarioCamposEntidadCajaMaster, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of UsuarioCamposEntidadCajaMasterEntity)).Count > 0
			' Last of the direct child collections. Each of the 17 fields above pairs with one
			' direct Case in GetRelationsForField.
			_alreadyFetchedUsuarioCamposProveedorMaster = CType(_usuarioCamposProveedorMaster, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of UsuarioCamposProveedorMasterEntity)).Count > 0



			' The "Via" collections get their own flags from their own counts. A populated _alarma
			' does not mark _alarmaIconCollectionViaAlarma as fetched if that collection arrived
			' empty.
			_alreadyFetchedAlarmaIconCollectionViaAlarma = CType(_alarmaIconCollectionViaAlarma, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of AlarmaIconEntity)).Count > 0
			_alreadyFetchedAlarmaTipoCollectionViaAlarma = CType(_alarmaTipoCollectionViaAlarma, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of AlarmaTipoEntity)).Count > 0
			_alreadyFetchedApunteEstatusCollectionViaApunte = CType(_apunteEstatusCollectionViaApunte, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ApunteEstatusEntity)).Count > 0
			_alreadyFetchedApunteTipoCollectionViaApunte = CType(_apunteTipoCollectionViaApunte, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ApunteTipoEntity)).Count > 0
			' ApunteTipo has two independent collections, via Apunte and via Plan, each with its
			' own flag, matching the two separate relation cases.
			_alreadyFetchedApunteTipoCollectionViaPlan = CType(_apunteTipoCollectionViaPlan, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ApunteTipoEntity)).Count > 0
			_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = CType(_changeLogAccionTipoCollectionViaChangeLog, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ChangeLogAccionTipoEntity)).Count > 0
			_alreadyFetchedChangeLogAreaCollectionViaChangeLog = CType(_changeLogAreaCollectionViaChangeLog, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ChangeLogAreaEntity)).Count > 0
			_alreadyFetchedClienteCollectionViaPlan = CType(_clienteCollectionViaPlan, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ClienteEntity)).Count > 0
			_alreadyFetchedClienteCollectionViaApunte = CType(_clienteCollectionViaApunte, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ClienteEntity)).Count > 0
			_alreadyFetchedEntidadCollectionViaApunte = CType(_entidadCollectionViaApunte, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of EntidadEntity)).Count > 0
			_alreadyFetchedEntidadCollectionViaPlan = CType(_entidadCollectionViaPlan, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of EntidadEntity)).Count > 0
			' Flag for the IdentidadOrigen route. It is tracked separately from the destination
			' route on the line two above, even though both are Entidad collections through
			' Apunte.
			_alreadyFetchedEntidadCollectionViaApunte_ = CType(_entidadCollectionViaApunte_, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of EntidadEntity)).Count > 0
			_alreadyFetchedEntidadTipoCollectionViaEntidad = CType(_entidadTipoCollectionViaEntidad, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of EntidadTipoEntity)).Count > 0
			_alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa = CType(_grupoEmpresaCollectionViaGrupoEmpresaEmpresa, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of GrupoEmpresaEntity)).Count > 0
			' The three Importacion collections are separate fields, so each route's flag reflects
			' only what was serialized for that route.
			_alreadyFetchedImportacionCollectionViaApunte = CType(_importacionCollectionViaApunte, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ImportacionEntity)).Count > 0
			_alreadyFetchedImportacionCollectionViaProveedor = CType(_importacionCollectionViaProveedor, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ImportacionEntity)).Count > 0
			_alreadyFetchedImportacionCollectionViaCliente = CType(_importacionCollectionViaCliente, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ImportacionEntity)).Count > 0
			_alreadyFetchedImportacionAplicacionCollectionViaImportacion = CType(_importacionAplicacionCollectionViaImportacion, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ImportacionAplicacionEntity)).Count > 0
			_alreadyFetchedPlanCollectionViaApunte = CType(_planCollectionViaApunte, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of PlanEntity)).Count > 0
			_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = CType(_planFrecuenciaTipoCollectionViaPlan, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of PlanFrecuenciaTipoEntity)).Count > 0
			_alreadyFetchedProveedorCollectionViaPlan = CType(_proveedorCollectionViaPlan, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ProveedorEntity)).Count > 0
			_alreadyFetchedProveedorCollectionViaApunte = CType(_proveedorCollectionViaApunte, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of ProveedorEntity)).Count > 0
			' The Usuario collections follow the same per-route rule. For example, an empty
			' ChangeLog route leaves its flag False even when the EmpresaUsuario route has items.
			_alreadyFetchedUsuarioCollectionViaChangeLog = CType(_usuarioCollectionViaChangeLog, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of UsuarioEntity)).Count > 0
			_alreadyFetchedUsuarioCollectionViaEmpresaUsuario = CType(_usuarioCollectionViaEmpresaUsuario, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of UsuarioEntity)).Count > 0
			_alreadyFetchedUsuarioCollectionViaImportacion = CType(_usuarioCollectionViaImportacion, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of UsuarioEntity)).Count > 0
			' Last flag. Each of the 27 "Via" flags here pairs with one two-relation Case in
			' GetRelationsForField, so a new via-field needs both a flag line and a relation case.
			_alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa = CType(_usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa, SD.LLBLGen.Pro.ORMSupportClasses.CollectionCore(Of UsuarioCamposEmpresaMasterEntity)).Count > 0
		End Sub

#End Region

	End Class
End Namespace
