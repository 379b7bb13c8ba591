' Routes a related entity, named by a navigator or field string, into the matching child
' collection of EmpresaEntity. SetRelatedEntityProperty covers both the direct collections and the
' "Via" collections, and sets each collection's _alreadyFetched flag before adding through the
' public property. SetRelatedEntity covers only the seventeen direct collections and adds straight
' to the backing fields, leaving the fetched flags alone. A name that matches no Case is ignored
' in both methods. A related entity of the wrong type makes the DirectCast in its branch throw
' InvalidCastException.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System
Imports System.ComponentModel

Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.HelperClasses
Imports CysaTo.HelperClasses.EntityFields
Imports CysaTo.DaoClasses


Namespace EntityClasses
Partial Public Class EmpresaEntity
	Inherits CommonEntityBase

#Region "Class Member Declarations"
#End Region


#Region "SetRelatedEntity/SetRelatedEntityProperty overrides"
    ''' <summary> Implementation of the routine which searches for the object to set as a field or property on this object (related to this object through a relation in the ORM model).</summary>
    ''' <param name="propertyName">Name of the navigator of this object which represents the property or field.</param> 
    ''' <param name="entity">IEntity to set as a field or property.</param>          
	<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
    Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
        ' The name must match a Case label exactly to have any effect. A name with no matching
        ' label, such as a misspelled navigator, falls through End Select with no error and no
        ' change, so a renamed navigator needs its label updated here.
        Select Case propertyName
            Case "Alarma"
				' The flag is set before the Nothing check, so a call with Nothing still marks
				' Alarma as fetched while adding nothing; every branch below keeps this same
				' order.
				_alreadyFetchedAlarma = True
				If (Not entity Is Nothing) Then
					' Adds through the Alarma property rather than the _alarma field that
					' SetRelatedEntity uses. DirectCast accepts only an AlarmaEntity or a
					' subclass; any other entity type throws here, after the flag has already been
					' set.
					Me.Alarma.Add(DirectCast(entity, AlarmaEntity))
				End If
			Case "Apunte"
				_alreadyFetchedApunte = True
				If (Not entity Is Nothing) Then
					Me.Apunte.Add(DirectCast(entity, ApunteEntity))
				End If
			Case "ChangeLog"
				_alreadyFetchedChangeLog = True
				If (Not entity Is Nothing) Then
					Me.ChangeLog.Add(DirectCast(entity, ChangeLogEntity))
				End If
			Case "Cliente"
				_alreadyFetchedCliente = True
				If (Not entity Is Nothing) Then
					Me.Cliente.Add(DirectCast(entity, ClienteEntity))
				End If
			Case "ConceptoGrupo"
				_alreadyFetchedConceptoGrupo = True
				If (Not entity Is Nothing) Then
					Me.ConceptoGrupo.Add(DirectCast(entity, ConceptoGrupoEntity))
				End If
			Case "DiaNoLaborableMaster"
				_alreadyFetchedDiaNoLaborableMaster = True
				If (Not entity Is Nothing) Then
					Me.DiaNoLaborableMaster.Add(DirectCast(entity, DiaNoLaborableMasterEntity))
				End If
			' EmpresaUsuario is the direct collection of link entities.
			' UsuarioCollectionViaEmpresaUsuario further down holds UsuarioEntity objects reached
			' through them, and it has its own Case and flag.
			Case "EmpresaUsuario"
				_alreadyFetchedEmpresaUsuario = True
				If (Not entity Is Nothing) Then
					Me.EmpresaUsuario.Add(DirectCast(entity, EmpresaUsuarioEntity))
				End If
			Case "Entidad"
				_alreadyFetchedEntidad = True
				If (Not entity Is Nothing) Then
					Me.Entidad.Add(DirectCast(entity, EntidadEntity))
				End If
			Case "GrupoEmpresaEmpresa"
				_alreadyFetchedGrupoEmpresaEmpresa = True
				If (Not entity Is Nothing) Then
					Me.GrupoEmpresaEmpresa.Add(DirectCast(entity, GrupoEmpresaEmpresaEntity))
				End If
			Case "Importacion"
				_alreadyFetchedImportacion = True
				If (Not entity Is Nothing) Then
					Me.Importacion.Add(DirectCast(entity, ImportacionEntity))
				End If
			Case "Plan"
				_alreadyFetchedPlan = True
				If (Not entity Is Nothing) Then
					Me.Plan.Add(DirectCast(entity, PlanEntity))
				End If
			Case "Proveedor"
				_alreadyFetchedProveedor = True
				If (Not entity Is Nothing) Then
					Me.Proveedor.Add(DirectCast(entity, ProveedorEntity))
				End If
			Case "UsuarioCamposClienteMaster"
				_alreadyFetchedUsuarioCamposClienteMaster = True
				If (Not entity Is Nothing) Then
					Me.UsuarioCamposClienteMaster.Add(DirectCast(entity, UsuarioCamposClienteMasterEntity))
				End If
			Case "UsuarioCamposEmpresaMasterEmpresa"
				_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa = True
				If (Not entity Is Nothing) Then
					Me.UsuarioCamposEmpresaMasterEmpresa.Add(DirectCast(entity, UsuarioCamposEmpresaMasterEmpresaEntity))
				End If
			Case "UsuarioCamposEntidadBancoMaster"
				_alreadyFetchedUsuarioCamposEntidadBancoMaster = True
				If (Not entity Is Nothing) Then
					Me.UsuarioCamposEntidadBancoMaster.Add(DirectCast(entity, UsuarioCamposEntidadBancoMasterEntity))
				End If
			Case "UsuarioCamposEntidadCajaMaster"
				_alreadyFetchedUsuarioCamposEntidadCajaMaster = True
				If (Not entity Is Nothing) Then
					Me.UsuarioCamposEntidadCajaMaster.Add(DirectCast(entity, UsuarioCamposEntidadCajaMasterEntity))
				End If
			Case "UsuarioCamposProveedorMaster"
				_alreadyFetchedUsuarioCamposProveedorMaster = True
				If (Not entity Is Nothing) Then
					Me.UsuarioCamposProveedorMaster.Add(DirectCast(entity, UsuarioCamposProveedorMasterEntity))
				End If
			' From here on, each Case serves a "Via" collection, holding entities reached through
			' one of the direct collections above. SetRelatedEntity has no Case for any of these
			' names, so only this method can fill them.
			Case "AlarmaIconCollectionViaAlarma"
				_alreadyFetchedAlarmaIconCollectionViaAlarma = True
				If (Not entity Is Nothing) Then
					Me.AlarmaIconCollectionViaAlarma.Add(DirectCast(entity, AlarmaIconEntity))
				End If
			Case "AlarmaTipoCollectionViaAlarma"
				_alreadyFetchedAlarmaTipoCollectionViaAlarma = True
				If (Not entity Is Nothing) Then
					Me.AlarmaTipoCollectionViaAlarma.Add(DirectCast(entity, AlarmaTipoEntity))
				End If
			Case "ApunteEstatusCollectionViaApunte"
				_alreadyFetchedApunteEstatusCollectionViaApunte = True
				If (Not entity Is Nothing) Then
					Me.ApunteEstatusCollectionViaApunte.Add(DirectCast(entity, ApunteEstatusEntity))
				End If
			' ApunteTipoEntity goes into two separate collections, this one and
			' ApunteTipoCollectionViaPlan. Only propertyName picks the target, so the same entity
			' passed under each name lands in both, each with its own flag.
			Case "ApunteTipoCollectionViaApunte"
				_alreadyFetchedApunteTipoCollectionViaApunte = True
				If (Not entity Is Nothing) Then
					Me.ApunteTipoCollectionViaApunte.Add(DirectCast(entity, ApunteTipoEntity))
				End If
			Case "ApunteTipoCollectionViaPlan"
				_alreadyFetchedApunteTipoCollectionViaPlan = True
				If (Not entity Is Nothing) Then
					Me.ApunteTipoCollectionViaPlan.Add(DirectCast(entity, ApunteTipoEntity))
				End If
			Case "ChangeLogAccionTipoCollectionViaChangeLog"
				_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = True
				If (Not entity Is Nothing) Then
					Me.ChangeLogAccionTipoCollectionViaChangeLog.Add(DirectCast(entity, ChangeLogAccionTipoEntity))
				End If
			Case "ChangeLogAreaCollectionViaChangeLog"
				_alreadyFetchedChangeLogAreaCollectionViaChangeLog = True
				If (Not entity Is Nothing) Then
					Me.ChangeLogAreaCollectionViaChangeLog.Add(DirectCast(entity, ChangeLogAreaEntity))
				End If
			' ClienteEntity can reach three collections: Cliente, this one, and
			' ClienteCollectionViaApunte. Setting one of their flags does not mark the other two
			' as fetched.
			Case "ClienteCollectionViaPlan"
				_alreadyFetchedClienteCollectionViaPlan = True
				If (Not entity Is Nothing) Then
					Me.ClienteCollectionViaPlan.Add(DirectCast(entity, ClienteEntity))
				End If
			Case "ClienteCollectionViaApunte"
				_alreadyFetchedClienteCollectionViaApunte = True
				If (Not entity Is Nothing) Then
					Me.ClienteCollectionViaApunte.Add(DirectCast(entity, ClienteEntity))
				End If
			' EntidadEntity has four targets in this method: Entidad, this one,
			' EntidadCollectionViaPlan, and EntidadCollectionViaApunte_ below.
			Case "EntidadCollectionViaApunte"
				_alreadyFetchedEntidadCollectionViaApunte = True
				If (Not entity Is Nothing) Then
					Me.EntidadCollectionViaApunte.Add(DirectCast(entity, EntidadEntity))
				End If
			Case "EntidadCollectionViaPlan"
				_alreadyFetchedEntidadCollectionViaPlan = True
				If (Not entity Is Nothing) Then
					Me.EntidadCollectionViaPlan.Add(DirectCast(entity, EntidadEntity))
				End If
			' The trailing underscore belongs to the name. "EntidadCollectionViaApunte_" and
			' "EntidadCollectionViaApunte" are different Case labels with separate collections and
			' flags, so dropping the underscore sends the entity to the other collection.
			Case "EntidadCollectionViaApunte_"
				_alreadyFetchedEntidadCollectionViaApunte_ = True
				If (Not entity Is Nothing) Then
					Me.EntidadCollectionViaApunte_.Add(DirectCast(entity, EntidadEntity))
				End If
			Case "EntidadTipoCollectionViaEntidad"
				_alreadyFetchedEntidadTipoCollectionViaEntidad = True
				If (Not entity Is Nothing) Then
					Me.EntidadTipoCollectionViaEntidad.Add(DirectCast(entity, EntidadTipoEntity))
				End If
			Case "GrupoEmpresaCollectionViaGrupoEmpresaEmpresa"
				_alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa = True
				If (Not entity Is Nothing) Then
					Me.GrupoEmpresaCollectionViaGrupoEmpresaEmpresa.Add(DirectCast(entity, GrupoEmpresaEntity))
				End If
			' ImportacionEntity has four targets in this method: Importacion, and the three "Via"
			' collections through Apunte, Proveedor and Cliente.
			Case "ImportacionCollectionViaApunte"
				_alreadyFetchedImportacionCollectionViaApunte = True
				If (Not entity Is Nothing) Then
					Me.ImportacionCollectionViaApunte.Add(DirectCast(entity, ImportacionEntity))
				End If
			Case "ImportacionCollectionViaProveedor"
				_alreadyFetchedImportacionCollectionViaProveedor = True
				If (Not entity Is Nothing) Then
					Me.ImportacionCollectionViaProveedor.Add(DirectCast(entity, ImportacionEntity))
				End If
			Case "ImportacionCollectionViaCliente"
				_alreadyFetchedImportacionCollectionViaCliente = True
				If (Not entity Is Nothing) Then
					Me.ImportacionCollectionViaCliente.Add(DirectCast(entity, ImportacionEntity))
				End If
			Case "ImportacionAplicacionCollectionViaImportacion"
				_alreadyFetchedImportacionAplicacionCollectionViaImportacion = True
				If (Not entity Is Nothing) Then
					Me.ImportacionAplicacionCollectionViaImportacion.Add(DirectCast(entity, ImportacionAplicacionEntity))
				End If
			Case "PlanCollectionViaApunte"
				_alreadyFetchedPlanCollectionViaApunte = True
				If (Not entity Is Nothing) Then
					Me.PlanCollectionViaApunte.Add(DirectCast(entity, PlanEntity))
				End If
			' The cast target is PlanFrecuenciaTipoEntity, not PlanEntity. A PlanEntity passed
			' under this name throws.
			Case "PlanFrecuenciaTipoCollectionViaPlan"
				_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = True
				If (Not entity Is Nothing) Then
					Me.PlanFrecuenciaTipoCollectionViaPlan.Add(DirectCast(entity, PlanFrecuenciaTipoEntity))
				End If
			Case "ProveedorCollectionViaPlan"
				_alreadyFetchedProveedorCollectionViaPlan = True
				If (Not entity Is Nothing) Then
					Me.ProveedorCollectionViaPlan.Add(DirectCast(entity, ProveedorEntity))
				End If
			Case "ProveedorCollectionViaApunte"
				_alreadyFetchedProveedorCollectionViaApunte = True
				If (Not entity Is Nothing) Then
					Me.ProveedorCollectionViaApunte.Add(DirectCast(entity, ProveedorEntity))
				End If
			' UsuarioEntity has three separate collections, reached through ChangeLog,
			' EmpresaUsuario and Importacion, and the three flags are independent.
			Case "UsuarioCollectionViaChangeLog"
				_alreadyFetchedUsuarioCollectionViaChangeLog = True
				If (Not entity Is Nothing) Then
					Me.UsuarioCollectionViaChangeLog.Add(DirectCast(entity, UsuarioEntity))
				End If
			Case "UsuarioCollectionViaEmpresaUsuario"
				_alreadyFetchedUsuarioCollectionViaEmpresaUsuario = True
				If (Not entity Is Nothing) Then
					Me.UsuarioCollectionViaEmpresaUsuario.Add(DirectCast(entity, UsuarioEntity))
				End If
			Case "UsuarioCollectionViaImportacion"
				_alreadyFetchedUsuarioCollectionViaImportacion = True
				If (Not entity Is Nothing) Then
					Me.UsuarioCollectionViaImportacion.Add(DirectCast(entity, UsuarioEntity))
				End If
			' Casts to UsuarioCamposEmpresaMasterEntity, while the direct
			' UsuarioCamposEmpresaMasterEmpresa Case above casts to
			' UsuarioCamposEmpresaMasterEmpresaEntity. The two names differ only by their suffix,
			' so the wrong one throws on the cast.
			Case "UsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa"
				_alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa = True
				If (Not entity Is Nothing) Then
					Me.UsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa.Add(DirectCast(entity, UsuarioCamposEmpresaMasterEntity))
				End If
        End Select
    End Sub

    ''' <summary> Implementation of the routine which searches for the object to set as a field on this object (related to this object through a relation in the ORM model).</summary>
    ''' <param name="relatedEntity">IEntity to set as a related entity.</param>
    ''' <param name="fieldName">Name of the field in this object which represents the relation.</param>          
	<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
    Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
        ' The parameter order is the reverse of SetRelatedEntityProperty: the entity comes first
        ' and the name second. This method does no Nothing check and sets no _alreadyFetched flag.
        ' A Nothing relatedEntity casts to Nothing and is passed on to the collection's Add.
        Select Case fieldName
            Case "Alarma"
				' Writes to the _alarma field directly instead of going through the Alarma
				' property. Any behaviour of that property, such as creating or loading the
				' collection, is therefore bypassed.
				_alarma.Add(DirectCast(relatedEntity, AlarmaEntity))
			Case "Apunte"
				_apunte.Add(DirectCast(relatedEntity, ApunteEntity))
			Case "ChangeLog"
				_changeLog.Add(DirectCast(relatedEntity, ChangeLogEntity))
			Case "Cliente"
				_cliente.Add(DirectCast(relatedEntity, ClienteEntity))
			Case "ConceptoGrupo"
				_conceptoGrupo.Add(DirectCast(relatedEntity, ConceptoGrupoEntity))
			Case "DiaNoLaborableMaster"
				_diaNoLaborableMaster.Add(DirectCast(relatedEntity, DiaNoLaborableMasterEntity))
			Case "EmpresaUsuario"
				_empresaUsuario.Add(DirectCast(relatedEntity, EmpresaUsuarioEntity))
			Case "Entidad"
				_entidad.Add(DirectCast(relatedEntity, EntidadEntity))
			Case "GrupoEmpresaEmpresa"
				' GrupoEmpresaEmpresa is the only group-link collection handled here.
				' GrupoEmpresaCollectionViaGrupoEmpresaEmpresa can be filled only through
				' SetRelatedEntityProperty.
				_grupoEmpresaEmpresa.Add(DirectCast(relatedEntity, GrupoEmpresaEmpresaEntity))
			Case "Importacion"
				_importacion.Add(DirectCast(relatedEntity, ImportacionEntity))
			Case "Plan"
				_plan.Add(DirectCast(relatedEntity, PlanEntity))
			Case "Proveedor"
				_proveedor.Add(DirectCast(relatedEntity, ProveedorEntity))
			Case "UsuarioCamposClienteMaster"
				_usuarioCamposClienteMaster.Add(DirectCast(relatedEntity, UsuarioCamposClienteMasterEntity))
			Case "UsuarioCamposEmpresaMasterEmpresa"
				' Expects the link type UsuarioCamposEmpresaMasterEmpresaEntity. The master type,
				' which SetRelatedEntityProperty handles under a longer "Via" name, has no Case
				' here and is silently ignored.
				_usuarioCamposEmpresaMasterEmpresa.Add(DirectCast(relatedEntity, UsuarioCamposEmpresaMasterEmpresaEntity))
			Case "UsuarioCamposEntidadBancoMaster"
				_usuarioCamposEntidadBancoMaster.Add(DirectCast(relatedEntity, UsuarioCamposEntidadBancoMasterEntity))
			Case "UsuarioCamposEntidadCajaMaster"
				_usuarioCamposEntidadCajaMaster.Add(DirectCast(relatedEntity, UsuarioCamposEntidadCajaMasterEntity))
			Case "UsuarioCamposProveedorMaster"
				' This is the last Case. Every "Via" name, for example "ClienteCollectionViaPlan",
				' reaches End Select unmatched and does nothing in this method.
				_usuarioCamposProveedorMaster.Add(DirectCast(relatedEntity, UsuarioCamposProveedorMasterEntity))
        End Select
    End Sub
#End Region
End Class
End Namespace
