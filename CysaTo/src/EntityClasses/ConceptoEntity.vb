Option Strict Off
Option Explicit On

Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Threading
Imports System.Data
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'Concepto'.<br/><br/></summary>
	<Serializable()> _
	Public Class ConceptoEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		Private WithEvents _conceptoApunteTipo As CysaTo.CollectionClasses.ConceptoApunteTipoCollection
		Private _alwaysFetchConceptoApunteTipo, _alreadyFetchedConceptoApunteTipo As Boolean
		Private WithEvents _apunteTipoCollectionViaConceptoApunteTipo As CysaTo.CollectionClasses.ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaConceptoApunteTipo, _alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo As Boolean
		Private WithEvents _conceptoGrupo As ConceptoGrupoEntity
		Private _alwaysFetchConceptoGrupo, _alreadyFetchedConceptoGrupo, _conceptoGrupoReturnsNewIfNotFound As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region


		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or deriving classes is constructed.</summary>
		Shared Sub New()
			' Runs once per type, before any instance exists, so the shared custom property tables
			' are always set up when an instance reads them.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(ByVal idconcepto As Integer)
			Me.InitClassFetch(idconcepto, Nothing, Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(ByVal idconcepto As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idconcepto, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(ByVal idconcepto As Integer, ByVal validator As IValidator)
			Me.InitClassFetch(idconcepto, validator, Nothing)
		End Sub

		''' <summary>Protected constructor for deserialization.</summary>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
			Me._conceptoApunteTipo = CType(info.GetValue("_conceptoApunteTipo", GetType(CysaTo.CollectionClasses.ConceptoApunteTipoCollection)), CysaTo.CollectionClasses.ConceptoApunteTipoCollection)
			Me._alwaysFetchConceptoApunteTipo = info.GetBoolean("_alwaysFetchConceptoApunteTipo")
			Me._alreadyFetchedConceptoApunteTipo = info.GetBoolean("_alreadyFetchedConceptoApunteTipo")
			Me._apunteTipoCollectionViaConceptoApunteTipo = CType(info.GetValue("_apunteTipoCollectionViaConceptoApunteTipo", GetType(CysaTo.CollectionClasses.ApunteTipoCollection)), CysaTo.CollectionClasses.ApunteTipoCollection)
			Me._alwaysFetchApunteTipoCollectionViaConceptoApunteTipo = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaConceptoApunteTipo")
			Me._alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo")
			Me._conceptoGrupo = CType(info.GetValue("_conceptoGrupo", GetType(ConceptoGrupoEntity)), ConceptoGrupoEntity)
			' Event handlers are not serialized, so the AfterSave handler on the group is attached
			' again here. When no group was serialized, no handler is attached.
			If Not Me._conceptoGrupo Is Nothing Then
				AddHandler Me._conceptoGrupo.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._conceptoGrupoReturnsNewIfNotFound = info.GetBoolean("_conceptoGrupoReturnsNewIfNotFound")
			Me._alwaysFetchConceptoGrupo = info.GetBoolean("_alwaysFetchConceptoGrupo")
			Me._alreadyFetchedConceptoGrupo = info.GetBoolean("_alreadyFetchedConceptoGrupo")

			' Runs last, after all member fields are restored, so the fixup sees the related
			' objects already in place.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())

		End Sub

		''' <summary>Designates which fields have to be reset to get the state of a 1:n or 1:1 related entity peeked into a state as if it was freshly fetched into this entity. This means that if field 'A' (coming from a related entity) is set, it is therefore 'changed', and by setting the relation to not sync the fields coming from that related entity, it will be reset again as if it was just read.</summary>
		''' <param name="fieldIndex">Index of the field to reset.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' Only a change to the FK IdconceptoGrupo affects a related entity. The current group
			' is detached and marked unfetched, so the next read loads the group that the new FK
			' points at. Every other field goes to the base class.
			Select Case CType(fieldIndex, ConceptoFieldIndex)
				Case ConceptoFieldIndex.IdconceptoGrupo
					' Signals the group side but leaves the FK fields alone, because the FK was
					' just set to its new value.
					Me.DesetupSyncConceptoGrupo(True, False)
					' The flag is reset so the next access reads the group for the new FK value
					' instead of returning the detached one.
					Me._alreadyFetchedConceptoGrupo = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		''' <returns>The inheritance info provider of the project</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function


		''' <summary>Performs post-ReadXml initialization tasks</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, an empty collection counts as not fetched and is queried on first
			' access. A non-empty one is taken as complete.
			Me._alreadyFetchedConceptoApunteTipo = (Me._conceptoApunteTipo.Count > 0)
			Me._alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo = (Me._apunteTipoCollectionViaConceptoApunteTipo.Count > 0)
			Me._alreadyFetchedConceptoGrupo = (Not Me._conceptoGrupo Is Nothing)
		End Sub

		''' <summary>Gets the relation objects which represent the relation of the field with the name specified.</summary>
		''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is mapped on</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return ConceptoEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relation objects which represent the relation of the field with the name specified.</summary>
		''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is mapped on</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = New RelationCollection()
			Select Case fieldName
				Case "ConceptoGrupo"
					toReturn.Add(Relations.ConceptoGrupoEntityUsingIdconceptoGrupo)
				Case "ConceptoApunteTipo"
					toReturn.Add(Relations.ConceptoApunteTipoEntityUsingIdconcepto)
				Case "ApunteTipoCollectionViaConceptoApunteTipo"
					toReturn.Add(Relations.ConceptoApunteTipoEntityUsingIdconcepto, "ConceptoEntity__", "ConceptoApunteTipo_", JoinHint.None)
					toReturn.Add(ConceptoApunteTipoEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "ConceptoApunteTipo_", String.Empty, JoinHint.None)
				' An unknown field name yields an empty RelationCollection, not an error.
				Case Else
			End Select
			return toReturn
		End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			Dim toAdd As IEntity
			Dim collectionToAdd As IEntityCollection = Nothing
			toAdd = Nothing
			collectionToAdd = Nothing
			' An entity marked for deletion is serialized without its related collections and
			' group; Nothing is written in their place. After deserialization those fields are
			' Nothing.
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _conceptoApunteTipo
			End If
			info.AddValue("_conceptoApunteTipo", collectionToAdd)
			info.AddValue("_alwaysFetchConceptoApunteTipo", _alwaysFetchConceptoApunteTipo)
			info.AddValue("_alreadyFetchedConceptoApunteTipo", _alreadyFetchedConceptoApunteTipo)
			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _apunteTipoCollectionViaConceptoApunteTipo
			End If
			info.AddValue("_apunteTipoCollectionViaConceptoApunteTipo", collectionToAdd)
			info.AddValue("_alwaysFetchApunteTipoCollectionViaConceptoApunteTipo", _alwaysFetchApunteTipoCollectionViaConceptoApunteTipo)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo", _alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo)
			toAdd = Nothing
			If Not Me.MarkedForDeletion Then
				toAdd = _conceptoGrupo
			End If
			info.AddValue("_conceptoGrupo", toAdd)
			info.AddValue("_conceptoGrupoReturnsNewIfNotFound", _conceptoGrupoReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchConceptoGrupo", _alwaysFetchConceptoGrupo)
			info.AddValue("_alreadyFetchedConceptoGrupo", _alreadyFetchedConceptoGrupo)

			' The base data is written after the members. The deserialization constructor reads
			' the members after MyBase.New, so the key names here must stay equal to the ones read
			' there.
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "ConceptoGrupo"
					' The flag is set before assigning. The assignment attaches the group via
					' SetupSyncConceptoGrupo, which receives this flag.
					_alreadyFetchedConceptoGrupo = True
					Me.ConceptoGrupo = CType(entity, ConceptoGrupoEntity)
				Case "ConceptoApunteTipo"
					' The flag is set first because the ConceptoApunteTipo property calls
					' GetMultiConceptoApunteTipo. With the flag still False, reading it here would
					' query storage in the middle of filling the collection.
					_alreadyFetchedConceptoApunteTipo = True
					' A Nothing entity still marks the collection as fetched, for example when a
					' prefetch finds no related rows.
					If Not entity Is Nothing Then
						Me.ConceptoApunteTipo.Add(CType(entity, ConceptoApunteTipoEntity))
					End If
				Case "ApunteTipoCollectionViaConceptoApunteTipo"
					_alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo = True
					If Not entity Is Nothing Then
						Me.ApunteTipoCollectionViaConceptoApunteTipo.Add(CType(entity, ApunteTipoEntity))
					End If
				Case Else
			End Select
		End Sub

		''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "ConceptoGrupo"
					SetupSyncConceptoGrupo(relatedEntity)
				Case "ConceptoApunteTipo"
					' Unlike SetRelatedEntityProperty, this adds to the member collection
					' directly, so it never triggers a lazy load and leaves the fetched flag
					' unchanged.
					_conceptoApunteTipo.Add(CType(relatedEntity, ConceptoApunteTipoEntity))
				Case Else
			End Select
		End Sub

		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity. Reverses the actions taken by SetRelatedEntity()</summary>
		''' <param name="relatedEntity">Instance to unset as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "ConceptoGrupo"
					' Called by the group side itself, so it is not signalled back. The FK field
					' IdconceptoGrupo is reset because the link is gone.
					DesetupSyncConceptoGrupo(False, True)
				Case "ConceptoApunteTipo"
					' The base class removes the entity from the 1:n collection and notifies the
					' many-to-one side only when signalRelatedEntityManyToOne is True.
					MyBase.PerformRelatedEntityRemoval(_conceptoApunteTipo, relatedEntity, signalRelatedEntityManyToOne)
				Case Else
			End Select
		End Sub

		''' <summary>Gets a collection of related entities referenced by this entity which this entity depends on (this entity is the FK side of their PK fields).</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			' The group is the one entity whose primary key this entity's FK points at, and it is
			' listed only when loaded.
			If Not _conceptoGrupo Is Nothing Then
				toReturn.Add(_conceptoGrupo)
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
			toReturn.Add(_conceptoApunteTipo)
			Return toReturn
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idconcepto">PK value for Concepto which data should be fetched into this Concepto object</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idconcepto As Integer) As Boolean
			Return FetchUsingPK(idconcepto, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idconcepto">PK value for Concepto which data should be fetched into this Concepto object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idconcepto As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idconcepto, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idconcepto">PK value for Concepto which data should be fetched into this Concepto object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful. </param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idconcepto As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idconcepto, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idconcepto">PK value for Concepto which data should be fetched into this Concepto object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful. </param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idconcepto As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idconcepto, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches the Entity from the persistent storage. Refetch is used to re-load an Entity which is marked "Out-of-sync", due to a save action.</summary>
		''' <returns>true if Refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' Refetch reads by the current Idconcepto. A key changed in memory therefore loads a
			' different row.
			Return Fetch(Me.Idconcepto, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Returns true if the original value for the field with the fieldIndex passed in, read from the persistent storage was NULL, false otherwise.</summary>
		''' <param name="fieldIndex">FieldIndex of original value to check</param>
		''' <returns>true if the field with the passed in index was NULL in the persistent storage, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ConceptoFieldIndex) As Boolean
			' Reads the field's IsNull flag, which reflects the value as read from storage, not a
			' value set in memory afterwards.
			Return MyBase.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Returns true if the current value for the field with the fieldIndex passed in represents null/not defined, false otherwise.</summary>
		''' <param name="fieldIndex">FieldIndex of current value to check</param>
		''' <returns>true if the field with the passed in index has a current value representing null/not defined, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ConceptoFieldIndex) As Boolean
			' Checks the current, possibly modified, value, in contrast to
			' TestOriginalFieldValueForNull.
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
		''' <returns>A list of all the EntityRelation objects the type of this instance has.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New CysaTo.RelationClasses.ConceptoRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves all related entities of type 'ConceptoApunteTipoEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'ConceptoApunteTipoEntity'</returns>
		Public Function GetMultiConceptoApunteTipo(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ConceptoApunteTipoCollection
			Return GetMultiConceptoApunteTipo(forceFetch, _conceptoApunteTipo.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ConceptoApunteTipoEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMultiManyToOne() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Function GetMultiConceptoApunteTipo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ConceptoApunteTipoCollection
			Return GetMultiConceptoApunteTipo(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ConceptoApunteTipoEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>Filled collection with all related entities of type 'ConceptoApunteTipoEntity'</returns>
		Public Function GetMultiConceptoApunteTipo(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ConceptoApunteTipoCollection
			Return GetMultiConceptoApunteTipo(forceFetch, _conceptoApunteTipo.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'ConceptoApunteTipoEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMultiManyToOne() routine.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiConceptoApunteTipo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ConceptoApunteTipoCollection
			' The collection is queried only when not yet fetched, when forced, or when
			' AlwaysFetch is set, and never during serialization, deserialization or design mode.
			' Otherwise the current contents are returned as they are.
			If (Not _alreadyFetchedConceptoApunteTipo Or forceFetch Or _alwaysFetchConceptoApunteTipo) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' The collection is enlisted in this entity's transaction so its query sees the
				' same uncommitted data as the entity.
				If MyBase.ParticipatesInTransaction AndAlso Not _conceptoApunteTipo.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_conceptoApunteTipo)
				End If
				' Without forceFetch, the query results are added to what the collection already
				' holds, so unsaved additions survive. A forced fetch clears the collection first.
				' The flag is set back to False right after, so later GetMulti calls made directly
				' on the collection clear as usual.
				_conceptoApunteTipo.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_conceptoApunteTipo.EntityFactoryToUse = entityFactoryToUse
				End If
				' GetMultiManyToOne receives this entity as the owning side, so only rows whose FK
				' points at this Concepto are read. Filter narrows that further and may be
				' Nothing.
				_conceptoApunteTipo.GetMultiManyToOne(Nothing, Me, Filter)
				_conceptoApunteTipo.SuppressClearInGetMulti = False
				_alreadyFetchedConceptoApunteTipo = True
			End If
			Return _conceptoApunteTipo
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ConceptoApunteTipo'. These settings will be taken into account when the property ConceptoApunteTipo is requested or GetMultiConceptoApunteTipo is called.</summary>
		''' <param name="maxNumberOfItemsToReturn"> The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersConceptoApunteTipo(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' These settings only take effect on the next query of the collection. Already loaded
			' contents are not trimmed or re-sorted. A maximum of 0 means no limit.
			_conceptoApunteTipo.SortClauses = sortClauses
			_conceptoApunteTipo.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ApunteTipoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'ApunteTipoEntity'</returns>
		Public Function GetMultiApunteTipoCollectionViaConceptoApunteTipo(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteTipoCollection
			Return GetMultiApunteTipoCollectionViaConceptoApunteTipo(forceFetch, _apunteTipoCollectionViaConceptoApunteTipo.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ApunteTipoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMulti() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiApunteTipoCollectionViaConceptoApunteTipo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteTipoCollection
			If (Not _alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo Or forceFetch Or _alwaysFetchApunteTipoCollectionViaConceptoApunteTipo) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaConceptoApunteTipo.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_apunteTipoCollectionViaConceptoApunteTipo)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias "ConceptoEntity__" must match the alias given to the Concepto side in
				' GetRelationsForField("ApunteTipoCollectionViaConceptoApunteTipo"). Otherwise the
				' predicate refers to a table that is not in the join.
				filter.Add(New FieldCompareValuePredicate(ConceptoFields.Idconcepto, ComparisonOperator.Equal, Me.Idconcepto, "ConceptoEntity__"))
				_apunteTipoCollectionViaConceptoApunteTipo.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_apunteTipoCollectionViaConceptoApunteTipo.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join goes through the ConceptoApunteTipo link entity. An ApunteTipo linked
				' to this Concepto more than once can therefore appear once per link row,
				' depending on how the collection handles duplicates.
				_apunteTipoCollectionViaConceptoApunteTipo.GetMulti(filter, GetRelationsForField("ApunteTipoCollectionViaConceptoApunteTipo"))
				_apunteTipoCollectionViaConceptoApunteTipo.SuppressClearInGetMulti = False
				_alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo = True
			End If
			Return _apunteTipoCollectionViaConceptoApunteTipo
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ApunteTipoCollectionViaConceptoApunteTipo'. These settings will be taken into account when the property ApunteTipoCollectionViaConceptoApunteTipo is requested or GetMultiApunteTipoCollectionViaConceptoApunteTipo is called.</summary>
		''' <param name="maxNumberOfItemsToReturn"> The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaConceptoApunteTipo(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_apunteTipoCollectionViaConceptoApunteTipo.SortClauses = sortClauses
			_apunteTipoCollectionViaConceptoApunteTipo.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves the related entity of type 'ConceptoGrupoEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'ConceptoGrupoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleConceptoGrupo() As ConceptoGrupoEntity
			Return GetSingleConceptoGrupo(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ConceptoGrupoEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'ConceptoGrupoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleConceptoGrupo(ByVal forceFetch As Boolean) As ConceptoGrupoEntity
			' The guard lets the lazy load run only when the group was not loaded yet, when a
			' refetch is forced, or when AlwaysFetch is set. It never runs while the entity is
			' being serialized or deserialized, or in design mode; in those cases the current
			' _conceptoGrupo is returned without touching storage.
			If (Not _alreadyFetchedConceptoGrupo Or forceFetch Or _alwaysFetchConceptoGrupo) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim fetchResult As Boolean
				Dim newEntity As ConceptoGrupoEntity
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.ConceptoGrupoEntityUsingIdconceptoGrupo)
				newEntity = New ConceptoGrupoEntity()
				' The new instance joins the running transaction before the fetch, so the lookup
				' by IdconceptoGrupo runs inside that transaction. It is removed again further
				' down if nothing was fetched.
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				fetchResult = False
				' When the base class decides no lazy loading should occur, no query is sent and
				' fetchResult stays False, so the not-found branch below decides the result.
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.IdconceptoGrupo)
				End If
				If fetchResult Then
					' With an active context, the context's own instance for this row replaces the
					' freshly fetched one. Every entity in that context then shares one object per
					' group row.
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), ConceptoGrupoEntity)
					End If
					Me.ConceptoGrupo = newEntity
				Else
					' In the not-found branch with ReturnsNewIfNotFound set, a failed query
					' replaces the current group with an empty new entity. When no query was run,
					' an existing group is kept and an empty one is supplied only if there was
					' none. With the flag off, the group is always cleared.
					If _conceptoGrupoReturnsNewIfNotFound Then
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _conceptoGrupo Is Nothing) Then
							Me.ConceptoGrupo = newEntity
						End If
					Else
						Me.ConceptoGrupo = Nothing
					End If
				End If
				' The flag follows the fetch result, not the call. A miss or a skipped load leaves
				' it False, so the next read of ConceptoGrupo tries storage again.
				_alreadyFetchedConceptoGrupo = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _conceptoGrupo
		End Function

		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' The collections always exist after construction, but the group may be Nothing, hence
			' the check before handing it the context.
			_conceptoApunteTipo.ActiveContext = MyBase.ActiveContext
			_apunteTipoCollectionViaConceptoApunteTipo.ActiveContext = MyBase.ActiveContext
			If Not _conceptoGrupo Is Nothing Then
				_conceptoGrupo.ActiveContext = MyBase.ActiveContext
			End If
		End Sub

		''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As CysaTo.DaoClasses.ConceptoDAO = CType(CreateDAOInstance(), CysaTo.DaoClasses.ConceptoDAO)
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As CysaTo.DaoClasses.ConceptoDAO = CType(CreateDAOInstance(), CysaTo.DaoClasses.ConceptoDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <param name="updateRestriction">Predicate expression, meant for concurrency checks in an Update query</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As CysaTo.DaoClasses.ConceptoDAO = CType(CreateDAOInstance(), CysaTo.DaoClasses.ConceptoDAO)
			' updateRestriction is passed to the update as an extra condition, for concurrency
			' checks. If no row satisfies it, the result reports failure.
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

		''' <summary>Creates entity fields object for this entity. Used in constructor to setup this entity in a polymorphic scenario.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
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
			' The group entry can be Nothing when it has not been loaded or was cleared.
			toReturn.Add("ConceptoGrupo", _conceptoGrupo)
			toReturn.Add("ConceptoApunteTipo", _conceptoApunteTipo)
			toReturn.Add("ApunteTipoCollectionViaConceptoApunteTipo", _apunteTipoCollectionViaConceptoApunteTipo)
			Return toReturn
		End Function

		''' <summary>Initializes the the entity and fetches the data related to the entity in this entity.</summary>
		''' <param name="idconcepto">PK value for Concepto which data should be fetched into this Concepto object</param>
		''' <param name="validator">The validator object for this ConceptoEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(ByVal idconcepto As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			MyBase.Validator = validator
			' Members are created before the fetch because a prefetch path fills the related
			' collections during Fetch. InitClassEmpty can create them after the fields because it
			' fetches nothing.
			InitClassMembers()
			MyBase.Fields = CreateFields()
			Dim wasSuccesful As Boolean = Fetch(idconcepto, prefetchPathToUse, Nothing, Nothing)
			' When no row matches, the entity stays new while still holding the requested key in
			' its key field, so a later save inserts rather than updates.
			MyBase.IsNew = Not wasSuccesful
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			_conceptoApunteTipo = New CysaTo.CollectionClasses.ConceptoApunteTipoCollection(New ConceptoApunteTipoEntityFactory())
			' Ties the 1:n collection to this entity under the name "Concepto", the same name used
			' when the group side is told about this entity.
			_conceptoApunteTipo.SetContainingEntityInfo(Me, "Concepto")
			_alwaysFetchConceptoApunteTipo = False
			_alreadyFetchedConceptoApunteTipo = False
			_apunteTipoCollectionViaConceptoApunteTipo = New CysaTo.CollectionClasses.ApunteTipoCollection(New ApunteTipoEntityFactory())
			_alwaysFetchApunteTipoCollectionViaConceptoApunteTipo = False
			_alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo = False
			_conceptoGrupo = Nothing
			' By default a missing group reads as an empty new ConceptoGrupoEntity, not Nothing.
			_conceptoGrupoReturnsNewIfNotFound = True
			_alwaysFetchConceptoGrupo = False
			_alreadyFetchedConceptoGrupo = False

			' Runs after every member has its default, so injected values are not overwritten.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

#Region "Custom Property Hashtable Setup"
		''' <summary>Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

			' Each field gets its own empty dictionary. Shared dictionaries would make a custom
			' property added to one field appear on all of them.
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("Idconcepto", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("IdconceptoGrupo", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("NombreConcepto", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("NotasConcepto", fieldHashtable)
				fieldHashtable = New Dictionary(Of String, String)()
				_fieldsCustomProperties.Add("EsActivoConcepto", fieldHashtable)
		End Sub
#End Region

#Region "Infrastructure helper methods"
		Private Sub DesetupSyncConceptoGrupo(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' Passing resetFKFields True clears IdconceptoGrupo together with the link. The field
			' set here is the only FK of this relation.
			Me.PerformDesetupSyncRelatedEntity( _conceptoGrupo, New System.ComponentModel.PropertyChangedEventHandler( AddressOf OnConceptoGrupoPropertyChanged ), "ConceptoGrupo", Relations.ConceptoGrupoEntityUsingIdconceptoGrupo, True, signalRelatedEntity, "Concepto", resetFKFields, New Integer() { CInt(ConceptoFieldIndex.IdconceptoGrupo) } )
			Me._conceptoGrupo = Nothing
		End Sub

		Private Sub SetupSyncConceptoGrupo(ByVal relatedEntity As IEntity)
			' Assigning the group that is already attached does nothing, which avoids detaching
			' and reattaching the same object.
			If Not Object.ReferenceEquals(Me._conceptoGrupo, relatedEntity) Then

				' The old group is detached first, signalling it and resetting the FK fields, so
				' that at most one group is ever synchronised with this entity.
				DesetupSyncConceptoGrupo(True, True)
				Me._conceptoGrupo = CType(relatedEntity, ConceptoGrupoEntity)
				' The current already-fetched flag is passed on so the base class knows whether
				' the group came from storage.
				Me.PerformSetupSyncRelatedEntity( _conceptoGrupo, New System.ComponentModel.PropertyChangedEventHandler( AddressOf OnConceptoGrupoPropertyChanged ), "ConceptoGrupo", Relations.ConceptoGrupoEntityUsingIdconceptoGrupo, True, _alreadyFetchedConceptoGrupo, New String() {  } )
			End If
		End Sub

		Private Sub OnConceptoGrupoPropertyChanged( sender as Object, e as System.ComponentModel.PropertyChangedEventArgs )
			Select Case e.PropertyName
				Case Else

			End Select
		End Sub


		''' <summary>Fetches the contents of this instance from persistent storage using the contained PK</summary>
		''' <param name="idconcepto">PK value for Concepto which data should be fetched into this Concepto object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context to use for the fetch, which can be used for a different uniquing scope.</param>
		''' <param name="excludedIncludedFields">The users customized exclude- include field filters. Is optional and can be set to null</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Private Function Fetch(ByVal idconcepto As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim toReturn As Boolean
			Try
				Me.OnFetch()

				Dim _dao As IDao = Me.CreateDAOInstance()

				' FetchExisting receives only the entity, not idconcepto, so the requested key
				' must be in the entity's first field before the call. This write is how the key
				' reaches the query.
				Me.Fields(0).ForcedCurrentValueWrite(idconcepto)

				_dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)

				' Success means the fields ended in the Fetched state. When no row has the key,
				' the call returns False rather than throwing.
				toReturn = (Me.Fields.State = EntityState.Fetched)
			Finally
				Me.OnFetchComplete()
			End Try

			return toReturn
		End Function


		''' <summary>Creates the DAO instance responsible for doing database io, for this particular entity type.</summary>
		''' <returns>ready to use DAO instance for this type of entity</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateConceptoDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		''' <returns>new instance of entity factory ConceptoEntityFactory</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ConceptoEntityFactory()
		End Function
#End Region

#Region "Class Property Declarations"
		''' <summary>Returns a new instance of the Relations class which represent the relationships this entity has with other entities.</summary>
		Public Shared ReadOnly Property Relations() As CysaTo.RelationClasses.ConceptoRelations
			Get
				' A new ConceptoRelations object is returned on every call.
				return new CysaTo.RelationClasses.ConceptoRelations()
			End Get
		End Property

		''' <summary>Returns the custom properties defined for this entity, as key value pair strings.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' The dictionary is shared by every instance of this type, so a change made
				' through it is seen by all of them.
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns a PrefetchPathElement instance which when used in a prefetch path, forces prefetching of the related entity collection of type 'ConceptoApunteTipo'.</summary>
		Public Shared ReadOnly Property PrefetchPathConceptoApunteTipo() As IPrefetchPathElement
			Get
				' The zero passed for the maximum number of items means no limit.
				return new PrefetchPathElement(New CysaTo.CollectionClasses.ConceptoApunteTipoCollection(), CType(GetRelationsForField("ConceptoApunteTipo")(0), IEntityRelation), CType(EntityType.ConceptoEntity, Integer), CType(EntityType.ConceptoApunteTipoEntity, Integer), 0, Nothing, Nothing, nothing, "ConceptoApunteTipo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a PrefetchPathElement instance which when used in a prefetch path, forces prefetching of a related entity collection of type 'ApunteTipo' which has to be fetched through intermediary entity collections of type 'ConceptoApunteTipo'.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaConceptoApunteTipo() As IPrefetchPathElement
			Get
				' The aliases set here must match the "ConceptoApunteTipo_" alias used for the
				' link entity in GetRelationsForField, because the sub-path built from that method
				' joins on the same name.
				Dim relation As IEntityRelation = Relations.ConceptoApunteTipoEntityUsingIdconcepto
				relation.SetAliases(String.Empty, "ConceptoApunteTipo_")
				return new PrefetchPathElement(New CysaTo.CollectionClasses.ApunteTipoCollection(), relation, CType(EntityType.ConceptoEntity, Integer), CType(EntityType.ApunteTipoEntity, Integer), 0, Nothing, Nothing, ConceptoEntity.GetRelationsForField("ApunteTipoCollectionViaConceptoApunteTipo"), "ApunteTipoCollectionViaConceptoApunteTipo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a PrefetchPathElement instance which when used in a prefetch path, forces prefetching of the related entity of type 'ConceptoGrupo'.</summary>
		Public Shared ReadOnly Property PrefetchPathConceptoGrupo() As IPrefetchPathElement
			Get
				Return new PrefetchPathElement(New CysaTo.CollectionClasses.ConceptoGrupoCollection(), CType(GetRelationsForField("ConceptoGrupo")(0), IEntityRelation), CType(EntityType.ConceptoEntity, Integer), CType(EntityType.ConceptoGrupoEntity, Integer), 0, Nothing, Nothing, Nothing, "ConceptoGrupo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property
		
		''' <summary>The LLBLGenProEntityName property of the Entity Concepto<br/><br/></summary>
		<System.ComponentModel.Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ConceptoEntity"
			End Get
		End Property
		<System.ComponentModel.Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				return ConceptoEntity.CustomProperties
			End Get
		End Property
		''' <summary>Returns the custom properties defined for the fields of this entity, per field name as key value pair strings.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>Returns the custom properties defined for the fields of the type of this entity instance.</summary>
		<System.ComponentModel.Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				return ConceptoEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary>Property for the Idconcepto field.<br/><br/></summary>
		Public Overridable Property Idconcepto() As Integer
			Get
				Return CType(GetValue(CInt(ConceptoFieldIndex.Idconcepto), True), Integer)
			End Get
			Set(value As Integer)
				SetValue(CInt(ConceptoFieldIndex.Idconcepto), value, True)
			End Set
		End Property
		''' <summary>Property for the IdconceptoGrupo field.<br/><br/></summary>
		Public Overridable Property IdconceptoGrupo() As Integer
			Get
				Return CType(GetValue(CInt(ConceptoFieldIndex.IdconceptoGrupo), True), Integer)
			End Get
			Set(value As Integer)
				SetValue(CInt(ConceptoFieldIndex.IdconceptoGrupo), value, True)
			End Set
		End Property
		''' <summary>Property for the NombreConcepto field.<br/><br/></summary>
		Public Overridable Property NombreConcepto() As String
			Get
				Return CType(GetValue(CInt(ConceptoFieldIndex.NombreConcepto), True), String)
			End Get
			Set(value As String)
				SetValue(CInt(ConceptoFieldIndex.NombreConcepto), value, True)
			End Set
		End Property
		''' <summary>Property for the NotasConcepto field.<br/><br/></summary>
		Public Overridable Property NotasConcepto() As String
			Get
				Return CType(GetValue(CInt(ConceptoFieldIndex.NotasConcepto), True), String)
			End Get
			Set(value As String)
				SetValue(CInt(ConceptoFieldIndex.NotasConcepto), value, True)
			End Set
		End Property
		''' <summary>Property for the EsActivoConcepto field.<br/><br/></summary>
		Public Overridable Property EsActivoConcepto() As Boolean
			Get
				Return CType(GetValue(CInt(ConceptoFieldIndex.EsActivoConcepto), True), Boolean)
			End Get
			Set(value As Boolean)
				SetValue(CInt(ConceptoFieldIndex.EsActivoConcepto), value, True)
			End Set
		End Property
		''' <summary>Gets the related entities of type 'ConceptoApunteTipo' of this entity.</summary>
		Public Overridable ReadOnly Property ConceptoApunteTipo() As CysaTo.CollectionClasses.ConceptoApunteTipoCollection
			Get
				Return GetMultiConceptoApunteTipo(False)
			End Get
		End Property

		''' <summary>Gets or sets the lazy loading flag for the navigator property referencing to this entity.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchConceptoApunteTipo() As Boolean
			Get
				Return _alwaysFetchConceptoApunteTipo
			End Get
			Set(value As Boolean)
				_alwaysFetchConceptoApunteTipo = value
			End Set
		End Property

		''' <summary>Gets or sets the already fetched flag for the "ConceptoApunteTipo" navigator property.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedConceptoApunteTipo() As Boolean
			Get
				Return _alreadyFetchedConceptoApunteTipo
			End Get
			Set(value As Boolean)
				' Turning the flag from True to False clears the collection, so the next read
				' refetches into an empty collection instead of merging into stale contents.
				' Setting it to True does not load anything.
				If _alreadyFetchedConceptoApunteTipo AndAlso Not value AndAlso (Not _conceptoApunteTipo Is Nothing) Then
					_conceptoApunteTipo.Clear()
				End If
				_alreadyFetchedConceptoApunteTipo = value
			End Set
		End Property

		''' <summary>Gets the related entities of type 'ApunteTipoEntity' which are related to this entity via a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ApunteTipoCollectionViaConceptoApunteTipo() As CysaTo.CollectionClasses.ApunteTipoCollection
			Get
				return GetMultiApunteTipoCollectionViaConceptoApunteTipo(False)
			End Get
		End Property

		''' <summary>Gets or sets the lazy loading flag for the navigator property referencing to this entity.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchApunteTipoCollectionViaConceptoApunteTipo() As Boolean
			Get
				Return _alwaysFetchApunteTipoCollectionViaConceptoApunteTipo
			End Get
			Set(value As Boolean)
				_alwaysFetchApunteTipoCollectionViaConceptoApunteTipo = value
			End Set
		End Property

		''' <summary>Gets or sets the already fetched flag for the "ApunteTipoCollectionViaConceptoApunteTipo" navigator property.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedApunteTipoCollectionViaConceptoApunteTipo() As Boolean
			Get
				Return _alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo
			End Get
			Set(value As Boolean)
				' Same rule as AlreadyFetchedConceptoApunteTipo: resetting the flag empties the
				' m:n collection so the next access reloads it.
				If _alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo AndAlso Not value AndAlso (Not _apunteTipoCollectionViaConceptoApunteTipo Is Nothing) Then
					_apunteTipoCollectionViaConceptoApunteTipo.Clear()
				End If
				_alreadyFetchedApunteTipoCollectionViaConceptoApunteTipo = value
			End Set
		End Property

		''' <summary>Gets or sets related entity of type 'ConceptoGrupo' to this entity.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property ConceptoGrupo() As ConceptoGrupoEntity
			Get
				Return GetSingleConceptoGrupo(False)
			End Get
			Set(value As ConceptoGrupoEntity)
				' During deserialization the group is attached directly, without calling back into
				' the group, whose own state may not be restored yet.
				If Me.IsDeserializing Then
					Me.SetupSyncConceptoGrupo(value)
				Else
					' Outside deserialization, the change is requested through the group's
					' SetRelatedEntity/UnsetRelatedEntity with the name "Concepto" rather than by
					' setting _conceptoGrupo here. Assigning Nothing when no group is set, or
					' assigning the current group again, does nothing.
					If value Is Nothing Then
						If Not Me._conceptoGrupo Is Nothing Then
							Me._conceptoGrupo.UnsetRelatedEntity(Me, "Concepto")
						End If
					Else
						If value IsNot Me._conceptoGrupo Then
							DirectCast(value, IEntity).SetRelatedEntity(Me, "Concepto")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets or sets the lazy loading flag for the navigator property referencing to this entity.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchConceptoGrupo() As Boolean
			Get
				Return _alwaysFetchConceptoGrupo
			End Get
			Set(value As Boolean)
				_alwaysFetchConceptoGrupo = value
			End Set
		End Property

		''' <summary>Gets or sets the already fetched flag for the "ConceptoGrupo" navigator property.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedConceptoGrupo() As Boolean
			Get
				Return _alreadyFetchedConceptoGrupo
			End Get
			Set(value As Boolean)
				' Resetting the flag drops the loaded group reference, so the next read of
				' ConceptoGrupo runs the lazy load again.
				If _alreadyFetchedConceptoGrupo AndAlso Not value Then
					Me.DesetupSyncConceptoGrupo(True, False)
				End If
				_alreadyFetchedConceptoGrupo = value
			End Set
		End Property

		''' <summary>Gets or sets the flag which determines if an attempt to fetch the related entity of type 'ConceptoGrupo' should return a new object if none was found. If it's set to false, a related entity is only returned if available, and if not, the property returns Nothing.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property ConceptoGrupoReturnsNewIfNotFound() As Boolean
			Get
				Return _conceptoGrupoReturnsNewIfNotFound
			End Get
			Set(value As Boolean)
				' Defaults to True in InitClassMembers. With False, a group that cannot be found
				' makes ConceptoGrupo return Nothing instead of an empty new entity.
				_conceptoGrupoReturnsNewIfNotFound = value
			End Set
		End Property

		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False 
			End Get
		End Property

		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				return CType(EntityType.ConceptoEntity, Integer)
			End Get
		End Property
#End Region

		''' <summary>Container class for the member names of meta data properties generated by the LLBLGen Pro generator. This class is used only for the member names in the designers and has no further use.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>Member name ConceptoGrupo</summary>
			Public Shared ReadOnly ConceptoGrupo As String = "ConceptoGrupo"
			''' <summary>Member name ConceptoApunteTipo</summary>
			Public Shared ReadOnly ConceptoApunteTipo As String = "ConceptoApunteTipo"
			''' <summary>Member name ApunteTipoCollectionViaConceptoApunteTipo</summary>
			Public Shared ReadOnly ApunteTipoCollectionViaConceptoApunteTipo As String = "ApunteTipoCollectionViaConceptoApunteTipo"
			
			Private Sub New()
				' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
				' class can't be instantiated using this constructor
				' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
			End Sub 'New
		End Class 'MemberNames

	End Class 'ConceptoEntity
End Namespace 'CysaTo.EntityClasses
