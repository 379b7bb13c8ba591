Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'ApunteEstatus'.<br/><br/>
	''' </summary>
	<Serializable()> _
	Public Class ApunteEstatusEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		''' <summary>
		''' Each related collection has two flags. alwaysFetch makes every access query the
		''' database. alreadyFetched records that the collection has been loaded, so later accesses
		''' return it without a query.
		''' </summary>
		Private WithEvents _apunte As ApunteCollection
		Private _alwaysFetchApunte, _alreadyFetchedApunte As Boolean
		Private WithEvents _apunteTipoCollectionViaApunte As ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaApunte, _alreadyFetchedApunteTipoCollectionViaApunte As Boolean
		Private WithEvents _clienteCollectionViaApunte As ClienteCollection
		Private _alwaysFetchClienteCollectionViaApunte, _alreadyFetchedClienteCollectionViaApunte As Boolean
		Private WithEvents _empresaCollectionViaApunte As EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaApunte, _alreadyFetchedEmpresaCollectionViaApunte As Boolean
		''' <summary>
		''' The trailing underscore marks the origin-side Entidad collection; the one below is the
		''' destination side.
		''' </summary>
		Private WithEvents _entidadCollectionViaApunte_ As EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte_, _alreadyFetchedEntidadCollectionViaApunte_ As Boolean
		Private WithEvents _entidadCollectionViaApunte As EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte, _alreadyFetchedEntidadCollectionViaApunte As Boolean
		Private WithEvents _importacionCollectionViaApunte As ImportacionCollection
		Private _alwaysFetchImportacionCollectionViaApunte, _alreadyFetchedImportacionCollectionViaApunte As Boolean
		Private WithEvents _planCollectionViaApunte As PlanCollection
		Private _alwaysFetchPlanCollectionViaApunte, _alreadyFetchedPlanCollectionViaApunte As Boolean
		Private WithEvents _proveedorCollectionViaApunte As ProveedorCollection
		Private _alwaysFetchProveedorCollectionViaApunte, _alreadyFetchedProveedorCollectionViaApunte As Boolean
		''' <summary>
		''' Shared by all instances and filled once in the shared constructor.
		''' </summary>
		Shared _customProperties As Dictionary(Of String, String)
		Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary> Static CTor for setting up custom property hashtables. </summary>
		Shared Sub New()
			' Runs once per type before first use, so CustomProperties and FieldsCustomProperties
			' are already filled for every instance.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>Default constructor.</summary>
		Public Sub New()
			' Starts as a new entity with no validator and no fetch.
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary>Constructor which initializes the entity class and tries to fetch its data by using the passed in primary key values.</summary>
		''' <param name="idapunteEstatus"></param>
		Public Sub New(ByVal idapunteEstatus As Integer)
			' If no row has this key, the instance is still created and is marked as new.
			Me.InitClassFetch(idapunteEstatus, Nothing, Nothing)
		End Sub

		''' <summary>Constructor which initializes the entity class and tries to fetch its data by using the passed in primary key values.</summary>
		''' <param name="idapunteEstatus"></param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal idapunteEstatus As Integer, ByVal prefetchPathToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath)
			Me.InitClassFetch(idapunteEstatus, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>Constructor which initializes the entity class and tries to fetch its data by using the passed in primary key values.</summary>
		''' <param name="idapunteEstatus"></param>
		''' <param name="validator">The custom validator object for this ApunteEstatusEntity</param>
		Public Sub New(ByVal idapunteEstatus As Integer, ByVal validator As Global.SD.LLBLGen.Pro.ORMSupportClasses.IValidator)
			Me.InitClassFetch(idapunteEstatus, validator, Nothing)
		End Sub

		''' <summary>Protected constructor for deserialization.</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			' Each key must match the one written in GetObjectData exactly. A collection written
			' as Nothing, because the entity was marked for deletion, comes back as Nothing here.
			Me._apunte = CType(info.GetValue("_apunte", GetType(ApunteCollection)), ApunteCollection)
			' The fetch flags come back as they were written, so a collection loaded before
			' serialization is not queried again after deserialization.
			Me._alwaysFetchApunte = info.GetBoolean("_alwaysFetchApunte")
			Me._alreadyFetchedApunte = info.GetBoolean("_alreadyFetchedApunte")
			Me._apunteTipoCollectionViaApunte = CType(info.GetValue("_apunteTipoCollectionViaApunte", GetType(ApunteTipoCollection)), ApunteTipoCollection)
			Me._alwaysFetchApunteTipoCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaApunte")
			Me._alreadyFetchedApunteTipoCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaApunte")
			Me._clienteCollectionViaApunte = CType(info.GetValue("_clienteCollectionViaApunte", GetType(ClienteCollection)), ClienteCollection)
			Me._alwaysFetchClienteCollectionViaApunte = info.GetBoolean("_alwaysFetchClienteCollectionViaApunte")
			Me._alreadyFetchedClienteCollectionViaApunte = info.GetBoolean("_alreadyFetchedClienteCollectionViaApunte")
			Me._empresaCollectionViaApunte = CType(info.GetValue("_empresaCollectionViaApunte", GetType(EmpresaCollection)), EmpresaCollection)
			Me._alwaysFetchEmpresaCollectionViaApunte = info.GetBoolean("_alwaysFetchEmpresaCollectionViaApunte")
			Me._alreadyFetchedEmpresaCollectionViaApunte = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaApunte")
			Me._entidadCollectionViaApunte_ = CType(info.GetValue("_entidadCollectionViaApunte_", GetType(EntidadCollection)), EntidadCollection)
			Me._alwaysFetchEntidadCollectionViaApunte_ = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte_")
			Me._alreadyFetchedEntidadCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte_")
			Me._entidadCollectionViaApunte = CType(info.GetValue("_entidadCollectionViaApunte", GetType(EntidadCollection)), EntidadCollection)
			Me._alwaysFetchEntidadCollectionViaApunte = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte")
			Me._alreadyFetchedEntidadCollectionViaApunte = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte")
			Me._importacionCollectionViaApunte = CType(info.GetValue("_importacionCollectionViaApunte", GetType(ImportacionCollection)), ImportacionCollection)
			Me._alwaysFetchImportacionCollectionViaApunte = info.GetBoolean("_alwaysFetchImportacionCollectionViaApunte")
			Me._alreadyFetchedImportacionCollectionViaApunte = info.GetBoolean("_alreadyFetchedImportacionCollectionViaApunte")
			Me._planCollectionViaApunte = CType(info.GetValue("_planCollectionViaApunte", GetType(PlanCollection)), PlanCollection)
			Me._alwaysFetchPlanCollectionViaApunte = info.GetBoolean("_alwaysFetchPlanCollectionViaApunte")
			Me._alreadyFetchedPlanCollectionViaApunte = info.GetBoolean("_alreadyFetchedPlanCollectionViaApunte")
			Me._proveedorCollectionViaApunte = CType(info.GetValue("_proveedorCollectionViaApunte", GetType(ProveedorCollection)), ProveedorCollection)
			Me._alwaysFetchProveedorCollectionViaApunte = info.GetBoolean("_alwaysFetchProveedorCollectionViaApunte")
			Me._alreadyFetchedProveedorCollectionViaApunte = info.GetBoolean("_alreadyFetchedProveedorCollectionViaApunte")

			' Called after every member above has been read back.
			FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub


		''' <summary>Performs the desync setup when a FK field of this entity is changed, and that change will result in 
		''' this entity variable to be changed as well. This method is called when a field of this entity is changed which is part
		''' of a PK field. It will update all variables which are dependent on the FK field.</summary>
		''' <param name="fieldIndex">The field index.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim field As ApunteEstatusFieldIndex = CType(fieldIndex, ApunteEstatusFieldIndex)
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		''' <returns>ORM profile specific inheritance info provider instance</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As Global.SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		Protected Overrides Sub PostReadXmlFixups()
			' Flags are rebuilt from the loaded contents. A non-empty collection read from XML
			' counts as fetched and is not queried on access. An empty one counts as not fetched
			' and is loaded from the database on first use.
			_alreadyFetchedApunte = (_apunte.Count > 0)
			_alreadyFetchedApunteTipoCollectionViaApunte = (_apunteTipoCollectionViaApunte.Count > 0)
			_alreadyFetchedClienteCollectionViaApunte = (_clienteCollectionViaApunte.Count > 0)
			_alreadyFetchedEmpresaCollectionViaApunte = (_empresaCollectionViaApunte.Count > 0)
			_alreadyFetchedEntidadCollectionViaApunte_ = (_entidadCollectionViaApunte_.Count > 0)
			_alreadyFetchedEntidadCollectionViaApunte = (_entidadCollectionViaApunte.Count > 0)
			_alreadyFetchedImportacionCollectionViaApunte = (_importacionCollectionViaApunte.Count > 0)
			_alreadyFetchedPlanCollectionViaApunte = (_planCollectionViaApunte.Count > 0)
			_alreadyFetchedProveedorCollectionViaApunte = (_proveedorCollectionViaApunte.Count > 0)
		End Sub


		''' <summary>Gets the relations of this entity with other entity classes.</summary>
		''' <returns>RelationCollection with the relation objects which form the relation of this entity with other entities.</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return ApunteEstatusEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relations of this entity with other entity classes.</summary>
		''' <returns>RelationCollection</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' A new collection is built on every call, so callers may add to it without affecting
			' other callers.
			Dim toReturn As RelationCollection = New RelationCollection()
			Select Case fieldName
				Case "Apunte"
					toReturn.Add(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus)
				Case "ApunteTipoCollectionViaApunte"
					' "ApunteEstatusEntity__" aliases this entity and "Apunte_" aliases the entry
					' table. The second relation starts from "Apunte_" and leaves the target
					' unaliased. The filters in the m:n fetches and the aliases set in the
					' prefetch paths use these exact strings, so renaming one here breaks the join
					' there.
					toReturn.Add(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "ApunteEstatusEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)
				Case "ClienteCollectionViaApunte"
					toReturn.Add(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "ApunteEstatusEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)
				Case "EmpresaCollectionViaApunte"
					toReturn.Add(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "ApunteEstatusEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)
				Case "EntidadCollectionViaApunte_"
					toReturn.Add(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "ApunteEstatusEntity__", "Apunte_", JoinHint.None)
					' EntidadCollectionViaApunte_ (trailing underscore) follows IdentidadOrigen on
					' the entry, while EntidadCollectionViaApunte below follows IdentidadDestino.
					' The two names differ only by the underscore, so mixing them up swaps origin
					' and destination.
					toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)
				Case "EntidadCollectionViaApunte"
					toReturn.Add(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "ApunteEstatusEntity__", "Apunte_", JoinHint.None)
					' Destination side of the entry, unlike the underscore variant above.
					toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)
				Case "ImportacionCollectionViaApunte"
					toReturn.Add(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "ApunteEstatusEntity__", "Apunte_", JoinHint.None)
					' Importacion is reached through the entry's IdImpExt field.
					toReturn.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)
				Case "PlanCollectionViaApunte"
					toReturn.Add(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "ApunteEstatusEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)
				Case "ProveedorCollectionViaApunte"
					toReturn.Add(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, "ApunteEstatusEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)
				' An unknown name returns an empty RelationCollection rather than Nothing or an
				' error.
				Case Else
			End Select
			Return toReturn
		End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim entityToSerialize As IEntity
			Dim collectionToSerialize As IEntityCollection = Nothing
			entityToSerialize = Nothing
			collectionToSerialize = Nothing
			' For an entity marked for deletion every collection is written as Nothing, so related
			' entities are not carried along. The fetch flags are still written unchanged.
			If Not MarkedForDeletion Then collectionToSerialize = _apunte
			info.AddValue("_apunte", collectionToSerialize)
			info.AddValue("_alwaysFetchApunte", Me._alwaysFetchApunte)
			info.AddValue("_alreadyFetchedApunte", Me._alreadyFetchedApunte)

			' Reset before each block so that a skipped assignment never writes the previous
			' collection under the next key.
			collectionToSerialize = Nothing
			If Not MarkedForDeletion Then collectionToSerialize = _apunteTipoCollectionViaApunte
			info.AddValue("_apunteTipoCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchApunteTipoCollectionViaApunte", Me._alwaysFetchApunteTipoCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaApunte", Me._alreadyFetchedApunteTipoCollectionViaApunte)

			collectionToSerialize = Nothing
			If Not MarkedForDeletion Then collectionToSerialize = _clienteCollectionViaApunte
			info.AddValue("_clienteCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchClienteCollectionViaApunte", Me._alwaysFetchClienteCollectionViaApunte)
			info.AddValue("_alreadyFetchedClienteCollectionViaApunte", Me._alreadyFetchedClienteCollectionViaApunte)

			collectionToSerialize = Nothing
			If Not MarkedForDeletion Then collectionToSerialize = _empresaCollectionViaApunte
			info.AddValue("_empresaCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaApunte", Me._alwaysFetchEmpresaCollectionViaApunte)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaApunte", Me._alreadyFetchedEmpresaCollectionViaApunte)

			collectionToSerialize = Nothing
			If Not MarkedForDeletion Then collectionToSerialize = _entidadCollectionViaApunte_
			info.AddValue("_entidadCollectionViaApunte_", collectionToSerialize)
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte_", Me._alwaysFetchEntidadCollectionViaApunte_)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte_", Me._alreadyFetchedEntidadCollectionViaApunte_)

			collectionToSerialize = Nothing
			If Not MarkedForDeletion Then collectionToSerialize = _entidadCollectionViaApunte
			info.AddValue("_entidadCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte", Me._alwaysFetchEntidadCollectionViaApunte)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte", Me._alreadyFetchedEntidadCollectionViaApunte)

			collectionToSerialize = Nothing
			If Not MarkedForDeletion Then collectionToSerialize = _importacionCollectionViaApunte
			info.AddValue("_importacionCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchImportacionCollectionViaApunte", Me._alwaysFetchImportacionCollectionViaApunte)
			info.AddValue("_alreadyFetchedImportacionCollectionViaApunte", Me._alreadyFetchedImportacionCollectionViaApunte)

			collectionToSerialize = Nothing
			If Not MarkedForDeletion Then collectionToSerialize = _planCollectionViaApunte
			info.AddValue("_planCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchPlanCollectionViaApunte", Me._alwaysFetchPlanCollectionViaApunte)
			info.AddValue("_alreadyFetchedPlanCollectionViaApunte", Me._alreadyFetchedPlanCollectionViaApunte)

			collectionToSerialize = Nothing
			If Not MarkedForDeletion Then collectionToSerialize = _proveedorCollectionViaApunte
			info.AddValue("_proveedorCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchProveedorCollectionViaApunte", Me._alwaysFetchProveedorCollectionViaApunte)
			info.AddValue("_alreadyFetchedProveedorCollectionViaApunte", Me._alreadyFetchedProveedorCollectionViaApunte)
			' The base data is added last. Values are read back by key, so order does not matter,
			' but every key written here must be read in the deserialization constructor.
			MyBase.GetObjectData(info, context)
		End Sub


		''' <summary>Sets a reference to a related entity in this entity instance. Is used to set related entities in this entity.</summary>
		''' <param name="propertyName">The propertyname.</param>
		''' <param name="entity">The entity instance to set.</param>
		''' <remarks>Mainly useful for prefetch code.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			Select Case propertyName
				Case "Apunte"
					' The flag is set before going through the Apunte property so that its getter
					' does not start a lazy fetch while a prefetch is filling the collection. With
					' AlwaysFetchApunte on, the getter still queries.
					Me._alreadyFetchedApunte = True
					' A Nothing entity still leaves the collection marked as fetched, so a
					' prefetch that found no rows stops a later lazy load from querying again.
					If Not entity Is Nothing Then
						Me.Apunte.Add(CType(entity, ApunteEntity))
					End If
				Case "ApunteTipoCollectionViaApunte"
					' Same order as for Apunte: the flag is set before the property getter is
					' reached.
					Me._alreadyFetchedApunteTipoCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ApunteTipoCollectionViaApunte.Add(CType(entity, ApunteTipoEntity))
					End If
				Case "ClienteCollectionViaApunte"
					' Same order as for Apunte: the flag is set before the property getter is
					' reached.
					Me._alreadyFetchedClienteCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ClienteCollectionViaApunte.Add(CType(entity, ClienteEntity))
					End If
				Case "EmpresaCollectionViaApunte"
					' Same order as for Apunte: the flag is set before the property getter is
					' reached.
					Me._alreadyFetchedEmpresaCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaApunte.Add(CType(entity, EmpresaEntity))
					End If
				Case "EntidadCollectionViaApunte_"
					' Origin-side Entidad; the flag is set before the property getter is reached.
					Me._alreadyFetchedEntidadCollectionViaApunte_ = True
					If Not entity Is Nothing Then
						Me.EntidadCollectionViaApunte_.Add(CType(entity, EntidadEntity))
					End If
				Case "EntidadCollectionViaApunte"
					' Destination-side Entidad; the flag is set before the property getter is
					' reached.
					Me._alreadyFetchedEntidadCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.EntidadCollectionViaApunte.Add(CType(entity, EntidadEntity))
					End If
				Case "ImportacionCollectionViaApunte"
					' Same order as for Apunte: the flag is set before the property getter is
					' reached.
					Me._alreadyFetchedImportacionCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ImportacionCollectionViaApunte.Add(CType(entity, ImportacionEntity))
					End If
				Case "PlanCollectionViaApunte"
					' Same order as for Apunte: the flag is set before the property getter is
					' reached.
					Me._alreadyFetchedPlanCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.PlanCollectionViaApunte.Add(CType(entity, PlanEntity))
					End If
				Case "ProveedorCollectionViaApunte"
					' Same order as for Apunte: the flag is set before the property getter is
					' reached.
					Me._alreadyFetchedProveedorCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ProveedorCollectionViaApunte.Add(CType(entity, ProveedorEntity))
					End If
				' Names not listed here are ignored without error.
				Case Else
			End Select
		End Sub

		''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Apunte"
					' Only the 1:n Apunte collection takes members directly. Names of the m:n
					' collections fall to Case Else and leave them unchanged.
					Me._apunte.Add(CType(relatedEntity, ApunteEntity))
				Case Else
			End Select
		End Sub

		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity. Reverses the actions taken by SetRelatedEntity().</summary>
		''' <param name="relatedEntity">Instance to unset as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Apunte"
					MyBase.PerformRelatedEntityRemoval(Me._apunte, relatedEntity, signalRelatedEntityManyToOne)
				' Names other than Apunte do nothing, including the m:n collection names.
				Case Else
			End Select
		End Sub


		''' <summary> Gets a list of all entities which depend on this entity (so entities on the N side of 1:N relations where this entity is the 1-side)</summary>
		''' <returns>List with dependent related entities</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary> Gets a list of all entities on which this entity depends (so the foreign key of this entity is on the pk of the related entity).</summary>
		''' <returns>List with dependent related entities</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets all related data objects, which are all entity collections related to this object.</summary>
		''' <returns>A List of IEntityCollection objects which contain related entity collections.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()
			' Only the direct Apunte entries are listed. The eight collections reached through
			' Apunte are left out here, unlike GetRelatedData, which lists all nine.
			toReturn.Add(_apunte)
			Return toReturn
		End Function

		''' <summary>Fetches the entity data from the persistent storage using its primary key value.</summary>
		''' <param name="idapunteEstatus"></param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idapunteEstatus As Integer) As Boolean
			Return FetchUsingPK(idapunteEstatus, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the entity data from the persistent storage using its primary key value.</summary>
		''' <param name="idapunteEstatus"></param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling the default one (if present)</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idapunteEstatus As Integer, ByVal prefetchPathToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Return FetchUsingPK(idapunteEstatus, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the entity data from the persistent storage using its primary key value.</summary>
		''' <param name="idapunteEstatus"></param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling the default one (if present)</param>
		''' <param name="contextToUse">The context instance to use. Can be Nothing.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idapunteEstatus As Integer, ByVal prefetchPathToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath, ByVal contextToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.Context) As Boolean
			Return Fetch(idapunteEstatus, prefetchPathToUse, contextToUse, Nothing)
		End Function


		''' <summary>Fetches the entity data from the persistent storage using its primary key value.</summary>
		''' <param name="idapunteEstatus"></param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling the default one (if present)</param>
		''' <param name="contextToUse">The context instance to use. Can be Nothing.</param>
		''' <param name="excludedIncludedFields">The Included/Excluded list of fields to use in the fetch, which will override any defaults. Can be Nothing</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idapunteEstatus As Integer, ByVal prefetchPathToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath, ByVal contextToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.Context, ByVal excludedIncludedFields As Global.SD.LLBLGen.Pro.ORMSupportClasses.ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idapunteEstatus, prefetchPathToUse, contextToUse, excludedIncludedFields)
			' __LLBLGENPRO_USER_CODE_REGION_START FetchUsingPK
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary> Refetches this entity from the persistent storage</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' Uses the current key value, so changing IdapunteEstatus first loads a different row
			' into this instance.
			Return Fetch(Me.IdapunteEstatus, Nothing, Nothing, Nothing)
			' __LLBLGENPRO_USER_CODE_REGION_START Refetch
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function


		''' <summary> Determines whether the specified field contains a NULL value in the database</summary>
		''' <param name="fieldIndex">Index of the field to test for nullness in the database</param>
		''' <returns>true if the field contains a NULL value, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ApunteEstatusFieldIndex) As Boolean
			' Reads IsNull on the field object. After a setter has changed the value, the result
			' can differ from TestCurrentFieldValueForNull.
			Return Fields(CInt(fieldIndex)).IsNull
			' __LLBLGENPRO_USER_CODE_REGION_START TestOriginalFieldValueForNull
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary> Determines whether the specified field contains the NULL value, whether it contains a new value or the original database value, based on the field's IsNull state</summary>
		''' <param name="fieldIndex">Index of the field to test IsNull for</param>
		''' <returns>true if the field's value is null, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ApunteEstatusFieldIndex) As Boolean
			Return Me.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
			' __LLBLGENPRO_USER_CODE_REGION_START TestCurrentFieldValueForNull
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function


		''' <summary> Returns a list of all the associations of this Entity, which define the relations it has to other entities.</summary>
		''' <returns>List with IEntityRelation objects, one for each relation defined for this entity</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New ApunteEstatusRelations().GetAllRelations()
			' __LLBLGENPRO_USER_CODE_REGION_START GetAllRelations
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function


		''' <summary>Retrieves all related entities of type 'ApunteEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'ApunteEntity'</returns>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean) As ApunteCollection
			' Passing the collection's current factory keeps whatever factory was set by an
			' earlier call.
			Return GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Nothing)
			' __LLBLGENPRO_USER_CODE_REGION_START GetMultiApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary>Retrieves all related entities of type 'ApunteEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMultiManyToOne() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As ApunteCollection
			Return GetMultiApunte(forceFetch, entityFactoryToUse, Nothing)
			' __LLBLGENPRO_USER_CODE_REGION_START GetMultiApunte_1
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary>Retrieves all related entities of type 'ApunteEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>Filled collection with all related entities of type 'ApunteEntity'</returns>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal Filter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As ApunteCollection
			' The current factory is kept; only the filter differs from the plain overload.
			Return GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Filter)
			' __LLBLGENPRO_USER_CODE_REGION_START GetMultiApunte_2
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary>Retrieves all related entities of type 'ApunteEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMultiManyToOne() routine.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal Filter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As ApunteCollection
			' Queries only when the collection has not been loaded, when the caller forces it, or
			' when AlwaysFetchApunte is set. It never queries while the entity is being serialized
			' or deserialized, or in design mode. In those cases it returns what the collection
			' already holds, which may be empty.
			If (Not _alreadyFetchedApunte Or forceFetch Or _alwaysFetchApunte) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				' Enlists the collection in the entity's transaction so the read runs inside it.
				' The ParticipatesInTransaction check keeps it from being added twice on repeated
				' fetches.
				If Me.ParticipatesInTransaction AndAlso Not Me._apunte.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._apunte)
				End If
				' Without forceFetch the collection is not cleared before loading, so entries
				' already added locally stay next to the fetched ones. With forceFetch it is
				' cleared first, and unsaved additions are lost.
				Me._apunte.SuppressClearInGetMulti = Not forceFetch
				' A factory passed here replaces the collection's factory for every later fetch
				' too, not just this one.
				If entityFactoryToUse IsNot Nothing Then
					Me._apunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' Fetches the entries that belong to this status. Filter, when given, narrows them
				' further; Nothing fetches them all.
				Me._apunte.GetMultiManyToOne(Me, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Filter)
				' Restores the default so later fetches made directly on the collection clear it
				' as usual.
				Me._apunte.SuppressClearInGetMulti = False
				' Set only after the fetch returns. If GetMultiManyToOne throws, the flag stays
				' False and the next access tries the query again.
				Me._alreadyFetchedApunte = True
			End If
			Return Me._apunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'Apunte'. These settings will be taken into account
		''' when the property Apunte is requested or GetMultiApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' Takes effect on the next query only. A collection that is already loaded is not
			' re-sorted or trimmed until a forced fetch. A maximum of 0 means no limit.
			Me._apunte.SortClauses = sortClauses
			Me._apunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ApunteTipoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'ApunteTipoEntity'</returns>
		Public Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean) As ApunteTipoCollection
			' Passing the collection's current factory keeps whatever factory was set by an
			' earlier call.
			Return GetMultiApunteTipoCollectionViaApunte(forceFetch, _apunteTipoCollectionViaApunte.EntityFactoryToUse)
			' __LLBLGENPRO_USER_CODE_REGION_START GetMultiApunteTipoCollectionViaApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary>Retrieves all related entities of type 'ApunteTipoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMulti() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As ApunteTipoCollection
			If (Not _alreadyFetchedApunteTipoCollectionViaApunte Or forceFetch Or _alwaysFetchApunteTipoCollectionViaApunte) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not Me._apunteTipoCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._apunteTipoCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias must match the one given to this entity in
				' GetRelationsForField("ApunteTipoCollectionViaApunte"), or the predicate refers
				' to a table that is not in the join. The current IdapunteEstatus value is used,
				' so for a new entity the filter uses whatever that field holds.
				filter.Add(New FieldCompareValuePredicate(ApunteEstatusFields.IdapunteEstatus, ComparisonOperator.Equal, Me.IdapunteEstatus, "ApunteEstatusEntity__"))
				Me._apunteTipoCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					Me._apunteTipoCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joins this status to its entries and the entries to ApunteTipo. A type is
				' returned when at least one entry with this status uses it.
				Me._apunteTipoCollectionViaApunte.GetMulti(filter, GetRelationsForField("ApunteTipoCollectionViaApunte"))
				Me._apunteTipoCollectionViaApunte.SuppressClearInGetMulti = False
				Me._alreadyFetchedApunteTipoCollectionViaApunte = True
			End If
			Return Me._apunteTipoCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ApunteTipoCollectionViaApunte'. These settings will be taken into account
		''' when the property ApunteTipoCollectionViaApunte is requested or GetMultiApunteTipoCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' Applies to the next query only; a loaded collection changes only after a forced
			' fetch.
			Me._apunteTipoCollectionViaApunte.SortClauses = sortClauses
			Me._apunteTipoCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'ClienteEntity'</returns>
		Public Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean) As ClienteCollection
			Return GetMultiClienteCollectionViaApunte(forceFetch, _clienteCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMulti() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As ClienteCollection
			If (Not _alreadyFetchedClienteCollectionViaApunte Or forceFetch Or _alwaysFetchClienteCollectionViaApunte) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not Me._clienteCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._clienteCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' Same alias rule as in the ApunteTipo fetch: it must match the alias given to
				' this entity by GetRelationsForField.
				filter.Add(New FieldCompareValuePredicate(ApunteEstatusFields.IdapunteEstatus, ComparisonOperator.Equal, Me.IdapunteEstatus, "ApunteEstatusEntity__"))
				Me._clienteCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					Me._clienteCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				Me._clienteCollectionViaApunte.GetMulti(filter, GetRelationsForField("ClienteCollectionViaApunte"))
				Me._clienteCollectionViaApunte.SuppressClearInGetMulti = False
				Me._alreadyFetchedClienteCollectionViaApunte = True
			End If
			Return Me._clienteCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ClienteCollectionViaApunte'. These settings will be taken into account
		''' when the property ClienteCollectionViaApunte is requested or GetMultiClienteCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersClienteCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' Applies to the next query only; a loaded collection changes only after a forced
			' fetch.
			Me._clienteCollectionViaApunte.SortClauses = sortClauses
			Me._clienteCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'EmpresaEntity'</returns>
		Public Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean) As EmpresaCollection
			Return GetMultiEmpresaCollectionViaApunte(forceFetch, _empresaCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMulti() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As EmpresaCollection
			If (Not _alreadyFetchedEmpresaCollectionViaApunte Or forceFetch Or _alwaysFetchEmpresaCollectionViaApunte) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not Me._empresaCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._empresaCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' Same alias rule as in the ApunteTipo fetch.
				filter.Add(New FieldCompareValuePredicate(ApunteEstatusFields.IdapunteEstatus, ComparisonOperator.Equal, Me.IdapunteEstatus, "ApunteEstatusEntity__"))
				Me._empresaCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					Me._empresaCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				Me._empresaCollectionViaApunte.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaApunte"))
				Me._empresaCollectionViaApunte.SuppressClearInGetMulti = False
				Me._alreadyFetchedEmpresaCollectionViaApunte = True
			End If
			Return Me._empresaCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaCollectionViaApunte'. These settings will be taken into account
		''' when the property EmpresaCollectionViaApunte is requested or GetMultiEmpresaCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' Applies to the next query only; a loaded collection changes only after a forced
			' fetch.
			Me._empresaCollectionViaApunte.SortClauses = sortClauses
			Me._empresaCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'EntidadEntity'</returns>
		Public Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean) As EntidadCollection
			Return GetMultiEntidadCollectionViaApunte_(forceFetch, _entidadCollectionViaApunte_.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMulti() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As EntidadCollection
			If (Not _alreadyFetchedEntidadCollectionViaApunte_ Or forceFetch Or _alwaysFetchEntidadCollectionViaApunte_) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not Me._entidadCollectionViaApunte_.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._entidadCollectionViaApunte_)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' Same alias rule as in the ApunteTipo fetch; the relations used below go through
				' IdentidadOrigen.
				filter.Add(New FieldCompareValuePredicate(ApunteEstatusFields.IdapunteEstatus, ComparisonOperator.Equal, Me.IdapunteEstatus, "ApunteEstatusEntity__"))
				Me._entidadCollectionViaApunte_.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					Me._entidadCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
				End If
				Me._entidadCollectionViaApunte_.GetMulti(filter, GetRelationsForField("EntidadCollectionViaApunte_"))
				Me._entidadCollectionViaApunte_.SuppressClearInGetMulti = False
				Me._alreadyFetchedEntidadCollectionViaApunte_ = True
			End If
			Return Me._entidadCollectionViaApunte_
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EntidadCollectionViaApunte_'. These settings will be taken into account
		''' when the property EntidadCollectionViaApunte_ is requested or GetMultiEntidadCollectionViaApunte_ is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' Applies to the next query only; a loaded collection changes only after a forced
			' fetch.
			Me._entidadCollectionViaApunte_.SortClauses = sortClauses
			Me._entidadCollectionViaApunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'EntidadEntity'</returns>
		Public Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean) As EntidadCollection
			Return GetMultiEntidadCollectionViaApunte(forceFetch, _entidadCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMulti() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As EntidadCollection
			If (Not _alreadyFetchedEntidadCollectionViaApunte Or forceFetch Or _alwaysFetchEntidadCollectionViaApunte) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not Me._entidadCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._entidadCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' Same alias rule as in the ApunteTipo fetch; the relations used below go through
				' IdentidadDestino.
				filter.Add(New FieldCompareValuePredicate(ApunteEstatusFields.IdapunteEstatus, ComparisonOperator.Equal, Me.IdapunteEstatus, "ApunteEstatusEntity__"))
				Me._entidadCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					Me._entidadCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				Me._entidadCollectionViaApunte.GetMulti(filter, GetRelationsForField("EntidadCollectionViaApunte"))
				Me._entidadCollectionViaApunte.SuppressClearInGetMulti = False
				Me._alreadyFetchedEntidadCollectionViaApunte = True
			End If
			Return Me._entidadCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EntidadCollectionViaApunte'. These settings will be taken into account
		''' when the property EntidadCollectionViaApunte is requested or GetMultiEntidadCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' Applies to the next query only; a loaded collection changes only after a forced
			' fetch.
			Me._entidadCollectionViaApunte.SortClauses = sortClauses
			Me._entidadCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ImportacionEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'ImportacionEntity'</returns>
		Public Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean) As ImportacionCollection
			Return GetMultiImportacionCollectionViaApunte(forceFetch, _importacionCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMulti() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As ImportacionCollection
			If (Not _alreadyFetchedImportacionCollectionViaApunte Or forceFetch Or _alwaysFetchImportacionCollectionViaApunte) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not Me._importacionCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._importacionCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' Same alias rule as in the ApunteTipo fetch.
				filter.Add(New FieldCompareValuePredicate(ApunteEstatusFields.IdapunteEstatus, ComparisonOperator.Equal, Me.IdapunteEstatus, "ApunteEstatusEntity__"))
				Me._importacionCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					Me._importacionCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				Me._importacionCollectionViaApunte.GetMulti(filter, GetRelationsForField("ImportacionCollectionViaApunte"))
				Me._importacionCollectionViaApunte.SuppressClearInGetMulti = False
				Me._alreadyFetchedImportacionCollectionViaApunte = True
			End If
			Return Me._importacionCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ImportacionCollectionViaApunte'. These settings will be taken into account
		''' when the property ImportacionCollectionViaApunte is requested or GetMultiImportacionCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersImportacionCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' Applies to the next query only; a loaded collection changes only after a forced
			' fetch.
			Me._importacionCollectionViaApunte.SortClauses = sortClauses
			Me._importacionCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'PlanEntity'</returns>
		Public Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean) As PlanCollection
			Return GetMultiPlanCollectionViaApunte(forceFetch, _planCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMulti() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As PlanCollection
			If (Not _alreadyFetchedPlanCollectionViaApunte Or forceFetch Or _alwaysFetchPlanCollectionViaApunte) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not Me._planCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._planCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' Same alias rule as in the ApunteTipo fetch.
				filter.Add(New FieldCompareValuePredicate(ApunteEstatusFields.IdapunteEstatus, ComparisonOperator.Equal, Me.IdapunteEstatus, "ApunteEstatusEntity__"))
				Me._planCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					Me._planCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				Me._planCollectionViaApunte.GetMulti(filter, GetRelationsForField("PlanCollectionViaApunte"))
				Me._planCollectionViaApunte.SuppressClearInGetMulti = False
				Me._alreadyFetchedPlanCollectionViaApunte = True
			End If
			Return Me._planCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'PlanCollectionViaApunte'. These settings will be taken into account
		''' when the property PlanCollectionViaApunte is requested or GetMultiPlanCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersPlanCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' Applies to the next query only; a loaded collection changes only after a forced
			' fetch.
			Me._planCollectionViaApunte.SortClauses = sortClauses
			Me._planCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'ProveedorEntity'</returns>
		Public Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean) As ProveedorCollection
			Return GetMultiProveedorCollectionViaApunte(forceFetch, _proveedorCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMulti() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As ProveedorCollection
			If (Not _alreadyFetchedProveedorCollectionViaApunte Or forceFetch Or _alwaysFetchProveedorCollectionViaApunte) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not Me._proveedorCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._proveedorCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' Same alias rule as in the ApunteTipo fetch.
				filter.Add(New FieldCompareValuePredicate(ApunteEstatusFields.IdapunteEstatus, ComparisonOperator.Equal, Me.IdapunteEstatus, "ApunteEstatusEntity__"))
				Me._proveedorCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					Me._proveedorCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				Me._proveedorCollectionViaApunte.GetMulti(filter, GetRelationsForField("ProveedorCollectionViaApunte"))
				Me._proveedorCollectionViaApunte.SuppressClearInGetMulti = False
				Me._alreadyFetchedProveedorCollectionViaApunte = True
			End If
			Return Me._proveedorCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ProveedorCollectionViaApunte'. These settings will be taken into account
		''' when the property ProveedorCollectionViaApunte is requested or GetMultiProveedorCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersProveedorCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' Applies to the next query only; a loaded collection changes only after a forced
			' fetch.
			Me._proveedorCollectionViaApunte.SortClauses = sortClauses
			Me._proveedorCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Adds the internals to the active context. </summary>
		Protected Overrides Sub AddInternalsToContext()
			' Every collection, including the m:n ones, is switched to the entity's current
			' context.
			Me._apunte.ActiveContext = Me.ActiveContext
			Me._apunteTipoCollectionViaApunte.ActiveContext = Me.ActiveContext
			Me._clienteCollectionViaApunte.ActiveContext = Me.ActiveContext
			Me._empresaCollectionViaApunte.ActiveContext = Me.ActiveContext
			Me._entidadCollectionViaApunte_.ActiveContext = Me.ActiveContext
			Me._entidadCollectionViaApunte.ActiveContext = Me.ActiveContext
			Me._importacionCollectionViaApunte.ActiveContext = Me.ActiveContext
			Me._planCollectionViaApunte.ActiveContext = Me.ActiveContext
			Me._proveedorCollectionViaApunte.ActiveContext = Me.ActiveContext
		End Sub

		''' <summary> Creates a new DAO instance so we can request it to save the entity </summary>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As ApunteEstatusDAO = CreateDAOInstance()
			' Saves within the entity's current Transaction, so an insert made inside a
			' transaction commits or rolls back with it.
			Return dao.AddNew(Fields, Transaction)
			' __LLBLGENPRO_USER_CODE_REGION_START InsertEntity
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary> Updates the entity, using the DAO class </summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ApunteEstatusDAO = CreateDAOInstance()
			' Uses the same Transaction as the insert.
			Return dao.UpdateExisting(Fields, Transaction)
			' __LLBLGENPRO_USER_CODE_REGION_START UpdateEntity
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary> Updates this entity in the database, using the DAO class </summary>
		''' <param name="updateRestriction">Predicate expression which defines extra restriction(s) for the update query.</param>
		''' <returns>True if the update succeeded without concurrency collision, false otherwise.</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicate) As Boolean
			Dim dao As ApunteEstatusDAO = CreateDAOInstance()
			' When updateRestriction excludes the row, nothing is updated and False is returned.
			Return dao.UpdateExisting(Fields, Transaction, updateRestriction)
			' __LLBLGENPRO_USER_CODE_REGION_START UpdateEntity_1
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function


		''' <summary> Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IValidator)
			OnInitializing()
			' Fields are created before the members. No fetch runs, so the entity starts new with
			' default field values.
			Fields = CreateFields()
			IsNew = True
			Validator = validatorToUse

			InitClassMembers()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub

		''' <summary>Creates entity fields object for this entity. Used in constructor to setup this entity in a polymorphic scenario.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ApunteEstatusEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As Global.SD.LLBLGen.Pro.ORMSupportClasses.ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function


		''' <summary>Gets all related data objects, stored by name. The name is the field name mapped onto the relation for that particular data element.</summary>
		''' <returns>Dictionary with per name the related referenced data element, which can be an entity collection or an entity or null</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			toReturn.Add("Apunte", _apunte)
			toReturn.Add("ApunteTipoCollectionViaApunte", _apunteTipoCollectionViaApunte)
			toReturn.Add("ClienteCollectionViaApunte", _clienteCollectionViaApunte)
			toReturn.Add("EmpresaCollectionViaApunte", _empresaCollectionViaApunte)
			toReturn.Add("EntidadCollectionViaApunte_", _entidadCollectionViaApunte_)
			toReturn.Add("EntidadCollectionViaApunte", _entidadCollectionViaApunte)
			toReturn.Add("ImportacionCollectionViaApunte", _importacionCollectionViaApunte)
			toReturn.Add("PlanCollectionViaApunte", _planCollectionViaApunte)
			toReturn.Add("ProveedorCollectionViaApunte", _proveedorCollectionViaApunte)
			Return toReturn
		End Function


		''' <summary> Initializes the the entity and fetches the data related to the entity in this entity.</summary>
		''' <param name="idapunteEstatus"></param>
		''' <param name="validator">The validator object for this ApunteEstatusEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(ByVal idapunteEstatus As Integer, ByVal validator As Global.SD.LLBLGen.Pro.ORMSupportClasses.IValidator, ByVal prefetchPathToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath)
			OnInitializing()
			MyBase.Validator = validator
			' The collections are created before the fetch because a prefetch path fills them
			' through SetRelatedEntityProperty, which adds to these members.
			InitClassMembers()

			Fields = CreateFields()
			' The context and the field list are always Nothing here; only the prefetch path is
			' passed on.
			Dim wasSuccesful As Boolean = Fetch(idapunteEstatus, prefetchPathToUse, Nothing, Nothing)
			' When no row matches, the entity stays new and keeps the requested key in field 0.
			IsNew = Not wasSuccesful

			' __LLBLGENPRO_USER_CODE_REGION_START InitClass_Fetch
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' Only _apunte is given this entity as its container, under the name "ApunteEstatus".
			' The m:n collections are plain collections filled by query.
			Me._apunte = New ApunteCollection(New ApunteEntityFactory())
			Me._apunte.SetContainingEntityInfo(Me, "ApunteEstatus")
			Me._alwaysFetchApunte = False
			Me._alreadyFetchedApunte = False
			Me._apunteTipoCollectionViaApunte = New ApunteTipoCollection(New ApunteTipoEntityFactory())
			Me._alwaysFetchApunteTipoCollectionViaApunte = False
			Me._alreadyFetchedApunteTipoCollectionViaApunte = False
			Me._clienteCollectionViaApunte = New ClienteCollection(New ClienteEntityFactory())
			Me._alwaysFetchClienteCollectionViaApunte = False
			Me._alreadyFetchedClienteCollectionViaApunte = False
			Me._empresaCollectionViaApunte = New EmpresaCollection(New EmpresaEntityFactory())
			Me._alwaysFetchEmpresaCollectionViaApunte = False
			Me._alreadyFetchedEmpresaCollectionViaApunte = False
			Me._entidadCollectionViaApunte_ = New EntidadCollection(New EntidadEntityFactory())
			Me._alwaysFetchEntidadCollectionViaApunte_ = False
			Me._alreadyFetchedEntidadCollectionViaApunte_ = False
			' A separate instance from the origin-side collection above, so origin and destination
			' results never share a collection.
			Me._entidadCollectionViaApunte = New EntidadCollection(New EntidadEntityFactory())
			Me._alwaysFetchEntidadCollectionViaApunte = False
			Me._alreadyFetchedEntidadCollectionViaApunte = False
			Me._importacionCollectionViaApunte = New ImportacionCollection(New ImportacionEntityFactory())
			Me._alwaysFetchImportacionCollectionViaApunte = False
			Me._alreadyFetchedImportacionCollectionViaApunte = False
			Me._planCollectionViaApunte = New PlanCollection(New PlanEntityFactory())
			Me._alwaysFetchPlanCollectionViaApunte = False
			Me._alreadyFetchedPlanCollectionViaApunte = False
			Me._proveedorCollectionViaApunte = New ProveedorCollection(New ProveedorEntityFactory())
			Me._alwaysFetchProveedorCollectionViaApunte = False
			Me._alreadyFetchedProveedorCollectionViaApunte = False

			' Runs after every member above has been set.
			PerformDependencyInjection()

			OnInitClassMembersComplete()
		End Sub

		''' <summary>Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Runs once, from the shared constructor. Both dictionaries are shared by all
			' instances of this type.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			' Each field gets an empty inner dictionary, so all five names are present but carry
			' no properties. The names must match the property names below.
			_fieldsCustomProperties.Add("IdapunteEstatus", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdidiomaApunteEstatus", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("SecuenciaApunteEstatus", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreApunteEstatus", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasApunteEstatus", fieldHashtable)
		End Sub

		''' <summary> Fetches the entity from the persistent storage. Do not call directly, but through FetchUsingPK and other overloads</summary>
		''' <param name="idapunteEstatus"></param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful. </param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Private Function Fetch(ByVal idapunteEstatus As Integer, ByVal prefetchPathToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath, ByVal contextToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.Context, ByVal excludedIncludedFields As Global.SD.LLBLGen.Pro.ORMSupportClasses.ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()

				' Field 0 is IdapunteEstatus. The key is written straight into the field,
				' bypassing the property setter, so FetchExisting has the value to look up.
				Fields(0).ForcedCurrentValueWrite(idapunteEstatus)

				dao.FetchExisting(Me, Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A missing row is not an error. The state is simply not Fetched, and False is
				' returned.
				Dim toReturn As Boolean = (Fields.State = EntityState.Fetched)
				' __LLBLGENPRO_USER_CODE_REGION_START FetchInjection
				' __LLBLGENPRO_USER_CODE_REGION_END
				Return toReturn
			Finally
				' Runs even when the fetch throws, so every OnFetch is matched by an
				' OnFetchComplete.
				OnFetchComplete()
			End Try
		End Function

		''' <summary> Creates a new DAO instance so code which is in the base class can get a new DAO. Is the single 
		''' location in the base class where a new DAO instance is created, so it can be overridden in inherited classes to inject
		''' a different type of DAO instance.</summary>
		''' <returns>A new IDAO instance of the type capable of handling this type of entity</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Fetch, InsertEntity and UpdateEntity all get their DAO here, so overriding this
			' changes every database call of the class.
			Return DAOFactory.CreateApunteEstatusDAO()
		End Function

		''' <summary> Creates a new Factory instance so code which is in the base class can get a new Factory. Is the single 
		''' location in the base class where a new Factory instance is created, so it can be overridden in inherited classes to inject
		''' a different type of Factory instance.</summary>
		''' <returns>A new IEntityFactory instance of the type capable of creating this type of entity</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ApunteEstatusEntityFactory()
		End Function


		''' <summary>Gets the ORM meta data definitions of relations directly related to ApunteEstatusEntity</summary>
		Public Shared ReadOnly Property Relations() As CysaTo.RelationClasses.ApunteEstatusRelations
			Get
				' A new relations object is returned on every call.
				Return New CysaTo.RelationClasses.ApunteEstatusRelations()
			End Get
		End Property

		''' <summary>The CustomProperties of this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used for eager loading of related Apunte entity collection. Using this prefetch path will make this entity be eagerly fetched in a prefetch operation.</summary>
		Public Shared ReadOnly Property PrefetchPathApunte() As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				' Takes the first and only relation of the "Apunte" case. Adding a relation ahead
				' of it in GetRelationsForField would change which one this path uses.
				Return New Global.SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ApunteCollection(), CType(ApunteEstatusEntity.GetRelationsForField("Apunte")(0), IEntityRelation), 5, 4, 0, Nothing, Nothing, Nothing, "Apunte", Global.SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used for eager loading of related ApunteTipo entity collection which are related via 'Apunte_'. Using this prefetch path will make this entity be eagerly fetched in a prefetch operation.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaApunte() As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				' The first hop is aliased "Apunte_" to match the alias that GetRelationsForField
				' gives the entry table.
				Dim relationPredicates As IEntityRelation = CType(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, IEntityRelation)
				relationPredicates.SetAliases(String.Empty, "Apunte_")

				Return New Global.SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ApunteTipoCollection(), relationPredicates, 5, 6, 0, Nothing, Nothing, ApunteEstatusEntity.GetRelationsForField("ApunteTipoCollectionViaApunte"), "ApunteTipoCollectionViaApunte", Global.SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used for eager loading of related Cliente entity collection which are related via 'Apunte_'. Using this prefetch path will make this entity be eagerly fetched in a prefetch operation.</summary>
		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaApunte() As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relationPredicates As IEntityRelation = CType(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, IEntityRelation)
				relationPredicates.SetAliases(String.Empty, "Apunte_")

				Return New Global.SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ClienteCollection(), relationPredicates, 5, 10, 0, Nothing, Nothing, ApunteEstatusEntity.GetRelationsForField("ClienteCollectionViaApunte"), "ClienteCollectionViaApunte", Global.SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used for eager loading of related Empresa entity collection which are related via 'Apunte_'. Using this prefetch path will make this entity be eagerly fetched in a prefetch operation.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaApunte() As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relationPredicates As IEntityRelation = CType(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, IEntityRelation)
				relationPredicates.SetAliases(String.Empty, "Apunte_")

				Return New Global.SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(), relationPredicates, 5, 17, 0, Nothing, Nothing, ApunteEstatusEntity.GetRelationsForField("EmpresaCollectionViaApunte"), "EmpresaCollectionViaApunte", Global.SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used for eager loading of related Entidad entity collection which are related via 'Apunte_'. Using this prefetch path will make this entity be eagerly fetched in a prefetch operation.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte_() As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relationPredicates As IEntityRelation = CType(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, IEntityRelation)
				relationPredicates.SetAliases(String.Empty, "Apunte_")

				' Both Entidad paths pass the same numeric arguments. Only the relation set and
				' the name differ, and they decide origin versus destination.
				Return New Global.SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), relationPredicates, 5, 19, 0, Nothing, Nothing, ApunteEstatusEntity.GetRelationsForField("EntidadCollectionViaApunte_"), "EntidadCollectionViaApunte_", Global.SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used for eager loading of related Entidad entity collection which are related via 'Apunte_'. Using this prefetch path will make this entity be eagerly fetched in a prefetch operation.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte() As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relationPredicates As IEntityRelation = CType(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, IEntityRelation)
				relationPredicates.SetAliases(String.Empty, "Apunte_")

				Return New Global.SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), relationPredicates, 5, 19, 0, Nothing, Nothing, ApunteEstatusEntity.GetRelationsForField("EntidadCollectionViaApunte"), "EntidadCollectionViaApunte", Global.SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used for eager loading of related Importacion entity collection which are related via 'Apunte_'. Using this prefetch path will make this entity be eagerly fetched in a prefetch operation.</summary>
		Public Shared ReadOnly Property PrefetchPathImportacionCollectionViaApunte() As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relationPredicates As IEntityRelation = CType(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, IEntityRelation)
				relationPredicates.SetAliases(String.Empty, "Apunte_")

				Return New Global.SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionCollection(), relationPredicates, 5, 23, 0, Nothing, Nothing, ApunteEstatusEntity.GetRelationsForField("ImportacionCollectionViaApunte"), "ImportacionCollectionViaApunte", Global.SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used for eager loading of related Plan entity collection which are related via 'Apunte_'. Using this prefetch path will make this entity be eagerly fetched in a prefetch operation.</summary>
		Public Shared ReadOnly Property PrefetchPathPlanCollectionViaApunte() As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relationPredicates As IEntityRelation = CType(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, IEntityRelation)
				relationPredicates.SetAliases(String.Empty, "Apunte_")

				Return New Global.SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.PlanCollection(), relationPredicates, 5, 29, 0, Nothing, Nothing, ApunteEstatusEntity.GetRelationsForField("PlanCollectionViaApunte"), "PlanCollectionViaApunte", Global.SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used for eager loading of related Proveedor entity collection which are related via 'Apunte_'. Using this prefetch path will make this entity be eagerly fetched in a prefetch operation.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaApunte() As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relationPredicates As IEntityRelation = CType(ApunteEstatusEntity.Relations.ApunteEntityUsingIdapunteEstatus, IEntityRelation)
				relationPredicates.SetAliases(String.Empty, "Apunte_")

				Return New Global.SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ProveedorCollection(), relationPredicates, 5, 31, 0, Nothing, Nothing, ApunteEstatusEntity.GetRelationsForField("ProveedorCollectionViaApunte"), "ProveedorCollectionViaApunte", Global.SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns the full name for this entity, which is important for the DAO to find persistence info for this entity.</summary>
		<XmlIgnore()> <Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ApunteEstatusEntity"
			End Get
		End Property

		''' <summary>The custom properties for the type of this entity instance.</summary>
		<XmlIgnore()> <Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return ApunteEstatusEntity.CustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of this entity type. The returned Hashtable contains per fieldname a hashtable of name-value pairs.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of the type of this entity instance. The returned Hashtable contains per fieldname a hashtable of name-value pairs.</summary>
		<XmlIgnore()> <Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return ApunteEstatusEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary>The IdapunteEstatus property of the Entity ApunteEstatus</summary>
		Public Overridable Property IdapunteEstatus() As Integer
			Get
				' If GetValue returns Nothing, CInt yields 0, so a 0 here cannot be told apart
				' from a missing value. Use TestCurrentFieldValueForNull to distinguish them.
				Return CInt(GetValue(0, True))
			End Get
			Set(ByVal value As Integer)
				' Index 0 must stay the position of IdapunteEstatus in the field set, since Fetch
				' writes the key to the same index.
				SetValue(0, value, True)
			End Set
		End Property

		''' <summary>The IdidiomaApunteEstatus property of the Entity ApunteEstatus</summary>
		Public Overridable Property IdidiomaApunteEstatus() As Integer
			Get
				' Index 1 must match the order of the field set. A missing value reads as 0
				' through CInt.
				Return CInt(GetValue(1, True))
			End Get
			Set(ByVal value As Integer)
				SetValue(1, value, True)
			End Set
		End Property

		''' <summary>The SecuenciaApunteEstatus property of the Entity ApunteEstatus</summary>
		Public Overridable Property SecuenciaApunteEstatus() As Integer
			Get
				' Index 2 must match the order of the field set. A missing value reads as 0
				' through CInt.
				Return CInt(GetValue(2, True))
			End Get
			Set(ByVal value As Integer)
				SetValue(2, value, True)
			End Set
		End Property

		''' <summary>The NombreApunteEstatus property of the Entity ApunteEstatus</summary>
		Public Overridable Property NombreApunteEstatus() As String
			Get
				' CStr of Nothing stays Nothing, so callers must allow for a missing name.
				Return CStr(GetValue(3, True))
			End Get
			Set(ByVal value As String)
				SetValue(3, value, True)
			End Set
		End Property

		''' <summary>The NotasApunteEstatus property of the Entity ApunteEstatus</summary>
		Public Overridable Property NotasApunteEstatus() As String
			Get
				' CStr of Nothing stays Nothing, so notes may come back as Nothing.
				Return CStr(GetValue(4, True))
			End Get
			Set(ByVal value As String)
				SetValue(4, value, True)
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ApunteEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property Apunte() As ApunteCollection
			Get
				' Reading this property can query the database: on first access, and on every
				' access while AlwaysFetchApunte is True.
				Return GetMultiApunte(False)
			End Get
		End Property

		''' <summary>Sets / gets the lazy loading flag for Apunte. When set to true, Apunte is always refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchApunte() As Boolean
			Get
				Return _alwaysFetchApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property Apunte already has been fetched. Setting this property to false when Apunte has been fetched
		''' will clear the Apunte collection well. Setting this property to true while Apunte hasn't been fetched disables lazy loading for Apunte</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedApunte() As Boolean
			Get
				Return _alreadyFetchedApunte
			End Get
			Set(ByVal value As Boolean)
				' Setting False clears the collection only if it was marked fetched, so the next
				' access queries again. Setting True without a fetch leaves the collection as it
				' is and stops lazy loading.
				If _alreadyFetchedApunte AndAlso Not value AndAlso Not (_apunte Is Nothing) Then
					_apunte.Clear()
				End If
				_alreadyFetchedApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ApunteTipoEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ApunteTipoCollectionViaApunte() As ApunteTipoCollection
			Get
				' Reading this can query the database on first access, or on every access while
				' the AlwaysFetch flag is set.
				Return GetMultiApunteTipoCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Sets / gets the lazy loading flag for ApunteTipoCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchApunteTipoCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteTipoCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunteTipoCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ApunteTipoCollectionViaApunte already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedApunteTipoCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedApunteTipoCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Setting False after a load clears the collection. Setting True leaves it
				' untouched and blocks the lazy query.
				If _alreadyFetchedApunteTipoCollectionViaApunte AndAlso Not value AndAlso Not (_apunteTipoCollectionViaApunte Is Nothing) Then
					_apunteTipoCollectionViaApunte.Clear()
				End If
				_alreadyFetchedApunteTipoCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ClienteCollectionViaApunte() As ClienteCollection
			Get
				Return GetMultiClienteCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Sets / gets the lazy loading flag for ClienteCollectionViaApunte.</summary>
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
				' Setting False after a load clears the collection. Setting True leaves it
				' untouched and blocks the lazy query.
				If _alreadyFetchedClienteCollectionViaApunte AndAlso Not value AndAlso Not (_clienteCollectionViaApunte Is Nothing) Then
					_clienteCollectionViaApunte.Clear()
				End If
				_alreadyFetchedClienteCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaApunte() As EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Sets / gets the lazy loading flag for EmpresaCollectionViaApunte.</summary>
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
				' Setting False after a load clears the collection. Setting True leaves it
				' untouched and blocks the lazy query.
				If _alreadyFetchedEmpresaCollectionViaApunte AndAlso Not value AndAlso Not (_empresaCollectionViaApunte Is Nothing) Then
					_empresaCollectionViaApunte.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaApunte_() As EntidadCollection
			Get
				' Origin-side Entidad collection; reading it can query the database.
				Return GetMultiEntidadCollectionViaApunte_(False)
			End Get
		End Property

		''' <summary>Sets / gets the lazy loading flag for EntidadCollectionViaApunte_.</summary>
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
				' Setting False after a load clears the origin-side collection. Setting True
				' blocks its lazy query.
				If _alreadyFetchedEntidadCollectionViaApunte_ AndAlso Not value AndAlso Not (_entidadCollectionViaApunte_ Is Nothing) Then
					_entidadCollectionViaApunte_.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaApunte_ = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaApunte() As EntidadCollection
			Get
				' Destination-side Entidad collection; reading it can query the database.
				Return GetMultiEntidadCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Sets / gets the lazy loading flag for EntidadCollectionViaApunte.</summary>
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
				' Setting False after a load clears the destination-side collection. Setting True
				' blocks its lazy query.
				If _alreadyFetchedEntidadCollectionViaApunte AndAlso Not value AndAlso Not (_entidadCollectionViaApunte Is Nothing) Then
					_entidadCollectionViaApunte.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ImportacionEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ImportacionCollectionViaApunte() As ImportacionCollection
			Get
				Return GetMultiImportacionCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Sets / gets the lazy loading flag for ImportacionCollectionViaApunte.</summary>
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
				' Setting False after a load clears the collection. Setting True leaves it
				' untouched and blocks the lazy query.
				If _alreadyFetchedImportacionCollectionViaApunte AndAlso Not value AndAlso Not (_importacionCollectionViaApunte Is Nothing) Then
					_importacionCollectionViaApunte.Clear()
				End If
				_alreadyFetchedImportacionCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property PlanCollectionViaApunte() As PlanCollection
			Get
				Return GetMultiPlanCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Sets / gets the lazy loading flag for PlanCollectionViaApunte.</summary>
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
				' Setting False after a load clears the collection. Setting True leaves it
				' untouched and blocks the lazy query.
				If _alreadyFetchedPlanCollectionViaApunte AndAlso Not value AndAlso Not (_planCollectionViaApunte Is Nothing) Then
					_planCollectionViaApunte.Clear()
				End If
				_alreadyFetchedPlanCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ProveedorCollectionViaApunte() As ProveedorCollection
			Get
				Return GetMultiProveedorCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Sets / gets the lazy loading flag for ProveedorCollectionViaApunte.</summary>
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
				' Setting False after a load clears the collection. Setting True leaves it
				' untouched and blocks the lazy query.
				If _alreadyFetchedProveedorCollectionViaApunte AndAlso Not value AndAlso Not (_proveedorCollectionViaApunte Is Nothing) Then
					_proveedorCollectionViaApunte.Clear()
				End If
				_alreadyFetchedProveedorCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in.</summary>
		<XmlIgnore()> <Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As Global.SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType
			Get
				Return Global.SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets or sets a value indicating whether this entity is a subtype</summary>
		<Browsable(False)> <XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the EntityType enum value for this entity.</summary>
		<XmlIgnore()> <Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 5
			End Get
		End Property

		''' <summary>Names of the related members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' Values must equal the keys used in GetRelationsForField, SetRelatedEntityProperty
			''' and GetRelatedData. A mismatch falls through to Case Else without error.
			''' </summary>
			Public Shared ReadOnly Apunte As String = "Apunte"
			Public Shared ReadOnly ApunteTipoCollectionViaApunte As String = "ApunteTipoCollectionViaApunte"
			Public Shared ReadOnly ClienteCollectionViaApunte As String = "ClienteCollectionViaApunte"
			Public Shared ReadOnly EmpresaCollectionViaApunte As String = "EmpresaCollectionViaApunte"
			Public Shared ReadOnly EntidadCollectionViaApunte_ As String = "EntidadCollectionViaApunte_"
			Public Shared ReadOnly EntidadCollectionViaApunte As String = "EntidadCollectionViaApunte"
			Public Shared ReadOnly ImportacionCollectionViaApunte As String = "ImportacionCollectionViaApunte"
			Public Shared ReadOnly PlanCollectionViaApunte As String = "PlanCollectionViaApunte"
			Public Shared ReadOnly ProveedorCollectionViaApunte As String = "ProveedorCollectionViaApunte"

			''' <summary>
			''' Private so that the class is never instantiated; only its shared fields are used.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
