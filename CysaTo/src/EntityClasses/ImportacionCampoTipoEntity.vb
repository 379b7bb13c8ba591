Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'ImportacionCampoTipo'.<br/><br/></summary>
	<Serializable()> _
	Public Class ImportacionCampoTipoEntity
		Inherits CommonEntityBase
#Region "Class Member Declarations"
		Private WithEvents _importacionCampo As ImportacionCampoCollection
		Private _alwaysFetchImportacionCampo, _alreadyFetchedImportacionCampo As Boolean
		Private WithEvents _importacionTipoCollectionViaImportacionCampo As ImportacionTipoCollection
		Private _alwaysFetchImportacionTipoCollectionViaImportacionCampo, _alreadyFetchedImportacionTipoCollectionViaImportacionCampo As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
		Shared Sub New()
			' This runs once, before the first instance or static use. The dictionaries it fills
			' are shared by every instance.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>CTor</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idImportacionCampoTipo">PK value for ImportacionCampoTipo which data should be fetched into this ImportacionCampoTipo object</param>
		Public Sub New(ByVal idImportacionCampoTipo As Integer)
			Me.InitClassFetch(idImportacionCampoTipo, Nothing, Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idImportacionCampoTipo">PK value for ImportacionCampoTipo which data should be fetched into this ImportacionCampoTipo object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal idImportacionCampoTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idImportacionCampoTipo, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idImportacionCampoTipo">PK value for ImportacionCampoTipo which data should be fetched into this ImportacionCampoTipo object</param>
		''' <param name="validator">The custom validator object for this ImportacionCampoTipoEntity</param>
		Public Sub New(ByVal idImportacionCampoTipo As Integer, ByVal validator As IValidator)
			Me.InitClassFetch(idImportacionCampoTipo, validator, Nothing)
		End Sub

		''' <summary>Protected Constructor for deserialization.</summary> 
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The streaming context.</param> 
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			' The key strings and their order of use must match those written in GetObjectData. A
			' collection written as Nothing comes back as Nothing here.
			Me._importacionCampo = DirectCast(info.GetValue("_importacionCampo", GetType(ImportacionCampoCollection)), ImportacionCampoCollection)
			Me._alwaysFetchImportacionCampo = info.GetBoolean("_alwaysFetchImportacionCampo")
			Me._alreadyFetchedImportacionCampo = info.GetBoolean("_alreadyFetchedImportacionCampo")
			Me._importacionTipoCollectionViaImportacionCampo = DirectCast(info.GetValue("_importacionTipoCollectionViaImportacionCampo", GetType(ImportacionTipoCollection)), ImportacionTipoCollection)
			Me._alwaysFetchImportacionTipoCollectionViaImportacionCampo = info.GetBoolean("_alwaysFetchImportacionTipoCollectionViaImportacionCampo")
			Me._alreadyFetchedImportacionTipoCollectionViaImportacionCampo = info.GetBoolean("_alreadyFetchedImportacionTipoCollectionViaImportacionCampo")

			' This runs only after all members are restored, so the fix-up sees the deserialized
			' collections.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary> Sets the related entity property to 'this entity', based on the property name passed. Used by prefetch path logic. Overrides default implementation from base class for code optimization.</summary>
		''' <remarks>Be aware that when you set an obvious PK field of this entity with this method, related entities are NOT updated with the new value, (e.g. an OrderDetailEntity has OrderID in the PK. If you set OrderID in this OrderDetailEntity object to a new value, a related OrderEntity's OrderID will not be updated with this new value.</remarks>
		''' <param name="fieldIndex">Index of the field to set.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim toReturn As ImportacionCampoTipoFieldIndex = CType(fieldIndex, ImportacionCampoTipoFieldIndex)
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary>Default implementation in Entity. Eases templating.</summary>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Performs post-deserialization fix-up tasks (like back-reference setup in IRelatedEntityBinders). Overriden to set the already fetched flag for related collections of type Entity. This is necessary because the Entity, for obvious reasons, doesn't serialize this value and the check for appropriate initialization is done by checking against NULL. We can't have NULL at the other side - the remote entity - because these related collections can be empty and not NULL.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' Binary serialization keeps the already-fetched flags, but after an XML read they are
			' derived from the collection contents. Three items give True. An empty collection
			' gives False, so the first read of the property queries the database again.
			Me._alreadyFetchedImportacionCampo = (Me._importacionCampo.Count > 0)
			Me._alreadyFetchedImportacionTipoCollectionViaImportacionCampo = (Me._importacionTipoCollectionViaImportacionCampo.Count > 0)
		End Sub

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As New RelationCollection()
			Select Case fieldName
				Case "ImportacionCampo"
					toReturn.Add(Relations.ImportacionCampoEntityUsingIdImportacionCampoTipo)

				Case "ImportacionTipoCollectionViaImportacionCampo"
					' The aliases chain the two joins. This relation starts at this entity as
					' "ImportacionCampoTipoEntity__" and ends at "ImportacionCampo_". The next
					' relation starts from "ImportacionCampo_", so both joins go through the same
					' instance of the intermediate table.
					toReturn.Add(Relations.ImportacionCampoEntityUsingIdImportacionCampoTipo, "ImportacionCampoTipoEntity__", "ImportacionCampo_", JoinHint.None)
					' The end alias is empty, so ImportacionTipo is the unaliased entity that is
					' returned. The filter built in
					' GetMultiImportacionTipoCollectionViaImportacionCampo relies on exactly these
					' alias strings.
					toReturn.Add(ImportacionCampoEntity.Relations.ImportacionTipoEntityUsingIdImportacionTipo, "ImportacionCampo_", String.Empty, JoinHint.None)

			End Select
			Return toReturn
		End Function

		''' <Summary>ISerializable member. Does custom serialization so event handlers do not need to be serialized as well.</Summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The streaming context.</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim entityToSerialize As IEntity
			Dim collectionToSerialize As IEntityCollection = Nothing
			entityToSerialize = Nothing
			collectionToSerialize = Nothing
			' The collection is written only when the entity is not marked for deletion; otherwise
			' Nothing is stored. The key is always added, because the deserialization constructor
			' reads every key and SerializationInfo throws on a missing one.
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._importacionCampo
			End If
			info.AddValue("_importacionCampo", collectionToSerialize)
			info.AddValue("_alwaysFetchImportacionCampo", Me._alwaysFetchImportacionCampo)
			info.AddValue("_alreadyFetchedImportacionCampo", Me._alreadyFetchedImportacionCampo)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._importacionTipoCollectionViaImportacionCampo
			End If
			info.AddValue("_importacionTipoCollectionViaImportacionCampo", collectionToSerialize)
			info.AddValue("_alwaysFetchImportacionTipoCollectionViaImportacionCampo", Me._alwaysFetchImportacionTipoCollectionViaImportacionCampo)
			info.AddValue("_alreadyFetchedImportacionTipoCollectionViaImportacionCampo", Me._alreadyFetchedImportacionTipoCollectionViaImportacionCampo)

			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary> Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "ImportacionCampo"
					' The flag is set before the ImportacionCampo property is read. The property
					' then returns the collection without a lazy load, unless
					' AlwaysFetchImportacionCampo is on. The flag is also set when entity is
					' Nothing, so a prefetch that found no rows still counts as fetched.
					Me._alreadyFetchedImportacionCampo = True
					If entity IsNot Nothing Then
						Me.ImportacionCampo.Add(DirectCast(entity, ImportacionCampoEntity))
					End If

				Case "ImportacionTipoCollectionViaImportacionCampo"
					' Same order as above: the flag first, so reading
					' ImportacionTipoCollectionViaImportacionCampo below does not start its own
					' fetch, unless the always-fetch flag is on.
					Me._alreadyFetchedImportacionTipoCollectionViaImportacionCampo = True
					If entity IsNot Nothing Then
						Me.ImportacionTipoCollectionViaImportacionCampo.Add(DirectCast(entity, ImportacionTipoEntity))
					End If

			End Select
		End Sub

		''' <summary> Sets the related entity of type 'ImportacionCampoEntity to the entity passed as a parameter.</summary>
		''' <param name="relatedEntity">Related entity of type 'ImportacionCampoEntity which has to be set as a related entity.</param>
		''' <param name="fieldName">Name of the field mapped onto the relation which is represented by the navigator to set the related entity to.</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "ImportacionCampo"
					' This adds to the field directly and leaves the already-fetched flag as it
					' is.
					Me._importacionCampo.Add(DirectCast(relatedEntity, ImportacionCampoEntity))

			End Select
		End Sub

		''' <summary> Unsets the related entity of type 'ImportacionCampoEntity from the entity passed as a parameter.</summary>
		''' <param name="relatedEntity">Related entity of type 'ImportacionCampoEntity which has to be removed as a related entity.</param>
		''' <param name="fieldName">Name of the field mapped onto the relation which is represented by the navigator to unset the related entity from.</param>
		''' <param name="signalRelatedEntityManyToOne">Defines if a ManyToOne implementing class should be signalled (via RelatedEntityHasBeenCleared event) when the relatedEntity is removed from this entity (the 'many' (n) side) because the related entity is cleared as a side-effect</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "ImportacionCampo"
					' The base class removes the entity from the collection. It raises the
					' many-to-one signal only when signalRelatedEntityManyToOne is True.
					MyBase.PerformRelatedEntityRemoval(Me._importacionCampo, relatedEntity, signalRelatedEntityManyToOne)

			End Select
		End Sub

		''' <summary> Gets a list of all entities this entity has a relation to, which gets cascaded during a save action. Base classes can override this method to indicate that other entities have to be saved cascaded. 
		''' For example, if a new OrderDetailEntity object is coupled to a new OrderEntity object, before OrderDetailEntity can be saved, OrderEntity has to be saved first because we need the orderID in order to be
		''' able to create the relationship in the database. This method is NOT recursive, so entities returned from this method shouldn't be walked again to check for their dependencies.
		''' For re-creating derived entity types from supertypes, relations from the subtype to the supertype have to be ignored, which the subtype overrides from saving cascades have to ignore.</summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' This class holds no single related entity, so this list is always empty.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary> Gets a list of all entities this entity has a relation with for which this entity is the parent. If this entity is saved, these entities will be saved afterwards, that is, these entities depend on this entity. This method is NOT recursive. Entities returned from this method are saved automatically when this entity is saved, after the save action has taken place. This method doesn't take into account any referential constraint violations that could occur because a dependent entity's PK's value is defined by the save action of this entity (e.g. the FK used to create the relationship to the dependent entity is nullable) so this code has to check for that situation as well, before it starts saving the entities on the returned list. If after the save of this entity a related dependent entity is saved, this method will set the FK field(s) pointing to this entity to automatically synchronize with the PK value of this entity. The entities returned should implement the ICustomEntityValidationHook interface, otherwise you can't synchronize the related key fields</summary> 
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' This method always returns an empty list.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary> Gets a List of all entity collections stored as member variables in this entity. The contents of the ArrayList is used by the DataAccessAdapter to perform recursive saves. Only 1:n related collections are returned.</summary>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			' Only the 1:n collection is returned. The m:n collection is not in this list, so it
			' is not part of recursive saves.
			toReturn.Add(Me._importacionCampo)
			Return toReturn
		End Function

		''' <summary> Fetches the entity of the passed in type and with the passed in PK values from persistent storage.</summary>
		''' <param name="idImportacionCampoTipo">PK value for ImportacionCampoTipo which data should be fetched into this ImportacionCampoTipo object</param>
		Public Function FetchUsingPK(ByVal idImportacionCampoTipo As Integer) As Boolean
			Return FetchUsingPK(idImportacionCampoTipo, Nothing, Nothing, Nothing)
		End Function


		''' <summary> Fetches the entity of the passed in type and with the passed in PK values from persistent storage.</summary>
		''' <param name="idImportacionCampoTipo">PK value for ImportacionCampoTipo which data should be fetched into this ImportacionCampoTipo object</param>
		''' <param name="prefetchPathToUse">The prefetch path which should be used.</param>
		Public Function FetchUsingPK(ByVal idImportacionCampoTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idImportacionCampoTipo, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> Fetches the entity of the passed in type and with the passed in PK values from persistent storage.</summary>
		''' <param name="idImportacionCampoTipo">PK value for ImportacionCampoTipo which data should be fetched into this ImportacionCampoTipo object</param>
		''' <param name="prefetchPathToUse">The prefetch path which should be used.</param>
		''' <param name="contextToUse">The context to use for the fetch</param>
		Public Function FetchUsingPK(ByVal idImportacionCampoTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idImportacionCampoTipo, prefetchPathToUse, contextToUse, Nothing)
		End Function


		''' <summary> Fetches the entity of the passed in type and with the passed in PK values from persistent storage.</summary>
		''' <param name="idImportacionCampoTipo">PK value for ImportacionCampoTipo which data should be fetched into this ImportacionCampoTipo object</param>
		''' <param name="prefetchPathToUse">The prefetch path which should be used.</param>
		''' <param name="contextToUse">The context to use for the fetch</param>
		''' <param name="excludedIncludedFields">The Fields which have been explicitly excluded or included in the resultset (depending on how the resultfields instance was initialized)</param>
		Public Function FetchUsingPK(ByVal idImportacionCampoTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idImportacionCampoTipo, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches this entity from the persistent storage</summary>
		''' <returns>True if refetch succeeded, false otherwise</returns>
		Public Overloads Overrides Function Refetch() As Boolean
			' The refetch uses the key currently in the field. If the key was changed in memory,
			' it loads that other row.
			Return Fetch(Me.IdImportacionCampoTipo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Tests the original value of the field in the dictionary of original values for null</summary>
		''' <returns>True if the original value is null, false otherwise. Returns always false if the field is not in the dictionary of original values because it wasn't fetched from the database.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ImportacionCampoTipoFieldIndex) As Boolean
			Return (MyBase.Fields(CInt(fieldIndex)).IsNull)
		End Function

		''' <summary>Tests the current value of the field for null</summary>
		''' <returns>True if the current valie is null, false otherwise.</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ImportacionCampoTipoFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New ImportacionCampoTipoRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionCampoEntity using a relation of type '1:n'. Any previously retrieved collection will be overwritten</summary>
		''' <returns>A collection with 0 or more 'ImportacionCampoEntity, retrieved using the relation(s) which will be stored in this entity</returns>
		Public Function GetMultiImportacionCampo(ByVal forceFetch As Boolean) As ImportacionCampoCollection
			Return GetMultiImportacionCampo(forceFetch, Me._importacionCampo.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionCampoEntity using a relation of type '1:n'. Any previously retrieved collection will be overwritten</summary>
		''' <param name="forceFetch">Boolean indicating if fetch is forced, meaning, that the data is fetched even if this ImportacionCampoTipoEntity object is already marked as 'saved'.</param>
		''' <param name="entityFactoryToUse"> Factory to use when creating entities.</param> 
		''' <returns>A collection with 0 or more 'ImportacionCampoEntity, retrieved using the relation(s) which will be stored in this entity</returns>
		Public Function GetMultiImportacionCampo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ImportacionCampoCollection
			Return GetMultiImportacionCampo(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionCampoEntity using a relation of type '1:n'. Any previously retrieved collection will be overwritten</summary>
		''' <param name="forceFetch">Boolean indicating if fetch is forced, meaning, that the data is fetched even if this ImportacionCampoTipoEntity object is already marked as 'saved'.</param>
		''' <param name="Filter">Extra filter to limit the resultset</param> 
		''' <returns>A collection with 0 or more 'ImportacionCampoEntity, retrieved using the relation(s) which will be stored in this entity</returns>
		Public Function GetMultiImportacionCampo(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As ImportacionCampoCollection
			Return GetMultiImportacionCampo(forceFetch, Me._importacionCampo.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionCampoEntity using a relation of type '1:n'. Any previously retrieved collection will be overwritten</summary>
		''' <param name="forceFetch">Boolean indicating if fetch is forced, meaning, that the data is fetched even if this ImportacionCampoTipoEntity object is already marked as 'saved'.</param>
		''' <param name="entityFactoryToUse"> Factory to use when creating entities.</param>
		''' <param name="Filter">Extra filter to limit the resultset</param> 
		''' <returns>A collection with 0 or more 'ImportacionCampoEntity, retrieved using the relation(s) which will be stored in this entity</returns>
		Public Overridable Function GetMultiImportacionCampo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As ImportacionCampoCollection
			' A fetch runs only when the collection has not been fetched yet, forceFetch is set,
			' or AlwaysFetchImportacionCampo is on. It never runs while the entity is serializing,
			' deserializing or in design mode, so a serializer or designer reading the property
			' does not reach the database. Otherwise the cached collection is returned as is.
			If (Not Me._alreadyFetchedImportacionCampo Or forceFetch Or Me._alwaysFetchImportacionCampo) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' The collection joins this entity's transaction, so the read sees that
				' transaction's uncommitted changes. The check keeps it from being added twice.
				If Me.ParticipatesInTransaction AndAlso Not Me._importacionCampo.ParticipatesInTransaction Then
					Transaction.Add(Me._importacionCampo)
				End If
				' When the fetch is not forced, SuppressClearInGetMulti keeps the items already in
				' the collection. When it is forced, the collection is cleared before loading. The
				' flag is put back to False right after the fetch, so later direct GetMulti calls
				' on the collection clear as usual.
				Me._importacionCampo.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					' Passing Nothing keeps the current factory. The short overloads pass the
					' collection's own factory, which amounts to the same thing.
					Me._importacionCampo.EntityFactoryToUse = entityFactoryToUse
				End If
				' The query is restricted to rows whose foreign key points at this entity. Filter
				' is an extra condition, and Nothing applies no further limit.
				Me._importacionCampo.GetMultiManyToOne(Me, Nothing, Filter)
				Me._importacionCampo.SuppressClearInGetMulti=False
				' The flag is set only after a fetch that did not throw, so a failed fetch is
				' tried again on the next access.
				Me._alreadyFetchedImportacionCampo = True
			End If
			Return Me._importacionCampo
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ImportacionCampo'. These settings will be taken into account 
		''' when the property ImportacionCampo is requested or GetMultiImportacionCampo is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset upon retrieval</param>
		Public Overridable Sub SetCollectionParametersImportacionCampo(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' These settings stay on the collection and apply to every later fetch, including
			' reads of the ImportacionCampo property.
			Me._importacionCampo.SortClauses=sortClauses
			Me._importacionCampo.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ImportacionTipoEntity using a relation of type 'm:n' via the intermediate entity type 'ImportacionCampo. Any previously retrieved collection will be overwritten</summary>
		''' <returns>A collection with 0 or more 'ImportacionTipoEntity, retrieved using the relation(s) which will be stored in this entity</returns>
		Public Function GetMultiImportacionTipoCollectionViaImportacionCampo(ByVal forceFetch As Boolean) As ImportacionTipoCollection
			Return GetMultiImportacionTipoCollectionViaImportacionCampo(forceFetch, Me._importacionTipoCollectionViaImportacionCampo.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionTipoEntity using a relation of type 'm:n' via the intermediate entity type 'ImportacionCampo. Any previously retrieved collection will be overwritten</summary>
		''' <param name="forceFetch">Boolean indicating if fetch is forced, meaning, that the data is fetched even if this ImportacionCampoTipoEntity object is already marked as 'saved'.</param>
		''' <param name="entityFactoryToUse"> Factory to use when creating entities.</param> 
		''' <returns>A collection with 0 or more 'ImportacionTipoEntity, retrieved using the relation(s) which will be stored in this entity</returns>
		Public Overridable Function GetMultiImportacionTipoCollectionViaImportacionCampo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ImportacionTipoCollection
			If (Not Me._alreadyFetchedImportacionTipoCollectionViaImportacionCampo Or forceFetch Or Me._alwaysFetchImportacionTipoCollectionViaImportacionCampo) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not Me._importacionTipoCollectionViaImportacionCampo.ParticipatesInTransaction Then
					Transaction.Add(Me._importacionTipoCollectionViaImportacionCampo)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias "ImportacionCampoTipoEntity__" must match the start alias this side of
				' the join gets in GetRelationsForField. The predicate binds to that aliased
				' table, so renaming one alias without the other breaks the query. The value
				' compared is this entity's current key.
				filter.Add(New FieldCompareValuePredicate(HelperClasses.ImportacionCampoTipoFields.IdImportacionCampoTipo, ComparisonOperator.Equal, Me.IdImportacionCampoTipo, "ImportacionCampoTipoEntity__"))
				Me._importacionTipoCollectionViaImportacionCampo.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					Me._importacionTipoCollectionViaImportacionCampo.EntityFactoryToUse = entityFactoryToUse
				End If
				' The two-hop relation list from GetRelationsForField joins this entity to
				' ImportacionTipo through ImportacionCampo. The filter above must use the same
				' aliases.
				Me._importacionTipoCollectionViaImportacionCampo.GetMulti(filter, GetRelationsForField("ImportacionTipoCollectionViaImportacionCampo"))
				Me._importacionTipoCollectionViaImportacionCampo.SuppressClearInGetMulti=False
				Me._alreadyFetchedImportacionTipoCollectionViaImportacionCampo = True
			End If
			Return Me._importacionTipoCollectionViaImportacionCampo
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ImportacionTipoCollectionViaImportacionCampo'. These settings will be taken into account 
		''' when the property ImportacionTipoCollectionViaImportacionCampo is requested or GetMultiImportacionTipoCollectionViaImportacionCampo is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset upon retrieval</param>
		Public Overridable Sub SetCollectionParametersImportacionTipoCollectionViaImportacionCampo(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' These settings stay on the collection and apply to every later fetch through the m:n
			' property.
			Me._importacionTipoCollectionViaImportacionCampo.SortClauses=sortClauses
			Me._importacionTipoCollectionViaImportacionCampo.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Adds the internal entity objects to the context which are method local and are referred to by fields in the fieldinfo objects.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' Both collections get this entity's context, so entities loaded into them are tracked
			' in the same context.
			Me._importacionCampo.ActiveContext = Me.ActiveContext
			Me._importacionTipoCollectionViaImportacionCampo.ActiveContext = Me.ActiveContext
		End Sub

		''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As ImportacionCampoTipoDAO = DirectCast(CreateDAOInstance(), ImportacionCampoTipoDAO)
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ImportacionCampoTipoDAO = DirectCast(CreateDAOInstance(), ImportacionCampoTipoDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <param name="updateRestriction">Predicate expression, meant for concurrency checks in an Update query</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As ImportacionCampoTipoDAO = DirectCast(CreateDAOInstance(), ImportacionCampoTipoDAO)
			' The restriction is added to the update as an extra condition, for concurrency
			' checks.
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			MyBase.Fields = CreateFields()
			MyBase.IsNew = True
			MyBase.Validator = validatorToUse
			InitClassMembers()
			OnInitialized()
		End Sub

		''' <summary>Creates the fields for this entity.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionCampoTipoEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types which aren't of type nullable(of T)</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary> Gets all related data objects, stored in related entities. The data objects retrieved are assigned to the datafields of this entity which are mapped onto fields in a related entity. A developer can implement this method in a partial class of a preferred related entity, overriding existing related data fetched into related entities. This is useful when actions have to be undertaken after related data is fetched by prefetch paths, which isn't automatically updating the depending datafields.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			toReturn.Add("ImportacionCampo", Me._importacionCampo)
			toReturn.Add("ImportacionTipoCollectionViaImportacionCampo", Me._importacionTipoCollectionViaImportacionCampo)
			Return toReturn
		End Function

		''' <summary>Initializes the the entity and fetches the data related to the entity in this entity.</summary>
		''' <param name="idImportacionCampoTipo">PK value for ImportacionCampoTipo which data should be fetched into this ImportacionCampoTipo object</param>
		''' <param name="validator">The validator object for this ImportacionCampoTipoEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(ByVal idImportacionCampoTipo As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			MyBase.Validator = validator
			InitClassMembers()
			MyBase.Fields = CreateFields()
			' Fields must exist before Fetch, which writes the key into Fields(0). In
			' InitClassEmpty the order is the other way round, because nothing is fetched there.
			Dim wasSuccesful As Boolean = Fetch(idImportacionCampoTipo, prefetchPathToUse, Nothing, Nothing)
			' When no row has the given key, the entity stays new, and a later save inserts rather
			' than updates. For example, an id with no matching row leaves IsNew True.
			MyBase.IsNew = Not wasSuccesful
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			Me._importacionCampo = New ImportacionCampoCollection(New ImportacionCampoEntityFactory())
			' This registers this entity as the owner of the collection under the name
			' "ImportacionCampoTipo". The m:n collection below gets no such owner info.
			Me._importacionCampo.SetContainingEntityInfo(Me, "ImportacionCampoTipo")
			Me._alwaysFetchImportacionCampo = False
			Me._alreadyFetchedImportacionCampo = False
			Me._importacionTipoCollectionViaImportacionCampo = New ImportacionTipoCollection(New ImportacionTipoEntityFactory())
			Me._alwaysFetchImportacionTipoCollectionViaImportacionCampo = False
			Me._alreadyFetchedImportacionTipoCollectionViaImportacionCampo = False
			' Injection runs after the collections exist, so injected code can reach them.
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
			' The keys match the entity's field names. Each inner dictionary starts empty.
			_fieldsCustomProperties.Add("IdImportacionCampoTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreImportacionCampoTipo", fieldHashtable)
		End Sub
#End Region

		''' <summary> Fetches the entity of the passed in type and with the passed in PK values from persistent storage.</summary>
		''' <param name="idImportacionCampoTipo">PK value for ImportacionCampoTipo which data should be fetched into this ImportacionCampoTipo object</param>
		''' <param name="prefetchPathToUse">The prefetch path which should be used.</param>
		''' <param name="contextToUse">The context to use for the fetch</param>
		''' <param name="excludedIncludedFields">The Fields which have been explicitly excluded or included in the resultset</param>
		''' <returns>True if Fetch succeeded, false otherwise.</returns>
		Private Function Fetch(ByVal idImportacionCampoTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim toReturn As Boolean
			Try
				OnFetch()
				Dim daoToUse As IDao = Me.CreateDAOInstance()
				' Index 0 is the IdImportacionCampoTipo field, as the property getter shows. The
				' key is forced into the field so FetchExisting uses it as the lookup value.
				Me.Fields(0).ForcedCurrentValueWrite(idImportacionCampoTipo)
				daoToUse.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A missing row gives False here, not an exception. Success is judged only by the
				' fields' state after the fetch.
				toReturn = (MyBase.Fields.State = EntityState.Fetched)
			Finally
				' OnFetchComplete runs even when FetchExisting throws. The exception still
				' propagates, and no value is returned.
				OnFetchComplete()
			End Try
			Return toReturn
		End Function

		''' <summary>Creates a new DAOfactory</summary>
		''' <returns>The DAOFactory instance to use for data access related routines</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateImportacionCampoTipoDAO()
		End Function

		''' <summary>Creates a new typed entity factory.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ImportacionCampoTipoEntityFactory()
		End Function


		''' <summary> The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As RelationClasses.ImportacionCampoTipoRelations
			Get
				' A new relations object is built on every call.
				Return New RelationClasses.ImportacionCampoTipoRelations()
			End Get
		End Property

		''' <summary> Collection containing custom properties for this entity class.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property


		''' <summary> Returns the prefetch path element which can be used by a dao class to fetch the related entity of type 'ImportacionCampo</summary>
		Public Shared ReadOnly Property PrefetchPathImportacionCampo() As IPrefetchPathElement
			Get
				' Index 0 is taken because the "ImportacionCampo" case adds exactly one relation.
				' The 26 equals LLBLGenProEntityTypeValue.
				Return New PrefetchPathElement(New ImportacionCampoCollection(), DirectCast(GetRelationsForField("ImportacionCampo")(0), IEntityRelation), 26, 25, 0, Nothing, Nothing, Nothing, "ImportacionCampo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property


		''' <summary> Returns the prefetch path element which can be used by a dao class to fetch the the set of related entities of type 'ImportacionTipo' via entity type 'ImportacionCampo</summary>
		Public Shared ReadOnly Property PrefetchPathImportacionTipoCollectionViaImportacionCampo() As IPrefetchPathElement
			Get
				Dim relationInfo As IEntityRelation = Relations.ImportacionCampoEntityUsingIdImportacionCampoTipo
				' The intermediate end is aliased "ImportacionCampo_" to match the alias used in
				' the two-hop relations passed to the element.
				relationInfo.SetAliases(String.Empty, "ImportacionCampo_")
				' The relation from this entity to the intermediate entity links the parent rows.
				' The full relation list produces the join to ImportacionTipo.
				Return New PrefetchPathElement(New ImportacionTipoCollection(), relationInfo, 26, 27, 0, Nothing, Nothing, GetRelationsForField("ImportacionTipoCollectionViaImportacionCampo"), "ImportacionTipoCollectionViaImportacionCampo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return CStr("ImportacionCampoTipoEntity")
			End Get
		End Property
		#Region "Custom Properties"
		<System.Xml.Serialization.XmlIgnore()>
		<System.ComponentModel.Browsable(False)>
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return ImportacionCampoTipoEntity.CustomProperties
			End Get
		End Property


		''' <summary> Collection containing custom properties for the fields of this entity class. The outer dictionary has as key the fieldname, the inner dictionary the collection of custom properties for that field, with as key the name of the custom field property and as value the value of the property.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnore()>
		<System.ComponentModel.Browsable(False)>
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return ImportacionCampoTipoEntity.FieldsCustomProperties
			End Get
		End Property

		#End Region

		''' <summary> The IdImportacionCampoTipo property of the Entity ImportacionCampoTipo</summary>
		Public Overridable Property IdImportacionCampoTipo() As Integer
			Get
				' Index 0 must stay in line with Fields(0) in Fetch. The name field below is index
				' 1.
				Return CInt(GetValue(0, True))
			End Get
			Set(ByVal value As Integer)
				SetValue(0, value, True)
			End Set
		End Property

		''' <summary> The NombreImportacionCampoTipo property of the Entity ImportacionCampoTipo</summary>
		Public Overridable Property NombreImportacionCampoTipo() As String
			Get
				Return CStr(GetValue(1, True))
			End Get
			Set(ByVal value As String)
				SetValue(1, value, True)
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'ImportacionCampoEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property ImportacionCampo() As ImportacionCampoCollection
			Get
				Return GetMultiImportacionCampo(False)
			End Get
		End Property

		''' <summary> Gets / sets the lazy loading flag for ImportacionCampo. When set to true, ImportacionCampo is always refetched from the persistent storage.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchImportacionCampo() As Boolean
			Get
				Return Me._alwaysFetchImportacionCampo
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchImportacionCampo = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ImportacionCampo already has been fetched. Setting this property to false when ImportacionCampo has been fetched will clear the ImportacionCampo collection well.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedImportacionCampo() As Boolean
			Get
				Return Me._alreadyFetchedImportacionCampo
			End Get
			Set(ByVal value As Boolean)
				' The collection is cleared only on a change from True to False. Setting False
				' when the flag is already False leaves any items in place.
				If Me._alreadyFetchedImportacionCampo AndAlso Not value AndAlso Me._importacionCampo IsNot Nothing Then
					Me._importacionCampo.Clear()
				End If
				Me._alreadyFetchedImportacionCampo = value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'ImportacionTipoEntity' using a relation of type 'm:n' via the intermediate entity type 'ImportacionCampo'.</summary>
		Public Overridable ReadOnly Property ImportacionTipoCollectionViaImportacionCampo() As ImportacionTipoCollection
			Get
				Return GetMultiImportacionTipoCollectionViaImportacionCampo(False)
			End Get
		End Property

		''' <summary> Gets / sets the lazy loading flag for ImportacionTipoCollectionViaImportacionCampo. When set to true, ImportacionTipoCollectionViaImportacionCampo is always refetched from the persistent storage.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchImportacionTipoCollectionViaImportacionCampo() As Boolean
			Get
				Return Me._alwaysFetchImportacionTipoCollectionViaImportacionCampo
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchImportacionTipoCollectionViaImportacionCampo = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ImportacionTipoCollectionViaImportacionCampo already has been fetched. Setting this property to false when ImportacionTipoCollectionViaImportacionCampo has been fetched will clear the ImportacionTipoCollectionViaImportacionCampo collection well.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedImportacionTipoCollectionViaImportacionCampo() As Boolean
			Get
				Return Me._alreadyFetchedImportacionTipoCollectionViaImportacionCampo
			End Get
			Set(ByVal value As Boolean)
				' Same rule as AlreadyFetchedImportacionCampo: only a change from True to False
				' clears the collection.
				If Me._alreadyFetchedImportacionTipoCollectionViaImportacionCampo AndAlso Not value AndAlso Me._importacionTipoCollectionViaImportacionCampo IsNot Nothing Then
					Me._importacionTipoCollectionViaImportacionCampo.Clear()
				End If
				Me._alreadyFetchedImportacionTipoCollectionViaImportacionCampo = value
			End Set
		End Property

		''' <summary> Gets the type of the hierarchy this entity is in.</summary>
		<System.Xml.Serialization.XmlIgnore()>
		<System.ComponentModel.Browsable(False)>
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary> Gets or sets a value indicating whether this entity is a subtype</summary>
		<System.Xml.Serialization.XmlIgnore()>
		<System.ComponentModel.Browsable(False)>
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the entity type value of this entity.</summary>
		<System.Xml.Serialization.XmlIgnore()>
		<System.ComponentModel.Browsable(False)>
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' This value is also passed as the entity type in the prefetch path elements
				' above.
				Return 26
			End Get
		End Property

		''' <summary>
		''' These strings must match the Case labels in GetRelationsForField,
		''' SetRelatedEntityProperty and GetRelatedData. Renaming a navigator needs all of them
		''' changed together.
		''' </summary>
		Public NotInheritable Class MemberNames
			Public Shared ReadOnly ImportacionCampo As String = "ImportacionCampo"
			Public Shared ReadOnly ImportacionTipoCollectionViaImportacionCampo As String = "ImportacionTipoCollectionViaImportacionCampo"
		
			Private Sub New()
				' no instances
			End Sub
		End Class
	End Class
End Namespace
