Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'ImportacionTipo'.</summary>
	<System.Serializable()> _
	Public Class ImportacionTipoEntity
		Inherits CommonEntityBase

#Region "Private Class Member Declarations"
		''' <summary>
		''' Each related member has an always-fetch flag, which queries on every access, and an
		''' already-fetched flag, which skips the query.
		''' </summary>
		Private WithEvents _importacionCampo As ImportacionCampoCollection
		Private _alwaysFetchImportacionCampo, _alreadyFetchedImportacionCampo As Boolean
		Private WithEvents _importacionCampoTipoCollectionViaImportacionCampo As ImportacionCampoTipoCollection
		Private _alwaysFetchImportacionCampoTipoCollectionViaImportacionCampo, _alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo As Boolean
		Private WithEvents _importacionAplicacion As ImportacionAplicacionEntity
		''' <summary>
		''' ReturnsNewIfNotFound decides whether a failed fetch yields an empty entity or Nothing.
		''' </summary>
		Private _alwaysFetchImportacionAplicacion, _alreadyFetchedImportacionAplicacion, _importacionAplicacionReturnsNewIfNotFound As Boolean

#End Region
#Region "Private Static Members"

		''' <summary>
		''' Shared by all instances of this type and filled once by the static constructor.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary> Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed. </summary>
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			' Starts as a new entity with no validator.
			Me.InitClassEmpty(Nothing)
		End Sub
		''' <summary> CTor</summary>
		Public Sub New(idImportacionTipo As Integer)
			' Fetches immediately. A missing row leaves the entity new, holding the given key.
			Me.InitClassFetch(idImportacionTipo, Nothing, Nothing)
		End Sub
		''' <summary> CTor</summary>
		Public Sub New(idImportacionTipo As Integer, prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idImportacionTipo, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(idImportacionTipo As Integer, validator As IValidator)
			Me.InitClassFetch(idImportacionTipo, validator, Nothing)
		End Sub

		''' <summary> 
		''' Protected constructor for deserialization. 
		''' </summary>
		''' <param name="info">Serialization info.</param>
		''' <param name="context">Serialization context.</param>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			MyBase.New(info, context)
			' Values come from the keys written by GetObjectData. A deleted entity may have stored
			' Nothing here.
			_importacionCampo = CType(info.GetValue("_importacionCampo", GetType(ImportacionCampoCollection)), ImportacionCampoCollection)
			_alwaysFetchImportacionCampo = info.GetBoolean("_alwaysFetchImportacionCampo")
			_alreadyFetchedImportacionCampo = info.GetBoolean("_alreadyFetchedImportacionCampo")
			_importacionCampoTipoCollectionViaImportacionCampo = CType(info.GetValue("_importacionCampoTipoCollectionViaImportacionCampo", GetType(ImportacionCampoTipoCollection)), ImportacionCampoTipoCollection)
			_alwaysFetchImportacionCampoTipoCollectionViaImportacionCampo = info.GetBoolean("_alwaysFetchImportacionCampoTipoCollectionViaImportacionCampo")
			_alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo = info.GetBoolean("_alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo")
			_importacionAplicacion = CType(info.GetValue("_importacionAplicacion", GetType(ImportacionAplicacionEntity)), ImportacionAplicacionEntity)
			' Event handlers are not serialized, so the AfterSave subscription on the application
			' is attached again here.
			If (Not _importacionAplicacion Is Nothing) Then
				AddHandler _importacionAplicacion.AfterSave, AddressOf OnEntityAfterSave
			End If
			_importacionAplicacionReturnsNewIfNotFound = info.GetBoolean("_importacionAplicacionReturnsNewIfNotFound")
			_alwaysFetchImportacionAplicacion = info.GetBoolean("_alwaysFetchImportacionAplicacion")
			_alreadyFetchedImportacionAplicacion = info.GetBoolean("_alreadyFetchedImportacionAplicacion")

			' Runs after every member is restored, so the fixup sees the complete graph.
			FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())

		End Sub
		''' <summary>Performs the desync setup when a FK field is changed via property, which causes the entity to be related to the entity forced through the FK field.</summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
			' A changed foreign key means the loaded application no longer matches it. The link is
			' detached and the related side notified, but the foreign key is not reset, because it
			' already holds the new value. The fetched flag is cleared so the next read loads the
			' application for the new key.
			Select Case DirectCast(fieldIndex, ImportacionTipoFieldIndex)
				Case ImportacionTipoFieldIndex.IdimportacionAplicacion
					DesetupSyncImportacionAplicacion(True, False)
					_alreadyFetchedImportacionAplicacion = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub
		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in. </summary>
		''' <returns>ORMSupportClasses.IInheritanceInfoProvider instance</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function
		''' <summary>Post read XML fixups. Some collections in the graph might not have a live instance, but are present in the XML. If so, the instance 
		''' is created by the XML code and registered here for the entity so it is available after a fetch.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, a collection counts as fetched only if it has items. An empty one
			' is still queried lazily on first access.
			_alreadyFetchedImportacionCampo = (_importacionCampo.Count > 0)
			_alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo = (_importacionCampoTipoCollectionViaImportacionCampo.Count > 0)
			_alreadyFetchedImportacionAplicacion = (Not _importacionAplicacion Is Nothing)
		End Sub

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
		Public Overrides Function GetRelationsForFieldOfType(fieldName As String) As RelationCollection
			' Delegates to the shared version, so both give the same relations for a name.
			Return ImportacionTipoEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
		Public Shared Function GetRelationsForField(fieldName As String) As RelationCollection
			' An unknown field name returns an empty collection.
			Dim toReturn As RelationCollection = New RelationCollection()
			Select Case fieldName
				Case "ImportacionAplicacion"
					toReturn.Add(Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion)
				Case "ImportacionCampo"
					toReturn.Add(Relations.ImportacionCampoEntityUsingIdImportacionTipo)
				Case "ImportacionCampoTipoCollectionViaImportacionCampo"
					' This m:n relation is two joins through ImportacionCampo. Each alias chains
					' to the next, and the final empty alias is the ImportacionCampoTipo rows
					' being returned.
					toReturn.Add(Relations.ImportacionCampoEntityUsingIdImportacionTipo, "ImportacionTipoEntity__", "ImportacionCampo_", JoinHint.None)
					toReturn.Add(ImportacionCampoEntity.Relations.ImportacionCampoTipoEntityUsingIdImportacionCampoTipo, "ImportacionCampo_", String.Empty, JoinHint.None)
				Case Else
			End Select
			Return toReturn
		End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		''' <param name="info">Serialization info.</param>
		''' <param name="context">Serialization context.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
			Dim entityToAdd As IEntity
			Dim collectionToAdd As IEntityCollection = Nothing
			entityToAdd = Nothing
			collectionToAdd = Nothing
			' An entity marked for deletion serializes its related data as Nothing, so deleted
			' graphs are not carried along. The keys must match those read in the deserialization
			' constructor.
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _importacionCampo
			End If
			info.AddValue("_importacionCampo", collectionToAdd)
			info.AddValue("_alwaysFetchImportacionCampo", _alwaysFetchImportacionCampo)
			info.AddValue("_alreadyFetchedImportacionCampo", _alreadyFetchedImportacionCampo)
			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _importacionCampoTipoCollectionViaImportacionCampo
			End If
			info.AddValue("_importacionCampoTipoCollectionViaImportacionCampo", collectionToAdd)
			info.AddValue("_alwaysFetchImportacionCampoTipoCollectionViaImportacionCampo", _alwaysFetchImportacionCampoTipoCollectionViaImportacionCampo)
			info.AddValue("_alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo", _alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo)
			entityToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				entityToAdd = _importacionAplicacion
			End If
			info.AddValue("_importacionAplicacion", entityToAdd)
			info.AddValue("_importacionAplicacionReturnsNewIfNotFound", _importacionAplicacionReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchImportacionAplicacion", _alwaysFetchImportacionAplicacion)
			info.AddValue("_alreadyFetchedImportacionAplicacion", _alreadyFetchedImportacionAplicacion)
			' The base data is written last, after this entity's own members.
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
			Select Case propertyName
				Case "ImportacionAplicacion"
					' The flag is set before the assignment, so that reading ImportacionAplicacion
					' afterward does not lazily fetch and replace the entity just supplied.
					_alreadyFetchedImportacionAplicacion = True
					Me.ImportacionAplicacion = CType(entity, ImportacionAplicacionEntity)
				Case "ImportacionCampo"
					' The collection is marked fetched even when entity is Nothing. A prefetch
					' that found no rows therefore still prevents a later lazy query.
					_alreadyFetchedImportacionCampo = True
					If Not entity Is Nothing Then
						Me.ImportacionCampo.Add(CType(entity, ImportacionCampoEntity))
					End If
				Case "ImportacionCampoTipoCollectionViaImportacionCampo"
					_alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo = True
					If Not entity Is Nothing Then
						Me.ImportacionCampoTipoCollectionViaImportacionCampo.Add(CType(entity, ImportacionCampoTipoEntity))
					End If
				Case Else
			End Select
		End Sub

		''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
			Select Case fieldName
				Case "ImportacionAplicacion"
					SetupSyncImportacionAplicacion(relatedEntity)
				Case "ImportacionCampo"
					' The entity is added straight to the field rather than through the property,
					' so no lazy fetch is triggered. Names with no case here are ignored.
					_importacionCampo.Add(CType(relatedEntity, ImportacionCampoEntity))
				Case Else
			End Select
		End Sub

		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity. Reverses the actions taken by SetRelatedEntity() </summary>
		''' <param name="relatedEntity">Instance to unset as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "ImportacionAplicacion"
					' The related side called this, so it is not signalled back. The foreign key
					' field is reset because the link is gone.
					DesetupSyncImportacionAplicacion(False, True)
				Case "ImportacionCampo"
					Me.PerformRelatedEntityRemoval(_importacionCampo, relatedEntity, signalRelatedEntityManyToOne)
				Case Else
			End Select
		End Sub

		''' <summary>Gets a collection of related entities referenced by this entity which this entity depends on (this entity is the FK side of their PK fields).</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			' Only an application already loaded or assigned is returned. A foreign key value
			' alone adds nothing.
			If Not _importacionAplicacion Is Nothing Then
				toReturn.Add(_importacionAplicacion)
			End If
			Return toReturn
		End Function

		''' <summary>Gets a collection of related entities referenced by this entity which depend on this entity (this entity is the PK side of their FK fields).</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a List of all entity collections stored as member variables in this entity.</summary>
		''' <returns>Collection with 0 or more IEntityCollection objects, referenced by this entity</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			toReturn.Add(_importacionCampo)
			Return toReturn
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idImportacionTipo">PK value for ImportacionTipo which data should be fetched into this ImportacionTipo object</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(idImportacionTipo As Integer) As Boolean
			Return FetchUsingPK(idImportacionTipo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idImportacionTipo">PK value for ImportacionTipo which data should be fetched into this ImportacionTipo object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(idImportacionTipo As Integer, prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idImportacionTipo, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idImportacionTipo">PK value for ImportacionTipo which data should be fetched into this ImportacionTipo object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was successful.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(idImportacionTipo As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			Return Fetch(idImportacionTipo, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idImportacionTipo">PK value for ImportacionTipo which data should be fetched into this ImportacionTipo object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was successful.</param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(idImportacionTipo As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idImportacionTipo, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches the Entity from the persistent storage. Refetch is used to re-load an Entity which is marked "Out-of-sync", due to a save action.</summary>
		''' <returns>true if Refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' The current key is used with no prefetch path or context, so related data already
			' held is not reloaded.
			Return Fetch(Me.IdImportacionTipo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Returns true if the original value for the field with the fieldIndex passed in, read from the persistent storage was NULL, false otherwise.</summary>
		''' <param name="fieldIndex">Index of the field to test if that field was NULL in the persistent storage</param>
		''' <returns>true if the field with the passed in index was NULL in the persistent storage, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(fieldIndex As ImportacionTipoFieldIndex) As Boolean
			' Reads whether the value as read from storage was NULL. TestCurrentFieldValueForNull
			' checks the current value instead.
			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Returns true if the current value for the field with the fieldIndex passed in represents null/not defined, false otherwise.</summary>
		''' <param name="fieldIndex">Index of the field to test if its currentvalue is null/undefined</param>
		''' <returns>true if the field's value isn't defined yet, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(fieldIndex As ImportacionTipoFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
		''' <returns>A list of all the EntityRelation objects the type of this instance has. Hierarchy relations are excluded.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			' A new relations object is built on every call.
			Return New ImportacionTipoRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionCampoEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'ImportacionCampoEntity'</returns>
		Public Function GetMultiImportacionCampo(forceFetch As Boolean) As ImportacionCampoCollection
			' Keeps the collection's current entity factory and applies no extra filter.
			Return GetMultiImportacionCampo(forceFetch, _importacionCampo.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionCampoEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMultiManyToOne() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Function GetMultiImportacionCampo(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As ImportacionCampoCollection
			Return GetMultiImportacionCampo(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionCampoEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="filter">Extra filter to limit the resultset.</param>
		''' <returns>Filled collection with all related entities of type 'ImportacionCampoEntity'</returns>
		Public Function GetMultiImportacionCampo(forceFetch As Boolean, filter As IPredicateExpression) As ImportacionCampoCollection
			Return GetMultiImportacionCampo(forceFetch, _importacionCampo.EntityFactoryToUse, filter)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionCampoEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMultiManyToOne() routine.</param>
		''' <param name="filter">Extra filter to limit the resultset.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiImportacionCampo(forceFetch As Boolean, entityFactoryToUse As IEntityFactory, filter As IPredicateExpression) As ImportacionCampoCollection
			' The query is skipped while serializing, deserializing or in design mode. In those
			' cases the current contents are returned as they are.
			If (Not _alreadyFetchedImportacionCampo Or forceFetch Or _alwaysFetchImportacionCampo) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _importacionCampo.ParticipatesInTransaction Then
					Me.Transaction.Add(_importacionCampo)
				End If
				' Without forceFetch, fetched rows are merged into the current contents, so
				' unsaved additions survive. With forceFetch, the collection is cleared first. The
				' flag is reset afterward so other GetMulti calls clear as usual.
				_importacionCampo.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_importacionCampo.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me supplies the ImportacionTipo side of the filter. Nothing leaves the other
				' many-to-one side unconstrained. The extra filter may be Nothing.
				_importacionCampo.GetMultiManyToOne(Nothing, Me, filter)
				_importacionCampo.SuppressClearInGetMulti = False
				_alreadyFetchedImportacionCampo = True
			End If
			Return _importacionCampo
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ImportacionCampo'. These settings will be taken into account
		''' when the property ImportacionCampo is requested or GetMultiImportacionCampo is called.</summary>
		''' <param name="maxNumberOfItemsToReturn"> The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersImportacionCampo(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression)
			' These settings stay on the collection and apply to every later fetch through
			' GetMultiImportacionCampo. A maximum of 0 means no limit.
			_importacionCampo.SortClauses = sortClauses
			_importacionCampo.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ImportacionCampoTipoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'ImportacionCampoTipoEntity'</returns>
		Public Function GetMultiImportacionCampoTipoCollectionViaImportacionCampo(forceFetch As Boolean) As ImportacionCampoTipoCollection
			' Keeps the collection's current entity factory.
			Return GetMultiImportacionCampoTipoCollectionViaImportacionCampo(forceFetch, _importacionCampoTipoCollectionViaImportacionCampo.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionCampoTipoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMulti() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiImportacionCampoTipoCollectionViaImportacionCampo(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As ImportacionCampoTipoCollection
			If (Not _alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo Or forceFetch Or _alwaysFetchImportacionCampoTipoCollectionViaImportacionCampo) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _importacionCampoTipoCollectionViaImportacionCampo.ParticipatesInTransaction Then
					Me.Transaction.Add(_importacionCampoTipoCollectionViaImportacionCampo)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias must equal the one given to this entity in GetRelationsForField.
				' Otherwise the predicate does not bind to the joined table.
				filter.Add(New FieldCompareValuePredicate(ImportacionTipoFields.IdImportacionTipo, ComparisonOperator.Equal, Me.IdImportacionTipo, "ImportacionTipoEntity__"))
				_importacionCampoTipoCollectionViaImportacionCampo.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_importacionCampoTipoCollectionViaImportacionCampo.EntityFactoryToUse = entityFactoryToUse
				End If
				_importacionCampoTipoCollectionViaImportacionCampo.GetMulti(filter, GetRelationsForField("ImportacionCampoTipoCollectionViaImportacionCampo"))
				_importacionCampoTipoCollectionViaImportacionCampo.SuppressClearInGetMulti = False
				_alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo = True
			End If
			Return _importacionCampoTipoCollectionViaImportacionCampo
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ImportacionCampoTipoCollectionViaImportacionCampo'. These settings will be taken into account
		''' when the property ImportacionCampoTipoCollectionViaImportacionCampo is requested or GetMultiImportacionCampoTipoCollectionViaImportacionCampo is called.</summary>
		''' <param name="maxNumberOfItemsToReturn"> The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersImportacionCampoTipoCollectionViaImportacionCampo(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression)
			' These settings stay on the collection and apply to every later fetch. A maximum of 0
			' means no limit.
			_importacionCampoTipoCollectionViaImportacionCampo.SortClauses = sortClauses
			_importacionCampoTipoCollectionViaImportacionCampo.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves the related entity of type 'ImportacionAplicacionEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'ImportacionAplicacionEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleImportacionAplicacion() As ImportacionAplicacionEntity
			' Not forced, so an application already fetched is returned without a query.
			Return GetSingleImportacionAplicacion(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ImportacionAplicacionEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'ImportacionAplicacionEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleImportacionAplicacion(forceFetch As Boolean) As ImportacionAplicacionEntity
			If (Not _alreadyFetchedImportacionAplicacion Or forceFetch Or _alwaysFetchImportacionAplicacion) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim fetchResult As Boolean
				Dim newEntity As ImportacionAplicacionEntity
				' Computed once and used twice: once to decide whether to query, and once to
				' decide whether a held application may be replaced.
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion)
				newEntity = New ImportacionAplicacionEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(newEntity)
				End If
				fetchResult = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.IdimportacionAplicacion)
				End If
				If fetchResult Then
					If Not Me.ActiveContext Is Nothing Then
						' The context hands back the instance it already tracks for the same row,
						' so one row maps to one object within a context.
						newEntity = CType(Me.ActiveContext.Get(newEntity), ImportacionAplicacionEntity)
					End If
					Me.ImportacionAplicacion = newEntity
				Else
					If _importacionAplicacionReturnsNewIfNotFound Then
						' When lazy loading is suppressed and an application is already held, that
						' instance is kept instead of being replaced by an empty one.
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _importacionAplicacion Is Nothing) Then
							Me.ImportacionAplicacion = newEntity
						End If
					Else
						Me.ImportacionAplicacion = Nothing
					End If
				End If
				' A failed fetch leaves the flag False, so every later read tries the fetch again.
				' When ReturnsNewIfNotFound is set, each of those reads also swaps in a fresh
				' empty entity.
				_alreadyFetchedImportacionAplicacion = fetchResult
				' The new entity joined the transaction before its outcome was known. It is taken
				' out again when nothing was loaded, so the transaction does not carry an empty
				' entity.
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return _importacionAplicacion
		End Function

		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' Both collections always exist after InitClassMembers, so they are assigned
			' unconditionally. The application may be Nothing.
			_importacionCampo.ActiveContext = Me.ActiveContext
			_importacionCampoTipoCollectionViaImportacionCampo.ActiveContext = Me.ActiveContext
			If Not _importacionAplicacion Is Nothing Then
				_importacionAplicacion.ActiveContext = Me.ActiveContext
			End If
		End Sub

		''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As ImportacionTipoDAO = CType(CreateDAOInstance(), ImportacionTipoDAO)
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ImportacionTipoDAO = CType(CreateDAOInstance(), ImportacionTipoDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <param name="updateRestriction">Predicate expression, meant for concurrency checks in an Update query</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			Dim dao As ImportacionTipoDAO = CType(CreateDAOInstance(), ImportacionTipoDAO)
			' updateRestriction is an extra predicate, meant for concurrency checks in the update
			' query.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			OnInitializing()
			Me.Fields = CreateFields()
			' Marked new so the first save inserts.
			Me.IsNew = True
			Me.Validator = validatorToUse
			InitClassMembers()
			OnInitialized()
		End Sub

		''' <summary>Creates entity fields object for this entity. Used in constructor to setup this entity in a polymorphic scenario.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionTipoEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored by name. The name is the field name mapped onto the relation for that particular data element.</summary>
		''' <returns>Dictionary with per name the related referenced data element, which can be an entity collection or an entity or Nothing</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			' The keys match the names accepted by SetRelatedEntityProperty and
			' GetRelationsForField.
			toReturn.Add("ImportacionAplicacion", _importacionAplicacion)
			toReturn.Add("ImportacionCampo", _importacionCampo)
			toReturn.Add("ImportacionCampoTipoCollectionViaImportacionCampo", _importacionCampoTipoCollectionViaImportacionCampo)
			Return toReturn
		End Function

		''' <summary>Initializes the class with the entity data of the entity with the PK passed in.</summary>
		''' <param name="idImportacionTipo">PK value for ImportacionTipo which data should be fetched into this ImportacionTipo object</param>
		''' <param name="validator">The validator object for this ImportacionTipoEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(idImportacionTipo As Integer, validator As IValidator, prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validator
			' Members are created before the fetch because a prefetch path fills the related
			' collections during the fetch, through SetRelatedEntityProperty.
			InitClassMembers()
			Me.Fields = CreateFields()
			Dim wasSuccesful As Boolean = Fetch(idImportacionTipo, prefetchPathToUse, Nothing, Nothing)
			' A key with no row leaves the entity marked new with that key already in its fields.
			' Saving it then inserts rather than updates.
			Me.IsNew = Not wasSuccesful
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' Registers this entity as owner under "ImportacionTipo", the name on ImportacionCampo
			' that points back here.
			_importacionCampo = New ImportacionCampoCollection(New ImportacionCampoEntityFactory())
			_importacionCampo.SetContainingEntityInfo(Me, "ImportacionTipo")
			_alwaysFetchImportacionCampo = False
			_alreadyFetchedImportacionCampo = False
			_importacionCampoTipoCollectionViaImportacionCampo = New ImportacionCampoTipoCollection(New ImportacionCampoTipoEntityFactory())
			_alwaysFetchImportacionCampoTipoCollectionViaImportacionCampo = False
			_alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo = False
			_importacionAplicacion = Nothing
			' The default is True, so a missing application comes back as an empty new entity
			' rather than Nothing.
			_importacionAplicacionReturnsNewIfNotFound = True
			_alwaysFetchImportacionAplicacion = False
			_alreadyFetchedImportacionAplicacion = False
			' Runs once every member is set, so injected values see a complete instance.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

#Region "Custom Property Hashtable Setup"
		''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			' One empty dictionary is registered per field. The keys must match the field names.
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdImportacionTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdimportacionAplicacion", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdIdiomaImportacionTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreImportacionTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("OrdenImportacionTipo", fieldHashtable)
		End Sub
#End Region


		''' <summary>Removes the sync logic for member _importacionAplicacion</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncImportacionAplicacion(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			' When resetFKFields is True, IdimportacionAplicacion is the field that gets reset.
			Me.PerformDesetupSyncRelatedEntity(_importacionAplicacion, New PropertyChangedEventHandler(AddressOf OnImportacionAplicacionPropertyChanged), "ImportacionAplicacion", Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion, True, signalRelatedEntity, "ImportacionTipo", resetFKFields, New Integer() {CInt(ImportacionTipoFieldIndex.IdimportacionAplicacion)})
			' Cleared only after the desetup call, which needs the current reference to detach
			' from it.
			_importacionAplicacion = Nothing
		End Sub

		''' <summary>setups the sync logic for member _importacionAplicacion</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncImportacionAplicacion(relatedEntity As IEntity)
			' Reassigning the same instance returns early. Otherwise the unbind step below would
			' reset the foreign key for no change.
			If _importacionAplicacion Is relatedEntity Then
				Return
			End If
			' The old application is detached, with the related side notified and the foreign key
			' reset, before the new one is bound.
			DesetupSyncImportacionAplicacion(True, True)
			_importacionAplicacion = DirectCast(relatedEntity, ImportacionAplicacionEntity)
			' The empty array means no application fields are mirrored into this entity.
			Me.PerformSetupSyncRelatedEntity(_importacionAplicacion, New PropertyChangedEventHandler(AddressOf OnImportacionAplicacionPropertyChanged), "ImportacionAplicacion", Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion, True, _alreadyFetchedImportacionAplicacion, New String() {})
		End Sub

		''' <summary>
		''' Every property change is ignored. The handler exists so there is a delegate to attach
		''' and detach during sync.
		''' </summary>
		Private Sub OnImportacionAplicacionPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
					Exit Sub
			End Select
		End Sub

		''' <summary>Fetches the entity from the persistent storage. </summary>
		''' <param name="idImportacionTipo">PK value for ImportacionTipo which data should be fetched into this ImportacionTipo object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <param name="contextToUse">Context to use for fetch. </param>
		''' <param name="excludedIncludedFields">The list of fields to exclude or include in the fetch.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Private Function Fetch(idImportacionTipo As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim toReturn As Boolean
			Try
				Me.OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()
				' The key is forced into field 0 without change tracking so FetchExisting reads
				' the row with this value. This relies on field 0 being IdImportacionTipo.
				CType(Me.Fields(0), IEntityFieldCore).ForcedCurrentValueWrite(idImportacionTipo)

				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged by the field state, not by a return value. A key with no
				' matching row leaves the state unfetched and yields False.
				toReturn = (Me.Fields.State = EntityState.Fetched)
			Finally
				' OnFetchComplete runs even when the fetch throws. The exception still propagates,
				' so toReturn is only returned after a normal completion.
				Me.OnFetchComplete()
			End Try
			Return toReturn
		End Function

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		''' <returns>Requested DAO instance</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateImportacionTipoDAO()
		End Function

		''' <summary>Creates a new entity collection factory suited for the overridden CreateNewEntityCollection method.</summary>
		''' <returns>Requested collection factory instance</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ImportacionTipoEntityFactory()
		End Function

		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary> 
		Public Shared ReadOnly Property Relations() As RelationClasses.ImportacionTipoRelations
			Get
				' A new relations object is built on every call.
				Return New RelationClasses.ImportacionTipoRelations()
			End Get
		End Property

		''' <summary>Hashtable containing the Custom Properties of the EntityType ImportacionTipoEntity</summary> 
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'ImportacionCampoEntity' 
		''' for this entity.</summary><returns>Ready to use IPrefetchPathElement implementation.</returns>
		Public Shared ReadOnly Property PrefetchPathImportacionCampo() As IPrefetchPathElement
			Get
				' Index 0 takes the single relation that GetRelationsForField returns for this
				' field name.
				Return New PrefetchPathElement(New ImportacionCampoCollection(), CType(ImportacionTipoEntity.GetRelationsForField("ImportacionCampo")(0), IEntityRelation), CType(CysaTo.EntityType.ImportacionTipoEntity, Integer), CType(CysaTo.EntityType.ImportacionCampoEntity, Integer), 0, Nothing, Nothing, Nothing, "ImportacionCampo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'ImportacionCampoTipoEntity' 
		''' via the relation: ImportacionTipo->ImportacionCampo for this entity.</summary><returns>Ready to use IPrefetchPathElement implementation.</returns>
		Public Shared ReadOnly Property PrefetchPathImportacionCampoTipoCollectionViaImportacionCampo() As IPrefetchPathElement
			Get
				Dim relationToUse As IEntityRelation = Relations.ImportacionCampoEntityUsingIdImportacionTipo
				' The end alias must be "ImportacionCampo_" to line up with the relations returned
				' by GetRelationsForField for this field.
				relationToUse.SetAliases(String.Empty, "ImportacionCampo_")
				Return New PrefetchPathElement(New ImportacionCampoTipoCollection(), relationToUse, CType(CysaTo.EntityType.ImportacionTipoEntity, Integer), CType(CysaTo.EntityType.ImportacionCampoTipoEntity, Integer), 0, Nothing, Nothing, GetRelationsForField("ImportacionCampoTipoCollectionViaImportacionCampo"), "ImportacionCampoTipoCollectionViaImportacionCampo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'ImportacionAplicacionEntity' 
		''' for this entity.</summary><returns>Ready to use IPrefetchPathElement implementation.</returns>
		Public Shared ReadOnly Property PrefetchPathImportacionAplicacion() As IPrefetchPathElement
			Get
				' Index 0 takes the single relation that GetRelationsForField returns for this
				' field name.
				Return New PrefetchPathElement(New ImportacionAplicacionCollection(), CType(ImportacionTipoEntity.GetRelationsForField("ImportacionAplicacion")(0), IEntityRelation), CType(CysaTo.EntityType.ImportacionTipoEntity, Integer), CType(CysaTo.EntityType.ImportacionAplicacionEntity, Integer), 0, Nothing, Nothing, Nothing, "ImportacionAplicacion", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property


		''' <summary>Returns the name of this entity.</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ImportacionTipoEntity"
			End Get
		End Property


		''' <summary>Returns the Custom Properties of the EntityType of this instance</summary> 
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return ImportacionTipoEntity.CustomProperties
			End Get
		End Property


		''' <summary>Property returning the mapping between fieldname and custom properties</summary> 
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property


		''' <summary>Returns the mapping between fieldname and custom properties of the EntityType of this instance.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return ImportacionTipoEntity.FieldsCustomProperties
			End Get
		End Property


		''' <summary>The IdImportacionTipo property of the Entity ImportacionTipo</summary>
		Public Overridable Property IdImportacionTipo() As Integer
			Get
				Return CInt(Me.GetValue(ImportacionTipoFieldIndex.IdImportacionTipo, True))
			End Get
			Set(value As Integer)
				Me.SetValue(ImportacionTipoFieldIndex.IdImportacionTipo, value, True)
			End Set
		End Property

		''' <summary>The IdimportacionAplicacion property of the Entity ImportacionTipo</summary>
		Public Overridable Property IdimportacionAplicacion() As Integer
			Get
				Return CInt(Me.GetValue(ImportacionTipoFieldIndex.IdimportacionAplicacion, True))
			End Get
			Set(value As Integer)
				Me.SetValue(ImportacionTipoFieldIndex.IdimportacionAplicacion, value, True)
			End Set
		End Property

		''' <summary>The IdIdiomaImportacionTipo property of the Entity ImportacionTipo</summary>
		Public Overridable Property IdIdiomaImportacionTipo() As Integer
			Get
				Return CInt(Me.GetValue(ImportacionTipoFieldIndex.IdIdiomaImportacionTipo, True))
			End Get
			Set(value As Integer)
				Me.SetValue(ImportacionTipoFieldIndex.IdIdiomaImportacionTipo, value, True)
			End Set
		End Property

		''' <summary>The NombreImportacionTipo property of the Entity ImportacionTipo</summary>
		Public Overridable Property NombreImportacionTipo() As String
			Get
				Return CStr(Me.GetValue(ImportacionTipoFieldIndex.NombreImportacionTipo, True))
			End Get
			Set(value As String)
				Me.SetValue(ImportacionTipoFieldIndex.NombreImportacionTipo, value, True)
			End Set
		End Property

		''' <summary>The OrdenImportacionTipo property of the Entity ImportacionTipo</summary>
		Public Overridable Property OrdenImportacionTipo() As Integer
			Get
				Return CInt(Me.GetValue(ImportacionTipoFieldIndex.OrdenImportacionTipo, True))
			End Get
			Set(value As Integer)
				Me.SetValue(ImportacionTipoFieldIndex.OrdenImportacionTipo, value, True)
			End Set
		End Property


		''' <summary>Gets the ImportacionCampo Collection</summary>
		Public Overridable ReadOnly Property ImportacionCampo() As ImportacionCampoCollection
			Get
				' Reading the property fetches lazily on first access only, unless
				' AlwaysFetchImportacionCampo is set.
				Return GetMultiImportacionCampo(False)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchImportacionCampo() As Boolean
			Get
				Return _alwaysFetchImportacionCampo
			End Get
			Set(value As Boolean)
				_alwaysFetchImportacionCampo = value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedImportacionCampo() As Boolean
			Get
				Return _alreadyFetchedImportacionCampo
			End Get
			Set(value As Boolean)
				' Turning the flag off clears the collection. The next access then reloads from
				' storage instead of merging into stale rows.
				If _alreadyFetchedImportacionCampo AndAlso Not value AndAlso Not (_importacionCampo Is Nothing) Then
					_importacionCampo.Clear()
				End If
				_alreadyFetchedImportacionCampo = value
			End Set
		End Property

		''' <summary>Gets the ImportacionCampoTipoCollectionViaImportacionCampo Collection</summary>
		Public Overridable ReadOnly Property ImportacionCampoTipoCollectionViaImportacionCampo() As ImportacionCampoTipoCollection
			Get
				' Reading the property fetches lazily on first access only, unless the
				' always-fetch flag is set.
				Return GetMultiImportacionCampoTipoCollectionViaImportacionCampo(False)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchImportacionCampoTipoCollectionViaImportacionCampo() As Boolean
			Get
				Return _alwaysFetchImportacionCampoTipoCollectionViaImportacionCampo
			End Get
			Set(value As Boolean)
				_alwaysFetchImportacionCampoTipoCollectionViaImportacionCampo = value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo() As Boolean
			Get
				Return _alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo
			End Get
			Set(value As Boolean)
				' Turning the flag off clears the collection. The next access then reloads from
				' storage.
				If _alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo AndAlso Not value AndAlso Not (_importacionCampoTipoCollectionViaImportacionCampo Is Nothing) Then
					_importacionCampoTipoCollectionViaImportacionCampo.Clear()
				End If
				_alreadyFetchedImportacionCampoTipoCollectionViaImportacionCampo = value
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'ImportacionAplicacionEntity'. Reading the property fetches the related entity if needed, through GetSingleImportacionAplicacion().</summary>
		<Browsable(False)> _
		Public Overridable Property ImportacionAplicacion() As ImportacionAplicacionEntity
			Get
				' Reading the property may query storage. See GetSingleImportacionAplicacion.
				Return GetSingleImportacionAplicacion(False)
			End Get
			Set(value As ImportacionAplicacionEntity)
				' During deserialization the link is bound locally only. The related side is not
				' asked to update, because both ends are being restored.
				If Me.IsDeserializing Then
					SetupSyncImportacionAplicacion(value)
				Else
					' Both assigning and clearing are routed through the application entity, so
					' both sides of the relation change together.
					If value Is Nothing Then
						If Not _importacionAplicacion Is Nothing Then
							_importacionAplicacion.UnsetRelatedEntity(Me, "ImportacionTipo")
						End If
					Else
						' Assigning the instance already held does nothing.
						If _importacionAplicacion IsNot value Then
							CType(value, IEntity).SetRelatedEntity(Me, "ImportacionTipo")
						End If
					End If
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchImportacionAplicacion() As Boolean
			Get
				Return _alwaysFetchImportacionAplicacion
			End Get
			Set(value As Boolean)
				_alwaysFetchImportacionAplicacion = value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedImportacionAplicacion() As Boolean
			Get
				Return _alreadyFetchedImportacionAplicacion
			End Get
			Set(value As Boolean)
				' Turning the flag off detaches sync and drops the reference, without touching
				' the foreign key.
				If _alreadyFetchedImportacionAplicacion AndAlso Not value Then
					DesetupSyncImportacionAplicacion(True, False)
				End If
				_alreadyFetchedImportacionAplicacion = value
			End Set
		End Property


		''' <summary>Property which controls in relation with the related entity 'ImportacionAplicacion' should a new instance of this related entity be returned in case the related entity  could not be found in the persistent storage. If false, Nothing is returned in that case.</summary>
		<Browsable(False)> _
		Public Property ImportacionAplicacionReturnsNewIfNotFound() As Boolean
			Get
				Return _importacionAplicacionReturnsNewIfNotFound
			End Get
			Set(value As Boolean)
				_importacionAplicacionReturnsNewIfNotFound = value
			End Set
		End Property


#Region "LLBLGenProIsInHierarchyOf Check"
		''' <summary>ReadOnly property LLBLGenProIsInHierarchyOfType which returns whether the instance of this object is in an inheritance hierarchy or not (and if so, of what type).</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>ReadOnly property LLBLGenProIsSubType which returns whether the instance of this object is actually instanced as a subtype in that hierarchy.</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property
#End Region

		''' <summary>Returns the value object of the EntityType of this instance</summary> 
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CType(CysaTo.EntityType.ImportacionTipoEntity, Integer)
			End Get
		End Property


		''' <summary>Member names class for preventing magic strings.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>Member name ImportacionAplicacion</summary>
			Public Shared ReadOnly ImportacionAplicacion As String = "ImportacionAplicacion"
			''' <summary>Member name ImportacionCampo</summary>
			Public Shared ReadOnly ImportacionCampo As String = "ImportacionCampo"
			''' <summary>Member name ImportacionCampoTipoCollectionViaImportacionCampo</summary>
			Public Shared ReadOnly ImportacionCampoTipoCollectionViaImportacionCampo As String = "ImportacionCampoTipoCollectionViaImportacionCampo"
			''' <summary>
			''' The private constructor prevents instances. Only the shared names are used.
			''' </summary>
			Private Sub New()
			End Sub
		End Class
	End Class
End Namespace
