Imports System
Imports System.ComponentModel
Imports System.Collections
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports System.Data
Imports System.Diagnostics
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.DaoClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'Apunte'.<br/><br/>
	''' </summary>
	<Serializable()> _
	Public Class ApunteEntity
		Inherits CommonEntityBase
	
#Region "Class Member Declarations"
		''' <summary>
		''' For each n:1 relation there is a cached instance and three flags. AlwaysFetch forces a
		''' query on every read, alreadyFetched suppresses repeat queries, and ReturnsNewIfNotFound
		''' chooses between an empty entity and Nothing when a query finds no row. The
		''' deserialization constructor, GetObjectData, InitClassMembers and PostReadXmlFixups each
		''' handle all of them, so a new relation needs an entry in each.
		''' </summary>
		Private WithEvents _apunteEstatus As ApunteEstatusEntity
		Private _alwaysFetchApunteEstatus, _alreadyFetchedApunteEstatus, _apunteEstatusReturnsNewIfNotFound As Boolean
		Private WithEvents _apunteTipo As ApunteTipoEntity
		Private _alwaysFetchApunteTipo, _alreadyFetchedApunteTipo, _apunteTipoReturnsNewIfNotFound As Boolean
		Private WithEvents _cliente As ClienteEntity
		Private _alwaysFetchCliente, _alreadyFetchedCliente, _clienteReturnsNewIfNotFound As Boolean
		Private WithEvents _empresa As EmpresaEntity
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		Private WithEvents _entidadOrigen As EntidadEntity
		Private _alwaysFetchEntidadOrigen, _alreadyFetchedEntidadOrigen, _entidadOrigenReturnsNewIfNotFound As Boolean
		Private WithEvents _entidadDestino As EntidadEntity
		Private _alwaysFetchEntidadDestino, _alreadyFetchedEntidadDestino, _entidadDestinoReturnsNewIfNotFound As Boolean
		Private WithEvents _importacion As ImportacionEntity
		Private _alwaysFetchImportacion, _alreadyFetchedImportacion, _importacionReturnsNewIfNotFound As Boolean
		Private WithEvents _plan As PlanEntity
		Private _alwaysFetchPlan, _alreadyFetchedPlan, _planReturnsNewIfNotFound As Boolean
		Private WithEvents _proveedor As ProveedorEntity
		Private _alwaysFetchProveedor, _alreadyFetchedProveedor, _proveedorReturnsNewIfNotFound As Boolean

		''' <summary>
		''' Both dictionaries are filled once by the shared constructor and handed out without
		''' copying. Every instance therefore shares the same objects.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#End Region

		''' <summary>
		''' Static CTor for setting up custom property hashtables.
		''' </summary>
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>
		''' CTor
		''' </summary>
		Public Sub New()
			' This creates an unsaved entity with no validator and with every relation unloaded.
			InitClassEmpty(Nothing)
		End Sub

		''' <summary>
		''' CTor
		''' </summary>
		''' <param name="idapunte"></param>
		Public Sub New(ByVal idapunte As Integer)
			' A missing row does not throw here. It only leaves IsNew True.
			InitClassFetch(idapunte, Nothing, Nothing)
		End Sub

		''' <summary>
		''' CTor
		''' </summary>
		''' <param name="idapunte"></param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal idapunte As Integer, prefetchPathToUse As IPrefetchPath)
			InitClassFetch(idapunte, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>
		''' CTor
		''' </summary>
		''' <param name="idapunte"></param>
		''' <param name="validator">The custom validator object for this ApunteEntity</param>
		Public Sub New(ByVal idapunte As Integer, validator As IValidator)
			InitClassFetch(idapunte, validator, Nothing)
		End Sub


		''' <summary> CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The base restores the fields first. The members below are read by the exact keys
			' written in GetObjectData, so renaming a key on either side breaks reading of data
			' serialized before the change.
			MyBase.New(info, context)
			_apunteEstatus = DirectCast(info.GetValue("_apunteEstatus", GetType(ApunteEstatusEntity)), ApunteEstatusEntity)
			' Event handlers are not part of the serialized data. AfterSave is therefore attached
			' again for every related entity that comes back non-Nothing. One stored as Nothing,
			' because this entity was marked for deletion, gets no handler.
			If Not _apunteEstatus Is Nothing Then
				AddHandler _apunteEstatus.AfterSave, AddressOf OnEntityAfterSave
			End If
			_apunteEstatusReturnsNewIfNotFound = info.GetBoolean("_apunteEstatusReturnsNewIfNotFound")
			_alwaysFetchApunteEstatus = info.GetBoolean("_alwaysFetchApunteEstatus")
			_alreadyFetchedApunteEstatus = info.GetBoolean("_alreadyFetchedApunteEstatus")

			_apunteTipo = DirectCast(info.GetValue("_apunteTipo", GetType(ApunteTipoEntity)), ApunteTipoEntity)
			If Not _apunteTipo Is Nothing Then
				AddHandler _apunteTipo.AfterSave, AddressOf OnEntityAfterSave
			End If
			_apunteTipoReturnsNewIfNotFound = info.GetBoolean("_apunteTipoReturnsNewIfNotFound")
			_alwaysFetchApunteTipo = info.GetBoolean("_alwaysFetchApunteTipo")
			_alreadyFetchedApunteTipo = info.GetBoolean("_alreadyFetchedApunteTipo")

			_cliente = DirectCast(info.GetValue("_cliente", GetType(ClienteEntity)), ClienteEntity)
			If Not _cliente Is Nothing Then
				AddHandler _cliente.AfterSave, AddressOf OnEntityAfterSave
			End If
			_clienteReturnsNewIfNotFound = info.GetBoolean("_clienteReturnsNewIfNotFound")
			_alwaysFetchCliente = info.GetBoolean("_alwaysFetchCliente")
			_alreadyFetchedCliente = info.GetBoolean("_alreadyFetchedCliente")

			_empresa = DirectCast(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			If Not _empresa Is Nothing Then
				AddHandler _empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			_empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			_alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			_alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")

			_entidadOrigen = DirectCast(info.GetValue("_entidadOrigen", GetType(EntidadEntity)), EntidadEntity)
			If Not _entidadOrigen Is Nothing Then
				AddHandler _entidadOrigen.AfterSave, AddressOf OnEntityAfterSave
			End If
			_entidadOrigenReturnsNewIfNotFound = info.GetBoolean("_entidadOrigenReturnsNewIfNotFound")
			_alwaysFetchEntidadOrigen = info.GetBoolean("_alwaysFetchEntidadOrigen")
			_alreadyFetchedEntidadOrigen = info.GetBoolean("_alreadyFetchedEntidadOrigen")

			_entidadDestino = DirectCast(info.GetValue("_entidadDestino", GetType(EntidadEntity)), EntidadEntity)
			If Not _entidadDestino Is Nothing Then
				AddHandler _entidadDestino.AfterSave, AddressOf OnEntityAfterSave
			End If
			_entidadDestinoReturnsNewIfNotFound = info.GetBoolean("_entidadDestinoReturnsNewIfNotFound")
			_alwaysFetchEntidadDestino = info.GetBoolean("_alwaysFetchEntidadDestino")
			_alreadyFetchedEntidadDestino = info.GetBoolean("_alreadyFetchedEntidadDestino")

			_importacion = DirectCast(info.GetValue("_importacion", GetType(ImportacionEntity)), ImportacionEntity)
			If Not _importacion Is Nothing Then
				AddHandler _importacion.AfterSave, AddressOf OnEntityAfterSave
			End If
			_importacionReturnsNewIfNotFound = info.GetBoolean("_importacionReturnsNewIfNotFound")
			_alwaysFetchImportacion = info.GetBoolean("_alwaysFetchImportacion")
			_alreadyFetchedImportacion = info.GetBoolean("_alreadyFetchedImportacion")

			_plan = DirectCast(info.GetValue("_plan", GetType(PlanEntity)), PlanEntity)
			If Not _plan Is Nothing Then
				AddHandler _plan.AfterSave, AddressOf OnEntityAfterSave
			End If
			_planReturnsNewIfNotFound = info.GetBoolean("_planReturnsNewIfNotFound")
			_alwaysFetchPlan = info.GetBoolean("_alwaysFetchPlan")
			_alreadyFetchedPlan = info.GetBoolean("_alreadyFetchedPlan")

			_proveedor = DirectCast(info.GetValue("_proveedor", GetType(ProveedorEntity)), ProveedorEntity)
			If Not _proveedor Is Nothing Then
				AddHandler _proveedor.AfterSave, AddressOf OnEntityAfterSave
			End If
			_proveedorReturnsNewIfNotFound = info.GetBoolean("_proveedorReturnsNewIfNotFound")
			_alwaysFetchProveedor = info.GetBoolean("_alwaysFetchProveedor")
			_alreadyFetchedProveedor = info.GetBoolean("_alreadyFetchedProveedor")
			' This runs only after every related member and flag is restored, so the base sees the
			' complete state.
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary>Performs the desync setup of a FK field change. Used by the property setters of the class for real and related entities. This method is generated into
		''' every generated entity class and has the same structure. Do not alter the method. If the entity doesn't have typedef'd references or self-references, the compare
		''' check is left out.</summary>
		''' <param name="fieldIndex">Index of the field which is being changed</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' Changing an FK field makes the cached related entity stale. The entity is detached
			' and its alreadyFetched flag cleared, so the next access loads the row for the new
			' key. Fields without a relation fall through to the base.
			Select Case CType(fieldIndex, ApunteFieldIndex)
				Case ApunteFieldIndex.IdapunteTipo
					' Passing (True, False) tells the related entity about the detach, but leaves
					' the FK fields alone, because the FK field is the one being written.
					DesetupSyncApunteTipo(True, False)
					_alreadyFetchedApunteTipo = False
				Case ApunteFieldIndex.IdentidadDestino
					DesetupSyncEntidadDestino(True, False)
					_alreadyFetchedEntidadDestino = False
				Case ApunteFieldIndex.IdentidadOrigen
					DesetupSyncEntidadOrigen(True, False)
					_alreadyFetchedEntidadOrigen = False
				Case ApunteFieldIndex.IdapunteEstatus
					DesetupSyncApunteEstatus(True, False)
					_alreadyFetchedApunteEstatus = False
				Case ApunteFieldIndex.Idempresa
					DesetupSyncEmpresa(True, False)
					_alreadyFetchedEmpresa = False
				Case ApunteFieldIndex.Idcliente
					DesetupSyncCliente(True, False)
					_alreadyFetchedCliente = False
				Case ApunteFieldIndex.Idproveedor
					DesetupSyncProveedor(True, False)
					_alreadyFetchedProveedor = False
				Case ApunteFieldIndex.Idplan
					DesetupSyncPlan(True, False)
					_alreadyFetchedPlan = False
				Case ApunteFieldIndex.IdImpExt
					DesetupSyncImportacion(True, False)
					_alreadyFetchedImportacion = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Returns the InheritanceInfoProvider singleton instance, the singleton instance of the provider which holds information about inheritance hierarchies</summary>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Post-processing XML data get's called after the fields in the XML file have been read</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, a relation counts as fetched exactly when its entity was present
			' in the XML. Absent relations load lazily on first access.
			_alreadyFetchedApunteEstatus = (_apunteEstatus IsNot Nothing)
			_alreadyFetchedApunteTipo = (_apunteTipo IsNot Nothing)
			_alreadyFetchedCliente = (_cliente IsNot Nothing)
			_alreadyFetchedEmpresa = (_empresa IsNot Nothing)
			_alreadyFetchedEntidadOrigen = (_entidadOrigen IsNot Nothing)
			_alreadyFetchedEntidadDestino = (_entidadDestino IsNot Nothing)
			_alreadyFetchedImportacion = (_importacion IsNot Nothing)
			_alreadyFetchedPlan = (_plan IsNot Nothing)
			_alreadyFetchedProveedor = (_proveedor IsNot Nothing)
		End Sub

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
		''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is maped on</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return ApunteEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
		''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is maped on</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' An unknown name returns an empty collection rather than failing. The PrefetchPath
			' properties take item (0) of the result, so their names must match a Case here.
			Dim toReturn As RelationCollection = New RelationCollection()
			Select Case fieldName
				Case "ApunteEstatus"
					toReturn.Add(Relations.ApunteEstatusEntityUsingIdapunteEstatus)
				Case "ApunteTipo"
					toReturn.Add(Relations.ApunteTipoEntityUsingIdapunteTipo)
				Case "Cliente"
					toReturn.Add(Relations.ClienteEntityUsingIdcliente)
				Case "Empresa"
					toReturn.Add(Relations.EmpresaEntityUsingIdempresa)
				Case "EntidadOrigen"
					toReturn.Add(Relations.EntidadEntityUsingIdentidadOrigen)
				Case "EntidadDestino"
					toReturn.Add(Relations.EntidadEntityUsingIdentidadDestino)
				Case "Importacion"
					toReturn.Add(Relations.ImportacionEntityUsingIdImpExt)
				Case "Plan"
					toReturn.Add(Relations.PlanEntityUsingIdplan)
				Case "Proveedor"
					toReturn.Add(Relations.ProveedorEntityUsingIdproveedor)
				Case Else
			End Select
			return toReturn
		End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' A related entity is written only when this entity is not marked for deletion.
			' Otherwise Nothing is stored under the same key, so the reading constructor still
			' finds every key it asks for. The three flags are written in both cases.
			Dim relatedEntityValue As IEntity = Nothing
			relatedEntityValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntityValue = _apunteEstatus
			End If
			info.AddValue("_apunteEstatus", relatedEntityValue)
			info.AddValue("_apunteEstatusReturnsNewIfNotFound", _apunteEstatusReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchApunteEstatus", _alwaysFetchApunteEstatus)
			info.AddValue("_alreadyFetchedApunteEstatus", _alreadyFetchedApunteEstatus)
			relatedEntityValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntityValue = _apunteTipo
			End If
			info.AddValue("_apunteTipo", relatedEntityValue)
			info.AddValue("_apunteTipoReturnsNewIfNotFound", _apunteTipoReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchApunteTipo", _alwaysFetchApunteTipo)
			info.AddValue("_alreadyFetchedApunteTipo", _alreadyFetchedApunteTipo)
			relatedEntityValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntityValue = _cliente
			End If
			info.AddValue("_cliente", relatedEntityValue)
			info.AddValue("_clienteReturnsNewIfNotFound", _clienteReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchCliente", _alwaysFetchCliente)
			info.AddValue("_alreadyFetchedCliente", _alreadyFetchedCliente)
			relatedEntityValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntityValue = _empresa
			End If
			info.AddValue("_empresa", relatedEntityValue)
			info.AddValue("_empresaReturnsNewIfNotFound", _empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", _alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", _alreadyFetchedEmpresa)
			relatedEntityValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntityValue = _entidadOrigen
			End If
			info.AddValue("_entidadOrigen", relatedEntityValue)
			info.AddValue("_entidadOrigenReturnsNewIfNotFound", _entidadOrigenReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEntidadOrigen", _alwaysFetchEntidadOrigen)
			info.AddValue("_alreadyFetchedEntidadOrigen", _alreadyFetchedEntidadOrigen)
			relatedEntityValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntityValue = _entidadDestino
			End If
			info.AddValue("_entidadDestino", relatedEntityValue)
			info.AddValue("_entidadDestinoReturnsNewIfNotFound", _entidadDestinoReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEntidadDestino", _alwaysFetchEntidadDestino)
			info.AddValue("_alreadyFetchedEntidadDestino", _alreadyFetchedEntidadDestino)
			relatedEntityValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntityValue = _importacion
			End If
			info.AddValue("_importacion", relatedEntityValue)
			info.AddValue("_importacionReturnsNewIfNotFound", _importacionReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchImportacion", _alwaysFetchImportacion)
			info.AddValue("_alreadyFetchedImportacion", _alreadyFetchedImportacion)
			relatedEntityValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntityValue = _plan
			End If
			info.AddValue("_plan", relatedEntityValue)
			info.AddValue("_planReturnsNewIfNotFound", _planReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchPlan", _alwaysFetchPlan)
			info.AddValue("_alreadyFetchedPlan", _alreadyFetchedPlan)
			relatedEntityValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntityValue = _proveedor
			End If
			info.AddValue("_proveedor", relatedEntityValue)
			info.AddValue("_proveedorReturnsNewIfNotFound", _proveedorReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchProveedor", _alwaysFetchProveedor)
			info.AddValue("_alreadyFetchedProveedor", _alreadyFetchedProveedor)
			' SerializationInfo is keyed by name, so the order of AddValue calls need not match
			' the order of reads in the deserialization constructor.
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			' The flag is set before the assignment so a later read returns the supplied entity
			' instead of querying again. Passing Nothing marks the relation as fetched and empty.
			' A value of the wrong entity type makes CType throw InvalidCastException.
			Select Case propertyName
				Case "ApunteEstatus"
					_alreadyFetchedApunteEstatus = True
					Me.ApunteEstatus = CType(entity, ApunteEstatusEntity)
				Case "ApunteTipo"
					_alreadyFetchedApunteTipo = True
					Me.ApunteTipo = CType(entity, ApunteTipoEntity)
				Case "Cliente"
					_alreadyFetchedCliente = True
					Me.Cliente = CType(entity, ClienteEntity)
				Case "Empresa"
					_alreadyFetchedEmpresa = True
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "EntidadOrigen"
					_alreadyFetchedEntidadOrigen = True
					Me.EntidadOrigen = CType(entity, EntidadEntity)
				Case "EntidadDestino"
					_alreadyFetchedEntidadDestino = True
					Me.EntidadDestino = CType(entity, EntidadEntity)
				Case "Importacion"
					_alreadyFetchedImportacion = True
					Me.Importacion = CType(entity, ImportacionEntity)
				Case "Plan"
					_alreadyFetchedPlan = True
					Me.Plan = CType(entity, PlanEntity)
				Case "Proveedor"
					_alreadyFetchedProveedor = True
					Me.Proveedor = CType(entity, ProveedorEntity)
			End Select
		End Sub

		''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' Each name maps to the SetupSync method of the member with that name. An unknown name
			' is ignored without error.
			Select Case fieldName
				Case "ApunteEstatus"
					SetupSyncApunteEstatus(relatedEntity)
				Case "ApunteTipo"
					SetupSyncApunteTipo(relatedEntity)
				Case "Cliente"
					SetupSyncCliente(relatedEntity)
				Case "Empresa"
					SetupSyncEmpresa(relatedEntity)
				Case "EntidadOrigen"
					SetupSyncEntidadOrigen(relatedEntity)
				Case "EntidadDestino"
					SetupSyncEntidadDestino(relatedEntity)
				Case "Importacion"
					SetupSyncImportacion(relatedEntity)
				Case "Plan"
					SetupSyncPlan(relatedEntity)
				Case "Proveedor"
					SetupSyncProveedor(relatedEntity)
			End Select
		End Sub

		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity. Reverses the actions taken by SetRelatedEntity()</summary>
		''' <param name="relatedEntity">Instance to unset as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			' The related entity is not signalled here, because the request came from that side.
			' The FK fields are reset.
			Select Case fieldName
				Case "ApunteEstatus"
					DesetupSyncApunteEstatus(False, True)
				Case "ApunteTipo"
					DesetupSyncApunteTipo(False, True)
				Case "Cliente"
					DesetupSyncCliente(False, True)
				Case "Empresa"
					DesetupSyncEmpresa(False, True)
				Case "EntidadOrigen"
					DesetupSyncEntidadOrigen(False, True)
				Case "EntidadDestino"
					DesetupSyncEntidadDestino(False, True)
				Case "Importacion"
					DesetupSyncImportacion(False, True)
				Case "Plan"
					DesetupSyncPlan(False, True)
				Case "Proveedor"
					DesetupSyncProveedor(False, True)
			End Select
		End Sub

		''' <summary>Gets a collection of related entities referenced by this entity which this entity depends on (this entity is the FK side of their PK fields).</summary>
		''' <returns>List with IEntity instance</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' Only related entities currently held are listed. A relation never read or assigned
			' is left out even when its FK field has a value.
			Dim toReturn As New List(Of IEntity)()
			If Not _apunteEstatus Is Nothing Then
				toReturn.Add(_apunteEstatus)
			End If
			If Not _apunteTipo Is Nothing Then
				toReturn.Add(_apunteTipo)
			End If
			If Not _cliente Is Nothing Then
				toReturn.Add(_cliente)
			End If
			If Not _empresa Is Nothing Then
				toReturn.Add(_empresa)
			End If
			If Not _entidadOrigen Is Nothing Then
				toReturn.Add(_entidadOrigen)
			End If
			If Not _entidadDestino Is Nothing Then
				toReturn.Add(_entidadDestino)
			End If
			If Not _importacion Is Nothing Then
				toReturn.Add(_importacion)
			End If
			If Not _plan Is Nothing Then
				toReturn.Add(_plan)
			End If
			If Not _proveedor Is Nothing Then
				toReturn.Add(_proveedor)
			End If
			Return toReturn
		End Function

		''' <summary>Gets a collection of related entities referenced by this entity which depend on this entity (this entity is the PK side of their FK fields).</summary>
		''' <returns>List with IEntity instance</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' This list is empty because every relation of this entity is n:1, with this entity on
			' the FK side.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a List of all entity collections stored as member variables in this entity.</summary>
		''' <returns>List with IEntityCollection instance</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' This list is empty because this entity holds no 1:n collections.
			Dim toReturn As New List(Of IEntityCollection)()
			Return toReturn
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idapunte">PK value for Apunte which data should be fetched into this Apunte object</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idapunte As Integer) As Boolean
			' All overloads end in Fetch. A context of Nothing means the fetched entity is not
			' added to any context.
			Return FetchUsingPK(idapunte, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idapunte">PK value for Apunte which data should be fetched into this Apunte object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idapunte As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idapunte, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idapunte">PK value for Apunte which data should be fetched into this Apunte object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idapunte As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idapunte, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idapunte">PK value for Apunte which data should be fetched into this Apunte object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful.</param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idapunte As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idapunte, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches the Entity from the persistent storage.</summary>
		''' <returns>true if Refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' The current Idapunte value is used. If the PK was changed in memory, the row for the
			' new value is loaded.
			Return Fetch(Me.Idapunte, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Returns true if the original value for the field with the fieldIndex passed in, read from the persistent storage was NULL, false otherwise.</summary>
		''' <param name="fieldIndex">Index of the field to test if that field was NULL in the persistent storage</param>
		''' <returns>true if the field with the passed in index was NULL in the persistent storage, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ApunteFieldIndex) As Boolean
			' This checks IsNull on the field itself, whereas TestCurrentFieldValueForNull checks
			' the current value, which can differ after an in-memory change.
			Return MyBase.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Returns true if the current value for the field with the fieldIndex passed in represents null/not defined, false otherwise.</summary>
		''' <param name="fieldIndex">Index of the field to test if its currentvalue is null/undefined</param>
		''' <returns>true if the field's value isn't defined yet, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ApunteFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
		''' <returns>A list of all the EntityRelation objects the type of this instance has. Hierarchy relations are excluded.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New ApunteRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves the related entity of type 'ApunteEstatusEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'ApunteEstatusEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleApunteEstatus() As ApunteEstatusEntity
			Return GetSingleApunteEstatus(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ApunteEstatusEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'ApunteEstatusEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleApunteEstatus(ByVal forceFetch As Boolean) As ApunteEstatusEntity
			' A lookup runs only when the relation is not yet fetched, when forceFetch is passed,
			' or when AlwaysFetchApunteEstatus is set. It never runs while serializing,
			' deserializing or in design mode. In those states the cached member is returned as it
			' is, which may be Nothing. All nine GetSingle methods follow these rules.
			If (Not _alreadyFetchedApunteEstatus Or forceFetch Or _alwaysFetchApunteEstatus) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' CheckIfLazyLoadingShouldOccur can veto the query. In that case fetchResult stays
				' False and the not-found rules below apply without any database access.
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.ApunteEstatusEntityUsingIdapunteEstatus)
				Dim newEntity As ApunteEstatusEntity = New ApunteEstatusEntity()
				' The probe entity joins this entity's transaction so the lookup reads inside it.
				' It is removed again below when nothing was found, so only entities that were
				' actually loaded stay enrolled.
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If performLazyLoading Then
					' IdapunteTipo, IdapunteEstatus, Idempresa and IdentidadDestino are
					' non-nullable, so their value is passed unchanged.
					fetchResult = newEntity.FetchUsingPK(Me.IdapunteEstatus)
				End If
				If fetchResult Then
					' With an active context, the context's instance for the same row replaces the
					' freshly fetched one. Within that context one row then maps to one object.
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), ApunteEstatusEntity)
					End If
					Me.ApunteEstatus = newEntity
				Else
					' Worked cases under the default ReturnsNewIfNotFound True. If lazy loading
					' runs and no row matches, ApunteEstatus becomes an empty new entity rather
					' than Nothing. If lazy loading was vetoed and a member is already set, that
					' member is kept unchanged. If it was vetoed and the member is Nothing, an
					' empty new entity is assigned.
					If _apunteEstatusReturnsNewIfNotFound Then
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _apunteEstatus Is Nothing) Then
							Me.ApunteEstatus = newEntity
						End If
					Else
						' With ReturnsNewIfNotFound False, any failed or vetoed lookup clears the
						' member, even one that was assigned earlier.
						Me.ApunteEstatus = Nothing
					End If
				End If
				' This stores the real outcome rather than True. A failed lookup is therefore
				' retried on the next access instead of being cached, and an empty placeholder
				' entity never counts as fetched.
				_alreadyFetchedApunteEstatus = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			' On success this is newEntity or the context's instance for the same row.
			Return _apunteEstatus
		End Function

		''' <summary>Retrieves the related entity of type 'ApunteTipoEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'ApunteTipoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleApunteTipo() As ApunteTipoEntity
			Return GetSingleApunteTipo(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ApunteTipoEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'ApunteTipoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleApunteTipo(ByVal forceFetch As Boolean) As ApunteTipoEntity
			' Same rules as GetSingleApunteEstatus. IdapunteTipo is non-nullable.
			If (Not _alreadyFetchedApunteTipo Or forceFetch Or _alwaysFetchApunteTipo) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.ApunteTipoEntityUsingIdapunteTipo)
				Dim newEntity As ApunteTipoEntity = New ApunteTipoEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.IdapunteTipo)
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), ApunteTipoEntity)
					End If
					Me.ApunteTipo = newEntity
				Else
					If _apunteTipoReturnsNewIfNotFound Then
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _apunteTipo Is Nothing) Then
							Me.ApunteTipo = newEntity
						End If
					Else
						Me.ApunteTipo = Nothing
					End If
				End If
				_alreadyFetchedApunteTipo = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _apunteTipo
		End Function

		''' <summary>Retrieves the related entity of type 'ClienteEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'ClienteEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleCliente() As ClienteEntity
			Return GetSingleCliente(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ClienteEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'ClienteEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleCliente(ByVal forceFetch As Boolean) As ClienteEntity
			If (Not _alreadyFetchedCliente Or forceFetch Or _alwaysFetchCliente) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.ClienteEntityUsingIdcliente)
				Dim newEntity As ClienteEntity = New ClienteEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If performLazyLoading Then
					' Idcliente is nullable. When it has no value, GetValueOrDefault passes 0, so
					' a lookup of key 0 is made. If no row has key 0, Cliente becomes an empty
					' ClienteEntity under the default ReturnsNewIfNotFound True, and
					' _alreadyFetchedCliente stays False, so the next access queries again.
					fetchResult = newEntity.FetchUsingPK(Me.Idcliente.GetValueOrDefault())
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), ClienteEntity)
					End If
					Me.Cliente = newEntity
				Else
					If _clienteReturnsNewIfNotFound Then
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _cliente Is Nothing) Then
							Me.Cliente = newEntity
						End If
					Else
						Me.Cliente = Nothing
					End If
				End If
				_alreadyFetchedCliente = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _cliente
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
			' Same rules as GetSingleApunteEstatus. Idempresa is non-nullable.
			If (Not _alreadyFetchedEmpresa Or forceFetch Or _alwaysFetchEmpresa) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.EmpresaEntityUsingIdempresa)
				Dim newEntity As EmpresaEntity = New EmpresaEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.Idempresa)
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), EmpresaEntity)
					End If
					Me.Empresa = newEntity
				Else
					If _empresaReturnsNewIfNotFound Then
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _empresa Is Nothing) Then
							Me.Empresa = newEntity
						End If
					Else
						Me.Empresa = Nothing
					End If
				End If
				_alreadyFetchedEmpresa = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _empresa
		End Function

		''' <summary>Retrieves the related entity of type 'EntidadEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'EntidadEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEntidadOrigen() As EntidadEntity
			Return GetSingleEntidadOrigen(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EntidadEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'EntidadEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEntidadOrigen(ByVal forceFetch As Boolean) As EntidadEntity
			If (Not _alreadyFetchedEntidadOrigen Or forceFetch Or _alwaysFetchEntidadOrigen) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.EntidadEntityUsingIdentidadOrigen)
				Dim newEntity As EntidadEntity = New EntidadEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If performLazyLoading Then
					' IdentidadOrigen is nullable. With no value, key 0 is looked up, with the
					' same outcome as described for Cliente.
					fetchResult = newEntity.FetchUsingPK(Me.IdentidadOrigen.GetValueOrDefault())
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), EntidadEntity)
					End If
					Me.EntidadOrigen = newEntity
				Else
					If _entidadOrigenReturnsNewIfNotFound Then
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _entidadOrigen Is Nothing) Then
							Me.EntidadOrigen = newEntity
						End If
					Else
						Me.EntidadOrigen = Nothing
					End If
				End If
				_alreadyFetchedEntidadOrigen = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _entidadOrigen
		End Function

		''' <summary>Retrieves the related entity of type 'EntidadEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'EntidadEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEntidadDestino() As EntidadEntity
			Return GetSingleEntidadDestino(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EntidadEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'EntidadEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEntidadDestino(ByVal forceFetch As Boolean) As EntidadEntity
			' Same rules as GetSingleApunteEstatus. IdentidadDestino is non-nullable.
			If (Not _alreadyFetchedEntidadDestino Or forceFetch Or _alwaysFetchEntidadDestino) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.EntidadEntityUsingIdentidadDestino)
				Dim newEntity As EntidadEntity = New EntidadEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.IdentidadDestino)
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), EntidadEntity)
					End If
					Me.EntidadDestino = newEntity
				Else
					If _entidadDestinoReturnsNewIfNotFound Then
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _entidadDestino Is Nothing) Then
							Me.EntidadDestino = newEntity
						End If
					Else
						Me.EntidadDestino = Nothing
					End If
				End If
				_alreadyFetchedEntidadDestino = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _entidadDestino
		End Function

		''' <summary>Retrieves the related entity of type 'ImportacionEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'ImportacionEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleImportacion() As ImportacionEntity
			Return GetSingleImportacion(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ImportacionEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'ImportacionEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleImportacion(ByVal forceFetch As Boolean) As ImportacionEntity
			If (Not _alreadyFetchedImportacion Or forceFetch Or _alwaysFetchImportacion) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.ImportacionEntityUsingIdImpExt)
				Dim newEntity As ImportacionEntity = New ImportacionEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If performLazyLoading Then
					' IdImpExt is nullable. With no value, key 0 is looked up, and a missing row
					' gives an empty ImportacionEntity by default.
					fetchResult = newEntity.FetchUsingPK(Me.IdImpExt.GetValueOrDefault())
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), ImportacionEntity)
					End If
					Me.Importacion = newEntity
				Else
					If _importacionReturnsNewIfNotFound Then
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _importacion Is Nothing) Then
							Me.Importacion = newEntity
						End If
					Else
						Me.Importacion = Nothing
					End If
				End If
				_alreadyFetchedImportacion = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _importacion
		End Function

		''' <summary>Retrieves the related entity of type 'PlanEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'PlanEntity' which is related to this entity.</returns>
		Public Overridable Function GetSinglePlan() As PlanEntity
			Return GetSinglePlan(False)
		End Function

		''' <summary>Retrieves the related entity of type 'PlanEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'PlanEntity' which is related to this entity.</returns>
		Public Overridable Function GetSinglePlan(ByVal forceFetch As Boolean) As PlanEntity
			If (Not _alreadyFetchedPlan Or forceFetch Or _alwaysFetchPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.PlanEntityUsingIdplan)
				Dim newEntity As PlanEntity = New PlanEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If performLazyLoading Then
					' Idplan is nullable. With no value, key 0 is looked up, and a missing row
					' gives an empty PlanEntity by default.
					fetchResult = newEntity.FetchUsingPK(Me.Idplan.GetValueOrDefault())
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), PlanEntity)
					End If
					Me.Plan = newEntity
				Else
					If _planReturnsNewIfNotFound Then
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _plan Is Nothing) Then
							Me.Plan = newEntity
						End If
					Else
						Me.Plan = Nothing
					End If
				End If
				_alreadyFetchedPlan = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _plan
		End Function

		''' <summary>Retrieves the related entity of type 'ProveedorEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'ProveedorEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleProveedor() As ProveedorEntity
			Return GetSingleProveedor(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ProveedorEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'ProveedorEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleProveedor(ByVal forceFetch As Boolean) As ProveedorEntity
			If (Not _alreadyFetchedProveedor Or forceFetch Or _alwaysFetchProveedor) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.ProveedorEntityUsingIdproveedor)
				Dim newEntity As ProveedorEntity = New ProveedorEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If performLazyLoading Then
					' Idproveedor is nullable. With no value, key 0 is looked up, and a missing
					' row gives an empty ProveedorEntity by default.
					fetchResult = newEntity.FetchUsingPK(Me.Idproveedor.GetValueOrDefault())
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), ProveedorEntity)
					End If
					Me.Proveedor = newEntity
				Else
					If _proveedorReturnsNewIfNotFound Then
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _proveedor Is Nothing) Then
							Me.Proveedor = newEntity
						End If
					Else
						Me.Proveedor = Nothing
					End If
				End If
				_alreadyFetchedProveedor = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _proveedor
		End Function

		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' Only related entities already held follow this entity into its active context. Ones
			' loaded later go through ActiveContext.Get in the GetSingle methods instead.
			If Not _apunteEstatus Is Nothing Then
				_apunteEstatus.ActiveContext = MyBase.ActiveContext
			End If
			If Not _apunteTipo Is Nothing Then
				_apunteTipo.ActiveContext = MyBase.ActiveContext
			End If
			If Not _cliente Is Nothing Then
				_cliente.ActiveContext = MyBase.ActiveContext
			End If
			If Not _empresa Is Nothing Then
				_empresa.ActiveContext = MyBase.ActiveContext
			End If
			If Not _entidadOrigen Is Nothing Then
				_entidadOrigen.ActiveContext = MyBase.ActiveContext
			End If
			If Not _entidadDestino Is Nothing Then
				_entidadDestino.ActiveContext = MyBase.ActiveContext
			End If
			If Not _importacion Is Nothing Then
				_importacion.ActiveContext = MyBase.ActiveContext
			End If
			If Not _plan Is Nothing Then
				_plan.ActiveContext = MyBase.ActiveContext
			End If
			If Not _proveedor Is Nothing Then
				_proveedor.ActiveContext = MyBase.ActiveContext
			End If
		End Sub

		''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			' MyBase.Transaction is passed as it is, so the insert takes part in whatever
			' transaction this entity is enrolled in.
			Dim dao As ApunteDAO = CType(CreateDAOInstance(), ApunteDAO)
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ApunteDAO = CType(CreateDAOInstance(), ApunteDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <param name="updateRestriction">Predicate expression, meant for concurrency checks in an Update query</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			' The DAO result is returned unchanged. False means the update was not applied, for
			' instance when updateRestriction did not match.
			Dim dao As ApunteDAO = CType(CreateDAOInstance(), ApunteDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			' IsNew True marks the entity for insertion rather than update on save.
			OnInitializing()
			MyBase.Fields = CreateFields()
			MyBase.IsNew = True
			MyBase.Validator = validatorToUse
			InitClassMembers()
			OnInitialized()
		End Sub

		''' <summary>Creates entity fields object for this entity. Used in constructor to setup this entity in a polymorphic scenario.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ApunteEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			' Transactions created for this entity use the project's own Transaction class.
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types which aren't of type nullable(of T)</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored by name. The name is the field name mapped onto the relation for that particular data element.</summary>
		''' <returns>Dictionary with per name the related referenced data element, which can be an entity collection or an entity or null</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			' All nine keys are always present, with Nothing for relations not held, so callers
			' can index by name without checking.
			Dim toReturn As New Dictionary(Of String, Object)()
			toReturn.Add("ApunteEstatus", _apunteEstatus)
			toReturn.Add("ApunteTipo", _apunteTipo)
			toReturn.Add("Cliente", _cliente)
			toReturn.Add("Empresa", _empresa)
			toReturn.Add("EntidadOrigen", _entidadOrigen)
			toReturn.Add("EntidadDestino", _entidadDestino)
			toReturn.Add("Importacion", _importacion)
			toReturn.Add("Plan", _plan)
			toReturn.Add("Proveedor", _proveedor)
			Return toReturn
		End Function

		''' <summary>Initializes the the entity and fetches the data related to the entity in this entity.</summary>
		''' <param name="idapunte">PK value for Apunte which data should be fetched into this Apunte object</param>
		''' <param name="validator">The validator object for this ApunteEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(ByVal idapunte As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			' Here InitClassMembers runs before CreateFields, while InitClassEmpty uses the
			' opposite order. Both paths end with reset members and fresh fields before
			' OnInitialized.
			OnInitializing()
			MyBase.Validator = validator
			InitClassMembers()
			MyBase.Fields = CreateFields()
			' The fetch result decides IsNew. A found row makes this an existing entity. A missing
			' row leaves it new, and that is the only signal of a missing row a constructor caller
			' gets.
			Dim wasSuccesful As Boolean = Fetch(idapunte, prefetchPathToUse, Nothing, Nothing)
			MyBase.IsNew = Not wasSuccesful
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' Every relation starts unloaded, with AlwaysFetch False and ReturnsNewIfNotFound
			' True. A first access to a relation with no matching row therefore yields an empty
			' entity, not Nothing.
			_apunteEstatus = Nothing
			_apunteEstatusReturnsNewIfNotFound = True
			_alwaysFetchApunteEstatus = False
			_alreadyFetchedApunteEstatus = False
			_apunteTipo = Nothing
			_apunteTipoReturnsNewIfNotFound = True
			_alwaysFetchApunteTipo = False
			_alreadyFetchedApunteTipo = False
			_cliente = Nothing
			_clienteReturnsNewIfNotFound = True
			_alwaysFetchCliente = False
			_alreadyFetchedCliente = False
			_empresa = Nothing
			_empresaReturnsNewIfNotFound = True
			_alwaysFetchEmpresa = False
			_alreadyFetchedEmpresa = False
			_entidadOrigen = Nothing
			_entidadOrigenReturnsNewIfNotFound = True
			_alwaysFetchEntidadOrigen = False
			_alreadyFetchedEntidadOrigen = False
			_entidadDestino = Nothing
			_entidadDestinoReturnsNewIfNotFound = True
			_alwaysFetchEntidadDestino = False
			_alreadyFetchedEntidadDestino = False
			_importacion = Nothing
			_importacionReturnsNewIfNotFound = True
			_alwaysFetchImportacion = False
			_alreadyFetchedImportacion = False
			_plan = Nothing
			_planReturnsNewIfNotFound = True
			_alwaysFetchPlan = False
			_alreadyFetchedPlan = False
			_proveedor = Nothing
			_proveedorReturnsNewIfNotFound = True
			_alwaysFetchProveedor = False
			_alreadyFetchedProveedor = False
			' Dependency injection runs after the defaults above, so injected values are not
			' overwritten by them.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

#Region "Custom Property Hashtable Setup"
		''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' There is one entry per field, keyed by the field name. The inner dictionaries start
			' empty, and the type-level dictionary has no entries. A new field needs its own entry
			' here.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idapunte", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdapunteTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdentidadDestino", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdentidadOrigen", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdapunteEstatus", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idcliente", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idproveedor", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idplan", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("ConceptoApunte", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("SaldoApunte", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FacturaApunte", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FechaApunte", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasApunte", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NroVezPlanApunte", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsCambiarSaldoApunte", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FechaFacturaApunte", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdImpExt", fieldHashtable)
		End Sub
#End Region

		''' <summary> Removes the sync logic for member _apunteEstatus</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncApunteEstatus(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' The base receives the handler, the relation, the back-reference name "Apunte" and
			' the FK field index. It signals the related side only if signalRelatedEntity is set,
			' and resets IdapunteEstatus only if resetFKFields is set. The member is cleared
			' afterwards in every case.
			MyBase.PerformDesetupSyncRelatedEntity(_apunteEstatus, AddressOf OnApunteEstatusPropertyChanged, "ApunteEstatus", Relations.ApunteEstatusEntityUsingIdapunteEstatus, True, signalRelatedEntity, "Apunte", resetFKFields, New Integer() {CInt(ApunteFieldIndex.IdapunteEstatus)})
			_apunteEstatus = Nothing
		End Sub

		''' <summary> setups the sync logic for member _apunteEstatus</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncApunteEstatus(ByVal relatedEntity As IEntity)
			' This is a reference comparison. Assigning the instance already held does nothing:
			' there is no detach, no FK reset and no rewiring.
			If Not _apunteEstatus Is relatedEntity Then
				' The old member is detached, with its FK field reset, before the new one is
				' stored. The base then wires the new one and receives
				' _alreadyFetchedApunteEstatus. That is why SetRelatedEntityProperty sets the flag
				' before assigning.
				DesetupSyncApunteEstatus(True, True)
				_apunteEstatus = CType(relatedEntity, ApunteEstatusEntity)
				MyBase.PerformSetupSyncRelatedEntity(_apunteEstatus, AddressOf OnApunteEstatusPropertyChanged, "ApunteEstatus", Relations.ApunteEstatusEntityUsingIdapunteEstatus, True, _alreadyFetchedApunteEstatus, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		Private Sub OnApunteEstatusPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Removes the sync logic for member _apunteTipo</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncApunteTipo(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(_apunteTipo, AddressOf OnApunteTipoPropertyChanged, "ApunteTipo", Relations.ApunteTipoEntityUsingIdapunteTipo, True, signalRelatedEntity, "Apunte", resetFKFields, New Integer() {CInt(ApunteFieldIndex.IdapunteTipo)})
			_apunteTipo = Nothing
		End Sub

		''' <summary> setups the sync logic for member _apunteTipo</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncApunteTipo(ByVal relatedEntity As IEntity)
			If Not _apunteTipo Is relatedEntity Then
				DesetupSyncApunteTipo(True, True)
				_apunteTipo = CType(relatedEntity, ApunteTipoEntity)
				MyBase.PerformSetupSyncRelatedEntity(_apunteTipo, AddressOf OnApunteTipoPropertyChanged, "ApunteTipo", Relations.ApunteTipoEntityUsingIdapunteTipo, True, _alreadyFetchedApunteTipo, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		Private Sub OnApunteTipoPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Removes the sync logic for member _cliente</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncCliente(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(_cliente, AddressOf OnClientePropertyChanged, "Cliente", Relations.ClienteEntityUsingIdcliente, True, signalRelatedEntity, "Apunte", resetFKFields, New Integer() {CInt(ApunteFieldIndex.Idcliente)})
			_cliente = Nothing
		End Sub

		''' <summary> setups the sync logic for member _cliente</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncCliente(ByVal relatedEntity As IEntity)
			If Not _cliente Is relatedEntity Then
				DesetupSyncCliente(True, True)
				_cliente = CType(relatedEntity, ClienteEntity)
				MyBase.PerformSetupSyncRelatedEntity(_cliente, AddressOf OnClientePropertyChanged, "Cliente", Relations.ClienteEntityUsingIdcliente, True, _alreadyFetchedCliente, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		Private Sub OnClientePropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(_empresa, AddressOf OnEmpresaPropertyChanged, "Empresa", Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "Apunte", resetFKFields, New Integer() {CInt(ApunteFieldIndex.Idempresa)})
			_empresa = Nothing
		End Sub

		''' <summary> setups the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			If Not _empresa Is relatedEntity Then
				DesetupSyncEmpresa(True, True)
				_empresa = CType(relatedEntity, EmpresaEntity)
				MyBase.PerformSetupSyncRelatedEntity(_empresa, AddressOf OnEmpresaPropertyChanged, "Empresa", Relations.EmpresaEntityUsingIdempresa, True, _alreadyFetchedEmpresa, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		Private Sub OnEmpresaPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Removes the sync logic for member _entidadOrigen</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEntidadOrigen(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' Both origin and destination point at EntidadEntity, so the origin side uses the
			' separate back-reference name "Apunte_" while the destination uses "Apunte". The name
			' must match the one in the EntidadOrigen setter, or the two links to the same entity
			' type get mixed up.
			MyBase.PerformDesetupSyncRelatedEntity(_entidadOrigen, AddressOf OnEntidadOrigenPropertyChanged, "EntidadOrigen", Relations.EntidadEntityUsingIdentidadOrigen, True, signalRelatedEntity, "Apunte_", resetFKFields, New Integer() {CInt(ApunteFieldIndex.IdentidadOrigen)})
			_entidadOrigen = Nothing
		End Sub

		''' <summary> setups the sync logic for member _entidadOrigen</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEntidadOrigen(ByVal relatedEntity As IEntity)
			If Not _entidadOrigen Is relatedEntity Then
				DesetupSyncEntidadOrigen(True, True)
				_entidadOrigen = CType(relatedEntity, EntidadEntity)
				MyBase.PerformSetupSyncRelatedEntity(_entidadOrigen, AddressOf OnEntidadOrigenPropertyChanged, "EntidadOrigen", Relations.EntidadEntityUsingIdentidadOrigen, True, _alreadyFetchedEntidadOrigen, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		Private Sub OnEntidadOrigenPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Removes the sync logic for member _entidadDestino</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEntidadDestino(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(_entidadDestino, AddressOf OnEntidadDestinoPropertyChanged, "EntidadDestino", Relations.EntidadEntityUsingIdentidadDestino, True, signalRelatedEntity, "Apunte", resetFKFields, New Integer() {CInt(ApunteFieldIndex.IdentidadDestino)})
			_entidadDestino = Nothing
		End Sub

		''' <summary> setups the sync logic for member _entidadDestino</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEntidadDestino(ByVal relatedEntity As IEntity)
			If Not _entidadDestino Is relatedEntity Then
				DesetupSyncEntidadDestino(True, True)
				_entidadDestino = CType(relatedEntity, EntidadEntity)
				MyBase.PerformSetupSyncRelatedEntity(_entidadDestino, AddressOf OnEntidadDestinoPropertyChanged, "EntidadDestino", Relations.EntidadEntityUsingIdentidadDestino, True, _alreadyFetchedEntidadDestino, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		Private Sub OnEntidadDestinoPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Removes the sync logic for member _importacion</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncImportacion(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(_importacion, AddressOf OnImportacionPropertyChanged, "Importacion", Relations.ImportacionEntityUsingIdImpExt, True, signalRelatedEntity, "Apunte", resetFKFields, New Integer() {CInt(ApunteFieldIndex.IdImpExt)})
			_importacion = Nothing
		End Sub

		''' <summary> setups the sync logic for member _importacion</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncImportacion(ByVal relatedEntity As IEntity)
			If Not _importacion Is relatedEntity Then
				DesetupSyncImportacion(True, True)
				_importacion = CType(relatedEntity, ImportacionEntity)
				MyBase.PerformSetupSyncRelatedEntity(_importacion, AddressOf OnImportacionPropertyChanged, "Importacion", Relations.ImportacionEntityUsingIdImpExt, True, _alreadyFetchedImportacion, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		Private Sub OnImportacionPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Removes the sync logic for member _plan</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncPlan(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(_plan, AddressOf OnPlanPropertyChanged, "Plan", Relations.PlanEntityUsingIdplan, True, signalRelatedEntity, "Apunte", resetFKFields, New Integer() {CInt(ApunteFieldIndex.Idplan)})
			_plan = Nothing
		End Sub

		''' <summary> setups the sync logic for member _plan</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncPlan(ByVal relatedEntity As IEntity)
			If Not _plan Is relatedEntity Then
				DesetupSyncPlan(True, True)
				_plan = CType(relatedEntity, PlanEntity)
				MyBase.PerformSetupSyncRelatedEntity(_plan, AddressOf OnPlanPropertyChanged, "Plan", Relations.PlanEntityUsingIdplan, True, _alreadyFetchedPlan, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		Private Sub OnPlanPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Removes the sync logic for member _proveedor</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncProveedor(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(_proveedor, AddressOf OnProveedorPropertyChanged, "Proveedor", Relations.ProveedorEntityUsingIdproveedor, True, signalRelatedEntity, "Apunte", resetFKFields, New Integer() {CInt(ApunteFieldIndex.Idproveedor)})
			_proveedor = Nothing
		End Sub

		''' <summary> setups the sync logic for member _proveedor</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncProveedor(ByVal relatedEntity As IEntity)
			If Not _proveedor Is relatedEntity Then
				DesetupSyncProveedor(True, True)
				_proveedor = CType(relatedEntity, ProveedorEntity)
				MyBase.PerformSetupSyncRelatedEntity(_proveedor, AddressOf OnProveedorPropertyChanged, "Proveedor", Relations.ProveedorEntityUsingIdproveedor, True, _alreadyFetchedProveedor, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		Private Sub OnProveedorPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Fetches the entity from the persistent storage. Fetch simply reads the entity into an EntityFields object. </summary>
		''' <param name="idapunte">PK value for Apunte which data should be fetched into this Apunte object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful.</param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Private Function Fetch(ByVal idapunte As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			' OnFetch and OnFetchComplete bracket every fetch. Because of Finally, OnFetchComplete
			' runs even when the DAO throws, and the exception still propagates.
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' The key is written into the PK field before FetchExisting, so the DAO reads the
				' row for idapunte into this entity's fields.
				MyBase.Fields(CInt(ApunteFieldIndex.Idapunte)).ForcedCurrentValueWrite(idapunte)
				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged by the field state, not by a return value from the DAO. A
				' missing row leaves the state other than Fetched, and the method returns False.
				Return (MyBase.Fields.State = EntityState.Fetched)
			Finally
				OnFetchComplete()
			End Try
		End Function

		''' <summary> Creates the DAO instance for this type</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateApunteDAO()
		End Function

		''' <summary> Creates the entity factory for this type.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ApunteEntityFactory()
		End Function

#Region "Class Property Declarations"
		''' <summary> The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As ApunteRelations
			Get
				' A new ApunteRelations is built on each access. Hold it in a local variable when
				' it is used repeatedly.
				Return New ApunteRelations()
			End Get
		End Property

		''' <summary> The custom properties for this entity type.</summary>
		''' <remarks>The data returned should not be modified in any way.</remarks>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' The shared dictionary is returned directly, so a change made through it is seen
				' by every ApunteEntity.
				Return _customProperties
			End Get
		End Property
		''' <summary>Returns a prefetch path element which can be used during a fetch action for this entity.<br/>
		''' Entity(s) fetched: ApunteEstatus</summary>
		Public Shared ReadOnly Property PrefetchPathApunteEstatus() As IPrefetchPathElement
			Get
				' Item (0) relies on GetRelationsForField returning exactly one relation for
				' "ApunteEstatus". The same name is passed back to SetRelatedEntityProperty, so
				' all three places must agree.
				Return New PrefetchPathElement(New ApunteEstatusCollection(), CType(ApunteEntity.GetRelationsForField("ApunteEstatus")(0), IEntityRelation), CInt(EntityType.ApunteEntity), CInt(EntityType.ApunteEstatusEntity), 0, Nothing, Nothing, Nothing, "ApunteEstatus", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used during a fetch action for this entity.<br/>
		''' Entity(s) fetched: ApunteTipo</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipo() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New ApunteTipoCollection(), CType(ApunteEntity.GetRelationsForField("ApunteTipo")(0), IEntityRelation), CInt(EntityType.ApunteEntity), CInt(EntityType.ApunteTipoEntity), 0, Nothing, Nothing, Nothing, "ApunteTipo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used during a fetch action for this entity.<br/>
		''' Entity(s) fetched: Cliente</summary>
		Public Shared ReadOnly Property PrefetchPathCliente() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New ClienteCollection(), CType(ApunteEntity.GetRelationsForField("Cliente")(0), IEntityRelation), CInt(EntityType.ApunteEntity), CInt(EntityType.ClienteEntity), 0, Nothing, Nothing, Nothing, "Cliente", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used during a fetch action for this entity.<br/>
		''' Entity(s) fetched: Empresa</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New EmpresaCollection(), CType(ApunteEntity.GetRelationsForField("Empresa")(0), IEntityRelation), CInt(EntityType.ApunteEntity), CInt(EntityType.EmpresaEntity), 0, Nothing, Nothing, Nothing, "Empresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used during a fetch action for this entity.<br/>
		''' Entity(s) fetched: EntidadOrigen</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadOrigen() As IPrefetchPathElement
			Get
				' Origin and destination both use EntidadCollection and EntityType.EntidadEntity.
				' Only the relation and the name "EntidadOrigen" tell them apart.
				Return New PrefetchPathElement(New EntidadCollection(), CType(ApunteEntity.GetRelationsForField("EntidadOrigen")(0), IEntityRelation), CInt(EntityType.ApunteEntity), CInt(EntityType.EntidadEntity), 0, Nothing, Nothing, Nothing, "EntidadOrigen", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used during a fetch action for this entity.<br/>
		''' Entity(s) fetched: EntidadDestino</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadDestino() As IPrefetchPathElement
			Get
				' This is the destination counterpart of PrefetchPathEntidadOrigen. It differs
				' only in the relation and the name.
				Return New PrefetchPathElement(New EntidadCollection(), CType(ApunteEntity.GetRelationsForField("EntidadDestino")(0), IEntityRelation), CInt(EntityType.ApunteEntity), CInt(EntityType.EntidadEntity), 0, Nothing, Nothing, Nothing, "EntidadDestino", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used during a fetch action for this entity.<br/>
		''' Entity(s) fetched: Importacion</summary>
		Public Shared ReadOnly Property PrefetchPathImportacion() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New ImportacionCollection(), CType(ApunteEntity.GetRelationsForField("Importacion")(0), IEntityRelation), CInt(EntityType.ApunteEntity), CInt(EntityType.ImportacionEntity), 0, Nothing, Nothing, Nothing, "Importacion", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used during a fetch action for this entity.<br/>
		''' Entity(s) fetched: Plan</summary>
		Public Shared ReadOnly Property PrefetchPathPlan() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New PlanCollection(), CType(ApunteEntity.GetRelationsForField("Plan")(0), IEntityRelation), CInt(EntityType.ApunteEntity), CInt(EntityType.PlanEntity), 0, Nothing, Nothing, Nothing, "Plan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used during a fetch action for this entity.<br/>
		''' Entity(s) fetched: Proveedor</summary>
		Public Shared ReadOnly Property PrefetchPathProveedor() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New ProveedorCollection(), CType(ApunteEntity.GetRelationsForField("Proveedor")(0), IEntityRelation), CInt(EntityType.ApunteEntity), CInt(EntityType.ProveedorEntity), 0, Nothing, Nothing, Nothing, "Proveedor", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns the full name for this entity, which is important for the DAO to find back persistence info for this entity.</summary>
		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ApunteEntity"
			End Get
		End Property

		''' <summary>The custom properties for the type of this entity instance.</summary>
		''' <remarks>The data returned should not be modified in any way.</remarks>
		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				return ApunteEntity.CustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the field of this entity type. The data returned should not be modified in any way.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of the type of this entity instance. The data returned should not be modified in any way.</summary>
		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				return ApunteEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary> The Idapunte property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property Idapunte() As Integer
			Get
				' Non-nullable properties pass True to GetValue, while the Nullable(Of T) ones
				' pass False and can return Nothing. The CInt, CDbl, CDate, CBool and CStr
				' conversions here rely on the value returned for a NULL field fitting the
				' property type.
				Return CInt(GetValue((ApunteFieldIndex.Idapunte), True))
			End Get
			Set
				SetValue((ApunteFieldIndex.Idapunte), value, True)
			End Set
		End Property

		''' <summary> The IdapunteTipo property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property IdapunteTipo() As Integer
			Get
				Return CInt(GetValue((ApunteFieldIndex.IdapunteTipo), True))
			End Get
			Set
				' According to the summary of PerformDesyncSetupFKFieldChange, setting an FK
				' property like this one drops a cached ApunteTipo. The next ApunteTipo read then
				' loads the row for the new value.
				SetValue((ApunteFieldIndex.IdapunteTipo), value, True)
			End Set
		End Property

		''' <summary> The IdentidadDestino property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property IdentidadDestino() As Integer
			Get
				Return CInt(GetValue((ApunteFieldIndex.IdentidadDestino), True))
			End Get
			Set
				SetValue((ApunteFieldIndex.IdentidadDestino), value, True)
			End Set
		End Property

		''' <summary> The IdentidadOrigen property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property IdentidadOrigen() As System.Nullable(Of Integer)
			Get
				Return CType(GetValue((ApunteFieldIndex.IdentidadOrigen), False),System.Nullable(Of Integer))
			End Get
			Set
				SetValue((ApunteFieldIndex.IdentidadOrigen), value, True)
			End Set
		End Property

		''' <summary> The IdapunteEstatus property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property IdapunteEstatus() As Integer
			Get
				Return CInt(GetValue((ApunteFieldIndex.IdapunteEstatus), True))
			End Get
			Set
				SetValue((ApunteFieldIndex.IdapunteEstatus), value, True)
			End Set
		End Property

		''' <summary> The Idempresa property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property Idempresa() As Integer
			Get
				Return CInt(GetValue((ApunteFieldIndex.Idempresa), True))
			End Get
			Set
				SetValue((ApunteFieldIndex.Idempresa), value, True)
			End Set
		End Property

		''' <summary> The Idcliente property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property Idcliente() As System.Nullable(Of Integer)
			Get
				Return CType(GetValue((ApunteFieldIndex.Idcliente), False),System.Nullable(Of Integer))
			End Get
			Set
				SetValue((ApunteFieldIndex.Idcliente), value, True)
			End Set
		End Property

		''' <summary> The Idproveedor property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property Idproveedor() As System.Nullable(Of Integer)
			Get
				Return CType(GetValue((ApunteFieldIndex.Idproveedor), False),System.Nullable(Of Integer))
			End Get
			Set
				SetValue((ApunteFieldIndex.Idproveedor), value, True)
			End Set
		End Property

		''' <summary> The Idplan property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property Idplan() As System.Nullable(Of Integer)
			Get
				Return CType(GetValue((ApunteFieldIndex.Idplan), False),System.Nullable(Of Integer))
			End Get
			Set
				SetValue((ApunteFieldIndex.Idplan), value, True)
			End Set
		End Property

		''' <summary> The ConceptoApunte property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property ConceptoApunte() As String
			Get
				Return CStr(GetValue((ApunteFieldIndex.ConceptoApunte), True))
			End Get
			Set
				SetValue((ApunteFieldIndex.ConceptoApunte), value, True)
			End Set
		End Property

		''' <summary> The SaldoApunte property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property SaldoApunte() As Double
			Get
				Return CDbl(GetValue((ApunteFieldIndex.SaldoApunte), True))
			End Get
			Set
				SetValue((ApunteFieldIndex.SaldoApunte), value, True)
			End Set
		End Property

		''' <summary> The FacturaApunte property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property FacturaApunte() As String
			Get
				Return CStr(GetValue((ApunteFieldIndex.FacturaApunte), True))
			End Get
			Set
				SetValue((ApunteFieldIndex.FacturaApunte), value, True)
			End Set
		End Property

		''' <summary> The FechaApunte property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property FechaApunte() As Date
			Get
				Return CDate(GetValue((ApunteFieldIndex.FechaApunte), True))
			End Get
			Set
				SetValue((ApunteFieldIndex.FechaApunte), value, True)
			End Set
		End Property

		''' <summary> The NotasApunte property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property NotasApunte() As String
			Get
				Return CStr(GetValue((ApunteFieldIndex.NotasApunte), True))
			End Get
			Set
				SetValue((ApunteFieldIndex.NotasApunte), value, True)
			End Set
		End Property

		''' <summary> The NroVezPlanApunte property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property NroVezPlanApunte() As System.Nullable(Of Integer)
			Get
				Return CType(GetValue((ApunteFieldIndex.NroVezPlanApunte), False),System.Nullable(Of Integer))
			End Get
			Set
				SetValue((ApunteFieldIndex.NroVezPlanApunte), value, True)
			End Set
		End Property

		''' <summary> The EsCambiarSaldoApunte property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property EsCambiarSaldoApunte() As Boolean
			Get
				Return CBool(GetValue((ApunteFieldIndex.EsCambiarSaldoApunte), True))
			End Get
			Set
				SetValue((ApunteFieldIndex.EsCambiarSaldoApunte), value, True)
			End Set
		End Property

		''' <summary> The FechaFacturaApunte property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property FechaFacturaApunte() As System.Nullable(Of Date)
			Get
				Return CType(GetValue((ApunteFieldIndex.FechaFacturaApunte), False),System.Nullable(Of Date))
			End Get
			Set
				SetValue((ApunteFieldIndex.FechaFacturaApunte), value, True)
			End Set
		End Property

		''' <summary> The IdImpExt property of the Entity Apunte<br/><br/></summary>
		Public Overridable Property IdImpExt() As System.Nullable(Of Integer)
			Get
				Return CType(GetValue((ApunteFieldIndex.IdImpExt), False),System.Nullable(Of Integer))
			End Get
			Set
				SetValue((ApunteFieldIndex.IdImpExt), value, True)
			End Set
		End Property

		''' <summary> The ApunteEstatus property of the Entity Apunte<br/><br/></summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property ApunteEstatus() As ApunteEstatusEntity
			Get
				Return GetSingleApunteEstatus(False)
			End Get
			Set
				' During deserialization the member is wired directly. Otherwise this setter never
				' writes _apunteEstatus itself. It asks the related entity to set or unset the
				' link, using the back-reference name "Apunte".
				If (Me.IsDeserializing) Then
					SetupSyncApunteEstatus(value)
				Else
					' Assigning Nothing when no entity is held makes no call at all, so the
					' IdapunteEstatus field keeps its value.
					If (value Is Nothing) Then
						If Not _apunteEstatus Is Nothing Then
							_apunteEstatus.UnsetRelatedEntity(Me, "Apunte")
						End If
					Else
						' Assigning the instance already held makes no call.
						If Not _apunteEstatus Is value Then
							value.SetRelatedEntity(Me, "Apunte")
						End If
					End If
				End If
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchApunteEstatus() As Boolean
			Get
				Return _alwaysFetchApunteEstatus
			End Get
			Set
				' When True, every read of ApunteEstatus queries again and replaces the member
				' with the newly loaded instance.
				_alwaysFetchApunteEstatus = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedApunteEstatus() As Boolean
			Get
				Return _alreadyFetchedApunteEstatus
			End Get
			Set
				' Turning the flag from True to False drops the cached entity, so the next read
				' queries again. Setting it to True loads nothing; a later read then returns
				' whatever is cached, possibly Nothing.
				If _alreadyFetchedApunteEstatus AndAlso Not value Then
					Me.DesetupSyncApunteEstatus(True, False)
				End If
				_alreadyFetchedApunteEstatus = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property ApunteEstatusReturnsNewIfNotFound() As Boolean
			Get
				Return _apunteEstatusReturnsNewIfNotFound
			End Get
			Set
				_apunteEstatusReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary> The ApunteTipo property of the Entity Apunte<br/><br/></summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property ApunteTipo() As ApunteTipoEntity
			Get
				Return GetSingleApunteTipo(False)
			End Get
			Set
				If (Me.IsDeserializing) Then
					SetupSyncApunteTipo(value)
				Else
					If (value Is Nothing) Then
						If Not _apunteTipo Is Nothing Then
							_apunteTipo.UnsetRelatedEntity(Me, "Apunte")
						End If
					Else
						If Not _apunteTipo Is value Then
							value.SetRelatedEntity(Me, "Apunte")
						End If
					End If
				End If
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchApunteTipo() As Boolean
			Get
				Return _alwaysFetchApunteTipo
			End Get
			Set
				_alwaysFetchApunteTipo = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedApunteTipo() As Boolean
			Get
				Return _alreadyFetchedApunteTipo
			End Get
			Set
				If _alreadyFetchedApunteTipo AndAlso Not value Then
					Me.DesetupSyncApunteTipo(True, False)
				End If
				_alreadyFetchedApunteTipo = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property ApunteTipoReturnsNewIfNotFound() As Boolean
			Get
				Return _apunteTipoReturnsNewIfNotFound
			End Get
			Set
				_apunteTipoReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary> The Cliente property of the Entity Apunte<br/><br/></summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property Cliente() As ClienteEntity
			Get
				Return GetSingleCliente(False)
			End Get
			Set
				If (Me.IsDeserializing) Then
					SetupSyncCliente(value)
				Else
					If (value Is Nothing) Then
						If Not _cliente Is Nothing Then
							_cliente.UnsetRelatedEntity(Me, "Apunte")
						End If
					Else
						If Not _cliente Is value Then
							value.SetRelatedEntity(Me, "Apunte")
						End If
					End If
				End If
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchCliente() As Boolean
			Get
				Return _alwaysFetchCliente
			End Get
			Set
				_alwaysFetchCliente = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedCliente() As Boolean
			Get
				Return _alreadyFetchedCliente
			End Get
			Set
				If _alreadyFetchedCliente AndAlso Not value Then
					Me.DesetupSyncCliente(True, False)
				End If
				_alreadyFetchedCliente = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property ClienteReturnsNewIfNotFound() As Boolean
			Get
				Return _clienteReturnsNewIfNotFound
			End Get
			Set
				_clienteReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary> The Empresa property of the Entity Apunte<br/><br/></summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set
				If (Me.IsDeserializing) Then
					SetupSyncEmpresa(value)
				Else
					If (value Is Nothing) Then
						If Not _empresa Is Nothing Then
							_empresa.UnsetRelatedEntity(Me, "Apunte")
						End If
					Else
						If Not _empresa Is value Then
							value.SetRelatedEntity(Me, "Apunte")
						End If
					End If
				End If
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return _alwaysFetchEmpresa
			End Get
			Set
				_alwaysFetchEmpresa = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return _alreadyFetchedEmpresa
			End Get
			Set
				If _alreadyFetchedEmpresa AndAlso Not value Then
					Me.DesetupSyncEmpresa(True, False)
				End If
				_alreadyFetchedEmpresa = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return _empresaReturnsNewIfNotFound
			End Get
			Set
				_empresaReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary> The EntidadOrigen property of the Entity Apunte<br/><br/></summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property EntidadOrigen() As EntidadEntity
			Get
				Return GetSingleEntidadOrigen(False)
			End Get
			Set
				If (Me.IsDeserializing) Then
					SetupSyncEntidadOrigen(value)
				Else
					If (value Is Nothing) Then
						If Not _entidadOrigen Is Nothing Then
							' "Apunte_" here must stay in step with DesetupSyncEntidadOrigen. The
							' destination relation uses "Apunte" for the same entity type.
							_entidadOrigen.UnsetRelatedEntity(Me, "Apunte_")
						End If
					Else
						If Not _entidadOrigen Is value Then
							value.SetRelatedEntity(Me, "Apunte_")
						End If
					End If
				End If
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchEntidadOrigen() As Boolean
			Get
				Return _alwaysFetchEntidadOrigen
			End Get
			Set
				_alwaysFetchEntidadOrigen = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedEntidadOrigen() As Boolean
			Get
				Return _alreadyFetchedEntidadOrigen
			End Get
			Set
				If _alreadyFetchedEntidadOrigen AndAlso Not value Then
					Me.DesetupSyncEntidadOrigen(True, False)
				End If
				_alreadyFetchedEntidadOrigen = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property EntidadOrigenReturnsNewIfNotFound() As Boolean
			Get
				Return _entidadOrigenReturnsNewIfNotFound
			End Get
			Set
				_entidadOrigenReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary> The EntidadDestino property of the Entity Apunte<br/><br/></summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property EntidadDestino() As EntidadEntity
			Get
				Return GetSingleEntidadDestino(False)
			End Get
			Set
				If (Me.IsDeserializing) Then
					SetupSyncEntidadDestino(value)
				Else
					If (value Is Nothing) Then
						If Not _entidadDestino Is Nothing Then
							_entidadDestino.UnsetRelatedEntity(Me, "Apunte")
						End If
					Else
						If Not _entidadDestino Is value Then
							value.SetRelatedEntity(Me, "Apunte")
						End If
					End If
				End If
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchEntidadDestino() As Boolean
			Get
				Return _alwaysFetchEntidadDestino
			End Get
			Set
				_alwaysFetchEntidadDestino = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedEntidadDestino() As Boolean
			Get
				Return _alreadyFetchedEntidadDestino
			End Get
			Set
				If _alreadyFetchedEntidadDestino AndAlso Not value Then
					Me.DesetupSyncEntidadDestino(True, False)
				End If
				_alreadyFetchedEntidadDestino = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property EntidadDestinoReturnsNewIfNotFound() As Boolean
			Get
				Return _entidadDestinoReturnsNewIfNotFound
			End Get
			Set
				_entidadDestinoReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary> The Importacion property of the Entity Apunte<br/><br/></summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property Importacion() As ImportacionEntity
			Get
				Return GetSingleImportacion(False)
			End Get
			Set
				If (Me.IsDeserializing) Then
					SetupSyncImportacion(value)
				Else
					If (value Is Nothing) Then
						If Not _importacion Is Nothing Then
							_importacion.UnsetRelatedEntity(Me, "Apunte")
						End If
					Else
						If Not _importacion Is value Then
							value.SetRelatedEntity(Me, "Apunte")
						End If
					End If
				End If
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchImportacion() As Boolean
			Get
				Return _alwaysFetchImportacion
			End Get
			Set
				_alwaysFetchImportacion = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedImportacion() As Boolean
			Get
				Return _alreadyFetchedImportacion
			End Get
			Set
				If _alreadyFetchedImportacion AndAlso Not value Then
					Me.DesetupSyncImportacion(True, False)
				End If
				_alreadyFetchedImportacion = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property ImportacionReturnsNewIfNotFound() As Boolean
			Get
				Return _importacionReturnsNewIfNotFound
			End Get
			Set
				_importacionReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary> The Plan property of the Entity Apunte<br/><br/></summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property Plan() As PlanEntity
			Get
				Return GetSinglePlan(False)
			End Get
			Set
				If (Me.IsDeserializing) Then
					SetupSyncPlan(value)
				Else
					If (value Is Nothing) Then
						If Not _plan Is Nothing Then
							_plan.UnsetRelatedEntity(Me, "Apunte")
						End If
					Else
						If Not _plan Is value Then
							value.SetRelatedEntity(Me, "Apunte")
						End If
					End If
				End If
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchPlan() As Boolean
			Get
				Return _alwaysFetchPlan
			End Get
			Set
				_alwaysFetchPlan = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedPlan() As Boolean
			Get
				Return _alreadyFetchedPlan
			End Get
			Set
				If _alreadyFetchedPlan AndAlso Not value Then
					Me.DesetupSyncPlan(True, False)
				End If
				_alreadyFetchedPlan = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property PlanReturnsNewIfNotFound() As Boolean
			Get
				Return _planReturnsNewIfNotFound
			End Get
			Set
				_planReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary> The Proveedor property of the Entity Apunte<br/><br/></summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property Proveedor() As ProveedorEntity
			Get
				Return GetSingleProveedor(False)
			End Get
			Set
				If (Me.IsDeserializing) Then
					SetupSyncProveedor(value)
				Else
					If (value Is Nothing) Then
						If Not _proveedor Is Nothing Then
							_proveedor.UnsetRelatedEntity(Me, "Apunte")
						End If
					Else
						If Not _proveedor Is value Then
							value.SetRelatedEntity(Me, "Apunte")
						End If
					End If
				End If
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchProveedor() As Boolean
			Get
				Return _alwaysFetchProveedor
			End Get
			Set
				_alwaysFetchProveedor = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedProveedor() As Boolean
			Get
				Return _alreadyFetchedProveedor
			End Get
			Set
				If _alreadyFetchedProveedor AndAlso Not value Then
					Me.DesetupSyncProveedor(True, False)
				End If
				_alreadyFetchedProveedor = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property ProveedorReturnsNewIfNotFound() As Boolean
			Get
				Return _proveedorReturnsNewIfNotFound
			End Get
			Set
				_proveedorReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Returns the InheritanceHierarchyType for this instance. Will be set when the instance is read through a Dao.</summary>
		''' <remarks>When InheritanceHierarchyType.TargetPerEntityHierarchy is returned, the UseTargetPerEntityFiltering property will indicate whether filtering
		''' is to be applied for fetches</remarks>
		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType
			Get
				' ApunteEntity is in no inheritance hierarchy, which is why LLBLGenProIsSubType
				' returns False.
				Return SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Returns true if this entity is a subtype, false otherwise. If true, the fact that the entity is in a hierarchy of type LLBLGenProIsInHierarchyOfType
		''' and an entity of a subtype is used as a supertype it will be cast to the subtype in the projection process used to project the entity to its final form in queries</summary>
		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property


		''' <summary>Returns the type int value which represents the subtype of the entity in the inheritance hierarchy</summary>
		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(EntityType.ApunteEntity)
			End Get
		End Property

#End Region

		''' <summary>Names of the related entity members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must match the Case names in SetRelatedEntity,
			''' SetRelatedEntityProperty, GetRelationsForField and GetRelatedData.
			''' </summary>
			Public Shared ReadOnly ApunteEstatus As String = "ApunteEstatus"
			Public Shared ReadOnly ApunteTipo As String = "ApunteTipo"
			Public Shared ReadOnly Cliente As String = "Cliente"
			Public Shared ReadOnly Empresa As String = "Empresa"
			Public Shared ReadOnly EntidadOrigen As String = "EntidadOrigen"
			Public Shared ReadOnly EntidadDestino As String = "EntidadDestino"
			Public Shared ReadOnly Importacion As String = "Importacion"
			Public Shared ReadOnly Plan As String = "Plan"
			Public Shared ReadOnly Proveedor As String = "Proveedor"

			''' <summary>
			''' The private constructor means the class is used only through its shared fields.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
