Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'ApunteTipo'.<br/><br/>
	''' 
	''' </summary>
	<Serializable()> _
	Public Class ApunteTipoEntity
		Inherits CommonEntityBase

#Region "Private Members"

		' __LLBLGENPRO_USER_CODE_REGION_START PrivateMembers
		' __LLBLGENPRO_USER_CODE_REGION_END
		Private WithEvents _apunte As CysaTo.CollectionClasses.ApunteCollection
		''' <summary>
		''' Each related collection has two flags. AlwaysFetch makes every property read query
		''' again. AlreadyFetched records that a load has happened, so that plain property reads
		''' return the cached collection.
		''' </summary>
		Private _alwaysFetchApunte, _alreadyFetchedApunte As Boolean
		Private WithEvents _conceptoApunteTipo As CysaTo.CollectionClasses.ConceptoApunteTipoCollection
		Private _alwaysFetchConceptoApunteTipo, _alreadyFetchedConceptoApunteTipo As Boolean
		Private WithEvents _plan As CysaTo.CollectionClasses.PlanCollection
		Private _alwaysFetchPlan, _alreadyFetchedPlan As Boolean
		''' <summary>
		''' The "Via" collections are many-to-many views reached through Apunte, Plan or
		''' ConceptoApunteTipo rows. SetRelatedEntity, UnsetRelatedEntity and
		''' GetMemberEntityCollections leave them out.
		''' </summary>
		Private WithEvents _apunteEstatusCollectionViaApunte As CysaTo.CollectionClasses.ApunteEstatusCollection
		Private _alwaysFetchApunteEstatusCollectionViaApunte, _alreadyFetchedApunteEstatusCollectionViaApunte As Boolean
		Private WithEvents _clienteCollectionViaApunte As CysaTo.CollectionClasses.ClienteCollection
		Private _alwaysFetchClienteCollectionViaApunte, _alreadyFetchedClienteCollectionViaApunte As Boolean
		Private WithEvents _clienteCollectionViaPlan As CysaTo.CollectionClasses.ClienteCollection
		Private _alwaysFetchClienteCollectionViaPlan, _alreadyFetchedClienteCollectionViaPlan As Boolean
		Private WithEvents _conceptoCollectionViaConceptoApunteTipo As CysaTo.CollectionClasses.ConceptoCollection
		Private _alwaysFetchConceptoCollectionViaConceptoApunteTipo, _alreadyFetchedConceptoCollectionViaConceptoApunteTipo As Boolean
		Private WithEvents _empresaCollectionViaPlan As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaPlan, _alreadyFetchedEmpresaCollectionViaPlan As Boolean
		Private WithEvents _empresaCollectionViaApunte As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaApunte, _alreadyFetchedEmpresaCollectionViaApunte As Boolean
		''' <summary>
		''' This collection reaches Entidad through Apunte.IdentidadDestino.
		''' EntidadCollectionViaApunte_ goes through IdentidadOrigen instead. The same Entidad can
		''' appear in both when it is the origin of one entry and the destination of another.
		''' </summary>
		Private WithEvents _entidadCollectionViaApunte As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte, _alreadyFetchedEntidadCollectionViaApunte As Boolean
		Private WithEvents _entidadCollectionViaApunte_ As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte_, _alreadyFetchedEntidadCollectionViaApunte_ As Boolean
		Private WithEvents _entidadCollectionViaPlan As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaPlan, _alreadyFetchedEntidadCollectionViaPlan As Boolean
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

		''' <summary>
		''' These dictionaries are shared by every instance and are built once by the static
		''' constructor.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#End Region

		''' <summary> Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or a derived class is constructed. </summary>
		Shared Sub New()
			' This runs before any instance exists, so CustomProperties and FieldsCustomProperties
			' are filled before first use.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			' This constructor produces an unsaved entity with IsNew True and does not touch the
			' database.
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(ByVal idapunteTipo As Integer)
			' The fetch runs at once. If no row has this key, the entity is left with IsNew True
			' rather than throwing.
			Me.InitClassFetch(idapunteTipo, Nothing, Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(ByVal idapunteTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idapunteTipo, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(ByVal idapunteTipo As Integer, ByVal validator As IValidator)
			Me.InitClassFetch(idapunteTipo, validator, Nothing)
		End Sub

		''' <summary>Protected CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The base state is restored first. FixupDeserialization at the end relies on both the
			' base fields and the members read below.
			MyBase.New(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END        
			_apunte = CType(info.GetValue("_apunte", GetType(CysaTo.CollectionClasses.ApunteCollection)), CysaTo.CollectionClasses.ApunteCollection)
			' The flags are restored as they were written, so a collection that was loaded before
			' serialization is not queried again after deserialization.
			_alwaysFetchApunte = info.GetBoolean("_alwaysFetchApunte")
			_alreadyFetchedApunte = info.GetBoolean("_alreadyFetchedApunte")

			_conceptoApunteTipo = CType(info.GetValue("_conceptoApunteTipo", GetType(CysaTo.CollectionClasses.ConceptoApunteTipoCollection)), CysaTo.CollectionClasses.ConceptoApunteTipoCollection)
			_alwaysFetchConceptoApunteTipo = info.GetBoolean("_alwaysFetchConceptoApunteTipo")
			_alreadyFetchedConceptoApunteTipo = info.GetBoolean("_alreadyFetchedConceptoApunteTipo")

			_plan = CType(info.GetValue("_plan", GetType(CysaTo.CollectionClasses.PlanCollection)), CysaTo.CollectionClasses.PlanCollection)
			_alwaysFetchPlan = info.GetBoolean("_alwaysFetchPlan")
			_alreadyFetchedPlan = info.GetBoolean("_alreadyFetchedPlan")

			_apunteEstatusCollectionViaApunte = CType(info.GetValue("_apunteEstatusCollectionViaApunte", GetType(CysaTo.CollectionClasses.ApunteEstatusCollection)), CysaTo.CollectionClasses.ApunteEstatusCollection)
			_alwaysFetchApunteEstatusCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteEstatusCollectionViaApunte")
			_alreadyFetchedApunteEstatusCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteEstatusCollectionViaApunte")

			_clienteCollectionViaApunte = CType(info.GetValue("_clienteCollectionViaApunte", GetType(CysaTo.CollectionClasses.ClienteCollection)), CysaTo.CollectionClasses.ClienteCollection)
			_alwaysFetchClienteCollectionViaApunte = info.GetBoolean("_alwaysFetchClienteCollectionViaApunte")
			_alreadyFetchedClienteCollectionViaApunte = info.GetBoolean("_alreadyFetchedClienteCollectionViaApunte")

			_clienteCollectionViaPlan = CType(info.GetValue("_clienteCollectionViaPlan", GetType(CysaTo.CollectionClasses.ClienteCollection)), CysaTo.CollectionClasses.ClienteCollection)
			_alwaysFetchClienteCollectionViaPlan = info.GetBoolean("_alwaysFetchClienteCollectionViaPlan")
			_alreadyFetchedClienteCollectionViaPlan = info.GetBoolean("_alreadyFetchedClienteCollectionViaPlan")

			_conceptoCollectionViaConceptoApunteTipo = CType(info.GetValue("_conceptoCollectionViaConceptoApunteTipo", GetType(CysaTo.CollectionClasses.ConceptoCollection)), CysaTo.CollectionClasses.ConceptoCollection)
			_alwaysFetchConceptoCollectionViaConceptoApunteTipo = info.GetBoolean("_alwaysFetchConceptoCollectionViaConceptoApunteTipo")
			_alreadyFetchedConceptoCollectionViaConceptoApunteTipo = info.GetBoolean("_alreadyFetchedConceptoCollectionViaConceptoApunteTipo")

			_empresaCollectionViaPlan = CType(info.GetValue("_empresaCollectionViaPlan", GetType(CysaTo.CollectionClasses.EmpresaCollection)), CysaTo.CollectionClasses.EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaPlan = info.GetBoolean("_alwaysFetchEmpresaCollectionViaPlan")
			_alreadyFetchedEmpresaCollectionViaPlan = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaPlan")

			_empresaCollectionViaApunte = CType(info.GetValue("_empresaCollectionViaApunte", GetType(CysaTo.CollectionClasses.EmpresaCollection)), CysaTo.CollectionClasses.EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaApunte = info.GetBoolean("_alwaysFetchEmpresaCollectionViaApunte")
			_alreadyFetchedEmpresaCollectionViaApunte = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaApunte")

			_entidadCollectionViaApunte = CType(info.GetValue("_entidadCollectionViaApunte", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			_alwaysFetchEntidadCollectionViaApunte = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte")
			_alreadyFetchedEntidadCollectionViaApunte = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte")

			_entidadCollectionViaApunte_ = CType(info.GetValue("_entidadCollectionViaApunte_", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			_alwaysFetchEntidadCollectionViaApunte_ = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte_")
			_alreadyFetchedEntidadCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte_")

			_entidadCollectionViaPlan = CType(info.GetValue("_entidadCollectionViaPlan", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			_alwaysFetchEntidadCollectionViaPlan = info.GetBoolean("_alwaysFetchEntidadCollectionViaPlan")
			_alreadyFetchedEntidadCollectionViaPlan = info.GetBoolean("_alreadyFetchedEntidadCollectionViaPlan")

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


			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructorCustomCode
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' This variable stays Nothing for an entity marked for deletion, so none of its
			' related collections are serialized. The fetch flags are written in every case.
			Dim collectionToAdd As IEntityCollection = Nothing

			If Not Me.MarkedForDeletion Then
				collectionToAdd = _apunte
			End If
			info.AddValue("_apunte", collectionToAdd)
			info.AddValue("_alwaysFetchApunte", _alwaysFetchApunte)
			info.AddValue("_alreadyFetchedApunte", _alreadyFetchedApunte)

			' The variable is reset before each block so that the previous collection is never
			' written under the next key.
			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _conceptoApunteTipo
			End If
			info.AddValue("_conceptoApunteTipo", collectionToAdd)
			info.AddValue("_alwaysFetchConceptoApunteTipo", _alwaysFetchConceptoApunteTipo)
			info.AddValue("_alreadyFetchedConceptoApunteTipo", _alreadyFetchedConceptoApunteTipo)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _plan
			End If
			info.AddValue("_plan", collectionToAdd)
			info.AddValue("_alwaysFetchPlan", _alwaysFetchPlan)
			info.AddValue("_alreadyFetchedPlan", _alreadyFetchedPlan)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _apunteEstatusCollectionViaApunte
			End If
			info.AddValue("_apunteEstatusCollectionViaApunte", collectionToAdd)
			info.AddValue("_alwaysFetchApunteEstatusCollectionViaApunte", _alwaysFetchApunteEstatusCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteEstatusCollectionViaApunte", _alreadyFetchedApunteEstatusCollectionViaApunte)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _clienteCollectionViaApunte
			End If
			info.AddValue("_clienteCollectionViaApunte", collectionToAdd)
			info.AddValue("_alwaysFetchClienteCollectionViaApunte", _alwaysFetchClienteCollectionViaApunte)
			info.AddValue("_alreadyFetchedClienteCollectionViaApunte", _alreadyFetchedClienteCollectionViaApunte)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _clienteCollectionViaPlan
			End If
			info.AddValue("_clienteCollectionViaPlan", collectionToAdd)
			info.AddValue("_alwaysFetchClienteCollectionViaPlan", _alwaysFetchClienteCollectionViaPlan)
			info.AddValue("_alreadyFetchedClienteCollectionViaPlan", _alreadyFetchedClienteCollectionViaPlan)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _conceptoCollectionViaConceptoApunteTipo
			End If
			info.AddValue("_conceptoCollectionViaConceptoApunteTipo", collectionToAdd)
			info.AddValue("_alwaysFetchConceptoCollectionViaConceptoApunteTipo", _alwaysFetchConceptoCollectionViaConceptoApunteTipo)
			info.AddValue("_alreadyFetchedConceptoCollectionViaConceptoApunteTipo", _alreadyFetchedConceptoCollectionViaConceptoApunteTipo)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _empresaCollectionViaPlan
			End If
			info.AddValue("_empresaCollectionViaPlan", collectionToAdd)
			info.AddValue("_alwaysFetchEmpresaCollectionViaPlan", _alwaysFetchEmpresaCollectionViaPlan)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaPlan", _alreadyFetchedEmpresaCollectionViaPlan)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _empresaCollectionViaApunte
			End If
			info.AddValue("_empresaCollectionViaApunte", collectionToAdd)
			info.AddValue("_alwaysFetchEmpresaCollectionViaApunte", _alwaysFetchEmpresaCollectionViaApunte)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaApunte", _alreadyFetchedEmpresaCollectionViaApunte)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _entidadCollectionViaApunte
			End If
			info.AddValue("_entidadCollectionViaApunte", collectionToAdd)
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte", _alwaysFetchEntidadCollectionViaApunte)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte", _alreadyFetchedEntidadCollectionViaApunte)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _entidadCollectionViaApunte_
			End If
			info.AddValue("_entidadCollectionViaApunte_", collectionToAdd)
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte_", _alwaysFetchEntidadCollectionViaApunte_)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte_", _alreadyFetchedEntidadCollectionViaApunte_)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _entidadCollectionViaPlan
			End If
			info.AddValue("_entidadCollectionViaPlan", collectionToAdd)
			info.AddValue("_alwaysFetchEntidadCollectionViaPlan", _alwaysFetchEntidadCollectionViaPlan)
			info.AddValue("_alreadyFetchedEntidadCollectionViaPlan", _alreadyFetchedEntidadCollectionViaPlan)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _importacionCollectionViaApunte
			End If
			info.AddValue("_importacionCollectionViaApunte", collectionToAdd)
			info.AddValue("_alwaysFetchImportacionCollectionViaApunte", _alwaysFetchImportacionCollectionViaApunte)
			info.AddValue("_alreadyFetchedImportacionCollectionViaApunte", _alreadyFetchedImportacionCollectionViaApunte)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _planCollectionViaApunte
			End If
			info.AddValue("_planCollectionViaApunte", collectionToAdd)
			info.AddValue("_alwaysFetchPlanCollectionViaApunte", _alwaysFetchPlanCollectionViaApunte)
			info.AddValue("_alreadyFetchedPlanCollectionViaApunte", _alreadyFetchedPlanCollectionViaApunte)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _planFrecuenciaTipoCollectionViaPlan
			End If
			info.AddValue("_planFrecuenciaTipoCollectionViaPlan", collectionToAdd)
			info.AddValue("_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan", _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan)
			info.AddValue("_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan", _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _proveedorCollectionViaPlan
			End If
			info.AddValue("_proveedorCollectionViaPlan", collectionToAdd)
			info.AddValue("_alwaysFetchProveedorCollectionViaPlan", _alwaysFetchProveedorCollectionViaPlan)
			info.AddValue("_alreadyFetchedProveedorCollectionViaPlan", _alreadyFetchedProveedorCollectionViaPlan)

			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _proveedorCollectionViaApunte
			End If
			info.AddValue("_proveedorCollectionViaApunte", collectionToAdd)
			info.AddValue("_alwaysFetchProveedorCollectionViaApunte", _alwaysFetchProveedorCollectionViaApunte)
			info.AddValue("_alreadyFetchedProveedorCollectionViaApunte", _alreadyFetchedProveedorCollectionViaApunte)

			' The base data is added after the members, so its keys must not clash with the member
			' keys above.
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Related entity.</param>
		''' <remarks>Can be used for direct mapping of relations in prefetch paths, for example for SetRelatedEntity(Customer, "Orders", order), where Customer.Orders is a 1:n related property.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			' This is called while a prefetch path fills this entity. The names must equal those
			' in MemberNames and GetRelatedData. An unknown name is ignored without error.
			Select Case propertyName
				Case "Apunte"
					' The flag is set before the property read below. Because of this, Me.Apunte
					' returns the field without starting a lazy query. The flag is also set when
					' entity is Nothing, so a prefetch that found no rows still counts as loaded.
					_alreadyFetchedApunte = True
					If Not entity Is Nothing Then
						Me.Apunte.Add(CType(entity, ApunteEntity))
					End If
				Case "ConceptoApunteTipo"
					_alreadyFetchedConceptoApunteTipo = True
					If Not entity Is Nothing Then
						Me.ConceptoApunteTipo.Add(CType(entity, ConceptoApunteTipoEntity))
					End If
				Case "Plan"
					_alreadyFetchedPlan = True
					If Not entity Is Nothing Then
						Me.Plan.Add(CType(entity, PlanEntity))
					End If
				Case "ApunteEstatusCollectionViaApunte"
					_alreadyFetchedApunteEstatusCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ApunteEstatusCollectionViaApunte.Add(CType(entity, ApunteEstatusEntity))
					End If
				Case "ClienteCollectionViaApunte"
					_alreadyFetchedClienteCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ClienteCollectionViaApunte.Add(CType(entity, ClienteEntity))
					End If
				Case "ClienteCollectionViaPlan"
					_alreadyFetchedClienteCollectionViaPlan = True
					If Not entity Is Nothing Then
						Me.ClienteCollectionViaPlan.Add(CType(entity, ClienteEntity))
					End If
				Case "ConceptoCollectionViaConceptoApunteTipo"
					_alreadyFetchedConceptoCollectionViaConceptoApunteTipo = True
					If Not entity Is Nothing Then
						Me.ConceptoCollectionViaConceptoApunteTipo.Add(CType(entity, ConceptoEntity))
					End If
				Case "EmpresaCollectionViaPlan"
					_alreadyFetchedEmpresaCollectionViaPlan = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaPlan.Add(CType(entity, EmpresaEntity))
					End If
				Case "EmpresaCollectionViaApunte"
					_alreadyFetchedEmpresaCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaApunte.Add(CType(entity, EmpresaEntity))
					End If
				Case "EntidadCollectionViaApunte"
					_alreadyFetchedEntidadCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.EntidadCollectionViaApunte.Add(CType(entity, EntidadEntity))
					End If
				Case "EntidadCollectionViaApunte_"
					_alreadyFetchedEntidadCollectionViaApunte_ = True
					If Not entity Is Nothing Then
						Me.EntidadCollectionViaApunte_.Add(CType(entity, EntidadEntity))
					End If
				Case "EntidadCollectionViaPlan"
					_alreadyFetchedEntidadCollectionViaPlan = True
					If Not entity Is Nothing Then
						Me.EntidadCollectionViaPlan.Add(CType(entity, EntidadEntity))
					End If
				Case "ImportacionCollectionViaApunte"
					_alreadyFetchedImportacionCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ImportacionCollectionViaApunte.Add(CType(entity, ImportacionEntity))
					End If
				Case "PlanCollectionViaApunte"
					_alreadyFetchedPlanCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.PlanCollectionViaApunte.Add(CType(entity, PlanEntity))
					End If
				Case "PlanFrecuenciaTipoCollectionViaPlan"
					_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = True
					If Not entity Is Nothing Then
						Me.PlanFrecuenciaTipoCollectionViaPlan.Add(CType(entity, PlanFrecuenciaTipoEntity))
					End If
				Case "ProveedorCollectionViaPlan"
					_alreadyFetchedProveedorCollectionViaPlan = True
					If Not entity Is Nothing Then
						Me.ProveedorCollectionViaPlan.Add(CType(entity, ProveedorEntity))
					End If
				Case "ProveedorCollectionViaApunte"
					_alreadyFetchedProveedorCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ProveedorCollectionViaApunte.Add(CType(entity, ProveedorEntity))
					End If
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary>Sets the member variable specified by fieldName to the related entity specified. Used for deserialization of related entities.</summary>
		''' <param name="relatedEntity">Related entity.</param>
		''' <param name="fieldName">Name of the field.</param>
		''' <remarks>Used for deserialization of related entities. Directly sets a related entity in the fieldname specified, which can be either a member variable or a property.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' This adds straight to the field and bypasses the lazy-loading property, so no query
			' runs. Only the three 1:n names are handled. Many-to-many names fall to Case Else and
			' are dropped. The AlreadyFetched flags are not changed here.
			Select Case fieldName
				Case "Apunte"
					_apunte.Add(CType(relatedEntity, ApunteEntity))
				Case "ConceptoApunteTipo"
					_conceptoApunteTipo.Add(CType(relatedEntity, ConceptoApunteTipoEntity))
				Case "Plan"
					_plan.Add(CType(relatedEntity, PlanEntity))
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary>Unsets the related entity of the property specified. If the property is a collection, it will remove the entity specified from that collection.</summary>
		''' <param name="relatedEntity">Related entity.</param>
		''' <param name="fieldName">Name of the field.</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone related entity.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			' Only the three 1:n collections support removal. Many-to-many names fall to Case Else
			' and nothing is removed.
			Select Case fieldName
				Case "Apunte"
					' The signalRelatedEntityManyToOne value is passed through to
					' PerformRelatedEntityRemoval unchanged.
					Me.PerformRelatedEntityRemoval(_apunte, relatedEntity, signalRelatedEntityManyToOne)
				Case "ConceptoApunteTipo"
					Me.PerformRelatedEntityRemoval(_conceptoApunteTipo, relatedEntity, signalRelatedEntityManyToOne)
				Case "Plan"
					Me.PerformRelatedEntityRemoval(_plan, relatedEntity, signalRelatedEntityManyToOne)
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary>Gets a collection of related entities referenced by this entity which depend on this entity (this entity is the PK side of their FK fields). These entities will have to be persisted after this entity during a recursive save.</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			' This list is always empty. The 1:n children that are saved after this entity are
			' reported through GetMemberEntityCollections instead.
			Dim toReturn As New System.Collections.Generic.List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a collection of related entities referenced by this entity to which this entity depends (this entity is the FK side of their referenced PK fields). These entities will have to be persisted before this entity during a recursive save.</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			' This list is always empty, so a recursive save has nothing to persist before this
			' entity.
			Dim toReturn As New System.Collections.Generic.List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets an array of all related entity collections referenced by this entity, i.e. the get side of the 1:n relations to this entity.</summary>
		''' <returns>the array with reference to all 1:n related entity collections, therefore the collections which consist of entities that have to be saved AFTER this entity.</returns>
		Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of IEntityCollection)
			' Only the three 1:n collections are returned. The many-to-many collections are left
			' out, so a recursive save from this entity does not walk them.
			Dim toReturn As New System.Collections.Generic.List(Of IEntityCollection)
			toReturn.Add(_apunte)
			toReturn.Add(_conceptoApunteTipo)
			toReturn.Add(_plan)
			Return toReturn
		End Function

#Region "Class Property Declarations"
		''' <summary>Method to enable fetching of an entity using a PK value as parameter.</summary>
		 Public Overloads Function FetchUsingPK(ByVal idapunteTipo As Integer) As Boolean
				' This returns False, not an exception, when no row has this key.
				Return FetchUsingPK(idapunteTipo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Method to enable fetching of an entity using a PK value as parameter.</summary>
		 Public Overloads Function FetchUsingPK(ByVal idapunteTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
				Return FetchUsingPK(idapunteTipo, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Method to enable fetching of an entity using a PK value as parameter.</summary>
		 Public Overloads Function FetchUsingPK(ByVal idapunteTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
				Return Fetch(idapunteTipo, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Method to enable fetching of an entity using a PK value as parameter.</summary>
		 Public Overloads Function FetchUsingPK(ByVal idapunteTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
				Return Fetch(idapunteTipo, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches the contents of this Entity from the persistent storage using its current primary key value.</summary>
		Public Overrides Function Refetch() As Boolean
			' The fetch uses the key as it is now. If IdapunteTipo was changed in memory, the row
			' for the new value is loaded.
			Return Fetch(Me.IdapunteTipo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Tests the original value of the field specified for null</summary>
			 Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ApunteTipoFieldIndex) As Boolean
			' This reads the field's IsNull flag rather than its current value.
			Return MyBase.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Tests the current value of the field specified for null</summary>
			 Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ApunteTipoFieldIndex) As Boolean
			' Use this to tell a null column apart from a stored 0, because IdapunteTipo and the
			' other Integer properties always return an Integer.
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
		''' <returns>A list of all the EntityRelation objects the type of this instance has. Hierarchy relations are excluded.</returns>
		Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of IEntityRelation)
			' A new relations object is built on every call.
			Return New CysaTo.RelationClasses.ApunteTipoRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves all related entities of type 'ApunteEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteCollection
			' This overload passes the collection's current factory, so calling it never changes
			' which factory the collection uses.
			Return GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ApunteEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteCollection
			Return GetMultiApunte(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ApunteEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ApunteCollection
			Return GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'ApunteEntity' using a relation of type '1:n'.</summary>
		Public Overridable Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ApunteCollection
			' A load runs when nothing is loaded yet, when forceFetch is True, or when AlwaysFetch
			' is set. It never runs while serializing, deserializing or in design mode; in those
			' cases the property returns what the field already holds, with no database access.
			If (Not _alreadyFetchedApunte Or forceFetch Or _alwaysFetchApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' The collection is enlisted in the entity's transaction so the query runs inside
				' that same transaction.
				If MyBase.ParticipatesInTransaction AndAlso Not _apunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_apunte)
				End If
				' Without force, the items already held are kept and the fetched rows are added to
				' them. With force, the collection is cleared first. For example, with 3 cached
				' items and AlwaysFetch on, a property read keeps the 3 items and adds the fetched
				' rows. GetMultiApunte(True) clears the collection and then reloads it.
				_apunte.SuppressClearInGetMulti = Not forceFetch
				' A non-null factory replaces the collection's factory for this fetch and for
				' every later one.
				If Not entityFactoryToUse Is Nothing Then
					_apunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me is the only related entity passed, so rows are selected by this entity's key
				' and the optional Filter.
				_apunte.GetMultiManyToOne(Nothing, Me, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Filter)
				' This resets the flag so that later direct GetMulti calls on the collection clear
				' it as usual.
				_apunte.SuppressClearInGetMulti = False
				' The flag is set even when no rows came back. An empty result is therefore cached
				' and not queried again until a forced fetch or until AlwaysFetch is on.
				_alreadyFetchedApunte = True
			End If
			Return _apunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Apunte'.</summary>
		Public Overridable Sub SetCollectionParametersApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' These settings stay on the collection and apply to every later fetch, including lazy
			' reads through the Apunte property. Nothing is fetched again here.
			_apunte.SortClauses = sortClauses
			_apunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ConceptoApunteTipoEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiConceptoApunteTipo(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ConceptoApunteTipoCollection
			Return GetMultiConceptoApunteTipo(forceFetch, _conceptoApunteTipo.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ConceptoApunteTipoEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiConceptoApunteTipo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ConceptoApunteTipoCollection
			Return GetMultiConceptoApunteTipo(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ConceptoApunteTipoEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiConceptoApunteTipo(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ConceptoApunteTipoCollection
			Return GetMultiConceptoApunteTipo(forceFetch, _conceptoApunteTipo.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'ConceptoApunteTipoEntity' using a relation of type '1:n'.</summary>
		Public Overridable Function GetMultiConceptoApunteTipo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ConceptoApunteTipoCollection
			If (Not _alreadyFetchedConceptoApunteTipo Or forceFetch Or _alwaysFetchConceptoApunteTipo) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _conceptoApunteTipo.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_conceptoApunteTipo)
				End If
				' The same keep-or-clear rule applies here as in GetMultiApunte.
				_conceptoApunteTipo.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_conceptoApunteTipo.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me is the only related entity passed, so rows are selected by this entity's key
				' and the optional Filter.
				_conceptoApunteTipo.GetMultiManyToOne(Me, Nothing, Filter)
				_conceptoApunteTipo.SuppressClearInGetMulti = False
				' An empty result is cached here as well.
				_alreadyFetchedConceptoApunteTipo = True
			End If
			Return _conceptoApunteTipo
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ConceptoApunteTipo'.</summary>
		Public Overridable Sub SetCollectionParametersConceptoApunteTipo(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_conceptoApunteTipo.SortClauses = sortClauses
			_conceptoApunteTipo.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.PlanCollection
			Return GetMultiPlan(forceFetch, _plan.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.PlanCollection
			Return GetMultiPlan(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type '1:n'.</summary>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.PlanCollection
			Return GetMultiPlan(forceFetch, _plan.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type '1:n'.</summary>
		Public Overridable Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.PlanCollection
			If (Not _alreadyFetchedPlan Or forceFetch Or _alwaysFetchPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _plan.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_plan)
				End If
				_plan.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_plan.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me is the only related entity passed, so rows are selected by this entity's key
				' and the optional Filter.
				_plan.GetMultiManyToOne(Me, Nothing, Nothing, Nothing, Nothing, Nothing, Filter)
				_plan.SuppressClearInGetMulti = False
				_alreadyFetchedPlan = True
			End If
			Return _plan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Plan'.</summary>
		Public Overridable Sub SetCollectionParametersPlan(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_plan.SortClauses = sortClauses
			_plan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ApunteEstatusEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteEstatusCollection
			Return GetMultiApunteEstatusCollectionViaApunte(forceFetch, _apunteEstatusCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ApunteEstatusEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteEstatusCollection
			If (Not _alreadyFetchedApunteEstatusCollectionViaApunte Or forceFetch Or _alwaysFetchApunteEstatusCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _apunteEstatusCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_apunteEstatusCollectionViaApunte)
				End If
				' The filter is on this entity's own key as it stands now. Its alias
				' "ApunteTipoEntity__" must stay equal to the start alias used in
				' GetRelationsForField for every many-to-many name.
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_apunteEstatusCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_apunteEstatusCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The rows come from the ApunteTipo to Apunte (alias Apunte_) to ApunteEstatus
				' join built by GetRelationsForField.
				_apunteEstatusCollectionViaApunte.GetMulti(filter, GetRelationsForField("ApunteEstatusCollectionViaApunte"))
				_apunteEstatusCollectionViaApunte.SuppressClearInGetMulti = False
				' The flag is set even for an empty result, as with the 1:n collections.
				_alreadyFetchedApunteEstatusCollectionViaApunte = True
			End If
			Return _apunteEstatusCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ApunteEstatusCollectionViaApunte'.</summary>
		Public Overridable Sub SetCollectionParametersApunteEstatusCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_apunteEstatusCollectionViaApunte.SortClauses = sortClauses
			_apunteEstatusCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ClienteCollection
			Return GetMultiClienteCollectionViaApunte(forceFetch, _clienteCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ClienteCollection
			If (Not _alreadyFetchedClienteCollectionViaApunte Or forceFetch Or _alwaysFetchClienteCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _clienteCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_clienteCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_clienteCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_clienteCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through Apunte on IdapunteTipo, then through Apunte.Idcliente to
				' Cliente.
				_clienteCollectionViaApunte.GetMulti(filter, GetRelationsForField("ClienteCollectionViaApunte"))
				_clienteCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedClienteCollectionViaApunte = True
			End If
			Return _clienteCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ClienteCollectionViaApunte'.</summary>
		Public Overridable Sub SetCollectionParametersClienteCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_clienteCollectionViaApunte.SortClauses = sortClauses
			_clienteCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiClienteCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ClienteCollection
			Return GetMultiClienteCollectionViaPlan(forceFetch, _clienteCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiClienteCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ClienteCollection
			If (Not _alreadyFetchedClienteCollectionViaPlan Or forceFetch Or _alwaysFetchClienteCollectionViaPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _clienteCollectionViaPlan.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_clienteCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_clienteCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_clienteCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through Plan (alias Plan_) on IdapunteTipo, then through
				' Plan.Idcliente to Cliente. This collection is filled separately from
				' ClienteCollectionViaApunte.
				_clienteCollectionViaPlan.GetMulti(filter, GetRelationsForField("ClienteCollectionViaPlan"))
				_clienteCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedClienteCollectionViaPlan = True
			End If
			Return _clienteCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ClienteCollectionViaPlan'.</summary>
		Public Overridable Sub SetCollectionParametersClienteCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_clienteCollectionViaPlan.SortClauses = sortClauses
			_clienteCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ConceptoEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiConceptoCollectionViaConceptoApunteTipo(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ConceptoCollection
			Return GetMultiConceptoCollectionViaConceptoApunteTipo(forceFetch, _conceptoCollectionViaConceptoApunteTipo.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ConceptoEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiConceptoCollectionViaConceptoApunteTipo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ConceptoCollection
			If (Not _alreadyFetchedConceptoCollectionViaConceptoApunteTipo Or forceFetch Or _alwaysFetchConceptoCollectionViaConceptoApunteTipo) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _conceptoCollectionViaConceptoApunteTipo.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_conceptoCollectionViaConceptoApunteTipo)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_conceptoCollectionViaConceptoApunteTipo.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_conceptoCollectionViaConceptoApunteTipo.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through ConceptoApunteTipo (alias ConceptoApunteTipo_), then
				' through Idconcepto to Concepto.
				_conceptoCollectionViaConceptoApunteTipo.GetMulti(filter, GetRelationsForField("ConceptoCollectionViaConceptoApunteTipo"))
				_conceptoCollectionViaConceptoApunteTipo.SuppressClearInGetMulti = False
				_alreadyFetchedConceptoCollectionViaConceptoApunteTipo = True
			End If
			Return _conceptoCollectionViaConceptoApunteTipo
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ConceptoCollectionViaConceptoApunteTipo'.</summary>
		Public Overridable Sub SetCollectionParametersConceptoCollectionViaConceptoApunteTipo(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_conceptoCollectionViaConceptoApunteTipo.SortClauses = sortClauses
			_conceptoCollectionViaConceptoApunteTipo.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiEmpresaCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EmpresaCollection
			Return GetMultiEmpresaCollectionViaPlan(forceFetch, _empresaCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiEmpresaCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EmpresaCollection
			If (Not _alreadyFetchedEmpresaCollectionViaPlan Or forceFetch Or _alwaysFetchEmpresaCollectionViaPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _empresaCollectionViaPlan.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_empresaCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_empresaCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_empresaCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through Plan, then through Plan.Idempresa to Empresa.
				_empresaCollectionViaPlan.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaPlan"))
				_empresaCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedEmpresaCollectionViaPlan = True
			End If
			Return _empresaCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EmpresaCollectionViaPlan'.</summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_empresaCollectionViaPlan.SortClauses = sortClauses
			_empresaCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EmpresaCollection
			Return GetMultiEmpresaCollectionViaApunte(forceFetch, _empresaCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EmpresaCollection
			If (Not _alreadyFetchedEmpresaCollectionViaApunte Or forceFetch Or _alwaysFetchEmpresaCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _empresaCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_empresaCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_empresaCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_empresaCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through Apunte, then through Apunte.Idempresa to Empresa.
				_empresaCollectionViaApunte.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaApunte"))
				_empresaCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedEmpresaCollectionViaApunte = True
			End If
			Return _empresaCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EmpresaCollectionViaApunte'.</summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_empresaCollectionViaApunte.SortClauses = sortClauses
			_empresaCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaApunte(forceFetch, _entidadCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			If (Not _alreadyFetchedEntidadCollectionViaApunte Or forceFetch Or _alwaysFetchEntidadCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _entidadCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_entidadCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_entidadCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_entidadCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through Apunte and then follows IdentidadDestino to Entidad.
				_entidadCollectionViaApunte.GetMulti(filter, GetRelationsForField("EntidadCollectionViaApunte"))
				_entidadCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedEntidadCollectionViaApunte = True
			End If
			Return _entidadCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaApunte'.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_entidadCollectionViaApunte.SortClauses = sortClauses
			_entidadCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaApunte_(forceFetch, _entidadCollectionViaApunte_.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			If (Not _alreadyFetchedEntidadCollectionViaApunte_ Or forceFetch Or _alwaysFetchEntidadCollectionViaApunte_) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _entidadCollectionViaApunte_.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_entidadCollectionViaApunte_)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_entidadCollectionViaApunte_.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_entidadCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through Apunte and then follows IdentidadOrigen to Entidad, which
				' is the other foreign key from the one used by
				' GetMultiEntidadCollectionViaApunte.
				_entidadCollectionViaApunte_.GetMulti(filter, GetRelationsForField("EntidadCollectionViaApunte_"))
				_entidadCollectionViaApunte_.SuppressClearInGetMulti = False
				_alreadyFetchedEntidadCollectionViaApunte_ = True
			End If
			Return _entidadCollectionViaApunte_
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaApunte_'.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_entidadCollectionViaApunte_.SortClauses = sortClauses
			_entidadCollectionViaApunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiEntidadCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaPlan(forceFetch, _entidadCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiEntidadCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			If (Not _alreadyFetchedEntidadCollectionViaPlan Or forceFetch Or _alwaysFetchEntidadCollectionViaPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _entidadCollectionViaPlan.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_entidadCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_entidadCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_entidadCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through Plan and then follows Plan.IdentidadDestino to Entidad.
				_entidadCollectionViaPlan.GetMulti(filter, GetRelationsForField("EntidadCollectionViaPlan"))
				_entidadCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedEntidadCollectionViaPlan = True
			End If
			Return _entidadCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaPlan'.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_entidadCollectionViaPlan.SortClauses = sortClauses
			_entidadCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ImportacionEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ImportacionCollection
			Return GetMultiImportacionCollectionViaApunte(forceFetch, _importacionCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ImportacionCollection
			If (Not _alreadyFetchedImportacionCollectionViaApunte Or forceFetch Or _alwaysFetchImportacionCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _importacionCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_importacionCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_importacionCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_importacionCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through Apunte and then follows IdImpExt to Importacion.
				_importacionCollectionViaApunte.GetMulti(filter, GetRelationsForField("ImportacionCollectionViaApunte"))
				_importacionCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedImportacionCollectionViaApunte = True
			End If
			Return _importacionCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ImportacionCollectionViaApunte'.</summary>
		Public Overridable Sub SetCollectionParametersImportacionCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_importacionCollectionViaApunte.SortClauses = sortClauses
			_importacionCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.PlanCollection
			Return GetMultiPlanCollectionViaApunte(forceFetch, _planCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.PlanCollection
			If (Not _alreadyFetchedPlanCollectionViaApunte Or forceFetch Or _alwaysFetchPlanCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _planCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_planCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_planCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_planCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through Apunte and then follows Apunte.Idplan to Plan. This
				' collection is separate from the 1:n Plan collection, which holds the plans whose
				' own IdapunteTipo points here.
				_planCollectionViaApunte.GetMulti(filter, GetRelationsForField("PlanCollectionViaApunte"))
				_planCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedPlanCollectionViaApunte = True
			End If
			Return _planCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'PlanCollectionViaApunte'.</summary>
		Public Overridable Sub SetCollectionParametersPlanCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_planCollectionViaApunte.SortClauses = sortClauses
			_planCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'PlanFrecuenciaTipoEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiPlanFrecuenciaTipoCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
			Return GetMultiPlanFrecuenciaTipoCollectionViaPlan(forceFetch, _planFrecuenciaTipoCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'PlanFrecuenciaTipoEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiPlanFrecuenciaTipoCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
			If (Not _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan Or forceFetch Or _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _planFrecuenciaTipoCollectionViaPlan.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_planFrecuenciaTipoCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_planFrecuenciaTipoCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_planFrecuenciaTipoCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through Plan and then follows IdplanFrecuenciaTipo to
				' PlanFrecuenciaTipo.
				_planFrecuenciaTipoCollectionViaPlan.GetMulti(filter, GetRelationsForField("PlanFrecuenciaTipoCollectionViaPlan"))
				_planFrecuenciaTipoCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = True
			End If
			Return _planFrecuenciaTipoCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'PlanFrecuenciaTipoCollectionViaPlan'.</summary>
		Public Overridable Sub SetCollectionParametersPlanFrecuenciaTipoCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_planFrecuenciaTipoCollectionViaPlan.SortClauses = sortClauses
			_planFrecuenciaTipoCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiProveedorCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ProveedorCollection
			Return GetMultiProveedorCollectionViaPlan(forceFetch, _proveedorCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiProveedorCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ProveedorCollection
			If (Not _alreadyFetchedProveedorCollectionViaPlan Or forceFetch Or _alwaysFetchProveedorCollectionViaPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _proveedorCollectionViaPlan.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_proveedorCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_proveedorCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_proveedorCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through Plan and then follows Plan.Idproveedor to Proveedor.
				_proveedorCollectionViaPlan.GetMulti(filter, GetRelationsForField("ProveedorCollectionViaPlan"))
				_proveedorCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedProveedorCollectionViaPlan = True
			End If
			Return _proveedorCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ProveedorCollectionViaPlan'.</summary>
		Public Overridable Sub SetCollectionParametersProveedorCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_proveedorCollectionViaPlan.SortClauses = sortClauses
			_proveedorCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		Public Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ProveedorCollection
			Return GetMultiProveedorCollectionViaApunte(forceFetch, _proveedorCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		Public Overridable Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ProveedorCollection
			If (Not _alreadyFetchedProveedorCollectionViaApunte Or forceFetch Or _alwaysFetchProveedorCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _proveedorCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_proveedorCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, Me.IdapunteTipo, "ApunteTipoEntity__"))
				_proveedorCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_proveedorCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join runs through Apunte and then follows Apunte.Idproveedor to Proveedor.
				_proveedorCollectionViaApunte.GetMulti(filter, GetRelationsForField("ProveedorCollectionViaApunte"))
				_proveedorCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedProveedorCollectionViaApunte = True
			End If
			Return _proveedorCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ProveedorCollectionViaApunte'.</summary>
		Public Overridable Sub SetCollectionParametersProveedorCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_proveedorCollectionViaApunte.SortClauses = sortClauses
			_proveedorCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

#End Region

#Region "Custom Property Hashtable Setup"
		''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' This runs once from the static constructor. Calling it again would replace
			' dictionaries that callers may already hold.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

			' Each field gets its own empty dictionary, keyed by the field name. Dictionary.Add
			' throws on a repeated key, so each field name may appear only once.
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
            fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdapunteTipo", fieldHashtable)


            fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdidiomaApunteTipo", fieldHashtable)


            fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("SecuenciaApunteTipo", fieldHashtable)


            fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreApunteTipo", fieldHashtable)


            fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasApunteTipo", fieldHashtable)

		End Sub
#End Region

		''' <summary>Overridden. Performs a desync setup of the FK field change.</summary>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' This only defers to the base, because the entity holds no single related-entity
			' references to desynchronize.
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Overridden in code to synchronize the already fetched flags of collections with the contents of those collections.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' The flags are derived from the contents after an XML read. A collection read with 0
			' items counts as not loaded, so the first property read queries. With 2 Apunte items
			' in the XML, the flag becomes True and the Apunte property does not query.
			_alreadyFetchedApunte = (_apunte.Count > 0)
			_alreadyFetchedConceptoApunteTipo = (_conceptoApunteTipo.Count > 0)
			_alreadyFetchedPlan = (_plan.Count > 0)
			_alreadyFetchedApunteEstatusCollectionViaApunte = (_apunteEstatusCollectionViaApunte.Count > 0)
			_alreadyFetchedClienteCollectionViaApunte = (_clienteCollectionViaApunte.Count > 0)
			_alreadyFetchedClienteCollectionViaPlan = (_clienteCollectionViaPlan.Count > 0)
			_alreadyFetchedConceptoCollectionViaConceptoApunteTipo = (_conceptoCollectionViaConceptoApunteTipo.Count > 0)
			_alreadyFetchedEmpresaCollectionViaPlan = (_empresaCollectionViaPlan.Count > 0)
			_alreadyFetchedEmpresaCollectionViaApunte = (_empresaCollectionViaApunte.Count > 0)
			_alreadyFetchedEntidadCollectionViaApunte = (_entidadCollectionViaApunte.Count > 0)
			_alreadyFetchedEntidadCollectionViaApunte_ = (_entidadCollectionViaApunte_.Count > 0)
			_alreadyFetchedEntidadCollectionViaPlan = (_entidadCollectionViaPlan.Count > 0)
			_alreadyFetchedImportacionCollectionViaApunte = (_importacionCollectionViaApunte.Count > 0)
			_alreadyFetchedPlanCollectionViaApunte = (_planCollectionViaApunte.Count > 0)
			_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = (_planFrecuenciaTipoCollectionViaPlan.Count > 0)
			_alreadyFetchedProveedorCollectionViaPlan = (_proveedorCollectionViaPlan.Count > 0)
			_alreadyFetchedProveedorCollectionViaApunte = (_proveedorCollectionViaApunte.Count > 0)
		End Sub

		''' <summary>Gets the relations corresponding to the entity field specified</summary>
		''' <param name="fieldName">Name of the field</param>
		''' <returns>the relations list</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			' This is an instance wrapper over the shared GetRelationsForField.
			Return ApunteTipoEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relations corresponding to the entity field specified</summary>
		''' <param name="fieldName">Name of the field</param>
		''' <returns>the relations list</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' An unknown name returns an empty collection, not Nothing.
			Dim toReturn As RelationCollection = New RelationCollection()

			Select Case fieldName
				Case "Apunte"
					' The three 1:n names add a single relation. The PrefetchPath properties read
					' element (0) of these lists.
					toReturn.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo)
				Case "ConceptoApunteTipo"
					toReturn.Add(ApunteTipoEntity.Relations.ConceptoApunteTipoEntityUsingIdapunteTipo)
				Case "Plan"
					toReturn.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo)
				Case "ApunteEstatusCollectionViaApunte"
					' Many-to-many names add two hops. "ApunteTipoEntity__" must match the alias
					' in the fetch filters. "Apunte_" must be the end alias of the first hop and
					' the start alias of the second.
					toReturn.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)
				Case "ClienteCollectionViaApunte"
					toReturn.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)
				Case "ClienteCollectionViaPlan"
					toReturn.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", String.Empty, JoinHint.None)
				Case "ConceptoCollectionViaConceptoApunteTipo"
					toReturn.Add(ApunteTipoEntity.Relations.ConceptoApunteTipoEntityUsingIdapunteTipo, "ApunteTipoEntity__", "ConceptoApunteTipo_", JoinHint.None)
					toReturn.Add(ConceptoApunteTipoEntity.Relations.ConceptoEntityUsingIdconcepto, "ConceptoApunteTipo_", String.Empty, JoinHint.None)
				Case "EmpresaCollectionViaPlan"
					toReturn.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, JoinHint.None)
				Case "EmpresaCollectionViaApunte"
					toReturn.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)
				Case "EntidadCollectionViaApunte"
					toReturn.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Apunte_", JoinHint.None)
					' This is the destination foreign key of Apunte.
					toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)
				Case "EntidadCollectionViaApunte_"
					toReturn.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Apunte_", JoinHint.None)
					' This is the origin foreign key of Apunte, which is the only difference from
					' EntidadCollectionViaApunte.
					toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)
				Case "EntidadCollectionViaPlan"
					toReturn.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", String.Empty, JoinHint.None)
				Case "ImportacionCollectionViaApunte"
					toReturn.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)
				Case "PlanCollectionViaApunte"
					toReturn.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)
				Case "PlanFrecuenciaTipoCollectionViaPlan"
					toReturn.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, JoinHint.None)
				Case "ProveedorCollectionViaPlan"
					toReturn.Add(ApunteTipoEntity.Relations.PlanEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", String.Empty, JoinHint.None)
				Case "ProveedorCollectionViaApunte"
					toReturn.Add(ApunteTipoEntity.Relations.ApunteEntityUsingIdapunteTipo, "ApunteTipoEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)
				Case Else
					Exit Select
			End Select

			Return toReturn

		End Function

#Region "Custom Entity code"

		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityCode
		' __LLBLGENPRO_USER_CODE_REGION_END


		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()

			' Every collection follows the entity's context, so entities fetched into them go into
			' the same context as this entity.
			_apunte.ActiveContext = Me.ActiveContext
			_conceptoApunteTipo.ActiveContext = Me.ActiveContext
			_plan.ActiveContext = Me.ActiveContext
			_apunteEstatusCollectionViaApunte.ActiveContext = Me.ActiveContext
			_clienteCollectionViaApunte.ActiveContext = Me.ActiveContext
			_clienteCollectionViaPlan.ActiveContext = Me.ActiveContext
			_conceptoCollectionViaConceptoApunteTipo.ActiveContext = Me.ActiveContext
			_empresaCollectionViaPlan.ActiveContext = Me.ActiveContext
			_empresaCollectionViaApunte.ActiveContext = Me.ActiveContext
			_entidadCollectionViaApunte.ActiveContext = Me.ActiveContext
			_entidadCollectionViaApunte_.ActiveContext = Me.ActiveContext
			_entidadCollectionViaPlan.ActiveContext = Me.ActiveContext
			_importacionCollectionViaApunte.ActiveContext = Me.ActiveContext
			_planCollectionViaApunte.ActiveContext = Me.ActiveContext
			_planFrecuenciaTipoCollectionViaPlan.ActiveContext = Me.ActiveContext
			_proveedorCollectionViaPlan.ActiveContext = Me.ActiveContext
			_proveedorCollectionViaApunte.ActiveContext = Me.ActiveContext

		End Sub

#End Region

		''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			' The insert runs inside the entity's transaction when it takes part in one.
			Dim dao As CysaTo.DaoClasses.ApunteTipoDAO = CType(CreateDAOInstance(), CysaTo.DaoClasses.ApunteTipoDAO)
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As CysaTo.DaoClasses.ApunteTipoDAO = CType(CreateDAOInstance(), CysaTo.DaoClasses.ApunteTipoDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <param name="updateRestriction">Predicate expression, meant for concurrency checks in an Update query</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As CysaTo.DaoClasses.ApunteTipoDAO = CType(CreateDAOInstance(), CysaTo.DaoClasses.ApunteTipoDAO)
			' The restriction limits which row the update may touch. When the restriction excludes
			' the row, nothing is written.
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			' The fields must exist before IsNew and the collections are set. OnInitializing and
			' OnInitialized bracket the whole setup.
			OnInitializing()
			MyBase.Fields = CreateFields()
			MyBase.IsNew = True
			MyBase.Validator = validatorToUse
			InitClassMembers()
			OnInitialized()
		End Sub

		''' <summary>Creates entity fields object for this entity. Used in constructor to setup this entity in a polymorphic scenario.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteTipoEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types which aren't of type nullable(of T)</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New CysaTo.HelperClasses.TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored by name. The name is the field name mapped onto the relation for that particular data element.</summary>
		''' <returns>Dictionary with per name the related referenced data element, which can be an entity collection or an entity or null</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			' The keys match MemberNames, and the values are the collections themselves rather
			' than copies.
			Dim toReturn As New Dictionary(Of String, Object)()
			toReturn.Add("Apunte", _apunte)
			toReturn.Add("ConceptoApunteTipo", _conceptoApunteTipo)
			toReturn.Add("Plan", _plan)
			toReturn.Add("ApunteEstatusCollectionViaApunte", _apunteEstatusCollectionViaApunte)
			toReturn.Add("ClienteCollectionViaApunte", _clienteCollectionViaApunte)
			toReturn.Add("ClienteCollectionViaPlan", _clienteCollectionViaPlan)
			toReturn.Add("ConceptoCollectionViaConceptoApunteTipo", _conceptoCollectionViaConceptoApunteTipo)
			toReturn.Add("EmpresaCollectionViaPlan", _empresaCollectionViaPlan)
			toReturn.Add("EmpresaCollectionViaApunte", _empresaCollectionViaApunte)
			toReturn.Add("EntidadCollectionViaApunte", _entidadCollectionViaApunte)
			toReturn.Add("EntidadCollectionViaApunte_", _entidadCollectionViaApunte_)
			toReturn.Add("EntidadCollectionViaPlan", _entidadCollectionViaPlan)
			toReturn.Add("ImportacionCollectionViaApunte", _importacionCollectionViaApunte)
			toReturn.Add("PlanCollectionViaApunte", _planCollectionViaApunte)
			toReturn.Add("PlanFrecuenciaTipoCollectionViaPlan", _planFrecuenciaTipoCollectionViaPlan)
			toReturn.Add("ProveedorCollectionViaPlan", _proveedorCollectionViaPlan)
			toReturn.Add("ProveedorCollectionViaApunte", _proveedorCollectionViaApunte)
			Return toReturn
		End Function

		''' <summary>Initializes the the entity and fetches the data related to the entity in this entity.</summary>
		''' <param name="idapunteTipo">PK value for ApunteTipo which data should be fetched into this ApunteTipo object</param>
		''' <param name="validator">The validator object for this ApunteTipoEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(ByVal idapunteTipo As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			' Here the members are created before the fields, unlike InitClassEmpty. Fetch needs
			' both to exist.
			OnInitializing()
			MyBase.Validator = validator
			InitClassMembers()
			MyBase.Fields = CreateFields()
			Dim wasSuccesful As Boolean = Fetch(idapunteTipo, prefetchPathToUse, Nothing, Nothing)
			' When no row matches, the entity stays new, so a later save inserts instead of
			' updating.
			MyBase.IsNew = Not wasSuccesful
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' Only the three 1:n collections record this entity as their containing entity under
			' "ApunteTipo". The many-to-many collections get no containing entity.
			_apunte = New CysaTo.CollectionClasses.ApunteCollection(New ApunteEntityFactory())
			_apunte.SetContainingEntityInfo(Me, "ApunteTipo")
			_alwaysFetchApunte = False
			_alreadyFetchedApunte = False
			_conceptoApunteTipo = New CysaTo.CollectionClasses.ConceptoApunteTipoCollection(New ConceptoApunteTipoEntityFactory())
			_conceptoApunteTipo.SetContainingEntityInfo(Me, "ApunteTipo")
			_alwaysFetchConceptoApunteTipo = False
			_alreadyFetchedConceptoApunteTipo = False
			_plan = New CysaTo.CollectionClasses.PlanCollection(New PlanEntityFactory())
			_plan.SetContainingEntityInfo(Me, "ApunteTipo")
			_alwaysFetchPlan = False
			_alreadyFetchedPlan = False
			_apunteEstatusCollectionViaApunte = New CysaTo.CollectionClasses.ApunteEstatusCollection(New ApunteEstatusEntityFactory())
			_alwaysFetchApunteEstatusCollectionViaApunte = False
			_alreadyFetchedApunteEstatusCollectionViaApunte = False
			_clienteCollectionViaApunte = New CysaTo.CollectionClasses.ClienteCollection(New ClienteEntityFactory())
			_alwaysFetchClienteCollectionViaApunte = False
			_alreadyFetchedClienteCollectionViaApunte = False
			_clienteCollectionViaPlan = New CysaTo.CollectionClasses.ClienteCollection(New ClienteEntityFactory())
			_alwaysFetchClienteCollectionViaPlan = False
			_alreadyFetchedClienteCollectionViaPlan = False
			_conceptoCollectionViaConceptoApunteTipo = New CysaTo.CollectionClasses.ConceptoCollection(New ConceptoEntityFactory())
			_alwaysFetchConceptoCollectionViaConceptoApunteTipo = False
			_alreadyFetchedConceptoCollectionViaConceptoApunteTipo = False
			_empresaCollectionViaPlan = New CysaTo.CollectionClasses.EmpresaCollection(New EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaPlan = False
			_alreadyFetchedEmpresaCollectionViaPlan = False
			_empresaCollectionViaApunte = New CysaTo.CollectionClasses.EmpresaCollection(New EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaApunte = False
			_alreadyFetchedEmpresaCollectionViaApunte = False
			_entidadCollectionViaApunte = New CysaTo.CollectionClasses.EntidadCollection(New EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaApunte = False
			_alreadyFetchedEntidadCollectionViaApunte = False
			_entidadCollectionViaApunte_ = New CysaTo.CollectionClasses.EntidadCollection(New EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaApunte_ = False
			_alreadyFetchedEntidadCollectionViaApunte_ = False
			_entidadCollectionViaPlan = New CysaTo.CollectionClasses.EntidadCollection(New EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaPlan = False
			_alreadyFetchedEntidadCollectionViaPlan = False
			_importacionCollectionViaApunte = New CysaTo.CollectionClasses.ImportacionCollection(New ImportacionEntityFactory())
			_alwaysFetchImportacionCollectionViaApunte = False
			_alreadyFetchedImportacionCollectionViaApunte = False
			_planCollectionViaApunte = New CysaTo.CollectionClasses.PlanCollection(New PlanEntityFactory())
			_alwaysFetchPlanCollectionViaApunte = False
			_alreadyFetchedPlanCollectionViaApunte = False
			_planFrecuenciaTipoCollectionViaPlan = New CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection(New PlanFrecuenciaTipoEntityFactory())
			_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = False
			_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = False
			_proveedorCollectionViaPlan = New CysaTo.CollectionClasses.ProveedorCollection(New ProveedorEntityFactory())
			_alwaysFetchProveedorCollectionViaPlan = False
			_alreadyFetchedProveedorCollectionViaPlan = False
			_proveedorCollectionViaApunte = New CysaTo.CollectionClasses.ProveedorCollection(New ProveedorEntityFactory())
			_alwaysFetchProveedorCollectionViaApunte = False
			_alreadyFetchedProveedorCollectionViaApunte = False
			' This runs after every collection exists, so injected members can use them.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

		''' <summary>Fetches the entity from the persistent storage. Fetch simply reads the entity into an EntityFields object.</summary>
		''' <param name="idapunteTipoValue">PK value for ApunteTipo which data should be fetched into this ApunteTipo object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful.</param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Private Function Fetch(ByVal idapunteTipoValue As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' The key is written straight into the field before the fetch, and FetchExisting
				' reads the row with that value. For example, Fetch(7, ...) sets IdapunteTipo to 7
				' and then loads row 7.
				MyBase.Fields(CInt(ApunteTipoFieldIndex.IdapunteTipo)).ForcedCurrentValueWrite(idapunteTipoValue)
				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' The result is True only when the DAO left the fields in the Fetched state. A
				' missing row gives False.
				Return (MyBase.Fields.State = EntityState.Fetched)
			Finally
				' OnFetchComplete runs even when the DAO throws, and the exception still
				' propagates.
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Creates the DAO instance for this type</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateApunteTipoDAO()
		End Function

		''' <summary>Creates the entity factory for this type.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ApunteTipoEntityFactory()
		End Function

		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As CysaTo.RelationClasses.ApunteTipoRelations
			Get
				' A new relations object is returned on every access.
				Return New CysaTo.RelationClasses.ApunteTipoRelations()
			End Get
		End Property

		''' <summary>The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' This returns the shared dictionary itself, so a caller's changes are seen by
				' every instance.
				Return _customProperties
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Apunte' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathApunte() As IPrefetchPathElement
			Get
				' Index (0) takes the single relation from GetRelationsForField("Apunte"). That
				' Case must keep the direct relation first.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteCollection(), CType(GetRelationsForField("Apunte")(0), IEntityRelation), CInt(EntityType.ApunteTipoEntity), CInt(EntityType.ApunteEntity), 0, Nothing, Nothing, Nothing, "Apunte", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'ConceptoApunteTipo' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathConceptoApunteTipo() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ConceptoApunteTipoCollection(), CType(GetRelationsForField("ConceptoApunteTipo")(0), IEntityRelation), CInt(EntityType.ApunteTipoEntity), CInt(EntityType.ConceptoApunteTipoEntity), 0, Nothing, Nothing, Nothing, "ConceptoApunteTipo", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Plan' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathPlan() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.PlanCollection(), CType(GetRelationsForField("Plan")(0), IEntityRelation), CInt(EntityType.ApunteTipoEntity), CInt(EntityType.PlanEntity), 0, Nothing, Nothing, Nothing, "Plan", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'ApunteEstatus' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteEstatusCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdapunteTipo
				' The end alias "Apunte_" matches the intermediate alias used in
				' GetRelationsForField("ApunteEstatusCollectionViaApunte").
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteEstatusCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.ApunteEstatusEntity), 0, Nothing, Nothing, GetRelationsForField("ApunteEstatusCollectionViaApunte"), "ApunteEstatusCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Cliente' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdapunteTipo
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ClienteCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.ClienteEntity), 0, Nothing, Nothing, GetRelationsForField("ClienteCollectionViaApunte"), "ClienteCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Cliente' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdapunteTipo
				' The end alias "Plan_" matches the intermediate alias in GetRelationsForField for
				' the Plan-based collections.
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ClienteCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.ClienteEntity), 0, Nothing, Nothing, GetRelationsForField("ClienteCollectionViaPlan"), "ClienteCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Concepto' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathConceptoCollectionViaConceptoApunteTipo() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ConceptoApunteTipoEntityUsingIdapunteTipo
				' The end alias "ConceptoApunteTipo_" matches the intermediate alias in
				' GetRelationsForField("ConceptoCollectionViaConceptoApunteTipo").
				intermediateRelation.SetAliases(String.Empty, "ConceptoApunteTipo_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ConceptoCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.ConceptoEntity), 0, Nothing, Nothing, GetRelationsForField("ConceptoCollectionViaConceptoApunteTipo"), "ConceptoCollectionViaConceptoApunteTipo", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Empresa' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdapunteTipo
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.EmpresaEntity), 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaPlan"), "EmpresaCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Empresa' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdapunteTipo
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.EmpresaEntity), 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaApunte"), "EmpresaCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Entidad' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdapunteTipo
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.EntidadEntity), 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaApunte"), "EntidadCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Entidad' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte_() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdapunteTipo
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				' This uses the same intermediate relation as
				' PrefetchPathEntidadCollectionViaApunte. Only the relations from
				' GetRelationsForField select IdentidadOrigen instead of IdentidadDestino.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.EntidadEntity), 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaApunte_"), "EntidadCollectionViaApunte_", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Entidad' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdapunteTipo
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.EntidadEntity), 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaPlan"), "EntidadCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Importacion' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathImportacionCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdapunteTipo
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.ImportacionEntity), 0, Nothing, Nothing, GetRelationsForField("ImportacionCollectionViaApunte"), "ImportacionCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Plan' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathPlanCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdapunteTipo
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.PlanCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.PlanEntity), 0, Nothing, Nothing, GetRelationsForField("PlanCollectionViaApunte"), "PlanCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'PlanFrecuenciaTipo' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathPlanFrecuenciaTipoCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdapunteTipo
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.PlanFrecuenciaTipoEntity), 0, Nothing, Nothing, GetRelationsForField("PlanFrecuenciaTipoCollectionViaPlan"), "PlanFrecuenciaTipoCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Proveedor' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdapunteTipo
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ProveedorCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.ProveedorEntity), 0, Nothing, Nothing, GetRelationsForField("ProveedorCollectionViaPlan"), "ProveedorCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Proveedor' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdapunteTipo
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ProveedorCollection(), intermediateRelation, CInt(EntityType.ApunteTipoEntity), CInt(EntityType.ProveedorEntity), 0, Nothing, Nothing, GetRelationsForField("ProveedorCollectionViaApunte"), "ProveedorCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns the full name for this entity.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ApunteTipoEntity"
			End Get
		End Property

		''' <summary>The custom properties for the type of this entity instance.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				' This returns the shared dictionary, the same one exposed by CustomProperties.
				Return CustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of this entity type.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of the type of this entity instance.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>The IdapunteTipo property of the Entity ApunteTipo</summary>
		Public Overridable Property IdapunteTipo() As Integer
			Get
				Return CInt(GetValue(CInt(ApunteTipoFieldIndex.IdapunteTipo), True))
			End Get
			Set(ByVal value As Integer)
				' Refetch and the many-to-many filters all read IdapunteTipo, so changing it
				' redirects them to another row.
				SetValue(CInt(ApunteTipoFieldIndex.IdapunteTipo), value, True)
			End Set
		End Property

		''' <summary>The IdidiomaApunteTipo property of the Entity ApunteTipo</summary>
		Public Overridable Property IdidiomaApunteTipo() As Integer
			Get
				Return CInt(GetValue(CInt(ApunteTipoFieldIndex.IdidiomaApunteTipo), True))
			End Get
			Set(ByVal value As Integer)
				SetValue(CInt(ApunteTipoFieldIndex.IdidiomaApunteTipo), value, True)
			End Set
		End Property

		''' <summary>The SecuenciaApunteTipo property of the Entity ApunteTipo</summary>
		Public Overridable Property SecuenciaApunteTipo() As Integer
			Get
				Return CInt(GetValue(CInt(ApunteTipoFieldIndex.SecuenciaApunteTipo), True))
			End Get
			Set(ByVal value As Integer)
				SetValue(CInt(ApunteTipoFieldIndex.SecuenciaApunteTipo), value, True)
			End Set
		End Property

		''' <summary>The NombreApunteTipo property of the Entity ApunteTipo</summary>
		Public Overridable Property NombreApunteTipo() As String
			Get
				Return CStr(GetValue(CInt(ApunteTipoFieldIndex.NombreApunteTipo), True))
			End Get
			Set(ByVal value As String)
				SetValue(CInt(ApunteTipoFieldIndex.NombreApunteTipo), value, True)
			End Set
		End Property

		''' <summary>The NotasApunteTipo property of the Entity ApunteTipo</summary>
		Public Overridable Property NotasApunteTipo() As String
			Get
				Return CStr(GetValue(CInt(ApunteTipoFieldIndex.NotasApunteTipo), True))
			End Get
			Set(ByVal value As String)
				SetValue(CInt(ApunteTipoFieldIndex.NotasApunteTipo), value, True)
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ApunteEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property Apunte() As CysaTo.CollectionClasses.ApunteCollection
			Get
				' The read goes through GetMultiApunte(False). The first read may query, and later
				' reads return the cached collection unless AlwaysFetchApunte is set.
				Return GetMultiApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for Apunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchApunte() As Boolean
			Get
				Return _alwaysFetchApunte
			End Get
			Set(ByVal value As Boolean)
				' When this is True, every read of Apunte queries again. Because the read passes
				' forceFetch False, it adds to the items already held instead of clearing them.
				_alwaysFetchApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property Apunte already has been fetched. Setting this property to false when Apunte has been fetched will clear the Apunte collection well.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedApunte() As Boolean
			Get
				Return _alreadyFetchedApunte
			End Get
			Set(ByVal value As Boolean)
				' The collection is cleared only when the flag changes from True to False. Setting
				' True does not fetch, and setting False when nothing was loaded leaves the items
				' alone. For example, with 5 items loaded, setting False leaves 0 items and the
				' next read queries.
				If _alreadyFetchedApunte AndAlso Not value AndAlso Not _apunte Is Nothing Then
					_apunte.Clear()
				End If
				_alreadyFetchedApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ConceptoApunteTipoEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property ConceptoApunteTipo() As CysaTo.CollectionClasses.ConceptoApunteTipoCollection
			Get
				Return GetMultiConceptoApunteTipo(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ConceptoApunteTipo.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchConceptoApunteTipo() As Boolean
			Get
				Return _alwaysFetchConceptoApunteTipo
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchConceptoApunteTipo = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ConceptoApunteTipo already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedConceptoApunteTipo() As Boolean
			Get
				Return _alreadyFetchedConceptoApunteTipo
			End Get
			Set(ByVal value As Boolean)
				' The same rule holds as for AlreadyFetchedApunte: the collection is cleared only
				' on a change from True to False.
				If _alreadyFetchedConceptoApunteTipo AndAlso Not value AndAlso Not _conceptoApunteTipo Is Nothing Then
					_conceptoApunteTipo.Clear()
				End If
				_alreadyFetchedConceptoApunteTipo = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property Plan() As CysaTo.CollectionClasses.PlanCollection
			Get
				Return GetMultiPlan(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for Plan.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchPlan() As Boolean
			Get
				Return _alwaysFetchPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property Plan already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedPlan() As Boolean
			Get
				Return _alreadyFetchedPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedPlan AndAlso Not value AndAlso Not _plan Is Nothing Then
					_plan.Clear()
				End If
				_alreadyFetchedPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ApunteEstatusEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ApunteEstatusCollectionViaApunte() As CysaTo.CollectionClasses.ApunteEstatusCollection
			Get
				Return GetMultiApunteEstatusCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ApunteEstatusCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteEstatusCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunteEstatusCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ApunteEstatusCollectionViaApunte already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedApunteEstatusCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' The many-to-many collections follow the same rule: the collection is cleared
				' only on a change from True to False, and the next read reloads it.
				If _alreadyFetchedApunteEstatusCollectionViaApunte AndAlso Not value AndAlso Not _apunteEstatusCollectionViaApunte Is Nothing Then
					_apunteEstatusCollectionViaApunte.Clear()
				End If
				_alreadyFetchedApunteEstatusCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ClienteCollectionViaApunte() As CysaTo.CollectionClasses.ClienteCollection
			Get
				Return GetMultiClienteCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ClienteCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchClienteCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchClienteCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchClienteCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ClienteCollectionViaApunte already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedClienteCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedClienteCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedClienteCollectionViaApunte AndAlso Not value AndAlso Not _clienteCollectionViaApunte Is Nothing Then
					_clienteCollectionViaApunte.Clear()
				End If
				_alreadyFetchedClienteCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ClienteCollectionViaPlan() As CysaTo.CollectionClasses.ClienteCollection
			Get
				Return GetMultiClienteCollectionViaPlan(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ClienteCollectionViaPlan.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchClienteCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchClienteCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchClienteCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ClienteCollectionViaPlan already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedClienteCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedClienteCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedClienteCollectionViaPlan AndAlso Not value AndAlso Not _clienteCollectionViaPlan Is Nothing Then
					_clienteCollectionViaPlan.Clear()
				End If
				_alreadyFetchedClienteCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ConceptoEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ConceptoCollectionViaConceptoApunteTipo() As CysaTo.CollectionClasses.ConceptoCollection
			Get
				Return GetMultiConceptoCollectionViaConceptoApunteTipo(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ConceptoCollectionViaConceptoApunteTipo.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchConceptoCollectionViaConceptoApunteTipo() As Boolean
			Get
				Return _alwaysFetchConceptoCollectionViaConceptoApunteTipo
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchConceptoCollectionViaConceptoApunteTipo = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ConceptoCollectionViaConceptoApunteTipo already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedConceptoCollectionViaConceptoApunteTipo() As Boolean
			Get
				Return _alreadyFetchedConceptoCollectionViaConceptoApunteTipo
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedConceptoCollectionViaConceptoApunteTipo AndAlso Not value AndAlso Not _conceptoCollectionViaConceptoApunteTipo Is Nothing Then
					_conceptoCollectionViaConceptoApunteTipo.Clear()
				End If
				_alreadyFetchedConceptoCollectionViaConceptoApunteTipo = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaPlan() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaPlan(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for EmpresaCollectionViaPlan.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresaCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EmpresaCollectionViaPlan already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEmpresaCollectionViaPlan AndAlso Not value AndAlso Not _empresaCollectionViaPlan Is Nothing Then
					_empresaCollectionViaPlan.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaApunte() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for EmpresaCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresaCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EmpresaCollectionViaApunte already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEmpresaCollectionViaApunte AndAlso Not value AndAlso Not _empresaCollectionViaApunte Is Nothing Then
					_empresaCollectionViaApunte.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaApunte() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for EntidadCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EntidadCollectionViaApunte already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEntidadCollectionViaApunte AndAlso Not value AndAlso Not _entidadCollectionViaApunte Is Nothing Then
					_entidadCollectionViaApunte.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaApunte_() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaApunte_(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for EntidadCollectionViaApunte_.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaApunte_() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaApunte_
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaApunte_ = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EntidadCollectionViaApunte_ already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaApunte_() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaApunte_
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEntidadCollectionViaApunte_ AndAlso Not value AndAlso Not _entidadCollectionViaApunte_ Is Nothing Then
					_entidadCollectionViaApunte_.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaApunte_ = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaPlan() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaPlan(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for EntidadCollectionViaPlan.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EntidadCollectionViaPlan already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEntidadCollectionViaPlan AndAlso Not value AndAlso Not _entidadCollectionViaPlan Is Nothing Then
					_entidadCollectionViaPlan.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ImportacionEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ImportacionCollectionViaApunte() As CysaTo.CollectionClasses.ImportacionCollection
			Get
				Return GetMultiImportacionCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ImportacionCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchImportacionCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchImportacionCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchImportacionCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ImportacionCollectionViaApunte already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedImportacionCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedImportacionCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedImportacionCollectionViaApunte AndAlso Not value AndAlso Not _importacionCollectionViaApunte Is Nothing Then
					_importacionCollectionViaApunte.Clear()
				End If
				_alreadyFetchedImportacionCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property PlanCollectionViaApunte() As CysaTo.CollectionClasses.PlanCollection
			Get
				Return GetMultiPlanCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for PlanCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchPlanCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchPlanCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchPlanCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property PlanCollectionViaApunte already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedPlanCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedPlanCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedPlanCollectionViaApunte AndAlso Not value AndAlso Not _planCollectionViaApunte Is Nothing Then
					_planCollectionViaApunte.Clear()
				End If
				_alreadyFetchedPlanCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'PlanFrecuenciaTipoEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property PlanFrecuenciaTipoCollectionViaPlan() As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
			Get
				Return GetMultiPlanFrecuenciaTipoCollectionViaPlan(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for PlanFrecuenciaTipoCollectionViaPlan.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchPlanFrecuenciaTipoCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property PlanFrecuenciaTipoCollectionViaPlan already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedPlanFrecuenciaTipoCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan AndAlso Not value AndAlso Not _planFrecuenciaTipoCollectionViaPlan Is Nothing Then
					_planFrecuenciaTipoCollectionViaPlan.Clear()
				End If
				_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ProveedorCollectionViaPlan() As CysaTo.CollectionClasses.ProveedorCollection
			Get
				Return GetMultiProveedorCollectionViaPlan(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ProveedorCollectionViaPlan.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchProveedorCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchProveedorCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchProveedorCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ProveedorCollectionViaPlan already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedProveedorCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedProveedorCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedProveedorCollectionViaPlan AndAlso Not value AndAlso Not _proveedorCollectionViaPlan Is Nothing Then
					_proveedorCollectionViaPlan.Clear()
				End If
				_alreadyFetchedProveedorCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ProveedorCollectionViaApunte() As CysaTo.CollectionClasses.ProveedorCollection
			Get
				Return GetMultiProveedorCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ProveedorCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchProveedorCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchProveedorCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchProveedorCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ProveedorCollectionViaApunte already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedProveedorCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedProveedorCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedProveedorCollectionViaApunte AndAlso Not value AndAlso Not _proveedorCollectionViaApunte Is Nothing Then
					_proveedorCollectionViaApunte.Clear()
				End If
				_alreadyFetchedProveedorCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in.</summary>
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets or sets a value indicating whether this entity is a subtype</summary>
		<XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the GTAccesoCapaDatos.EntityType enum value for this entity.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(EntityType.ApunteTipoEntity)
			End Get
		End Property

		''' <summary>Member names of this entity's related members.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must equal the Case labels in SetRelatedEntityProperty,
			''' SetRelatedEntity, UnsetRelatedEntity and GetRelationsForField, and the keys of
			''' GetRelatedData.
			''' </summary>
			Public Shared ReadOnly Apunte As String = "Apunte"
			Public Shared ReadOnly ConceptoApunteTipo As String = "ConceptoApunteTipo"
			Public Shared ReadOnly Plan As String = "Plan"
			Public Shared ReadOnly ApunteEstatusCollectionViaApunte As String = "ApunteEstatusCollectionViaApunte"
			Public Shared ReadOnly ClienteCollectionViaApunte As String = "ClienteCollectionViaApunte"
			Public Shared ReadOnly ClienteCollectionViaPlan As String = "ClienteCollectionViaPlan"
			Public Shared ReadOnly ConceptoCollectionViaConceptoApunteTipo As String = "ConceptoCollectionViaConceptoApunteTipo"
			Public Shared ReadOnly EmpresaCollectionViaPlan As String = "EmpresaCollectionViaPlan"
			Public Shared ReadOnly EmpresaCollectionViaApunte As String = "EmpresaCollectionViaApunte"
			Public Shared ReadOnly EntidadCollectionViaApunte As String = "EntidadCollectionViaApunte"
			Public Shared ReadOnly EntidadCollectionViaApunte_ As String = "EntidadCollectionViaApunte_"
			Public Shared ReadOnly EntidadCollectionViaPlan As String = "EntidadCollectionViaPlan"
			Public Shared ReadOnly ImportacionCollectionViaApunte As String = "ImportacionCollectionViaApunte"
			Public Shared ReadOnly PlanCollectionViaApunte As String = "PlanCollectionViaApunte"
			Public Shared ReadOnly PlanFrecuenciaTipoCollectionViaPlan As String = "PlanFrecuenciaTipoCollectionViaPlan"
			Public Shared ReadOnly ProveedorCollectionViaPlan As String = "ProveedorCollectionViaPlan"
			Public Shared ReadOnly ProveedorCollectionViaApunte As String = "ProveedorCollectionViaApunte"

			''' <summary>
			''' The private constructor stops instances, so this class only holds the shared names.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
