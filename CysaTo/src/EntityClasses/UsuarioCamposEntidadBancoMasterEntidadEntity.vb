Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
    ''' <summary>Entity class which represents the entity 'UsuarioCamposEntidadBancoMasterEntidad'.<br/><br/></summary>
    <Serializable()> _
    Public Class UsuarioCamposEntidadBancoMasterEntidadEntity
        Inherits CommonEntityBase

#Region "Class Member Declarations"
        ''' <summary>
        ''' WithEvents lets the related entity raise events to handlers in this class.
        ''' </summary>
        Private WithEvents _entidad As EntidadEntity
        ''' <summary>
        ''' Three flags per relation: always refetch, already fetched, and return a new instance
        ''' when not found.
        ''' </summary>
        Private _alwaysFetchEntidad, _alreadyFetchedEntidad, _entidadReturnsNewIfNotFound As Boolean
        Private WithEvents _usuarioCamposEntidadBancoMaster As UsuarioCamposEntidadBancoMasterEntity
        Private _alwaysFetchUsuarioCamposEntidadBancoMaster, _alreadyFetchedUsuarioCamposEntidadBancoMaster, _usuarioCamposEntidadBancoMasterReturnsNewIfNotFound As Boolean
        Shared _customProperties As Dictionary(Of String, String)
        Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

        ''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
        Shared Sub New()
            ' This fills the shared dictionaries before any instance or derived instance exists,
            ' so CustomProperties and FieldsCustomProperties are never Nothing for callers.
            SetupCustomPropertyHashtables()
        End Sub

        ''' <summary>CTor</summary>
        Public Sub New()
            ' No validator is set, and the entity starts empty and new without touching the
            ' database.
            InitClassEmpty(Nothing)
        End Sub

        ''' <summary>CTor</summary>
        ''' <param name="identidad">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        Public Sub New(ByVal identidad As Integer, ByVal idusuarioCamposEntidadBancoMaster As Integer)
            ' The constructor fetches immediately; if the row does not exist, the instance is a
            ' new entity with these key values requested.
            InitClassFetch(identidad, idusuarioCamposEntidadBancoMaster, Nothing, Nothing)
        End Sub

        ''' <summary>CTor</summary>
        ''' <param name="identidad">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="prefetchPathToUse"></param>
        Public Sub New(ByVal identidad As Integer, ByVal idusuarioCamposEntidadBancoMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath)
            InitClassFetch(identidad, idusuarioCamposEntidadBancoMaster, Nothing, prefetchPathToUse)
        End Sub

        ''' <summary>CTor</summary>
        ''' <param name="identidad">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="validator">The custom validator object for this UsuarioCamposEntidadBancoMasterEntidadEntity</param>
        Public Sub New(ByVal identidad As Integer, ByVal idusuarioCamposEntidadBancoMaster As Integer, ByVal validator As IValidator)
            InitClassFetch(identidad, idusuarioCamposEntidadBancoMaster, validator, Nothing)
        End Sub

        ''' <summary>CTor for deserialization</summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            ' Event handlers are not serialized, so the AfterSave handler is attached again for
            ' each restored related entity that is not Nothing.
            _entidad = CType(info.GetValue("_entidad", GetType(EntidadEntity)), EntidadEntity)
            If Not _entidad Is Nothing Then
                AddHandler _entidad.AfterSave, AddressOf OnEntityAfterSave
            End If
            ' The flags are restored as they were written, including when the related entity was
            ' omitted because this entity was marked for deletion.
            _entidadReturnsNewIfNotFound = info.GetBoolean("_entidadReturnsNewIfNotFound")
            _alwaysFetchEntidad = info.GetBoolean("_alwaysFetchEntidad")
            _alreadyFetchedEntidad = info.GetBoolean("_alreadyFetchedEntidad")

            _usuarioCamposEntidadBancoMaster = CType(info.GetValue("_usuarioCamposEntidadBancoMaster", GetType(UsuarioCamposEntidadBancoMasterEntity)), UsuarioCamposEntidadBancoMasterEntity)
            If Not _usuarioCamposEntidadBancoMaster Is Nothing Then
                AddHandler _usuarioCamposEntidadBancoMaster.AfterSave, AddressOf OnEntityAfterSave
            End If
            _usuarioCamposEntidadBancoMasterReturnsNewIfNotFound = info.GetBoolean("_usuarioCamposEntidadBancoMasterReturnsNewIfNotFound")
            _alwaysFetchUsuarioCamposEntidadBancoMaster = info.GetBoolean("_alwaysFetchUsuarioCamposEntidadBancoMaster")
            _alreadyFetchedUsuarioCamposEntidadBancoMaster = info.GetBoolean("_alreadyFetchedUsuarioCamposEntidadBancoMaster")
            ' Runs last, once both related references and all flags are restored.
            MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
        End Sub


        ''' <summary>Performs the desync setup when an FK field has been changed. The entity referenced based on the FK field will be dereferenced and sync info will be removed.</summary>
        ''' <param name="fieldIndex">The fieldindex.</param>
        Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
            Select Case CType(fieldIndex, UsuarioCamposEntidadBancoMasterEntidadFieldIndex)
                Case UsuarioCamposEntidadBancoMasterEntidadFieldIndex.Identidad
                    ' A changed Identidad no longer matches the loaded Entidad. For example, if
                    ' Identidad goes from 7 to 9, the reference to entity 7 is dropped without
                    ' resetting the FK field that was just set. The flag is then cleared so the
                    ' next access to Entidad loads entity 9.
                    DesetupSyncEntidad(True, False)
                    _alreadyFetchedEntidad = False
                Case UsuarioCamposEntidadBancoMasterEntidadFieldIndex.IdusuarioCamposEntidadBancoMaster
                    ' Same rule for the second key field: the old related entity is detached and
                    ' is reloaded lazily for the new value.
                    DesetupSyncUsuarioCamposEntidadBancoMaster(True, False)
                    _alreadyFetchedUsuarioCamposEntidadBancoMaster = False
                Case Else
                    ' Any other field, such as the value column, is left to the base class.
                    MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
            End Select
        End Sub

        ''' <summary>Gets the inheritance information for the entity, if it's in an inheritance hierarchy. If not, it returns nothing.</summary>
        ''' <returns>InheritanceInfoProvider with the inheritance information for this entity</returns>
        Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
            Return CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance()
        End Function

        ''' <summary>Performs any required post-xml-read fixups which can be dependend on the related entities</summary>
        Protected Overrides Sub PostReadXmlFixups()
            ' After an XML read, a related entity counts as fetched exactly when one was read in,
            ' so present entities are not fetched again lazily.
            _alreadyFetchedEntidad = (Not (_entidad Is Nothing))
            _alreadyFetchedUsuarioCamposEntidadBancoMaster = (Not (_usuarioCamposEntidadBancoMaster Is Nothing))
        End Sub

        ''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on. </summary>
        ''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
        ''' <returns>RelationCollection with relation object(s) which represent the relation the field is maped on</returns>
        Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
            Return GetRelationsForField(fieldName)
        End Function


        ''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on. </summary>
        ''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
        ''' <returns>RelationCollection with relation object(s) which represent the relation the field is maped on</returns>
        Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
            Dim toReturn As RelationCollection = New RelationCollection()
            ' An unknown field name yields an empty collection, not an exception. Callers that
            ' index element 0 must only pass "Entidad" or "UsuarioCamposEntidadBancoMaster".
            Select Case fieldName
                Case "Entidad"
                    toReturn.Add(UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.EntidadEntityUsingIdentidad)
                Case "UsuarioCamposEntidadBancoMaster"
                    toReturn.Add(UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.UsuarioCamposEntidadBancoMasterEntityUsingIdusuarioCamposEntidadBancoMaster)
                Case Else
            End Select

            Return toReturn
        End Function

        ''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
        ''' <param name="info"></param>
        ''' <param name="context"></param>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
        Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            Dim toAdd As IEntity = Nothing
            toAdd = Nothing
            ' An entity marked for deletion is serialized without its related entities. After
            ' deserialization both references are then Nothing, while the fetch flags are written
            ' unchanged.
            If Not Me.MarkedForDeletion Then
                toAdd = _entidad
            End If
            ' The key names written here must match the names read in the deserialization
            ' constructor exactly. Renaming either side makes the GetValue or GetBoolean calls
            ' there fail.
            info.AddValue("_entidad", toAdd)
            info.AddValue("_entidadReturnsNewIfNotFound", _entidadReturnsNewIfNotFound)
            info.AddValue("_alwaysFetchEntidad", _alwaysFetchEntidad)
            info.AddValue("_alreadyFetchedEntidad", _alreadyFetchedEntidad)
            toAdd = Nothing
            If Not Me.MarkedForDeletion Then
                toAdd = _usuarioCamposEntidadBancoMaster
            End If
            info.AddValue("_usuarioCamposEntidadBancoMaster", toAdd)
            info.AddValue("_usuarioCamposEntidadBancoMasterReturnsNewIfNotFound", _usuarioCamposEntidadBancoMasterReturnsNewIfNotFound)
            info.AddValue("_alwaysFetchUsuarioCamposEntidadBancoMaster", _alwaysFetchUsuarioCamposEntidadBancoMaster)
            info.AddValue("_alreadyFetchedUsuarioCamposEntidadBancoMaster", _alreadyFetchedUsuarioCamposEntidadBancoMaster)
            ' The base data is added after the members of this class; the deserialization
            ' constructor reads the base first through MyBase.New.
            MyBase.GetObjectData(info, context)
        End Sub


        ''' <summary>Gets all related data objects, stored in member variables of this entity. It does not take into account 1:1 relations without a datafield! </summary>
        ''' <returns>Dictionary with per name of member variable an IEntity or IEntityCollection reference</returns>
        Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
            ' Both entries are always added, even when the reference is Nothing, so callers must
            ' check the values for Nothing.
            Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
            toReturn.Add("Entidad", _entidad)
            toReturn.Add("UsuarioCamposEntidadBancoMaster", _usuarioCamposEntidadBancoMaster)

            Return toReturn
        End Function

        ''' <summary>Gets a list of all entity collections stored as member variables in this entity.</summary>
        ''' <returns>List with per member variable an IEntityCollection reference</returns>
        Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
            ' This entity holds no entity collections, only the two many-to-one references.
            Dim toReturn As New List(Of IEntityCollection)
            Return toReturn
        End Function


        ''' <summary> Sets the specified related entity to the property indicated as the referred property.</summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
            Select Case propertyName
                Case "Entidad"
                    ' The flag is set before the assignment. That way it is already True if
                    ' SetupSyncEntidad runs, which passes _alreadyFetchedEntidad on to
                    ' PerformSetupSyncRelatedEntity.
                    _alreadyFetchedEntidad = True
                    Me.Entidad = CType(entity, EntidadEntity)
                Case "UsuarioCamposEntidadBancoMaster"
                    ' Same ordering as for Entidad: the flag must be True before
                    ' SetupSyncUsuarioCamposEntidadBancoMaster reads it.
                    _alreadyFetchedUsuarioCamposEntidadBancoMaster = True
                    Me.UsuarioCamposEntidadBancoMaster = CType(entity, UsuarioCamposEntidadBancoMasterEntity)
                Case Else
            End Select
        End Sub

        ''' <summary> Sets the related entity based on the field name specified.</summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
            Select Case fieldName
                Case "Entidad"
                    ' Switches the held Entidad to the given instance and hooks the sync handlers.
                    SetupSyncEntidad(relatedEntity)
                Case "UsuarioCamposEntidadBancoMaster"
                    SetupSyncUsuarioCamposEntidadBancoMaster(relatedEntity)
                Case Else
            End Select
        End Sub

        ''' <summary> Unsets the related entity based on the field name specified.</summary>
        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
        Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
            Select Case fieldName
                Case "Entidad"
                    ' An unset coming from the related entity resets the FK field but does not
                    ' signal that entity again.
                    DesetupSyncEntidad(False, True)
                Case "UsuarioCamposEntidadBancoMaster"
                    DesetupSyncUsuarioCamposEntidadBancoMaster(False, True)
                Case Else
            End Select
        End Sub

        ''' <summary>Gets all related entities which are related to this entity (dependencies). 
        ''' Only properties which have already been set are returned: no related entities are fetched.  
        ''' Dependencies are entities 
        ''' which have to be saved first, before this entity can be saved. Examples are: a FK field in this entity with a 
        ''' not-null value which points to a Parent entity using its PK field, which value has to be known before it can be saved into the table
        ''' for this entity </summary>
        ''' <returns>a list of related entities which act as dependencies for this entity</returns>
        Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
            ' Lists whichever related references are currently set. Nothing is fetched to build
            ' the list, so an empty list can mean the relations simply were not loaded.
            Dim toReturn As New List(Of IEntity)
            If Not _entidad Is Nothing Then
                toReturn.Add(_entidad)
            End If
            If Not _usuarioCamposEntidadBancoMaster Is Nothing Then
                toReturn.Add(_usuarioCamposEntidadBancoMaster)
            End If

            Return toReturn
        End Function


        ''' <summary>Gets all related entities which are related to this entity (depedents). Only properties which have already been set are returned: no
        ''' related entities are fetched.  Dependents are entities which have to be saved after this entity has been saved. It will first save this entity, fetch
        ''' the property identified by fieldIndex of the entity returned by the property and will save that entity with the value of the PK of this entity. 
        ''' Examples are:
        ''' a PK in this entity which value is used in a field in a dependent entity to point to this entity (1:1 relations)</summary>
        ''' <returns>a list of related entities which act as dependents for this entity</returns>
        Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
            ' No dependents are reported, so the save logic here does not order any related
            ' entity after this one.
            Dim toReturn As New List(Of IEntity)
            Return toReturn
        End Function

        ''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
        ''' <param name="identidad">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <returns>True if succeeded, false otherwise.</returns>
        Public Function FetchUsingPK(ByVal identidad As Integer, ByVal idusuarioCamposEntidadBancoMaster As Integer) As Boolean
            Return FetchUsingPK(identidad, idusuarioCamposEntidadBancoMaster, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
        ''' <param name="identidad">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
        ''' <returns>True if succeeded, false otherwise.</returns>
        Public Function FetchUsingPK(ByVal identidad As Integer, ByVal idusuarioCamposEntidadBancoMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return FetchUsingPK(identidad, idusuarioCamposEntidadBancoMaster, prefetchPathToUse, Nothing, Nothing)
        End Function

        ''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
        ''' <param name="identidad">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
        ''' <param name="contextToUse">The context to add the entity to if the fetch was succesful. </param>
        ''' <returns>True if succeeded, false otherwise.</returns>
        Public Function FetchUsingPK(ByVal identidad As Integer, ByVal idusuarioCamposEntidadBancoMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
            ' This overload and the next skip the overload chain and call the private Fetch
            ' directly.
            Return Fetch(identidad, idusuarioCamposEntidadBancoMaster, prefetchPathToUse, contextToUse, Nothing)
        End Function

        ''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
        ''' <param name="identidad">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
        ''' <param name="contextToUse">The context to add the entity to if the fetch was succesful. </param>
        ''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
        ''' <returns>True if succeeded, false otherwise.</returns>
        Public Function FetchUsingPK(ByVal identidad As Integer, ByVal idusuarioCamposEntidadBancoMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            Return Fetch(identidad, idusuarioCamposEntidadBancoMaster, prefetchPathToUse, contextToUse, excludedIncludedFields)
        End Function

        ''' <summary>Refetches the Entity from the persistent storage. Refetch is used to re-load an Entity which is marked "Out-of-sync", due to a save action.</summary>
        ''' <returns>true if Refetch succeeded, false otherwise</returns>
        Public Overrides Function Refetch() As Boolean
            ' Refetch uses the current key values, so after either key property has been changed
            ' it loads the row for the new keys.
            Return Fetch(Me.Identidad, Me.IdusuarioCamposEntidadBancoMaster, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Returns true if the original value for the field with the fieldIndex passed in, read from the persistent storage was NULL, false otherwise.</summary>
        ''' <param name="fieldIndex">FieldIndex of the field to test if that field was NULL in the persistent storage</param>
        ''' <returns>true if the field with the passed in index was NULL in the persistent storage, false otherwise</returns>
        Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterEntidadFieldIndex) As Boolean
            ' This reports whether the field was NULL as read from storage. It differs from
            ' TestCurrentFieldValueForNull, which looks at the current value.
            Return CType(MyBase.Fields(CInt(fieldIndex)), IEntityFieldCore).IsNull
        End Function

        ''' <summary>Returns true if the current value for the field with the fieldIndex passed in represents null/not defined, false otherwise.</summary>
        ''' <param name="fieldIndex">FieldIndex of the field to test if its currentvalue is null/undefined</param>
        ''' <returns>true if the field's value isn't defined yet, false otherwise</returns>
        Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterEntidadFieldIndex) As Boolean
            Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
        End Function

        ''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
        ''' <returns>A list of all the EntityRelation objects the type of this instance has. Hierarchy relations are excluded.</returns>
        Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
            Return New UsuarioCamposEntidadBancoMasterEntidadRelations().GetAllRelations()
        End Function

        ''' <summary>Retrieves the related entity of type 'EntidadEntity', using a relation of type 'n:1'</summary>
        ''' <returns>A fetched entity of type 'EntidadEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleEntidad() As EntidadEntity
            Return GetSingleEntidad(False)
        End Function

        ''' <summary>Retrieves the related entity of type 'EntidadEntity', using a relation of type 'n:1'</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
        ''' <returns>A fetched entity of type 'EntidadEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleEntidad(ByVal forceFetch As Boolean) As EntidadEntity
            ' The lazy load runs when the related entity has not been fetched yet, when the caller
            ' forces it, or when AlwaysFetchEntidad is set. It never runs while this entity is
            ' being serialized, deserialized or used in design mode. In those cases the getter
            ' just returns whatever _entidad already holds, so no database call happens in the
            ' middle of a serialization pass.
            If (Not _alreadyFetchedEntidad Or forceFetch Or _alwaysFetchEntidad) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
                Dim fetchResult As Boolean
                Dim newEntity As EntidadEntity
                ' The base class decides whether lazy loading may happen for this relation. When
                ' it says no, no query is issued and fetchResult stays False.
                Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.EntidadEntityUsingIdentidad)
                newEntity = New EntidadEntity()
                ' The new instance joins this entity's transaction before its fetch, so the read
                ' runs on the same connection and transaction as this entity. If nothing was
                ' fetched, it is taken out again further down.
                If MyBase.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(newEntity)
                End If
                fetchResult = False
                If performLazyLoading Then
                    ' The related row is looked up by this entity's own Identidad value, which is
                    ' the FK half of the composite key.
                    fetchResult = newEntity.FetchUsingPK(Me.Identidad)
                End If
                If fetchResult Then
                    If Not MyBase.ActiveContext Is Nothing Then
                        ' When a context is active, the context's own instance for that row
                        ' replaces the freshly fetched one. Every entity in the context then
                        ' shares one object per related row.
                        newEntity = CType(MyBase.ActiveContext.Get(newEntity), EntidadEntity)
                    End If
                    Me.Entidad = newEntity
                ElseIf _entidadReturnsNewIfNotFound Then
                    ' With lazy loading allowed, a miss always replaces the current reference with
                    ' the new empty EntidadEntity. With lazy loading disallowed, the empty
                    ' instance is only put in place when nothing is set yet, so an entity assigned
                    ' earlier in memory is kept.
                    If performLazyLoading OrElse (Not performLazyLoading AndAlso _entidad Is Nothing) Then
                        Me.Entidad = newEntity
                    End If
                Else
                    ' When ReturnsNewIfNotFound is False, a miss clears the reference. This also
                    ' happens when lazy loading was not allowed, because fetchResult then stays
                    ' False.
                    Me.Entidad = Nothing
                End If
                ' The flag takes the fetch result, not True. A miss, or a skipped lazy load,
                ' leaves it False, so the next access tries the database again. A placeholder from
                ' EntidadReturnsNewIfNotFound is therefore never treated as fetched.
                _alreadyFetchedEntidad = fetchResult
                If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
                    MyBase.Transaction.Remove(newEntity)
                End If
            End If
            Return _entidad
        End Function

        ''' <summary>Retrieves the related entity of type 'UsuarioCamposEntidadBancoMasterEntity', using a relation of type 'n:1'</summary>
        ''' <returns>A fetched entity of type 'UsuarioCamposEntidadBancoMasterEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleUsuarioCamposEntidadBancoMaster() As UsuarioCamposEntidadBancoMasterEntity
            Return GetSingleUsuarioCamposEntidadBancoMaster(False)
        End Function

        ''' <summary>Retrieves the related entity of type 'UsuarioCamposEntidadBancoMasterEntity', using a relation of type 'n:1'</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
        ''' <returns>A fetched entity of type 'UsuarioCamposEntidadBancoMasterEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleUsuarioCamposEntidadBancoMaster(ByVal forceFetch As Boolean) As UsuarioCamposEntidadBancoMasterEntity
            ' Same conditions as in GetSingleEntidad, applied to the
            ' UsuarioCamposEntidadBancoMaster relation.
            If (Not _alreadyFetchedUsuarioCamposEntidadBancoMaster Or forceFetch Or _alwaysFetchUsuarioCamposEntidadBancoMaster) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
                Dim fetchResult As Boolean
                Dim newEntity As UsuarioCamposEntidadBancoMasterEntity
                Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.UsuarioCamposEntidadBancoMasterEntityUsingIdusuarioCamposEntidadBancoMaster)
                newEntity = New UsuarioCamposEntidadBancoMasterEntity()
                ' The fetch runs inside this entity's transaction; the instance is removed again
                ' if nothing was fetched.
                If MyBase.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(newEntity)
                End If
                fetchResult = False
                If performLazyLoading Then
                    fetchResult = newEntity.FetchUsingPK(Me.IdusuarioCamposEntidadBancoMaster)
                End If
                If fetchResult Then
                    If Not MyBase.ActiveContext Is Nothing Then
                        ' The active context's shared instance replaces the fetched one.
                        newEntity = CType(MyBase.ActiveContext.Get(newEntity), UsuarioCamposEntidadBancoMasterEntity)
                    End If
                    Me.UsuarioCamposEntidadBancoMaster = newEntity
                ElseIf _usuarioCamposEntidadBancoMasterReturnsNewIfNotFound Then
                    ' Same rule as for Entidad: without lazy loading, a set reference is kept.
                    If performLazyLoading OrElse (Not performLazyLoading AndAlso _usuarioCamposEntidadBancoMaster Is Nothing) Then
                        Me.UsuarioCamposEntidadBancoMaster = newEntity
                    End If
                Else
                    Me.UsuarioCamposEntidadBancoMaster = Nothing
                End If
                ' Only a real fetch marks the relation as loaded.
                _alreadyFetchedUsuarioCamposEntidadBancoMaster = fetchResult
                If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
                    MyBase.Transaction.Remove(newEntity)
                End If
            End If
            Return _usuarioCamposEntidadBancoMaster
        End Function

        ''' <summary>Adds the internals to the active context. </summary>
        Protected Overrides Sub AddInternalsToContext()
            ' Both related entities join this entity's active context. An unset reference is
            ' skipped.
            If Not _entidad Is Nothing Then
                _entidad.ActiveContext = MyBase.ActiveContext
            End If
            If Not _usuarioCamposEntidadBancoMaster Is Nothing Then
                _usuarioCamposEntidadBancoMaster.ActiveContext = MyBase.ActiveContext
            End If
        End Sub

        ''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
        ''' <returns>true if succeeded, false otherwise</returns>
        Protected Overrides Function InsertEntity() As Boolean
            ' The insert goes through a fresh DAO and uses this entity's transaction, if any, for
            ' the database call.
            Dim dao As UsuarioCamposEntidadBancoMasterEntidadDAO = CType(CreateDAOInstance(), UsuarioCamposEntidadBancoMasterEntidadDAO)
            Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
        End Function

        ''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
        ''' <returns>true if succeeded, false otherwise</returns>
        Protected Overrides Function UpdateEntity() As Boolean
            Dim dao As UsuarioCamposEntidadBancoMasterEntidadDAO = CType(CreateDAOInstance(), UsuarioCamposEntidadBancoMasterEntidadDAO)
            Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
        End Function

        ''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
        ''' <param name="updateRestriction">Predicate expression, meant for concurrency checks in an Update query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
            Dim dao As UsuarioCamposEntidadBancoMasterEntidadDAO = CType(CreateDAOInstance(), UsuarioCamposEntidadBancoMasterEntidadDAO)
            ' The restriction predicate is added to the UPDATE so a concurrency check can limit
            ' which row gets updated.
            Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
        End Function

        ''' <summary>Creates a new instance of the DAO class for this entity class and returns it ready for usage. The DAO instance is created through the DAOFactory.CreateUsuarioCamposEntidadBancoMasterEntidadDAO() method</summary>
        ''' <returns>A new DAO instance, ready for usage.</returns>
        Protected Overrides Function CreateDAOInstance() As IDao
            Return DAOFactory.CreateUsuarioCamposEntidadBancoMasterEntidadDAO()
        End Function


        ''' <summary>Creates a new instance of the factory related to this entity</summary>
        ''' <returns>factory asked for, ready for use</returns>
        Protected Overrides Function CreateEntityFactory() As IEntityFactory
            Return New UsuarioCamposEntidadBancoMasterEntidadEntityFactory()
        End Function

        ''' <summary>Creates the entity fields object for this entity.</summary>
        ''' <returns>Fields object</returns>
        Protected Overridable Function CreateFields() As IEntityFields
            Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEntidadBancoMasterEntidadEntity)
        End Function

        ''' <summary>Creates a new transaction object</summary>
        ''' <param name="levelOfIsolation">The level of isolation.</param>
        ''' <param name="name">The name.</param>
        ''' <returns>A new transaction object.</returns>
        Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
            Return New Transaction(levelOfIsolation, name)
        End Function

        ''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types</summary>
        ''' <returns>A new ITypeDefaultValue instance</returns>
        Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
            Return New TypeDefaultValue()
        End Function

        ''' <summary>Initializes this instance</summary>
        ''' <param name="identidad">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="validator">The custom validator object for this UsuarioCamposEntidadBancoMasterEntidadEntity</param>
        ''' <param name="prefetchPathToUse">The actual prefetch path to use, which was passed to the InitClassFetch method</param>
        Protected Overridable Sub InitClassFetch(ByVal identidad As Integer, ByVal idusuarioCamposEntidadBancoMaster As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
            ' The order matters here. Fields must exist before Fetch writes the key values into
            ' them, and the members are reset before the fetch so a prefetch path can fill the
            ' related references.
            OnInitializing()
            Me.Validator = validator
            InitClassMembers()
            Me.Fields = CreateFields()

            Dim wasSuccesful As Boolean = Fetch(identidad, idusuarioCamposEntidadBancoMaster, prefetchPathToUse, Nothing, Nothing)
            ' A constructor call with keys that match no row leaves the entity as a new one. For
            ' example, new UsuarioCamposEntidadBancoMasterEntidadEntity(5, 12) with no such row
            ' yields IsNew = True instead of an exception.
            Me.IsNew = Not (wasSuccesful)

            OnInitialized()
        End Sub


        ''' <summary>Initializes this instance</summary>
        ''' <param name="validatorToUse">The custom validator object for this UsuarioCamposEntidadBancoMasterEntidadEntity</param>
        Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
            ' Unlike InitClassFetch, no database access happens here. The entity starts as new
            ' with fresh, empty fields.
            OnInitializing()
            Me.Fields = CreateFields()
            Me.IsNew = True
            Me.Validator = validatorToUse
            InitClassMembers()
            OnInitialized()
        End Sub

        ''' <summary>Initializes the class members</summary>
        Private Sub InitClassMembers()
            _entidad = Nothing
            ' By default, a lazy load that finds no row yields a new empty EntidadEntity instead
            ' of Nothing.
            _entidadReturnsNewIfNotFound = True
            _alwaysFetchEntidad = False
            _alreadyFetchedEntidad = False
            _usuarioCamposEntidadBancoMaster = Nothing
            _usuarioCamposEntidadBancoMasterReturnsNewIfNotFound = True
            _alwaysFetchUsuarioCamposEntidadBancoMaster = False
            _alreadyFetchedUsuarioCamposEntidadBancoMaster = False

            ' Dependency injection runs after the defaults above are in place, so injected values
            ' are not overwritten by them.
            PerformDependencyInjection()

            OnInitClassMembersComplete()
        End Sub

#Region "Custom Property Hashtable Setup"
        ''' <summary>Initializes the hashtables for the entity type and entity field custom properties. </summary>
        Private Shared Sub SetupCustomPropertyHashtables()
            ' Runs once per type, from the shared constructor. Each field gets its own empty
            ' dictionary, keyed by the property name.
            _customProperties = New Dictionary(Of String, String)()
            _fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
            Dim fieldHashtable As Dictionary(Of String, String) = Nothing
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("Identidad", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("IdusuarioCamposEntidadBancoMaster", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("ValorUsuarioCamposEntidadBancoMasterEntidad", fieldHashtable)
        End Sub
#End Region

        ''' <summary> Removes the sync logic for member _entidad</summary>
        ''' <param name="signalRelatedEntity">if set to true, it will call the related entity's UnsetRelatedEntity method</param>
        ''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
        Private Sub DesetupSyncEntidad(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
            ' Only the Identidad field index is passed, so resetting FK fields touches just that
            ' half of the composite key. The reference is cleared afterwards regardless of the
            ' flags.
            MyBase.PerformDesetupSyncRelatedEntity(_entidad, New PropertyChangedEventHandler(AddressOf OnEntidadPropertyChanged), "Entidad", UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.EntidadEntityUsingIdentidad, True, signalRelatedEntity, "UsuarioCamposEntidadBancoMasterEntidad", resetFKFields, New Integer() {CInt(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.Identidad)})
            _entidad = Nothing
        End Sub

        ''' <summary> setups the sync logic for member _entidad</summary>
        ''' <param name="relatedEntity">Instance to set as the related entity of type EntidadEntity</param>
        Private Sub SetupSyncEntidad(ByVal relatedEntity As IEntity)
            ' Setting up sync with the instance already held returns early. Without this check,
            ' the desetup below would reset the FK field and drop the handler for the very entity
            ' being kept.
            If _entidad Is relatedEntity Then
                Return
            End If
            ' The previous related entity is detached first, with a signal to it and an FK reset,
            ' so the old entity no longer tracks this one before the new reference is stored.
            DesetupSyncEntidad(True, True)
            _entidad = CType(relatedEntity, EntidadEntity)
            ' No extra field names are passed to the sync setup.
            MyBase.PerformSetupSyncRelatedEntity(_entidad, New PropertyChangedEventHandler(AddressOf OnEntidadPropertyChanged), "Entidad", UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.EntidadEntityUsingIdentidad, True, _alreadyFetchedEntidad, New String() {})

        End Sub

        ''' <summary>Handles property changed events of related entity of type 'EntidadEntity'</summary>
        ''' <param name="sender">The sender of the event</param>
        ''' <param name="e">The event arguments</param>
        Private Sub OnEntidadPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
            ' No property change of the related Entidad currently needs handling here.
            Select Case e.PropertyName
                Case Else
                    Exit Select
            End Select
        End Sub

        ''' <summary> Removes the sync logic for member _usuarioCamposEntidadBancoMaster</summary>
        ''' <param name="signalRelatedEntity">if set to true, it will call the related entity's UnsetRelatedEntity method</param>
        ''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
        Private Sub DesetupSyncUsuarioCamposEntidadBancoMaster(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
            ' Only the IdusuarioCamposEntidadBancoMaster field index is passed, so an FK reset
            ' touches just that half of the composite key.
            MyBase.PerformDesetupSyncRelatedEntity(_usuarioCamposEntidadBancoMaster, New PropertyChangedEventHandler(AddressOf OnUsuarioCamposEntidadBancoMasterPropertyChanged), "UsuarioCamposEntidadBancoMaster", UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.UsuarioCamposEntidadBancoMasterEntityUsingIdusuarioCamposEntidadBancoMaster, True, signalRelatedEntity, "UsuarioCamposEntidadBancoMasterEntidad", resetFKFields, New Integer() {CInt(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.IdusuarioCamposEntidadBancoMaster)})
            _usuarioCamposEntidadBancoMaster = Nothing
        End Sub

        ''' <summary> setups the sync logic for member _usuarioCamposEntidadBancoMaster</summary>
        ''' <param name="relatedEntity">Instance to set as the related entity of type UsuarioCamposEntidadBancoMasterEntity</param>
        Private Sub SetupSyncUsuarioCamposEntidadBancoMaster(ByVal relatedEntity As IEntity)
            ' Same early return as in SetupSyncEntidad, for the same reason.
            If _usuarioCamposEntidadBancoMaster Is relatedEntity Then
                Return
            End If
            DesetupSyncUsuarioCamposEntidadBancoMaster(True, True)
            _usuarioCamposEntidadBancoMaster = CType(relatedEntity, UsuarioCamposEntidadBancoMasterEntity)
            MyBase.PerformSetupSyncRelatedEntity(_usuarioCamposEntidadBancoMaster, New PropertyChangedEventHandler(AddressOf OnUsuarioCamposEntidadBancoMasterPropertyChanged), "UsuarioCamposEntidadBancoMaster", UsuarioCamposEntidadBancoMasterEntidadEntity.Relations.UsuarioCamposEntidadBancoMasterEntityUsingIdusuarioCamposEntidadBancoMaster, True, _alreadyFetchedUsuarioCamposEntidadBancoMaster, New String() {})

        End Sub

        ''' <summary>Handles property changed events of related entity of type 'UsuarioCamposEntidadBancoMasterEntity'</summary>
        ''' <param name="sender">The sender of the event</param>
        ''' <param name="e">The event arguments</param>
        Private Sub OnUsuarioCamposEntidadBancoMasterPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
            Select Case e.PropertyName
                Case Else
                    Exit Select
            End Select

        End Sub

        ''' <summary>Fetches the entity from the persistent storage. Will fetch all fields in the set FieldsState
        ''' This overrules any prefetch path setting: if a field is not fetched its preexisting value is NOT abandoned (reset to default) whereas in LLBLGen Pro 1.0 and before it was!</summary>
        ''' <param name="identidad">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="idusuarioCamposEntidadBancoMaster">PK value for UsuarioCamposEntidadBancoMasterEntidad which data should be fetched into this UsuarioCamposEntidadBancoMasterEntidad object</param>
        ''' <param name="prefetchPathToUse">The prefetch path  which will step over the related entity objects to eager load as well, except if noted in the excludedIncludedFields list</param>
        ''' <param name="contextToUse">Context instance. It will be used for transaction semantics (read: if it points to a Transaction it will use that transaction) and for sharing instances of retrieved
        ''' related entities in that particular context.</param>
        ''' <returns>True if the fetch succeeded, false otherwise.</returns>
        ''' <remarks>The current fields set to fetch (FieldsState) will be used to determine which fields to fetch. </remarks>
        Private Function Fetch(ByVal identidad As Integer, ByVal idusuarioCamposEntidadBancoMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            Dim wasSuccesful As Boolean = False
            Try
                OnFetch()

                Dim dao As IDao = CreateDAOInstance()

                ' The requested key values are forced into the PK fields, bypassing the normal
                ' setter, because FetchExisting reads the primary key from this entity's fields.
                ' This does not go through SetValue, so PerformDesyncSetupFKFieldChange is not
                ' triggered by these writes.
                CType(MyBase.Fields(CInt(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.Identidad)), IEntityFieldCore).ForcedCurrentValueWrite(identidad)
                CType(MyBase.Fields(CInt(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.IdusuarioCamposEntidadBancoMaster)), IEntityFieldCore).ForcedCurrentValueWrite(idusuarioCamposEntidadBancoMaster)
                dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
                ' Success is judged only by the fields' state after the fetch. A key with no
                ' matching row leaves the state other than Fetched, so the result is False.
                wasSuccesful = (Me.Fields.State = EntityState.Fetched)
            Finally
                ' OnFetchComplete runs even when the DAO throws. The exception still propagates,
                ' because there is no Catch block.
                OnFetchComplete()
            End Try
            Return wasSuccesful
        End Function

#Region "Class Property Declarations"

        ''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
        Public Shared ReadOnly Property Relations() As UsuarioCamposEntidadBancoMasterEntidadRelations
            Get
                ' A new relations object is created on every call, so the result can be used
                ' without sharing state.
                Return New UsuarioCamposEntidadBancoMasterEntidadRelations()
            End Get
        End Property

        ''' <summary>The custom properties for this entity type.</summary>
        Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
            Get
                Return _customProperties
            End Get
        End Property

        ''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Entidad' for this entity.</summary>
        ''' <returns>Ready to use IPrefetchPathElement implementation.</returns>
        Public Shared ReadOnly Property PrefetchPathEntidad() As IPrefetchPathElement
            Get
                ' The 38 matches LLBLGenProEntityTypeValue of this entity. Index 0 relies on
                ' GetRelationsForField returning exactly one relation for "Entidad".
                Return New PrefetchPathElement(New EntidadCollection(), CType(GetRelationsForField("Entidad")(0), IEntityRelation), 38, 19, 0, Nothing, Nothing, Nothing, "Entidad", RelationType.ManyToOne)
            End Get
        End Property

        ''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'UsuarioCamposEntidadBancoMaster' for this entity.</summary>
        ''' <returns>Ready to use IPrefetchPathElement implementation.</returns>
        Public Shared ReadOnly Property PrefetchPathUsuarioCamposEntidadBancoMaster() As IPrefetchPathElement
            Get
                ' Same as PrefetchPathEntidad, but for the relation on
                ' IdusuarioCamposEntidadBancoMaster.
                Return New PrefetchPathElement(New UsuarioCamposEntidadBancoMasterCollection(), CType(GetRelationsForField("UsuarioCamposEntidadBancoMaster")(0), IEntityRelation), 38, 37, 0, Nothing, Nothing, Nothing, "UsuarioCamposEntidadBancoMaster", RelationType.ManyToOne)
            End Get
        End Property

        ''' <summary>Returns the full name for this entity.</summary>
        <XmlIgnore(), Browsable(False)> _
        Public Overrides ReadOnly Property LLBLGenProEntityName() As String
            Get
                Return "UsuarioCamposEntidadBancoMasterEntidadEntity"
            End Get
        End Property

        ''' <summary>The custom properties for the type of this entity instance.</summary>
        <Browsable(False), XmlIgnore()> _
        Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
            Get
                Return CustomProperties
            End Get
        End Property

        ''' <summary>The custom properties for the fields of this entity type.</summary>
        Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return _fieldsCustomProperties
            End Get
        End Property

        ''' <summary>The custom properties for the fields of the type of this entity instance.</summary>
        <XmlIgnore(), Browsable(False)> _
        Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return FieldsCustomProperties
            End Get
        End Property

        ''' <summary>The Identidad property of the Entity UsuarioCamposEntidadBancoMasterEntidad</summary>
        Public Overridable Property Identidad() As Integer
            Get
                Return CInt(GetValue(CInt(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.Identidad), True))
            End Get
            Set(ByVal value As Integer)
                SetValue(CInt(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.Identidad), value, True)
            End Set
        End Property

        ''' <summary>The IdusuarioCamposEntidadBancoMaster property of the Entity UsuarioCamposEntidadBancoMasterEntidad</summary>
        Public Overridable Property IdusuarioCamposEntidadBancoMaster() As Integer
            Get
                Return CInt(GetValue(CInt(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.IdusuarioCamposEntidadBancoMaster), True))
            End Get
            Set(ByVal value As Integer)
                SetValue(CInt(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.IdusuarioCamposEntidadBancoMaster), value, True)
            End Set
        End Property

        ''' <summary>The ValorUsuarioCamposEntidadBancoMasterEntidad property of the Entity UsuarioCamposEntidadBancoMasterEntidad</summary>
        Public Overridable Property ValorUsuarioCamposEntidadBancoMasterEntidad() As String
            Get
                Return CStr(GetValue(CInt(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.ValorUsuarioCamposEntidadBancoMasterEntidad), True))
            End Get
            Set(ByVal value As String)
                SetValue(CInt(UsuarioCamposEntidadBancoMasterEntidadFieldIndex.ValorUsuarioCamposEntidadBancoMasterEntidad), value, True)
            End Set
        End Property

        ''' <summary>Gets / sets related entity of type 'EntidadEntity'. This property is not visible in databound grids.</summary>
        <Browsable(False)> _
        Public Overridable Property Entidad() As EntidadEntity
            Get
                Return GetSingleEntidad(False)
            End Get
            Set(ByVal value As EntidadEntity)
                ' During deserialization the sync is set up directly on this side only. Otherwise
                ' the assignment is routed through the related entity, using the name under which
                ' this entity is known there.
                If Me.IsDeserializing Then
                    SetupSyncEntidad(value)
                Else
                    ' Assigning Nothing only acts when a related entity is currently set. It asks
                    ' that entity to unset this one, and if nothing is set this is a no-op.
                    If value Is Nothing Then
                        If Not _entidad Is Nothing Then
                            _entidad.UnsetRelatedEntity(Me, "UsuarioCamposEntidadBancoMasterEntidad")
                        End If
                    Else
                        ' Re-assigning the same instance does nothing, which keeps the FK field
                        ' and the sync handlers untouched.
                        If Not _entidad Is value Then
                            CType(value, IEntity).SetRelatedEntity(Me, "UsuarioCamposEntidadBancoMasterEntidad")
                        End If
                    End If
                End If
            End Set
        End Property

        ''' <summary>Gets / sets the lazy loading flag for Entidad. When set to true, Entidad is always refetched from the persistent storage.</summary>
        <Browsable(False)> _
        Public Property AlwaysFetchEntidad() As Boolean
            Get
                Return _alwaysFetchEntidad
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchEntidad = value
            End Set
        End Property

        ''' <summary>Gets / Sets the lazy loading flag if the property Entidad already has been fetched. Setting this property to false when Entidad has been fetched
        ''' will set Entidad to Nothing as well.</summary>
        <Browsable(False)> _
        Public Property AlreadyFetchedEntidad() As Boolean
            Get
                Return _alreadyFetchedEntidad
            End Get
            Set(ByVal value As Boolean)
                ' Turning the flag from True to False also drops the held entity, so the next
                ' access reloads it. Setting it to True keeps whatever reference is held.
                If _alreadyFetchedEntidad AndAlso Not value Then
                    DesetupSyncEntidad(True, False)
                End If
                _alreadyFetchedEntidad = value
            End Set
        End Property

        ''' <summary>Gets / sets the flag for what to do if the related entity available through the property Entidad is not found
        ''' in the database. When set to true, Entidad will return a new entity instance if the related entity is not found, otherwise Nothing be returned.</summary>
        <Browsable(False)> _
        Public Property EntidadReturnsNewIfNotFound() As Boolean
            Get
                Return _entidadReturnsNewIfNotFound
            End Get
            Set(ByVal value As Boolean)
                _entidadReturnsNewIfNotFound = value
            End Set
        End Property

        ''' <summary>Gets / sets related entity of type 'UsuarioCamposEntidadBancoMasterEntity'. This property is not visible in databound grids.</summary>
        <Browsable(False)> _
        Public Overridable Property UsuarioCamposEntidadBancoMaster() As UsuarioCamposEntidadBancoMasterEntity
            Get
                Return GetSingleUsuarioCamposEntidadBancoMaster(False)
            End Get
            Set(ByVal value As UsuarioCamposEntidadBancoMasterEntity)
                ' Same routing as the Entidad setter: a direct setup during deserialization,
                ' otherwise through the related entity.
                If Me.IsDeserializing Then
                    SetupSyncUsuarioCamposEntidadBancoMaster(value)
                Else
                    If value Is Nothing Then
                        If Not _usuarioCamposEntidadBancoMaster Is Nothing Then
                            _usuarioCamposEntidadBancoMaster.UnsetRelatedEntity(Me, "UsuarioCamposEntidadBancoMasterEntidad")
                        End If
                    Else
                        If Not _usuarioCamposEntidadBancoMaster Is value Then
                            CType(value, IEntity).SetRelatedEntity(Me, "UsuarioCamposEntidadBancoMasterEntidad")
                        End If
                    End If
                End If
            End Set
        End Property

        ''' <summary>Gets / sets the lazy loading flag for UsuarioCamposEntidadBancoMaster. When set to true, UsuarioCamposEntidadBancoMaster is always refetched from the persistent storage.</summary>
        <Browsable(False)> _
        Public Property AlwaysFetchUsuarioCamposEntidadBancoMaster() As Boolean
            Get
                Return _alwaysFetchUsuarioCamposEntidadBancoMaster
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchUsuarioCamposEntidadBancoMaster = value
            End Set
        End Property

        ''' <summary>Gets / Sets the lazy loading flag if the property UsuarioCamposEntidadBancoMaster already has been fetched. Setting this property to false when UsuarioCamposEntidadBancoMaster has been fetched
        ''' will set UsuarioCamposEntidadBancoMaster to Nothing as well.</summary>
        <Browsable(False)> _
        Public Property AlreadyFetchedUsuarioCamposEntidadBancoMaster() As Boolean
            Get
                Return _alreadyFetchedUsuarioCamposEntidadBancoMaster
            End Get
            Set(ByVal value As Boolean)
                ' Same rule for UsuarioCamposEntidadBancoMaster: clearing the flag clears the
                ' reference.
                If _alreadyFetchedUsuarioCamposEntidadBancoMaster AndAlso Not value Then
                    DesetupSyncUsuarioCamposEntidadBancoMaster(True, False)
                End If
                _alreadyFetchedUsuarioCamposEntidadBancoMaster = value
            End Set
        End Property

        ''' <summary>Gets / sets the flag for what to do if the related entity available through the property UsuarioCamposEntidadBancoMaster is not found
        ''' in the database. When set to true, UsuarioCamposEntidadBancoMaster will return a new entity instance if the related entity is not found, otherwise Nothing be returned.</summary>
        <Browsable(False)> _
        Public Property UsuarioCamposEntidadBancoMasterReturnsNewIfNotFound() As Boolean
            Get
                Return _usuarioCamposEntidadBancoMasterReturnsNewIfNotFound
            End Get
            Set(ByVal value As Boolean)
                _usuarioCamposEntidadBancoMasterReturnsNewIfNotFound = value
            End Set
        End Property

        ''' <summary>Gets the type of the hierarchy this entity is in. </summary>
        <XmlIgnore(), Browsable(False)> _
        Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
            Get
                Return InheritanceHierarchyType.None
            End Get
        End Property

        ''' <summary>Gets or sets a value indicating whether this entity is a subtype</summary>
        <Browsable(False), XmlIgnore()> _
        Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Returns the EntityType enum value for this entity.</summary>
        <XmlIgnore(), Browsable(False)> _
        Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
            Get
                ' This value must match the first number passed to both PrefetchPathElement
                ' constructors above.
                Return 38
            End Get
        End Property
#End Region

#Region "Nested Types"
        ''' <summary>Holds the names of the related entity members of this entity.</summary>
        Public NotInheritable Class MemberNames
            ''' <summary>
            ''' These strings must match the names used in GetRelatedData, GetRelationsForField,
            ''' SetRelatedEntity and SetRelatedEntityProperty.
            ''' </summary>
            Public Shared ReadOnly Entidad As String = "Entidad"
            Public Shared ReadOnly UsuarioCamposEntidadBancoMaster As String = "UsuarioCamposEntidadBancoMaster"

            ''' <summary>
            ''' The private constructor keeps this holder of names from being instantiated.
            ''' </summary>
            Private Sub New()
            End Sub
        End Class
#End Region

    End Class
End Namespace
