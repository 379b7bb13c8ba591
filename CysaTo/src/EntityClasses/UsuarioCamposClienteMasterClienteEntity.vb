Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses

Namespace EntityClasses

    ''' <summary>Entity class which represents the entity 'UsuarioCamposClienteMasterCliente'.</summary>
    <Serializable()> _
    Public Class UsuarioCamposClienteMasterClienteEntity
        Inherits CommonEntityBase

#Region "Private Members"

        Private WithEvents _cliente As ClienteEntity
        Private _alwaysFetchCliente, _alreadyFetchedCliente, _clienteReturnsNewIfNotFound As Boolean
        Private WithEvents _usuarioCamposClienteMaster As UsuarioCamposClienteMasterEntity
        Private _alwaysFetchUsuarioCamposClienteMaster, _alreadyFetchedUsuarioCamposClienteMaster, _usuarioCamposClienteMasterReturnsNewIfNotFound As Boolean

        Private Shared _customProperties As Dictionary(Of String, String)
        Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#End Region

#Region "Class Property Declarations"

        ''' <summary>Returns a hashtable with the custom properties for this Entity, which can be extended by the developer in partial classes. 
        ''' The properties of the hashtable differ per Entity type.</summary>
        Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
            Get
                Return _customProperties
            End Get
        End Property

        ''' <summary>Returns prefetch path elements which will load this entity with its directly related entities in one go.</summary>
        Public Shared ReadOnly Property PrefetchPathCliente() As IPrefetchPathElement
            Get
                ' The relation is looked up by the navigator name "Cliente", which must match the
                ' case in GetRelationsForField.
                Return New PrefetchPathElement(New CysaTo.CollectionClasses.ClienteCollection(), _
                    CType(GetRelationsForField("Cliente")(0), IEntityRelation), _
                    CInt(EntityType.UsuarioCamposClienteMasterClienteEntity), CInt(EntityType.ClienteEntity), 0, Nothing, Nothing, Nothing, "Cliente", RelationType.ManyToOne)
            End Get
        End Property

        ''' <summary>Returns prefetch path elements which will load this entity with its directly related entities in one go.</summary>
        Public Shared ReadOnly Property PrefetchPathUsuarioCamposClienteMaster() As IPrefetchPathElement
            Get
                Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection(), _
                    CType(GetRelationsForField("UsuarioCamposClienteMaster")(0), IEntityRelation), _
                    CInt(EntityType.UsuarioCamposClienteMasterClienteEntity), CInt(EntityType.UsuarioCamposClienteMasterEntity), 0, Nothing, Nothing, Nothing, "UsuarioCamposClienteMaster", RelationType.ManyToOne)
            End Get
        End Property

        <XmlIgnore()> _
        <Browsable(False)> _
        Public Overrides ReadOnly Property LLBLGenProEntityName() As String
            Get
                Return "UsuarioCamposClienteMasterClienteEntity"
            End Get
        End Property

        <XmlIgnore()> _
        <Browsable(False)> _
        Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
            Get
                Return CustomProperties
            End Get
        End Property

        ''' <summary>Returns a hashtable with the custom properties for the Fields of this Entity, which can be extended by the developer in partial classes.
        ''' The hashtable contains per fieldname a hashtable with the custom properties for that field. The properties of the hashtable differ per entity type.</summary>
        Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return _fieldsCustomProperties
            End Get
        End Property

        <Browsable(False)> _
        <XmlIgnore()> _
        Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return FieldsCustomProperties
            End Get
        End Property

        ''' <summary>The Idcliente property of the Entity UsuarioCamposClienteMasterCliente</summary>
        Public Overridable Property Idcliente() As Integer
            Get
                Return CInt(MyBase.GetValue(CInt(UsuarioCamposClienteMasterClienteFieldIndex.Idcliente), True))
            End Get
            Set(Value As Integer)
                MyBase.SetValue(CInt(UsuarioCamposClienteMasterClienteFieldIndex.Idcliente), Value, True)
            End Set
        End Property

        ''' <summary>The IdusuarioCamposClienteMaster property of the Entity UsuarioCamposClienteMasterCliente</summary>
        Public Overridable Property IdusuarioCamposClienteMaster() As Integer
            Get
                Return CInt(MyBase.GetValue(CInt(UsuarioCamposClienteMasterClienteFieldIndex.IdusuarioCamposClienteMaster), True))
            End Get
            Set(Value As Integer)
                MyBase.SetValue(CInt(UsuarioCamposClienteMasterClienteFieldIndex.IdusuarioCamposClienteMaster), Value, True)
            End Set
        End Property

        ''' <summary>The ValorUsuarioCamposClienteMasterCliente property of the Entity UsuarioCamposClienteMasterCliente</summary>
        Public Overridable Property ValorUsuarioCamposClienteMasterCliente() As String
            Get
                Return CStr(MyBase.GetValue(CInt(UsuarioCamposClienteMasterClienteFieldIndex.ValorUsuarioCamposClienteMasterCliente), True))
            End Get
            Set(Value As String)
                MyBase.SetValue(CInt(UsuarioCamposClienteMasterClienteFieldIndex.ValorUsuarioCamposClienteMasterCliente), Value, True)
            End Set
        End Property

        <Browsable(False)> _
        Public Overridable Property Cliente() As ClienteEntity
            Get
                Return GetSingleCliente(False)
            End Get
            Set(value As ClienteEntity)
                ' During deserialization only the local sync is set up. The related entity is not
                ' told, since the graph is still being rebuilt.
                If IsDeserializing Then
                    SetupSyncCliente(value)
                Else
                    If value Is Nothing Then
                        If Not _cliente Is Nothing Then
                            ' Clearing goes through the current related entity, so both sides of
                            ' the relation drop the link. Setting Nothing when nothing is held is
                            ' a no-op.
                            _cliente.UnsetRelatedEntity(Me, "UsuarioCamposClienteMasterCliente")
                        End If
                    Else
                        ' Assigning the instance already held does nothing. Any other instance is
                        ' attached through its own SetRelatedEntity, so both sides are updated.
                        If value IsNot _cliente Then
                            CType(value, IEntity).SetRelatedEntity(Me, "UsuarioCamposClienteMasterCliente")
                        End If
                    End If
                End If
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchCliente() As Boolean
            Get
                Return _alwaysFetchCliente
            End Get
            Set(value As Boolean)
                _alwaysFetchCliente = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedCliente() As Boolean
            Get
                Return _alreadyFetchedCliente
            End Get
            Set(value As Boolean)
                ' Clearing the flag also drops the cached entity, so the next access reloads from
                ' the database. Setting it to True keeps the current reference.
                If _alreadyFetchedCliente AndAlso Not value Then
                    DesetupSyncCliente(True, False)
                End If
                _alreadyFetchedCliente = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property ClienteReturnsNewIfNotFound() As Boolean
            Get
                Return _clienteReturnsNewIfNotFound
            End Get
            Set(value As Boolean)
                _clienteReturnsNewIfNotFound = value
            End Set
        End Property

        <Browsable(False)> _
        Public Overridable Property UsuarioCamposClienteMaster() As UsuarioCamposClienteMasterEntity
            Get
                Return GetSingleUsuarioCamposClienteMaster(False)
            End Get
            Set(value As UsuarioCamposClienteMasterEntity)
                If IsDeserializing Then
                    SetupSyncUsuarioCamposClienteMaster(value)
                Else
                    If value Is Nothing Then
                        ' Same two-sided unlinking as the Cliente setter. Nothing is a no-op when
                        ' no entity is held.
                        If Not _usuarioCamposClienteMaster Is Nothing Then
                            _usuarioCamposClienteMaster.UnsetRelatedEntity(Me, "UsuarioCamposClienteMasterCliente")
                        End If
                    Else
                        If value IsNot _usuarioCamposClienteMaster Then
                            CType(value, IEntity).SetRelatedEntity(Me, "UsuarioCamposClienteMasterCliente")
                        End If
                    End If
                End If
            End Set
        End Property
        ''' <summary>UsuarioCamposClienteMaster con el nombre que usan los llamadores.</summary>
        Public Function SingleUsuarioCamposClienteMaster() As UsuarioCamposClienteMasterEntity
            Return Me.UsuarioCamposClienteMaster
        End Function

        <Browsable(False)> _
        Public Property AlwaysFetchUsuarioCamposClienteMaster() As Boolean
            Get
                Return _alwaysFetchUsuarioCamposClienteMaster
            End Get
            Set(value As Boolean)
                _alwaysFetchUsuarioCamposClienteMaster = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedUsuarioCamposClienteMaster() As Boolean
            Get
                Return _alreadyFetchedUsuarioCamposClienteMaster
            End Get
            Set(value As Boolean)
                ' Resetting the flag discards the cached field definition so the next read
                ' refetches it.
                If _alreadyFetchedUsuarioCamposClienteMaster AndAlso Not value Then
                    DesetupSyncUsuarioCamposClienteMaster(True, False)
                End If
                _alreadyFetchedUsuarioCamposClienteMaster = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property UsuarioCamposClienteMasterReturnsNewIfNotFound() As Boolean
            Get
                Return _usuarioCamposClienteMasterReturnsNewIfNotFound
            End Get
            Set(value As Boolean)
                _usuarioCamposClienteMasterReturnsNewIfNotFound = value
            End Set
        End Property

        <XmlIgnore()> _
        <Browsable(False)> _
        Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
            Get
                Return InheritanceHierarchyType.None
            End Get
        End Property

        <Browsable(False)> _
        <XmlIgnore()> _
        Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
            Get
                Return False
            End Get
        End Property

        <XmlIgnore()> _
        <Browsable(False)> _
        Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
            Get
                Return CInt(EntityType.UsuarioCamposClienteMasterClienteEntity)
            End Get
        End Property

#End Region

#Region "Constructors"

        ''' <summary>Static CTor for setting up custom property hashtables.</summary>
        Shared Sub New()
            SetupCustomPropertyHashtables()
        End Sub

        ''' <summary>CTor</summary>
        Public Sub New()
            Me.InitClassEmpty(Nothing)
        End Sub

        ''' <summary>CTor</summary>
        Public Sub New( _
                ByVal idcliente As Integer, _
                ByVal idusuarioCamposClienteMaster As Integer)

            Me.InitClassFetch(idcliente, idusuarioCamposClienteMaster, Nothing, Nothing)
        End Sub

        ''' <summary>CTor</summary>
        Public Sub New( _
                ByVal idcliente As Integer, _
                ByVal idusuarioCamposClienteMaster As Integer, _
                ByVal prefetchPathToUse As IPrefetchPath)

            Me.InitClassFetch(idcliente, idusuarioCamposClienteMaster, Nothing, prefetchPathToUse)
        End Sub

        ''' <summary>CTor</summary>
        Public Sub New( _
                ByVal idcliente As Integer, _
                ByVal idusuarioCamposClienteMaster As Integer, _
                ByVal validator As IValidator)

            Me.InitClassFetch(idcliente, idusuarioCamposClienteMaster, validator, Nothing)
        End Sub

        ''' <summary>Protected CTor for deserialization</summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            ' Field values are restored by the base class first. The keys read below must match
            ' the names written in GetObjectData exactly, or deserialization fails.
            MyBase.New(info, context)
            _cliente = CType(info.GetValue("_cliente", GetType(ClienteEntity)), ClienteEntity)
            If Not _cliente Is Nothing Then
                ' Event subscriptions are not part of the serialized data, so the AfterSave
                ' handler is attached again to each restored related entity. A Nothing value,
                ' written for entities marked for deletion, is skipped.
                AddHandler _cliente.AfterSave, AddressOf OnEntityAfterSave
            End If
            _clienteReturnsNewIfNotFound = info.GetBoolean("_clienteReturnsNewIfNotFound")
            _alwaysFetchCliente = info.GetBoolean("_alwaysFetchCliente")
            _alreadyFetchedCliente = info.GetBoolean("_alreadyFetchedCliente")

            _usuarioCamposClienteMaster = CType(info.GetValue("_usuarioCamposClienteMaster", GetType(UsuarioCamposClienteMasterEntity)), UsuarioCamposClienteMasterEntity)
            If Not _usuarioCamposClienteMaster Is Nothing Then
                AddHandler _usuarioCamposClienteMaster.AfterSave, AddressOf OnEntityAfterSave
            End If
            _usuarioCamposClienteMasterReturnsNewIfNotFound = info.GetBoolean("_usuarioCamposClienteMasterReturnsNewIfNotFound")
            _alwaysFetchUsuarioCamposClienteMaster = info.GetBoolean("_alwaysFetchUsuarioCamposClienteMaster")
            _alreadyFetchedUsuarioCamposClienteMaster = info.GetBoolean("_alreadyFetchedUsuarioCamposClienteMaster")

            ' Runs last, after both related references and their flags are restored.
            MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
        End Sub

#End Region

#Region "ReadXml override"

        ''' <summary>Used during the deserialization to overrule the default fieldvalue setting per field. Used internally only</summary>
        Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
            ' Called when a foreign-key field changes during deserialization or XML reading. The
            ' stale related reference is dropped and the fetched flag is cleared, so the next
            ' access loads the entity that matches the new key.
            Select Case fieldIndex
                Case CInt(UsuarioCamposClienteMasterClienteFieldIndex.Idcliente)
                    ' Signals the related entity to drop its back-reference. The FK fields are not
                    ' reset, because they already hold the new value.
                    DesetupSyncCliente(True, False)
                    _alreadyFetchedCliente = False
                Case CInt(UsuarioCamposClienteMasterClienteFieldIndex.IdusuarioCamposClienteMaster)
                    DesetupSyncUsuarioCamposClienteMaster(True, False)
                    _alreadyFetchedUsuarioCamposClienteMaster = False
                Case Else
                    ' Any other field falls through to the base behaviour.
                    MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
            End Select
        End Sub

        ''' <summary>Returns the inheritance info provider instance of this entity, used when the entity is saved</summary>
        Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
            Return InheritanceInfoProviderSingleton.GetInstance()
        End Function

        ''' <summary>Implements code which will fix object fields which are out of sync after a readxml executed, but have a state so the normal
        ''' synchronization isn't done.</summary>
        Protected Overrides Sub PostReadXmlFixups()
            ' After ReadXml, a related entity counts as fetched exactly when one was read from the
            ' XML. This keeps the getter from lazy loading over it.
            _alreadyFetchedCliente = (_cliente IsNot Nothing)
            _alreadyFetchedUsuarioCamposClienteMaster = (_usuarioCamposClienteMaster IsNot Nothing)
        End Sub

        ''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
        Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
            Return GetRelationsForField(fieldName)
        End Function

        ''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
        Public Shared Function GetRelationsForField(ByVal fieldName As String) As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
            ' Unknown field names give an empty collection. The prefetch path properties index the
            ' result at 0, so they rely on the two names listed here.
            Dim toReturn As New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
            Select Case fieldName
                Case "Cliente" : toReturn.Add(UsuarioCamposClienteMasterClienteEntity.Relations.ClienteEntityUsingIdcliente)
                Case "UsuarioCamposClienteMaster" : toReturn.Add(UsuarioCamposClienteMasterClienteEntity.Relations.UsuarioCamposClienteMasterEntityUsingIdusuarioCamposClienteMaster)
            End Select

            Return toReturn
        End Function

#End Region

#Region "Custom Serialize code"

        ''' <summary>Custom serialization code. Handles serialization of related entities.</summary>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
            Dim toSerialize As IEntity = Nothing
            Dim toSerializeCollection As IEntityCollection = Nothing
            toSerialize = Nothing
            toSerialize = Nothing

            ' A related entity is written only while this entity is not marked for deletion.
            ' Otherwise Nothing is stored under the same key, which keeps the key set constant for
            ' the deserializing constructor.
            If Not MarkedForDeletion Then
                toSerialize = _cliente
            End If
            info.AddValue("_cliente", toSerialize)
            info.AddValue("_clienteReturnsNewIfNotFound", _clienteReturnsNewIfNotFound)
            info.AddValue("_alwaysFetchCliente", _alwaysFetchCliente)
            info.AddValue("_alreadyFetchedCliente", _alreadyFetchedCliente)
            toSerialize = Nothing

            If Not MarkedForDeletion Then
                toSerialize = _usuarioCamposClienteMaster
            End If
            info.AddValue("_usuarioCamposClienteMaster", toSerialize)
            info.AddValue("_usuarioCamposClienteMasterReturnsNewIfNotFound", _usuarioCamposClienteMasterReturnsNewIfNotFound)
            info.AddValue("_alwaysFetchUsuarioCamposClienteMaster", _alwaysFetchUsuarioCamposClienteMaster)
            info.AddValue("_alreadyFetchedUsuarioCamposClienteMaster", _alreadyFetchedUsuarioCamposClienteMaster)
            ' Base data is added after the entity-specific values.
            MyBase.GetObjectData(info, context)
        End Sub

        ''' <summary>Sets the related entity property to the entity specified. It does the right thing based on the relation specified.</summary>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
            Select Case propertyName
                Case "Cliente"
                    ' Marked as fetched before assigning, so the supplied entity is synced as
                    ' already loaded and is not replaced by a later lazy load.
                    _alreadyFetchedCliente = True
                    Me.Cliente = CType(entity, ClienteEntity)
                Case "UsuarioCamposClienteMaster"
                    _alreadyFetchedUsuarioCamposClienteMaster = True
                    Me.UsuarioCamposClienteMaster = CType(entity, UsuarioCamposClienteMasterEntity)
            End Select
        End Sub

        ''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
            Select Case fieldName
                Case "Cliente"
                    ' Only the local side is synced here. The caller is the side that initiated
                    ' the link.
                    SetupSyncCliente(relatedEntity)
                Case "UsuarioCamposClienteMaster"
                    SetupSyncUsuarioCamposClienteMaster(relatedEntity)
            End Select
        End Sub

        ''' <summary>Unsets a related entity, if the related entity is referenced by this entity.</summary>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
            Select Case fieldName
                Case "Cliente"
                    ' The related entity is not signalled back, because it started the unlink. The
                    ' FK field Idcliente is reset to match the missing reference.
                    DesetupSyncCliente(False, True)
                Case "UsuarioCamposClienteMaster"
                    DesetupSyncUsuarioCamposClienteMaster(False, True)
            End Select
        End Sub

        ''' <summary>Gets the list of entities related to this one which this entity depends on.</summary>
        Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
            Dim toReturn As New List(Of IEntity)()
            If _cliente IsNot Nothing Then
                toReturn.Add(_cliente)
            End If
            If _usuarioCamposClienteMaster IsNot Nothing Then
                toReturn.Add(_usuarioCamposClienteMaster)
            End If

            Return toReturn
        End Function

        ''' <summary>Gets the list of entities related to this one which depend on this entity (entities with FK fields pointing to this entity).</summary>
        Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
            Dim toReturn As New List(Of IEntity)()
            Return toReturn
        End Function

        ''' <summary>Gets the list of entity collections held by this entity.</summary>
        Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
            Dim toReturn As New List(Of IEntityCollection)()
            Return toReturn
        End Function

#End Region

#Region "Fetch & Refetch"

        ''' <summary>Fetches a single instance of UsuarioCamposClienteMasterClienteEntity using the PK fields as search criteria.</summary>
        Public Function FetchUsingPK( _
                ByVal idcliente As Integer, _
                ByVal idusuarioCamposClienteMaster As Integer) _
                As Boolean

            Return FetchUsingPK(idcliente, idusuarioCamposClienteMaster, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Fetches a single instance of UsuarioCamposClienteMasterClienteEntity using the PK fields as search criteria.</summary>
        Public Function FetchUsingPK( _
                ByVal idcliente As Integer, _
                ByVal idusuarioCamposClienteMaster As Integer, _
                ByVal prefetchPathToUse As IPrefetchPath) _
                As Boolean

            Return FetchUsingPK(idcliente, idusuarioCamposClienteMaster, prefetchPathToUse, Nothing, Nothing)
        End Function

        ''' <summary>Fetches a single instance of UsuarioCamposClienteMasterClienteEntity using the PK fields as search criteria.</summary>
        Public Function FetchUsingPK( _
                ByVal idcliente As Integer, _
                ByVal idusuarioCamposClienteMaster As Integer, _
                ByVal prefetchPathToUse As IPrefetchPath, _
                ByVal contextToUse As Context) _
                As Boolean

            Return Fetch(idcliente, idusuarioCamposClienteMaster, prefetchPathToUse, contextToUse, Nothing)
        End Function

        ''' <summary>Fetches a single instance of UsuarioCamposClienteMasterClienteEntity using the PK fields as search criteria.</summary>
        Public Function FetchUsingPK( _
                ByVal idcliente As Integer, _
                ByVal idusuarioCamposClienteMaster As Integer, _
                ByVal prefetchPathToUse As IPrefetchPath, _
                ByVal contextToUse As Context, _
                ByVal excludedIncludedFields As ExcludeIncludeFieldsList) _
                As Boolean

            Return Fetch(idcliente, idusuarioCamposClienteMaster, prefetchPathToUse, contextToUse, excludedIncludedFields)
        End Function

        ''' <summary> Refetches this entity from the persistent storage</summary>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overrides Function Refetch() As Boolean
            ' Refetches by the key values now in memory. If they were changed without saving, a
            ' different row, or none, is loaded.
            Return Fetch(Idcliente, IdusuarioCamposClienteMaster, Nothing, Nothing, Nothing)
        End Function

#End Region

#Region "Field mapping definition"

        ''' <summary>Tests if the original value of the field with the fieldIndex specified is NULL (Nothing in VB).</summary>
        ''' <param name="fieldIndex">Index of the field to test if its original value is Null</param>
        ''' <returns>True if original field value in the Entity is Null, false otherwise</returns>
        Public Function TestOriginalFieldValueForNull(fieldIndex As UsuarioCamposClienteMasterClienteFieldIndex) As Boolean
            ' Reads the field's null state as held in the fields object. The next method checks
            ' the current value instead.
            Return Me.Fields(CInt(fieldIndex)).IsNull
        End Function

        ''' <summary>Tests if the current value in memory of the field with the fieldIndex specified is NULL (Nothing in VB).</summary>
        ''' <param name="fieldIndex">Index of the field to test if its current value is Null</param>
        ''' <returns>True if field in the Entity holds a Null value, false otherwise</returns>
        Public Function TestCurrentFieldValueForNull(fieldIndex As UsuarioCamposClienteMasterClienteFieldIndex) As Boolean
            Return CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
        End Function

#End Region

#Region "Relation gathering code"

        ''' <summary>Gets a list of all relations available for this entity.</summary>
        ''' <returns>a list of all relations</returns>
        Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
            Return New CysaTo.RelationClasses.UsuarioCamposClienteMasterClienteRelations().GetAllRelations()
        End Function

#End Region

#Region "Get related Entities of type 'ClienteEntity'"

        ''' <summary>Retrieves the related entity of type 'ClienteEntity', using a relation of type 'n:1'</summary>
        ''' <returns>A fetched entity of type 'ClienteEntity'</returns>
        Public Overridable Function GetSingleCliente() As ClienteEntity
            Return GetSingleCliente(False)
        End Function

        ''' <summary>Retrieves the related entity of type 'ClienteEntity', using a relation of type 'n:1'</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
        ''' <returns>A fetched entity of type 'ClienteEntity'</returns>
        Public Overridable Function GetSingleCliente(forceFetch As Boolean) As ClienteEntity
            ' Lazy load runs when the entity has not been fetched yet, when the caller forces it,
            ' or when AlwaysFetchCliente is set. It never runs while serializing, deserializing or
            ' in design mode, because a database call there would change the object graph being
            ' written or read. In those states the cached _cliente is returned as is, which may be
            ' Nothing.
            If (Not _alreadyFetchedCliente Or forceFetch Or _alwaysFetchCliente) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
                Dim performLazyLoading As Boolean = CheckIfLazyLoadingShouldOccur(UsuarioCamposClienteMasterClienteEntity.Relations.ClienteEntityUsingIdcliente)
                ' A fresh entity is created on every lazy-load attempt. It becomes the result on
                ' success, or the empty placeholder when ClienteReturnsNewIfNotFound is set.
                Dim newEntity As ClienteEntity = New ClienteEntity()
                If ParticipatesInTransaction Then
                    ' The candidate joins the running transaction before the fetch so its read
                    ' uses the same connection. It is removed again below if the fetch fails.
                    Transaction.Add(CType(newEntity, ITransactionalElement))
                End If
                Dim wasSuccesful As Boolean = False
                If performLazyLoading Then
                    wasSuccesful = newEntity.FetchUsingPK(Idcliente)
                End If

                If wasSuccesful Then
                    If Not ActiveContext Is Nothing Then
                        ' With an active context, the context's own instance for this key replaces
                        ' the freshly fetched one, so one row maps to one object within that
                        ' context.
                        newEntity = CType(ActiveContext.[Get](newEntity), ClienteEntity)
                    End If
                    Me.Cliente = newEntity
                Else
                    If _clienteReturnsNewIfNotFound Then
                        ' If a fetch was attempted and failed, the placeholder replaces whatever
                        ' was held. If lazy loading was skipped, the placeholder is only assigned
                        ' when nothing is held, so an entity set in memory is not thrown away.
                        If performLazyLoading OrElse (Not performLazyLoading AndAlso _cliente Is Nothing) Then
                            Me.Cliente = newEntity
                        End If
                    Else
                        Me.Cliente = Nothing
                    End If
                End If

                ' The flag follows the fetch result, not the assignment. After a failed fetch, or
                ' after returning a placeholder, the next access tries the database again.
                _alreadyFetchedCliente = wasSuccesful
                If ParticipatesInTransaction AndAlso Not wasSuccesful Then
                    ' Only failed candidates leave the transaction. A successfully fetched Cliente
                    ' stays enlisted until the transaction ends.
                    Transaction.Remove(newEntity)
                End If
            End If
            Return _cliente
        End Function

#End Region

#Region "Get related Entities of type 'UsuarioCamposClienteMasterEntity'"

        ''' <summary>Retrieves the related entity of type 'UsuarioCamposClienteMasterEntity', using a relation of type 'n:1'</summary>
        ''' <returns>A fetched entity of type 'UsuarioCamposClienteMasterEntity'</returns>
        Public Overridable Function GetSingleUsuarioCamposClienteMaster() As UsuarioCamposClienteMasterEntity
            Return GetSingleUsuarioCamposClienteMaster(False)
        End Function

        ''' <summary>Retrieves the related entity of type 'UsuarioCamposClienteMasterEntity', using a relation of type 'n:1'</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
        ''' <returns>A fetched entity of type 'UsuarioCamposClienteMasterEntity'</returns>
        Public Overridable Function GetSingleUsuarioCamposClienteMaster(forceFetch As Boolean) As UsuarioCamposClienteMasterEntity
            ' Same rules as GetSingleCliente: it loads when not yet fetched, when forced, or when
            ' always-fetch is set. It never loads while serializing, deserializing or in design
            ' mode.
            If (Not _alreadyFetchedUsuarioCamposClienteMaster Or forceFetch Or _alwaysFetchUsuarioCamposClienteMaster) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
                Dim performLazyLoading As Boolean = CheckIfLazyLoadingShouldOccur(UsuarioCamposClienteMasterClienteEntity.Relations.UsuarioCamposClienteMasterEntityUsingIdusuarioCamposClienteMaster)
                Dim newEntity As UsuarioCamposClienteMasterEntity = New UsuarioCamposClienteMasterEntity()
                If ParticipatesInTransaction Then
                    Transaction.Add(CType(newEntity, ITransactionalElement))
                End If
                Dim wasSuccesful As Boolean = False
                If performLazyLoading Then
                    ' Looks up the related row by the current IdusuarioCamposClienteMaster value.
                    ' Changing that field first changes which row is loaded here.
                    wasSuccesful = newEntity.FetchUsingPK(IdusuarioCamposClienteMaster)
                End If

                If wasSuccesful Then
                    If Not ActiveContext Is Nothing Then
                        newEntity = CType(ActiveContext.[Get](newEntity), UsuarioCamposClienteMasterEntity)
                    End If
                    Me.UsuarioCamposClienteMaster = newEntity
                Else
                    If _usuarioCamposClienteMasterReturnsNewIfNotFound Then
                        ' After a failed attempt the placeholder replaces the current reference.
                        ' When no attempt was made, an existing in-memory reference is kept.
                        If performLazyLoading OrElse (Not performLazyLoading AndAlso _usuarioCamposClienteMaster Is Nothing) Then
                            Me.UsuarioCamposClienteMaster = newEntity
                        End If
                    Else
                        Me.UsuarioCamposClienteMaster = Nothing
                    End If
                End If

                ' Left False after a failed fetch, so the next access retries.
                _alreadyFetchedUsuarioCamposClienteMaster = wasSuccesful
                If ParticipatesInTransaction AndAlso Not wasSuccesful Then
                    Transaction.Remove(newEntity)
                End If
            End If
            Return _usuarioCamposClienteMaster
        End Function

#End Region

#Region "Custom Entity code"

        Protected Overrides Sub AddInternalsToContext()
            If _cliente IsNot Nothing Then
                _cliente.ActiveContext = ActiveContext
            End If
            If _usuarioCamposClienteMaster IsNot Nothing Then
                _usuarioCamposClienteMaster.ActiveContext = ActiveContext
            End If
        End Sub

        Protected Overrides Function InsertEntity() As Boolean
            Dim dao As UsuarioCamposClienteMasterClienteDAO = CType(CreateDAOInstance(), UsuarioCamposClienteMasterClienteDAO)
            ' Runs in the entity's transaction when it participates in one.
            Return dao.AddNew(Fields, Transaction)
        End Function

        Protected Overrides Function UpdateEntity() As Boolean
            Dim dao As UsuarioCamposClienteMasterClienteDAO = CType(CreateDAOInstance(), UsuarioCamposClienteMasterClienteDAO)
            Return dao.UpdateExisting(Fields, Transaction)
        End Function

        Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
            Dim dao As UsuarioCamposClienteMasterClienteDAO = CType(CreateDAOInstance(), UsuarioCamposClienteMasterClienteDAO)
            ' The restriction is applied on top of the key match, so the update can affect no row.
            Return dao.UpdateExisting(Fields, Transaction, updateRestriction)
        End Function

        ''' <summary>CTor. Initializes a new entity. </summary>
        Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
            OnInitializing()
            Me.Fields = CreateFields()
            IsNew = True
            Validator = validatorToUse
            InitClassMembers()
            OnInitialized()
        End Sub

        ''' <summary>Creates the entity fields object and returns it for use in CTor.</summary>
        Protected Overridable Function CreateFields() As IEntityFields
            Return CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposClienteMasterClienteEntity)
        End Function

        ''' <summary>Create a new Transaction object and returns it</summary>
        Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
            Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
        End Function

        ''' <summary>Creates the default value provider for this entity, used to retrieve type default values during entity initialization.</summary>
        Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
            Return New TypeDefaultValue()
        End Function

        ''' <summary>Gets all the Related data objects keyed by their names.</summary>
        ''' <returns>Dictionary with related Data objects</returns>
        Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
            ' Both keys are always present. Their values are Nothing when the related entity is
            ' not loaded.
            Dim toReturn As New Dictionary(Of String, Object)()
            toReturn.Add("Cliente", _cliente)
            toReturn.Add("UsuarioCamposClienteMaster", _usuarioCamposClienteMaster)
            Return toReturn
        End Function

        ''' <summary>Initializes this class by loading the entity using the PK specified were fields are mapped onto. </summary>
        Protected Overridable Sub InitClassFetch( _
                ByVal idcliente As Integer, _
                ByVal idusuarioCamposClienteMaster As Integer, _
                ByVal validator As IValidator, _
                ByVal prefetchPathToUse As IPrefetchPath)
            ' Unlike InitClassEmpty, the members are reset before the fields object exists.
            ' Nothing in InitClassMembers may read Fields.
            OnInitializing()
            MyBase.Validator = validator
            InitClassMembers()
            Me.Fields = CreateFields()

            Dim wasSuccessful As Boolean = Fetch(idcliente, idusuarioCamposClienteMaster, prefetchPathToUse, Nothing, Nothing)
            ' When no row matches, the entity stays new and still carries the requested key
            ' values, so a later save treats it as an insert with those keys.
            IsNew = Not (wasSuccessful)
            OnInitialized()
        End Sub

        ''' <summary>Initializes the class members</summary>
        Private Sub InitClassMembers()
            _cliente = Nothing
            ' By default a missing related row yields an empty new entity instead of Nothing.
            ' Callers that test for Nothing must set ClienteReturnsNewIfNotFound to False.
            _clienteReturnsNewIfNotFound = True
            _alwaysFetchCliente = False
            _alreadyFetchedCliente = False
            _usuarioCamposClienteMaster = Nothing
            ' Same default as for Cliente: a missing field definition returns an empty new entity.
            _usuarioCamposClienteMasterReturnsNewIfNotFound = True
            _alwaysFetchUsuarioCamposClienteMaster = False
            _alreadyFetchedUsuarioCamposClienteMaster = False
            ' Runs after the fields are reset to their defaults, so injected values are not
            ' overwritten by this method.
            PerformDependencyInjection()

            OnInitClassMembersComplete()
        End Sub

        ''' <summary>
        ''' Runs once per type from the shared constructor. The dictionaries are shared by every
        ''' instance. Each field key must match a property name and gets its own empty dictionary.
        ''' </summary>
        Private Shared Sub SetupCustomPropertyHashtables()
            _customProperties = New Dictionary(Of String, String)()
            _fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

            Dim fieldHashtable As Dictionary(Of String, String) = Nothing
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("Idcliente", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("IdusuarioCamposClienteMaster", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("ValorUsuarioCamposClienteMasterCliente", fieldHashtable)
        End Sub

        ''' <summary>Removes the sync logic for member _cliente</summary>
        Private Sub DesetupSyncCliente(signalRelatedEntity As Boolean, resetFKFields As Boolean)
            ' A new delegate is built for each removal. .NET delegates compare by target and
            ' method, so it still matches the handler attached in SetupSyncCliente.
            PerformDesetupSyncRelatedEntity(_cliente, New PropertyChangedEventHandler(AddressOf OnClientePropertyChanged), "Cliente", UsuarioCamposClienteMasterClienteEntity.Relations.ClienteEntityUsingIdcliente, True, signalRelatedEntity, "UsuarioCamposClienteMasterCliente", resetFKFields, New Integer() {CInt(UsuarioCamposClienteMasterClienteFieldIndex.Idcliente)})
            _cliente = Nothing
        End Sub

        ''' <summary>setups the sync logic for member _cliente</summary>
        Private Sub SetupSyncCliente(relatedEntity As IEntity)
            If _cliente IsNot relatedEntity Then
                ' The previous entity is unlinked and the FK reset before the new one is stored.
                ' Passing the same instance skips all of this, so its sync is not torn down and
                ' rebuilt.
                DesetupSyncCliente(True, True)
                _cliente = CType(relatedEntity, ClienteEntity)
                ' The current fetched flag is passed in. The caller sets it beforehand when the
                ' entity comes from a fetch or prefetch.
                PerformSetupSyncRelatedEntity(_cliente, New PropertyChangedEventHandler(AddressOf OnClientePropertyChanged), "Cliente", UsuarioCamposClienteMasterClienteEntity.Relations.ClienteEntityUsingIdcliente, True, _alreadyFetchedCliente, New String() {})
            End If
        End Sub

        ''' <summary>Handles property changed events on relations and handles the references.</summary>
        Private Sub OnClientePropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
            Select Case e.PropertyName
                Case Else
                    Exit Select
            End Select
        End Sub

        ''' <summary>Removes the sync logic for member _usuarioCamposClienteMaster</summary>
        Private Sub DesetupSyncUsuarioCamposClienteMaster(signalRelatedEntity As Boolean, resetFKFields As Boolean)
            PerformDesetupSyncRelatedEntity(_usuarioCamposClienteMaster, New PropertyChangedEventHandler(AddressOf OnUsuarioCamposClienteMasterPropertyChanged), "UsuarioCamposClienteMaster", UsuarioCamposClienteMasterClienteEntity.Relations.UsuarioCamposClienteMasterEntityUsingIdusuarioCamposClienteMaster, True, signalRelatedEntity, "UsuarioCamposClienteMasterCliente", resetFKFields, New Integer() {CInt(UsuarioCamposClienteMasterClienteFieldIndex.IdusuarioCamposClienteMaster)})
            _usuarioCamposClienteMaster = Nothing
        End Sub

        ''' <summary>setups the sync logic for member _usuarioCamposClienteMaster</summary>
        Private Sub SetupSyncUsuarioCamposClienteMaster(relatedEntity As IEntity)
            If _usuarioCamposClienteMaster IsNot relatedEntity Then
                ' Unlinks the old field definition and resets the FK before storing the new
                ' reference.
                DesetupSyncUsuarioCamposClienteMaster(True, True)
                _usuarioCamposClienteMaster = CType(relatedEntity, UsuarioCamposClienteMasterEntity)
                PerformSetupSyncRelatedEntity(_usuarioCamposClienteMaster, New PropertyChangedEventHandler(AddressOf OnUsuarioCamposClienteMasterPropertyChanged), "UsuarioCamposClienteMaster", UsuarioCamposClienteMasterClienteEntity.Relations.UsuarioCamposClienteMasterEntityUsingIdusuarioCamposClienteMaster, True, _alreadyFetchedUsuarioCamposClienteMaster, New String() {})
            End If
        End Sub

        ''' <summary>Handles property changed events on relations and handles the references.</summary>
        Private Sub OnUsuarioCamposClienteMasterPropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
            Select Case e.PropertyName
                Case Else
                    Exit Select
            End Select
        End Sub

        ''' <summary>Fetches the entity from the persistent storage using the PK as search critera. If the fetch succeeded, the Fields are ready for use.</summary>
        Private Function Fetch( _
                ByVal idcliente As Integer, _
                ByVal idusuarioCamposClienteMaster As Integer, _
                ByVal prefetchPathToUse As IPrefetchPath, _
                ByVal contextToUse As Context, _
                ByVal excludedIncludedFields As ExcludeIncludeFieldsList) _
                As Boolean

            ' Not-found is reported through the return value, not an exception. The result is True
            ' only when the DAO leaves the fields in the Fetched state.
            Try
                OnFetch()

                Dim wasSuccesful As Boolean
                Dim dao As IDao = Me.CreateDAOInstance()

                ' Set PK values in fields so the DAO knows which entity to fetch.
                Me.Fields(0).ForcedCurrentValueWrite(idcliente)
                Me.Fields(1).ForcedCurrentValueWrite(idusuarioCamposClienteMaster)
                ' Actual fetch
                dao.FetchExisting(Me, Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
                wasSuccesful = (Fields.State = EntityState.Fetched)

                Return wasSuccesful
            Finally
                OnFetchComplete()
            End Try
        End Function

        ''' <summary>Creates a new instance of the DaoClass related to this entity.</summary>
        Protected Overrides Function CreateDAOInstance() As IDao
            Return DAOFactory.CreateUsuarioCamposClienteMasterClienteDAO()
        End Function

        ''' <summary>Creates a new instance of the factory related to this entity.</summary>
        Protected Overrides Function CreateEntityFactory() As IEntityFactory
            Return New UsuarioCamposClienteMasterClienteEntityFactory()
        End Function

        ''' <summary>Gets the relations supported by this entity.</summary>
        Public Shared ReadOnly Property Relations() As CysaTo.RelationClasses.UsuarioCamposClienteMasterClienteRelations
            Get
                Return New CysaTo.RelationClasses.UsuarioCamposClienteMasterClienteRelations()
            End Get
        End Property

#End Region

#Region "MemberNames class"

        ''' <summary>Member names class, which contains readonly strings for all the entity field/navigator names so it's easy to construct member name/field name
        ''' specific code.</summary>
        Public NotInheritable Class MemberNames
            Public Shared ReadOnly Cliente As String = "Cliente"
            Public Shared ReadOnly UsuarioCamposClienteMaster As String = "UsuarioCamposClienteMaster"
            Private Sub New()
            End Sub
        End Class

#End Region

    End Class
End Namespace
