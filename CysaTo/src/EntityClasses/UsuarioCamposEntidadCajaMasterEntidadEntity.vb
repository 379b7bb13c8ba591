Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses


Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'UsuarioCamposEntidadCajaMasterEntidad'.<br/><br/></summary>
	<Serializable()> _
	Public Class UsuarioCamposEntidadCajaMasterEntidadEntity
		Inherits CommonEntityBase
	
#Region "Class Member Declarations"
        Private WithEvents _entidad As EntidadEntity
		Private _alwaysFetchEntidad As Boolean
        Private _alreadyFetchedEntidad As Boolean
        Private _entidadReturnsNewIfNotFound As Boolean
        Private WithEvents _usuarioCamposEntidadCajaMaster As UsuarioCamposEntidadCajaMasterEntity
		Private _alwaysFetchUsuarioCamposEntidadCajaMaster As Boolean
        Private _alreadyFetchedUsuarioCamposEntidadCajaMaster As Boolean
        Private _usuarioCamposEntidadCajaMasterReturnsNewIfNotFound As Boolean
        Private Shared _customProperties As Dictionary(Of String, String)
        Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary> Static CTor for setting up custom property hashtables. Is executed before the first instance is constructed, or before the first static member of this type is accessed. </summary>
        Shared Sub New()
            ' Runs once, before the first instance or shared member is used, so CustomProperties
            ' and FieldsCustomProperties are never Nothing.
            SetupCustomPropertyHashtables()
        End Sub

        ''' <summary> CTor</summary>
		Public Sub New()
            ' Builds a new, empty entity without touching the database.
            Me.InitClassEmpty(Nothing)
        End Sub

		''' <summary> CTor</summary>
		Public Sub New(ByVal identidad As Int32, ByVal idusuarioCamposEntidadCajaMaster As Int32)
			' Fetches the row for the two key values at once. If none exists, the object stays
			' new.
			Me.InitClassFetch(identidad, idusuarioCamposEntidadCajaMaster, Nothing, Nothing)
		End Sub
	
		''' <summary> CTor</summary>
        Public Sub New(ByVal identidad As Int32, ByVal idusuarioCamposEntidadCajaMaster As Int32, prefetchPathToUse As IPrefetchPath)
            ' Same as the key constructor, but the prefetch path also loads the related entities
            ' in the same fetch.
            Me.InitClassFetch(identidad, idusuarioCamposEntidadCajaMaster, Nothing, prefetchPathToUse)
        End Sub

		''' <summary> CTor</summary>
		Public Sub New(ByVal identidad As Int32, ByVal idusuarioCamposEntidadCajaMaster As Int32, ByVal validator As IValidator)
			' The validator is set before the fetch, so it is in place for the loaded values.
			Me.InitClassFetch(identidad, idusuarioCamposEntidadCajaMaster, validator, Nothing)
		End Sub

		''' <summary>
		''' Protected constructor for deserialization.
		''' </summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
			' The field names read here must match those written in GetObjectData exactly, or
			' GetValue and GetBoolean throw while the object is being rebuilt.
			Me._entidad = CType(info.GetValue("_entidad", GetType(EntidadEntity)), EntidadEntity)
			If (Not Me._entidad Is Nothing) Then
				' Handlers are not part of the serialized data, so the AfterSave subscription to
				' the related entity has to be attached again by hand.
				AddHandler Me._entidad.AfterSave, AddressOf OnEntityAfterSave
			End If
            Me._entidadReturnsNewIfNotFound = info.GetBoolean("_entidadReturnsNewIfNotFound")
			Me._alwaysFetchEntidad = info.GetBoolean("_alwaysFetchEntidad")
            Me._alreadyFetchedEntidad = info.GetBoolean("_alreadyFetchedEntidad")

			Me._usuarioCamposEntidadCajaMaster = CType(info.GetValue("_usuarioCamposEntidadCajaMaster", GetType(UsuarioCamposEntidadCajaMasterEntity)), UsuarioCamposEntidadCajaMasterEntity)
			If (Not Me._usuarioCamposEntidadCajaMaster Is Nothing) Then
				AddHandler Me._usuarioCamposEntidadCajaMaster.AfterSave, AddressOf OnEntityAfterSave
			End If
            Me._usuarioCamposEntidadCajaMasterReturnsNewIfNotFound = info.GetBoolean("_usuarioCamposEntidadCajaMasterReturnsNewIfNotFound")
			Me._alwaysFetchUsuarioCamposEntidadCajaMaster = info.GetBoolean("_alwaysFetchUsuarioCamposEntidadCajaMaster")
            Me._alreadyFetchedUsuarioCamposEntidadCajaMaster = info.GetBoolean("_alreadyFetchedUsuarioCamposEntidadCajaMaster")

            ' Runs last, after all related members and flags are restored, so the fixup works on a
            ' complete object.
            Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub
	
		''' <summary> Performs the desync setup when a FK field change occurs.</summary>
		''' <param name="fieldIndex">The fieldindex.</param>
        ''' <remarks>Mainly used by Fields collection, but can be used by inheriting classes as well.</remarks>
        Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer) 
			Select Case CType(fieldIndex, UsuarioCamposEntidadCajaMasterEntidadFieldIndex)
				Case UsuarioCamposEntidadCajaMasterEntidadFieldIndex.Identidad
					' The foreign key field itself just changed, so the link is dropped without
					' clearing the FK field again. The flag is then reset, and the next read loads
					' the entity that matches the new key.
					DesetupSyncEntidad(True, False)
					_alreadyFetchedEntidad = false
				Case UsuarioCamposEntidadCajaMasterEntidadFieldIndex.IdusuarioCamposEntidadCajaMaster
					' Same as for Identidad: the old link is released, the new FK value is kept,
					' and the next read reloads the related entity.
					DesetupSyncUsuarioCamposEntidadCajaMaster(True, False)
					_alreadyFetchedUsuarioCamposEntidadCajaMaster = false
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

        ''' <summary>
        ''' Returns the IInheritanceInfoProvider instance for the hierarchy this entity instance is in.
        ''' </summary>
        ''' <returns>IInheritanceInfoProvider instance if this entity instance is in an inheritance hierarchy, Nothing otherwise</returns>
        Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
            Return InheritanceInfoProviderSingleton.GetInstance()
        End Function

		''' <summary>
		''' Post read code for e.g. setting FK fields of fields on which no referential integrity is defined.
		''' </summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, a related entity that was part of the XML counts as loaded, so
			' the getter does not replace it with a database fetch. A missing one is loaded lazily
			' later.
			Me._alreadyFetchedEntidad = (Not (Me._entidad) Is Nothing)
			Me._alreadyFetchedUsuarioCamposEntidadCajaMaster = (Not (Me._usuarioCamposEntidadCajaMaster) Is Nothing)
		End Sub

		''' <summary>
		''' Gets all the relations which give this object type access to the passed in field of an entity of type TargetEntityType.
		''' </summary>
		''' <param name="fieldName">The field of the entity of type TargetEntityType to which this entity has to create a relation</param>
		''' <returns>A <see cref="RelationCollection"/>RelationCollection object, containing the Relations which can be used to create a 
		''' RelationCollection or SD.LLBLGen.Pro.ORMSupportClasses.Join necessary to walk from this Entity to entities of the type
		''' on which the field with name fieldname is defined.</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return UsuarioCamposEntidadCajaMasterEntidadEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>
		''' Gets all the relations which give this object type access to the passed in field of an entity of type TargetEntityType.
		''' </summary>
		''' <param name="fieldName">The field of the entity of type TargetEntityType to which this entity has to create a relation</param>
		''' <returns>A <see cref="RelationCollection"/>RelationCollection object, containing the Relations which can be used to create a 
		''' RelationCollection or SD.LLBLGen.Pro.ORMSupportClasses.Join necessary to walk from this Entity to entities of the type
		''' on which the field with name fieldname is defined.</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = New RelationCollection()
            ' An unknown field name gives an empty collection, not an error.
            Select Case fieldName
                Case  "Entidad"
                    toReturn.Add(UsuarioCamposEntidadCajaMasterEntidadEntity.Relations.EntidadEntityUsingIdentidad)
                Case  "UsuarioCamposEntidadCajaMaster"
                    toReturn.Add(UsuarioCamposEntidadCajaMasterEntidadEntity.Relations.UsuarioCamposEntidadCajaMasterEntityUsingIdusuarioCamposEntidadCajaMaster)
            End Select
			Return toReturn
		End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
			Dim toAdd As IEntity = Nothing
			toAdd = Nothing
			' A row marked for deletion is written without its related entities, so the
			' deserialized copy comes back with both links set to Nothing.
			If Not Me.MarkedForDeletion Then
				toAdd = _entidad
			End If
			info.AddValue("_entidad", toAdd)
			info.AddValue("_entidadReturnsNewIfNotFound", _entidadReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEntidad", _alwaysFetchEntidad)
			info.AddValue("_alreadyFetchedEntidad", _alreadyFetchedEntidad)
			toAdd = Nothing
			If Not Me.MarkedForDeletion Then
				toAdd = _usuarioCamposEntidadCajaMaster
			End If
			info.AddValue("_usuarioCamposEntidadCajaMaster", toAdd)
			info.AddValue("_usuarioCamposEntidadCajaMasterReturnsNewIfNotFound", _usuarioCamposEntidadCajaMasterReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchUsuarioCamposEntidadCajaMaster", _alwaysFetchUsuarioCamposEntidadCajaMaster)
			info.AddValue("_alreadyFetchedUsuarioCamposEntidadCajaMaster", _alreadyFetchedUsuarioCamposEntidadCajaMaster)
			' The base data is added after this class's members, so both parts go into the same
			' SerializationInfo.
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
			Select Case propertyName
				Case "Entidad"
					' The flag is set before the assignment, so the sync set up by the assignment
					' treats the entity as already fetched. Later reads of the property then
					' return it without a database call.
					_alreadyFetchedEntidad = True
					Me.Entidad = CType(entity, EntidadEntity)
				Case "UsuarioCamposEntidadCajaMaster"
					_alreadyFetchedUsuarioCamposEntidadCajaMaster = True
					Me.UsuarioCamposEntidadCajaMaster = CType(entity, UsuarioCamposEntidadCajaMasterEntity)
			End Select
		End Sub

		''' <summary>Binds the passed in entity to this entity.</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation of which the passed in entity is the related entity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
			Select Case fieldName
				Case "Entidad"
					' Binding goes through the sync routine, which first unlinks any previous
					' related entity and then hooks up the new one.
					SetupSyncEntidad(relatedEntity)
				Case "UsuarioCamposEntidadCajaMaster"
					SetupSyncUsuarioCamposEntidadCajaMaster(relatedEntity)
			End Select
		End Sub

		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		''' <param name="relatedEntity">Instance to unset as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation of which the passed in entity is the related entity</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Entidad"
					' The call comes from the related entity, so it is not signalled back, which
					' would loop. The FK field is cleared because the link is being removed.
					DesetupSyncEntidad(False, True)
				Case "UsuarioCamposEntidadCajaMaster"
					DesetupSyncUsuarioCamposEntidadCajaMaster(False, True)
			End Select
		End Sub

		''' <summary>Gets a collection of related entities referenced by this entity which this entity depends on (this entity is the FK side of their PK fields).</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			' Both related entities sit on the primary key side of this row's foreign keys, so
			' they are listed as entities this one depends on. Only linked ones are included.
			If Not _entidad Is Nothing Then
				toReturn.Add(_entidad)
			End If
			If Not _usuarioCamposEntidadCajaMaster Is Nothing Then
				toReturn.Add(_usuarioCamposEntidadCajaMaster)
			End If
			Return toReturn
		End Function

		''' <summary>Gets a collection of related entities referenced by this entity which depend on this entity (this entity is the PK side of their FK fields).</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' Nothing in the relations of this class points back to this entity through a foreign
			' key, so the list is always empty.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a List of all entity collections stored as member variables in this entity.</summary>
		''' <returns>Collection with 0 or more IEntityCollection objects, referenced by this entity</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' This entity holds no collection members, so the list is always empty.
			Dim toReturn As New List(Of IEntityCollection)()
			Return toReturn
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="identidad">PK value for UsuarioCamposEntidadCajaMasterEntidad which data should be fetched into this UsuarioCamposEntidadCajaMasterEntidad object</param>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMasterEntidad which data should be fetched into this UsuarioCamposEntidadCajaMasterEntidad object</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal identidad As Int32, ByVal idusuarioCamposEntidadCajaMaster As Int32) As Boolean
			Return FetchUsingPK(identidad, idusuarioCamposEntidadCajaMaster, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="identidad">PK value for UsuarioCamposEntidadCajaMasterEntidad which data should be fetched into this UsuarioCamposEntidadCajaMasterEntidad object</param>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMasterEntidad which data should be fetched into this UsuarioCamposEntidadCajaMasterEntidad object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal identidad As Int32, ByVal idusuarioCamposEntidadCajaMaster As Int32, prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(identidad, idusuarioCamposEntidadCajaMaster, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="identidad">PK value for UsuarioCamposEntidadCajaMasterEntidad which data should be fetched into this UsuarioCamposEntidadCajaMasterEntidad object</param>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMasterEntidad which data should be fetched into this UsuarioCamposEntidadCajaMasterEntidad object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal identidad As Int32, ByVal idusuarioCamposEntidadCajaMaster As Int32, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			Return Fetch(identidad, idusuarioCamposEntidadCajaMaster, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="identidad">PK value for UsuarioCamposEntidadCajaMasterEntidad which data should be fetched into this UsuarioCamposEntidadCajaMasterEntidad object</param>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMasterEntidad which data should be fetched into this UsuarioCamposEntidadCajaMasterEntidad object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful.</param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal identidad As Int32, ByVal idusuarioCamposEntidadCajaMaster As Int32, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(identidad, idusuarioCamposEntidadCajaMaster, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches the Entity from the persistent storage. Refetch is used to re-load an Entity which is marked "Out-of-sync", due to a save action.</summary>
		''' <returns>true if Refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' Uses the key values currently in the fields, so a key changed in memory makes this
			' load a different row.
			Return Fetch(Me.Identidad, Me.IdusuarioCamposEntidadCajaMaster, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Returns true if the original value for the field with the fieldIndex passed in, read from the persistent storage was NULL, false otherwise.</summary>
		''' <param name="fieldIndex">FieldIndex of the field to test if that field was NULL in the persistent storage</param>
		''' <returns>true if the field with the passed in index was NULL in the persistent storage, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(fieldIndex As UsuarioCamposEntidadCajaMasterEntidadFieldIndex) As Boolean
			' Looks at the field's IsNull value, meaning the value read from storage, not the
			' current in-memory value.
			Return CType(MyBase.Fields(CInt(fieldIndex)), IEntityFieldCore).IsNull
		End Function

		''' <summary>Returns true if the current value for the field with the fieldIndex passed in represents null/not defined, false otherwise.</summary>
		''' <param name="fieldIndex">FieldIndex of the field to test if its currentvalue is null/undefined</param>
		''' <returns>true if the field's value isn't defined yet, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(fieldIndex As UsuarioCamposEntidadCajaMasterEntidadFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
		''' <returns>A list of all the EntityRelation objects the type of this instance has. Hierarchy relations are excluded.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New UsuarioCamposEntidadCajaMasterEntidadRelations().GetAllRelations()
		End Function

		''' <summary>
		''' Retrieves the related entity using a relation, where the entity is at the 'One' side of the relation.
		''' </summary>
		''' <returns>A fetched entity of type 'EntidadEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleEntidad() As EntidadEntity
            Return Me.GetSingleEntidad(False)
        End Function

		''' <summary> Retrieves the related entity using a relation, where the entity is at the 'One' side of the relation. </summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'EntidadEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleEntidad(ByVal forceFetch As Boolean) As EntidadEntity
            ' Loading runs only when the relation is not yet loaded, or when a refetch is forced
            ' or always wanted. It never runs while serializing, deserializing or in design mode,
            ' so those passes see only what is already in memory and never reach the database.
            If ((Not _alreadyFetchedEntidad) Or forceFetch Or _alwaysFetchEntidad) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
                Dim doFetchOnContext As Boolean
                Dim newEntity As EntidadEntity
                Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(UsuarioCamposEntidadCajaMasterEntidadEntity.Relations.EntidadEntityUsingIdentidad)
                newEntity = New EntidadEntity()
                ' The new instance joins this entity's transaction before its fetch, so the read
                ' runs on the same connection and sees rows this transaction has not yet
                ' committed.
                If (MyBase.ParticipatesInTransaction) Then
                    MyBase.Transaction.Add(newEntity)
                End If
                doFetchOnContext = false
                If(performLazyLoading) Then 
                    ' The lookup uses the current Identidad value, so it follows any in-memory
                    ' change to the key rather than the value originally read.
                    doFetchOnContext = newEntity.FetchUsingPK(Me.Identidad)
                End If
                If (doFetchOnContext) Then
                    ' With an active context, the instance already held by the context for the
                    ' same row is used instead, so one row maps to one object across the graph.
                    If (MyBase.ActiveContext IsNot Nothing) Then
                        newEntity = CType(MyBase.ActiveContext.Get(newEntity), EntidadEntity)
                    End If
                    Me.Entidad = newEntity
                ElseIf _entidadReturnsNewIfNotFound Then
                    ' When no fetch was tried, an empty instance is assigned only if nothing is
                    ' linked yet, so an entity that was set in memory is not replaced by a blank
                    ' one.
                    If performLazyLoading OrElse (Not performLazyLoading AndAlso _entidad Is Nothing) Then
                        Me.Entidad = newEntity
                    End If
                Else
                    ' Reached only when ReturnsNewIfNotFound is False and the fetch did not
                    ' succeed; the getter then returns Nothing.
                    Me.Entidad = Nothing
                End If
                ' A failed or skipped fetch leaves the flag False, so the next read tries the
                ' database again instead of caching the miss.
                _alreadyFetchedEntidad = doFetchOnContext
                ' The unused instance leaves the transaction again, so a later commit or rollback
                ' does not act on an object that holds no row.
                If (MyBase.ParticipatesInTransaction AndAlso Not doFetchOnContext) Then
                    MyBase.Transaction.Remove(newEntity)
                End If
            End If
            Return _entidad
        End Function

		''' <summary>
		''' Retrieves the related entity using a relation, where the entity is at the 'One' side of the relation.
		''' </summary>
		''' <returns>A fetched entity of type 'UsuarioCamposEntidadCajaMasterEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleUsuarioCamposEntidadCajaMaster() As UsuarioCamposEntidadCajaMasterEntity
            Return Me.GetSingleUsuarioCamposEntidadCajaMaster(False)
        End Function

		''' <summary> Retrieves the related entity using a relation, where the entity is at the 'One' side of the relation. </summary>
		''' <param name="forceFetch">if set to true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'UsuarioCamposEntidadCajaMasterEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleUsuarioCamposEntidadCajaMaster(ByVal forceFetch As Boolean) As UsuarioCamposEntidadCajaMasterEntity
            ' Same rules as GetSingleEntidad: loading happens only when the relation is not loaded
            ' yet or a refetch is forced or always wanted, and never during serialization,
            ' deserialization or design mode.
            If ((Not _alreadyFetchedUsuarioCamposEntidadCajaMaster) Or forceFetch Or _alwaysFetchUsuarioCamposEntidadCajaMaster) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
                Dim doFetchOnContext As Boolean
                Dim newEntity As UsuarioCamposEntidadCajaMasterEntity
                Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(UsuarioCamposEntidadCajaMasterEntidadEntity.Relations.UsuarioCamposEntidadCajaMasterEntityUsingIdusuarioCamposEntidadCajaMaster)
                newEntity = New UsuarioCamposEntidadCajaMasterEntity()
                ' The new instance joins this entity's transaction before its fetch, so the read
                ' takes part in the same transaction.
                If (MyBase.ParticipatesInTransaction) Then
                    MyBase.Transaction.Add(newEntity)
                End If
                doFetchOnContext = false
                If(performLazyLoading) Then 
                    doFetchOnContext = newEntity.FetchUsingPK(Me.IdusuarioCamposEntidadCajaMaster)
                End If
                If (doFetchOnContext) Then
                    If (MyBase.ActiveContext IsNot Nothing) Then
                        newEntity = CType(MyBase.ActiveContext.Get(newEntity), UsuarioCamposEntidadCajaMasterEntity)
                    End If
                    Me.UsuarioCamposEntidadCajaMaster = newEntity
                ElseIf _usuarioCamposEntidadCajaMasterReturnsNewIfNotFound Then
                    ' An empty instance replaces the current link only after a real lookup found
                    ' no row, or when nothing is linked at all.
                    If performLazyLoading OrElse (Not performLazyLoading AndAlso _usuarioCamposEntidadCajaMaster Is Nothing) Then
                        Me.UsuarioCamposEntidadCajaMaster = newEntity
                    End If
                Else
                    Me.UsuarioCamposEntidadCajaMaster = Nothing
                End If
                ' The flag is only True after a successful fetch, so a missing row is looked up
                ' again on the next read.
                _alreadyFetchedUsuarioCamposEntidadCajaMaster = doFetchOnContext
                ' Removes the instance from the transaction when it holds no fetched row.
                If (MyBase.ParticipatesInTransaction AndAlso Not doFetchOnContext) Then
                    MyBase.Transaction.Remove(newEntity)
                End If
            End If
            Return _usuarioCamposEntidadCajaMaster
        End Function


		''' <summary>
        ''' Adds the internals to the active context, so recursive fetches can use the fetches done in the context this object was fetched in.
		''' </summary>
		Protected Overrides Sub AddInternalsToContext()
            If (Not _entidad Is Nothing) Then
                ' Passing the context on to the linked entities lets their own lazy loads reuse
                ' instances already fetched in the same context.
                _entidad.ActiveContext = Me.ActiveContext
            End If
            If (Not _usuarioCamposEntidadCajaMaster Is Nothing) Then
                _usuarioCamposEntidadCajaMaster.ActiveContext = Me.ActiveContext
            End If
        End Sub

		''' <summary>
		''' Inserts the entity into the persistent storage.</summary>
		''' <exception cref="System.Data.SqlClient.SqlException">An exception is thrown if a problem with the persistent storage is encountered</exception>
		''' <returns>true if successful, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean 
			Dim dao As UsuarioCamposEntidadCajaMasterEntidadDAO = DirectCast(CreateDAOInstance, UsuarioCamposEntidadCajaMasterEntidadDAO)
			' The insert runs in this entity's transaction when there is one, so it commits or
			' rolls back together with the other saves in it.
			Return dao.AddNew(Fields, MyBase.Transaction)
		End Function

		''' <summary>
		''' Updates the entity in the persistent storage.
		''' </summary>
		''' <exception cref="System.Data.SqlClient.SqlException">An exception is thrown if a problem with the persistent storage is encountered</exception>
		''' <returns>true if successful, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As UsuarioCamposEntidadCajaMasterEntidadDAO = DirectCast(CreateDAOInstance, UsuarioCamposEntidadCajaMasterEntidadDAO)
			' Writes the current fields through this entity's transaction.
			Return dao.UpdateExisting(Fields, MyBase.Transaction)
		End Function

		''' <summary>
		''' Updates a single entity in persistent storage directly using a predicate.</summary>
		''' <param name="updateRestriction">Predicate to narrow down which entity or entities will be matched for the UPDATE.</param>
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			Dim dao As UsuarioCamposEntidadCajaMasterEntidadDAO = DirectCast(CreateDAOInstance, UsuarioCamposEntidadCajaMasterEntidadDAO)
			' The extra predicate narrows the UPDATE; whether a row matched is reported through
			' the returned Boolean.
			Return dao.UpdateExisting(Fields, MyBase.Transaction, updateRestriction)
		End Function

		''' <summary>
		''' Inits this entity with default values, with an empty field collection and prepares the entity for use.
		''' </summary>
        Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
            ' In this empty path the fields are created before the members are reset, and IsNew is
            ' True because no row has been read.
            Me.OnInitializing()
            Me.Fields = Me.CreateFields()
            Me.IsNew = True
            Me.Validator = validatorToUse
            Me.InitClassMembers()
            Me.OnInitialized()
        End Sub
			
		''' <summary>
		''' Creates an empty field collection for this entity with the right amount of fields and the right fields in the right order.
		''' </summary>
        Protected Overridable Function CreateFields() As IEntityFields
            ' The order of the created fields fixes the indexes used by Fetch for the two key
            ' values.
            Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioCamposEntidadCajaMasterEntidadEntity)
        End Function   
		''' <summary>
		''' Creates a new Transaction object
		''' </summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns></returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>
		''' Creates a new TypeDefaultValue object
		''' </summary>
		''' <returns></returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New CysaTo.HelperClasses.TypeDefaultValue()
		End Function
	
		''' <summary>
		''' Gets all related data objects, stored by name.
		''' </summary>
		''' <returns></returns>
        Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
            Dim toReturn As New Dictionary(Of String, Object)()
            ' Both keys are always present; a value is Nothing when that relation is not linked.
            toReturn.Add("Entidad", _entidad)
            toReturn.Add("UsuarioCamposEntidadCajaMaster", _usuarioCamposEntidadCajaMaster)
            Return toReturn
        End Function

		''' <summary>
		''' Inits this entity and fetches the data for the given primary key values.
		''' </summary>
		Protected Overridable Sub InitClassFetch(ByVal identidad As Int32, ByVal idusuarioCamposEntidadCajaMaster As Int32, ByVal validator As IValidator, prefetchPathToUse As IPrefetchPath)
			Me.OnInitializing()
			Me.Validator = validator
            Me.InitClassMembers()
            Me.Fields = Me.CreateFields()
            ' Members and fields must both exist before the fetch, because the fetch writes the
            ' key into the fields and may fill related members through the prefetch path.
            Dim wasSuccesful As Boolean = Me.Fetch(identidad, idusuarioCamposEntidadCajaMaster, prefetchPathToUse, Nothing, Nothing)
            ' When no row exists for the key, the entity stays new, and a later save is treated as
            ' an insert with the key values given here.
            Me.IsNew = Not(wasSuccesful)
            Me.OnInitialized()
		end Sub
	
		''' <summary>
		''' Initializes the class members
		''' </summary>
		Private  Sub InitClassMembers()
			' The links start empty and unloaded, so the first read of either property triggers a
			' lazy load.
			Me._entidad = CType(Nothing, EntidadEntity)
			' Defaults to True, so the getters return a blank entity instead of Nothing when the
			' row is missing.
			Me._entidadReturnsNewIfNotFound =  true 
			Me._alwaysFetchEntidad = False
            Me._alreadyFetchedEntidad = False
			Me._usuarioCamposEntidadCajaMaster = CType(Nothing, UsuarioCamposEntidadCajaMasterEntity)
			Me._usuarioCamposEntidadCajaMasterReturnsNewIfNotFound =  true 
			Me._alwaysFetchUsuarioCamposEntidadCajaMaster = False
            Me._alreadyFetchedUsuarioCamposEntidadCajaMaster = False

			' Runs after the defaults are set, so injected values are not overwritten by them.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

		''' <summary> Sets up the custom properties hashtables. </summary> 
        Private Shared Sub SetupCustomPropertyHashtables()
            ' Runs once per type from the static constructor. The type-level dictionary stays
            ' empty, and each field gets its own empty dictionary.
            _customProperties = New Dictionary(Of String, String)()
            _fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
            Dim fieldHashtable As Dictionary(Of String, String) = Nothing

            fieldHashtable = New Dictionary(Of String, String)()
            ' The keys must match the property names exactly, since lookups into this dictionary
            ' go by field name.
            _fieldsCustomProperties.Add("Identidad", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("IdusuarioCamposEntidadCajaMaster", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("ValorUsuarioCamposEntidadCajaMasterEntidad", fieldHashtable)
        End Sub 

		''' <summary> Removes the sync logic for member _entidad</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
        Private Sub DesetupSyncEntidad(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
            Me.PerformDesetupSyncRelatedEntity(_entidad, new PropertyChangedEventHandler( AddressOf OnEntidadPropertyChanged), "Entidad", UsuarioCamposEntidadCajaMasterEntidadEntity.Relations.EntidadEntityUsingIdentidad, True, signalRelatedEntity, "UsuarioCamposEntidadCajaMasterEntidad", resetFKFields, new Integer() { CInt(UsuarioCamposEntidadCajaMasterEntidadFieldIndex.Identidad)} )
            Me._entidad = nothing
        End Sub

		''' <summary>	Syncs the sync logic for member _entidad</summary>
        ''' <param name="relatedEntity">Related entity to sync the related entity to</param>
        Private Sub SetupSyncEntidad(ByVal relatedEntity As IEntity)
            ' A check on reference, not on value: assigning the same instance again leaves its
            ' event wiring and the FK fields as they are.
            If Not _entidad Is relatedEntity Then
                ' The old entity is told it lost this one, and the FK field is cleared before the
                ' new link is set up, so the two links are never both active.
                DesetupSyncEntidad(true, True)
                _entidad = CType(relatedEntity, EntidadEntity)
                ' The current fetched flag is passed on, so the setup knows whether the related
                ' entity came from the database.
                Me.PerformSetupSyncRelatedEntity( _entidad, new PropertyChangedEventHandler( AddressOf OnEntidadPropertyChanged ), "Entidad", UsuarioCamposEntidadCajaMasterEntidadEntity.Relations.EntidadEntityUsingIdentidad, True, _alreadyFetchedEntidad, New String() { } )
            End If
        End Sub

		''' <summary>Handles property changed events of related entity and cascades the events to the listers pointing at this entity.</summary>
		''' <param name="sender">Sender of the event</param>
		''' <param name="e">EventArgs instance</param>
        Private Sub OnEntidadPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
            Dim propertyName As String = e.PropertyName
        End Sub
	
		''' <summary> Removes the sync logic for member _usuarioCamposEntidadCajaMaster</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
        Private Sub DesetupSyncUsuarioCamposEntidadCajaMaster(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
            Me.PerformDesetupSyncRelatedEntity(_usuarioCamposEntidadCajaMaster, new PropertyChangedEventHandler( AddressOf OnUsuarioCamposEntidadCajaMasterPropertyChanged), "UsuarioCamposEntidadCajaMaster", UsuarioCamposEntidadCajaMasterEntidadEntity.Relations.UsuarioCamposEntidadCajaMasterEntityUsingIdusuarioCamposEntidadCajaMaster, True, signalRelatedEntity, "UsuarioCamposEntidadCajaMasterEntidad", resetFKFields, new Integer() { CInt(UsuarioCamposEntidadCajaMasterEntidadFieldIndex.IdusuarioCamposEntidadCajaMaster)} )
            Me._usuarioCamposEntidadCajaMaster = nothing
        End Sub

        ''' <summary>	Syncs the sync logic for member _usuarioCamposEntidadCajaMaster</summary>
        ''' <param name="relatedEntity">Related entity to sync the related entity to</param>
        Private Sub SetupSyncUsuarioCamposEntidadCajaMaster(ByVal relatedEntity As IEntity)
            ' Reassigning the same instance is a no-op, which avoids tearing down and rebuilding
            ' the same sync.
            If Not _usuarioCamposEntidadCajaMaster Is relatedEntity Then
                ' Unlinks the previous related entity, signalling it and clearing the FK field,
                ' before the new one is stored.
                DesetupSyncUsuarioCamposEntidadCajaMaster(true, True)
                _usuarioCamposEntidadCajaMaster = CType(relatedEntity, UsuarioCamposEntidadCajaMasterEntity)
                Me.PerformSetupSyncRelatedEntity( _usuarioCamposEntidadCajaMaster, new PropertyChangedEventHandler( AddressOf OnUsuarioCamposEntidadCajaMasterPropertyChanged ), "UsuarioCamposEntidadCajaMaster", UsuarioCamposEntidadCajaMasterEntidadEntity.Relations.UsuarioCamposEntidadCajaMasterEntityUsingIdusuarioCamposEntidadCajaMaster, True, _alreadyFetchedUsuarioCamposEntidadCajaMaster, New String() { } )
            End If
        End Sub

		''' <summary>Handles property changed events of related entity and cascades the events to the listers pointing at this entity.</summary>
		''' <param name="sender">Sender of the event</param>
		''' <param name="e">EventArgs instance</param>
        Private Sub OnUsuarioCamposEntidadCajaMasterPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
            Dim propertyName As String = e.PropertyName
        End Sub


		''' <summary>
		''' Private Fetch method, used for fetching the entity from the persistent storage
		''' </summary>
		''' <param name="identidadValue">PK value for UsuarioCamposEntidadCajaMasterEntidad which data should be fetched into this UsuarioCamposEntidadCajaMasterEntidad object</param>
		''' <param name="idusuarioCamposEntidadCajaMasterValue">PK value for UsuarioCamposEntidadCajaMasterEntidad which data should be fetched into this UsuarioCamposEntidadCajaMasterEntidad object</param>
		''' <returns>true if succeeded</returns>
		''' <exception cref="System.Data.SqlClient.SqlException">When something goes wrong within the database.</exception>
		Private Function Fetch(ByVal identidadValue As Int32, ByVal idusuarioCamposEntidadCajaMasterValue As Int32, prefetchPathToUse As IPrefetchPath, contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
                OnFetch()
                Dim dao As IDao = CreateDAOInstance()
				' The two key values go into Fields(0) and Fields(1) in this order, which must
				' match the field order CreateFields builds. The forced write sets them without
				' the change tracking and validation of a normal assignment.
				CType(Me.Fields(0), IEntityFieldCore).ForcedCurrentValueWrite(identidadValue)
				CType(Me.Fields(1), IEntityFieldCore).ForcedCurrentValueWrite(idusuarioCamposEntidadCajaMasterValue)
                dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
                ' Success is judged only by the field state. When no row matches, the method
                ' returns False rather than throwing, and the key values just written stay in the
                ' fields.
                Return (Me.Fields.State = EntityState.Fetched)
			Finally
				' In the Finally block, OnFetchComplete runs even when the database call throws,
				' so OnFetch and OnFetchComplete always come in pairs.
				OnFetchComplete()
			End Try
		End Function
	
		''' <summary>
		''' Creates a new instance of the DAO class for this entity
		''' </summary>
		''' <returns></returns>
        Protected Overrides Function CreateDAOInstance() As IDao
            Return DAOFactory.CreateUsuarioCamposEntidadCajaMasterEntidadDAO()
        End Function

		''' <summary>
		''' Creates a new instance of the factory related to this entity
		''' </summary>
		''' <returns></returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory 
			Return New UsuarioCamposEntidadCajaMasterEntidadEntityFactory() 
		End Function
		#Region "Class Property Declarations"
        ''' <summary>Returns a new UsuarioCamposEntidadCajaMasterEntidadRelations object with the relations of this entity.</summary>
		Public Shared ReadOnly Property Relations() As UsuarioCamposEntidadCajaMasterEntidadRelations
			Get	
				' A new relations object is built on every call, so callers may change the
				' returned instance without affecting others.
				Return New UsuarioCamposEntidadCajaMasterEntidadRelations()
			End Get
		End Property

		''' <summary>Returns the custom properties hashtable for this entity, which contains custom properties specified in the project file.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get	
				Return _customProperties
			End Get
		End Property

		''' <summary> PrefetchPath Creator for EntidadEntity</summary>
		''' <returns>Filled IPrefetchPathElement Implementation object</returns>
		Public Shared ReadOnly Property PrefetchPathEntidad() As IPrefetchPathElement
			Get
                ' The "Entidad" case of GetRelationsForField must stay, because this indexes the
                ' first relation it returns. The 40 matches LLBLGenProEntityTypeValue.
                Return New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), CType(UsuarioCamposEntidadCajaMasterEntidadEntity.GetRelationsForField("Entidad")(0), IEntityRelation), 40, 19, 0, Nothing, Nothing, Nothing, "Entidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary> PrefetchPath Creator for UsuarioCamposEntidadCajaMasterEntity</summary>
		''' <returns>Filled IPrefetchPathElement Implementation object</returns>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEntidadCajaMaster() As IPrefetchPathElement
			Get
                ' Relies on the "UsuarioCamposEntidadCajaMaster" case of GetRelationsForField
                ' returning at least one relation.
                Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection(), CType(UsuarioCamposEntidadCajaMasterEntidadEntity.GetRelationsForField("UsuarioCamposEntidadCajaMaster")(0), IEntityRelation), 40, 39, 0, Nothing, Nothing, Nothing, "UsuarioCamposEntidadCajaMaster", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property


		''' <summary>Gets the name of the entity this object represents as known to the LLBLGen Pro runtime.</summary>
		<System.Xml.Serialization.XmlIgnoreAttribute, System.ComponentModel.BrowsableAttribute(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get	
				Return "UsuarioCamposEntidadCajaMasterEntidadEntity"
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute, System.ComponentModel.BrowsableAttribute(false)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get	
				' Returns the shared dictionary, so every instance of this type sees the same
				' contents.
				Return UsuarioCamposEntidadCajaMasterEntidadEntity.CustomProperties
			End Get
		End Property

		''' <summary>Returns the custom fields hashtable for this entity, which contains custom property language specifications specified in the project file.</summary>		
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get	
				Return _fieldsCustomProperties
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute, System.ComponentModel.BrowsableAttribute(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get	
				Return UsuarioCamposEntidadCajaMasterEntidadEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary>The Identidad property of the Entity UsuarioCamposEntidadCajaMasterEntidad<br/><br/></summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEntidadCajaMasterEntidad"."IDENTIDAD".<br/>Table field type characteristics (type, precision, scale, length): Integer, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, true, false</remarks>
		Public Overridable Property Identidad() As Int32
			Get
                ' The value is read through the entity's field collection; the column is a
                ' non-nullable integer and part of the two-part key.
                Return CType(GetValue(UsuarioCamposEntidadCajaMasterEntidadFieldIndex.Identidad, true), Int32)
			End Get
			Set
                SetValue(UsuarioCamposEntidadCajaMasterEntidadFieldIndex.Identidad, value, True)
			End Set
		End Property

		''' <summary>The IdusuarioCamposEntidadCajaMaster property of the Entity UsuarioCamposEntidadCajaMasterEntidad<br/><br/></summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEntidadCajaMasterEntidad"."IDUSUARIO_CAMPOS_ENTIDAD_CAJA_MASTER".<br/>Table field type characteristics (type, precision, scale, length): Integer, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, true, false</remarks>
		Public Overridable Property IdusuarioCamposEntidadCajaMaster() As Int32
			Get
                Return CType(GetValue(UsuarioCamposEntidadCajaMasterEntidadFieldIndex.IdusuarioCamposEntidadCajaMaster, true), Int32)
			End Get
			Set
                SetValue(UsuarioCamposEntidadCajaMasterEntidadFieldIndex.IdusuarioCamposEntidadCajaMaster, value, True)
			End Set
		End Property

		''' <summary>The ValorUsuarioCamposEntidadCajaMasterEntidad property of the Entity UsuarioCamposEntidadCajaMasterEntidad<br/><br/></summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEntidadCajaMasterEntidad"."VALOR_USUARIO_CAMPOS_ENTIDAD_CAJA_MASTER_ENTIDAD".<br/>Table field type characteristics (type, precision, scale, length): VarChar, 0, 0, 1000.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property ValorUsuarioCamposEntidadCajaMasterEntidad() As String
			Get
                ' Maps a non-nullable VarChar column of at most 1000 characters.
                Return CType(GetValue(UsuarioCamposEntidadCajaMasterEntidadFieldIndex.ValorUsuarioCamposEntidadCajaMasterEntidad, true), String)
			End Get
			Set
                SetValue(UsuarioCamposEntidadCajaMasterEntidadFieldIndex.ValorUsuarioCamposEntidadCajaMasterEntidad, value, True)
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'EntidadEntity' which has to be set using a fetch action earlier. If no related entity is set for this property, Nothing is returned.<br/><br/></summary>
		<System.ComponentModel.Browsable(false)> _
		Public Overridable Property Entidad() As EntidadEntity
			Get
                Return Me.GetSingleEntidad(False)
            End Get
            Set
                ' During deserialization the link is set up directly, without calling back into
                ' the related entity, whose state may not yet be complete.
                If MyBase.IsDeserializing Then
                    SetupSyncEntidad(value)
                ElseIf value Is Nothing Then
                    If Not _entidad Is Nothing Then
                        _entidad.UnsetRelatedEntity(Me, "UsuarioCamposEntidadCajaMasterEntidad")
                    End If
                Else
                    ' A new link is made by asking the related entity to bind this one under the
                    ' relation name "UsuarioCamposEntidadCajaMasterEntidad"; the same instance is
                    ' not bound twice.
                    If _entidad IsNot value Then
                        CType(value, IEntity).SetRelatedEntity(Me, "UsuarioCamposEntidadCajaMasterEntidad")
                    End If
				End If
			End Set
        End Property

		''' <summary>Gets or sets a value indicating whether the property Entidad should always be refetched when the property is accessed.</summary>
		<System.ComponentModel.Browsable(false)> _
		Public Property AlwaysFetchEntidad() As Boolean
			Get
				Return _alwaysFetchEntidad
			End Get
			Set 
				_alwaysFetchEntidad = value
			End Set
		End Property

        ''' <summary>Gets or sets a value indicating whether the property Entidad was initialized with an entity or not. Can be used to verify whether it is necessary to refetch the entity.</summary>
		<System.ComponentModel.Browsable(false)> _
		Public Property AlreadyFetchedEntidad() As Boolean
			Get
                Return _alreadyFetchedEntidad
			End Get
			Set
                ' Turning the flag from True to False also drops the cached entity, so the next
                ' read must load it again.
                If _alreadyFetchedEntidad AndAlso Not value Then
                    DesetupSyncEntidad(True, False)
                End If
                _alreadyFetchedEntidad = value
			End Set
        End Property


        ''' <summary>Gets or sets a value indicating whether the Entidad property returns a new empty entity when the property value is Null. When set to false, will return Nothing when no related entity is available, otherwise returns a new empty instance. Default value: true</summary>
        <System.ComponentModel.Browsable(false)>
        Public Property EntidadReturnsNewIfNotFound() As Boolean
            Get
                Return _entidadReturnsNewIfNotFound
            End Get
            Set
                _entidadReturnsNewIfNotFound = value
            End Set
        End Property

		''' <summary>Gets / sets related entity of type 'UsuarioCamposEntidadCajaMasterEntity' which has to be set using a fetch action earlier. If no related entity is set for this property, Nothing is returned.<br/><br/></summary>
		<System.ComponentModel.Browsable(false)> _
		Public Overridable Property UsuarioCamposEntidadCajaMaster() As UsuarioCamposEntidadCajaMasterEntity
			Get
                Return Me.GetSingleUsuarioCamposEntidadCajaMaster(False)
            End Get
            Set
                ' During deserialization the link is set up directly instead of through the
                ' related entity.
                If MyBase.IsDeserializing Then
                    SetupSyncUsuarioCamposEntidadCajaMaster(value)
                ElseIf value Is Nothing Then
                    If Not _usuarioCamposEntidadCajaMaster Is Nothing Then
                        _usuarioCamposEntidadCajaMaster.UnsetRelatedEntity(Me, "UsuarioCamposEntidadCajaMasterEntidad")
                    End If
                Else
                    ' Binding goes through the related entity, and only when the instance differs
                    ' from the one already linked.
                    If _usuarioCamposEntidadCajaMaster IsNot value Then
                        CType(value, IEntity).SetRelatedEntity(Me, "UsuarioCamposEntidadCajaMasterEntidad")
                    End If
				End If
			End Set
        End Property

		''' <summary>Gets or sets a value indicating whether the property UsuarioCamposEntidadCajaMaster should always be refetched when the property is accessed.</summary>
		<System.ComponentModel.Browsable(false)> _
		Public Property AlwaysFetchUsuarioCamposEntidadCajaMaster() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposEntidadCajaMaster
			End Get
			Set 
				_alwaysFetchUsuarioCamposEntidadCajaMaster = value
			End Set
		End Property

        ''' <summary>Gets or sets a value indicating whether the property UsuarioCamposEntidadCajaMaster was initialized with an entity or not. Can be used to verify whether it is necessary to refetch the entity.</summary>
		<System.ComponentModel.Browsable(false)> _
		Public Property AlreadyFetchedUsuarioCamposEntidadCajaMaster() As Boolean
			Get
                Return _alreadyFetchedUsuarioCamposEntidadCajaMaster
			End Get
			Set
                ' Clearing the flag also clears the cached entity, so the next read goes back to
                ' the database.
                If _alreadyFetchedUsuarioCamposEntidadCajaMaster AndAlso Not value Then
                    DesetupSyncUsuarioCamposEntidadCajaMaster(True, False)
                End If
                _alreadyFetchedUsuarioCamposEntidadCajaMaster = value
			End Set
        End Property


        ''' <summary>Gets or sets a value indicating whether the UsuarioCamposEntidadCajaMaster property returns a new empty entity when the property value is Null. When set to false, will return Nothing when no related entity is available, otherwise returns a new empty instance. Default value: true</summary>
        <System.ComponentModel.Browsable(false)>
        Public Property UsuarioCamposEntidadCajaMasterReturnsNewIfNotFound() As Boolean
            Get
                Return _usuarioCamposEntidadCajaMasterReturnsNewIfNotFound
            End Get
            Set
                _usuarioCamposEntidadCajaMasterReturnsNewIfNotFound = value
            End Set
        End Property


		<System.Xml.Serialization.XmlIgnoreAttribute, System.ComponentModel.BrowsableAttribute(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute, System.ComponentModel.BrowsableAttribute(false)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return false
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute, System.ComponentModel.BrowsableAttribute(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' Type code of this entity, the same 40 passed to both prefetch path elements.
				Return 40
			End Get
		End Property


#End Region	

		''' <summary>Contains the names of the related-entity properties of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must match the names used in the Select Case blocks of
			''' SetRelatedEntityProperty, SetRelatedEntity and UnsetRelatedEntity.
			''' </summary>
			Public Shared ReadOnly Entidad As String = "Entidad"
			Public Shared ReadOnly UsuarioCamposEntidadCajaMaster As String = "UsuarioCamposEntidadCajaMaster"

			''' <summary>
			''' A private constructor, so the class only serves as a holder of constants.
			''' </summary>
			Private Sub New()
			End Sub
		End Class
	End Class
End Namespace
