Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses


Namespace EntityClasses
    ''' <summary>Entity class which represents the entity 'UsuarioGrupoUsuarioPermiso'.</summary>
    <Serializable()> _
    Public Class UsuarioGrupoUsuarioPermisoEntity
        Inherits CommonEntityBase
    
#Region "Class Member Declarations"
        Private WithEvents _usuarioGrupo As UsuarioGrupoEntity
        Private _alwaysFetchUsuarioGrupo, _alreadyFetchedUsuarioGrupo, _usuarioGrupoReturnsNewIfNotFound As Boolean
        Private WithEvents _usuarioPermiso As UsuarioPermisoEntity
        Private _alwaysFetchUsuarioPermiso, _alreadyFetchedUsuarioPermiso, _usuarioPermisoReturnsNewIfNotFound As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

        ''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
        Shared Sub New()
            ' Runs once per type, so every instance shares the same custom property dictionaries.
            ' A change made through one instance shows in all of them.
            SetupCustomPropertyHashtables()
        End Sub

        ''' <summary>CTor</summary>
        Public Sub New()
            InitClassEmpty(Nothing)
        End Sub

        ''' <summary>CTor</summary>
        ''' <param name="idusuarioGrupo">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="idusuarioPermiso">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
        Public Sub New(ByVal idusuarioGrupo As System.Int32, ByVal idusuarioPermiso As System.Int32)
            ' The constructor queries the database at once. If no row matches, the instance is
            ' left as a new entity rather than raising an error.
            InitClassFetch(idusuarioGrupo, idusuarioPermiso, Nothing, Nothing)
        End Sub

        ''' <summary>CTor</summary>
        ''' <param name="idusuarioGrupo">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
 		''' <param name="idusuarioPermiso">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use for prefetch</param>
        Public Sub New(ByVal idusuarioGrupo As System.Int32, ByVal idusuarioPermiso As System.Int32, ByVal prefetchPathToUse As IPrefetchPath)
            InitClassFetch(idusuarioGrupo, idusuarioPermiso, Nothing, prefetchPathToUse)
        End Sub
			
		''' <summary>CTor</summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="idusuarioPermiso">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="validator">The custom validator object for this UsuarioGrupoUsuarioPermisoEntity</param>
        Public Sub New(ByVal idusuarioGrupo As System.Int32, ByVal idusuarioPermiso As System.Int32, ByVal validator As IValidator)
            ' The validator is set before the fetch, so it is already in place while the fetched
            ' values are loaded.
            InitClassFetch(idusuarioGrupo, idusuarioPermiso, validator, Nothing)
        End Sub
				
		''' <summary> CTor</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)

			' Event subscriptions are not part of the serialized data, so AfterSave is hooked
			' again on each related entity that came back. Nothing means the entity was dropped on
			' save or deleted, and no handler is needed.
			_usuarioGrupo = CType(info.GetValue("_usuarioGrupo", GetType(UsuarioGrupoEntity)), UsuarioGrupoEntity)
			if (Not _usuarioGrupo is nothing) Then
				AddHandler _usuarioGrupo.AfterSave, AddressOf OnEntityAfterSave
			End If
            _usuarioGrupoReturnsNewIfNotFound = info.GetBoolean("_usuarioGrupoReturnsNewIfNotFound")
			_alwaysFetchUsuarioGrupo = info.GetBoolean("_alwaysFetchUsuarioGrupo")
            _alreadyFetchedUsuarioGrupo = info.GetBoolean("_alreadyFetchedUsuarioGrupo")
			_usuarioPermiso = CType(info.GetValue("_usuarioPermiso", GetType(UsuarioPermisoEntity)), UsuarioPermisoEntity)
			if (Not _usuarioPermiso is nothing) Then
				AddHandler _usuarioPermiso.AfterSave, AddressOf OnEntityAfterSave
			End If
            _usuarioPermisoReturnsNewIfNotFound = info.GetBoolean("_usuarioPermisoReturnsNewIfNotFound")
			_alwaysFetchUsuarioPermiso = info.GetBoolean("_alwaysFetchUsuarioPermiso")
            _alreadyFetchedUsuarioPermiso = info.GetBoolean("_alreadyFetchedUsuarioPermiso")


			' Perform any required custom deserialization
			FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())			
		End Sub
		
		''' <summary> Will perform the desync setup when a FK field has changed. This method will sync the current related entities through the references
		''' in this entity via the FK fields.</summary>
		''' <param name="fieldIndex">Index of the field which triggered the FK field change (and which was changed)</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' Index 0 is IdusuarioGrupo and index 1 is IdusuarioPermiso. Changing a key drops the
			' held related entity and clears its flag, so the next read loads the row matching the
			' new value. resetFKFields is False because the key was just set by the caller.
			Select Case fieldIndex
				Case 0					
					DesetupSyncUsuarioGrupo(true, False)
					_alreadyFetchedUsuarioGrupo = False
					Exit Select
				Case 1					
					DesetupSyncUsuarioPermiso(true, False)
					_alreadyFetchedUsuarioPermiso = False
					Exit Select
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Returns an inheritance info provider instance which provides inheritance information for entities.</summary>
		''' <returns>Inheritance info provider instance</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return HelperClasses.InheritanceInfoProviderSingleton.GetInstance()
		End Function
		
		''' <summary>Performs post work for the xml deserialization constructor</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After XML deserialization an entity counts as fetched exactly when it came back in
			' the XML. A missing one will be lazy-loaded on first read.
			_alreadyFetchedUsuarioGrupo = (_usuarioGrupo IsNot Nothing)
			_alreadyFetchedUsuarioPermiso = (_usuarioPermiso IsNot Nothing)

		End Sub		
		
		''' <summary>Gets the element of a field which is mapped on the passed fieldName.</summary>
		''' <param name="fieldName">Name of the field of which to return the related element.</param>
		''' <returns>Related element (EntityRelation, FieldMapping) to a particular field used in the construction of LLBLGen Pro runtime framework</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return GetRelationsForField(fieldName)
		End Function
		
		''' <summary>Gets the element of a field which is mapped on the passed fieldName.</summary>
		''' <param name="fieldName">Name of the field of which to return the related element.</param>
		''' <returns>Related element (EntityRelation, FieldMapping) to a particular field used in the construction of LLBLGen Pro runtime framework</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = new RelationCollection()
			' An unrecognised field name returns an empty collection rather than raising an error.
			Select Case fieldName
				Case "UsuarioGrupo"
					toReturn.Add(Relations.UsuarioGrupoEntityUsingIdusuarioGrupo)
				Case "UsuarioPermiso"
					toReturn.Add(Relations.UsuarioPermisoEntityUsingIdusuarioPermiso)
			End Select
			return toReturn
		End Function
		
		''' <summary>Get's serialization information for this object.</summary>
		''' <param name="info">Serialization info object.</param>
		''' <param name="context">Serialization context.</param>		
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim toSerialize as IEntity = nothing
			
			toSerialize = nothing
			' An entity marked for deletion serializes both related references as Nothing, while
			' the flags below are still written. A deserialized copy of a deleted link therefore
			' has no related entities, and its AlreadyFetched flags can still be True.
			If(Not MarkedForDeletion) Then
				toSerialize = _usuarioGrupo
			End If
            ' These key names must match the ones read in the deserialization constructor.
            ' Renaming a key on one side makes GetValue or GetBoolean fail there.
            info.AddValue("_usuarioGrupo", toSerialize)
            info.AddValue("_usuarioGrupoReturnsNewIfNotFound", _usuarioGrupoReturnsNewIfNotFound)

			info.AddValue("_alwaysFetchUsuarioGrupo", _alwaysFetchUsuarioGrupo)
            info.AddValue("_alreadyFetchedUsuarioGrupo", _alreadyFetchedUsuarioGrupo)
			toSerialize = nothing
			If(Not MarkedForDeletion) Then
				toSerialize = _usuarioPermiso
			End If
            info.AddValue("_usuarioPermiso", toSerialize)
            info.AddValue("_usuarioPermisoReturnsNewIfNotFound", _usuarioPermisoReturnsNewIfNotFound)

			info.AddValue("_alwaysFetchUsuarioPermiso", _alwaysFetchUsuarioPermiso)
            info.AddValue("_alreadyFetchedUsuarioPermiso", _alreadyFetchedUsuarioPermiso)
            MyBase.GetObjectData(info, context)
		End Sub
			
		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "UsuarioGrupo"
					' The flag is set before the assignment, so later reads return the prefetched
					' entity without a lazy-load query, even if the prefetch supplied Nothing.
					_alreadyFetchedUsuarioGrupo = True
					Me.UsuarioGrupo = CType(entity, UsuarioGrupoEntity)
		
				Case "UsuarioPermiso"
					' The flag comes first so the prefetched UsuarioPermiso is served from memory
					' on later reads.
					_alreadyFetchedUsuarioPermiso = True
					Me.UsuarioPermiso = CType(entity, UsuarioPermisoEntity)

		
				' Unknown property names are ignored silently, so a misspelled name in a prefetch
				' drops the data without an error.
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified. Looks up which property to set based on the fieldname specified.</summary>
		''' <param name="relatedEntity">Entity to set as an related entity</param>
		''' <param name="fieldName">Name of field to find related entity field for</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName 
				Case "UsuarioGrupo"
					SetupSyncUsuarioGrupo(relatedEntity)
				Case "UsuarioPermiso"
					SetupSyncUsuarioPermiso(relatedEntity)
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary>Unsets the related entity property. If the property is a collection, it will remove the entity specified from that collection.</summary>
		''' <param name="relatedEntity">Entity to unset as an related entity</param>
		''' <param name="fieldName">Name of field to find related entity field for</param>
		''' <param name="signalRelatedEntityManyToOne">Flag to indicate to unset many-to-one relations if this is called for m:1 related entities. Used internally to break relations between entities without explicitly setting </param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "UsuarioGrupo"
					' Here the other side started the break, so no signal is sent back to it. The
					' key field is reset to match the removed reference.
					DesetupSyncUsuarioGrupo(False, True)
			Case "UsuarioPermiso"
					DesetupSyncUsuarioPermiso(False, True)
			Case Else
				Exit Select
			End Select
		End Sub
		
		''' <summary>Gets a list of all entities which this entity depends on which are directly related to this entity</summary>
		''' <returns>Generic List of entities which this entity depends on</returns>
		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			Dim toReturn As System.Collections.Generic.List(Of IEntity) = new System.Collections.Generic.List(Of IEntity)()
				' This entity holds the keys to both sides, so it depends on the group and the
				' permission. References that are not loaded are left out, which gives a list of
				' zero to two entries.
				If Not _usuarioGrupo is Nothing Then
					toReturn.Add(_usuarioGrupo)
				End If
				If Not _usuarioPermiso is Nothing Then
					toReturn.Add(_usuarioPermiso)
				End If
			
			Return toReturn
		End Function
		
		''' <summary>Gets a list of all entities which depend on this entity which are directly related to this entity</summary>
		''' <returns>Generic List of dependent related entities</returns>
		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			Dim toReturn As System.Collections.Generic.List(Of IEntity) = new System.Collections.Generic.List(Of IEntity)()
			
			' Nothing depends on this link entity, so the list is always empty.
			Return toReturn
		End Function

		''' <summary>Gets a list of all entity collections stored as member variables in this entity.</summary>
		''' <returns>Generic List of entity (collections) which are related to this entity.</returns>
		Public Overrides Function GetMemberEntityCollections() as System.Collections.Generic.List(Of IEntityCollection)
			Dim toReturn As System.Collections.Generic.List(Of IEntityCollection) = new System.Collections.Generic.List(Of IEntityCollection)()
			Return toReturn
		End Function

#Region "Custom Methods"

		''' <summary>Fetches the contents of this entity from the persistent storage using the pkValue. </summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="idusuarioPermiso">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuarioGrupo As System.Int32, ByVal idusuarioPermiso As System.Int32) As Boolean
			Return FetchUsingPK(idusuarioGrupo, idusuarioPermiso, nothing, nothing, nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the pkValue, with the option to prefetch path elements (if any) into this entity.</summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="idusuarioPermiso">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="prefetchPathToUse">The path elements to prefetch</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuarioGrupo As System.Int32, ByVal idusuarioPermiso As System.Int32, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idusuarioGrupo, idusuarioPermiso, prefetchPathToUse, nothing, nothing)
		End Function
			
		''' <summary>Fetches the contents of this entity from the persistent storage using the pkValue, with the specified Context instance and with the option to prefetch path elements (if any) into this entity. </summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
	    ''' <param name="idusuarioPermiso">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="prefetchPathToUse">The path elements to prefetch</param>
		''' <param name="contextToUse">The Context instance to use for fetching.</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuarioGrupo As System.Int32, ByVal idusuarioPermiso As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idusuarioGrupo, idusuarioPermiso, prefetchPathToUse, contextToUse, nothing)
		End Function
	
		''' <summary>Fetches the contents of this entity from the persistent storage using the pkValue, with the specified Context instance and with the option to prefetch path elements (if any) into this entity, and to limit the amount of fields returned. </summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
	    ''' <param name="idusuarioPermiso">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="prefetchPathToUse">The path elements to prefetch</param>
		''' <param name="contextToUse">The Context instance to use for fetching.</param>
		''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList instance which specifies which fields to include or to exclude from the fetch.</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuarioGrupo As System.Int32, ByVal idusuarioPermiso As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idusuarioGrupo, idusuarioPermiso, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function


		''' <summary>Refetches the contents of this entity from the persistent storage.</summary>
		''' <returns>True if the refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' The key values currently in the fields are used. If IdusuarioGrupo or
			' IdusuarioPermiso was changed since loading, this loads a different row.
			Return Fetch(Me.IdusuarioGrupo, Me.IdusuarioPermiso, nothing, nothing, nothing)
		End Function

		''' <summary>Tests the original value of the passed-in fieldIndex and returns true if it is null</summary>
		''' <param name="fieldIndex">Field index of field which value should be tested if it's null</param>
		''' <returns>True if the value in the datarow of the field with fieldindex is null, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As UsuarioGrupoUsuarioPermisoFieldIndex) As Boolean
			' This checks the stored field value, while TestCurrentFieldValueForNull goes through
			' the base class check of the current value.
			Return Fields(CInt(fieldIndex)).IsNull
		End Function
		
		''' <summary>Tests the current value of the passed-in fieldIndex and returns true if it is null</summary>
		''' <param name="fieldIndex">Field index of field which value should be tested if it's null</param>
		''' <returns>True if the value in the datarow of the field with fieldindex is null, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As UsuarioGrupoUsuarioPermisoFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function
		
		''' <summary>Gets a list of all relations for this Entity object</summary>
		''' <returns>a list of all relations for this Entity</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New UsuarioGrupoUsuarioPermisoRelations().GetAllRelations()
		End Function

#End Region	

		''' <summary>Retrieves the related entity of type 'UsuarioGrupo', using a relation of type 'm:1'</summary>
		''' <returns>A fetched entity of type 'UsuarioGrupoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleUsuarioGrupo() As UsuarioGrupoEntity
			Return GetSingleUsuarioGrupo(False)
		End Function

		''' <summary>Retrieves the related entity of type 'UsuarioGrupo', using a relation of type 'm:1'</summary>
		''' <param name="forceFetch">When set to true, the related entity is always refetched from the database, instead of using the associated instance referenced by this entity.</param>
		''' <returns>A fetched entity of type 'UsuarioGrupoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleUsuarioGrupo(forceFetch As Boolean) As UsuarioGrupoEntity
			' Lazy loading never runs while serializing, deserializing or in design mode. Reading
			' the property there returns whatever is currently held, possibly Nothing, without
			' touching the database.
			If ((Not _alreadyFetchedUsuarioGrupo) OR forceFetch OR _alwaysFetchUsuarioGrupo) AndAlso (Not MyBase.IsSerializing) AndAlso (Not MyBase.IsDeserializing) AndAlso (Not MyBase.InDesignMode)
				Dim wasSuccesful As Boolean
				Dim newEntity As UsuarioGrupoEntity
				' When the framework says no lazy load should happen, no query runs and
				' wasSuccesful stays False.
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.UsuarioGrupoEntityUsingIdusuarioGrupo)
				newEntity = New UsuarioGrupoEntity()
				' The new entity is enlisted before its fetch so the lookup runs inside this
				' entity's transaction. It is removed again below when nothing was found, so the
				' transaction only keeps an entity that holds real data.
				if Me.ParticipatesInTransaction Then
					Transaction.Add(newEntity)
				End If
				wasSuccesful = False
				if performLazyLoading
					' The lookup uses the current IdusuarioGrupo value, so it follows any key
					' change made since this entity was loaded.
					wasSuccesful = newEntity.FetchUsingPK(Me.IdusuarioGrupo)
				End If
				If wasSuccesful
					If Me.ActiveContext IsNot Nothing Then
						' When a Context is active, the instance the context already tracks for
						' this key replaces the fresh one. Two links to the same group then share
						' one object.
						newEntity = CType(Me.ActiveContext.Get(newEntity), UsuarioGrupoEntity)
					End If
					Me.UsuarioGrupo = newEntity
				Else
					If Me._usuarioGrupoReturnsNewIfNotFound Then
						' AndAlso binds tighter than OrElse, so this reads as performLazyLoading
						' OrElse (Not performLazyLoading AndAlso _usuarioGrupo Is Nothing). If a
						' lookup ran and found nothing, the held reference is replaced by the
						' empty entity. If no lookup ran, an already held UsuarioGrupo is kept,
						' and the empty entity is only assigned when nothing is held.
						If performLazyLoading OrElse Not performLazyLoading AndAlso _usuarioGrupo Is Nothing
							Me.UsuarioGrupo = newEntity
						End If
					Else
						Me.UsuarioGrupo = Nothing
					End If
				End If
				' The flag follows the fetch result, not the assignment. An empty placeholder or
				' Nothing leaves it False, so the next read of UsuarioGrupo queries again instead
				' of caching the miss.
				Me._alreadyFetchedUsuarioGrupo = wasSuccesful
				' This undoes the Transaction.Add above. A successful fetch stays enlisted because
				' it is now the held related entity.
				If Me.ParticipatesInTransaction AndAlso Not wasSuccesful Then
					Transaction.Remove(newEntity)
				End If
			End If
			Return _usuarioGrupo	
		End Function
		
		''' <summary>Retrieves the related entity of type 'UsuarioPermiso', using a relation of type 'm:1'</summary>
		''' <returns>A fetched entity of type 'UsuarioPermisoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleUsuarioPermiso() As UsuarioPermisoEntity
			Return GetSingleUsuarioPermiso(False)
		End Function

		''' <summary>Retrieves the related entity of type 'UsuarioPermiso', using a relation of type 'm:1'</summary>
		''' <param name="forceFetch">When set to true, the related entity is always refetched from the database, instead of using the associated instance referenced by this entity.</param>
		''' <returns>A fetched entity of type 'UsuarioPermisoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleUsuarioPermiso(forceFetch As Boolean) As UsuarioPermisoEntity
			If ((Not _alreadyFetchedUsuarioPermiso) OR forceFetch OR _alwaysFetchUsuarioPermiso) AndAlso (Not MyBase.IsSerializing) AndAlso (Not MyBase.IsDeserializing) AndAlso (Not MyBase.InDesignMode)
				Dim wasSuccesful As Boolean
				Dim newEntity As UsuarioPermisoEntity
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.UsuarioPermisoEntityUsingIdusuarioPermiso)
				newEntity = New UsuarioPermisoEntity()
				if Me.ParticipatesInTransaction Then
					Transaction.Add(newEntity)
				End If
				wasSuccesful = False
				if performLazyLoading
					wasSuccesful = newEntity.FetchUsingPK(Me.IdusuarioPermiso)
				End If
				If wasSuccesful
					If Me.ActiveContext IsNot Nothing Then
						newEntity = CType(Me.ActiveContext.Get(newEntity), UsuarioPermisoEntity)
					End If
					Me.UsuarioPermiso = newEntity
				Else
					If Me._usuarioPermisoReturnsNewIfNotFound Then
						' AndAlso binds tighter than OrElse, so a failed lookup always swaps in
						' the empty entity. A skipped lookup only does so when no UsuarioPermiso
						' is held, which keeps an existing reference.
						If performLazyLoading OrElse Not performLazyLoading AndAlso _usuarioPermiso Is Nothing
							Me.UsuarioPermiso = newEntity
						End If
					Else
						Me.UsuarioPermiso = Nothing
					End If
				End If
				' The flag stays False after a miss, so a placeholder UsuarioPermiso is never
				' treated as fetched and the next read tries the database again.
				Me._alreadyFetchedUsuarioPermiso = wasSuccesful
				If Me.ParticipatesInTransaction AndAlso Not wasSuccesful Then
					Transaction.Remove(newEntity)
				End If
			End If
			Return _usuarioPermiso	
		End Function
		

		''' <summary>Adds the internal lists of all contained member entity collections to the context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' The context is passed only to related entities already held. Ones loaded later pick
			' up the context in GetSingleUsuarioGrupo and GetSingleUsuarioPermiso.
			If Not _usuarioGrupo Is Nothing
				_usuarioGrupo.ActiveContext = Me.ActiveContext
			End If
			If Not _usuarioPermiso Is Nothing
				_usuarioPermiso.ActiveContext = Me.ActiveContext
			End If
		End Sub
		
#Region "Custom Entity Base Methods"
		''' <summary>Inserts the current entity into the persistent storage.</summary>
		''' <returns>True if save succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			' CreateDAOInstance returns a UsuarioGrupoUsuarioPermisoDAO, so the cast holds unless
			' a subclass overrides that method with another DAO type.
			Dim dao As DaoClasses.UsuarioGrupoUsuarioPermisoDAO = DirectCast(Me.CreateDAOInstance(), DaoClasses.UsuarioGrupoUsuarioPermisoDAO)
			return dao.AddNew(Me.Fields, Me.Transaction)
		End Function


		''' <summary>Saves the current entity which is already present in the persistent storage.</summary>
		''' <returns>True if save succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As DaoClasses.UsuarioGrupoUsuarioPermisoDAO = DirectCast(Me.CreateDAOInstance(), DaoClasses.UsuarioGrupoUsuarioPermisoDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function


		''' <summary>Saves the current entity which is already present in the persistent storage. The current fields are saved (if any) to the persistent storage.
		''' The fields which match the predicate expression specified and are marked as dirty are updated.</summary>
		''' <param name="updateRestriction">Predicate expression which defines the filter of the update query. Only entities which match the expression are updated</param>
		''' <returns>True if save succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As DaoClasses.UsuarioGrupoUsuarioPermisoDAO = DirectCast(Me.CreateDAOInstance(), DaoClasses.UsuarioGrupoUsuarioPermisoDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes this entity instance.</summary>
		''' <param name="validatorToUse">The validator to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()

			Me.Fields = CreateFields()
			' A blank instance is new, so its first save inserts a row.
			Me.IsNew = True
			Me.Validator = validatorToUse

			InitClassMembers()
			OnInitialized()

		End Sub


		''' <summary>Creates a new instance of the EntityFields class.</summary>
		''' <returns></returns>
		Protected Overridable Function CreateFields() As IEntityFields
			Return FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioGrupoUsuarioPermisoEntity)
		End Function
		
		''' <summary>Creates a new transaction object.</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns></returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates a new instance of the TypeDefaultValueProvider implementation used by this entity class.</summary>
		''' <returns></returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New HelperClasses.TypeDefaultValue()
		End Function

#Region "Set/Get related entity helper methods"

		''' <summary>Gets all related data objects, stored in member variables of this data object. 
		''' All related data objects are returned in a dictionary, keyed by name, and valued by the related data object reference.</summary>
		''' <returns>Dictionary with the name of the member variable as the key, and its value.</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of string, object)
			Dim toReturn As Dictionary(Of string, object) = new Dictionary(Of string, object)()
			toReturn.Add("UsuarioGrupo", _usuarioGrupo)
			toReturn.Add("UsuarioPermiso", _usuarioPermiso)

			Return toReturn

		End Function

#End Region

		''' <summary>Initializes the class with the data of the entity with the specified PK values.</summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="idusuarioPermiso">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="validatorToUse">The validator to use.</param>
		''' <param name="prefetchPathToUse">Prefetch path to use for prefetch</param>
		Protected Overridable Sub InitClassFetch(ByVal idusuarioGrupo As System.Int32, ByVal idusuarioPermiso As System.Int32, ByVal validatorToUse As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validatorToUse
			InitClassMembers()
			Me.Fields = CreateFields()
			' InitClassMembers has already run, so entities that a prefetch path attaches during
			' this fetch are not wiped by a later reset. Moving InitClassMembers after Fetch would
			' drop them.
			Dim wasSuccesful As Boolean = Fetch(idusuarioGrupo, idusuarioPermiso, prefetchPathToUse, Nothing, Nothing)
			' No matching row makes the instance count as new, so a later save inserts instead of
			' updating.
			Me.IsNew = Not wasSuccesful
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			_usuarioGrupo = Nothing
			' By default a missing related row yields a new empty entity instead of Nothing. Set
			' the ReturnsNewIfNotFound property to False to get Nothing.
			_usuarioGrupoReturnsNewIfNotFound = True
			_alwaysFetchUsuarioGrupo = False
			_alreadyFetchedUsuarioGrupo = False
			_usuarioPermiso = Nothing
			_usuarioPermisoReturnsNewIfNotFound = True
			_alwaysFetchUsuarioPermiso = False
			_alreadyFetchedUsuarioPermiso = False
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub
#End Region

#Region "Custom Property Hashtable Setup"
		''' <summary>Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = new Dictionary(Of string, string)()
			_fieldsCustomProperties = new Dictionary(Of string, Dictionary(Of string, string))()
			
			Dim fieldHashtable As Dictionary(Of string, string) = Nothing
			
			fieldHashtable = new Dictionary(Of string, string)()
			' Each key field gets its own empty dictionary, keyed by the field name used in the
			' property accessors.
			_fieldsCustomProperties.Add("IdusuarioGrupo", fieldHashtable)
			fieldHashtable = new Dictionary(Of string, string)()
			_fieldsCustomProperties.Add("IdusuarioPermiso", fieldHashtable)

		End Sub		
#End Region

#Region "Related Entity Desync routines"
		' methods handling the syncing from related entities into fields into this entity.


		''' <summary>Breaks the sync logic between the related entity of type 'UsuarioGrupo' and this entity (deletes the entity relation, and sets the FK fields used in the relation to null.)</summary>
		Private Sub DesetupSyncUsuarioGrupo(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' The array names the key field to reset, index 0 here. The same handler method is
			' given as on setup, so the subscription made there is the one removed.
			Me.PerformDesetupSyncRelatedEntity( _usuarioGrupo, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnUsuarioGrupoPropertyChanged), "UsuarioGrupo", Relations.UsuarioGrupoEntityUsingIdusuarioGrupo, true, signalRelatedEntity, "UsuarioGrupoUsuarioPermiso", resetFKFields, new Integer() { 0 } )
			_usuarioGrupo = Nothing
		End Sub
		
		''' <summary>Breaks the sync logic between the related entity of type 'UsuarioPermiso' and this entity (deletes the entity relation, and sets the FK fields used in the relation to null.)</summary>
		Private Sub DesetupSyncUsuarioPermiso(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' The array names key field index 1, IdusuarioPermiso.
			Me.PerformDesetupSyncRelatedEntity( _usuarioPermiso, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnUsuarioPermisoPropertyChanged), "UsuarioPermiso", Relations.UsuarioPermisoEntityUsingIdusuarioPermiso, true, signalRelatedEntity, "UsuarioGrupoUsuarioPermiso", resetFKFields, new Integer() { 1 } )
			_usuarioPermiso = Nothing
		End Sub
		

#Region "Set related entities"


		''' <summary>Sets the related entity of type 'UsuarioGrupo' to this entity. This will automatically set for you the two involved
		''' fields defining the relation on both entity instances</summary>
		''' <remarks>This function is for internal use only.</remarks>
		''' <param name="relatedEntity">The entity to relate to this instance.</param>
		Private Sub SetupSyncUsuarioGrupo(ByVal relatedEntity As IEntity)
			If _usuarioGrupo IsNot relatedEntity Then
				' Switching to a different entity first detaches the old one, signalling it and
				' resetting the key, then attaches the new one. Passing the same instance again
				' does nothing.
				DesetupSyncUsuarioGrupo(True, True)
				_usuarioGrupo = CType(relatedEntity, UsuarioGrupoEntity)
				' _alreadyFetchedUsuarioGrupo is passed as it stands, so a prefetch that set the
				' flag first marks the attached entity as fetched.
				Me.PerformSetupSyncRelatedEntity( _usuarioGrupo, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnUsuarioGrupoPropertyChanged), "UsuarioGrupo", Relations.UsuarioGrupoEntityUsingIdusuarioGrupo, true, _alreadyFetchedUsuarioGrupo, new String() {})
			End If
		End Sub

		
		''' <summary>Handles property changed events of related entity of type 'UsuarioGrupo'. These events are map points to re-synchronize FK fields to PK fields in related entities, when the PK fields in those related entities have been changed.</summary>
		''' <param name="sender">The object which fired this event.</param>
		''' <param name="e">The PropertyChangedEventArgs instance containing the name of the property which changed.</param>
		Private Sub OnUsuarioGrupoPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			' Every property name falls to Case Else, so a change on the related group never
			' alters this entity's fields. The handler still exists so setup and desetup subscribe
			' and unsubscribe the same method.
			Select Case e.PropertyName
				Case Else
					Exit Select
			End Select
		End Sub
		
		
		''' <summary>Sets the related entity of type 'UsuarioPermiso' to this entity. This will automatically set for you the two involved
		''' fields defining the relation on both entity instances</summary>
		''' <remarks>This function is for internal use only.</remarks>
		''' <param name="relatedEntity">The entity to relate to this instance.</param>
		Private Sub SetupSyncUsuarioPermiso(ByVal relatedEntity As IEntity)
			If _usuarioPermiso IsNot relatedEntity Then
				' The old UsuarioPermiso is detached and signalled before the new reference is
				' stored. A repeated assignment of the same instance skips both steps.
				DesetupSyncUsuarioPermiso(True, True)
				_usuarioPermiso = CType(relatedEntity, UsuarioPermisoEntity)
				Me.PerformSetupSyncRelatedEntity( _usuarioPermiso, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnUsuarioPermisoPropertyChanged), "UsuarioPermiso", Relations.UsuarioPermisoEntityUsingIdusuarioPermiso, true, _alreadyFetchedUsuarioPermiso, new String() {})
			End If
		End Sub

		
		''' <summary>Handles property changed events of related entity of type 'UsuarioPermiso'. These events are map points to re-synchronize FK fields to PK fields in related entities, when the PK fields in those related entities have been changed.</summary>
		''' <param name="sender">The object which fired this event.</param>
		''' <param name="e">The PropertyChangedEventArgs instance containing the name of the property which changed.</param>
		Private Sub OnUsuarioPermisoPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			' No property name is handled, so changes on the related permission do not flow into
			' this entity.
			Select Case e.PropertyName
				Case Else
					Exit Select
			End Select
		End Sub
		
#End Region
		
#End Region

#Region "Fetch code"

		''' <summary>Fetches the contents of this entity from the persistent storage using the pkValue specified.</summary> 
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="idusuarioPermiso">PK value for UsuarioGrupoUsuarioPermiso which data should be fetched into this UsuarioGrupoUsuarioPermiso object</param>
		''' <param name="prefetchPathToUse">Prefetch Path to use.</param>
		''' <param name="contextToUse">The Context instance to use.</param>
		''' <param name="excludedIncludedFields">The excluded included fields list. If not specified, all the fields of this entity will be fetched</param>
		''' <returns>True if the fetch succeeded, false otherwise.</returns>
	    Private Function Fetch(ByVal idusuarioGrupo As System.Int32, ByVal idusuarioPermiso As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
		    Try
				OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()
				' Fetch looks the row up by the key already in the fields. The values are written
				' straight into fields 0 and 1 rather than through the IdusuarioGrupo and
				' IdusuarioPermiso setters.
				Me.Fields(0).ForcedCurrentValueWrite(idusuarioGrupo)
				Me.Fields(1).ForcedCurrentValueWrite(idusuarioPermiso)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success means the fields reached the Fetched state. A missing row returns False
				' rather than throwing.
				Return (Me.Fields.State = EntityState.Fetched)
			Finally
		        OnFetchComplete()
			End Try
		End Function
		
#End Region
			
	    ''' <summary>Creates a new instance of the DAO class for this entity class</summary>
		''' <returns>the DAO instance for this class</returns>			
		Protected overrides Function CreateDAOInstance() As IDao
			Return FactoryClasses.DAOFactory.CreateUsuarioGrupoUsuarioPermisoDAO()
		End Function

		''' <summary>Creates a new instance of the factory class for this entity</summary>
		''' <returns>A new instance of the factory class for this entity</returns>			
		Protected overrides Function CreateEntityFactory() As IEntityFactory
			Return New FactoryClasses.UsuarioGrupoUsuarioPermisoEntityFactory()
		End Function

#Region "Property Accessors"

		''' <summary>Gets the Relations instance which can construct the different relationships the UsuarioGrupoUsuarioPermisoEntity has</summary>
		Public Shared ReadOnly Property Relations() As UsuarioGrupoUsuarioPermisoRelations
			Get
				' A new Relations object is built on every access. Keep a local variable rather
				' than reading this property in a loop.
				Return new UsuarioGrupoUsuarioPermisoRelations()
			End Get
		End Property
			
		''' <summary>Get the custom properties of the entity.</summary>
		Public Shared ReadOnly Property CustomProperties As Dictionary(Of string, string)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'UsuarioGrupo' for this entity.</summary>
		Public ReadOnly Shared Property PrefetchPathUsuarioGrupo() As IPrefetchPathElement
			Get
				' This relies on the "UsuarioGrupo" case in GetRelationsForField adding exactly
				' one relation. Changing that name string leaves the collection empty, and
				' indexing it fails.
				Return new PrefetchPathElement(New UsuarioGrupoCollection(),
					CType(UsuarioGrupoUsuarioPermisoEntity.GetRelationsForField("UsuarioGrupo")(0), IEntityRelation), 
					CType(EntityType.UsuarioGrupoUsuarioPermisoEntity, Integer), 
					CType(EntityType.UsuarioGrupoEntity, Integer), 
					0, Nothing, Nothing, Nothing,
					"UsuarioGrupo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'UsuarioPermiso' for this entity.</summary>
		Public ReadOnly Shared Property PrefetchPathUsuarioPermiso() As IPrefetchPathElement
			Get
				' Index 0 relies on the "UsuarioPermiso" case adding one relation to the
				' collection.
				Return new PrefetchPathElement(New UsuarioPermisoCollection(),
					CType(UsuarioGrupoUsuarioPermisoEntity.GetRelationsForField("UsuarioPermiso")(0), IEntityRelation), 
					CType(EntityType.UsuarioGrupoUsuarioPermisoEntity, Integer), 
					CType(EntityType.UsuarioPermisoEntity, Integer), 
					0, Nothing, Nothing, Nothing,
					"UsuarioPermiso", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		<Browsable(false), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName As String
			Get
				Return "UsuarioGrupoUsuarioPermisoEntity"
			End Get
		End Property
		
		''' <summary>The custom properties for the type of this entity instance.</summary>
		<System.ComponentModel.Browsable(false)> _
		<XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType As Dictionary(Of string, string)
			Get
				Return UsuarioGrupoUsuarioPermisoEntity.CustomProperties
			End Get
		End Property

		''' <summary>Gets custom field properties of all fields as a Dictionary of field name and another Dictionary of property key-property value.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of string, Dictionary(Of string, string))
			Get
				return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the type of the fields of this entity instance. The returned Dictionary contains per fieldname (the key) a Dictionary of name-value pairs (Values). </summary>
		<XmlIgnoreAttribute()> _
		<System.ComponentModel.Browsable(false)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType As Dictionary(Of string, Dictionary(Of string, string))
			Get
				Return UsuarioGrupoUsuarioPermisoEntity.FieldsCustomProperties
			End Get
		End Property



		''' <summary>Gets or sets the IdusuarioGrupo field.<br/><br/></summary>
		Public Overridable Property IdusuarioGrupo As System.Int32
			Get
				Return CType(GetValue(UsuarioGrupoUsuarioPermisoFieldIndex.IdusuarioGrupo, True), System.Int32)
			End Get
			Set
				SetValue(UsuarioGrupoUsuarioPermisoFieldIndex.IdusuarioGrupo, value, True)
			End Set
		End Property

		''' <summary>Gets or sets the IdusuarioPermiso field.<br/><br/></summary>
		Public Overridable Property IdusuarioPermiso As System.Int32
			Get
				Return CType(GetValue(UsuarioGrupoUsuarioPermisoFieldIndex.IdusuarioPermiso, True), System.Int32)
			End Get
			Set
				SetValue(UsuarioGrupoUsuarioPermisoFieldIndex.IdusuarioPermiso, value, True)
			End Set
		End Property


		''' <summary>Gets the related entity of type 'UsuarioGrupoEntity' using a relation of type 'm:1'. Foreign key fields related to this relation are: IdusuarioGrupo</summary>
		<Browsable(False)> _
		Public Overridable Property UsuarioGrupo() As UsuarioGrupoEntity
			Get
				Return GetSingleUsuarioGrupo(False)
			End Get
			Set
				' During deserialization the link is wired directly, without involving the other
				' entity. Otherwise the change goes through the related entity under the name
				' "UsuarioGrupoUsuarioPermiso", and _usuarioGrupo is not assigned in this setter
				' at all.
				If Me.IsDeserializing Then
					SetupSyncUsuarioGrupo(value)
				Else
					' Assigning Nothing when nothing is held does nothing.
					If value Is Nothing Then
						If _usuarioGrupo IsNot Nothing Then
							_usuarioGrupo.UnsetRelatedEntity(Me, "UsuarioGrupoUsuarioPermiso")
						End If
					Else
						If _usuarioGrupo IsNot value Then
							value.SetRelatedEntity(Me, "UsuarioGrupoUsuarioPermiso")
						End If
					End If
				End If
			End Set
		End Property
		
		''' <summary>Indicates whether the UsuarioGrupo property should always be re-fetched. For framework use or PredicateExpression usage see: <see cref="AlreadyFetchedUsuarioGrupo"/>.<br/><br/>
		''' When set to true, each time the UsuarioGrupo property is accessed, it will be re-fetched.<br/></summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioGrupo As Boolean
			Get
				Return _alwaysFetchUsuarioGrupo
			End Get
			Set
				_alwaysFetchUsuarioGrupo = Value
			End Set
		End Property

		''' <summary>Gets or sets if the UsuarioGrupo property was initiated to fetch it's data when requested and got actually fetched.</summary>
		''' <remarks>Setting this property to false after it was true clears the related entity, so it will be fetched again when requested.</remarks>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioGrupo As Boolean
			Get
				Return _alreadyFetchedUsuarioGrupo
			End Get
			Set
				' Only a change from True to False clears the held entity. Setting True never
				' fetches, and setting False twice keeps the reference.
				If _alreadyFetchedUsuarioGrupo AndAlso Not value
					DesetupSyncUsuarioGrupo(True, False)
				End If
				_alreadyFetchedUsuarioGrupo = value
			End Set
		End Property

		''' <summary>If the related entity is not found, the related entity property will return a new empty entity instance when this is true, and Nothing otherwise.</summary>
		<Browsable(False)> _
		Public Property UsuarioGrupoReturnsNewIfNotFound As Boolean
			Get
				Return _usuarioGrupoReturnsNewIfNotFound
			End Get
			Set
				_usuarioGrupoReturnsNewIfNotFound = value
			End Set
		End Property


		''' <summary>Gets the related entity of type 'UsuarioPermisoEntity' using a relation of type 'm:1'. Foreign key fields related to this relation are: IdusuarioPermiso</summary>
		<Browsable(False)> _
		Public Overridable Property UsuarioPermiso() As UsuarioPermisoEntity
			Get
				Return GetSingleUsuarioPermiso(False)
			End Get
			Set
				' This follows the same rule as UsuarioGrupo: direct wiring while deserializing,
				' otherwise the change goes through the related entity, and _usuarioPermiso is not
				' assigned here.
				If Me.IsDeserializing Then
					SetupSyncUsuarioPermiso(value)
				Else
					If value Is Nothing Then
						If _usuarioPermiso IsNot Nothing Then
							_usuarioPermiso.UnsetRelatedEntity(Me, "UsuarioGrupoUsuarioPermiso")
						End If
					Else
						If _usuarioPermiso IsNot value Then
							value.SetRelatedEntity(Me, "UsuarioGrupoUsuarioPermiso")
						End If
					End If
				End If
			End Set
		End Property
		
		''' <summary>Indicates whether the UsuarioPermiso property should always be re-fetched. For framework use or PredicateExpression usage see: <see cref="AlreadyFetchedUsuarioPermiso"/>.<br/><br/>
		''' When set to true, each time the UsuarioPermiso property is accessed, it will be re-fetched.<br/></summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioPermiso As Boolean
			Get
				Return _alwaysFetchUsuarioPermiso
			End Get
			Set
				_alwaysFetchUsuarioPermiso = Value
			End Set
		End Property

		''' <summary>Gets or sets if the UsuarioPermiso property was initiated to fetch it's data when requested and got actually fetched.</summary>
		''' <remarks>Setting this property to false after it was true clears the related entity, so it will be fetched again when requested.</remarks>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioPermiso As Boolean
			Get
				Return _alreadyFetchedUsuarioPermiso
			End Get
			Set
				' Going from True to False drops the held UsuarioPermiso so the next read queries
				' again. Setting True does not load anything.
				If _alreadyFetchedUsuarioPermiso AndAlso Not value
					DesetupSyncUsuarioPermiso(True, False)
				End If
				_alreadyFetchedUsuarioPermiso = value
			End Set
		End Property

		''' <summary>If the related entity is not found, the related entity property will return a new empty entity instance when this is true, and Nothing otherwise.</summary>
		<Browsable(False)> _
		Public Property UsuarioPermisoReturnsNewIfNotFound As Boolean
			Get
				Return _usuarioPermisoReturnsNewIfNotFound
			End Get
			Set
				_usuarioPermisoReturnsNewIfNotFound = value
			End Set
		End Property


		<Browsable(false), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType
			Get
				Return SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None
			End Get
		End Property
		
		<Browsable(false), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType As Boolean
			Get
				Return false
			End Get
		End Property
		
		<Browsable(false), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue As Integer
			Get
				Return(CType(EntityType.UsuarioGrupoUsuarioPermisoEntity, Integer))
			End Get
		End Property
#End Region

		''' <summary>Member names class to contain all the member names of the members in this entity as strings for (safer) databinding</summary>
		Public NotInheritable Class MemberNames
			''' <summary>This member models an element in a many-to-one relationship where this entity is the many (m) side. </summary>
			Public Shared ReadOnly UsuarioGrupo As String = "UsuarioGrupo"
			''' <summary>This member models an element in a many-to-one relationship where this entity is the many (m) side. </summary>
			Public Shared ReadOnly UsuarioPermiso As String = "UsuarioPermiso"

			''' <summary>
			''' The private constructor keeps this holder of name constants from being instantiated.
			''' </summary>
			Private Sub New()
			End Sub
		End Class
		
  End Class
End Namespace
