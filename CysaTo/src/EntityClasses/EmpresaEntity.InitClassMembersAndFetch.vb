' Sets up the Empresa entity's metadata, member collections and single-entity fetch. A shared
' routine builds the custom-property dictionaries. InitClassMembers creates one empty, unloaded
' collection for each related entity set and then runs the injection and completion hooks. Fetch
' writes a key into the first field and asks the DAO from CreateDAOInstance to load the row into
' this instance. The shared properties hand out relation objects and prefetch path elements that
' callers combine to load related rows together with an Empresa.
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace EntityClasses
	Partial Public Class EmpresaEntity
		Inherits CommonEntityBase

#Region "Static CustomPropertyHashtable setup"

		''' <summary>Sets up the static hashtables with customproperties </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Both shared dictionaries are replaced with new instances rather than cleared, so a
			' reference obtained earlier through CustomProperties keeps pointing at the old,
			' detached dictionary.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			' Each field gets its own empty dictionary because fieldHashtable is reassigned before
			' every Add; reusing one instance would make all fields share the same custom
			' properties.
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			' Dictionary.Add throws on a duplicate key, so each field name may appear only once in
			' this routine; keys are compared case-sensitively, so lookups must use the exact
			' spelling written here.
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreEmpresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Nifempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FechaPeriodoInicialEmpresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsActivoEmpresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("PeriodosHistoricosEmpresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("PeriodosEnEstudioEmpresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("MonedaEmpresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("ParametrizacionEmpresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasEmpresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("LogoEmpresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			' This is the last field registered; every dictionary added here starts empty, so a
			' lookup of any field name returns a dictionary with no entries.
			_fieldsCustomProperties.Add("TiempoUltimoControlPeriodoEmpresa", fieldHashtable)

		End Sub

#End Region

		''' <summary> initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Sub InitClassMembers()
			' Each collection is built with the factory of its own entity type; the cast to
			' IEntityFactory selects the constructor overload that takes a factory, and the
			' collection uses that factory to create its elements.
			_alarma = New CysaTo.CollectionClasses.AlarmaCollection(DirectCast(New CysaTo.FactoryClasses.AlarmaEntityFactory(), IEntityFactory))
			' Links the collection back to this instance under the name "Empresa"; every directly
			' related collection up to _usuarioCamposProveedorMaster is linked with the same name.
			_alarma.SetContainingEntityInfo(Me, "Empresa")
			' Both flags start False, so the collection counts as not yet loaded and is not marked
			' to reload on each access; the same pair of assignments follows every collection
			' below.
			_alwaysFetchAlarma = False
			_alreadyFetchedAlarma = False
			_apunte = New CysaTo.CollectionClasses.ApunteCollection(DirectCast(New CysaTo.FactoryClasses.ApunteEntityFactory(), IEntityFactory))
			_apunte.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchApunte = False
			_alreadyFetchedApunte = False
			_changeLog = New CysaTo.CollectionClasses.ChangeLogCollection(DirectCast(New CysaTo.FactoryClasses.ChangeLogEntityFactory(), IEntityFactory))
			_changeLog.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchChangeLog = False
			_alreadyFetchedChangeLog = False
			_cliente = New CysaTo.CollectionClasses.ClienteCollection(DirectCast(New CysaTo.FactoryClasses.ClienteEntityFactory(), IEntityFactory))
			_cliente.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchCliente = False
			_alreadyFetchedCliente = False
			_conceptoGrupo = New CysaTo.CollectionClasses.ConceptoGrupoCollection(DirectCast(New CysaTo.FactoryClasses.ConceptoGrupoEntityFactory(), IEntityFactory))
			_conceptoGrupo.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchConceptoGrupo = False
			_alreadyFetchedConceptoGrupo = False
			_diaNoLaborableMaster = New CysaTo.CollectionClasses.DiaNoLaborableMasterCollection(DirectCast(New CysaTo.FactoryClasses.DiaNoLaborableMasterEntityFactory(), IEntityFactory))
			_diaNoLaborableMaster.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchDiaNoLaborableMaster = False
			_alreadyFetchedDiaNoLaborableMaster = False
			_empresaUsuario = New CysaTo.CollectionClasses.EmpresaUsuarioCollection(DirectCast(New CysaTo.FactoryClasses.EmpresaUsuarioEntityFactory(), IEntityFactory))
			_empresaUsuario.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchEmpresaUsuario = False
			_alreadyFetchedEmpresaUsuario = False
			_entidad = New CysaTo.CollectionClasses.EntidadCollection(DirectCast(New CysaTo.FactoryClasses.EntidadEntityFactory(), IEntityFactory))
			_entidad.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchEntidad = False
			_alreadyFetchedEntidad = False
			_grupoEmpresaEmpresa = New CysaTo.CollectionClasses.GrupoEmpresaEmpresaCollection(DirectCast(New CysaTo.FactoryClasses.GrupoEmpresaEmpresaEntityFactory(), IEntityFactory))
			_grupoEmpresaEmpresa.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchGrupoEmpresaEmpresa = False
			_alreadyFetchedGrupoEmpresaEmpresa = False
			_importacion = New CysaTo.CollectionClasses.ImportacionCollection(DirectCast(New CysaTo.FactoryClasses.ImportacionEntityFactory(), IEntityFactory))
			_importacion.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchImportacion = False
			_alreadyFetchedImportacion = False
			_plan = New CysaTo.CollectionClasses.PlanCollection(DirectCast(New CysaTo.FactoryClasses.PlanEntityFactory(), IEntityFactory))
			_plan.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchPlan = False
			_alreadyFetchedPlan = False
			_proveedor = New CysaTo.CollectionClasses.ProveedorCollection(DirectCast(New CysaTo.FactoryClasses.ProveedorEntityFactory(), IEntityFactory))
			_proveedor.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchProveedor = False
			_alreadyFetchedProveedor = False
			_usuarioCamposClienteMaster = New CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection(DirectCast(New CysaTo.FactoryClasses.UsuarioCamposClienteMasterEntityFactory(), IEntityFactory))
			_usuarioCamposClienteMaster.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchUsuarioCamposClienteMaster = False
			_alreadyFetchedUsuarioCamposClienteMaster = False
			_usuarioCamposEmpresaMasterEmpresa = New CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection(DirectCast(New CysaTo.FactoryClasses.UsuarioCamposEmpresaMasterEmpresaEntityFactory(), IEntityFactory))
			_usuarioCamposEmpresaMasterEmpresa.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchUsuarioCamposEmpresaMasterEmpresa = False
			_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa = False
			_usuarioCamposEntidadBancoMaster = New CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection(DirectCast(New CysaTo.FactoryClasses.UsuarioCamposEntidadBancoMasterEntityFactory(), IEntityFactory))
			_usuarioCamposEntidadBancoMaster.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchUsuarioCamposEntidadBancoMaster = False
			_alreadyFetchedUsuarioCamposEntidadBancoMaster = False
			_usuarioCamposEntidadCajaMaster = New CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection(DirectCast(New CysaTo.FactoryClasses.UsuarioCamposEntidadCajaMasterEntityFactory(), IEntityFactory))
			_usuarioCamposEntidadCajaMaster.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchUsuarioCamposEntidadCajaMaster = False
			_alreadyFetchedUsuarioCamposEntidadCajaMaster = False
			_usuarioCamposProveedorMaster = New CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection(DirectCast(New CysaTo.FactoryClasses.UsuarioCamposProveedorMasterEntityFactory(), IEntityFactory))
			_usuarioCamposProveedorMaster.SetContainingEntityInfo(Me, "Empresa")
			_alwaysFetchUsuarioCamposProveedorMaster = False
			_alreadyFetchedUsuarioCamposProveedorMaster = False
			' From here on the fields are collections reached through an intermediate entity (the
			' name after "Via"), and unlike the ones above they get no SetContainingEntityInfo
			' call, only their two flags.
			_alarmaIconCollectionViaAlarma = New CysaTo.CollectionClasses.AlarmaIconCollection(DirectCast(New CysaTo.FactoryClasses.AlarmaIconEntityFactory(), IEntityFactory))
			_alwaysFetchAlarmaIconCollectionViaAlarma = False
			_alreadyFetchedAlarmaIconCollectionViaAlarma = False
			_alarmaTipoCollectionViaAlarma = New CysaTo.CollectionClasses.AlarmaTipoCollection(DirectCast(New CysaTo.FactoryClasses.AlarmaTipoEntityFactory(), IEntityFactory))
			_alwaysFetchAlarmaTipoCollectionViaAlarma = False
			_alreadyFetchedAlarmaTipoCollectionViaAlarma = False
			_apunteEstatusCollectionViaApunte = New CysaTo.CollectionClasses.ApunteEstatusCollection(DirectCast(New CysaTo.FactoryClasses.ApunteEstatusEntityFactory(), IEntityFactory))
			_alwaysFetchApunteEstatusCollectionViaApunte = False
			_alreadyFetchedApunteEstatusCollectionViaApunte = False
			_apunteTipoCollectionViaApunte = New CysaTo.CollectionClasses.ApunteTipoCollection(DirectCast(New CysaTo.FactoryClasses.ApunteTipoEntityFactory(), IEntityFactory))
			_alwaysFetchApunteTipoCollectionViaApunte = False
			_alreadyFetchedApunteTipoCollectionViaApunte = False
			' ApunteTipo appears twice, through Apunte and through Plan; they are separate
			' instances with separate flags, so loading one leaves the other empty.
			_apunteTipoCollectionViaPlan = New CysaTo.CollectionClasses.ApunteTipoCollection(DirectCast(New CysaTo.FactoryClasses.ApunteTipoEntityFactory(), IEntityFactory))
			_alwaysFetchApunteTipoCollectionViaPlan = False
			_alreadyFetchedApunteTipoCollectionViaPlan = False
			_changeLogAccionTipoCollectionViaChangeLog = New CysaTo.CollectionClasses.ChangeLogAccionTipoCollection(DirectCast(New CysaTo.FactoryClasses.ChangeLogAccionTipoEntityFactory(), IEntityFactory))
			_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog = False
			_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = False
			_changeLogAreaCollectionViaChangeLog = New CysaTo.CollectionClasses.ChangeLogAreaCollection(DirectCast(New CysaTo.FactoryClasses.ChangeLogAreaEntityFactory(), IEntityFactory))
			_alwaysFetchChangeLogAreaCollectionViaChangeLog = False
			_alreadyFetchedChangeLogAreaCollectionViaChangeLog = False
			' Cliente is likewise reached by two paths, Plan here and Apunte next, each with its
			' own collection and flags.
			_clienteCollectionViaPlan = New CysaTo.CollectionClasses.ClienteCollection(DirectCast(New CysaTo.FactoryClasses.ClienteEntityFactory(), IEntityFactory))
			_alwaysFetchClienteCollectionViaPlan = False
			_alreadyFetchedClienteCollectionViaPlan = False
			_clienteCollectionViaApunte = New CysaTo.CollectionClasses.ClienteCollection(DirectCast(New CysaTo.FactoryClasses.ClienteEntityFactory(), IEntityFactory))
			_alwaysFetchClienteCollectionViaApunte = False
			_alreadyFetchedClienteCollectionViaApunte = False
			_entidadCollectionViaApunte = New CysaTo.CollectionClasses.EntidadCollection(DirectCast(New CysaTo.FactoryClasses.EntidadEntityFactory(), IEntityFactory))
			_alwaysFetchEntidadCollectionViaApunte = False
			_alreadyFetchedEntidadCollectionViaApunte = False
			_entidadCollectionViaPlan = New CysaTo.CollectionClasses.EntidadCollection(DirectCast(New CysaTo.FactoryClasses.EntidadEntityFactory(), IEntityFactory))
			_alwaysFetchEntidadCollectionViaPlan = False
			_alreadyFetchedEntidadCollectionViaPlan = False
			' This field, with its trailing underscore, is a different instance from
			' _entidadCollectionViaApunte even though both hold Entidad rows reached through
			' Apunte; each has its own flags, so edits must keep the two names apart.
			_entidadCollectionViaApunte_ = New CysaTo.CollectionClasses.EntidadCollection(DirectCast(New CysaTo.FactoryClasses.EntidadEntityFactory(), IEntityFactory))
			_alwaysFetchEntidadCollectionViaApunte_ = False
			_alreadyFetchedEntidadCollectionViaApunte_ = False
			_entidadTipoCollectionViaEntidad = New CysaTo.CollectionClasses.EntidadTipoCollection(DirectCast(New CysaTo.FactoryClasses.EntidadTipoEntityFactory(), IEntityFactory))
			_alwaysFetchEntidadTipoCollectionViaEntidad = False
			_alreadyFetchedEntidadTipoCollectionViaEntidad = False
			_grupoEmpresaCollectionViaGrupoEmpresaEmpresa = New CysaTo.CollectionClasses.GrupoEmpresaCollection(DirectCast(New CysaTo.FactoryClasses.GrupoEmpresaEntityFactory(), IEntityFactory))
			_alwaysFetchGrupoEmpresaCollectionViaGrupoEmpresaEmpresa = False
			_alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa = False
			_importacionCollectionViaApunte = New CysaTo.CollectionClasses.ImportacionCollection(DirectCast(New CysaTo.FactoryClasses.ImportacionEntityFactory(), IEntityFactory))
			_alwaysFetchImportacionCollectionViaApunte = False
			_alreadyFetchedImportacionCollectionViaApunte = False
			' Importacion is reached three ways (Apunte, Proveedor, Cliente), and each path has
			' its own collection object.
			_importacionCollectionViaProveedor = New CysaTo.CollectionClasses.ImportacionCollection(DirectCast(New CysaTo.FactoryClasses.ImportacionEntityFactory(), IEntityFactory))
			_alwaysFetchImportacionCollectionViaProveedor = False
			_alreadyFetchedImportacionCollectionViaProveedor = False
			_importacionCollectionViaCliente = New CysaTo.CollectionClasses.ImportacionCollection(DirectCast(New CysaTo.FactoryClasses.ImportacionEntityFactory(), IEntityFactory))
			_alwaysFetchImportacionCollectionViaCliente = False
			_alreadyFetchedImportacionCollectionViaCliente = False
			_importacionAplicacionCollectionViaImportacion = New CysaTo.CollectionClasses.ImportacionAplicacionCollection(DirectCast(New CysaTo.FactoryClasses.ImportacionAplicacionEntityFactory(), IEntityFactory))
			_alwaysFetchImportacionAplicacionCollectionViaImportacion = False
			_alreadyFetchedImportacionAplicacionCollectionViaImportacion = False
			_planCollectionViaApunte = New CysaTo.CollectionClasses.PlanCollection(DirectCast(New CysaTo.FactoryClasses.PlanEntityFactory(), IEntityFactory))
			_alwaysFetchPlanCollectionViaApunte = False
			_alreadyFetchedPlanCollectionViaApunte = False
			_planFrecuenciaTipoCollectionViaPlan = New CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection(DirectCast(New CysaTo.FactoryClasses.PlanFrecuenciaTipoEntityFactory(), IEntityFactory))
			_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = False
			_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = False
			_proveedorCollectionViaPlan = New CysaTo.CollectionClasses.ProveedorCollection(DirectCast(New CysaTo.FactoryClasses.ProveedorEntityFactory(), IEntityFactory))
			_alwaysFetchProveedorCollectionViaPlan = False
			_alreadyFetchedProveedorCollectionViaPlan = False
			_proveedorCollectionViaApunte = New CysaTo.CollectionClasses.ProveedorCollection(DirectCast(New CysaTo.FactoryClasses.ProveedorEntityFactory(), IEntityFactory))
			_alwaysFetchProveedorCollectionViaApunte = False
			_alreadyFetchedProveedorCollectionViaApunte = False
			' Usuario is also reached three ways (ChangeLog, EmpresaUsuario, Importacion), again
			' as three independent collections.
			_usuarioCollectionViaChangeLog = New CysaTo.CollectionClasses.UsuarioCollection(DirectCast(New CysaTo.FactoryClasses.UsuarioEntityFactory(), IEntityFactory))
			_alwaysFetchUsuarioCollectionViaChangeLog = False
			_alreadyFetchedUsuarioCollectionViaChangeLog = False
			_usuarioCollectionViaEmpresaUsuario = New CysaTo.CollectionClasses.UsuarioCollection(DirectCast(New CysaTo.FactoryClasses.UsuarioEntityFactory(), IEntityFactory))
			_alwaysFetchUsuarioCollectionViaEmpresaUsuario = False
			_alreadyFetchedUsuarioCollectionViaEmpresaUsuario = False
			_usuarioCollectionViaImportacion = New CysaTo.CollectionClasses.UsuarioCollection(DirectCast(New CysaTo.FactoryClasses.UsuarioEntityFactory(), IEntityFactory))
			_alwaysFetchUsuarioCollectionViaImportacion = False
			_alreadyFetchedUsuarioCollectionViaImportacion = False
			_usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa = New CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterCollection(DirectCast(New CysaTo.FactoryClasses.UsuarioCamposEmpresaMasterEntityFactory(), IEntityFactory))
			_alwaysFetchUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa = False
			_alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa = False
			' Called only after every collection and flag above has been assigned, so nothing it
			' sets can be overwritten by the initialization steps above.
			PerformDependencyInjection()

			' The completion hook runs last, so an implementation of it sees all members already
			' created.
			OnInitClassMembersComplete()
		End Sub



		''' <summary>
		''' Private method which will be called during a fetch for this Entity when the Entity isn't new. It will fetch out a new instance of the requested Entity directly from the DB (ignoring the current Transaction) and merge the fetched Entity into this Entity. Both has to be of the same type. Should only be called when the PK of this object is set (not null)
		''' </summary>
		''' <param name="idempresa">PK value for Empresa which data should be fetched into this Empresa object</param>
		''' <param name="prefetchPathToUse">A path if definedto indicate which other Entities to prefetch into the graph. </param>
		''' <param name="contextToUse">Context to use for fetch</param>
		''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList object which is applicable to fields which should be excluded from a fetch (delta-fetch) and/or which fields to include in the fetch (projection). If none are specified, all fields will be fetched. If null, no field extension is applied.</param>
		Private Function Fetch(ByVal idempresa As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			' toReturn starts False; if FetchExisting throws, the exception leaves the method
			' after the Finally block and no value is returned.
			Dim toReturn As Boolean
			Try
				' The OnFetch hook runs before the DAO is created or any field is touched.
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()

				' Writes the requested key straight into the first field through
				' ForcedCurrentValueWrite, so the DAO call on the next line fetches by idempresa;
				' for example, passing 5 loads the Empresa row whose key is 5 into this instance.
				DirectCast(Fields(0), IEntityFieldCore).ForcedCurrentValueWrite(idempresa)
				' Passes this entity's own Transaction together with the caller's prefetch path,
				' context and field list; the DAO fills this instance in place instead of
				' returning a new object.
				dao.FetchExisting(Me, Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' The result comes from the field state after the call, not from the absence of an
				' exception: True only when the state is Fetched, False otherwise, such as when no
				' row matched.
				toReturn = Fields.State = SD.LLBLGen.Pro.ORMSupportClasses.EntityState.Fetched
			Finally
				' Placed in Finally so the completion hook runs whether the fetch succeeds, finds
				' nothing or throws, which keeps every OnFetch call paired with an OnFetchComplete
				' call.
				OnFetchComplete()
			End Try
			Return toReturn

		End Function


		''' <summary>
		''' Fetch gets its data access object from here; each call builds a new DAO through
		''' DAOFactory.
		''' </summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateEmpresaDAO()
		End Function

		''' <summary>
		''' Returns a new factory on each call, so no factory instance is shared between calls.
		''' </summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New EmpresaEntityFactory()
		End Function


#Region "Class Property Declarations"
		''' <summary> The relations object holding all relations of this entity with other entity classes. </summary>
		Public Shared ReadOnly Property Relations() As EmpresaRelations
			Get
				' A new EmpresaRelations object is built on every access; nothing is cached, so
				' callers needing it repeatedly should keep their own reference.
				Return New EmpresaRelations()
			End Get
		End Property

		''' <summary> The custom properties for the type of this entity instance.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' Returns the shared dictionary built by SetupCustomPropertyHashtables; all
				' callers get the same instance, so a change made through one reference is visible
				' to all.
				Return _customProperties
			End Get
		End Property

		''' <summary> Creates a new PrefetchPathElement object to prefetch the related Alarma entities of this Empresa.</summary>
		Public Shared ReadOnly Property PrefetchPathAlarma() As IPrefetchPathElement
			Get
				' Each access builds a fresh element with an empty collection to receive the
				' prefetched rows, takes the first relation that GetRelationsForField returns for
				' "Alarma" and marks it OneToMany; the Nothing arguments leave sorting and
				' filtering unset.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.AlarmaCollection(), CType(GetRelationsForField("Alarma")(0), IEntityRelation), 17, 0, 0, Nothing, Nothing, Nothing, "Alarma", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Creates a new PrefetchPathElement object to prefetch the related Apunte entities of this Empresa.</summary>
		Public Shared ReadOnly Property PrefetchPathApunte() As IPrefetchPathElement
			Get
				' Same pattern for Apunte; among the numeric arguments only the second differs
				' between these elements, and the collection type, relation name and property name
				' must all name the same entity.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteCollection(), CType(GetRelationsForField("Apunte")(0), IEntityRelation), 17, 4, 0, Nothing, Nothing, Nothing, "Apunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Creates a new PrefetchPathElement object to prefetch the related ChangeLog entities of this Empresa.</summary>
		Public Shared ReadOnly Property PrefetchPathChangeLog() As IPrefetchPathElement
			Get
				' Relies on GetRelationsForField("ChangeLog") returning at least one relation;
				' taking index 0 on an empty result throws at the moment the property is read.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ChangeLogCollection(), CType(GetRelationsForField("ChangeLog")(0), IEntityRelation), 17, 7, 0, Nothing, Nothing, Nothing, "ChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property


		''' <summary> Creates a new PrefetchPathElement object to prefetch the related Cliente entities of this Empresa.</summary>
		Public Shared ReadOnly Property PrefetchPathCliente() As IPrefetchPathElement
			Get
				' A new element and collection are created per call, so adding this element to two
				' paths does not make them share retrieved rows.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ClienteCollection(), CType(GetRelationsForField("Cliente")(0), IEntityRelation), 17, 10, 0, Nothing, Nothing, Nothing, "Cliente", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Creates a new PrefetchPathElement object to prefetch the related ConceptoGrupo entities of this Empresa.</summary>
		Public Shared ReadOnly Property PrefetchPathConceptoGrupo() As IPrefetchPathElement
			Get
				' Follows the same argument order as the other elements, with ConceptoGrupo as the
				' relation name and the property that receives the prefetched rows.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ConceptoGrupoCollection(), CType(GetRelationsForField("ConceptoGrupo")(0), IEntityRelation), 17, 13, 0, Nothing, Nothing, Nothing, "ConceptoGrupo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Creates a new PrefetchPathElement object to prefetch the related DiaNoLaborableMaster entities of this Empresa.</summary>
		Public Shared ReadOnly Property PrefetchPathDiaNoLaborableMaster() As IPrefetchPathElement
			Get
				' The name string passed to GetRelationsForField and the property-name argument
				' are the same text; changing one without the other would join through one
				' relation and store results under a different property.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.DiaNoLaborableMasterCollection(), CType(GetRelationsForField("DiaNoLaborableMaster")(0), IEntityRelation), 17, 16, 0, Nothing, Nothing, Nothing, "DiaNoLaborableMaster", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Creates a new PrefetchPathElement object to prefetch the related EmpresaUsuario entities of this Empresa.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaUsuario() As IPrefetchPathElement
			Get
				' EmpresaUsuario rows are prefetched as a one-to-many set from this Empresa; the
				' Usuario rows reached through them are a separate collection with no element
				' here.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaUsuarioCollection(), CType(GetRelationsForField("EmpresaUsuario")(0), IEntityRelation), 17, 18, 0, Nothing, Nothing, Nothing, "EmpresaUsuario", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Creates a new PrefetchPathElement object to prefetch the related Entidad entities of this Empresa.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidad() As IPrefetchPathElement
			Get
				' Last prefetch element here: Entidad is loaded one-to-many, built in the same way
				' as the elements above, with its own relation, collection and property name.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), CType(GetRelationsForField("Entidad")(0), IEntityRelation), 17, 19, 0, Nothing, Nothing, Nothing, "Entidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

#End Region

	End Class
End Namespace
