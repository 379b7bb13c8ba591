Option Strict Off
Option Explicit On

Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'Cliente'.<br/><br/></summary>
	<Serializable()> _
	Public Class ClienteEntity
		Inherits CommonEntityBase
		
#Region "Class Member Declarations"
		Private WithEvents _apunte As CysaTo.CollectionClasses.ApunteCollection
		Private _alwaysFetchApunte, _alreadyFetchedApunte As Boolean
		Private WithEvents _plan As CysaTo.CollectionClasses.PlanCollection
		Private _alwaysFetchPlan, _alreadyFetchedPlan As Boolean
		Private WithEvents _usuarioCamposClienteMasterCliente As CysaTo.CollectionClasses.UsuarioCamposClienteMasterClienteCollection
		Private _alwaysFetchUsuarioCamposClienteMasterCliente, _alreadyFetchedUsuarioCamposClienteMasterCliente As Boolean
		Private WithEvents _apunteEstatusCollectionViaApunte As CysaTo.CollectionClasses.ApunteEstatusCollection
		Private _alwaysFetchApunteEstatusCollectionViaApunte, _alreadyFetchedApunteEstatusCollectionViaApunte As Boolean
		Private WithEvents _apunteTipoCollectionViaPlan As CysaTo.CollectionClasses.ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaPlan, _alreadyFetchedApunteTipoCollectionViaPlan As Boolean
		Private WithEvents _apunteTipoCollectionViaApunte As CysaTo.CollectionClasses.ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaApunte, _alreadyFetchedApunteTipoCollectionViaApunte As Boolean
		Private WithEvents _empresaCollectionViaApunte As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaApunte, _alreadyFetchedEmpresaCollectionViaApunte As Boolean
		Private WithEvents _empresaCollectionViaPlan As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaPlan, _alreadyFetchedEmpresaCollectionViaPlan As Boolean
		Private WithEvents _entidadCollectionViaPlan As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaPlan, _alreadyFetchedEntidadCollectionViaPlan As Boolean
		Private WithEvents _entidadCollectionViaApunte As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte, _alreadyFetchedEntidadCollectionViaApunte As Boolean
		Private WithEvents _entidadCollectionViaApunte_ As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte_, _alreadyFetchedEntidadCollectionViaApunte_ As Boolean
		Private WithEvents _importacionCollectionViaApunte As CysaTo.CollectionClasses.ImportacionCollection
		Private _alwaysFetchImportacionCollectionViaApunte, _alreadyFetchedImportacionCollectionViaApunte As Boolean
		Private WithEvents _planCollectionViaApunte As CysaTo.CollectionClasses.PlanCollection
		Private _alwaysFetchPlanCollectionViaApunte, _alreadyFetchedPlanCollectionViaApunte As Boolean
		Private WithEvents _planFrecuenciaTipoCollectionViaPlan As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
		Private _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan, _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan As Boolean
		Private WithEvents _proveedorCollectionViaPlan As CysaTo.CollectionClasses.ProveedorCollection
		Private _alwaysFetchProveedorCollectionViaPlan, _alreadyFetchedProveedorCollectionViaPlan As Boolean
		Private WithEvents _proveedorCollectionViaApunte As CysaTo.CollectionClasses.ProveedorCollection
		Private _alwaysFetchProveedorCollectionViaApunte, _alreadyFetchedProveedorCollectionViaApunte As Boolean
		Private WithEvents _usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente As CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection
		Private _alwaysFetchUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente, _alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente As Boolean
		Private WithEvents _empresa As EmpresaEntity
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		Private WithEvents _importacion As ImportacionEntity
		Private _alwaysFetchImportacion, _alreadyFetchedImportacion, _importacionReturnsNewIfNotFound As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Static CTor for setting up custom property hashtables.</summary>
		Shared Sub New()
			' Runs once per type before first use, so the shared dictionaries exist before any
			' instance reads them.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>CTor</summary>
		Public Sub New()
			InitClassEmpty(Nothing)
		End Sub

		''' <summary>CTor which fetches the entity with the primary key specified.</summary>
		Public Sub New(ByVal idcliente As Integer)
			' Fetches at once. If no row has this key, the instance stays new and a save inserts
			' it.
			InitClassFetch(idcliente, Nothing, Nothing)
		End Sub

		''' <summary>CTor which fetches the entity with the primary key specified, using the prefetch path specified.</summary>
		Public Sub New(ByVal idcliente As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			InitClassFetch(idcliente, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor which fetches the entity with the primary key specified, using the validator specified.</summary>
		Public Sub New(ByVal idcliente As Integer, ByVal validator As IValidator)
			InitClassFetch(idcliente, validator, Nothing)
		End Sub

		''' <summary>Protected CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' Base state is restored first. Every name read below must match one written in
			' GetObjectData, because SerializationInfo throws for a missing name.
			MyBase.New(info, context)
			' A collection written while the entity was marked for deletion comes back as Nothing.
			_apunte = CType(info.GetValue("_apunte", GetType(CysaTo.CollectionClasses.ApunteCollection)), CysaTo.CollectionClasses.ApunteCollection)
			_alwaysFetchApunte = info.GetBoolean("_alwaysFetchApunte")
			_alreadyFetchedApunte = info.GetBoolean("_alreadyFetchedApunte")
			_plan = CType(info.GetValue("_plan", GetType(CysaTo.CollectionClasses.PlanCollection)), CysaTo.CollectionClasses.PlanCollection)
			_alwaysFetchPlan = info.GetBoolean("_alwaysFetchPlan")
			_alreadyFetchedPlan = info.GetBoolean("_alreadyFetchedPlan")
			_usuarioCamposClienteMasterCliente = CType(info.GetValue("_usuarioCamposClienteMasterCliente", GetType(CysaTo.CollectionClasses.UsuarioCamposClienteMasterClienteCollection)), CysaTo.CollectionClasses.UsuarioCamposClienteMasterClienteCollection)
			_alwaysFetchUsuarioCamposClienteMasterCliente = info.GetBoolean("_alwaysFetchUsuarioCamposClienteMasterCliente")
			_alreadyFetchedUsuarioCamposClienteMasterCliente = info.GetBoolean("_alreadyFetchedUsuarioCamposClienteMasterCliente")
			_apunteEstatusCollectionViaApunte = CType(info.GetValue("_apunteEstatusCollectionViaApunte", GetType(CysaTo.CollectionClasses.ApunteEstatusCollection)), CysaTo.CollectionClasses.ApunteEstatusCollection)
			_alwaysFetchApunteEstatusCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteEstatusCollectionViaApunte")
			_alreadyFetchedApunteEstatusCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteEstatusCollectionViaApunte")
			_apunteTipoCollectionViaPlan = CType(info.GetValue("_apunteTipoCollectionViaPlan", GetType(CysaTo.CollectionClasses.ApunteTipoCollection)), CysaTo.CollectionClasses.ApunteTipoCollection)
			_alwaysFetchApunteTipoCollectionViaPlan = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaPlan")
			_alreadyFetchedApunteTipoCollectionViaPlan = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaPlan")
			_apunteTipoCollectionViaApunte = CType(info.GetValue("_apunteTipoCollectionViaApunte", GetType(CysaTo.CollectionClasses.ApunteTipoCollection)), CysaTo.CollectionClasses.ApunteTipoCollection)
			_alwaysFetchApunteTipoCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaApunte")
			_alreadyFetchedApunteTipoCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaApunte")
			_empresaCollectionViaApunte = CType(info.GetValue("_empresaCollectionViaApunte", GetType(CysaTo.CollectionClasses.EmpresaCollection)), CysaTo.CollectionClasses.EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaApunte = info.GetBoolean("_alwaysFetchEmpresaCollectionViaApunte")
			_alreadyFetchedEmpresaCollectionViaApunte = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaApunte")
			_empresaCollectionViaPlan = CType(info.GetValue("_empresaCollectionViaPlan", GetType(CysaTo.CollectionClasses.EmpresaCollection)), CysaTo.CollectionClasses.EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaPlan = info.GetBoolean("_alwaysFetchEmpresaCollectionViaPlan")
			_alreadyFetchedEmpresaCollectionViaPlan = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaPlan")
			_entidadCollectionViaPlan = CType(info.GetValue("_entidadCollectionViaPlan", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			_alwaysFetchEntidadCollectionViaPlan = info.GetBoolean("_alwaysFetchEntidadCollectionViaPlan")
			_alreadyFetchedEntidadCollectionViaPlan = info.GetBoolean("_alreadyFetchedEntidadCollectionViaPlan")
			_entidadCollectionViaApunte = CType(info.GetValue("_entidadCollectionViaApunte", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			_alwaysFetchEntidadCollectionViaApunte = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte")
			_alreadyFetchedEntidadCollectionViaApunte = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte")
			_entidadCollectionViaApunte_ = CType(info.GetValue("_entidadCollectionViaApunte_", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			_alwaysFetchEntidadCollectionViaApunte_ = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte_")
			_alreadyFetchedEntidadCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte_")
			_importacionCollectionViaApunte = CType(info.GetValue("_importacionCollectionViaApunte", GetType(CysaTo.CollectionClasses.ImportacionCollection)), CysaTo.CollectionClasses.ImportacionCollection)
			_alwaysFetchImportacionCollectionViaApunte = info.GetBoolean("_alwaysFetchImportacionCollectionViaApunte")
			_alreadyFetchedImportacionCollectionViaApunte = info.GetBoolean("_alreadyFetchedImportacionCollectionViaApunte")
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
			_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente = CType(info.GetValue("_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente", GetType(CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection)), CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection)
			_alwaysFetchUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente = info.GetBoolean("_alwaysFetchUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente")
			_alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente = info.GetBoolean("_alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente")
			_empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			' Event handlers are not part of the serialized data, so the AfterSave subscription is
			' attached again for a restored reference.
			If Not _empresa Is Nothing Then
				AddHandler _empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			_empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			_alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			_alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")
			_importacion = CType(info.GetValue("_importacion", GetType(ImportacionEntity)), ImportacionEntity)
			If Not _importacion Is Nothing Then
				AddHandler _importacion.AfterSave, AddressOf OnEntityAfterSave
			End If
			_importacionReturnsNewIfNotFound = info.GetBoolean("_importacionReturnsNewIfNotFound")
			_alwaysFetchImportacion = info.GetBoolean("_alwaysFetchImportacion")
			_alreadyFetchedImportacion = info.GetBoolean("_alreadyFetchedImportacion")
			' Runs last, after every related member and flag is in place.
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary>Performs the desync setup when an FK field has been changed. The entity referenced based on the FK field will be dereferenced and sync info will be removed.</summary>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Select Case CType(fieldIndex, ClienteFieldIndex)
				' A changed Idempresa makes the held Empresa stale. It is detached with the
				' company signalled but without resetting the FK that was just set. The flag is
				' cleared so the next read loads the company for the new value.
				Case ClienteFieldIndex.Idempresa
					DesetupSyncEmpresa(True, False)
					_alreadyFetchedEmpresa = False
				' Same for IdImpExt and the Importacion reference.
				Case ClienteFieldIndex.IdImpExt
					DesetupSyncImportacion(True, False)
					_alreadyFetchedImportacion = False
				Case Else
					' Fields that are not FKs to these two relations are left to the base class.
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Will perform post-ReadXml actions</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' Fetched flags are rebuilt from what was read. A non-empty collection counts as
			' fetched, while an empty one is lazily loaded on first access.
			_alreadyFetchedApunte = (_apunte.Count > 0)
			_alreadyFetchedPlan = (_plan.Count > 0)
			_alreadyFetchedUsuarioCamposClienteMasterCliente = (_usuarioCamposClienteMasterCliente.Count > 0)
			_alreadyFetchedApunteEstatusCollectionViaApunte = (_apunteEstatusCollectionViaApunte.Count > 0)
			_alreadyFetchedApunteTipoCollectionViaPlan = (_apunteTipoCollectionViaPlan.Count > 0)
			_alreadyFetchedApunteTipoCollectionViaApunte = (_apunteTipoCollectionViaApunte.Count > 0)
			_alreadyFetchedEmpresaCollectionViaApunte = (_empresaCollectionViaApunte.Count > 0)
			_alreadyFetchedEmpresaCollectionViaPlan = (_empresaCollectionViaPlan.Count > 0)
			_alreadyFetchedEntidadCollectionViaPlan = (_entidadCollectionViaPlan.Count > 0)
			_alreadyFetchedEntidadCollectionViaApunte = (_entidadCollectionViaApunte.Count > 0)
			_alreadyFetchedEntidadCollectionViaApunte_ = (_entidadCollectionViaApunte_.Count > 0)
			_alreadyFetchedImportacionCollectionViaApunte = (_importacionCollectionViaApunte.Count > 0)
			_alreadyFetchedPlanCollectionViaApunte = (_planCollectionViaApunte.Count > 0)
			_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = (_planFrecuenciaTipoCollectionViaPlan.Count > 0)
			_alreadyFetchedProveedorCollectionViaPlan = (_proveedorCollectionViaPlan.Count > 0)
			_alreadyFetchedProveedorCollectionViaApunte = (_proveedorCollectionViaApunte.Count > 0)
			_alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente = (_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente.Count > 0)
			' A single reference counts as fetched only when one was read.
			_alreadyFetchedEmpresa = (Not _empresa Is Nothing)
			_alreadyFetchedImportacion = (Not _importacion Is Nothing)
		End Sub
		
#Region "Class Property Declarations"
		Public Shared ReadOnly Property Relations() As CysaTo.RelationClasses.ClienteRelations
			Get
				Return New CysaTo.RelationClasses.ClienteRelations
			End Get
		End Property
		''' <summary>The custom properties for this entity.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' The same dictionary is shared by every instance, so a change to it is visible to
				' all.
				Return _customProperties
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntity of type 'ApunteEntity' for this Entity. Also the relations required to reach this entity from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathApunte() As IPrefetchPathElement
			Get
				' Takes the single relation for this field, so the name "Apunte" must exist in
				' GetRelationsForField.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteCollection(), CType(GetRelationsForField("Apunte")(0), IEntityRelation), 10, 4, 0, Nothing, Nothing, Nothing, "Apunte", RelationType.OneToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntity of type 'PlanEntity' for this Entity. Also the relations required to reach this entity from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathPlan() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.PlanCollection(), CType(GetRelationsForField("Plan")(0), IEntityRelation), 10, 29, 0, Nothing, Nothing, Nothing, "Plan", RelationType.OneToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntity of type 'UsuarioCamposClienteMasterClienteEntity' for this Entity. Also the relations required to reach this entity from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposClienteMasterCliente() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCamposClienteMasterClienteCollection(), CType(GetRelationsForField("UsuarioCamposClienteMasterCliente")(0), IEntityRelation), 10, 34, 0, Nothing, Nothing, Nothing, "UsuarioCamposClienteMasterCliente", RelationType.OneToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'ApunteEstatusEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteEstatusCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationToApunteEstatus As IEntityRelation = _
					ClienteEntity.Relations.ApunteEntityUsingIdcliente
				' The end alias "Apunte_" must equal the intermediate alias used by
				' GetRelationsForField("ApunteEstatusCollectionViaApunte"). Otherwise the prefetch
				' join would not line up with the second hop passed below.
				relationToApunteEstatus.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteEstatusCollection(), relationToApunteEstatus, 10, 5, 0, Nothing, Nothing, GetRelationsForField("ApunteEstatusCollectionViaApunte"), "ApunteEstatusCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'ApunteTipoEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationToApunteTipo As IEntityRelation = _
					ClienteEntity.Relations.PlanEntityUsingIdcliente
				' The end alias "Plan_" must equal the intermediate alias of the Plan-based path
				' in GetRelationsForField.
				relationToApunteTipo.SetAliases(String.Empty, "Plan_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteTipoCollection(), relationToApunteTipo, 10, 6, 0, Nothing, Nothing, GetRelationsForField("ApunteTipoCollectionViaPlan"), "ApunteTipoCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'ApunteTipoEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationToApunteTipo As IEntityRelation = _
					ClienteEntity.Relations.ApunteEntityUsingIdcliente
				relationToApunteTipo.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteTipoCollection(), relationToApunteTipo, 10, 6, 0, Nothing, Nothing, GetRelationsForField("ApunteTipoCollectionViaApunte"), "ApunteTipoCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'EmpresaEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationToEmpresa As IEntityRelation = _
					ClienteEntity.Relations.ApunteEntityUsingIdcliente
				relationToEmpresa.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(), relationToEmpresa, 10, 17, 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaApunte"), "EmpresaCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'EmpresaEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationToEmpresa As IEntityRelation = _
					ClienteEntity.Relations.PlanEntityUsingIdcliente
				relationToEmpresa.SetAliases(String.Empty, "Plan_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(), relationToEmpresa, 10, 17, 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaPlan"), "EmpresaCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'EntidadEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationToEntidad As IEntityRelation = _
					ClienteEntity.Relations.PlanEntityUsingIdcliente
				relationToEntidad.SetAliases(String.Empty, "Plan_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), relationToEntidad, 10, 19, 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaPlan"), "EntidadCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'EntidadEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationToEntidad As IEntityRelation = _
					ClienteEntity.Relations.ApunteEntityUsingIdcliente
				relationToEntidad.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), relationToEntidad, 10, 19, 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaApunte"), "EntidadCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'EntidadEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte_() As IPrefetchPathElement
			Get
				Dim relationToEntidad As IEntityRelation = _
					ClienteEntity.Relations.ApunteEntityUsingIdcliente
				' Same first hop as PrefetchPathEntidadCollectionViaApunte. The field name passed
				' below decides that the origin Entidad is reached, not the destination.
				relationToEntidad.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), relationToEntidad, 10, 19, 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaApunte_"), "EntidadCollectionViaApunte_", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'ImportacionEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathImportacionCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationToImportacion As IEntityRelation = _
					ClienteEntity.Relations.ApunteEntityUsingIdcliente
				relationToImportacion.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionCollection(), relationToImportacion, 10, 23, 0, Nothing, Nothing, GetRelationsForField("ImportacionCollectionViaApunte"), "ImportacionCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'PlanEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathPlanCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationToPlan As IEntityRelation = _
					ClienteEntity.Relations.ApunteEntityUsingIdcliente
				relationToPlan.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.PlanCollection(), relationToPlan, 10, 29, 0, Nothing, Nothing, GetRelationsForField("PlanCollectionViaApunte"), "PlanCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'PlanFrecuenciaTipoEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathPlanFrecuenciaTipoCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationToPlanFrecuenciaTipo As IEntityRelation = _
					ClienteEntity.Relations.PlanEntityUsingIdcliente
				relationToPlanFrecuenciaTipo.SetAliases(String.Empty, "Plan_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection(), relationToPlanFrecuenciaTipo, 10, 30, 0, Nothing, Nothing, GetRelationsForField("PlanFrecuenciaTipoCollectionViaPlan"), "PlanFrecuenciaTipoCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'ProveedorEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationToProveedor As IEntityRelation = _
					ClienteEntity.Relations.PlanEntityUsingIdcliente
				relationToProveedor.SetAliases(String.Empty, "Plan_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ProveedorCollection(), relationToProveedor, 10, 31, 0, Nothing, Nothing, GetRelationsForField("ProveedorCollectionViaPlan"), "ProveedorCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'ProveedorEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationToProveedor As IEntityRelation = _
					ClienteEntity.Relations.ApunteEntityUsingIdcliente
				relationToProveedor.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ProveedorCollection(), relationToProveedor, 10, 31, 0, Nothing, Nothing, GetRelationsForField("ProveedorCollectionViaApunte"), "ProveedorCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntityCollection of type 'UsuarioCamposClienteMasterEntity' which utilizes 2 multi-step relationships. Also the relations required to reach this set of entities from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente() As IPrefetchPathElement
			Get
				Dim relationToUsuarioCamposClienteMaster As IEntityRelation = _
					ClienteEntity.Relations.UsuarioCamposClienteMasterClienteEntityUsingIdcliente
				relationToUsuarioCamposClienteMaster.SetAliases(String.Empty, "UsuarioCamposClienteMasterCliente_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection(), relationToUsuarioCamposClienteMaster, 10, 33, 0, Nothing, Nothing, GetRelationsForField("UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente"), "UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntity of type 'EmpresaEntity' for this Entity. Also the relations required to reach this entity from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(), CType(GetRelationsForField("Empresa")(0), IEntityRelation), 10, 17, 0, Nothing, Nothing, Nothing, "Empresa", RelationType.ManyToOne)
			End Get
		End Property
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-tree the MemberEntity of type 'ImportacionEntity' for this Entity. Also the relations required to reach this entity from that of the source entity are specified. Used by prefetch path logic.</summary>
		Public Shared ReadOnly Property PrefetchPathImportacion() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionCollection(), CType(GetRelationsForField("Importacion")(0), IEntityRelation), 10, 23, 0, Nothing, Nothing, Nothing, "Importacion", RelationType.ManyToOne)
			End Get
		End Property
		''' <summary>The redirector for custom data for each property. Only used in designer mode. </summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property
		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String 
			Get
				Return "ClienteEntity" 
			End Get
		End Property
		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get 
				Return ClienteEntity.CustomProperties
			End Get
		End Property
		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get 
				Return ClienteEntity.FieldsCustomProperties
			End Get
		End Property
		''' <summary>The Idcliente property of the Entity Cliente<br/><br/></summary>
		Public Overridable Property Idcliente() As Integer
			Get
				Return CType(GetValue(ClienteFieldIndex.Idcliente, True), Integer)
			End Get
			Set
				SetValue(ClienteFieldIndex.Idcliente, value, True)
			End Set
		End Property
		''' <summary>The Idempresa property of the Entity Cliente<br/><br/></summary>
		Public Overridable Property Idempresa() As Integer
			Get
				Return CType(GetValue(ClienteFieldIndex.Idempresa, True), Integer)
			End Get
			Set
				SetValue(ClienteFieldIndex.Idempresa, value, True)
			End Set
		End Property
		''' <summary>The CodigoCliente property of the Entity Cliente<br/><br/></summary>
		Public Overridable Property CodigoCliente() As String
			Get
				Return CType(GetValue(ClienteFieldIndex.CodigoCliente, True), String)
			End Get
			Set
				SetValue(ClienteFieldIndex.CodigoCliente, value, True)
			End Set
		End Property
		''' <summary>The NombreCliente property of the Entity Cliente<br/><br/></summary>
		Public Overridable Property NombreCliente() As String
			Get
				Return CType(GetValue(ClienteFieldIndex.NombreCliente, True), String)
			End Get
			Set
				SetValue(ClienteFieldIndex.NombreCliente, value, True)
			End Set
		End Property
		''' <summary>The Nifcliente property of the Entity Cliente<br/><br/></summary>
		Public Overridable Property Nifcliente() As String
			Get
				Return CType(GetValue(ClienteFieldIndex.Nifcliente, True), String)
			End Get
			Set
				SetValue(ClienteFieldIndex.Nifcliente, value, True)
			End Set
		End Property
		''' <summary>The NotasCliente property of the Entity Cliente<br/><br/></summary>
		Public Overridable Property NotasCliente() As String
			Get
				Return CType(GetValue(ClienteFieldIndex.NotasCliente, True), String)
			End Get
			Set
				SetValue(ClienteFieldIndex.NotasCliente, value, True)
			End Set
		End Property
		''' <summary>The EsBorradoCliente property of the Entity Cliente<br/><br/></summary>
		Public Overridable Property EsBorradoCliente() As Boolean
			Get
				Return CType(GetValue(ClienteFieldIndex.EsBorradoCliente, True), Boolean)
			End Get
			Set
				SetValue(ClienteFieldIndex.EsBorradoCliente, value, True)
			End Set
		End Property
		''' <summary>The CuentaCliente property of the Entity Cliente<br/><br/></summary>
		Public Overridable Property CuentaCliente() As String
			Get
				Return CType(GetValue(ClienteFieldIndex.CuentaCliente, True), String)
			End Get
			Set
				SetValue(ClienteFieldIndex.CuentaCliente, value, True)
			End Set
		End Property
		''' <summary>The UltimoUsadoNroApuntesCliente property of the Entity Cliente<br/><br/></summary>
		Public Overridable Property UltimoUsadoNroApuntesCliente() As Integer
			Get
				Return CType(GetValue(ClienteFieldIndex.UltimoUsadoNroApuntesCliente, True), Integer)
			End Get
			Set
				SetValue(ClienteFieldIndex.UltimoUsadoNroApuntesCliente, value, True)
			End Set
		End Property
		''' <summary>The UltimoUsadoFrequenciaCliente property of the Entity Cliente<br/><br/></summary>
		Public Overridable Property UltimoUsadoFrequenciaCliente() As Integer
			Get
				Return CType(GetValue(ClienteFieldIndex.UltimoUsadoFrequenciaCliente, True), Integer)
			End Get
			Set
				SetValue(ClienteFieldIndex.UltimoUsadoFrequenciaCliente, value, True)
			End Set
		End Property
		''' <summary>The IdImpExt property of the Entity Cliente<br/><br/></summary>
		Public Overridable Property IdImpExt() As Nullable(Of Integer)
			Get
				' The only getter passing False here. IdImpExt is the only nullable field, and a
				' NULL must come back as Nothing rather than a default value.
				Return CType(GetValue(ClienteFieldIndex.IdImpExt, False), Nullable(Of Integer))
			End Get
			Set
				SetValue(ClienteFieldIndex.IdImpExt, value, True)
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the association with 'Apunte'.</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property Apunte() As CysaTo.CollectionClasses.ApunteCollection
			Get
				Return GetMultiApunte(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for Apunte</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchApunte() As Boolean
			Get
				Return _alwaysFetchApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunte = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection Apunte in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedApunte() As Boolean
			Get
				Return _alreadyFetchedApunte
			End Get
			Set(ByVal value As Boolean)
				' Only a change from True to False clears the collection, discarding in-memory
				' items so the next access reloads. Setting True loads nothing and keeps current
				' contents.
				if _alreadyFetchedApunte AndAlso Not value AndAlso (Not _apunte Is Nothing) then
					_apunte.Clear()
				end if
				_alreadyFetchedApunte = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the association with 'Plan'.</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property Plan() As CysaTo.CollectionClasses.PlanCollection
			Get
				Return GetMultiPlan(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for Plan</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchPlan() As Boolean
			Get
				Return _alwaysFetchPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchPlan = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection Plan in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedPlan() As Boolean
			Get
				Return _alreadyFetchedPlan
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedPlan AndAlso Not value AndAlso (Not _plan Is Nothing) then
					_plan.Clear()
				end if
				_alreadyFetchedPlan = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the association with 'UsuarioCamposClienteMasterCliente'.</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property UsuarioCamposClienteMasterCliente() As CysaTo.CollectionClasses.UsuarioCamposClienteMasterClienteCollection
			Get
				Return GetMultiUsuarioCamposClienteMasterCliente(False)
			End Get
		End Property

		''' <summary>UsuarioCamposClienteMasterCliente con el nombre que usan los llamadores.</summary>
		Public Function MultiUsuarioCamposClienteMasterCliente() As CysaTo.CollectionClasses.UsuarioCamposClienteMasterClienteCollection
			Return Me.UsuarioCamposClienteMasterCliente
		End Function
		''' <summary> Gets / sets the lazy loading flag for UsuarioCamposClienteMasterCliente</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposClienteMasterCliente() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposClienteMasterCliente
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchUsuarioCamposClienteMasterCliente = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection UsuarioCamposClienteMasterCliente in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposClienteMasterCliente() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposClienteMasterCliente
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedUsuarioCamposClienteMasterCliente AndAlso Not value AndAlso (Not _usuarioCamposClienteMasterCliente Is Nothing) then
					_usuarioCamposClienteMasterCliente.Clear()
				end if
				_alreadyFetchedUsuarioCamposClienteMasterCliente = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'ApunteEstatus'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property ApunteEstatusCollectionViaApunte() As CysaTo.CollectionClasses.ApunteEstatusCollection
			Get
				Return GetMultiApunteEstatusCollectionViaApunte(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for ApunteEstatusCollectionViaApunte</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteEstatusCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunteEstatusCollectionViaApunte = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection ApunteEstatusCollectionViaApunte in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedApunteEstatusCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedApunteEstatusCollectionViaApunte AndAlso Not value AndAlso (Not _apunteEstatusCollectionViaApunte Is Nothing) then
					_apunteEstatusCollectionViaApunte.Clear()
				end if
				_alreadyFetchedApunteEstatusCollectionViaApunte = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'ApunteTipo'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property ApunteTipoCollectionViaPlan() As CysaTo.CollectionClasses.ApunteTipoCollection
			Get
				Return GetMultiApunteTipoCollectionViaPlan(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for ApunteTipoCollectionViaPlan</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchApunteTipoCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchApunteTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunteTipoCollectionViaPlan = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection ApunteTipoCollectionViaPlan in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedApunteTipoCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedApunteTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedApunteTipoCollectionViaPlan AndAlso Not value AndAlso (Not _apunteTipoCollectionViaPlan Is Nothing) then
					_apunteTipoCollectionViaPlan.Clear()
				end if
				_alreadyFetchedApunteTipoCollectionViaPlan = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'ApunteTipo'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property ApunteTipoCollectionViaApunte() As CysaTo.CollectionClasses.ApunteTipoCollection
			Get
				Return GetMultiApunteTipoCollectionViaApunte(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for ApunteTipoCollectionViaApunte</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchApunteTipoCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteTipoCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunteTipoCollectionViaApunte = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection ApunteTipoCollectionViaApunte in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedApunteTipoCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedApunteTipoCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedApunteTipoCollectionViaApunte AndAlso Not value AndAlso (Not _apunteTipoCollectionViaApunte Is Nothing) then
					_apunteTipoCollectionViaApunte.Clear()
				end if
				_alreadyFetchedApunteTipoCollectionViaApunte = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'Empresa'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property EmpresaCollectionViaApunte() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaApunte(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for EmpresaCollectionViaApunte</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresaCollectionViaApunte = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection EmpresaCollectionViaApunte in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedEmpresaCollectionViaApunte AndAlso Not value AndAlso (Not _empresaCollectionViaApunte Is Nothing) then
					_empresaCollectionViaApunte.Clear()
				end if
				_alreadyFetchedEmpresaCollectionViaApunte = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'Empresa'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property EmpresaCollectionViaPlan() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaPlan(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for EmpresaCollectionViaPlan</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresaCollectionViaPlan = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection EmpresaCollectionViaPlan in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedEmpresaCollectionViaPlan AndAlso Not value AndAlso (Not _empresaCollectionViaPlan Is Nothing) then
					_empresaCollectionViaPlan.Clear()
				end if
				_alreadyFetchedEmpresaCollectionViaPlan = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'Entidad'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property EntidadCollectionViaPlan() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaPlan(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for EntidadCollectionViaPlan</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaPlan = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection EntidadCollectionViaPlan in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedEntidadCollectionViaPlan AndAlso Not value AndAlso (Not _entidadCollectionViaPlan Is Nothing) then
					_entidadCollectionViaPlan.Clear()
				end if
				_alreadyFetchedEntidadCollectionViaPlan = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'Entidad'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property EntidadCollectionViaApunte() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaApunte(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for EntidadCollectionViaApunte</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaApunte = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection EntidadCollectionViaApunte in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedEntidadCollectionViaApunte AndAlso Not value AndAlso (Not _entidadCollectionViaApunte Is Nothing) then
					_entidadCollectionViaApunte.Clear()
				end if
				_alreadyFetchedEntidadCollectionViaApunte = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'Entidad'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property EntidadCollectionViaApunte_() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaApunte_(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for EntidadCollectionViaApunte_</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaApunte_() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaApunte_
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaApunte_ = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection EntidadCollectionViaApunte_ in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaApunte_() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaApunte_
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedEntidadCollectionViaApunte_ AndAlso Not value AndAlso (Not _entidadCollectionViaApunte_ Is Nothing) then
					_entidadCollectionViaApunte_.Clear()
				end if
				_alreadyFetchedEntidadCollectionViaApunte_ = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'Importacion'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property ImportacionCollectionViaApunte() As CysaTo.CollectionClasses.ImportacionCollection
			Get
				Return GetMultiImportacionCollectionViaApunte(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for ImportacionCollectionViaApunte</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchImportacionCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchImportacionCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchImportacionCollectionViaApunte = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection ImportacionCollectionViaApunte in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedImportacionCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedImportacionCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedImportacionCollectionViaApunte AndAlso Not value AndAlso (Not _importacionCollectionViaApunte Is Nothing) then
					_importacionCollectionViaApunte.Clear()
				end if
				_alreadyFetchedImportacionCollectionViaApunte = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'Plan'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property PlanCollectionViaApunte() As CysaTo.CollectionClasses.PlanCollection
			Get
				Return GetMultiPlanCollectionViaApunte(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for PlanCollectionViaApunte</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchPlanCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchPlanCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchPlanCollectionViaApunte = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection PlanCollectionViaApunte in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedPlanCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedPlanCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedPlanCollectionViaApunte AndAlso Not value AndAlso (Not _planCollectionViaApunte Is Nothing) then
					_planCollectionViaApunte.Clear()
				end if
				_alreadyFetchedPlanCollectionViaApunte = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'PlanFrecuenciaTipo'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property PlanFrecuenciaTipoCollectionViaPlan() As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
			Get
				Return GetMultiPlanFrecuenciaTipoCollectionViaPlan(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for PlanFrecuenciaTipoCollectionViaPlan</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchPlanFrecuenciaTipoCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection PlanFrecuenciaTipoCollectionViaPlan in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedPlanFrecuenciaTipoCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan AndAlso Not value AndAlso (Not _planFrecuenciaTipoCollectionViaPlan Is Nothing) then
					_planFrecuenciaTipoCollectionViaPlan.Clear()
				end if
				_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'Proveedor'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property ProveedorCollectionViaPlan() As CysaTo.CollectionClasses.ProveedorCollection
			Get
				Return GetMultiProveedorCollectionViaPlan(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for ProveedorCollectionViaPlan</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchProveedorCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchProveedorCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchProveedorCollectionViaPlan = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection ProveedorCollectionViaPlan in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedProveedorCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedProveedorCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedProveedorCollectionViaPlan AndAlso Not value AndAlso (Not _proveedorCollectionViaPlan Is Nothing) then
					_proveedorCollectionViaPlan.Clear()
				end if
				_alreadyFetchedProveedorCollectionViaPlan = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'Proveedor'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property ProveedorCollectionViaApunte() As CysaTo.CollectionClasses.ProveedorCollection
			Get
				Return GetMultiProveedorCollectionViaApunte(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for ProveedorCollectionViaApunte</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchProveedorCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchProveedorCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchProveedorCollectionViaApunte = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection ProveedorCollectionViaApunte in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedProveedorCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedProveedorCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedProveedorCollectionViaApunte AndAlso Not value AndAlso (Not _proveedorCollectionViaApunte Is Nothing) then
					_proveedorCollectionViaApunte.Clear()
				end if
				_alreadyFetchedProveedorCollectionViaApunte = value
			End Set
		End Property
		''' <summary> Represents the navigator which is mapped onto the associations which are chained together to reach from 'Cliente' to 'UsuarioCamposClienteMaster'. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public Overridable ReadOnly Property UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente() As CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection
			Get
				Return GetMultiUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(False)
			End Get
		End Property
		''' <summary> Gets / sets the lazy loading flag for UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente</summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente = value
			End Set
		End Property
		
		''' <summary> Represents the status of the collection UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente in the IEntity. </summary>
		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente
			End Get
			Set(ByVal value As Boolean)
				if _alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente AndAlso Not value AndAlso (Not _usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente Is Nothing) then
					_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente.Clear()
				end if
				_alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente = value
			End Set
		End Property
		
		''' <summary>Gets / sets related entity of type 'EmpresaEntity' which has to be set using a fetch action earlier. If no related entity is set for this property, Nothing is returned.</summary>
		<Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set(ByVal value As EmpresaEntity)
				' During deserialization the reference is linked directly, without going through
				' the related entity.
				If Me.IsDeserializing
					SetupSyncEmpresa(value)
				Else
					If value is Nothing Then
						If Not _empresa is Nothing Then
							' Clearing goes through the current company, so it removes this
							' customer from its "Cliente" side. With no current reference, setting
							' Nothing does nothing.
							_empresa.UnsetRelatedEntity(Me, "Cliente")
						End If
					Else
						' Assigning the same instance again is skipped, so linking is not
						' repeated.
						If _empresa IsNot value Then
							' Linking is routed through the company, which registers this customer
							' under its "Cliente" member.
							value.SetRelatedEntity(Me, "Cliente")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary> Gets / sets the lazy loading flag for Empresa.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return _alwaysFetchEmpresa
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresa = value
			End Set
		End Property
		
		''' <summary> Represents the status of the related entity Empresa in the IEntity. When true, the related entity was fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return _alreadyFetchedEmpresa
			End Get
			Set(ByVal value As Boolean)
				' Turning the flag off drops the reference, so the next read of Empresa goes to
				' the database.
				If _alreadyFetchedEmpresa AndAlso Not value Then
					DesetupSyncEmpresa(True, False)
				End If
				_alreadyFetchedEmpresa = value
			End Set
		End Property
		
		''' <summary>
		''' Controls GetSingleEmpresa when no company row is found. True, the default, returns an
		''' empty new EmpresaEntity; False returns Nothing.
		''' </summary>
		<Browsable(False)> _
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return _empresaReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_empresaReturnsNewIfNotFound = value
			End Set
		End Property
		
		''' <summary>Gets / sets related entity of type 'ImportacionEntity' which has to be set using a fetch action earlier. If no related entity is set for this property, Nothing is returned.</summary>
		<Browsable(False)> _
		Public Overridable Property Importacion() As ImportacionEntity
			Get
				Return GetSingleImportacion(False)
			End Get
			Set(ByVal value As ImportacionEntity)
				' Same rules as the Empresa setter.
				If Me.IsDeserializing
					SetupSyncImportacion(value)
				Else
					If value is Nothing Then
						If Not _importacion is Nothing Then
							_importacion.UnsetRelatedEntity(Me, "Cliente")
						End If
					Else
						If _importacion IsNot value Then
							value.SetRelatedEntity(Me, "Cliente")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary> Gets / sets the lazy loading flag for Importacion.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchImportacion() As Boolean
			Get
				Return _alwaysFetchImportacion
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchImportacion = value
			End Set
		End Property
		
		''' <summary> Represents the status of the related entity Importacion in the IEntity. When true, the related entity was fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedImportacion() As Boolean
			Get
				Return _alreadyFetchedImportacion
			End Get
			Set(ByVal value As Boolean)
				' Same as for Empresa: turning the flag off drops the reference.
				If _alreadyFetchedImportacion AndAlso Not value Then
					DesetupSyncImportacion(True, False)
				End If
				_alreadyFetchedImportacion = value
			End Set
		End Property
		
		''' <summary>
		''' Same rule for GetSingleImportacion.
		''' </summary>
		<Browsable(False)> _
		Public Property ImportacionReturnsNewIfNotFound() As Boolean
			Get
				Return _importacionReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_importacionReturnsNewIfNotFound = value
			End Set
		End Property
		
		<Browsable(False)> _
		<System.Xml.Serialization.XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property
		
		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean 
			Get
				Return False
			End Get
		End Property
		
		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(CysaTo.EntityType.ClienteEntity)
			End Get
		End Property
#End Region
			
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return ClienteEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on. </summary>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' An unknown name returns an empty collection. The prefetch properties read item (0),
			' so every name they pass must appear here exactly.
			Dim toReturn As New RelationCollection()
			Select Case fieldName
				Case "Empresa"
					toReturn.Add(ClienteEntity.Relations.EmpresaEntityUsingIdempresa)
				Case "Importacion"
					toReturn.Add(ClienteEntity.Relations.ImportacionEntityUsingIdImpExt)
				Case "Apunte"
					toReturn.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente)
				Case "Plan"
					toReturn.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente)
				Case "UsuarioCamposClienteMasterCliente"
					toReturn.Add(ClienteEntity.Relations.UsuarioCamposClienteMasterClienteEntityUsingIdcliente)
				Case "ApunteEstatusCollectionViaApunte"
					' Two-hop path. "ClienteEntity__" is the alias the m:n fetch filters on,
					' "Apunte_" links the two hops, and the target table keeps no alias
					' (String.Empty).
					toReturn.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "ClienteEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)
				Case "ApunteTipoCollectionViaPlan"
					' Paths through Plan use "Plan_" as the linking alias. It must match the alias
					' set in the Plan-based prefetch properties.
					toReturn.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "ClienteEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", String.Empty, JoinHint.None)
				Case "ApunteTipoCollectionViaApunte"
					toReturn.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "ClienteEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)
				Case "EmpresaCollectionViaApunte"
					toReturn.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "ClienteEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)
				Case "EmpresaCollectionViaPlan"
					toReturn.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "ClienteEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, JoinHint.None)
				Case "EntidadCollectionViaPlan"
					toReturn.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "ClienteEntity__", "Plan_", JoinHint.None)
					' Follows Plan's destination Entidad field.
					toReturn.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", String.Empty, JoinHint.None)
				Case "EntidadCollectionViaApunte"
					toReturn.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "ClienteEntity__", "Apunte_", JoinHint.None)
					' Both Entidad paths through Apunte share the first hop. This one follows the
					' entry's destination Entidad field.
					toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)
				Case "EntidadCollectionViaApunte_"
					toReturn.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "ClienteEntity__", "Apunte_", JoinHint.None)
					' This one follows the entry's origin Entidad field, which is what separates
					' EntidadCollectionViaApunte_ from EntidadCollectionViaApunte.
					toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)
				Case "ImportacionCollectionViaApunte"
					toReturn.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "ClienteEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)
				Case "PlanCollectionViaApunte"
					toReturn.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "ClienteEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)
				Case "PlanFrecuenciaTipoCollectionViaPlan"
					toReturn.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "ClienteEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, JoinHint.None)
				Case "ProveedorCollectionViaPlan"
					toReturn.Add(ClienteEntity.Relations.PlanEntityUsingIdcliente, "ClienteEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", String.Empty, JoinHint.None)
				Case "ProveedorCollectionViaApunte"
					toReturn.Add(ClienteEntity.Relations.ApunteEntityUsingIdcliente, "ClienteEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)
				Case "UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente"
					' The link table alias "UsuarioCamposClienteMasterCliente_" must match the one
					' set in the matching prefetch property.
					toReturn.Add(ClienteEntity.Relations.UsuarioCamposClienteMasterClienteEntityUsingIdcliente, "ClienteEntity__", "UsuarioCamposClienteMasterCliente_", JoinHint.None)
					toReturn.Add(UsuarioCamposClienteMasterClienteEntity.Relations.UsuarioCamposClienteMasterEntityUsingIdusuarioCamposClienteMaster, "UsuarioCamposClienteMasterCliente_", String.Empty, JoinHint.None)
			End Select
			Return toReturn
		End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim toAddEntity As IEntity
			Dim toAddCollection As IEntityCollection = Nothing
			toAddEntity = Nothing
			toAddCollection = Nothing
			' An entity marked for deletion writes Nothing for its related data. The flags are
			' still written.
			If Not Me.MarkedForDeletion Then
				toAddCollection = _apunte
			End If
			info.AddValue("_apunte", toAddCollection)
			info.AddValue("_alwaysFetchApunte", _alwaysFetchApunte)
			info.AddValue("_alreadyFetchedApunte", _alreadyFetchedApunte)
			' Reset before each member, so each key receives either its own member or Nothing,
			' never the previous member's value.
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _plan
			End If
			info.AddValue("_plan", toAddCollection)
			info.AddValue("_alwaysFetchPlan", _alwaysFetchPlan)
			info.AddValue("_alreadyFetchedPlan", _alreadyFetchedPlan)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _usuarioCamposClienteMasterCliente
			End If
			info.AddValue("_usuarioCamposClienteMasterCliente", toAddCollection)
			info.AddValue("_alwaysFetchUsuarioCamposClienteMasterCliente", _alwaysFetchUsuarioCamposClienteMasterCliente)
			info.AddValue("_alreadyFetchedUsuarioCamposClienteMasterCliente", _alreadyFetchedUsuarioCamposClienteMasterCliente)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _apunteEstatusCollectionViaApunte
			End If
			info.AddValue("_apunteEstatusCollectionViaApunte", toAddCollection)
			info.AddValue("_alwaysFetchApunteEstatusCollectionViaApunte", _alwaysFetchApunteEstatusCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteEstatusCollectionViaApunte", _alreadyFetchedApunteEstatusCollectionViaApunte)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _apunteTipoCollectionViaPlan
			End If
			info.AddValue("_apunteTipoCollectionViaPlan", toAddCollection)
			info.AddValue("_alwaysFetchApunteTipoCollectionViaPlan", _alwaysFetchApunteTipoCollectionViaPlan)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaPlan", _alreadyFetchedApunteTipoCollectionViaPlan)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _apunteTipoCollectionViaApunte
			End If
			info.AddValue("_apunteTipoCollectionViaApunte", toAddCollection)
			info.AddValue("_alwaysFetchApunteTipoCollectionViaApunte", _alwaysFetchApunteTipoCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaApunte", _alreadyFetchedApunteTipoCollectionViaApunte)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _empresaCollectionViaApunte
			End If
			info.AddValue("_empresaCollectionViaApunte", toAddCollection)
			info.AddValue("_alwaysFetchEmpresaCollectionViaApunte", _alwaysFetchEmpresaCollectionViaApunte)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaApunte", _alreadyFetchedEmpresaCollectionViaApunte)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _empresaCollectionViaPlan
			End If
			info.AddValue("_empresaCollectionViaPlan", toAddCollection)
			info.AddValue("_alwaysFetchEmpresaCollectionViaPlan", _alwaysFetchEmpresaCollectionViaPlan)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaPlan", _alreadyFetchedEmpresaCollectionViaPlan)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _entidadCollectionViaPlan
			End If
			info.AddValue("_entidadCollectionViaPlan", toAddCollection)
			info.AddValue("_alwaysFetchEntidadCollectionViaPlan", _alwaysFetchEntidadCollectionViaPlan)
			info.AddValue("_alreadyFetchedEntidadCollectionViaPlan", _alreadyFetchedEntidadCollectionViaPlan)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _entidadCollectionViaApunte
			End If
			info.AddValue("_entidadCollectionViaApunte", toAddCollection)
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte", _alwaysFetchEntidadCollectionViaApunte)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte", _alreadyFetchedEntidadCollectionViaApunte)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _entidadCollectionViaApunte_
			End If
			info.AddValue("_entidadCollectionViaApunte_", toAddCollection)
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte_", _alwaysFetchEntidadCollectionViaApunte_)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte_", _alreadyFetchedEntidadCollectionViaApunte_)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _importacionCollectionViaApunte
			End If
			info.AddValue("_importacionCollectionViaApunte", toAddCollection)
			info.AddValue("_alwaysFetchImportacionCollectionViaApunte", _alwaysFetchImportacionCollectionViaApunte)
			info.AddValue("_alreadyFetchedImportacionCollectionViaApunte", _alreadyFetchedImportacionCollectionViaApunte)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _planCollectionViaApunte
			End If
			info.AddValue("_planCollectionViaApunte", toAddCollection)
			info.AddValue("_alwaysFetchPlanCollectionViaApunte", _alwaysFetchPlanCollectionViaApunte)
			info.AddValue("_alreadyFetchedPlanCollectionViaApunte", _alreadyFetchedPlanCollectionViaApunte)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _planFrecuenciaTipoCollectionViaPlan
			End If
			info.AddValue("_planFrecuenciaTipoCollectionViaPlan", toAddCollection)
			info.AddValue("_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan", _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan)
			info.AddValue("_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan", _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _proveedorCollectionViaPlan
			End If
			info.AddValue("_proveedorCollectionViaPlan", toAddCollection)
			info.AddValue("_alwaysFetchProveedorCollectionViaPlan", _alwaysFetchProveedorCollectionViaPlan)
			info.AddValue("_alreadyFetchedProveedorCollectionViaPlan", _alreadyFetchedProveedorCollectionViaPlan)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _proveedorCollectionViaApunte
			End If
			info.AddValue("_proveedorCollectionViaApunte", toAddCollection)
			info.AddValue("_alwaysFetchProveedorCollectionViaApunte", _alwaysFetchProveedorCollectionViaApunte)
			info.AddValue("_alreadyFetchedProveedorCollectionViaApunte", _alreadyFetchedProveedorCollectionViaApunte)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente
			End If
			info.AddValue("_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente", toAddCollection)
			info.AddValue("_alwaysFetchUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente", _alwaysFetchUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente)
			info.AddValue("_alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente", _alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente)
			' The same rule applies to the single references, using a separate variable of entity
			' type.
			toAddEntity = Nothing
			If Not Me.MarkedForDeletion Then
				toAddEntity = _empresa
			End If
			info.AddValue("_empresa", toAddEntity)
			info.AddValue("_empresaReturnsNewIfNotFound", _empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", _alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", _alreadyFetchedEmpresa)
			toAddEntity = Nothing
			If Not Me.MarkedForDeletion Then
				toAddEntity = _importacion
			End If
			info.AddValue("_importacion", toAddEntity)
			info.AddValue("_importacionReturnsNewIfNotFound", _importacionReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchImportacion", _alwaysFetchImportacion)
			info.AddValue("_alreadyFetchedImportacion", _alreadyFetchedImportacion)
			' Base data is added last. Order does not matter to the reader, since
			' SerializationInfo is keyed by name.
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			' Names come from relation and prefetch logic and match MemberNames. An unknown name
			' is ignored without error.
			Select Case propertyName
				Case "Empresa"
					' The flag is set before the assignment, so any sync setup the Empresa setter
					' triggers sees the reference as already fetched.
					_alreadyFetchedEmpresa = True
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "Importacion"
					_alreadyFetchedImportacion = True
					Me.Importacion = CType(entity, ImportacionEntity)
				Case "Apunte"
					' Set before Me.Apunte is read, so the getter skips its lazy database load and
					' only the supplied entity is added. With AlwaysFetchApunte on, the getter
					' still loads. A Nothing entity still marks the collection as fetched, so an
					' empty prefetch result is not reloaded later.
					_alreadyFetchedApunte = True
					if entity IsNot Nothing then
						Me.Apunte.Add(CType(entity, ApunteEntity))
					End If
				Case "Plan"
					_alreadyFetchedPlan = True
					if entity IsNot Nothing then
						Me.Plan.Add(CType(entity, PlanEntity))
					End If
				Case "UsuarioCamposClienteMasterCliente"
					_alreadyFetchedUsuarioCamposClienteMasterCliente = True
					if entity IsNot Nothing then
						Me.UsuarioCamposClienteMasterCliente.Add(CType(entity, UsuarioCamposClienteMasterClienteEntity))
					End If
				Case "ApunteEstatusCollectionViaApunte"
					_alreadyFetchedApunteEstatusCollectionViaApunte = True
					if entity IsNot Nothing then
						Me.ApunteEstatusCollectionViaApunte.Add(CType(entity, ApunteEstatusEntity))
					End If
				Case "ApunteTipoCollectionViaPlan"
					_alreadyFetchedApunteTipoCollectionViaPlan = True
					if entity IsNot Nothing then
						Me.ApunteTipoCollectionViaPlan.Add(CType(entity, ApunteTipoEntity))
					End If
				Case "ApunteTipoCollectionViaApunte"
					_alreadyFetchedApunteTipoCollectionViaApunte = True
					if entity IsNot Nothing then
						Me.ApunteTipoCollectionViaApunte.Add(CType(entity, ApunteTipoEntity))
					End If
				Case "EmpresaCollectionViaApunte"
					_alreadyFetchedEmpresaCollectionViaApunte = True
					if entity IsNot Nothing then
						Me.EmpresaCollectionViaApunte.Add(CType(entity, EmpresaEntity))
					End If
				Case "EmpresaCollectionViaPlan"
					_alreadyFetchedEmpresaCollectionViaPlan = True
					if entity IsNot Nothing then
						Me.EmpresaCollectionViaPlan.Add(CType(entity, EmpresaEntity))
					End If
				Case "EntidadCollectionViaPlan"
					_alreadyFetchedEntidadCollectionViaPlan = True
					if entity IsNot Nothing then
						Me.EntidadCollectionViaPlan.Add(CType(entity, EntidadEntity))
					End If
				Case "EntidadCollectionViaApunte"
					_alreadyFetchedEntidadCollectionViaApunte = True
					if entity IsNot Nothing then
						Me.EntidadCollectionViaApunte.Add(CType(entity, EntidadEntity))
					End If
				Case "EntidadCollectionViaApunte_"
					_alreadyFetchedEntidadCollectionViaApunte_ = True
					if entity IsNot Nothing then
						Me.EntidadCollectionViaApunte_.Add(CType(entity, EntidadEntity))
					End If
				Case "ImportacionCollectionViaApunte"
					_alreadyFetchedImportacionCollectionViaApunte = True
					if entity IsNot Nothing then
						Me.ImportacionCollectionViaApunte.Add(CType(entity, ImportacionEntity))
					End If
				Case "PlanCollectionViaApunte"
					_alreadyFetchedPlanCollectionViaApunte = True
					if entity IsNot Nothing then
						Me.PlanCollectionViaApunte.Add(CType(entity, PlanEntity))
					End If
				Case "PlanFrecuenciaTipoCollectionViaPlan"
					_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = True
					if entity IsNot Nothing then
						Me.PlanFrecuenciaTipoCollectionViaPlan.Add(CType(entity, PlanFrecuenciaTipoEntity))
					End If
				Case "ProveedorCollectionViaPlan"
					_alreadyFetchedProveedorCollectionViaPlan = True
					if entity IsNot Nothing then
						Me.ProveedorCollectionViaPlan.Add(CType(entity, ProveedorEntity))
					End If
				Case "ProveedorCollectionViaApunte"
					_alreadyFetchedProveedorCollectionViaApunte = True
					if entity IsNot Nothing then
						Me.ProveedorCollectionViaApunte.Add(CType(entity, ProveedorEntity))
					End If
				Case "UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente"
					_alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente = True
					if entity IsNot Nothing then
						Me.UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente.Add(CType(entity, UsuarioCamposClienteMasterEntity))
					End If
			End Select
		End Sub

		''' <summary>Sets the member variable for the property specified to the to entity specified. Used by the deserialization routine.</summary>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' Only direct relations are restored here. Names of m:n collections fall through
			' unchanged.
			Select Case fieldName
				Case "Empresa"
					SetupSyncEmpresa(relatedEntity)
				Case "Importacion"
					SetupSyncImportacion(relatedEntity)
				Case "Apunte"
					_apunte.Add(CType(relatedEntity, ApunteEntity))
				Case "Plan"
					_plan.Add(CType(relatedEntity, PlanEntity))
				Case "UsuarioCamposClienteMasterCliente"
					_usuarioCamposClienteMasterCliente.Add(CType(relatedEntity, UsuarioCamposClienteMasterClienteEntity))
			End Select
		End Sub

		''' <summary>Unsets the related entity to this entity, specified by the property name. Will set foreign key fields on the related entity to null, if applicable, and remove the reference to this entity inside the related entity (one-way relations supported). </summary>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			' Names of m:n collections are ignored.
			Select Case fieldName
				Case "Empresa"
					' The related side started the unlink, so it is not signalled back, and
					' Idempresa is reset.
					DesetupSyncEmpresa(False, True)
				Case "Importacion"
					DesetupSyncImportacion(False, True)
				Case "Apunte"
					PerformRelatedEntityRemoval(_apunte, relatedEntity, signalRelatedEntityManyToOne)
				Case "Plan"
					PerformRelatedEntityRemoval(_plan, relatedEntity, signalRelatedEntityManyToOne)
				Case "UsuarioCamposClienteMasterCliente"
					PerformRelatedEntityRemoval(_usuarioCamposClienteMasterCliente, relatedEntity, signalRelatedEntityManyToOne)
			End Select
		End Sub

		''' <summary>Gets a collection of related entities referenced by this entity which this entity depends on.</summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			' Lists the referenced company and import batch only when set, since this entity holds
			' the FKs to them.
			If Not _empresa Is Nothing Then
				toReturn.Add(_empresa)
			End If
			If Not _importacion Is Nothing Then
				toReturn.Add(_importacion)
			End If

			return toReturn
		End Function

		''' <summary>Gets a collection of related entities referenced by this entity which depend on this entity. Returns an empty list for this entity.</summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' This entity reports no 1:1 entities depending on it.
			Dim toReturn As New List(Of IEntity)()
			return toReturn
		End Function

		''' <summary>Gets a List of all entity collections stored as member variables in this entity.</summary>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			' Only the three 1:n collections are listed. The m:n collections reached through other
			' tables are not.
			toReturn.Add(_apunte)
			toReturn.Add(_plan)
			toReturn.Add(_usuarioCamposClienteMasterCliente)

			return toReturn
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage</summary>
		Public Function FetchUsingPK(ByVal idcliente As Integer) As Boolean 
			return FetchUsingPK(idcliente, Nothing, Nothing, Nothing)
		End Function
		
		''' <summary> Fetches the contents of this entity from the persistent storage</summary>
		Public Function FetchUsingPK(ByVal idcliente As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			return FetchUsingPK(idcliente, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage</summary>
		Public Function FetchUsingPK(ByVal idcliente As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			return Fetch(idcliente, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage</summary>
		Public Function FetchUsingPK(ByVal idcliente As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			return Fetch(idcliente, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary> Refetches this entity from the persistent storage</summary>
		Public Overrides Function Refetch() As Boolean
			' Reads the row for the current Idcliente value.
			return Fetch(Idcliente, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Determines whether the value for the fieldIndex in the Fields collection is null.</summary>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ClienteFieldIndex) As Boolean
			return Fields(fieldIndex).IsNull
		End Function

		''' <summary> Determines whether the new value for the fieldIndex in the Fields collection is null.</summary>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ClienteFieldIndex) As Boolean
			return CheckIfCurrentFieldValueIsNull(fieldIndex)
		End Function

		''' <summary>Retrieves all related entities having a relation to this entity.</summary>
		''' <returns>A List(Of IEntityRelation) instance.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New CysaTo.RelationClasses.ClienteRelations().GetAllRelations()
		End Function

		''' <summary> Retrieves the related entities of type 'ApunteEntity' using a relation of type '1:n'. If 
		''' the contents aren't fetched yet, it fetches it from persistent storage. Updates the fetch state of 
		'''        the entity en the related entities.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a ApunteCollection.</returns>		
		Public Function GetMultiApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteCollection
			' Passing the collection's current factory keeps any factory set by an earlier call
			' with an explicit factory.
			Return GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves the related entities of type 'ApunteEntity' using a relation of type '1:n'. If 
		''' the contents aren't fetched yet, it fetches it from persistent storage. Updates the fetch state of 
		'''        the entity en the related entities.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">the factory instance to use, which will produce the collection instance to use.</param>
		''' <returns>Returns the requested related entities in a ApunteCollection.</returns>		
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteCollection
			Return GetMultiApunte(forceFetch, entityFactoryToUse, Nothing)
		End Function
		
		''' <summary> Retrieves the related entities of type 'ApunteEntity' using a relation of type '1:n'. If 
		''' the contents aren't fetched yet, it fetches it from persistent storage. Updates the fetch state of 
		'''        the entity en the related entities.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="Filter">Extra filter to fetch only a certain subset of entities.</param>
		''' <returns>Returns the requested related entities in a ApunteCollection.</returns>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ApunteCollection
			Return GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves the related entities of type 'ApunteEntity' using a relation of type '1:n'. If 
		''' the contents aren't fetched yet, it fetches it from persistent storage. Updates the fetch state of 
		'''        the entity en the related entities.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">the factory instance to use, which will produce the collection instance to use.</param>
		''' <param name="Filter">Extra filter to fetch only a certain subset of entities.</param>
		''' <returns>Returns the requested related entities in a ApunteCollection.</returns>
		Public Overridable Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ApunteCollection
			' Fetches when not yet loaded, when forced, or on every call with AlwaysFetchApunte.
			' While serializing, deserializing or in design mode, the current contents are
			' returned unchanged.
			If (Not _alreadyFetchedApunte Or forceFetch Or _alwaysFetchApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' Enlists the collection in this entity's transaction so the read runs on that
				' same transaction.
				If Me.ParticipatesInTransaction AndAlso Not _apunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_apunte)
				End If
				' Without forceFetch, the collection is not cleared before the read, so items
				' added in memory stay next to the fetched rows. With forceFetch, those in-memory
				' items are discarded.
				_apunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_apunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' This entity fills the argument slot for the Cliente relation. The other relation
				' slots are Nothing, so they add no condition, and Filter narrows the result
				' further.
				_apunte.GetMultiManyToOne(Nothing, Nothing, Me, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Filter)
				' Reset straight after the read, so later direct GetMulti calls on this collection
				' clear as usual.
				_apunte.SuppressClearInGetMulti = False
				' Marked fetched even when no rows came back, so an empty result is not queried
				' again on the next access.
				_alreadyFetchedApunte = True
			End If
			return _apunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'Apunte'. These settings will be taken into account 
		''' when the property Apunte is requested or GetMultiApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			' set the parameters on the related collection property
			_apunte.SortClauses = sortClauses
			' The settings stay on the collection and apply to every later fetch, including lazy
			' loads through the Apunte property.
			_apunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'PlanEntity' using a relation of type '1:n'. If 
		''' the contents aren't fetched yet, it fetches it from persistent storage. Updates the fetch state of 
		'''        the entity en the related entities.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a PlanCollection.</returns>		
		Public Function GetMultiPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.PlanCollection
			Return GetMultiPlan(forceFetch, _plan.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves the related entities of type 'PlanEntity' using a relation of type '1:n'. If 
		''' the contents aren't fetched yet, it fetches it from persistent storage. Updates the fetch state of 
		'''        the entity en the related entities.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">the factory instance to use, which will produce the collection instance to use.</param>
		''' <returns>Returns the requested related entities in a PlanCollection.</returns>		
		Public Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.PlanCollection
			Return GetMultiPlan(forceFetch, entityFactoryToUse, Nothing)
		End Function
		
		''' <summary> Retrieves the related entities of type 'PlanEntity' using a relation of type '1:n'. If 
		''' the contents aren't fetched yet, it fetches it from persistent storage. Updates the fetch state of 
		'''        the entity en the related entities.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="Filter">Extra filter to fetch only a certain subset of entities.</param>
		''' <returns>Returns the requested related entities in a PlanCollection.</returns>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.PlanCollection
			Return GetMultiPlan(forceFetch, _plan.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves the related entities of type 'PlanEntity' using a relation of type '1:n'. If 
		''' the contents aren't fetched yet, it fetches it from persistent storage. Updates the fetch state of 
		'''        the entity en the related entities.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">the factory instance to use, which will produce the collection instance to use.</param>
		''' <param name="Filter">Extra filter to fetch only a certain subset of entities.</param>
		''' <returns>Returns the requested related entities in a PlanCollection.</returns>
		Public Overridable Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.PlanCollection
			If (Not _alreadyFetchedPlan Or forceFetch Or _alwaysFetchPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _plan.ParticipatesInTransaction Then
					Me.Transaction.Add(_plan)
				End If
				_plan.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_plan.EntityFactoryToUse = entityFactoryToUse
				End If
				' Here this entity sits in the second of seven slots, unlike the Apunte call. The
				' slot position is fixed by PlanCollection's overload, not by this class.
				_plan.GetMultiManyToOne(Nothing, Me, Nothing, Nothing, Nothing, Nothing, Filter)
				_plan.SuppressClearInGetMulti = False
				_alreadyFetchedPlan = True
			End If
			return _plan
		End Function

		''' <summary> Sets the collection parameters for the collection for 'Plan'. These settings will be taken into account 
		''' when the property Plan is requested or GetMultiPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			' set the parameters on the related collection property
			_plan.SortClauses = sortClauses
			_plan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'UsuarioCamposClienteMasterClienteEntity' using a relation of type '1:n'. If 
		''' the contents aren't fetched yet, it fetches it from persistent storage. Updates the fetch state of 
		'''        the entity en the related entities.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a UsuarioCamposClienteMasterClienteCollection.</returns>		
		Public Function GetMultiUsuarioCamposClienteMasterCliente(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposClienteMasterClienteCollection
			Return GetMultiUsuarioCamposClienteMasterCliente(forceFetch, _usuarioCamposClienteMasterCliente.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves the related entities of type 'UsuarioCamposClienteMasterClienteEntity' using a relation of type '1:n'. If 
		''' the contents aren't fetched yet, it fetches it from persistent storage. Updates the fetch state of 
		'''        the entity en the related entities.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">the factory instance to use, which will produce the collection instance to use.</param>
		''' <returns>Returns the requested related entities in a UsuarioCamposClienteMasterClienteCollection.</returns>		
		Public Function GetMultiUsuarioCamposClienteMasterCliente(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposClienteMasterClienteCollection
			Return GetMultiUsuarioCamposClienteMasterCliente(forceFetch, entityFactoryToUse, Nothing)
		End Function
		
		''' <summary> Retrieves the related entities of type 'UsuarioCamposClienteMasterClienteEntity' using a relation of type '1:n'. If 
		''' the contents aren't fetched yet, it fetches it from persistent storage. Updates the fetch state of 
		'''        the entity en the related entities.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="Filter">Extra filter to fetch only a certain subset of entities.</param>
		''' <returns>Returns the requested related entities in a UsuarioCamposClienteMasterClienteCollection.</returns>
		Public Function GetMultiUsuarioCamposClienteMasterCliente(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposClienteMasterClienteCollection
			Return GetMultiUsuarioCamposClienteMasterCliente(forceFetch, _usuarioCamposClienteMasterCliente.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves the related entities of type 'UsuarioCamposClienteMasterClienteEntity' using a relation of type '1:n'. If 
		''' the contents aren't fetched yet, it fetches it from persistent storage. Updates the fetch state of 
		'''        the entity en the related entities.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">the factory instance to use, which will produce the collection instance to use.</param>
		''' <param name="Filter">Extra filter to fetch only a certain subset of entities.</param>
		''' <returns>Returns the requested related entities in a UsuarioCamposClienteMasterClienteCollection.</returns>
		Public Overridable Function GetMultiUsuarioCamposClienteMasterCliente(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposClienteMasterClienteCollection
			If (Not _alreadyFetchedUsuarioCamposClienteMasterCliente Or forceFetch Or _alwaysFetchUsuarioCamposClienteMasterCliente) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCamposClienteMasterCliente.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioCamposClienteMasterCliente)
				End If
				_usuarioCamposClienteMasterCliente.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_usuarioCamposClienteMasterCliente.EntityFactoryToUse = entityFactoryToUse
				End If
				' This overload has a single relation slot, filled by this entity.
				_usuarioCamposClienteMasterCliente.GetMultiManyToOne(Me, Nothing, Filter)
				_usuarioCamposClienteMasterCliente.SuppressClearInGetMulti = False
				_alreadyFetchedUsuarioCamposClienteMasterCliente = True
			End If
			return _usuarioCamposClienteMasterCliente
		End Function

		''' <summary> Sets the collection parameters for the collection for 'UsuarioCamposClienteMasterCliente'. These settings will be taken into account 
		''' when the property UsuarioCamposClienteMasterCliente is requested or GetMultiUsuarioCamposClienteMasterCliente is called.</summary>
		Public Overridable Sub SetCollectionParametersUsuarioCamposClienteMasterCliente(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			' set the parameters on the related collection property
			_usuarioCamposClienteMasterCliente.SortClauses = sortClauses
			_usuarioCamposClienteMasterCliente.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'ApunteEstatusEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a ApunteEstatusCollection.</returns>
		Public Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteEstatusCollection
			Return GetMultiApunteEstatusCollectionViaApunte(forceFetch, _apunteEstatusCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'ApunteEstatusEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a ApunteEstatusCollection.</returns>
		Public Overridable Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteEstatusCollection
			' The m:n collections have no overload with an extra filter, unlike the 1:n
			' collections.
			If (Not _alreadyFetchedApunteEstatusCollectionViaApunte Or forceFetch Or _alwaysFetchApunteEstatusCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _apunteEstatusCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_apunteEstatusCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				' "ClienteEntity__" must stay identical to the start alias in
				' GetRelationsForField("ApunteEstatusCollectionViaApunte"), so the filter applies
				' to the joined Cliente row. It compares against the current Idcliente value.
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				' Same clear rule as in GetMultiApunte: the collection is only cleared when
				' forced.
				_apunteEstatusCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_apunteEstatusCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' Reads ApunteEstatus rows reached from this customer through its Apunte rows.
				_apunteEstatusCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("ApunteEstatusCollectionViaApunte"))
				_apunteEstatusCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedApunteEstatusCollectionViaApunte = True
			End If
			return _apunteEstatusCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ApunteEstatusCollectionViaApunte'. These settings will be taken into account 
		''' when the property ApunteEstatusCollectionViaApunte is requested or GetMultiApunteEstatusCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersApunteEstatusCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_apunteEstatusCollectionViaApunte.SortClauses = sortClauses
			_apunteEstatusCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'ApunteTipoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a ApunteTipoCollection.</returns>
		Public Function GetMultiApunteTipoCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteTipoCollection
			Return GetMultiApunteTipoCollectionViaPlan(forceFetch, _apunteTipoCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'ApunteTipoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a ApunteTipoCollection.</returns>
		Public Overridable Function GetMultiApunteTipoCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteTipoCollection
			' Same pattern as GetMultiApunteEstatusCollectionViaApunte, but joining through Plan
			' with the alias "Plan_".
			If (Not _alreadyFetchedApunteTipoCollectionViaPlan Or forceFetch Or _alwaysFetchApunteTipoCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_apunteTipoCollectionViaPlan)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_apunteTipoCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_apunteTipoCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				_apunteTipoCollectionViaPlan.GetMulti(filterToUse, GetRelationsForField("ApunteTipoCollectionViaPlan"))
				_apunteTipoCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedApunteTipoCollectionViaPlan = True
			End If
			return _apunteTipoCollectionViaPlan
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ApunteTipoCollectionViaPlan'. These settings will be taken into account 
		''' when the property ApunteTipoCollectionViaPlan is requested or GetMultiApunteTipoCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_apunteTipoCollectionViaPlan.SortClauses = sortClauses
			_apunteTipoCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'ApunteTipoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a ApunteTipoCollection.</returns>
		Public Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteTipoCollection
			Return GetMultiApunteTipoCollectionViaApunte(forceFetch, _apunteTipoCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'ApunteTipoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a ApunteTipoCollection.</returns>
		Public Overridable Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteTipoCollection
			' Same pattern, reaching ApunteTipo through Apunte.
			If (Not _alreadyFetchedApunteTipoCollectionViaApunte Or forceFetch Or _alwaysFetchApunteTipoCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_apunteTipoCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_apunteTipoCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_apunteTipoCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_apunteTipoCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("ApunteTipoCollectionViaApunte"))
				_apunteTipoCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedApunteTipoCollectionViaApunte = True
			End If
			return _apunteTipoCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ApunteTipoCollectionViaApunte'. These settings will be taken into account 
		''' when the property ApunteTipoCollectionViaApunte is requested or GetMultiApunteTipoCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_apunteTipoCollectionViaApunte.SortClauses = sortClauses
			_apunteTipoCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a EmpresaCollection.</returns>
		Public Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EmpresaCollection
			Return GetMultiEmpresaCollectionViaApunte(forceFetch, _empresaCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a EmpresaCollection.</returns>
		Public Overridable Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EmpresaCollection
			' Same pattern, reaching Empresa through Apunte. This is separate from the single
			' Empresa reference held in _empresa.
			If (Not _alreadyFetchedEmpresaCollectionViaApunte Or forceFetch Or _alwaysFetchEmpresaCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_empresaCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_empresaCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_empresaCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_empresaCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("EmpresaCollectionViaApunte"))
				_empresaCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedEmpresaCollectionViaApunte = True
			End If
			return _empresaCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaCollectionViaApunte'. These settings will be taken into account 
		''' when the property EmpresaCollectionViaApunte is requested or GetMultiEmpresaCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_empresaCollectionViaApunte.SortClauses = sortClauses
			_empresaCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a EmpresaCollection.</returns>
		Public Function GetMultiEmpresaCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EmpresaCollection
			Return GetMultiEmpresaCollectionViaPlan(forceFetch, _empresaCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a EmpresaCollection.</returns>
		Public Overridable Function GetMultiEmpresaCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EmpresaCollection
			' Same pattern, reaching Empresa through Plan.
			If (Not _alreadyFetchedEmpresaCollectionViaPlan Or forceFetch Or _alwaysFetchEmpresaCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_empresaCollectionViaPlan)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_empresaCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_empresaCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				_empresaCollectionViaPlan.GetMulti(filterToUse, GetRelationsForField("EmpresaCollectionViaPlan"))
				_empresaCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedEmpresaCollectionViaPlan = True
			End If
			return _empresaCollectionViaPlan
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaCollectionViaPlan'. These settings will be taken into account 
		''' when the property EmpresaCollectionViaPlan is requested or GetMultiEmpresaCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_empresaCollectionViaPlan.SortClauses = sortClauses
			_empresaCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a EntidadCollection.</returns>
		Public Function GetMultiEntidadCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaPlan(forceFetch, _entidadCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a EntidadCollection.</returns>
		Public Overridable Function GetMultiEntidadCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			' Same pattern, reaching the destination Entidad of each Plan.
			If (Not _alreadyFetchedEntidadCollectionViaPlan Or forceFetch Or _alwaysFetchEntidadCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_entidadCollectionViaPlan)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_entidadCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_entidadCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				_entidadCollectionViaPlan.GetMulti(filterToUse, GetRelationsForField("EntidadCollectionViaPlan"))
				_entidadCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedEntidadCollectionViaPlan = True
			End If
			return _entidadCollectionViaPlan
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EntidadCollectionViaPlan'. These settings will be taken into account 
		''' when the property EntidadCollectionViaPlan is requested or GetMultiEntidadCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_entidadCollectionViaPlan.SortClauses = sortClauses
			_entidadCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a EntidadCollection.</returns>
		Public Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaApunte(forceFetch, _entidadCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a EntidadCollection.</returns>
		Public Overridable Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			' Same pattern, reaching the destination Entidad of each Apunte.
			If (Not _alreadyFetchedEntidadCollectionViaApunte Or forceFetch Or _alwaysFetchEntidadCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_entidadCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_entidadCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_entidadCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_entidadCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("EntidadCollectionViaApunte"))
				_entidadCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedEntidadCollectionViaApunte = True
			End If
			return _entidadCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EntidadCollectionViaApunte'. These settings will be taken into account 
		''' when the property EntidadCollectionViaApunte is requested or GetMultiEntidadCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_entidadCollectionViaApunte.SortClauses = sortClauses
			_entidadCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a EntidadCollection.</returns>
		Public Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaApunte_(forceFetch, _entidadCollectionViaApunte_.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a EntidadCollection.</returns>
		Public Overridable Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			' Same pattern, reaching the origin Entidad of each Apunte. This is the only
			' difference from GetMultiEntidadCollectionViaApunte.
			If (Not _alreadyFetchedEntidadCollectionViaApunte_ Or forceFetch Or _alwaysFetchEntidadCollectionViaApunte_) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaApunte_.ParticipatesInTransaction Then
					Me.Transaction.Add(_entidadCollectionViaApunte_)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_entidadCollectionViaApunte_.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_entidadCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
				End If
				_entidadCollectionViaApunte_.GetMulti(filterToUse, GetRelationsForField("EntidadCollectionViaApunte_"))
				_entidadCollectionViaApunte_.SuppressClearInGetMulti = False
				_alreadyFetchedEntidadCollectionViaApunte_ = True
			End If
			return _entidadCollectionViaApunte_
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EntidadCollectionViaApunte_'. These settings will be taken into account 
		''' when the property EntidadCollectionViaApunte_ is requested or GetMultiEntidadCollectionViaApunte_ is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_entidadCollectionViaApunte_.SortClauses = sortClauses
			_entidadCollectionViaApunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'ImportacionEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a ImportacionCollection.</returns>
		Public Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ImportacionCollection
			Return GetMultiImportacionCollectionViaApunte(forceFetch, _importacionCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'ImportacionEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a ImportacionCollection.</returns>
		Public Overridable Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ImportacionCollection
			' Same pattern, reaching Importacion through Apunte. This is separate from the single
			' Importacion reference held in _importacion.
			If (Not _alreadyFetchedImportacionCollectionViaApunte Or forceFetch Or _alwaysFetchImportacionCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _importacionCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_importacionCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_importacionCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_importacionCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_importacionCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("ImportacionCollectionViaApunte"))
				_importacionCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedImportacionCollectionViaApunte = True
			End If
			return _importacionCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ImportacionCollectionViaApunte'. These settings will be taken into account 
		''' when the property ImportacionCollectionViaApunte is requested or GetMultiImportacionCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersImportacionCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_importacionCollectionViaApunte.SortClauses = sortClauses
			_importacionCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'PlanEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a PlanCollection.</returns>
		Public Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.PlanCollection
			Return GetMultiPlanCollectionViaApunte(forceFetch, _planCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'PlanEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a PlanCollection.</returns>
		Public Overridable Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.PlanCollection
			' Same pattern, reaching Plan through Apunte. These are not the same rows as the 1:n
			' Plan collection, which is read by Plan's own Idcliente.
			If (Not _alreadyFetchedPlanCollectionViaApunte Or forceFetch Or _alwaysFetchPlanCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _planCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_planCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_planCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_planCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_planCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("PlanCollectionViaApunte"))
				_planCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedPlanCollectionViaApunte = True
			End If
			return _planCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'PlanCollectionViaApunte'. These settings will be taken into account 
		''' when the property PlanCollectionViaApunte is requested or GetMultiPlanCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersPlanCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_planCollectionViaApunte.SortClauses = sortClauses
			_planCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'PlanFrecuenciaTipoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a PlanFrecuenciaTipoCollection.</returns>
		Public Function GetMultiPlanFrecuenciaTipoCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
			Return GetMultiPlanFrecuenciaTipoCollectionViaPlan(forceFetch, _planFrecuenciaTipoCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'PlanFrecuenciaTipoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a PlanFrecuenciaTipoCollection.</returns>
		Public Overridable Function GetMultiPlanFrecuenciaTipoCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
			' Same pattern, reaching PlanFrecuenciaTipo through Plan.
			If (Not _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan Or forceFetch Or _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _planFrecuenciaTipoCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_planFrecuenciaTipoCollectionViaPlan)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_planFrecuenciaTipoCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_planFrecuenciaTipoCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				_planFrecuenciaTipoCollectionViaPlan.GetMulti(filterToUse, GetRelationsForField("PlanFrecuenciaTipoCollectionViaPlan"))
				_planFrecuenciaTipoCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = True
			End If
			return _planFrecuenciaTipoCollectionViaPlan
		End Function

		''' <summary> Sets the collection parameters for the collection for 'PlanFrecuenciaTipoCollectionViaPlan'. These settings will be taken into account 
		''' when the property PlanFrecuenciaTipoCollectionViaPlan is requested or GetMultiPlanFrecuenciaTipoCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersPlanFrecuenciaTipoCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_planFrecuenciaTipoCollectionViaPlan.SortClauses = sortClauses
			_planFrecuenciaTipoCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a ProveedorCollection.</returns>
		Public Function GetMultiProveedorCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ProveedorCollection
			Return GetMultiProveedorCollectionViaPlan(forceFetch, _proveedorCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a ProveedorCollection.</returns>
		Public Overridable Function GetMultiProveedorCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ProveedorCollection
			' Same pattern, reaching Proveedor through Plan.
			If (Not _alreadyFetchedProveedorCollectionViaPlan Or forceFetch Or _alwaysFetchProveedorCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _proveedorCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_proveedorCollectionViaPlan)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_proveedorCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_proveedorCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				_proveedorCollectionViaPlan.GetMulti(filterToUse, GetRelationsForField("ProveedorCollectionViaPlan"))
				_proveedorCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedProveedorCollectionViaPlan = True
			End If
			return _proveedorCollectionViaPlan
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ProveedorCollectionViaPlan'. These settings will be taken into account 
		''' when the property ProveedorCollectionViaPlan is requested or GetMultiProveedorCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersProveedorCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_proveedorCollectionViaPlan.SortClauses = sortClauses
			_proveedorCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a ProveedorCollection.</returns>
		Public Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ProveedorCollection
			Return GetMultiProveedorCollectionViaApunte(forceFetch, _proveedorCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a ProveedorCollection.</returns>
		Public Overridable Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ProveedorCollection
			' Same pattern, reaching Proveedor through Apunte.
			If (Not _alreadyFetchedProveedorCollectionViaApunte Or forceFetch Or _alwaysFetchProveedorCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _proveedorCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_proveedorCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_proveedorCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_proveedorCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_proveedorCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("ProveedorCollectionViaApunte"))
				_proveedorCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedProveedorCollectionViaApunte = True
			End If
			return _proveedorCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ProveedorCollectionViaApunte'. These settings will be taken into account 
		''' when the property ProveedorCollectionViaApunte is requested or GetMultiProveedorCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersProveedorCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_proveedorCollectionViaApunte.SortClauses = sortClauses
			_proveedorCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'UsuarioCamposClienteMasterEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <returns>Returns the requested related entities in a UsuarioCamposClienteMasterCollection.</returns>
		Public Function GetMultiUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection
			Return GetMultiUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(forceFetch, _usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'UsuarioCamposClienteMasterEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory collection and will always refetch from the database</param>
		''' <param name="entityFactoryToUse">The factory instance to use.</param>
		''' <returns>Returns the requested related entities in a UsuarioCamposClienteMasterCollection.</returns>
		Public Overridable Function GetMultiUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection
			' Same pattern, reaching UsuarioCamposClienteMaster through the
			' UsuarioCamposClienteMasterCliente link rows.
			If (Not _alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente Or forceFetch Or _alwaysFetchUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente)
				End If
				dim filterToUse as IPredicateExpression 
				filterToUse = New PredicateExpression
				filterToUse.Add(New FieldCompareValuePredicate(ClienteFields.Idcliente, ComparisonOperator.Equal, Idcliente, "ClienteEntity__"))
				_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente.EntityFactoryToUse = entityFactoryToUse
				End If
				_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente.GetMulti(filterToUse, GetRelationsForField("UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente"))
				_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente.SuppressClearInGetMulti = False
				_alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente = True
			End If
			return _usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente
		End Function

		''' <summary> Sets the collection parameters for the collection for 'UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente'. These settings will be taken into account 
		''' when the property UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente is requested or GetMultiUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente is called.</summary>
		Public Overridable Sub SetCollectionParametersUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) 
			_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente.SortClauses = sortClauses
			_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'm:1' and returns it.</summary>
		''' <returns>Fetched related entity of type 'EmpresaEntity' or a new entity if its fields are all null.</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function
		
		''' <summary> Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'm:1' and returns it.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory actual related entity and will always refetch it from the database</param>
		''' <returns>Fetched related entity of type 'EmpresaEntity' or a new entity if its fields are all null.</returns>
		Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
			' Loads only when not yet fetched, when forced, or on every call with
			' AlwaysFetchEmpresa. It never loads while serializing, deserializing or in design
			' mode, so those paths never cause a database call and simply return the current
			' reference.
			If (Not _alreadyFetchedEmpresa Or forceFetch Or _alwaysFetchEmpresa) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode
				' Decided before the blank entity is made. When it is False, the fetch is skipped
				' and success stays False, so the not-found branch below runs.
				Dim varCurrentCheck as Boolean = CheckIfLazyLoadingShouldOccur(ClienteEntity.Relations.EmpresaEntityUsingIdempresa)
				Dim newEntity as new EmpresaEntity()
				' The blank entity joins this entity's transaction before the read, so the fetch
				' runs on that transaction. It is removed again at the end when nothing was found.
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(newEntity)
				End If

				Dim success As Boolean = false
				If varCurrentCheck
					' Fetches by the current Idempresa value, so an FK changed in memory loads the
					' company for the new key.
					success = newEntity.FetchUsingPK(Idempresa)
				End If

				If success Then
					If Not Me.ActiveContext Is Nothing Then
						' With an active context, the instance already tracked there for this row
						' replaces the freshly fetched one. This keeps one object per row inside
						' the context.
						newEntity = CType(Me.ActiveContext.Get(newEntity), EmpresaEntity)
					End If
					Me.Empresa = newEntity
				Else
					' ReturnsNewIfNotFound starts as True in InitClassMembers. So by default a
					' missing company yields an empty new EmpresaEntity rather than Nothing.
					If _empresaReturnsNewIfNotFound Then
						' When lazy loading was skipped, a reference already set in memory is
						' kept. Only an unset reference is replaced by the empty entity.
						If varCurrentCheck OrElse (Not varCurrentCheck AndAlso _empresa Is Nothing) Then
							Me.Empresa = newEntity
						End If
					Else
						' With ReturnsNewIfNotFound off, a failed or skipped fetch clears the
						' reference, even one assigned in memory.
						Me.Empresa = Nothing
					End If
				End If
				
				' Stores the fetch result rather than True. After a miss, the next read goes to
				' the database again instead of treating the empty entity as loaded.
				_alreadyFetchedEmpresa = success
				' Undoes the Add above, so an unused blank entity does not stay enlisted in the
				' transaction.
				If Me.ParticipatesInTransaction AndAlso Not success Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return _empresa
		End Function

		''' <summary>Retrieves the related entity of type 'ImportacionEntity', using a relation of type 'm:1' and returns it.</summary>
		''' <returns>Fetched related entity of type 'ImportacionEntity' or a new entity if its fields are all null.</returns>
		Public Overridable Function GetSingleImportacion() As ImportacionEntity
			Return GetSingleImportacion(False)
		End Function
		
		''' <summary> Retrieves the related entity of type 'ImportacionEntity', using a relation of type 'm:1' and returns it.</summary>
		''' <param name="forceFetch">When this parameter is true, it will discard any changes currently in 
		''' the in-memory actual related entity and will always refetch it from the database</param>
		''' <returns>Fetched related entity of type 'ImportacionEntity' or a new entity if its fields are all null.</returns>
		Public Overridable Function GetSingleImportacion(ByVal forceFetch As Boolean) As ImportacionEntity
			If (Not _alreadyFetchedImportacion Or forceFetch Or _alwaysFetchImportacion) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode
				Dim varCurrentCheck as Boolean = CheckIfLazyLoadingShouldOccur(ClienteEntity.Relations.ImportacionEntityUsingIdImpExt)
				Dim newEntity as new ImportacionEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(newEntity)
				End If

				Dim success As Boolean = false
				If varCurrentCheck
					' IdImpExt is nullable, and a null value is passed to the fetch as 0.
					success = newEntity.FetchUsingPK(IdImpExt.GetValueOrDefault())
				End If

				If success Then
					If Not Me.ActiveContext Is Nothing Then
						newEntity = CType(Me.ActiveContext.Get(newEntity), ImportacionEntity)
					End If
					Me.Importacion = newEntity
				Else
					If _importacionReturnsNewIfNotFound Then
						' Same rule as for Empresa: when loading was skipped, a reference already
						' set in memory is kept.
						If varCurrentCheck OrElse (Not varCurrentCheck AndAlso _importacion Is Nothing) Then
							Me.Importacion = newEntity
						End If
					Else
						Me.Importacion = Nothing
					End If
				End If
				
				' As with Empresa, a miss leaves the flag False so the next read tries again.
				_alreadyFetchedImportacion = success
				If Me.ParticipatesInTransaction AndAlso Not success Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return _importacion
		End Function

		''' <summary>Adds the element graph of this entity instance to the context specified, causing this entity graph to be stored / updated / deleted in a single transaction on the call to SaveChanges() of the context.</summary>
		Protected Overrides Sub AddInternalsToContext() 
			' All collections, including the m:n ones, are bound to the same context as this
			' entity.
			_apunte.ActiveContext = Me.ActiveContext
			_plan.ActiveContext = Me.ActiveContext
			_usuarioCamposClienteMasterCliente.ActiveContext = Me.ActiveContext
			_apunteEstatusCollectionViaApunte.ActiveContext = Me.ActiveContext
			_apunteTipoCollectionViaPlan.ActiveContext = Me.ActiveContext
			_apunteTipoCollectionViaApunte.ActiveContext = Me.ActiveContext
			_empresaCollectionViaApunte.ActiveContext = Me.ActiveContext
			_empresaCollectionViaPlan.ActiveContext = Me.ActiveContext
			_entidadCollectionViaPlan.ActiveContext = Me.ActiveContext
			_entidadCollectionViaApunte.ActiveContext = Me.ActiveContext
			_entidadCollectionViaApunte_.ActiveContext = Me.ActiveContext
			_importacionCollectionViaApunte.ActiveContext = Me.ActiveContext
			_planCollectionViaApunte.ActiveContext = Me.ActiveContext
			_planFrecuenciaTipoCollectionViaPlan.ActiveContext = Me.ActiveContext
			_proveedorCollectionViaPlan.ActiveContext = Me.ActiveContext
			_proveedorCollectionViaApunte.ActiveContext = Me.ActiveContext
			_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente.ActiveContext = Me.ActiveContext
			' Single references receive the context only when set.
			If Not _empresa Is Nothing Then
				_empresa.ActiveContext = Me.ActiveContext
			End If
			If Not _importacion Is Nothing Then
				_importacion.ActiveContext = Me.ActiveContext
			End If
		End Sub

		''' <summary> Performs the insert action of a new Entity to the persistent storage.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As CysaTo.DaoClasses.ClienteDAO = CType(CreateDAOInstance(), CysaTo.DaoClasses.ClienteDAO)
			' The insert runs on this entity's transaction when it has one.
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary> Performs the update action of an existing Entity to the persistent storage.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As CysaTo.DaoClasses.ClienteDAO = CType(CreateDAOInstance(), CysaTo.DaoClasses.ClienteDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary> Performs the update action of an existing Entity to the persistent storage, restricted by the predicate specified.</summary>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As CysaTo.DaoClasses.ClienteDAO = CType(CreateDAOInstance(), CysaTo.DaoClasses.ClienteDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		''' <summary> Initializes the class with empty data, as if it is a new Entity.</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			' Unlike InitClassFetch, fields are created before the members here; no fetch follows,
			' so the order has no effect on related data.
			MyBase.Fields = CreateFields()
			MyBase.IsNew = True
			MyBase.Validator = validatorToUse
			InitClassMembers()
			OnInitialized()
		End Sub

		''' <summary>Creates entity fields object for this entity. Used in constructor to setup this entity in a polymorphic scenario.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ClienteEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New CysaTo.HelperClasses.TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored by name. The name is the field name mapped onto the relation for that particular data element.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			' Keys match MemberNames. Unset references are added as Nothing.
			toReturn.Add("Empresa", _empresa)
			toReturn.Add("Importacion", _importacion)
			toReturn.Add("Apunte", _apunte)
			toReturn.Add("Plan", _plan)
			toReturn.Add("UsuarioCamposClienteMasterCliente", _usuarioCamposClienteMasterCliente)
			toReturn.Add("ApunteEstatusCollectionViaApunte", _apunteEstatusCollectionViaApunte)
			toReturn.Add("ApunteTipoCollectionViaPlan", _apunteTipoCollectionViaPlan)
			toReturn.Add("ApunteTipoCollectionViaApunte", _apunteTipoCollectionViaApunte)
			toReturn.Add("EmpresaCollectionViaApunte", _empresaCollectionViaApunte)
			toReturn.Add("EmpresaCollectionViaPlan", _empresaCollectionViaPlan)
			toReturn.Add("EntidadCollectionViaPlan", _entidadCollectionViaPlan)
			toReturn.Add("EntidadCollectionViaApunte", _entidadCollectionViaApunte)
			toReturn.Add("EntidadCollectionViaApunte_", _entidadCollectionViaApunte_)
			toReturn.Add("ImportacionCollectionViaApunte", _importacionCollectionViaApunte)
			toReturn.Add("PlanCollectionViaApunte", _planCollectionViaApunte)
			toReturn.Add("PlanFrecuenciaTipoCollectionViaPlan", _planFrecuenciaTipoCollectionViaPlan)
			toReturn.Add("ProveedorCollectionViaPlan", _proveedorCollectionViaPlan)
			toReturn.Add("ProveedorCollectionViaApunte", _proveedorCollectionViaApunte)
			toReturn.Add("UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente", _usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente)
			Return toReturn
		End Function

		''' <summary> Initializes the the entity and fetches the data related to the entity in this entity.</summary>
		Protected Overridable Sub InitClassFetch(ByVal idcliente As Integer, ByVal validatorToUse As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			MyBase.Validator = validatorToUse
			' Members are created before the fetch, because a prefetch path fills related
			' collections through SetRelatedEntityProperty, which reads them.
			InitClassMembers()
			MyBase.Fields = CreateFields()
			Dim wasSuccesful As Boolean = Fetch(idcliente, prefetchPathToUse, Nothing, Nothing)
			' When no row exists for the key, the entity stays new, so a later save inserts it.
			MyBase.IsNew = Not wasSuccesful
			OnInitialized()
		End Sub

		''' <summary> Initializes the class members</summary>
		Private Sub InitClassMembers()
			_apunte = New CysaTo.CollectionClasses.ApunteCollection(New CysaTo.FactoryClasses.ApunteEntityFactory())
			' Only the three 1:n collections know this entity as their containing entity under
			' "Cliente". The m:n collections below get none.
			_apunte.SetContainingEntityInfo(Me, "Cliente")
			_alwaysFetchApunte = False
			_alreadyFetchedApunte = False
			_plan = New CysaTo.CollectionClasses.PlanCollection(New CysaTo.FactoryClasses.PlanEntityFactory())
			_plan.SetContainingEntityInfo(Me, "Cliente")
			_alwaysFetchPlan = False
			_alreadyFetchedPlan = False
			_usuarioCamposClienteMasterCliente = New CysaTo.CollectionClasses.UsuarioCamposClienteMasterClienteCollection(New CysaTo.FactoryClasses.UsuarioCamposClienteMasterClienteEntityFactory())
			_usuarioCamposClienteMasterCliente.SetContainingEntityInfo(Me, "Cliente")
			_alwaysFetchUsuarioCamposClienteMasterCliente = False
			_alreadyFetchedUsuarioCamposClienteMasterCliente = False
			_apunteEstatusCollectionViaApunte = New CysaTo.CollectionClasses.ApunteEstatusCollection(New CysaTo.FactoryClasses.ApunteEstatusEntityFactory())
			_alwaysFetchApunteEstatusCollectionViaApunte = False
			_alreadyFetchedApunteEstatusCollectionViaApunte = False
			_apunteTipoCollectionViaPlan = New CysaTo.CollectionClasses.ApunteTipoCollection(New CysaTo.FactoryClasses.ApunteTipoEntityFactory())
			_alwaysFetchApunteTipoCollectionViaPlan = False
			_alreadyFetchedApunteTipoCollectionViaPlan = False
			_apunteTipoCollectionViaApunte = New CysaTo.CollectionClasses.ApunteTipoCollection(New CysaTo.FactoryClasses.ApunteTipoEntityFactory())
			_alwaysFetchApunteTipoCollectionViaApunte = False
			_alreadyFetchedApunteTipoCollectionViaApunte = False
			_empresaCollectionViaApunte = New CysaTo.CollectionClasses.EmpresaCollection(New CysaTo.FactoryClasses.EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaApunte = False
			_alreadyFetchedEmpresaCollectionViaApunte = False
			_empresaCollectionViaPlan = New CysaTo.CollectionClasses.EmpresaCollection(New CysaTo.FactoryClasses.EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaPlan = False
			_alreadyFetchedEmpresaCollectionViaPlan = False
			_entidadCollectionViaPlan = New CysaTo.CollectionClasses.EntidadCollection(New CysaTo.FactoryClasses.EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaPlan = False
			_alreadyFetchedEntidadCollectionViaPlan = False
			_entidadCollectionViaApunte = New CysaTo.CollectionClasses.EntidadCollection(New CysaTo.FactoryClasses.EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaApunte = False
			_alreadyFetchedEntidadCollectionViaApunte = False
			_entidadCollectionViaApunte_ = New CysaTo.CollectionClasses.EntidadCollection(New CysaTo.FactoryClasses.EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaApunte_ = False
			_alreadyFetchedEntidadCollectionViaApunte_ = False
			_importacionCollectionViaApunte = New CysaTo.CollectionClasses.ImportacionCollection(New CysaTo.FactoryClasses.ImportacionEntityFactory())
			_alwaysFetchImportacionCollectionViaApunte = False
			_alreadyFetchedImportacionCollectionViaApunte = False
			_planCollectionViaApunte = New CysaTo.CollectionClasses.PlanCollection(New CysaTo.FactoryClasses.PlanEntityFactory())
			_alwaysFetchPlanCollectionViaApunte = False
			_alreadyFetchedPlanCollectionViaApunte = False
			_planFrecuenciaTipoCollectionViaPlan = New CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection(New CysaTo.FactoryClasses.PlanFrecuenciaTipoEntityFactory())
			_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = False
			_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = False
			_proveedorCollectionViaPlan = New CysaTo.CollectionClasses.ProveedorCollection(New CysaTo.FactoryClasses.ProveedorEntityFactory())
			_alwaysFetchProveedorCollectionViaPlan = False
			_alreadyFetchedProveedorCollectionViaPlan = False
			_proveedorCollectionViaApunte = New CysaTo.CollectionClasses.ProveedorCollection(New CysaTo.FactoryClasses.ProveedorEntityFactory())
			_alwaysFetchProveedorCollectionViaApunte = False
			_alreadyFetchedProveedorCollectionViaApunte = False
			_usuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente = New CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection(New CysaTo.FactoryClasses.UsuarioCamposClienteMasterEntityFactory())
			_alwaysFetchUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente = False
			_alreadyFetchedUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente = False
			_empresa = Nothing
			' Defaults to True, so GetSingleEmpresa returns an empty entity when the company row
			' is missing.
			_empresaReturnsNewIfNotFound = True
			_alwaysFetchEmpresa = False
			_alreadyFetchedEmpresa = False
			_importacion = Nothing
			_importacionReturnsNewIfNotFound = True
			_alwaysFetchImportacion = False
			_alreadyFetchedImportacion = False
			' Runs after every member exists.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

#Region "Custom Property Hashtable Setup"
		''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
	
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			' Each field gets its own empty dictionary, keyed by the exact field name.
			_fieldsCustomProperties.Add("Idcliente", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("CodigoCliente", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreCliente", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Nifcliente", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasCliente", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsBorradoCliente", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("CuentaCliente", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("UltimoUsadoNroApuntesCliente", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("UltimoUsadoFrequenciaCliente", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdImpExt", fieldHashtable)
		End Sub
#End Region

		''' <summary> Removes the sync logic for member _empresa</summary>
		Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' resetFKFields decides whether Idempresa is cleared along with the reference.
			MyBase.PerformDesetupSyncRelatedEntity(_empresa, AddressOf OnEmpresaPropertyChanged, "Empresa", ClienteEntity.Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "Cliente", resetFKFields, New Integer() {CInt(ClienteFieldIndex.Idempresa)})
			_empresa = Nothing
		End Sub

		''' <summary> setups the sync logic for member _empresa</summary>
		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			' Assigning the same instance is a no-op. Otherwise the old company is detached first
			' (signalled, FK reset), so only one is ever linked.
			If _empresa IsNot relatedEntity Then
				DesetupSyncEmpresa(True, True)
				_empresa = CType(relatedEntity, EmpresaEntity)
				MyBase.PerformSetupSyncRelatedEntity(_empresa, AddressOf OnEmpresaPropertyChanged, "Empresa", ClienteEntity.Relations.EmpresaEntityUsingIdempresa, True, _alreadyFetchedEmpresa, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		Private Sub OnEmpresaPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			' No Empresa property is mirrored into this entity. The handler exists because the
			' sync calls require one.
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Removes the sync logic for member _importacion</summary>
		Private Sub DesetupSyncImportacion(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(_importacion, AddressOf OnImportacionPropertyChanged, "Importacion", ClienteEntity.Relations.ImportacionEntityUsingIdImpExt, True, signalRelatedEntity, "Cliente", resetFKFields, New Integer() {CInt(ClienteFieldIndex.IdImpExt)})
			_importacion = Nothing
		End Sub

		''' <summary> setups the sync logic for member _importacion</summary>
		Private Sub SetupSyncImportacion(ByVal relatedEntity As IEntity)
			If _importacion IsNot relatedEntity Then
				DesetupSyncImportacion(True, True)
				_importacion = CType(relatedEntity, ImportacionEntity)
				MyBase.PerformSetupSyncRelatedEntity(_importacion, AddressOf OnImportacionPropertyChanged, "Importacion", ClienteEntity.Relations.ImportacionEntityUsingIdImpExt, True, _alreadyFetchedImportacion, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		Private Sub OnImportacionPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			' As with Empresa, no Importacion property is mirrored.
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Fetches the entity from the persistent storage. Fetch simply reads the entity into an EntityFields object. </summary>
		Private Function Fetch(ByVal idcliente As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' Writes the key straight into the field so the DAO reads the row for that key.
				MyBase.Fields(CInt(ClienteFieldIndex.Idcliente)).ForcedCurrentValueWrite(idcliente)
				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged by the field state after the read, so a missing row gives
				' False rather than an exception.
				Return (MyBase.Fields.State = EntityState.Fetched)
			Finally
				' OnFetchComplete runs even when the read throws.
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Creates a new instance of the DAO object for this entity.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateClienteDAO()
		End Function

		''' <summary>Creates the entity factory for this type.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ClienteEntityFactory()
		End Function

		''' <summary>Statically available names of the related members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' The private constructor leaves the class as a holder of names only.
			''' </summary>
			Private Sub New()
			End Sub
			''' <summary>
			''' These values must match the case labels in GetRelationsForField,
			''' SetRelatedEntityProperty and GetRelatedData.
			''' </summary>
			Public Shared ReadOnly Empresa As String = "Empresa"
			Public Shared ReadOnly Importacion As String = "Importacion"
			Public Shared ReadOnly Apunte As String = "Apunte"
			Public Shared ReadOnly Plan As String = "Plan"
			Public Shared ReadOnly UsuarioCamposClienteMasterCliente As String = "UsuarioCamposClienteMasterCliente"
			Public Shared ReadOnly ApunteEstatusCollectionViaApunte As String = "ApunteEstatusCollectionViaApunte"
			Public Shared ReadOnly ApunteTipoCollectionViaPlan As String = "ApunteTipoCollectionViaPlan"
			Public Shared ReadOnly ApunteTipoCollectionViaApunte As String = "ApunteTipoCollectionViaApunte"
			Public Shared ReadOnly EmpresaCollectionViaApunte As String = "EmpresaCollectionViaApunte"
			Public Shared ReadOnly EmpresaCollectionViaPlan As String = "EmpresaCollectionViaPlan"
			Public Shared ReadOnly EntidadCollectionViaPlan As String = "EntidadCollectionViaPlan"
			Public Shared ReadOnly EntidadCollectionViaApunte As String = "EntidadCollectionViaApunte"
			Public Shared ReadOnly EntidadCollectionViaApunte_ As String = "EntidadCollectionViaApunte_"
			Public Shared ReadOnly ImportacionCollectionViaApunte As String = "ImportacionCollectionViaApunte"
			Public Shared ReadOnly PlanCollectionViaApunte As String = "PlanCollectionViaApunte"
			Public Shared ReadOnly PlanFrecuenciaTipoCollectionViaPlan As String = "PlanFrecuenciaTipoCollectionViaPlan"
			Public Shared ReadOnly ProveedorCollectionViaPlan As String = "ProveedorCollectionViaPlan"
			Public Shared ReadOnly ProveedorCollectionViaApunte As String = "ProveedorCollectionViaApunte"
			Public Shared ReadOnly UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente As String = "UsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente"
		End Class

	End Class
End Namespace
