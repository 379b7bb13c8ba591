Imports System.ComponentModel
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses.HelperClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses


Namespace EntityClasses
	Partial Public Class EntidadEntity 
		Inherits CommonEntityBase

#Region "Custom Property Hashtable Setup"
		''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' This is Shared state, filled once for the type, and every EntidadEntity instance
			' reads the same dictionaries.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			' Each field gets its own new dictionary. Reusing one instance across Add calls would
			' make every field share the same custom properties. Dictionary.Add throws on a
			' duplicate key, so each field name may appear only once.
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Identidad", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdentidadTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("SecuenciaEntidad", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreEntidad", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FechaInicialEntidad", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("SaldoInicialEntidad", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsPrimariaEntidad", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsActivoEntidad", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasEntidad", fieldHashtable)
		End Sub
#End Region

#Region "General Methods"

		Private Sub InitClassMembers()
			_alarmaEntidad = New AlarmaEntidadCollection(DirectCast((New AlarmaEntidadEntityFactory()), IEntityFactory))
			' This names the member on each child that points back to this account, so children
			' added to the collection get their Entidad reference set to Me.
			_alarmaEntidad.SetContainingEntityInfo(Me, "Entidad")
			_alwaysFetchAlarmaEntidad = False
			_alreadyFetchedAlarmaEntidad = False
			_apunte_ = New ApunteCollection(DirectCast((New ApunteEntityFactory()), IEntityFactory))
			' Two Apunte collections hang off an account, and they differ only by this
			' back-reference name. _apunte_ fills EntidadOrigen and _apunte fills EntidadDestino.
			' Swapping the strings would attach entries to the wrong side of the movement.
			_apunte_.SetContainingEntityInfo(Me, "EntidadOrigen")
			_alwaysFetchApunte_ = False
			_alreadyFetchedApunte_ = False
			_apunte = New ApunteCollection(DirectCast((New ApunteEntityFactory()), IEntityFactory))
			_apunte.SetContainingEntityInfo(Me, "EntidadDestino")
			_alwaysFetchApunte = False
			_alreadyFetchedApunte = False
			_plan = New PlanCollection(DirectCast((New PlanEntityFactory()), IEntityFactory))
			' Plan entries are linked through their EntidadDestino member, so an account is only
			' ever the destination of its plans here.
			_plan.SetContainingEntityInfo(Me, "EntidadDestino")
			_alwaysFetchPlan = False
			_alreadyFetchedPlan = False
			_usuarioCamposEntidadBancoMasterEntidad = New UsuarioCamposEntidadBancoMasterEntidadCollection(DirectCast((New UsuarioCamposEntidadBancoMasterEntidadEntityFactory()), IEntityFactory))
			_usuarioCamposEntidadBancoMasterEntidad.SetContainingEntityInfo(Me, "Entidad")
			_alwaysFetchUsuarioCamposEntidadBancoMasterEntidad = False
			_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad = False
			_usuarioCamposEntidadCajaMasterEntidad = New UsuarioCamposEntidadCajaMasterEntidadCollection(DirectCast((New UsuarioCamposEntidadCajaMasterEntidadEntityFactory()), IEntityFactory))
			_usuarioCamposEntidadCajaMasterEntidad.SetContainingEntityInfo(Me, "Entidad")
			_alwaysFetchUsuarioCamposEntidadCajaMasterEntidad = False
			_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad = False
			' The "Via" collections get no containing-entity info. They are reached through an
			' intermediate table, so items added to them set no back-reference to this account.
			_alarmaCollectionViaAlarmaEntidad = New AlarmaCollection(DirectCast((New AlarmaEntityFactory()), IEntityFactory))
			_alwaysFetchAlarmaCollectionViaAlarmaEntidad = False
			_alreadyFetchedAlarmaCollectionViaAlarmaEntidad = False
			_apunteEstatusCollectionViaApunte = New ApunteEstatusCollection(DirectCast((New ApunteEstatusEntityFactory()), IEntityFactory))
			_alwaysFetchApunteEstatusCollectionViaApunte = False
			_alreadyFetchedApunteEstatusCollectionViaApunte = False
			_apunteEstatusCollectionViaApunte_ = New ApunteEstatusCollection(DirectCast((New ApunteEstatusEntityFactory()), IEntityFactory))
			_alwaysFetchApunteEstatusCollectionViaApunte_ = False
			_alreadyFetchedApunteEstatusCollectionViaApunte_ = False
			_apunteTipoCollectionViaApunte_ = New ApunteTipoCollection(DirectCast((New ApunteTipoEntityFactory()), IEntityFactory))
			_alwaysFetchApunteTipoCollectionViaApunte_ = False
			_alreadyFetchedApunteTipoCollectionViaApunte_ = False
			_apunteTipoCollectionViaPlan = New ApunteTipoCollection(DirectCast((New ApunteTipoEntityFactory()), IEntityFactory))
			_alwaysFetchApunteTipoCollectionViaPlan = False
			_alreadyFetchedApunteTipoCollectionViaPlan = False
			_apunteTipoCollectionViaApunte = New ApunteTipoCollection(DirectCast((New ApunteTipoEntityFactory()), IEntityFactory))
			_alwaysFetchApunteTipoCollectionViaApunte = False
			_alreadyFetchedApunteTipoCollectionViaApunte = False
			_clienteCollectionViaApunte = New ClienteCollection(DirectCast((New ClienteEntityFactory()), IEntityFactory))
			_alwaysFetchClienteCollectionViaApunte = False
			_alreadyFetchedClienteCollectionViaApunte = False
			_clienteCollectionViaPlan = New ClienteCollection(DirectCast((New ClienteEntityFactory()), IEntityFactory))
			_alwaysFetchClienteCollectionViaPlan = False
			_alreadyFetchedClienteCollectionViaPlan = False
			_clienteCollectionViaApunte_ = New ClienteCollection(DirectCast((New ClienteEntityFactory()), IEntityFactory))
			_alwaysFetchClienteCollectionViaApunte_ = False
			_alreadyFetchedClienteCollectionViaApunte_ = False
			_empresaCollectionViaPlan = New EmpresaCollection(DirectCast((New EmpresaEntityFactory()), IEntityFactory))
			_alwaysFetchEmpresaCollectionViaPlan = False
			_alreadyFetchedEmpresaCollectionViaPlan = False
			_empresaCollectionViaApunte = New EmpresaCollection(DirectCast((New EmpresaEntityFactory()), IEntityFactory))
			_alwaysFetchEmpresaCollectionViaApunte = False
			_alreadyFetchedEmpresaCollectionViaApunte = False
			_empresaCollectionViaApunte_ = New EmpresaCollection(DirectCast((New EmpresaEntityFactory()), IEntityFactory))
			_alwaysFetchEmpresaCollectionViaApunte_ = False
			_alreadyFetchedEmpresaCollectionViaApunte_ = False
			_importacionCollectionViaApunte = New ImportacionCollection(DirectCast((New ImportacionEntityFactory()), IEntityFactory))
			_alwaysFetchImportacionCollectionViaApunte = False
			_alreadyFetchedImportacionCollectionViaApunte = False
			_importacionCollectionViaApunte_ = New ImportacionCollection(DirectCast((New ImportacionEntityFactory()), IEntityFactory))
			_alwaysFetchImportacionCollectionViaApunte_ = False
			_alreadyFetchedImportacionCollectionViaApunte_ = False
			_planCollectionViaApunte_ = New PlanCollection(DirectCast((New PlanEntityFactory()), IEntityFactory))
			_alwaysFetchPlanCollectionViaApunte_ = False
			_alreadyFetchedPlanCollectionViaApunte_ = False
			_planCollectionViaApunte = New PlanCollection(DirectCast((New PlanEntityFactory()), IEntityFactory))
			_alwaysFetchPlanCollectionViaApunte = False
			_alreadyFetchedPlanCollectionViaApunte = False
			_planFrecuenciaTipoCollectionViaPlan = New PlanFrecuenciaTipoCollection(DirectCast((New PlanFrecuenciaTipoEntityFactory()), IEntityFactory))
			_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = False
			_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = False
			_proveedorCollectionViaPlan = New ProveedorCollection(DirectCast((New ProveedorEntityFactory()), IEntityFactory))
			_alwaysFetchProveedorCollectionViaPlan = False
			_alreadyFetchedProveedorCollectionViaPlan = False
			_proveedorCollectionViaApunte = New ProveedorCollection(DirectCast((New ProveedorEntityFactory()), IEntityFactory))
			_alwaysFetchProveedorCollectionViaApunte = False
			_alreadyFetchedProveedorCollectionViaApunte = False
			_proveedorCollectionViaApunte_ = New ProveedorCollection(DirectCast((New ProveedorEntityFactory()), IEntityFactory))
			_alwaysFetchProveedorCollectionViaApunte_ = False
			_alreadyFetchedProveedorCollectionViaApunte_ = False
			_usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad = New UsuarioCamposEntidadBancoMasterCollection(DirectCast((New UsuarioCamposEntidadBancoMasterEntityFactory()), IEntityFactory))
			_alwaysFetchUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad = False
			_alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad = False
			_usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad = New UsuarioCamposEntidadCajaMasterCollection(DirectCast((New UsuarioCamposEntidadCajaMasterEntityFactory()), IEntityFactory))
			_alwaysFetchUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad = False
			_alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad = False
			_empresa = Nothing
			' True means a lazy load of Empresa that finds no row yields a new empty EmpresaEntity
			' instead of Nothing, so code testing for Nothing will not see a missing company.
			_empresaReturnsNewIfNotFound = True
			_alwaysFetchEmpresa = False
			_alreadyFetchedEmpresa = False
			_entidadTipo = Nothing
			' This uses the same not-found rule as Empresa: a new empty EntidadTipoEntity comes
			' back rather than Nothing.
			_entidadTipoReturnsNewIfNotFound = True
			_alwaysFetchEntidadTipo = False
			_alreadyFetchedEntidadTipo = False


			' Injection runs only after every collection and flag is set, so injected members see
			' fully built state. OnInitClassMembersComplete comes last so overrides can rely on
			' both.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub


		
		''' <summary>Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' A new delegate is built here, yet it still detaches the handler added in
			' SetupSyncEmpresa, because .NET delegates compare equal on method and target.
			' "Entidad" names the member on the Empresa side, and the array limits the reset to
			' the Idempresa field.
			Me.PerformDesetupSyncRelatedEntity(_empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "Entidad", resetFKFields, New Integer() {CInt(EntidadFieldIndex.Idempresa)})
			' This is cleared only after the call above, which still needs the old instance to
			' remove the handler.
			_empresa = Nothing
		End Sub
		
		''' <summary>setups the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			' This is a reference comparison. Assigning the instance that is already held returns
			' at once. Without it, the unhook below would reset Idempresa and signal the current
			' Empresa to drop this account, only for the same instance to be hooked up again.
			If _empresa Is relatedEntity Then
				Return
			End If
			' Unhooking has to happen before _empresa is overwritten, because the unhook works on
			' the old reference. Passing True, True also tells the old Empresa to let go of this
			' account and clears the Idempresa foreign key.
			DesetupSyncEmpresa(True, True)
			' CType throws InvalidCastException for anything that is not an EmpresaEntity. Note
			' that by this point the previous Empresa has already been unhooked.
			_empresa = CType(relatedEntity, EmpresaEntity)
			Me.PerformSetupSyncRelatedEntity( _empresa, New PropertyChangedEventHandler( AddressOf OnEmpresaPropertyChanged ), "Empresa", Relations.EmpresaEntityUsingIdempresa, True, _alreadyFetchedEmpresa, New String() { })

		End Sub
		
		' __LLBLGENPRO_USER_CODE_REGION_START EmpresaPropertyChangedHandler
		Private Sub OnEmpresaPropertyChanged( sender As Object, e As System.ComponentModel.PropertyChangedEventArgs )
			Dim propertyName As String = e.PropertyName
			' __LLBLGENPRO_USER_CODE_REGION_START PropertyChanged_Empresa
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		' __LLBLGENPRO_USER_CODE_REGION_END
		
		''' <summary>Removes the sync logic for member _entidadTipo</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEntidadTipo(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' "Entidad" names the member on the EntidadTipo side, and only the IdentidadTipo
			' foreign-key field is reset.
			Me.PerformDesetupSyncRelatedEntity(_entidadTipo, New PropertyChangedEventHandler(AddressOf OnEntidadTipoPropertyChanged), "EntidadTipo", Relations.EntidadTipoEntityUsingIdentidadTipo, True, signalRelatedEntity, "Entidad", resetFKFields, New Integer() {CInt(EntidadFieldIndex.IdentidadTipo)})
			_entidadTipo = Nothing
		End Sub
		
		''' <summary>setups the sync logic for member _entidadTipo</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEntidadTipo(ByVal relatedEntity As IEntity)
			If _entidadTipo Is relatedEntity Then
				Return
			End If
			' This mirrors SetupSyncEmpresa. The old EntidadTipo is unhooked and IdentidadTipo is
			' reset before the new reference is stored.
			DesetupSyncEntidadTipo(True, True)
			_entidadTipo = CType(relatedEntity, EntidadTipoEntity)
			Me.PerformSetupSyncRelatedEntity( _entidadTipo, New PropertyChangedEventHandler( AddressOf OnEntidadTipoPropertyChanged ), "EntidadTipo", Relations.EntidadTipoEntityUsingIdentidadTipo, True, _alreadyFetchedEntidadTipo, New String() { })

		End Sub
		
		' __LLBLGENPRO_USER_CODE_REGION_START EntidadTipoPropertyChangedHandler
		Private Sub OnEntidadTipoPropertyChanged( sender As Object, e As System.ComponentModel.PropertyChangedEventArgs )
			Dim propertyName As String = e.PropertyName
			' __LLBLGENPRO_USER_CODE_REGION_START PropertyChanged_EntidadTipo
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		' __LLBLGENPRO_USER_CODE_REGION_END
		

		''' <summary> Fetches the entity from the persistent storage. Might fetch other entities as well, if specified in prefetchPathToUse.</summary>
		''' <param name="identidad">PK value for Entidad which data should be fetched into this Entidad object</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Private Overloads Function Fetch(ByVal identidad As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try

				OnFetch()
				' A fresh DAO is created for every fetch, and none is kept on the entity.
				Dim __dao As IDao = Me.CreateDAOInstance()
				' FetchExisting builds its filter from the primary key already held in this
				' entity's fields, so the key has to be written into field 0 before the DAO call.
				' Writing it this way puts the value in place without going through the property
				' setter.
				Me.Fields(0).ForcedCurrentValueWrite(identidad)
				' The fetch runs in this entity's Transaction, so an entity enlisted in a
				' transaction reads through that transaction's connection.
				__dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)

				' The result is decided by the entity state, not by an exception. A key with no
				' matching row never reaches the Fetched state, so the caller gets False and must
				' check it.
				Return (Me.Fields.State= SD.LLBLGen.Pro.ORMSupportClasses.EntityState.Fetched)
			Finally
				' This runs inside Finally, so every OnFetch call gets a matching OnFetchComplete,
				' even when creating the DAO or running the query throws.
				OnFetchComplete()
			End Try
		End Function


		''' <summary> Creates a new instance of the DAO class for connecting to the persistent storage for the entity.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateEntidadDAO()
		End Function

		''' <summary> Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New EntidadEntityFactory()
		End Function

#End Region


#Region "Class Property Declarations"

		''' <summary> Returns the relations object with all possible relations in which the entities this entity represents can be involved.</summary>
		Public Shared ReadOnly Property Relations() As EntidadRelations
			Get
				' A new EntidadRelations is built on every access. Nothing is cached, so repeated
				' use inside loops allocates each time.
				Return New EntidadRelations()
			End Get
		End Property

		''' <summary> Returns a dictionary with the mappings of the class' custom property names as key and the value field name as value</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' This returns the shared dictionary itself, not a copy, so a change made through
				' it is seen by every instance.
				Return _customProperties
			End Get
		End Property

		''' <summary> Provides access to the prefetch path element 'AlarmaEntidad' for this entity. Will return a new prefetch path if not available.</summary>
		Public Shared ReadOnly Property PrefetchPathAlarmaEntidad() As IPrefetchPathElement
			Get
				' A new element and collection are built on every call, so callers may add
				' sub-paths or filters without affecting other users. Only the first relation
				' registered for the field is used.
				Return New PrefetchPathElement(New AlarmaEntidadCollection(), CType(GetRelationsForField("AlarmaEntidad")(0), IEntityRelation), 19, 1, 0, Nothing, Nothing, Nothing, "AlarmaEntidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Provides access to the prefetch path element 'Apunte_' for this entity. Will return a new prefetch path if not available.</summary>
		Public Shared ReadOnly Property PrefetchPathApunte_() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New ApunteCollection(), CType(GetRelationsForField("Apunte_")(0), IEntityRelation), 19, 4, 0, Nothing, Nothing, Nothing, "Apunte_", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Provides access to the prefetch path element 'Apunte' for this entity. Will return a new prefetch path if not available.</summary>
		Public Shared ReadOnly Property PrefetchPathApunte() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New ApunteCollection(), CType(GetRelationsForField("Apunte")(0), IEntityRelation), 19, 4, 0, Nothing, Nothing, Nothing, "Apunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Provides access to the prefetch path element 'Plan' for this entity. Will return a new prefetch path if not available.</summary>
		Public Shared ReadOnly Property PrefetchPathPlan() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New PlanCollection(), CType(GetRelationsForField("Plan")(0), IEntityRelation), 19, 29, 0, Nothing, Nothing, Nothing, "Plan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Provides access to the prefetch path element 'UsuarioCamposEntidadBancoMasterEntidad' for this entity. Will return a new prefetch path if not available.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEntidadBancoMasterEntidad() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New UsuarioCamposEntidadBancoMasterEntidadCollection(), CType(GetRelationsForField("UsuarioCamposEntidadBancoMasterEntidad")(0), IEntityRelation), 19, 38, 0, Nothing, Nothing, Nothing, "UsuarioCamposEntidadBancoMasterEntidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Provides access to the prefetch path element 'UsuarioCamposEntidadCajaMasterEntidad' for this entity. Will return a new prefetch path if not available.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEntidadCajaMasterEntidad() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New UsuarioCamposEntidadCajaMasterEntidadCollection(), CType(GetRelationsForField("UsuarioCamposEntidadCajaMasterEntidad")(0), IEntityRelation), 19, 40, 0, Nothing, Nothing, Nothing, "UsuarioCamposEntidadCajaMasterEntidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Provides access to the prefetch path element 'AlarmaCollectionViaAlarmaEntidad' for this entity. Will return a new prefetch path if not available.</summary>
		Public Shared ReadOnly Property PrefetchPathAlarmaCollectionViaAlarmaEntidad() As IPrefetchPathElement
			Get
				' The alias on the intermediate AlarmaEntidad side lets the relations returned for
				' this field reach Alarma through it.
				Dim relation As IEntityRelation = EntidadEntity.Relations.AlarmaEntidadEntityUsingIdentidad
				relation.SetAliases(String.Empty, "AlarmaEntidad_")
				Return New PrefetchPathElement(New AlarmaCollection(), _
					relation, 19, 0, 0, Nothing, Nothing, CType(GetRelationsForField("AlarmaCollectionViaAlarmaEntidad"), IRelationCollection), "AlarmaCollectionViaAlarmaEntidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Provides access to the prefetch path element 'ApunteEstatusCollectionViaApunte' for this entity. Will return a new prefetch path if not available.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteEstatusCollectionViaApunte() As IPrefetchPathElement
			Get
				' Like _apunte, this path joins Apunte on IdentidadDestino, while the "_" variant
				' below joins on IdentidadOrigen. The alias gives the intermediate Apunte rows one
				' name for the many-to-many join.
				Dim relation As IEntityRelation = EntidadEntity.Relations.ApunteEntityUsingIdentidadDestino
				relation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New ApunteEstatusCollection(), _
					relation, 19, 5, 0, Nothing, Nothing, CType(GetRelationsForField("ApunteEstatusCollectionViaApunte"), IRelationCollection), "ApunteEstatusCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Provides access to the prefetch path element 'ApunteEstatusCollectionViaApunte_' for this entity. Will return a new prefetch path if not available.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteEstatusCollectionViaApunte_() As IPrefetchPathElement
			Get
				' This is the same alias as the Destino path, but the join key is IdentidadOrigen.
				' This matches _apunte_ being the EntidadOrigen side.
				Dim relation As IEntityRelation = EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen
				relation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New ApunteEstatusCollection(), _
					relation, 19, 5, 0, Nothing, Nothing, CType(GetRelationsForField("ApunteEstatusCollectionViaApunte_"), IRelationCollection), "ApunteEstatusCollectionViaApunte_", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Provides access to the prefetch path element 'ApunteTipoCollectionViaApunte_' for this entity. Will return a new prefetch path if not available.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaApunte_() As IPrefetchPathElement
			Get
				Dim relation As IEntityRelation = EntidadEntity.Relations.ApunteEntityUsingIdentidadOrigen
				relation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New ApunteTipoCollection(), _
					relation, 19, 6, 0, Nothing, Nothing, CType(GetRelationsForField("ApunteTipoCollectionViaApunte_"), IRelationCollection), "ApunteTipoCollectionViaApunte_", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Provides access to the prefetch path element 'ApunteTipoCollectionViaPlan' for this entity. Will return a new prefetch path if not available.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaPlan() As IPrefetchPathElement
			Get
				' The intermediate here is Plan, under its own alias, joined on IdentidadDestino
				' in line with the Plan collection.
				Dim relation As IEntityRelation = EntidadEntity.Relations.PlanEntityUsingIdentidadDestino
				relation.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New ApunteTipoCollection(), _
					relation, 19, 6, 0, Nothing, Nothing, CType(GetRelationsForField("ApunteTipoCollectionViaPlan"), IRelationCollection), "ApunteTipoCollectionViaPlan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property


#End Region


	End Class
End Namespace
