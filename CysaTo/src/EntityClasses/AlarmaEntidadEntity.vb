Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.ComponentModel

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
	''' <summary>
	''' This is one link row between an alarm and an entity. Idalarma and Identidad together form
	''' the key, and each is also the foreign key to its related entity.
	''' </summary>
	<Serializable()> _
	Public Class AlarmaEntidadEntity 
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		Private WithEvents _alarma As AlarmaEntity
		''' <summary>
		''' Per related entity there are three flags: reload on every access, already loaded, and
		''' return an empty entity instead of Nothing when no row is found.
		''' </summary>
		Private _alwaysFetchAlarma, _alreadyFetchedAlarma, _alarmaReturnsNewIfNotFound As Boolean
		Private WithEvents _entidad As EntidadEntity
		Private _alwaysFetchEntidad, _alreadyFetchedEntidad, _entidadReturnsNewIfNotFound As Boolean

		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>
		''' The custom property dictionaries are built once per type and shared by all instances.
		''' Changes to them are seen everywhere.
		''' </summary>
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(idalarma As Integer, identidad As Integer) 
			' Fetches at once. If the keys match no row, the entity is new.
			Me.InitClassFetch(idalarma, identidad, Nothing, Nothing)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(idalarma As Integer, identidad As Integer, prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idalarma, identidad, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor. Uses the validator passed in to validate this entity. This concerns validation on entity level. </summary>
		Public Sub New(idalarma As Integer, identidad As Integer, validator As IValidator) 
			Me.InitClassFetch(idalarma, identidad, validator, Nothing)
		End Sub

		''' <summary> Protected CTor for deserialization</summary>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			MyBase.New(info, context)

			' Each related entity read back gets the AfterSave handler attached again. This
			' happens only when the entity is present.
			Me._alarma = CType(info.GetValue("_alarma", GetType(AlarmaEntity)), AlarmaEntity)
			If (Not Me._alarma Is Nothing) Then
				AddHandler Me._alarma.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._alarmaReturnsNewIfNotFound = info.GetBoolean("_alarmaReturnsNewIfNotFound")
			Me._alwaysFetchAlarma = info.GetBoolean("_alwaysFetchAlarma")
			Me._alreadyFetchedAlarma = info.GetBoolean("_alreadyFetchedAlarma")
			Me._entidad = CType(info.GetValue("_entidad", GetType(EntidadEntity)), EntidadEntity)
			If (Not Me._entidad Is Nothing) Then
				AddHandler Me._entidad.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._entidadReturnsNewIfNotFound = info.GetBoolean("_entidadReturnsNewIfNotFound")
			Me._alwaysFetchEntidad = info.GetBoolean("_alwaysFetchEntidad")
			Me._alreadyFetchedEntidad = info.GetBoolean("_alreadyFetchedEntidad")

			' Runs after all members are read, so the fixup sees the restored related entities.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary> Resets the related entity whose foreign key field was changed.</summary>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' Changing a key field detaches the related entity and clears its fetched flag, so the
			' next access loads the entity for the new id. The key fields are not reset, because
			' they hold the value just assigned.
			Select Case CType(fieldIndex, AlarmaEntidadFieldIndex)

				Case AlarmaEntidadFieldIndex.Idalarma
					DesetupSyncAlarma(True, False)
					_alreadyFetchedAlarma = False

				Case AlarmaEntidadFieldIndex.Identidad
					DesetupSyncEntidad(True, False)
					_alreadyFetchedEntidad = False

				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)

			End Select
		End Sub

		''' <summary> Gets the inheritance info provider instance of the project this entity instance is located in. </summary>
		''' <returns>Inheritance info provider instance</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Post read initialization routine which marks the related entities read from XML as already fetched.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, a related entity that is present counts as fetched, so the getter
			' does not replace it with a database copy.
			Me._alreadyFetchedAlarma = (Not (Me._alarma) Is Nothing)
			Me._alreadyFetchedEntidad = (Not (Me._entidad) Is Nothing)
		End Sub

		''' <summary>Gets the relations needed to reach the related field specified.</summary>
		''' <returns>the relations for the field</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return AlarmaEntidadEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relations needed to reach the related field specified.</summary>
		''' <returns>the relations for the field</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = New RelationCollection()

			Select Case fieldName
				Case "Alarma"
					toReturn.Add(AlarmaEntidadEntity.Relations.AlarmaEntityUsingIdalarma)
				Case "Entidad"
					toReturn.Add(AlarmaEntidadEntity.Relations.EntidadEntityUsingIdentidad)

				' Unknown field names return an empty collection.
				Case Else
					' __LLBLGENPRO_USER_CODE_REGION_START GetRelationsForField
					' __LLBLGENPRO_USER_CODE_REGION_END
			End Select

			Return toReturn
		End Function

		''' <summary>ISerializable member. Stores the related entities and their fetch flags.</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
			Dim toSerialize As IEntity
			Dim toSerializeCollection As IEntityCollection = Nothing

			toSerialize = Nothing
			toSerialize = Nothing

			' An entity marked for deletion is serialized without its related entities. Its fetch
			' flags are still written.
			If Not Me.MarkedForDeletion Then
				toSerialize = Me._alarma
			End If
			' The key names here must match those read in the deserialization constructor.
			' Renaming one side breaks round-tripping.
			info.AddValue("_alarma", toSerialize)
			info.AddValue("_alarmaReturnsNewIfNotFound", Me._alarmaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchAlarma", Me._alwaysFetchAlarma)
			info.AddValue("_alreadyFetchedAlarma", Me._alreadyFetchedAlarma)
			' Reset so that the Entidad slot never carries the Alarma value.
			toSerialize = Nothing

			If Not Me.MarkedForDeletion Then
				toSerialize = Me._entidad
			End If
			info.AddValue("_entidad", toSerialize)
			info.AddValue("_entidadReturnsNewIfNotFound", Me._entidadReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEntidad", Me._alwaysFetchEntidad)
			info.AddValue("_alreadyFetchedEntidad", Me._alreadyFetchedEntidad)

			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Method which is called by a DAO instance when a related entity is fetched during an entity fetch action.</summary>
		''' <param name="propertyName">The property name for the property in which the related entity has to be embedded into.</param>
		''' <param name="entity">The related entity to fetch, as IEntity</param>
		''' <remarks>This routine will embed the related entity into the property 'propertyName'</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Alarma"
					' The flag is set before the assignment because SetupSyncAlarma passes
					' _alreadyFetchedAlarma on when it attaches the entity.
					_alreadyFetchedAlarma = True
					Me.Alarma = CType(entity, AlarmaEntity)
				Case "Entidad"
					' Set before assigning, for the same reason: SetupSyncEntidad passes this flag
					' on when attaching.
					_alreadyFetchedEntidad = True
					Me.Entidad = CType(entity, EntidadEntity)

				' Property names other than Alarma and Entidad are ignored.
				Case Else
					' __LLBLGENPRO_USER_CODE_REGION_START CodeForPropertyOnSetRelatedEntityProperty
					' __LLBLGENPRO_USER_CODE_REGION_END
			End Select
		End Sub
		''' <summary>Method which is called by a related entity when it is fetched during an entity fetch action. The related entity is put into the local property/datamember defined by the property name provided</summary>
		''' <param name="relatedEntity">The related entity to add to (fetch) into this instance, as IEntity</param>
		''' <param name="fieldName">The property name for the property in which the related entity has to be embedded into.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Alarma"
					SetupSyncAlarma(relatedEntity)
				Case "Entidad"
					SetupSyncEntidad(relatedEntity)

				Case Else
					' __LLBLGENPRO_USER_CODE_REGION_START CodeForPropertyOnSetRelatedEntity
					' __LLBLGENPRO_USER_CODE_REGION_END
			End Select
		End Sub
		''' <summary>Method which is called by an Entity in SyncRelatedEntity, which is called by DesetupSyncs. This method breaks a relationship between two entities.</summary>
		''' <param name="relatedEntity">Entity to remove from this instance, as IEntity</param>
		''' <param name="fieldName">Property name in which the related entity has to be removed from. </param>
		''' <param name="signalRelatedEntityManyToOne">If set to true the related entity will receive a UnsetRelatedEntity with fieldName in this entity's property name, otherwise the related side is tasked with removing itself from the collection.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Alarma"
					' This call comes from the related side. Passing False stops it signalling
					' back, which would recurse, and True resets the Idalarma field that pointed
					' to the removed entity.
					DesetupSyncAlarma(False, True)
				Case "Entidad"
					DesetupSyncEntidad(False, True)

				Case Else
					' __LLBLGENPRO_USER_CODE_REGION_START CodeForPropertyOnUnsetRelatedEntity
					' __LLBLGENPRO_USER_CODE_REGION_END
			End Select
		End Sub

		''' <summary>
		''' Lists the loaded related entities that this row holds key values for. The list is empty
		''' when neither has been loaded.
		''' </summary>
		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			Dim toReturn As New System.Collections.Generic.List(Of IEntity)()

			If Not _alarma Is Nothing Then
				toReturn.Add(_alarma)
			End If
			If Not _entidad Is Nothing Then
				toReturn.Add(_entidad)
			End If

			Return toReturn
		End Function

		''' <summary>
		''' No entity is listed as depending on this one, so the list is always empty.
		''' </summary>
		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			Dim toReturn As New System.Collections.Generic.List(Of IEntity)()

			Return toReturn
		End Function

		''' <summary>
		''' This entity holds no related collections.
		''' </summary>
		Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of IEntityCollection)
			Dim toReturn As New System.Collections.Generic.List(Of IEntityCollection)()


			Return toReturn
		End Function


		''' <summary>
		''' Method to fetch an Entity of Type 'AlarmaEntidadEntity' using a PK value. The value is stored as a single value in the fields collection of this instance.
		''' <br/><br/>No prefetch paths, sort clauses will be applied, the filter for the query will be based on PK value(s) contained in this object.
		''' </summary>
		''' <returns>True if Succeeded, false otherwise</returns>
		Public Function FetchUsingPK(idalarma As Integer, identidad As Integer) As Boolean
			Return Me.FetchUsingPK(idalarma, identidad, Nothing, Nothing, Nothing)
		End Function
		''' <summary>
		''' Method to fetch an Entity of Type 'AlarmaEntidadEntity' using a PK value. The value is stored as a single value in the fields collection of this instance.
		''' <br/><br/>The sort clauses will be applied, the filter for the query will be based on PK value(s) contained in this object.
		''' </summary>
		''' <returns>True if Succeeded, false otherwise</returns>
		Public Function FetchUsingPK(idalarma As Integer, identidad As Integer, prefetchPathToUse As IPrefetchPath) As Boolean
			Return Me.FetchUsingPK(idalarma, identidad, prefetchPathToUse, Nothing, Nothing)
		End Function

		Public Function FetchUsingPK(idalarma As Integer, identidad As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			Return Fetch(idalarma, identidad, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>
		''' Method to fetch an Entity of Type 'AlarmaEntidadEntity' using a PK value. The value is stored as a single value in the fields collection of this instance.
		''' <br/><br/>The sort clauses will be applied, the filter for the query will be based on PK value(s) contained in this object.
		''' </summary>
		''' <param name="idalarma">PK value 1 of AlarmaEntidad which data should be fetched into this AlarmaEntidad object</param>
		''' <param name="identidad">PK value 2 of AlarmaEntidad which data should be fetched into this AlarmaEntidad object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use during the fetch. Use Nothing if no prefetch is needed.</param>
		''' <returns>True if Succeeded, false otherwise</returns>
		Public Function FetchUsingPK(idalarma As Integer, identidad As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idalarma, identidad, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>
		''' Refetch uses the key values currently in memory. If they were changed, it loads the row
		''' for the new values.
		''' </summary>
		Public Overrides Function Refetch() As Boolean
			Return Fetch(Me.Idalarma, Me.Identidad, Nothing, Nothing, Nothing)
		End Function


		''' <summary>
		''' Gets a value indicating if the value on the database for the field specified is NULL or not
		''' </summary>
		''' <param name="fieldIndex">Index of the field to test if that field's value on the database is NULL</param>
		''' <returns>True if the field's value in the database is NULL, false otherwise</returns>
		''' <remarks>If the field's value is NULL as well, IsNull() returns true as well. Every field's value can change if 
		''' it's read via a DAO, so this value can change after every action query execution.</remarks>
		Public Function TestOriginalFieldValueForNull(fieldIndex As AlarmaEntidadFieldIndex) As Boolean
			' Tests the null state held by the field object, which changes after each DAO read.
			Return DirectCast(Fields(CInt(fieldIndex)), IEntityFieldCore).IsNull
		End Function

		''' <summary>
		''' Returns true if the current value for the field specified through fieldIndex is null.
		''' </summary>
		''' <param name="fieldIndex">Index of the field to test if that field's value is NULL</param>
		''' <returns>True if the field's current value is NULL, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(fieldIndex As AlarmaEntidadFieldIndex) As Boolean
			' Tests only the in-memory value, not the database value.
			Return CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list with all possible entity relations for this entity</summary>
		Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of IEntityRelation)
			Return New CysaTo.RelationClasses.AlarmaEntidadRelations().GetAllRelations()
		End Function


		''' <summary> Retrieves the related entity of type 'AlarmaEntity', using a relation of type '1:n'</summary>
		''' <returns>A fetched entity of type 'AlarmaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleAlarma() As AlarmaEntity
			Return GetSingleAlarma(False)
		End Function

		''' <summary> Retrieves the related entity of type 'AlarmaEntity', using a relation of type '1:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the Entity, and force to get a clean copy from the database.</param>
		''' <returns>A fetched entity of type 'AlarmaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleAlarma(forceFetch As Boolean) As AlarmaEntity
			' Related data is loaded only when it was never fetched, a reload is forced, or
			' AlwaysFetchAlarma is set. It is never loaded while serializing, deserializing or in
			' design mode, so none of these trigger database access.
			If ((Not _alreadyFetchedAlarma) Or forceFetch Or _alwaysFetchAlarma) AndAlso Not IsSerializing() AndAlso Not IsDeserializing() AndAlso Not InDesignMode Then
				Dim shouldFetch As Boolean = CheckIfLazyLoadingShouldOccur(AlarmaEntidadEntity.Relations.AlarmaEntityUsingIdalarma)
				Dim entity As New AlarmaEntity()
				' The placeholder joins the transaction before the fetch so that the fetch runs
				' inside it. It is removed again further down if nothing was loaded.
				If ParticipatesInTransaction Then
					Transaction.Add(entity)
				End If
				Dim fetchResult As Boolean = False
				If shouldFetch Then
					fetchResult = entity.FetchUsingPK(Me.Idalarma)
				End If
				If fetchResult Then
					' If a context is active, the context's own instance for this row is used in
					' place of the fresh one, so the context keeps one object per row.
					If Not ActiveContext Is Nothing Then
						entity = DirectCast(ActiveContext.Get(entity), AlarmaEntity)
					End If
					Me.Alarma = entity
				Else
					If _alarmaReturnsNewIfNotFound Then
						' If the fetch was tried and failed, the empty placeholder replaces any
						' current value. If lazy loading was declined, the placeholder is set only
						' when nothing is held yet, so an instance assigned in memory survives.
						If (shouldFetch OrElse (Not shouldFetch AndAlso _alarma Is Nothing)) Then
							Me.Alarma = entity
						End If
					Else
						Me.Alarma = Nothing
					End If
				End If
				' The flag follows the fetch result, not whether a placeholder was set, so a miss
				' is retried on the next access.
				_alreadyFetchedAlarma = fetchResult
				' A placeholder that was not filled from the database is taken out of the
				' transaction again, so the transaction only tracks loaded entities.
				If ParticipatesInTransaction AndAlso Not fetchResult Then
					Transaction.Remove(entity)
				End If
			End If
			Return _alarma
		End Function


		''' <summary> Retrieves the related entity of type 'EntidadEntity', using a relation of type '1:1'</summary>
		''' <returns>A fetched entity of type 'EntidadEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEntidad() As EntidadEntity
			Return GetSingleEntidad(False)
		End Function

		''' <summary> Retrieves the related entity of type 'EntidadEntity', using a relation of type '1:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the Entity, and force to get a clean copy from the database.</param>
		''' <returns>A fetched entity of type 'EntidadEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEntidad(forceFetch As Boolean) As EntidadEntity
			' Same rules as GetSingleAlarma: load only when not fetched, forced or always-fetch,
			' and never during serialization, deserialization or design mode.
			If ((Not _alreadyFetchedEntidad) Or forceFetch Or _alwaysFetchEntidad) AndAlso Not IsSerializing() AndAlso Not IsDeserializing() AndAlso Not InDesignMode Then
				Dim shouldFetch As Boolean = CheckIfLazyLoadingShouldOccur(AlarmaEntidadEntity.Relations.EntidadEntityUsingIdentidad)
				Dim entity As New EntidadEntity()
				If ParticipatesInTransaction Then
					Transaction.Add(entity)
				End If
				Dim fetchResult As Boolean = False
				If shouldFetch Then
					fetchResult = entity.FetchUsingPK(Me.Identidad)
				End If
				If fetchResult Then
					If Not ActiveContext Is Nothing Then
						entity = DirectCast(ActiveContext.Get(entity), EntidadEntity)
					End If
					Me.Entidad = entity
				Else
					If _entidadReturnsNewIfNotFound Then
						' A failed fetch replaces the current value with the placeholder. When
						' lazy loading was declined, an instance already held is kept.
						If (shouldFetch OrElse (Not shouldFetch AndAlso _entidad Is Nothing)) Then
							Me.Entidad = entity
						End If
					Else
						Me.Entidad = Nothing
					End If
				End If
				' Tracks the fetch result only, so an empty placeholder does not count as fetched
				' and is retried.
				_alreadyFetchedEntidad = fetchResult
				If ParticipatesInTransaction AndAlso Not fetchResult Then
					Transaction.Remove(entity)
				End If
			End If
			Return _entidad
		End Function

		Protected Overrides Sub AddInternalsToContext()
			If Not _alarma Is Nothing Then
				_alarma.ActiveContext = ActiveContext
			End If
			If Not _entidad Is Nothing Then
				_entidad.ActiveContext = ActiveContext
			End If
		End Sub

		Protected Overrides Function InsertEntity() As Boolean
			' Insert and update run in this entity's Transaction.
			Dim dao As AlarmaEntidadDAO = DirectCast(Me.CreateDAOInstance(), AlarmaEntidadDAO)
			Return dao.AddNew(Fields, Me.Transaction)
		End Function

		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As AlarmaEntidadDAO = DirectCast(Me.CreateDAOInstance(), AlarmaEntidadDAO)
			Return dao.UpdateExisting(Fields, Me.Transaction)
		End Function

		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			' The update is limited further by updateRestriction.
			Dim dao As AlarmaEntidadDAO = DirectCast(Me.CreateDAOInstance(), AlarmaEntidadDAO)
			Return dao.UpdateExisting(Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary> Initializes the object with empty values.</summary>
		''' <param name="validatorToUse">The validatorToUse.</param>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			OnInitializing()
			Me.Fields = CreateFields()
			Me.IsNew = True

			Validator = validatorToUse
			InitClassMembers()

			OnInitialized()
		End Sub

		''' <summary> Creates a persistence framework IEntityFields implementation instance, through the EntityFieldsFactory.</summary>
		''' <returns>New separated IEntityFields field collection object of the correct type</returns>
		Protected Overridable Function CreateFields() As IEntityFields 
			Return EntityFieldsFactory.CreateEntityFieldsObject(Global.CysaTo.EntityType.AlarmaEntidadEntity) 
		End Function
		''' <summary> Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns>a new ITransaction implementation </returns>
		Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function
		''' <summary>Creates a new TypeDefaultValue instance which will provide the default values for the type/enum occuring in this entity</summary>
		''' <returns>a new ITypeDefaultValue instance</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		Public Overrides Function GetRelatedData() As System.Collections.Generic.Dictionary(Of String, Object)
			Dim toReturn As New System.Collections.Generic.Dictionary(Of String, Object)()
			' Both keys are always present. A value is Nothing when that side is not loaded.
			toReturn.Add("Alarma", _alarma)
			toReturn.Add("Entidad", _entidad)
			Return toReturn
		End Function
		''' <summary> Initializes the entity and fetches its data using the PK values passed in.</summary>
		''' <param name="idalarma">PK value for AlarmaEntidad which data should be fetched into this AlarmaEntidad object</param>
		''' <param name="identidad">PK value for AlarmaEntidad which data should be fetched into this AlarmaEntidad object</param>
		''' <param name="validator">The validator object for this AlarmaEntidadEntity</param>
		Protected Overridable Sub InitClassFetch(idalarma As Integer, identidad As Integer, validator As IValidator, prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validator
			InitClassMembers()

			' Fields are created before the fetch because Fetch writes the key values into them.
			Me.Fields = CreateFields()
			Dim success As Boolean = Fetch(idalarma, identidad, prefetchPathToUse, Nothing, Nothing)
			' If no row matches the keys, the entity stays new, so saving it inserts rather than
			' updates.
			IsNew = Not success


			OnInitialized()
		End Sub
		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			_alarma = Nothing
			' By default a lookup that finds no row yields an empty AlarmaEntity rather than
			' Nothing.
			_alarmaReturnsNewIfNotFound = True
			_alwaysFetchAlarma = False
			_alreadyFetchedAlarma = False
			_entidad = Nothing
			' By default a missing Entidad row yields an empty EntidadEntity rather than Nothing.
			_entidadReturnsNewIfNotFound = True
			_alwaysFetchEntidad = False
			_alreadyFetchedEntidad = False

			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

		''' <summary>
		''' Initializes the hashtables for the custom properties.
		''' </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

			Dim fieldHashtable As Dictionary(Of String, String) = Nothing

			fieldHashtable = New Dictionary(Of String, String)()
			' There is one empty dictionary per field. The keys must match the field property
			' names.
			_fieldsCustomProperties.Add("Idalarma", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Identidad", fieldHashtable)
		End Sub


		''' <summary>Removes the sync logic for member _alarma</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncAlarma(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			' The index array names the Idalarma field as the one to reset when resetFKFields is
			' True.
			PerformDesetupSyncRelatedEntity( _alarma, New PropertyChangedEventHandler( AddressOf OnAlarmaPropertyChanged ), "Alarma", AlarmaEntidadEntity.Relations.AlarmaEntityUsingIdalarma, True, signalRelatedEntity, "AlarmaEntidad", resetFKFields, New Integer() {(CInt(AlarmaEntidadFieldIndex.Idalarma))} )
			_alarma = Nothing
		End Sub

		''' <summary>setups the sync logic for member _alarma</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncAlarma(relatedEntity As IEntity)
			' Re-assigning the instance already held is a no-op. Without this check the detach
			' below would reset the Idalarma field of the entity being kept.
			If _alarma Is relatedEntity Then
				Return
			End If

			' The previous entity is detached first, with signalling and key reset, so that it no
			' longer references this row before the new one is attached.
			DesetupSyncAlarma(True, True)
			_alarma = DirectCast(relatedEntity, AlarmaEntity)
			PerformSetupSyncRelatedEntity( _alarma, New PropertyChangedEventHandler( AddressOf OnAlarmaPropertyChanged ), "Alarma", AlarmaEntidadEntity.Relations.AlarmaEntityUsingIdalarma, True, _alreadyFetchedAlarma, New String() { } )
		End Sub

		''' <summary>Handles property changed events of related entity.</summary>
		''' <param name="sender">Sender of the event</param>
		''' <param name="e">EventArgs instance, contains PropertyChangedEventArgs instance</param>
		Private Sub OnAlarmaPropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
				Select Case e.PropertyName
					Case Else
						' __LLBLGENPRO_USER_CODE_REGION_START OnAlarmaPropertyChanged
						' __LLBLGENPRO_USER_CODE_REGION_END
				End Select
		End Sub

		''' <summary>Removes the sync logic for member _entidad</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEntidad(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			' The index array names the Identidad field as the one to reset when resetFKFields is
			' True.
			PerformDesetupSyncRelatedEntity( _entidad, New PropertyChangedEventHandler( AddressOf OnEntidadPropertyChanged ), "Entidad", AlarmaEntidadEntity.Relations.EntidadEntityUsingIdentidad, True, signalRelatedEntity, "AlarmaEntidad", resetFKFields, New Integer() {(CInt(AlarmaEntidadFieldIndex.Identidad))} )
			_entidad = Nothing
		End Sub

		''' <summary>setups the sync logic for member _entidad</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEntidad(relatedEntity As IEntity)
			' Re-assigning the instance already held returns early, so its Identidad value is not
			' reset.
			If _entidad Is relatedEntity Then
				Return
			End If

			DesetupSyncEntidad(True, True)
			_entidad = DirectCast(relatedEntity, EntidadEntity)
			PerformSetupSyncRelatedEntity( _entidad, New PropertyChangedEventHandler( AddressOf OnEntidadPropertyChanged ), "Entidad", AlarmaEntidadEntity.Relations.EntidadEntityUsingIdentidad, True, _alreadyFetchedEntidad, New String() { } )
		End Sub

		''' <summary>Handles property changed events of related entity.</summary>
		''' <param name="sender">Sender of the event</param>
		''' <param name="e">EventArgs instance, contains PropertyChangedEventArgs instance</param>
		Private Sub OnEntidadPropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
				Select Case e.PropertyName
					Case Else
						' __LLBLGENPRO_USER_CODE_REGION_START OnEntidadPropertyChanged
						' __LLBLGENPRO_USER_CODE_REGION_END
				End Select
		End Sub

		''' <summary> Fetches the entity from the persistent storage. The PK fields are set to the values specified with the parameters.
		''' It will try to prefetch the related entities specified in prefetchPathToUse first, if specified,
		''' excluding or including the fields specified in the excludedIncludedFields list.</summary>
		''' <param name="idalarma">PK value 1</param>
		''' <param name="identidad">PK value 2</param>
		''' <param name="prefetchPathToUse">Prefetch path with related entities to prefetch during the fetch action.</param>
		''' <param name="contextToUse">Context to use for fetch, and to add fetched entities to if not yet present. Can be Nothing.</param>
		''' <param name="excludedIncludedFields">Fields to exclude/include from fetch</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Private Function Fetch(idalarma As Integer, identidad As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim toReturn As Boolean = False
			Try
				OnFetch()
				' Init entity fields for fetch
				Dim dao As IDao = CreateDAOInstance()
				' The key values are forced into the fields because the DAO builds its filter from
				' the key values held in this instance.
				DirectCast(Me.Fields(CInt(AlarmaEntidadFieldIndex.Idalarma)), IEntityFieldCore).ForcedCurrentValueWrite(idalarma)
				DirectCast(Me.Fields(CInt(AlarmaEntidadFieldIndex.Identidad)), IEntityFieldCore).ForcedCurrentValueWrite(identidad)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success means the fields end in the Fetched state. A missing row gives False.
				toReturn =  (Me.Fields.State = EntityState.Fetched)
			Finally
				' OnFetchComplete runs even when the fetch throws. The exception still propagates
				' to the caller.
				OnFetchComplete()
			End Try
			Return toReturn
		End Function


		''' <summary>Creates the DAO instance for this type</summary>
		''' <returns></returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateAlarmaEntidadDAO()
		End Function

		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New AlarmaEntidadEntityFactory() 
		End Function


#Region "Class Property Declarations"
		''' <summary>Returns a new relations object for this entity type.</summary>
		Public Shared ReadOnly Property Relations() As CysaTo.RelationClasses.AlarmaEntidadRelations
			Get
				' Each call returns a new relations object.
				Return New CysaTo.RelationClasses.AlarmaEntidadRelations()
			End Get
		End Property


		''' <summary>Gets all the custom properties.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used by a LLBLGen Pro runtime framework client to specify the prefetch path for this element in a fetch query.</summary>
		Public Shared ReadOnly Property PrefetchPathAlarma() As IPrefetchPathElement
			Get
				' The relation is taken as element 0 of GetRelationsForField("Alarma"), so that
				' case must keep adding AlarmaEntityUsingIdalarma first.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.AlarmaCollection(), _
												CType(AlarmaEntidadEntity.GetRelationsForField("Alarma")(0), IEntityRelation), _
												CInt(Global.CysaTo.EntityType.AlarmaEntidadEntity), _
												CInt(Global.CysaTo.EntityType.AlarmaEntity), _
												0, _
												CType(Nothing, ISortExpression), _
												CType(Nothing, IPredicateExpression), _
												CType(Nothing, IRelationCollection), _
												"Alarma", _
												SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property
		''' <summary>Returns a prefetch path element which can be used by a LLBLGen Pro runtime framework client to specify the prefetch path for this element in a fetch query.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidad() As IPrefetchPathElement
			Get
				' Depends on GetRelationsForField("Entidad") returning EntidadEntityUsingIdentidad
				' at index 0.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), _
												CType(AlarmaEntidadEntity.GetRelationsForField("Entidad")(0), IEntityRelation), _
												CInt(Global.CysaTo.EntityType.AlarmaEntidadEntity), _
												CInt(Global.CysaTo.EntityType.EntidadEntity), _
												0, _
												CType(Nothing, ISortExpression), _
												CType(Nothing, IPredicateExpression), _
												CType(Nothing, IRelationCollection), _
												"Entidad", _
												SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property


		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "AlarmaEntidadEntity"
			End Get
		End Property

		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return AlarmaEntidadEntity.CustomProperties
			End Get
		End Property

		''' <summary>Gets all fields' custom properties, by the property name of the field where the custom property is set.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return AlarmaEntidadEntity.FieldsCustomProperties
			End Get
		End Property


		Public Overridable Property Idalarma() As System.Int32
			Get
				Return CType(GetValue(CInt(AlarmaEntidadFieldIndex.Idalarma), True), Int32)
			End Get
			Set
				SetValue(CInt(AlarmaEntidadFieldIndex.Idalarma), value, True)
			End Set
		End Property
		''' <summary> The related entity of type 'AlarmaEntity' which is related to this entity.</summary>
		<Browsable(False)> _
		Public Overridable Property Alarma() As AlarmaEntity
			Get 
				' Reading this property can run a database query; see GetSingleAlarma.
				Return GetSingleAlarma(False)
			End Get
			Set
				' During deserialization both sides are being restored, so the member is attached
				' directly without notifying the related entity.
				If IsDeserializing() Then
					SetupSyncAlarma(value)
				Else
					' Assigning Nothing when nothing is held does nothing. Otherwise the link is
					' removed through the related entity under the role name "AlarmaEntidad".
					If value Is Nothing Then
						If _alarma IsNot Nothing Then
							_alarma.UnsetRelatedEntity(Me, "AlarmaEntidad")
						End If
					Else
						' A new instance is linked through the related entity's SetRelatedEntity.
						' Assigning the same instance again is ignored.
						If _alarma IsNot value Then
							DirectCast(value, IEntity).SetRelatedEntity(Me, "AlarmaEntidad")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>
		''' Gets or sets the AlwaysFetchAlarma property. If set to true, the related entity
		''' of type 'AlarmaEntity' is always refetched from the database when Alarma is called. If set to false, Alarma will
		''' only fetch once from the persistent storage, and will reuse the cached version after that.
		''' </summary>
		<Browsable(False)> _
		Public Property AlwaysFetchAlarma() As Boolean
			Get
				Return _alwaysFetchAlarma
			End Get
			Set
				_alwaysFetchAlarma = value
			End Set
		End Property
		<Browsable(False)> _
		Public Property AlreadyFetchedAlarma() As Boolean
			Get
				Return _alreadyFetchedAlarma
			End Get
			Set
				' Changing the flag from True to False drops the cached entity, forcing a reload
				' on the next access. Setting True fetches nothing.
				If _alreadyFetchedAlarma AndAlso Not value Then
					DesetupSyncAlarma(True, False)
				End If
				_alreadyFetchedAlarma = value
			End Set
		End Property

		''' <summary>Gets / sets a value for the property AlarmaReturnsNewIfNotFound.</summary>
		<Browsable(False)> _
		Public Property AlarmaReturnsNewIfNotFound() As Boolean
			Get
				Return _alarmaReturnsNewIfNotFound 
			End Get
			Set
				_alarmaReturnsNewIfNotFound = value
			End Set
		End Property

		Public Overridable Property Identidad() As System.Int32
			Get
				Return CType(GetValue(CInt(AlarmaEntidadFieldIndex.Identidad), True), Int32)
			End Get
			Set
				SetValue(CInt(AlarmaEntidadFieldIndex.Identidad), value, True)
			End Set
		End Property
		''' <summary> The related entity of type 'EntidadEntity' which is related to this entity.</summary>
		<Browsable(False)> _
		Public Overridable Property Entidad() As EntidadEntity
			Get 
				' Reading this property can run a database query; see GetSingleEntidad.
				Return GetSingleEntidad(False)
			End Get
			Set
				' As with Alarma: attach directly while deserializing, otherwise route the change
				' through the related entity.
				If IsDeserializing() Then
					SetupSyncEntidad(value)
				Else
					If value Is Nothing Then
						If _entidad IsNot Nothing Then
							_entidad.UnsetRelatedEntity(Me, "AlarmaEntidad")
						End If
					Else
						If _entidad IsNot value Then
							DirectCast(value, IEntity).SetRelatedEntity(Me, "AlarmaEntidad")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>
		''' Gets or sets the AlwaysFetchEntidad property. If set to true, the related entity
		''' of type 'EntidadEntity' is always refetched from the database when Entidad is called. If set to false, Entidad will
		''' only fetch once from the persistent storage, and will reuse the cached version after that.
		''' </summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidad() As Boolean
			Get
				Return _alwaysFetchEntidad
			End Get
			Set
				_alwaysFetchEntidad = value
			End Set
		End Property
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidad() As Boolean
			Get
				Return _alreadyFetchedEntidad
			End Get
			Set
				' Same rule: clearing the flag discards the cached Entidad, and setting it fetches
				' nothing.
				If _alreadyFetchedEntidad AndAlso Not value Then
					DesetupSyncEntidad(True, False)
				End If
				_alreadyFetchedEntidad = value
			End Set
		End Property

		''' <summary>Gets / sets a value for the property EntidadReturnsNewIfNotFound.</summary>
		<Browsable(False)> _
		Public Property EntidadReturnsNewIfNotFound() As Boolean
			Get
				Return _entidadReturnsNewIfNotFound 
			End Get
			Set
				_entidadReturnsNewIfNotFound = value
			End Set
		End Property

		<XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		<XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue As Integer
			Get
				Return CInt(CysaTo.EntityType.AlarmaEntidadEntity)
			End Get
		End Property
#End Region

		''' <summary>
		''' Class which holds the names of the related members, useful for PropertyChanged events which contain the name of the property changed.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>Member name Alarma.</summary>
			Public Shared ReadOnly Alarma As String = "Alarma"
			''' <summary>Member name Entidad.</summary>
			Public Shared ReadOnly Entidad As String = "Entidad"

			''' <summary>No ctor on purpose to avoid instantiation</summary>
			Private Sub New()
			End Sub
		End Class

	End Class

End Namespace
