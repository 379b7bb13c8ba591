Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
    ''' <summary>Entity class which represents the entity 'ConceptoApunteTipo'.<br/><br/></summary>
    <Serializable()> _
    Public Class ConceptoApunteTipoEntity
        Inherits CommonEntityBase

#Region "Class Member Declarations"
        ''' <summary>
        ''' For each relation: alwaysFetch forces a query on every get, alreadyFetched suppresses
        ''' repeat queries, and ReturnsNewIfNotFound picks an empty entity over Nothing on a miss.
        ''' </summary>
        Private WithEvents _apunteTipo As ApunteTipoEntity
        Private _alwaysFetchApunteTipo, _alreadyFetchedApunteTipo, _apunteTipoReturnsNewIfNotFound As Boolean
        Private WithEvents _concepto As ConceptoEntity
        Private _alwaysFetchConcepto, _alreadyFetchedConcepto, _conceptoReturnsNewIfNotFound As Boolean
        Shared _customProperties As Dictionary(Of String, String)
        Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

        ''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
        Shared Sub New()
            ' Runs once per type, before the first instance is built, so the shared dictionaries
            ' exist before any property reads them.
            SetupCustomPropertyHashtables()
        End Sub

        ''' <summary>CTor</summary>
        Public Sub New()
            Me.InitClassEmpty(Nothing)
        End Sub

        ''' <summary>CTor</summary>
        ''' <param name="idconcepto">PK value for ConceptoApunteTipo which data should be fetched into this ConceptoApunteTipo object</param>
        ''' <param name="idapunteTipo">PK value for ConceptoApunteTipo which data should be fetched into this ConceptoApunteTipo object</param>
        Public Sub New(ByVal idconcepto As System.Int32, ByVal idapunteTipo As System.Int32)
            Me.InitClassFetch(idconcepto, idapunteTipo, Nothing, Nothing)
        End Sub

        ''' <summary>CTor</summary>
        ''' <param name="idconcepto">PK value for ConceptoApunteTipo which data should be fetched into this ConceptoApunteTipo object</param>
        ''' <param name="idapunteTipo">PK value for ConceptoApunteTipo which data should be fetched into this ConceptoApunteTipo object</param>
        ''' <param name="prefetchPathToUse">Prefetch path to use, overruling the path on the datasource or stored in the dto.</param>
        Public Sub New(ByVal idconcepto As System.Int32, ByVal idapunteTipo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath)
            Me.InitClassFetch(idconcepto, idapunteTipo, Nothing, prefetchPathToUse)
        End Sub

        ''' <summary>CTor</summary>
        ''' <param name="idconcepto">PK value for ConceptoApunteTipo which data should be fetched into this ConceptoApunteTipo object</param>
        ''' <param name="idapunteTipo">PK value for ConceptoApunteTipo which data should be fetched into this ConceptoApunteTipo object</param>
        ''' <param name="validator">The custom validator object for this ConceptoApunteTipoEntity</param>
        Public Sub New(ByVal idconcepto As System.Int32, ByVal idapunteTipo As System.Int32, ByVal validator As IValidator)
            Me.InitClassFetch(idconcepto, idapunteTipo, validator, Nothing)
        End Sub

        ''' <summary>Protected CTor for deserialization</summary>
        ''' <param name="info"></param>
        ''' <param name="context"></param>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            ' Key names must match the ones written in GetObjectData. A renamed key on one side
            ' makes GetValue or GetBoolean throw here.
            Me._apunteTipo = CType(info.GetValue("_apunteTipo", GetType(ApunteTipoEntity)), ApunteTipoEntity)
            If Not Me._apunteTipo Is Nothing Then
                ' The field is assigned directly rather than through the property, so the
                ' AfterSave handler is attached here for each restored related entity.
                AddHandler Me._apunteTipo.AfterSave, AddressOf OnEntityAfterSave
            End If
            Me._apunteTipoReturnsNewIfNotFound = info.GetBoolean("_apunteTipoReturnsNewIfNotFound")
            Me._alwaysFetchApunteTipo = info.GetBoolean("_alwaysFetchApunteTipo")
            Me._alreadyFetchedApunteTipo = info.GetBoolean("_alreadyFetchedApunteTipo")
            Me._concepto = CType(info.GetValue("_concepto", GetType(ConceptoEntity)), ConceptoEntity)
            If Not Me._concepto Is Nothing Then
                AddHandler Me._concepto.AfterSave, AddressOf OnEntityAfterSave
            End If
            Me._conceptoReturnsNewIfNotFound = info.GetBoolean("_conceptoReturnsNewIfNotFound")
            Me._alwaysFetchConcepto = info.GetBoolean("_alwaysFetchConcepto")
            Me._alreadyFetchedConcepto = info.GetBoolean("_alreadyFetchedConcepto")
            ' Runs last, once every member above has been restored.
            Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
        End Sub


#Region "IEntity Methods"
        ''' <summary>Performs the desync setup when a FK field component of the PK is set.</summary>
        ''' <param name="fieldIndex">Index of the field.</param>
        Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
            ' Field index 0 is Idconcepto and 1 is IdapunteTipo, as the pairs below show. A
            ' changed key unlinks the related entity without resetting the FK, so the value just
            ' set survives. Clearing the flag makes the next access load the entity for the new
            ' key.
            Select Case fieldIndex
                Case 0
                    Me.DesetupSyncConcepto(True, False)
                    Me._alreadyFetchedConcepto = False
                Case 1
                    Me.DesetupSyncApunteTipo(True, False)
                    Me._alreadyFetchedApunteTipo = False
                Case Else
                    MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
            End Select
        End Sub

        ''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
        ''' <returns>Inheritance info provider instance of the project this entity instance is located in.</returns>
        Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
            Return InheritanceInfoProviderSingleton.GetInstance()
        End Function

        ''' <summary>Post-Read Xml fixup code. Can't be put into OnDeserialization() because the event raising with binary serialization is broken. If it would work, we can move the code of this fixup to OnDeserialization().</summary>
        Protected Overrides Sub PostReadXmlFixups()
            ' After reading XML, a related entity counts as loaded exactly when it was present in
            ' the XML. Present ones are not queried again on first access, and absent ones are.
            Me._alreadyFetchedApunteTipo = (Not Me._apunteTipo Is Nothing)
            Me._alreadyFetchedConcepto = (Not Me._concepto Is Nothing)
        End Sub


        ''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
        ''' <returns>A list of the relations for the field, or an empty list in case the field has no related data.</returns>
        Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As System.String) As RelationCollection
            Return ConceptoApunteTipoEntity.GetRelationsForField(fieldName)
        End Function

        ''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on. This method is static for this entity type and will therefore return the same relations as an instance of this entity would.</summary>
        ''' <returns>A list of the relations for the field, or an empty list in case the field has no related data.</returns>
        Public Shared Function GetRelationsForField(ByVal fieldName As System.String) As RelationCollection
            Dim toReturn As RelationCollection = New RelationCollection()
            Select Case fieldName
                Case "ApunteTipo"
                    toReturn.Add(Relations.ApunteTipoEntityUsingIdapunteTipo)
                Case "Concepto"
                    toReturn.Add(Relations.ConceptoEntityUsingIdconcepto)
                ' An unknown field name returns an empty collection, not an error.
                Case Else
            End Select
            Return toReturn
        End Function

#End Region

#Region "Custom Property Hashtable Setup"
        ''' <summary>Initializes the hashtables for the entity type and entity field custom properties.</summary>
        Private Shared Sub SetupCustomPropertyHashtables()
            _customProperties = New Dictionary(Of String, String)()
            _fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

            Dim fieldHashtable As Dictionary(Of String, String) = Nothing
            fieldHashtable = New Dictionary(Of String, String)()
            ' Each field gets its own empty dictionary. The keys are field names and must match
            ' the property names.
            _fieldsCustomProperties.Add("Idconcepto", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("IdapunteTipo", fieldHashtable)
        End Sub
#End Region

#Region "ISerializable Methods"
        ''' <summary>Gets the objectdata of this instance and assigns this to the passed in serializationinfo instance. Used for binary serialization, and not for Xml serialization.</summary>
        ''' <param name="info"></param>
        ''' <param name="context"></param>
        <EditorBrowsableAttribute(EditorBrowsableState.Never)> _
        Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            Dim toSerialize As IEntity = Nothing
            Dim toSerializeCollection As IEntityCollection = Nothing
            toSerialize = Nothing
            toSerialize = Nothing
            toSerialize = Me._apunteTipo
            ' An entity marked for deletion serializes Nothing for its related entities, so the
            ' stream carries no graph for it. The flags are still written, keeping the key set
            ' complete for the deserialization constructor.
            If Me.MarkedForDeletion Then
                toSerialize = Nothing
            End If
            info.AddValue("_apunteTipo", toSerialize)
            info.AddValue("_apunteTipoReturnsNewIfNotFound", Me._apunteTipoReturnsNewIfNotFound)
            info.AddValue("_alwaysFetchApunteTipo", Me._alwaysFetchApunteTipo)
            info.AddValue("_alreadyFetchedApunteTipo", Me._alreadyFetchedApunteTipo)
            toSerialize = Nothing
            toSerialize = Me._concepto
            If Me.MarkedForDeletion Then
                toSerialize = Nothing
            End If
            info.AddValue("_concepto", toSerialize)
            info.AddValue("_conceptoReturnsNewIfNotFound", Me._conceptoReturnsNewIfNotFound)
            info.AddValue("_alwaysFetchConcepto", Me._alwaysFetchConcepto)
            info.AddValue("_alreadyFetchedConcepto", Me._alreadyFetchedConcepto)

            ' The base data is added after this class's keys. The deserialization constructor
            ' reads the same keys by name, so order does not matter to it but names do.
            MyBase.GetObjectData(info, context)
        End Sub

        ''' <summary>Sets the related entity property to the entity stored in the property identified by propertyName. Only one-to-one relations and many-to-one relations are considered.</summary>
        ''' <param name="propertyName">Name of the property where the related entity is stored in.</param>
        ''' <param name="entity">Entity to set as a related entity.</param>
        ''' <remarks>Used by prefetch path logic.</remarks>
        <EditorBrowsableAttribute(EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As System.String, ByVal entity As IEntity)
            Select Case propertyName
                Case "ApunteTipo"
                    ' The flag is set before the link so the prefetched entity is treated as
                    ' loaded. A later getter returns it without a new query.
                    Me._alreadyFetchedApunteTipo = True
                    Me.ApunteTipo = CType(entity, ApunteTipoEntity)
                Case "Concepto"
                    Me._alreadyFetchedConcepto = True
                    Me.Concepto = CType(entity, ConceptoEntity)
                Case Else
            End Select
        End Sub

        ''' <summary>Sets the related entity property to the entity passed. Only one-to-one relations and many-to-one relations are considered.</summary>
        ''' <param name="relatedEntity">Entity to set as a related entity.</param>
        ''' <param name="fieldName">Name of related property.</param>
        <EditorBrowsableAttribute(EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
            Select Case fieldName
                Case "ApunteTipo"
                    Me.SetupSyncApunteTipo(relatedEntity)
                Case "Concepto"
                    Me.SetupSyncConcepto(relatedEntity)
                Case Else
            End Select
        End Sub

        ''' <summary>Unsets the related entity property to the entity passed. Only one-to-one relations and many-to-one relations are considered.</summary>
        ''' <param name="relatedEntity">Entity to unset as a related entity.</param>
        ''' <param name="fieldName">Name of related property.</param>
        ''' <param name="signalRelatedEntityManyToOne">Set to true to signal to a many-to-one related entity to remove a reference to the current entity instance. This parameter is only true when UnsetRelatedEntity() is called from PerformDesetupSyncRelatedEntity of the other entity during a delete action. Should always be false in user code.</param>
        <EditorBrowsableAttribute(EditorBrowsableState.Never)> _
        Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
            Select Case fieldName
                Case "ApunteTipo"
                    ' Called from the related side, so it is not signalled back. The FK field is
                    ' reset.
                    Me.DesetupSyncApunteTipo(False, True)
                Case "Concepto"
                    Me.DesetupSyncConcepto(False, True)
                Case Else
            End Select
        End Sub

        ''' <summary>Gets a list of all entity objects this entity depends on (the related entities of its foreign keys).</summary>
        ''' <returns>List with IEntity objects this entity depends on, otherwise an empty list.</returns>
        Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
            Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
            ' Reads the fields, not the properties, so only entities already loaded are returned
            ' and no lazy fetch is triggered.
            If Not Me._apunteTipo Is Nothing Then
                toReturn.Add(Me._apunteTipo)
            End If
            If Not Me._concepto Is Nothing Then
                toReturn.Add(Me._concepto)
            End If
            Return toReturn
        End Function

        ''' <summary>Gets a list of all entity objects which depend on this entity.</summary>
        ''' <returns>List with IEntity objects which depend on this entity, otherwise an empty list.</returns>
        Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
            Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
            Return toReturn
        End Function

        ''' <summary>Gets a list of all entity collections stored as member variables in this entity. </summary>
        ''' <returns>List with IEntityCollection objects this entity has stored as member variables.</returns>
        Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
            Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()
            Return toReturn
        End Function

#End Region

        ''' <summary>Fetches the contents of this entity from the persistent datasource using the PK values passed in.</summary>
        ''' <returns>True if the fetch succeeded, false otherwise</returns>
        Public Overloads Function FetchUsingPK(ByVal idconcepto As System.Int32, ByVal idapunteTipo As System.Int32) As Boolean
            Return Me.FetchUsingPK(idconcepto, idapunteTipo, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Fetches the contents of this entity from the persistent datasource using the PK values passed in.</summary>
        ''' <param name="prefetchPathToUse">Prefetch path to use, overruling the path on the datasource or stored in the dto.</param>
        ''' <returns>True if the fetch succeeded, false otherwise</returns>
        Public Overloads Function FetchUsingPK(ByVal idconcepto As System.Int32, ByVal idapunteTipo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return Me.FetchUsingPK(idconcepto, idapunteTipo, prefetchPathToUse, Nothing, Nothing)
        End Function

        ''' <summary>Fetches the contents of this entity from the persistent datasource using the PK values passed in.</summary>
        ''' <param name="prefetchPathToUse">Prefetch path to use, overruling the path on the datasource or stored in the dto.</param>
        ''' <param name="contextToUse">Context to use for fetch, which will be used as the context for the entity and its graph if recursive fetch is enabled.</param>
        ''' <returns>True if the fetch succeeded, false otherwise</returns>
        Public Overloads Function FetchUsingPK(ByVal idconcepto As System.Int32, ByVal idapunteTipo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
            Return Me.Fetch(idconcepto, idapunteTipo, prefetchPathToUse, contextToUse, Nothing)
        End Function

        ''' <summary>Fetches the contents of this entity from the persistent datasource using the PK values passed in.</summary>
        ''' <param name="prefetchPathToUse">Prefetch path to use, overruling the path on the datasource or stored in the dto.</param>
        ''' <param name="contextToUse">Context to use for fetch, which will be used as the context for the entity and its graph if recursive fetch is enabled.</param>
        ''' <param name="excludedIncludedFields">Exclude or include filter to apply on fetch, which causes the fetch to filter out the included fields or filter out excluded fields, which are not required.</param>
        ''' <returns>True if the fetch succeeded, false otherwise</returns>
        Public Overloads Function FetchUsingPK(ByVal idconcepto As System.Int32, ByVal idapunteTipo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            Return Me.Fetch(idconcepto, idapunteTipo, prefetchPathToUse, contextToUse, excludedIncludedFields)
        End Function

        ''' <summary>Refetches the contents of this entity. Refetch should only be called on existing Entities, which are not new. The PK values have to be intact for this entity.</summary>
        ''' <returns>True if the Refetch succeeded, false otherwise</returns>
        Public Overrides Function Refetch() As Boolean
            ' Uses the PK values currently in the fields. If they were changed since the last
            ' fetch, the row for the new values is read.
            Return Me.Fetch(Me.Idconcepto, Me.IdapunteTipo, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Determines whether the original value for the specified field is null.</summary>
        ''' <param name="fieldIndex">Index of the field to test.</param>
        ''' <returns>true if the field is null, false otherwise</returns>
        Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ConceptoApunteTipoFieldIndex) As Boolean
            Return MyBase.Fields(fieldIndex).IsNull
        End Function

        ''' <summary>Determines whether the current value for the specified field is null.</summary>
        ''' <param name="fieldIndex">Index of the field to test.</param>
        ''' <returns>true if the field is null, false otherwise</returns>
        Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ConceptoApunteTipoFieldIndex) As Boolean
            Return MyBase.CheckIfCurrentFieldValueIsNull(fieldIndex)
        End Function

        ''' <summary>Gets all relations of the ConceptoApunteTipoEntity as a list of IEntityRelation objects.</summary>
        ''' <returns>A list of all relations this entity has.</returns>
        Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
            Return New RelationClasses.ConceptoApunteTipoRelations().GetAllRelations()
        End Function


        ''' <summary>Retrieves the related entity of type 'ApunteTipoEntity', using a relation of type 'm:1'</summary>
        ''' <returns>A fetched entity of type 'ApunteTipoEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleApunteTipo() As ApunteTipoEntity
            Return GetSingleApunteTipo(False)
        End Function

        ''' <summary>Retrieves the related entity of type 'ApunteTipoEntity', using a relation of type 'm:1'</summary>
        ''' <param name="forceFetch">Flag to force ignore a possible already fetched related entity</param>
        ''' <returns>A fetched entity of type 'ApunteTipoEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleApunteTipo(ByVal forceFetch As Boolean) As ApunteTipoEntity
            ' Loads only when nothing is loaded yet, when forceFetch is set or when
            ' AlwaysFetchApunteTipo is on. While serializing, deserializing or in design mode no
            ' query runs and the cached _apunteTipo is returned as is, which may be Nothing.
            If (Not _alreadyFetchedApunteTipo Or forceFetch Or _alwaysFetchApunteTipo) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
                ' When lazy loading is not allowed for this relation, no query runs and didFetch
                ' stays False. The branches below then decide whether the cached reference
                ' survives.
                Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(Relations.ApunteTipoEntityUsingIdapunteTipo)
                Dim employee As ApunteTipoEntity = New ApunteTipoEntity()
                If Me.ParticipatesInTransaction Then
                    Me.Transaction.Add(employee)
                End If
                Dim didFetch As Boolean = False
                If performLazyLoading Then
                    didFetch = employee.FetchUsingPK(Me.IdapunteTipo)
                End If
                If didFetch Then
                    ' With an active context, the fetched instance is swapped for the one the
                    ' context already holds for that PK. The graph then shares one object per row
                    ' rather than holding duplicates.
                    If Me.ActiveContext IsNot Nothing Then
                        employee = DirectCast(Me.ActiveContext.Get(employee), ApunteTipoEntity)
                    End If
                    Me.ApunteTipo = employee
                Else
                    If _apunteTipoReturnsNewIfNotFound Then
                        ' If a query ran and found no row, the empty new entity replaces any
                        ' current reference. If no query ran, an existing reference is kept and
                        ' the empty entity is assigned only when there was none.
                        If performLazyLoading OrElse (Not performLazyLoading AndAlso Me._apunteTipo Is Nothing) Then
                            Me.ApunteTipo = employee
                        End If
                    Else
                        ' With ReturnsNewIfNotFound off, a miss or a skipped load always clears
                        ' the link, even if an entity was linked before.
                        Me.ApunteTipo = Nothing
                    End If
                End If
                ' Only a real fetch marks the relation as loaded. After a miss or a skipped lazy
                ' load, the next access tries the database again.
                _alreadyFetchedApunteTipo = didFetch
                If Me.ParticipatesInTransaction AndAlso Not didFetch Then
                    Me.Transaction.Remove(employee)
                End If
            End If
            Return _apunteTipo
        End Function

        ''' <summary>Retrieves the related entity of type 'ConceptoEntity', using a relation of type 'm:1'</summary>
        ''' <returns>A fetched entity of type 'ConceptoEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleConcepto() As ConceptoEntity
            Return GetSingleConcepto(False)
        End Function

        ''' <summary>Retrieves the related entity of type 'ConceptoEntity', using a relation of type 'm:1'</summary>
        ''' <param name="forceFetch">Flag to force ignore a possible already fetched related entity</param>
        ''' <returns>A fetched entity of type 'ConceptoEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleConcepto(ByVal forceFetch As Boolean) As ConceptoEntity
            ' Same steps as GetSingleApunteTipo, applied to Concepto and keyed on Idconcepto.
            If (Not _alreadyFetchedConcepto Or forceFetch Or _alwaysFetchConcepto) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
                Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(Relations.ConceptoEntityUsingIdconcepto)
                Dim employee As ConceptoEntity = New ConceptoEntity()
                If Me.ParticipatesInTransaction Then
                    Me.Transaction.Add(employee)
                End If
                Dim didFetch As Boolean = False
                If performLazyLoading Then
                    didFetch = employee.FetchUsingPK(Me.Idconcepto)
                End If
                If didFetch Then
                    If Me.ActiveContext IsNot Nothing Then
                        employee = DirectCast(Me.ActiveContext.Get(employee), ConceptoEntity)
                    End If
                    Me.Concepto = employee
                Else
                    If _conceptoReturnsNewIfNotFound Then
                        If performLazyLoading OrElse (Not performLazyLoading AndAlso Me._concepto Is Nothing) Then
                            Me.Concepto = employee
                        End If
                    Else
                        Me.Concepto = Nothing
                    End If
                End If
                _alreadyFetchedConcepto = didFetch
                If Me.ParticipatesInTransaction AndAlso Not didFetch Then
                    Me.Transaction.Remove(employee)
                End If
            End If
            Return _concepto
        End Function


        ''' <summary>Called after a graph has been fetched using Fetch() or a prefetch path. This method is only called on the root of the graph so entities deeper in the graph won't see this call.
        ''' Starting from this root, the context, if set, will be pushed to all related entities which have a pointer to the parent entity.</summary>
        Protected Overrides Sub AddInternalsToContext()
            ' Only entities already referenced receive the context. Entities loaded lazily later
            ' pick up the context in GetSingleApunteTipo and GetSingleConcepto instead.
            If Not Me._apunteTipo Is Nothing Then
                Me._apunteTipo.ActiveContext = Me.ActiveContext
            End If
            If Not Me._concepto Is Nothing Then
                Me._concepto.ActiveContext = Me.ActiveContext
            End If
        End Sub


        ''' <summary>Inserts this entity as a new row in the persistent storage.</summary>
        ''' <returns>true if the insert succeeded, false otherwise</returns>
        Protected Overrides Function InsertEntity() As Boolean
            Dim dao As ConceptoApunteTipoDAO = DirectCast(Me.CreateDAOInstance(), ConceptoApunteTipoDAO)
            ' The insert runs in this entity's transaction when it participates in one.
            Return dao.AddNew(Me.Fields, Me.Transaction)
        End Function

        ''' <summary>Updates this existing entity in the database.</summary>
        ''' <returns>true if the update succeeded, false otherwise</returns>
        ''' <remarks>Will throw an ORMConcurrencyException if the entity was out-of-sync with the persistent row. ObjectState of this object will change to Synced if successful.</remarks>
        Protected Overrides Function UpdateEntity() As Boolean
            Dim dao As ConceptoApunteTipoDAO = DirectCast(Me.CreateDAOInstance(), ConceptoApunteTipoDAO)
            ' The update runs in this entity's transaction when it participates in one.
            Return dao.UpdateExisting(Me.Fields, Me.Transaction)
        End Function

        ''' <summary>Updates this existing entity in the persistent storage using the predicate expression passed as the filter.</summary>
        ''' <param name="updateRestriction">Expression to use as the filter / predicate for the update query to execute.</param>
        ''' <returns>true if the update succeeded, false otherwise</returns>
        ''' <remarks>Only fields marked as dirty will be updated. All other field values will be ignored. The field values are not re-read from the database. Use Refetch() to re-read values. If successful, the object state will change to Synced. </remarks>
        Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
            Dim dao As ConceptoApunteTipoDAO = DirectCast(Me.CreateDAOInstance(), ConceptoApunteTipoDAO)
            ' Only rows matching updateRestriction are updated, within this entity's transaction.
            Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
        End Function

        ''' <summary>Initializes this entity as a new, empty entity.</summary>
        ''' <remarks>To be used by inheriting classes</remarks>
        ''' <param name="validatorToUse">The validator object for this ConceptoApunteTipoEntity</param>
        Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
            Me.OnInitializing()
            Me.Fields = Me.CreateFields()
            ' An empty entity is new from the start. Its related members are reset only after the
            ' fields exist.
            Me.IsNew = True
            Me.Validator = validatorToUse
            Me.InitClassMembers()
            Me.OnInitialized()
        End Sub

        ''' <summary>Creates the Fields object for this type using the EntityFields factory of this entity.</summary>
        ''' <returns>Valid IEntityFields object for this entity type.</returns>
        Protected Overridable Function CreateFields() As IEntityFields
            Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ConceptoApunteTipoEntity)
        End Function

        ''' <summary>Creates a new transaction object</summary>
        ''' <param name="levelOfIsolation">The level of isolation.</param>
        ''' <param name="name">The name.</param>
        Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
            Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
        End Function

        ''' <summary>Creates a new instance of the ITypeDefaultValue implementation used by LLBLGen Pro. This object is used during construction of the entity to get the default values for the fields in a given entity.</summary>
        Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
            Return New CysaTo.HelperClasses.TypeDefaultValue()
        End Function


        ''' <summary>Returns the related entities of this entity, keyed by the name of the property they are stored in.</summary>
        ''' <returns>Dictionary with the related entities of this entity.</returns>
        Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
            Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
            ' Both keys are always present. Their values are the raw fields and may be Nothing,
            ' and reading them never triggers a fetch.
            toReturn.Add("ApunteTipo", Me._apunteTipo)
            toReturn.Add("Concepto", Me._concepto)
            Return toReturn
        End Function

        ''' <summary>Initializes this entity as an existing ConceptoApunteTipoEntity</summary>
        ''' <param name="idconcepto">PK value for ConceptoApunteTipo which data should be fetched into this ConceptoApunteTipo object</param>
        ''' <param name="idapunteTipo">PK value for ConceptoApunteTipo which data should be fetched into this ConceptoApunteTipo object</param>
        ''' <param name="prefetchPathToUse">Prefetch path to use, overruling the path on the datasource or stored in the dto.</param>
        ''' <param name="validator">The custom validator object for this ConceptoApunteTipoEntity</param>
        Protected Overridable Sub InitClassFetch(ByVal idconcepto As System.Int32, ByVal idapunteTipo As System.Int32, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
            Me.OnInitializing()
            Me.Validator = validator
            Me.InitClassMembers()
            Me.Fields = CreateFields()

            ' Fields must exist before Fetch, which writes the PK values into them.
            Dim wasSuccesful As Boolean = Fetch(idconcepto, idapunteTipo, prefetchPathToUse, Nothing, Nothing)
            ' If no row matched, the entity stays new while still holding the given PK values.
            Me.IsNew = Not (wasSuccesful)

            Me.OnInitialized()
        End Sub


        ''' <summary>Initializes the class members</summary>
        Private Sub InitClassMembers()
            Me._apunteTipo = Nothing
            ' By default a lookup that finds no row yields an empty new entity rather than
            ' Nothing.
            Me._apunteTipoReturnsNewIfNotFound = True
            Me._alwaysFetchApunteTipo = False
            Me._alreadyFetchedApunteTipo = False
            Me._concepto = Nothing
            Me._conceptoReturnsNewIfNotFound = True
            Me._alwaysFetchConcepto = False
            Me._alreadyFetchedConcepto = False

            Me.PerformDependencyInjection()

            Me.OnInitClassMembersComplete()
        End Sub

#Region "Related code, to handle the relationships for this entity"

        ''' <summary>Removes the sync logic for member _apunteTipo</summary>
        ''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
        ''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
        Private Sub DesetupSyncApunteTipo(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
            ' The index array names the FK field that resetFKFields clears. Whatever the flags
            ' are, the reference is dropped afterwards.
            Me.PerformDesetupSyncRelatedEntity(_apunteTipo, New PropertyChangedEventHandler(AddressOf OnApunteTipoPropertyChanged), "ApunteTipo", Relations.ApunteTipoEntityUsingIdapunteTipo, True, signalRelatedEntity, "ConceptoApunteTipo", resetFKFields, New Integer() {CInt(ConceptoApunteTipoFieldIndex.IdapunteTipo)})
            Me._apunteTipo = Nothing
        End Sub

        ''' <summary>setups the sync logic for member _apunteTipo</summary>
        ''' <param name="relatedEntity">Instance to set as the related entity of type ApunteTipoEntity</param>
        Private Sub SetupSyncApunteTipo(ByVal relatedEntity As IEntity)
            ' Compares by reference. Passing the instance already linked leaves the handlers and
            ' the FK field untouched.
            If Not (Me._apunteTipo Is relatedEntity) Then
                ' The old entity is unlinked first: it is signalled and the IdapunteTipo FK field
                ' is reset. The new one is then stored and synced, so the FK comes from the new
                ' entity and not the old one.
                Me.DesetupSyncApunteTipo(True, True)
                Me._apunteTipo = CType(relatedEntity, ApunteTipoEntity)
                ' The current loaded flag is passed in, so linking an entity does not by itself
                ' mark it as fetched.
                Me.PerformSetupSyncRelatedEntity(_apunteTipo, New PropertyChangedEventHandler(AddressOf OnApunteTipoPropertyChanged), "ApunteTipo", Relations.ApunteTipoEntityUsingIdapunteTipo, True, _alreadyFetchedApunteTipo, New String() {})
            End If
        End Sub

        ''' <summary>Handles property change notifications which need to be propagated into this entity from related entities.</summary>
        ''' <param name="sender">The sender of the event</param>
        ''' <param name="e">The event args</param>
        Private Sub OnApunteTipoPropertyChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
            Select Case e.PropertyName
                Case Else
            End Select
        End Sub

        ''' <summary>Removes the sync logic for member _concepto</summary>
        ''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
        ''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
        Private Sub DesetupSyncConcepto(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
            ' Mirrors DesetupSyncApunteTipo, with Idconcepto as the FK field that may be reset.
            Me.PerformDesetupSyncRelatedEntity(_concepto, New PropertyChangedEventHandler(AddressOf OnConceptoPropertyChanged), "Concepto", Relations.ConceptoEntityUsingIdconcepto, True, signalRelatedEntity, "ConceptoApunteTipo", resetFKFields, New Integer() {CInt(ConceptoApunteTipoFieldIndex.Idconcepto)})
            Me._concepto = Nothing
        End Sub

        ''' <summary>setups the sync logic for member _concepto</summary>
        ''' <param name="relatedEntity">Instance to set as the related entity of type ConceptoEntity</param>
        Private Sub SetupSyncConcepto(ByVal relatedEntity As IEntity)
            ' Same ordering rule as SetupSyncApunteTipo: unlink and reset the FK before storing
            ' the new Concepto.
            If Not (Me._concepto Is relatedEntity) Then
                Me.DesetupSyncConcepto(True, True)
                Me._concepto = CType(relatedEntity, ConceptoEntity)
                Me.PerformSetupSyncRelatedEntity(_concepto, New PropertyChangedEventHandler(AddressOf OnConceptoPropertyChanged), "Concepto", Relations.ConceptoEntityUsingIdconcepto, True, _alreadyFetchedConcepto, New String() {})
            End If
        End Sub

        ''' <summary>Handles property change notifications which need to be propagated into this entity from related entities.</summary>
        ''' <param name="sender">The sender of the event</param>
        ''' <param name="e">The event args</param>
        Private Sub OnConceptoPropertyChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
            Select Case e.PropertyName
                Case Else
            End Select
        End Sub

        ''' <summary>Fetches the entity from the persistent storage using the PK values passed in.</summary>
        ''' <returns>True if the fetch succeeded, false otherwise</returns>
        Private Function Fetch(ByVal idconcepto As System.Int32, ByVal idapunteTipo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            Try
                Me.OnFetch()
                Dim dao As IDao = Me.CreateDAOInstance()
                ' The requested PK values are written straight into the fields, and FetchExisting
                ' uses them as the key. They stay there even when no row is found.
                CType(Me.Fields(ConceptoApunteTipoFieldIndex.Idconcepto), IEntityFieldCore).ForcedCurrentValueWrite(idconcepto)
                CType(Me.Fields(ConceptoApunteTipoFieldIndex.IdapunteTipo), IEntityFieldCore).ForcedCurrentValueWrite(idapunteTipo)
                dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
                ' A missing row yields False rather than an exception from this code.
                ' OnFetchComplete runs even if the DAO throws.
                Return (Me.Fields.State = EntityState.Fetched)
            Finally
                Me.OnFetchComplete()
            End Try
        End Function


        ''' <summary>Creates the DAO instance for this type</summary>
        Protected Overrides Function CreateDAOInstance() As IDao
            Return DAOFactory.CreateConceptoApunteTipoDAO()
        End Function


        ''' <summary>Create an instance of the typed EntityFactory object which is related to the entity represented by this class</summary>
        Protected Overrides Function CreateEntityFactory() As IEntityFactory
            Return New CysaTo.FactoryClasses.ConceptoApunteTipoEntityFactory()
        End Function
#End Region

#Region "Class Property Declarations"

        ''' <summary>Gets the Relations object holding all relations of this entity with other entity classes.</summary>
        Public Shared ReadOnly Property Relations() As ConceptoApunteTipoRelations
            Get
                ' A new relations object is created on every access.
                Return New ConceptoApunteTipoRelations()
            End Get
        End Property

        ''' <summary>The custom properties for this entity type.</summary>
        Public Shared ReadOnly Property CustomProperties As Dictionary(Of String, String)
            Get
                Return _customProperties
            End Get
        End Property

        ''' <summary>Returns a new PrefetchPathElement object which contains in it what has to be prefetched for the related entity ApunteTipo, using the relation specified by the propertyToFetch</summary>
        Public Shared ReadOnly Property PrefetchPathApunteTipo() As IPrefetchPathElement
            Get
                Return New PrefetchPathElement(New ApunteTipoCollection(), CType(ConceptoApunteTipoEntity.GetRelationsForField("ApunteTipo")(0), IEntityRelation), CInt(CysaTo.EntityType.ConceptoApunteTipoEntity), CInt(CysaTo.EntityType.ApunteTipoEntity), 0, Nothing, Nothing, Nothing, "ApunteTipo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
            End Get
        End Property

        ''' <summary>Returns a new PrefetchPathElement object which contains in it what has to be prefetched for the related entity Concepto, using the relation specified by the propertyToFetch</summary>
        Public Shared ReadOnly Property PrefetchPathConcepto() As IPrefetchPathElement
            Get
                Return New PrefetchPathElement(New ConceptoCollection(), CType(ConceptoApunteTipoEntity.GetRelationsForField("Concepto")(0), IEntityRelation), CInt(CysaTo.EntityType.ConceptoApunteTipoEntity), CInt(CysaTo.EntityType.ConceptoEntity), 0, Nothing, Nothing, Nothing, "Concepto", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
            End Get
        End Property


        ''' <summary>The name of the entity represented by this entity class.</summary>
        <XmlIgnore(), Browsable(False)> _
        Public Overrides ReadOnly Property LLBLGenProEntityName() As String
            Get
                Return "ConceptoApunteTipoEntity"
            End Get
        End Property

        ''' <summary>The custom properties for the type of this entity instance.</summary>
        <Browsable(False), XmlIgnore()> _
        Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
            Get
                Return ConceptoApunteTipoEntity.CustomProperties
            End Get
        End Property

        ''' <summary>The custom properties for the fields of this entity type as a static read-only property. </summary>
        Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return _fieldsCustomProperties
            End Get
        End Property

        ''' <summary>The custom properties for the fields of the type of this entity instance. </summary>
        <Browsable(False), XmlIgnore()> _
        Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return ConceptoApunteTipoEntity.FieldsCustomProperties
            End Get
        End Property

        ''' <summary>The Idconcepto property of the Entity ConceptoApunteTipo<br/><br/></summary>
        ''' <remarks>Mapped on  table field: "ConceptoApunteTipo"."idconcepto".<br/>Table field type characteristics (type, precision, scale, length): Int, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, true, false</remarks>
        Public Overridable Property Idconcepto() As System.Int32
            Get
                Return CType(GetValue(ConceptoApunteTipoFieldIndex.Idconcepto, True), System.Int32)
            End Get
            Set(ByVal value As System.Int32)
                ' This field is part of the PK and also the FK to Concepto. See
                ' PerformDesyncSetupFKFieldChange for what a change unlinks.
                SetValue(ConceptoApunteTipoFieldIndex.Idconcepto, value, True)
            End Set
        End Property


        ''' <summary>The IdapunteTipo property of the Entity ConceptoApunteTipo<br/><br/></summary>
        ''' <remarks>Mapped on  table field: "ConceptoApunteTipo"."idapunteTipo".<br/>Table field type characteristics (type, precision, scale, length): Int, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, true, false</remarks>
        Public Overridable Property IdapunteTipo() As System.Int32
            Get
                Return CType(GetValue(ConceptoApunteTipoFieldIndex.IdapunteTipo, True), System.Int32)
            End Get
            Set(ByVal value As System.Int32)
                ' This field is part of the PK and also the FK to ApunteTipo. See
                ' PerformDesyncSetupFKFieldChange for what a change unlinks.
                SetValue(ConceptoApunteTipoFieldIndex.IdapunteTipo, value, True)
            End Set
        End Property


        ''' <summary>Gets / sets the related entity of type 'ApunteTipoEntity'.</summary>
        <Browsable(False)> _
        Public Overridable Property ApunteTipo() As ApunteTipoEntity
            Get
                Return GetSingleApunteTipo(False)
            End Get
            Set(ByVal value As ApunteTipoEntity)
                ' During deserialization the link is set up directly, without involving the
                ' related entity. Outside deserialization this setter never assigns _apunteTipo
                ' itself. It hands the change to the related entity, passing "ConceptoApunteTipo"
                ' as the name this entity is known by there.
                If Me.IsDeserializing Then
                    SetupSyncApunteTipo(value)
                Else
                    ' Assigning Nothing when no entity is linked does nothing.
                    If value Is Nothing Then
                        If _apunteTipo IsNot Nothing Then
                            _apunteTipo.UnsetRelatedEntity(Me, "ConceptoApunteTipo")
                        End If
                    Else
                        ' Reassigning the entity already linked is a no-op, so the related entity
                        ' is not signalled twice.
                        If value IsNot _apunteTipo Then
                            value.SetRelatedEntity(Me, "ConceptoApunteTipo")
                        End If
                    End If
                End If
            End Set
        End Property

        ''' <summary>Indicates if the related entity ApunteTipo is to be fetched on every access or not.</summary>
        <Browsable(False)> _
        Public Property AlwaysFetchApunteTipo() As Boolean
            Get
                Return _alwaysFetchApunteTipo
            End Get
            Set(value As Boolean)
                _alwaysFetchApunteTipo = value
            End Set
        End Property

        ''' <summary>Indicates if the related entity ApunteTipo is already fetched.</summary>
        <Browsable(False)> _
        Public Property AlreadyFetchedApunteTipo() As Boolean
            Get
                Return _alreadyFetchedApunteTipo
            End Get
            Set(value As Boolean)
                ' Turning the flag off drops the cached reference, so the next access reloads it.
                ' The link is unsynced but the FK field is not touched. Turning it on loads
                ' nothing.
                If _alreadyFetchedApunteTipo AndAlso Not value Then
                    Me.DesetupSyncApunteTipo(True, False)
                End If

                _alreadyFetchedApunteTipo = value
            End Set
        End Property

        ''' <summary>Determine if a call to get the related entity property ApunteTipo will return null or a new empty entity if it's been called and the related entity wasn't found (null).</summary>
        <Browsable(False)> _
        Public Property ApunteTipoReturnsNewIfNotFound() As Boolean
            Get
                Return _apunteTipoReturnsNewIfNotFound
            End Get
            Set(value As Boolean)
                _apunteTipoReturnsNewIfNotFound = value
            End Set
        End Property

        ''' <summary>Gets / sets the related entity of type 'ConceptoEntity'.</summary>
        <Browsable(False)> _
        Public Overridable Property Concepto() As ConceptoEntity
            Get
                Return GetSingleConcepto(False)
            End Get
            Set(ByVal value As ConceptoEntity)
                ' Same rules as the ApunteTipo setter, applied to the Concepto link.
                If Me.IsDeserializing Then
                    SetupSyncConcepto(value)
                Else
                    If value Is Nothing Then
                        If _concepto IsNot Nothing Then
                            _concepto.UnsetRelatedEntity(Me, "ConceptoApunteTipo")
                        End If
                    Else
                        If value IsNot _concepto Then
                            value.SetRelatedEntity(Me, "ConceptoApunteTipo")
                        End If
                    End If
                End If
            End Set
        End Property

        ''' <summary>Indicates if the related entity Concepto is to be fetched on every access or not.</summary>
        <Browsable(False)> _
        Public Property AlwaysFetchConcepto() As Boolean
            Get
                Return _alwaysFetchConcepto
            End Get
            Set(value As Boolean)
                _alwaysFetchConcepto = value
            End Set
        End Property

        ''' <summary>Indicates if the related entity Concepto is already fetched.</summary>
        <Browsable(False)> _
        Public Property AlreadyFetchedConcepto() As Boolean
            Get
                Return _alreadyFetchedConcepto
            End Get
            Set(value As Boolean)
                ' Same rule as AlreadyFetchedApunteTipo: turning the flag off unsyncs and drops
                ' the cached Concepto reference.
                If _alreadyFetchedConcepto AndAlso Not value Then
                    Me.DesetupSyncConcepto(True, False)
                End If

                _alreadyFetchedConcepto = value
            End Set
        End Property

        ''' <summary>Determine if a call to get the related entity property Concepto will return null or a new empty entity if it's been called and the related entity wasn't found (null).</summary>
        <Browsable(False)> _
        Public Property ConceptoReturnsNewIfNotFound() As Boolean
            Get
                Return _conceptoReturnsNewIfNotFound
            End Get
            Set(value As Boolean)
                _conceptoReturnsNewIfNotFound = value
            End Set
        End Property


        ''' <summary>Indicates what kind of inheritance this entity is involved in</summary>
        <Browsable(False), XmlIgnore()> _
        Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
            Get
                Return InheritanceHierarchyType.None
            End Get
        End Property

        ''' <summary>Indicates whether the current instance is a subtype</summary>
        <XmlIgnore(), Browsable(False)> _
        Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>The EntityType of this entity as a numeric value. Hierarchies in LLBLGen Pro runtime framework are identified through this value.</summary>
        <XmlIgnore(), Browsable(False)> _
        Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
            Get
                Return CInt(CysaTo.EntityType.ConceptoApunteTipoEntity)
            End Get
        End Property

#End Region

#Region "Member Names"
        ''' <summary>Member names class for this entity. Can be used to specify member names in e.g. sorting, grouping, filtering and other methods where a member of this entity is specified. </summary>
        Public NotInheritable Class MemberNames
            ''' <summary>
            ''' These values must match the related entity property names and the names handled in
            ''' GetRelationsForField and SetRelatedEntityProperty.
            ''' </summary>
            Public Shared ReadOnly ApunteTipo As String = "ApunteTipo"
            Public Shared ReadOnly Concepto As String = "Concepto"

            Private Sub New()
            End Sub
        End Class
#End Region

    End Class
End Namespace
