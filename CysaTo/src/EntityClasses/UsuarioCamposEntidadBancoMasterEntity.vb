Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'UsuarioCamposEntidadBancoMaster'.<br/><br/></summary>
	<Serializable()>  _
	Public Class UsuarioCamposEntidadBancoMasterEntity
		Inherits CommonEntityBase
	
		Private WithEvents _usuarioCamposEntidadBancoMasterEntidad As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection
		''' <summary>
		''' AlwaysFetch overrides AlreadyFetched: with it set, every read of the property queries
		''' the database again.
		''' </summary>
		Private _alwaysFetchUsuarioCamposEntidadBancoMasterEntidad, _alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad As Boolean
		Private WithEvents _entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad, _alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad As Boolean
		Private WithEvents _empresa As EmpresaEntity
		''' <summary>
		''' ReturnsNewIfNotFound decides whether a missing company reads as a new empty entity or as
		''' Nothing.
		''' </summary>
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean

		''' <summary>
		''' Shared by every instance and built once in the shared constructor, so changes through
		''' the public properties affect all instances of this type.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))


		''' <summary>Static CTor for setting up custom property hashtables.</summary>
		Shared Sub New()
			' Runs once per type before first use, so the custom property dictionaries exist
			' before any instance or static property reads them.
			SetupCustomPropertyHashtables()
		End Sub
		''' <summary> CTor</summary>
		Public Sub New()
			MyBase.New()
			' A parameterless construction builds empty fields and stays new. It never touches the
			' database.
			Me.InitClassEmpty(nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="idusuarioCamposEntidadBancoMaster"></param>
		Public Sub New(idusuarioCamposEntidadBancoMaster As Integer)
			MyBase.New()
			' Loads the row on construction. If the key is not found, the instance stays new with
			' empty fields and does not throw.
			Me.InitClassFetch(idusuarioCamposEntidadBancoMaster, nothing, nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="idusuarioCamposEntidadBancoMaster"></param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(idusuarioCamposEntidadBancoMaster As Integer, prefetchPathToUse As IPrefetchPath)
			MyBase.New()
			Me.InitClassFetch(idusuarioCamposEntidadBancoMaster, nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="idusuarioCamposEntidadBancoMaster"></param>
		''' <param name="validator">The custom validator object for this UsuarioCamposEntidadBancoMasterEntity</param>
		Public Sub New(idusuarioCamposEntidadBancoMaster As Integer, validator As IValidator)
			MyBase.New()
			Me.InitClassFetch(idusuarioCamposEntidadBancoMaster, validator, nothing)
		End Sub
		
		''' <summary>Constructor which is used for dataportal root fetches.</summary>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			MyBase.New(info, context)
			_usuarioCamposEntidadBancoMasterEntidad = DirectCast(info.GetValue("_usuarioCamposEntidadBancoMasterEntidad", GetType(CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection)), CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection)
			_alwaysFetchUsuarioCamposEntidadBancoMasterEntidad = info.GetBoolean("_alwaysFetchUsuarioCamposEntidadBancoMasterEntidad")
			_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad = info.GetBoolean("_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad")
			_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad = DirectCast(info.GetValue("_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			_alwaysFetchEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad = info.GetBoolean("_alwaysFetchEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad")
			_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad = info.GetBoolean("_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad")
			_empresa = DirectCast(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			If Not _empresa Is Nothing Then
				' Attaches the after-save handler to the restored Empresa. It is skipped when
				' Empresa was written as Nothing, which always happens when the entity was marked
				' for deletion.
				AddHandler _empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			_empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			_alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			_alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")
			' Runs after every related member and flag has been restored from the stream.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary>Performs a desync setup when a field which is used in a FK relation to an entity is changed. This method is recursive.</summary>
		''' <param name="fieldIndex">Index of field.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
			' Changing the Idempresa FK makes the Empresa held in memory stale. It is detached,
			' with the Empresa side told but the FK left alone because it holds the new value. The
			' flag is cleared so the next read loads the company for the new Idempresa.
			Dim typedIndex As UsuarioCamposEntidadBancoMasterFieldIndex = CType(fieldIndex, UsuarioCamposEntidadBancoMasterFieldIndex)
			Select Case typedIndex
				Case UsuarioCamposEntidadBancoMasterFieldIndex.Idempresa
					DesetupSyncEmpresa(true, False)
					_alreadyFetchedEmpresa = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Returns the IInheritanceInfoProvider instance for the inheritance hierarchy this Entity instance is part of.</summary>
		''' <returns>IInheritanceInfoProvider instance</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Post deserialization routine for fixing up internals</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, "already fetched" is inferred from content. A collection read
			' back with 0 items counts as not fetched and loads lazily on next access.
			_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad = (_usuarioCamposEntidadBancoMasterEntidad.Count > 0)
			_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad = (_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.Count > 0)
			' A restored Empresa counts as fetched. Nothing means the next read loads it by
			' Idempresa.
			_alreadyFetchedEmpresa = (_empresa IsNot Nothing)
		End Sub

		''' <summary>Gets the relations to other entities in this class has, with the field fieldName.</summary>
		''' <param name="fieldName">Name of the field to get the relations for.</param>
		''' <returns>relations if the field is a FkeyField, otherwise an empty set.</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			' Delegates to the shared lookup. An unknown field name yields an empty
			' RelationCollection, not an error.
			Return GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relations to other entities in this class has, with the field fieldName.</summary>
		''' <param name="fieldName">Name of the field to get the relations for.</param>
		''' <returns>relations if the field is a FKField, otherwise an empty set.</returns>
		Public Shared Function GetRelationsForField(fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = new RelationCollection()
			Select Case fieldName
				Case "Empresa"
					toReturn.Add(UsuarioCamposEntidadBancoMasterEntity.Relations.EmpresaEntityUsingIdempresa)
				Case "UsuarioCamposEntidadBancoMasterEntidad"
					toReturn.Add(UsuarioCamposEntidadBancoMasterEntity.Relations.UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdusuarioCamposEntidadBancoMaster)
				Case "EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad"
					' The m:n path is master (aliased "UsuarioCamposEntidadBancoMasterEntity__"),
					' then link table ("UsuarioCamposEntidadBancoMasterEntidad_"), then Entidad.
					' Entidad is left unaliased because it is the table the collection itself
					' reads.
					toReturn.Add(UsuarioCamposEntidadBancoMasterEntity.Relations.UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdusuarioCamposEntidadBancoMaster, "UsuarioCamposEntidadBancoMasterEntity__", "UsuarioCamposEntidadBancoMasterEntidad_", JoinHint.None)
					toReturn.Add(UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.EntidadEntityUsingIdentidad, "UsuarioCamposEntidadBancoMasterEntidad_", String.Empty, JoinHint.None)
			End Select
			Return toReturn
		End Function

		''' <summary>Used by the deserialization constructor so the objects it sets up for this instance get their Parent Entity set after deserialization</summary>
		<EditorBrowsable(EditorBrowsableState.Never)>  _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
			Dim toSerialize As IEntity = Nothing
			Dim toSerializeCollection As IEntityCollection = Nothing

			toSerializeCollection = Nothing
			' An entity marked for deletion serializes its related collections and Empresa as
			' Nothing. The deserializing constructor then restores them as Nothing too.
			If Not MarkedForDeletion Then
				toSerializeCollection = _usuarioCamposEntidadBancoMasterEntidad
			End If
			' The key strings here must match those read in the deserialization constructor. A
			' mismatch there fails when the value is read back.
			info.AddValue("_usuarioCamposEntidadBancoMasterEntidad", toSerializeCollection)
			info.AddValue("_alwaysFetchUsuarioCamposEntidadBancoMasterEntidad", _alwaysFetchUsuarioCamposEntidadBancoMasterEntidad)
			info.AddValue("_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad", _alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad)

			toSerializeCollection = Nothing
			If Not MarkedForDeletion Then
				toSerializeCollection = _entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad
			End If
			info.AddValue("_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad", toSerializeCollection)
			info.AddValue("_alwaysFetchEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad", _alwaysFetchEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad)
			info.AddValue("_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad", _alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad)

			toSerialize = Nothing
			If Not MarkedForDeletion Then
				toSerialize = _empresa
			End If
			info.AddValue("_empresa", toSerialize)
			info.AddValue("_empresaReturnsNewIfNotFound", _empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", _alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", _alreadyFetchedEmpresa)
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as a related entity.</param>
		<EditorBrowsable(EditorBrowsableState.Never)>  _
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
			Select Case propertyName
				Case "Empresa"
					' The flag is set before assigning Empresa so the value being supplied is
					' treated as loaded rather than fetched again.
					_alreadyFetchedEmpresa = True
					Me.Empresa = DirectCast(entity, EmpresaEntity)
				Case "UsuarioCamposEntidadBancoMasterEntidad"
					' The flag is set before reading the collection property. Otherwise that read
					' would start a lazy load, unless AlwaysFetch is on, before the entity is
					' added.
					_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad = True
					If entity IsNot Nothing Then
						Me.UsuarioCamposEntidadBancoMasterEntidad.Add(DirectCast(entity, UsuarioCamposEntidadBancoMasterEntidadEntity))
					End If
				Case "EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad"
					' Same ordering as above: the flag is set first so the property read does not
					' trigger a database fetch.
					_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad = True
					If entity IsNot Nothing Then
						Me.EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.Add(DirectCast(entity, EntidadEntity))
					End If
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified.</summary>
		''' <param name="relatedEntity">Entity to set as a related entity.</param>
		''' <param name="fieldName">Name of the field mapped onto the property to set the related entity to.</param>
		<EditorBrowsable(EditorBrowsableState.Never)>  _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
			Select Case fieldName
				Case "Empresa"
					SetupSyncEmpresa(relatedEntity)
				Case "UsuarioCamposEntidadBancoMasterEntidad"
					' Adds to the field directly, bypassing the property, so linking a row never
					' starts a lazy fetch of the whole collection.
					_usuarioCamposEntidadBancoMasterEntidad.Add(DirectCast(relatedEntity, UsuarioCamposEntidadBancoMasterEntidadEntity))
			End Select
		End Sub

		''' <summary>Unsets the related entity property which maps on the field specified. If the property is a single entity, it will set it to Nothing (or empty entity if NoLongerElement is true), otherwise it will remove the entity
		''' specified from the collection.</summary>
		''' <param name="relatedEntity">Entity to unset as a related entity.</param>
		''' <param name="fieldName">Name of the field mapped onto the property to set the related entity to.</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)>  _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Empresa"
					' Here the Empresa side starts the unlink, so it is not signalled back. The FK
					' fields are reset because the link is being removed.
					DesetupSyncEmpresa(false, true)
				Case "UsuarioCamposEntidadBancoMasterEntidad"
					MyBase.PerformRelatedEntityRemoval(_usuarioCamposEntidadBancoMasterEntidad, relatedEntity, signalRelatedEntityManyToOne)
			End Select
		End Sub

		''' <summary>Gets a collection of related entities referenced by this entity which don't depend on this entity (and thus can be seen as entities this entity depends on). (e.g. this entity is of type OrderDetailEntity, the
		''' returned collection could contain an OrderEntity). The resultset is fetched from the persistent storage
		''' if not yet fetched.</summary>
		''' <returns>Entity collection</returns>
		Public Overrides Function GetDependingRelatedEntities() as List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			' Empresa is the only entity this row depends on, through the Idempresa FK. It is
			' returned only when it has been loaded or assigned, never fetched here.
			If Not _empresa Is Nothing Then
				toReturn.Add(_empresa)
			End If
			Return toReturn
		End Function

		''' <summary>Gets a collection of related entities referenced by this entity which depend on this entity and don't stand on their own. (e.g. OrderDetailEntity). The resultset is fetched from the persistent storage
		''' if not yet fetched.</summary>
		''' <returns>Entity collection</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' Always empty: no related entity depends 1:1 on this one.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a collection of related entity collections referenced by this entity which are the members of this entity. (e.g. OrderEntity), and not dependent on this entity (e.g.
		''' CustomerEntity). The resultset collection is collected using the fetched related entities.</summary>
		''' <returns>Entity collections in a list</returns>
		Public Overrides Function GetMemberEntityCollections() as List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			' Only the 1:n link rows are member collections. The m:n Entidad collection is reached
			' through those rows and is not listed.
			toReturn.Add(_usuarioCamposEntidadBancoMasterEntidad)
			Return toReturn
		End Function

		''' <summary>
		''' Fetches the entity from the persistent storage. 
		''' </summary>
		''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMaster which data should be fetched into this UsuarioCamposEntidadBancoMaster object</param>
		''' <returns>true if Fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(idusuarioCamposEntidadBancoMaster As Integer) As Boolean
			return FetchUsingPK(idusuarioCamposEntidadBancoMaster, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Fetches the entity from the persistent storage. 
		''' </summary>
		''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMaster which data should be fetched into this UsuarioCamposEntidadBancoMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>true if Fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(idusuarioCamposEntidadBancoMaster As Integer, prefetchPathToUse As IPrefetchPath) As Boolean
			return FetchUsingPK(idusuarioCamposEntidadBancoMaster, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>
		''' Fetches the entity from the persistent storage. 
		''' </summary>
		''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMaster which data should be fetched into this UsuarioCamposEntidadBancoMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context to use for this fetch</param>
		''' <returns>true if Fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(idusuarioCamposEntidadBancoMaster As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			return Fetch(idusuarioCamposEntidadBancoMaster, prefetchPathToUse, contextToUse, Nothing)
		End Function
		
		''' <summary>
		''' Fetches the entity from the persistent storage. 
		''' </summary>
		''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMaster which data should be fetched into this UsuarioCamposEntidadBancoMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context to use for this fetch</param>
		''' <param name="excludedIncludedFields">The list of fields to exclude / include from the fetch (one and not both, otherwise an exception is thrown.</param>
		''' <returns>true if Fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(idusuarioCamposEntidadBancoMaster As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idusuarioCamposEntidadBancoMaster, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function	

		''' <summary> Refetches this entity from the persistent storage</summary>
		''' <returns>true if succeeded</returns>
		Public Overrides Function Refetch() As Boolean
			' Reloads by the current PK value. On an unsaved new entity that value is the Integer
			' default of 0.
			Return Fetch(Me.IdusuarioCamposEntidadBancoMaster, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Checks if the field's original value is Null
		''' </summary>
		''' <param name="fieldIndex">Index of the field to check</param>
		''' <returns>true if the field's original value is Null, false otherwise</returns>		
		Public Function TestOriginalFieldValueForNull(fieldIndex As UsuarioCamposEntidadBancoMasterFieldIndex) As Boolean
			Return Fields(fieldIndex).IsNull
		End Function

		''' <summary>
		''' Checks if the field's current value is Null
		''' </summary>
		''' <param name="fieldIndex">Index of the field to check</param>
		''' <returns>true if the field's current value is Null, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(fieldIndex As UsuarioCamposEntidadBancoMasterFieldIndex) As Boolean
			' Checks the in-memory current value, not the value originally read from the database.
			Return CheckIfCurrentFieldValueIsNull(fieldIndex)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioCamposEntidadBancoMasterEntidadEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related UsuarioCamposEntidadBancoMasterEntidad and will refetch the collection from the persistent storage</param>
		''' <returns>Collection with the related entities. If no related entities are found, it returns an empty collection</returns>
		Public Function GetMultiUsuarioCamposEntidadBancoMasterEntidad(forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection
			Return GetMultiUsuarioCamposEntidadBancoMasterEntidad(forceFetch, _usuarioCamposEntidadBancoMasterEntidad.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioCamposEntidadBancoMasterEntidadEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related UsuarioCamposEntidadBancoMasterEntidad and will refetch the collection from the persistent storage</param>
		''' <param name="entityFactoryToUse">The entity factory to use, to create the related entities.</param>
		''' <returns>Collection with the related entities. If no related entities are found, it returns an empty collection</returns>
		Public Function GetMultiUsuarioCamposEntidadBancoMasterEntidad(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection
			Return GetMultiUsuarioCamposEntidadBancoMasterEntidad(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioCamposEntidadBancoMasterEntidadEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related UsuarioCamposEntidadBancoMasterEntidad and will refetch the collection from the persistent storage</param>
		''' <param name="Filter">A predicate expression (filter) to limit the entities returned.</param>
		''' <returns>Collection with the related entities. If no related entities are found, it returns an empty collection</returns>
		Public Function GetMultiUsuarioCamposEntidadBancoMasterEntidad(forceFetch As Boolean, Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection
			Return GetMultiUsuarioCamposEntidadBancoMasterEntidad(forceFetch, _usuarioCamposEntidadBancoMasterEntidad.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioCamposEntidadBancoMasterEntidadEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related UsuarioCamposEntidadBancoMasterEntidad and will refetch the collection from the persistent storage</param>
		''' <param name="entityFactoryToUse">The entity factory to use, to create the related entities.</param>
		''' <param name="Filter">A predicate expression (filter) to limit the entities returned.</param>
		''' <returns>Collection with the related entities. If no related entities are found, it returns an empty collection</returns>
 		Public Overridable Function GetMultiUsuarioCamposEntidadBancoMasterEntidad(forceFetch As Boolean, entityFactoryToUse As IEntityFactory, Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection
			' Reads from the database only when the collection has not been loaded yet, a reload
			' is forced, or AlwaysFetch is on. During serialization, deserialization or design
			' mode it never queries and returns the collection as it stands, which may be empty.
			If ( (Not _alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad) Or forceFetch Or _alwaysFetchUsuarioCamposEntidadBancoMasterEntidad) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not Me.InDesignMode Then
				' Enlists the collection in this entity's transaction so the read uses the same
				' connection and sees rows written earlier in that transaction.
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCamposEntidadBancoMasterEntidad.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioCamposEntidadBancoMasterEntidad)
				End If
				' On a normal lazy load the collection is not cleared first, so rows already added
				' in memory stay and fetched rows are merged in. A forced fetch clears the
				' collection and reloads it.
				_usuarioCamposEntidadBancoMasterEntidad.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_usuarioCamposEntidadBancoMasterEntidad.EntityFactoryToUse = entityFactoryToUse
				End If
				' Limits the query to link rows whose master is this entity. Filter may be
				' Nothing, which adds no extra restriction.
				_usuarioCamposEntidadBancoMasterEntidad.GetMultiManyToOne(Nothing, Me, Filter)
				' Reset right after the fetch so later GetMulti calls on the same collection clear
				' it as usual.
				_usuarioCamposEntidadBancoMasterEntidad.SuppressClearInGetMulti=False
				' Set only after a fetch attempt. A result with zero rows still counts as fetched,
				' so an empty link list is not queried again unless forced.
				_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad = True
			End If
			return _usuarioCamposEntidadBancoMasterEntidad
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposEntidadBancoMasterEntidad'. These settings will be taken into account
		''' when the property UsuarioCamposEntidadBancoMasterEntidad is requested or GetMultiUsuarioCamposEntidadBancoMasterEntidad is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersUsuarioCamposEntidadBancoMasterEntidad(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression)
			' set the parameters on the object
			_usuarioCamposEntidadBancoMasterEntidad.SortClauses=sortClauses
			_usuarioCamposEntidadBancoMasterEntidad.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad and will refetch the collection from the persistent storage</param>
		''' <returns>Collection with the related entities. If no related entities are found, it returns an empty collection</returns>
		Public Function GetMultiEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(forceFetch, _entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad and will refetch the collection from the persistent storage</param>
		''' <param name="entityFactoryToUse">The entity factory to use, to create the related entities.</param>
		''' <returns>Collection with the related entities. If no related entities are found, it returns an empty collection</returns>
		Public Overridable Function GetMultiEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			If ( (Not _alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad) Or forceFetch Or _alwaysFetchEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.ParticipatesInTransaction Then
					Transaction.Add(_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression
				' The alias here must match the alias given to this entity in GetRelationsForField
				' for "EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad". If either one
				' is renamed, the predicate points at a table alias that is not in the join.
				filter.Add(New FieldCompareValuePredicate(UsuarioCamposEntidadBancoMasterFields.IdusuarioCamposEntidadBancoMaster, ComparisonOperator.Equal, Me.IdusuarioCamposEntidadBancoMaster, "UsuarioCamposEntidadBancoMasterEntity__"))
				_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joins from Entidad back through the link rows to this master, using the aliased
				' relations, and filters on this entity's PK.
				_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.GetMulti(filter, GetRelationsForField("EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad"))
				_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.SuppressClearInGetMulti=False
				_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad = True
			End If
			return _entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad'. These settings will be taken into account
		''' when the property EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad is requested or GetMultiEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression)
			' set the parameters on the object
			_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.SortClauses=sortClauses
			_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related _empresa and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa(forceFetch As Boolean) As EmpresaEntity
			' The Empresa is loaded again when it has not been fetched, when a reload is forced,
			' or when AlwaysFetchEmpresa is set. It is never loaded while serializing,
			' deserializing or in design mode.
			If ( Not _alreadyFetchedEmpresa Or forceFetch Or _alwaysFetchEmpresa) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not Me.InDesignMode Then
				' When the lazy-load check says no load is needed, no query runs and fetchResult
				' stays False. The not-found branch below then decides what Empresa becomes.
				Dim requiresLazyLoad As Boolean = CheckIfLazyLoadingShouldOccur(UsuarioCamposEntidadBancoMasterEntity.Relations.EmpresaEntityUsingIdempresa)
				Dim newEntity As EmpresaEntity = New EmpresaEntity()
				If Me.ParticipatesInTransaction
					Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If requiresLazyLoad Then 
					fetchResult = newEntity.FetchUsingPK(Me.Idempresa) 
				End If
				If fetchResult Then
					If ActiveContext IsNot Nothing Then
						' With an active context, the context's instance for this row replaces the
						' freshly fetched one. Each row therefore maps to one object within that
						' context.
						newEntity = DirectCast(ActiveContext.[Get](newEntity), EmpresaEntity)
					End If
					Me.Empresa = newEntity
				Else
					If _empresaReturnsNewIfNotFound
						' If a load was attempted and found nothing, Empresa becomes a new empty
						' entity. If no load was needed, an Empresa already held is kept, and the
						' empty entity is used only when nothing is held.
						If requiresLazyLoad OrElse (Not requiresLazyLoad AndAlso _empresa Is Nothing)
							Me.Empresa = newEntity
						End If
					Else
						' With EmpresaReturnsNewIfNotFound off, a failed or skipped load detaches
						' Empresa and the property reads Nothing.
						Me.Empresa = Nothing
					End If
				End If
				' A miss leaves the flag False, so every later read queries again. For example,
				' with Idempresa = 5 and no such company row, each read of Empresa returns a new
				' empty entity and runs the lookup again.
				_alreadyFetchedEmpresa = fetchResult
				' The temporary entity was enlisted before the fetch. It is removed again when no
				' row was found so the transaction does not track an unused object.
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then	
					Transaction.Remove(newEntity)
				End If
			End If
			return _empresa
		End Function


		''' <summary>Adds the internal (those who are used for a GetMulti action to be executed directly from an instance of this entity) to the ActiveContext.</summary>
		Protected Overrides Sub AddInternalsToContext() 
			_usuarioCamposEntidadBancoMasterEntidad.ActiveContext = ActiveContext
			_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.ActiveContext = ActiveContext
			If _empresa IsNot Nothing 
				_empresa.ActiveContext = ActiveContext
			End If
		End Sub

		''' <summary>Saves the entity to the persistent storage</summary>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As DaoClasses.UsuarioCamposEntidadBancoMasterDAO = DirectCast(CreateDAOInstance(), DaoClasses.UsuarioCamposEntidadBancoMasterDAO)
			' Transaction is Nothing when the entity is not enlisted, and the insert then runs on
			' its own.
			Return dao.AddNew(Fields, Transaction)
		End Function

		#Region "Custom Property Hashtable Setup"
		''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
		private Shared Sub SetupCustomPropertyHashtables()
			' Every field gets its own empty dictionary, so lookups by field name never miss for
			' these seven fields.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("IdusuarioCamposEntidadBancoMaster", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("SecuenciaUsuarioCamposEntidadBancoMaster", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("NombreUsuarioCamposEntidadBancoMaster", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("NotasUsuarioCamposEntidadBancoMaster", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("EsRequeridoUsuarioCamposEntidadBancoMaster", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("EsBorradoUsuarioCamposEntidadBancoMaster", fieldHashtable)
		End Sub
		#End Region
		
		''' <summary> Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			' The Idempresa index passed here is the FK that resetFKFields clears.
			' "UsuarioCamposEntidadBancoMaster" is the name this entity has on the Empresa side.
			MyBase.PerformDesetupSyncRelatedEntity( _empresa, AddressOf OnEmpresaPropertyChanged, "Empresa", UsuarioCamposEntidadBancoMasterEntity.Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "UsuarioCamposEntidadBancoMaster", resetFKFields, New Integer() { CInt(UsuarioCamposEntidadBancoMasterFieldIndex.Idempresa) } )
			_empresa = Nothing
		End Sub

		''' <summary> sets the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			' Assigning the instance already held is a no-op. Without this guard the same Empresa
			' would be detached and its FK reset before being attached again.
			If _empresa IsNot relatedEntity Then		
				' Detaches the previous Empresa first, signalling it and resetting the FK, so only
				' the new one stays synced to this row.
				DesetupSyncEmpresa(true, true)
				_empresa = CType(relatedEntity, EmpresaEntity)
				MyBase.PerformSetupSyncRelatedEntity( _empresa, AddressOf OnEmpresaPropertyChanged, "Empresa", UsuarioCamposEntidadBancoMasterEntity.Relations.EmpresaEntityUsingIdempresa, True, _alreadyFetchedEmpresa, New String() { } )
			End If
		End Sub

		''' <summary>Handles property change notifications which are sent from a related entity a reference is held to via property _empresa</summary>
		''' <param name="sender">The sender.</param>
		''' <param name="e">The <see cref="System.ComponentModel.PropertyChangedEventArgs"/> instance containing the event data.</param>
		Private Sub OnEmpresaPropertyChanged( sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
			' No Empresa property change triggers any action on this entity.
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <returns>true if the entity was found in the persistent storage, false otherwise.</returns>
		Private Function Fetch(idusuarioCamposEntidadBancoMaster As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' field setup
				Fields(0).ForcedCurrentValueWrite(idusuarioCamposEntidadBancoMaster)

				dao.FetchExisting(Me, Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' True only when a row with that key was found. The Finally block below runs
				' OnFetchComplete even when the DAO throws, and the exception still propagates.
				return (Fields.State=EntityState.Fetched)
			Finally
				OnFetchComplete()
			End Try
		End Function
					
		''' <summary>Creates a new dao instance</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioCamposEntidadBancoMasterDAO()
		End Function
		
		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New FactoryClasses.UsuarioCamposEntidadBancoMasterEntityFactory()
		End Function
		
		''' <summary> Represents the (static) set of retrieval relations this entity has.</summary>
		Public Shared ReadOnly Property Relations() as UsuarioCamposEntidadBancoMasterRelations
			get 
				' Each read builds a new relations object, so repeated calls do not share an
				' instance.
				Return new UsuarioCamposEntidadBancoMasterRelations()
			End Get
		End Property
		''' <summary> Returns all defined custom properties at the level of this entity type.</summary>
		Public shared ReadOnly Property CustomProperties as Dictionary(Of String, String)
			get 
				return _customProperties
			End Get
		End Property
		''' <summary> Returns a prefetch path element which contains the relations to specifc entities. This method is meant to be used when
		''' prefetching related entities from this entity. </summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEntidadBancoMasterEntidad as IPrefetchPathElement
			get
				' Index (0) takes the single relation GetRelationsForField adds for this name. 37
				' is also the value this entity returns from LLBLGenProEntityTypeValue.
				return new PrefetchPathElement(new CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection(),
					CType(GetRelationsForField("UsuarioCamposEntidadBancoMasterEntidad")(0), IEntityRelation), 37, 38, 0, Nothing, Nothing, Nothing, "UsuarioCamposEntidadBancoMasterEntidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property
		''' <summary> Returns a prefetch path element which contains the relations to specifc entities. This method is meant to be used when
		''' prefetching related entities from this entity. </summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad as IPrefetchPathElement
			get
				Dim relationToUse as IEntityRelation = UsuarioCamposEntidadBancoMasterEntity.Relations.UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdusuarioCamposEntidadBancoMaster
				' The start side stays unaliased and the link side uses the same alias as the
				' relation chain passed below, so the prefetch join and the m:n filter refer to
				' the same link table.
				relationToUse.SetAliases(String.Empty, "UsuarioCamposEntidadBancoMasterEntidad_")
				Return new PrefetchPathElement(new CysaTo.CollectionClasses.EntidadCollection(),
					CType(relationToUse, IEntityRelation), 37, 19, 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad"), "EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property
		''' <summary> Returns a prefetch path element which contains the relations to specifc entities. This method is meant to be used when
		''' prefetching related entities from this entity. </summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa as IPrefetchPathElement
			get
				' Uses the single n:1 relation registered for "Empresa".
				return new PrefetchPathElement(new CysaTo.CollectionClasses.EmpresaCollection(),
					CType(GetRelationsForField("Empresa")(0), IEntityRelation), 37, 17, 0, Nothing, Nothing, Nothing, "Empresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return (New UsuarioCamposEntidadBancoMasterRelations()).GetAllRelations()
		End Function

		''' <summary>Updates the entity in the persistent storage</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As DaoClasses.UsuarioCamposEntidadBancoMasterDAO = DirectCast(CreateDAOInstance(), DaoClasses.UsuarioCamposEntidadBancoMasterDAO)
			Return dao.UpdateExisting(Fields, Transaction)		
		End Function

		''' <summary>Updates the entity in the persistent storage, but uses an updaterestriction.</summary>
		''' <param name="updateRestriction">The restriction to apply to the update query.</param>
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			Dim dao As DaoClasses.UsuarioCamposEntidadBancoMasterDAO = DirectCast(CreateDAOInstance(), DaoClasses.UsuarioCamposEntidadBancoMasterDAO)
			' The update also requires updateRestriction to hold for the row. If it does not, no
			' row is changed.
			Return dao.UpdateExisting(Fields, Transaction, updateRestriction)
		End Function

		''' <summary>Initializes this entity instance with empty values using the field information which is present in the EntityInfo this object references.</summary>
		''' <param name="validatorToUse">Validator to use for this entity.</param>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			OnInitializing()
			Fields = CreateFields()
			IsNew=True
			Validator = validatorToUse
			InitClassMembers()

			OnInitialized()

		End Sub
		
		''' <summary>Creates the entity fields object for this type.</summary>
		''' <remarks>Used internally for obtaining the Fields collection.</remarks>
		Protected Overridable Function CreateFields() As IEntityFields
			return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioCamposEntidadBancoMasterEntity)
		End Function
		
		''' <summary>Creates a new ITransaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
			return new CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function


		''' <summary>Creates the ITypeDefault instance used to provide client-requested default values for fields</summary>
		''' <returns>The ITypeDefaultValue implementation to use as the factory for constructing new default values</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return new CysaTo.HelperClasses.TypeDefaultValue()
		End Function


		''' <summary>Gets all related data objects, which aren't singular per definition, related to this object and stores them internally
		''' for re-use.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			toReturn.Add("Empresa", _empresa)
			toReturn.Add("UsuarioCamposEntidadBancoMasterEntidad", _usuarioCamposEntidadBancoMasterEntidad)
			toReturn.Add("EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad", _entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad)
			Return toReturn
		End Function

		''' <summary>Initializes this entity instance with the PK key values specified using the field information which is present in the EntityInfo this object references.</summary>
		''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMaster which data should be fetched into this UsuarioCamposEntidadBancoMaster object</param>
		''' <param name="validator">The validator object for this UsuarioCamposEntidadBancoMasterEntity</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Protected overridable Sub InitClassFetch(idusuarioCamposEntidadBancoMaster As Integer, validator As IValidator, prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			MyBase.Validator = validator
			InitClassMembers()
			Fields = CreateFields()
			' Fields must exist before Fetch, which writes the key into Fields(0).
			Dim fetchResult As Boolean = Fetch(idusuarioCamposEntidadBancoMaster, prefetchPathToUse, Nothing, Nothing)
			' A key that is not found leaves the entity new, so a later save inserts instead of
			' updating.
			IsNew=(fetchResult = False)
			OnInitialized()

		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()

			' The collection is tied to this entity under the name
			' "UsuarioCamposEntidadBancoMaster", the same member name used when syncing Empresa.
			_usuarioCamposEntidadBancoMasterEntidad = New CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection(New CysaTo.FactoryClasses.UsuarioCamposEntidadBancoMasterEntidadEntityFactory())
			_usuarioCamposEntidadBancoMasterEntidad.SetContainingEntityInfo(Me, "UsuarioCamposEntidadBancoMaster")
			_alwaysFetchUsuarioCamposEntidadBancoMasterEntidad = False
			_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad = False

			_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad = New CysaTo.CollectionClasses.EntidadCollection(New CysaTo.FactoryClasses.EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad = False
			_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad = False
			_empresa = Nothing
			' Defaults to True, so an Empresa that cannot be found reads as a new empty entity
			' rather than Nothing.
			_empresaReturnsNewIfNotFound = True
			_alwaysFetchEmpresa = False
			_alreadyFetchedEmpresa = False
			' Runs after all related members exist, so injected values are not overwritten by the
			' defaults above.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub
		
		#Region "Class Property Declarations"
		''' <summary>The name of the entity represented by this entity class.</summary>
		<Browsable(False), XmlIgnore()>
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "UsuarioCamposEntidadBancoMasterEntity"
			End Get
		End Property

		''' <summary> Returns all defined custom properties for this entity.</summary>
		<Browsable(False), XmlIgnore()>
		Public Overrides ReadOnly Property CustomPropertiesOfType() as Dictionary(Of String, String)
			get
				return CustomProperties
			End Get
		End Property
		''' <summary> Returns all defined custom properties for the fields of this entity.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() as Dictionary(Of String, Dictionary(Of String, String))
			get
				return _fieldsCustomProperties
			End Get
		End Property

		''' <summary> Returns the custom properties hierarchy for the fields of this entity.</summary>
		<XmlIgnore(), Browsable(False)>
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() as Dictionary(Of String, Dictionary(Of String, String))
			get
				return FieldsCustomProperties
			End Get
		End Property
		
		''' <summary>Gets or sets the IdusuarioCamposEntidadBancoMaster field.</summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEntidadBancoMaster"."IdusuarioCamposEntidadBancoMaster".<br/>Table field type characteristics (type, precision, scale, length): Int, 4, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, true, true</remarks>
		Public Overridable Property IdusuarioCamposEntidadBancoMaster As Integer
			Get
				Return CType(GetValue(UsuarioCamposEntidadBancoMasterFieldIndex.IdusuarioCamposEntidadBancoMaster, True), Integer)
			End Get
			Set
				SetValue(UsuarioCamposEntidadBancoMasterFieldIndex.IdusuarioCamposEntidadBancoMaster, value, True)
			End Set
		End Property
		''' <summary>Gets or sets the Idempresa field.</summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEntidadBancoMaster"."Idempresa".<br/>Table field type characteristics (type, precision, scale, length): Int, 4, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Idempresa As Integer
			Get
				Return CType(GetValue(UsuarioCamposEntidadBancoMasterFieldIndex.Idempresa, True), Integer)
			End Get
			Set
				SetValue(UsuarioCamposEntidadBancoMasterFieldIndex.Idempresa, value, True)
			End Set
		End Property
		''' <summary>Gets or sets the SecuenciaUsuarioCamposEntidadBancoMaster field.</summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEntidadBancoMaster"."SecuenciaUsuarioCamposEntidadBancoMaster".<br/>Table field type characteristics (type, precision, scale, length): Int, 4, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property SecuenciaUsuarioCamposEntidadBancoMaster As Integer
			Get
				Return CType(GetValue(UsuarioCamposEntidadBancoMasterFieldIndex.SecuenciaUsuarioCamposEntidadBancoMaster, True), Integer)
			End Get
			Set
				SetValue(UsuarioCamposEntidadBancoMasterFieldIndex.SecuenciaUsuarioCamposEntidadBancoMaster, value, True)
			End Set
		End Property
		''' <summary>Gets or sets the NombreUsuarioCamposEntidadBancoMaster field.</summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEntidadBancoMaster"."NombreUsuarioCamposEntidadBancoMaster".<br/>Table field type characteristics (type, precision, scale, length): VarChar, 0, 0, 200.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property NombreUsuarioCamposEntidadBancoMaster As String
			Get
				Return CStr(GetValue(UsuarioCamposEntidadBancoMasterFieldIndex.NombreUsuarioCamposEntidadBancoMaster, True))
			End Get
			Set
				SetValue(UsuarioCamposEntidadBancoMasterFieldIndex.NombreUsuarioCamposEntidadBancoMaster, value, True)
			End Set
		End Property
		''' <summary>Gets or sets the NotasUsuarioCamposEntidadBancoMaster field.</summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEntidadBancoMaster"."NotasUsuarioCamposEntidadBancoMaster".<br/>Table field type characteristics (type, precision, scale, length): VarChar, 0, 0, 500.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property NotasUsuarioCamposEntidadBancoMaster As String
			Get
				Return CStr(GetValue(UsuarioCamposEntidadBancoMasterFieldIndex.NotasUsuarioCamposEntidadBancoMaster, True))
			End Get
			Set
				SetValue(UsuarioCamposEntidadBancoMasterFieldIndex.NotasUsuarioCamposEntidadBancoMaster, value, True)
			End Set
		End Property
		''' <summary>Gets or sets the EsRequeridoUsuarioCamposEntidadBancoMaster field.</summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEntidadBancoMaster"."EsRequeridoUsuarioCamposEntidadBancoMaster".<br/>Table field type characteristics (type, precision, scale, length): Bit, 0, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property EsRequeridoUsuarioCamposEntidadBancoMaster As Boolean
			Get
				Return CBool(GetValue(UsuarioCamposEntidadBancoMasterFieldIndex.EsRequeridoUsuarioCamposEntidadBancoMaster, True))
			End Get
			Set
				SetValue(UsuarioCamposEntidadBancoMasterFieldIndex.EsRequeridoUsuarioCamposEntidadBancoMaster, value, True)
			End Set
		End Property
		''' <summary>Gets or sets the EsBorradoUsuarioCamposEntidadBancoMaster field.</summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEntidadBancoMaster"."EsBorradoUsuarioCamposEntidadBancoMaster".<br/>Table field type characteristics (type, precision, scale, length): Bit, 0, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property EsBorradoUsuarioCamposEntidadBancoMaster As Boolean
			Get
				Return CBool(GetValue(UsuarioCamposEntidadBancoMasterFieldIndex.EsBorradoUsuarioCamposEntidadBancoMaster, True))
			End Get
			Set
				SetValue(UsuarioCamposEntidadBancoMasterFieldIndex.EsBorradoUsuarioCamposEntidadBancoMaster, value, True)
			End Set
		End Property
		''' <summary>Gets the CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection collection of the related entities of type UsuarioCamposEntidadBancoMasterEntidadEntity</summary>
		Public Overridable ReadOnly Property UsuarioCamposEntidadBancoMasterEntidad() As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection
			Get
				return GetMultiUsuarioCamposEntidadBancoMasterEntidad(False)
			End Get
		End Property
		
		''' <summary>Gets or sets a value indicating whether the collection property UsuarioCamposEntidadBancoMasterEntidad should always be fetched in a GetMulti query, regardless
		''' of whether it has already been fetched.</summary>
		<Browsable(False)>
		Public Property AlwaysFetchUsuarioCamposEntidadBancoMasterEntidad() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposEntidadBancoMasterEntidad
			End Get
			Set(value As Boolean)
				_alwaysFetchUsuarioCamposEntidadBancoMasterEntidad = value
			End Set
		End Property


		''' <summary> Gets / sets whether the collection UsuarioCamposEntidadBancoMasterEntidad is already fetched. </summary>
		<Browsable(False)>
		Public Property AlreadyFetchedUsuarioCamposEntidadBancoMasterEntidad() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad
			End Get
			Set(value As Boolean)
				' Changing the flag from True to False empties the collection, so the next read
				' reloads it from scratch. Setting True never triggers a fetch.
				If _alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad AndAlso Not value AndAlso _usuarioCamposEntidadBancoMasterEntidad IsNot Nothing Then
					_usuarioCamposEntidadBancoMasterEntidad.Clear()
				End If	
				_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad = value
			End Set
		End Property


		''' <summary> Gets the collection of CysaTo.EntityClasses.EntidadEntity instances which 
		''' are related to this entity via a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad() As CysaTo.CollectionClasses.EntidadCollection
			Get
				return GetMultiEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(False)
			End Get
		End Property
		''' <summary>Gets or sets a value indicating whether the collection property EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad should always be fetched in a GetMulti query, regardless
		''' of whether it has already been fetched.</summary>
		<Browsable(False)>		
		Public Property AlwaysFetchEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad
			End Get
			Set(value As Boolean)
				_alwaysFetchEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad = value
			End Set
		End Property

		''' <summary> Gets / sets whether the collection EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad is already fetched. </summary>
		<Browsable(False)>		
		Public Property AlreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad
			End Get
			Set(value As Boolean)
				' Same rule as the 1:n collection: True to False clears the loaded Entidad rows so
				' the next read queries again.
				If _alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad AndAlso Not value AndAlso Not _entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad Is Nothing Then
					_entidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad = value	
			End Set
		End Property

		''' <summary>Gets or sets the related entity of type 'EmpresaEntity' which has to be set using a fetch action earlier. If no related entity
		''' is set for this property, Nothing is returned.<br/><br/>
		''' If this property is set to a new (empty) entity, and you set a different new empty entity to this property, the EmpresaReturnsNewIfNotFound property 
		''' is inspected. If this property is set to false, the already set new empty entity is returned. In all other cases a new empty entity is returned.
		''' </summary>	
		<Browsable(False)>
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set
				' During deserialization the link is restored locally without calling into
				' Empresa, which is itself still being rebuilt.
				If Me.IsDeserializing
					SetupSyncEmpresa(value)
				Else
					' Setting Nothing when no Empresa is held does nothing.
					If value Is Nothing
						If _empresa IsNot Nothing
							_empresa.UnsetRelatedEntity(Me, "UsuarioCamposEntidadBancoMaster")
						End If
					Else
						' Assigning the instance already held does nothing. A different instance
						' is handed to that Empresa under this entity's name on its side.
						If _empresa IsNot value
							CType(value, IEntity).SetRelatedEntity(Me, "UsuarioCamposEntidadBancoMaster")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets or sets a value indicating whether the related entity property 'Empresa' should always be fetched
		''' from the database in GetMulti queries, regardless of the fact whether it was already retrieved before.</summary>
		<Browsable(False)>
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return _alwaysFetchEmpresa
			End Get
			Set(value As Boolean)
				_alwaysFetchEmpresa = value
			End Set
		End Property

		''' <summary>Gets or sets a value indicating whether the 'Empresa' property was retrieved already in the current 
		''' lifetime of this object instance.</summary>
		<Browsable(False)>
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return _alreadyFetchedEmpresa
			End Get
			Set(value As Boolean)
				' True to False drops the held Empresa reference, so the next read of Empresa
				' fetches by Idempresa.
				If _alreadyFetchedEmpresa AndAlso Not value Then
					DesetupSyncEmpresa(true, False)
				End If
				_alreadyFetchedEmpresa = value
			End Set
		End Property

		''' <summary>Gets or sets a value indicating whether the Empresa is to return a new / empty entity if
		''' the related entity isn't found in the database. The default value is 'true'. If set to false and the related
		''' entity isn't found in the database, the Empresa property is set to null (Nothing in VB)</summary>
		<Browsable(False)>
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return _empresaReturnsNewIfNotFound
			End Get
			Set(value As Boolean)
				_empresaReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary> Returns the LLBLGen Pro XD inheritance hierarchy type value of the inheritance tree this Entity instance is part of </summary>
		<XmlIgnore(), Browsable(False)>
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary> Returns true if this Entity instance is a subtype of a supertype, false otherwise.  </summary>
		<Browsable(False), XmlIgnore()>
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property
		''' <summary>Returns the Type Value of the LLBLGen Pro XD ActiveType enum value for this Entity instance.</summary>
		<XmlIgnore(), Browsable(False)>
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 37
			End Get
		End Property
		#End Region


		''' <summary> Member names class for this entity. This can be used for example for relations, predicate and sort expressions.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>Member name of the Empresa member</summary>
			Public Shared ReadOnly Empresa As String = "Empresa"
			''' <summary>Member name of the UsuarioCamposEntidadBancoMasterEntidad member</summary>
			Public Shared ReadOnly UsuarioCamposEntidadBancoMasterEntidad As String = "UsuarioCamposEntidadBancoMasterEntidad"
			''' <summary>Member name of the EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad member</summary>
			Public Shared ReadOnly EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad As String = "EntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad"
						
			''' <summary>
			''' Private so the class only serves its shared member-name strings.
			''' </summary>
			Private Sub New()
			 'cannot be instantiated
			End Sub
		End Class

	End Class
End Namespace
