Imports System.ComponentModel
Imports System.Data.SqlTypes
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses

Namespace EntityClasses
    ''' <summary>Entity class which represents the entity 'ConfigUsuario'.<br/><br/></summary>
    <System.Serializable>  _
    Public Class ConfigUsuarioEntity
        Inherits CommonEntityBase
#Region "Private Members"

        Private WithEvents _usuario As UsuarioEntity
        Private _alwaysFetchUsuario As Boolean
        Private _alreadyFetchedUsuario As Boolean
        Private _usuarioReturnsNewIfNotFound As Boolean

#End Region
        ''' <summary>
        ''' These tables are shared by every instance. A change made through one entity is seen by
        ''' all of them.
        ''' </summary>
        Private Shared _customProperties As Dictionary(Of String, String)
        Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

        ''' <summary>Static CTor. for setting up custom property hashtables. Is executed before the first instance of this entity class is constructed.</summary>
        Shared Sub New()
            ' The shared tables exist before any instance or static getter uses them.
            SetupCustomPropertyHashtables()
        End Sub
        ''' <summary>CTor</summary>
        Public Sub New()
            MyBase.New()
            InitClassEmpty(Nothing)
        End Sub

        ''' <summary>CTor</summary>
        ''' <remarks>For framework usage.</remarks>
        Public Sub New(ByVal idconfigUsuario As Integer, ByVal idusuario As Integer)
            MyBase.New()
            InitClassFetch(idconfigUsuario, idusuario, Nothing, Nothing)
        End Sub
        ''' <summary>CTor</summary>
        ''' <remarks>For framework usage.</remarks>
        Public Sub New(ByVal idconfigUsuario As Integer, ByVal idusuario As Integer, ByVal prefetchPathToUse As IPrefetchPath)
            MyBase.New()
            InitClassFetch(idconfigUsuario, idusuario, Nothing, prefetchPathToUse)
        End Sub

        ''' <summary>CTor. Fetches the Entity based on the specified PK values, using the specified validator.</summary>
        Public Sub New(ByVal idconfigUsuario As Integer, ByVal idusuario As Integer, ByVal validator As IValidator)
            MyBase.New()
            InitClassFetch(idconfigUsuario, idusuario, validator, Nothing)
        End Sub

        ''' <summary>CTor</summary>
        ''' <param name="info">The info object.</param>
        ''' <param name="context">The context object.</param>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            ' The AfterSave handler is not carried by serialization, so it is attached again by
            ' hand for a deserialized user.
            _usuario = DirectCast(info.GetValue("_usuario", GetType(UsuarioEntity)), UsuarioEntity)
            If Not _usuario Is Nothing Then
                AddHandler _usuario.AfterSave, AddressOf OnEntityAfterSave
            End If
            _usuarioReturnsNewIfNotFound = info.GetBoolean("_usuarioReturnsNewIfNotFound")
            _alwaysFetchUsuario = info.GetBoolean("_alwaysFetchUsuario")
            _alreadyFetchedUsuario = info.GetBoolean("_alreadyFetchedUsuario")
            ' This must run after the members above are restored, so field and persistence info
            ' are attached to an already complete entity.
            MyBase.FixupDeserialization(CysaTo.HelperClasses.FieldInfoProviderSingleton.GetInstance(), CysaTo.HelperClasses.PersistenceInfoProviderSingleton.GetInstance())
        End Sub

#Region "Custom Property Hashtable Setup"
        ''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
        Private Shared Sub SetupCustomPropertyHashtables()
            _customProperties = New Dictionary(Of String, String)
            _fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))
            Dim fieldHashtable As Dictionary(Of String, String) = Nothing

            ' Each field gets its own table, and all of them start empty.
            fieldHashtable = New Dictionary(Of String, String)
            _fieldsCustomProperties.Add("IdconfigUsuario", fieldHashtable)

            fieldHashtable = New Dictionary(Of String, String)
            _fieldsCustomProperties.Add("Idusuario", fieldHashtable)

            fieldHashtable = New Dictionary(Of String, String)
            _fieldsCustomProperties.Add("ValorConfigUsuario", fieldHashtable)

        End Sub
#End Region

        ''' <summary> The relations object holding all relations of this entity with other entity classes. </summary>
        Public Shared ReadOnly Property Relations as RelationClasses.ConfigUsuarioRelations
            Get
                ' Every call builds a new relations object, so nothing is cached between calls.
                Return New RelationClasses.ConfigUsuarioRelations()
            End Get
        End Property


#Region " Custom Property Hashtable Getters"

        ''' <summary>Returns the hashtable with custom properties for this entity.</summary>
        Public Shared ReadOnly Property CustomProperties as Dictionary(Of String, String)
            Get
                return _customProperties
            End Get
        End Property

#End Region

        ''' <summary> Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Usuario' for this entity.</summary>
        ''' <returns>Ready to use IPrefetchPathElement implementation.</returns>
        Public Shared ReadOnly Property PrefetchPathUsuario() As IPrefetchPathElement
            Get
                ' This relies on GetRelationsForField returning the Usuario relation at index 0.
                ' If the "Usuario" case there is renamed or removed, the lookup gets an empty
                ' collection and fails.
                Return New PrefetchPathElement(New CollectionClasses.UsuarioCollection(), _
                    CType(GetRelationsForField("Usuario")(0), IEntityRelation), CInt(CysaTo.EntityType.ConfigUsuarioEntity), 32, 0, Nothing, Nothing, Nothing, "Usuario", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
            End Get
        End Property


#Region " LLBLGenProEntityName Property"
        ''' <summary> The name of this entity. </summary>
        <XmlIgnoreAttribute(), Browsable(false)> _
        Public Overrides ReadOnly Property LLBLGenProEntityName() As String
            get
                return "ConfigUsuarioEntity"
            end get
        End Property
#End Region

#Region " CustomPropertiesOfType Property"
        ''' <summary> Returns the hashtable with custom properties for this entity.</summary>
        <XmlIgnoreAttribute(), Browsable(false)> _
        Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
            Get
                return CustomProperties
            end Get
        End Property
#End Region

#Region "Custom Property Hashtable Getters"

        ''' <summary> Returns the hashtable with custom properties for all fields of this entity.</summary>
        Public Shared ReadOnly Property FieldsCustomProperties as Dictionary(Of String, Dictionary(Of String, String))
            Get
                return _fieldsCustomProperties
            End Get
        End Property

#End Region

#Region "Custom Property get/set"
        ''' <summary> Returns the hashtable with custom fields for all fields of this entity.</summary>
        <XmlIgnoreAttribute(), Browsable(false)> _
        Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
            Get
                return FieldsCustomProperties
            end Get
        End Property
#End Region

        ''' <summary> The IdconfigUsuario property of the Entity ConfigUsuario<br/><br/></summary>
        ''' <remarks>Mapped on  table field: "config_usuario"."idconfig_usuario". <br/>Table field type characteristics (type, precision, scale, length): INT, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, true, true</remarks>
        Public Overridable Property IdconfigUsuario() As Integer
            Get
                Return CType(GetValue(CInt(ConfigUsuarioFieldIndex.IdconfigUsuario), True), Integer)
            End Get
            Set
                SetValue(CInt(ConfigUsuarioFieldIndex.IdconfigUsuario), value, True)
            End Set
        End Property

        ''' <summary> The Idusuario property of the Entity ConfigUsuario<br/><br/></summary>
        ''' <remarks>Mapped on  table field: "config_usuario"."idusuario". <br/>Table field type characteristics (type, precision, scale, length): INT, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, true, false</remarks>
        Public Overridable Property Idusuario() As Integer
            Get
                Return CType(GetValue(CInt(ConfigUsuarioFieldIndex.Idusuario), True), Integer)
            End Get
            Set
                SetValue(CInt(ConfigUsuarioFieldIndex.Idusuario), value, True)
            End Set
        End Property

        ''' <summary> The ValorConfigUsuario property of the Entity ConfigUsuario<br/><br/></summary>
        ''' <remarks>Mapped on  table field: "config_usuario"."valor_config_usuario". <br/>Table field type characteristics (type, precision, scale, length): VARCHAR, 0, 0, 350.<br/>Table field behavior characteristics (is nullable, is PK, is identity): true, false, false</remarks>
        Public Overridable Property ValorConfigUsuario() As String
            Get
                Return CType(GetValue(CInt(ConfigUsuarioFieldIndex.ValorConfigUsuario), True), String)
            End Get
            Set
                SetValue(CInt(ConfigUsuarioFieldIndex.ValorConfigUsuario), value, True)
            End Set
        End Property
        ''' <summary>Gets / sets related entity of type 'UsuarioEntity' which has to be set using a fetch action earlier. If no related entity is set for this property, Nothing is returned.<br/><br/></summary>
        <Browsable(False)> _
        Public Overridable Property Usuario() As UsuarioEntity
            Get
                ' Reading this property may query the database, as GetSingleUsuario explains.
                Return GetSingleUsuario(False)
            End Get
            Set
                ' During deserialization the relation is wired directly, because the object graph
                ' is still being rebuilt. Otherwise the change is handed to the related user under
                ' the name "ConfigUsuario" rather than setting _usuario here. Setting Nothing when
                ' no user is attached, or re-setting the same instance, does nothing.
                If Me.IsDeserializing Then
                    SetupSyncUsuario(value)
                else
                    If value Is Nothing Then
                        If _usuario IsNot Nothing Then
                            _usuario.UnsetRelatedEntity(Me, "ConfigUsuario")
                        End If
                    Else
                        If _usuario IsNot value Then
                            CType(value, IEntity).SetRelatedEntity(Me, "ConfigUsuario")
                        End If
                    End If
                End If
            End Set
        End Property

        ''' <summary> Gets / sets the lazy loading flag for the property Usuario. True if multiple fetches of the related Entity can occur, false otherwise.</summary>
        <Browsable(False)> _
        Public Property AlwaysFetchUsuario() As Boolean
            Get
                Return _alwaysFetchUsuario
            End Get
            Set
                ' When this is True, every read of Usuario refetches and replaces the attached
                ' user instance.
                _alwaysFetchUsuario = Value
            End Set
        End Property

        ''' <summary> Gets / sets the lazy loading flag for the property Usuario already fetched. Setting it to false, will make the next get on Usuario report in an extra fetch to be performed.</summary>
        <Browsable(False)> _
        Public Property AlreadyFetchedUsuario() As Boolean
            Get
                Return _alreadyFetchedUsuario
            End Get
            Set
                ' Turning the flag off drops the cached user, so the next read of Usuario goes to
                ' the database again. Turning it on keeps whatever is attached.
                If _alreadyFetchedUsuario AndAlso Not value Then
                    DesetupSyncUsuario(True, False)
                End If
                _alreadyFetchedUsuario = Value
            End Set
        End Property
        <Browsable(False)> _
        Public Property UsuarioReturnsNewIfNotFound() As Boolean
            Get
                Return _usuarioReturnsNewIfNotFound
            End Get
            Set
                _usuarioReturnsNewIfNotFound = value
            End Set
        End Property

#Region " Inheritance Info Providers "

        ''' <summary>Returns the type of inheritance hierarchy this entity is in.</summary>
        <XmlIgnoreAttribute(), Browsable(False)> _
        Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
            Get
                Return InheritanceHierarchyType.None
            End Get
        End Property

        ''' <summary>Returns true if this entity is a subtype, false otherwise</summary>
        <Browsable(False), XmlIgnoreAttribute()> _
        Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
            Get
                Return False
            End Get
        End Property

#End Region

        ''' <summary>Returns an integer value which represents the enum value of this element in it's own enum.</summary>
        <Browsable(False), XmlIgnoreAttribute()> _
        Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
            Get
                Return CInt(CysaTo.EntityType.ConfigUsuarioEntity)
            End Get
        End Property

        ''' <summary>Removes the sync logic of the related entity whose FK field has been changed.
        ''' </summary>
        Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
            Select Case CType(fieldIndex, ConfigUsuarioFieldIndex)
                Case ConfigUsuarioFieldIndex.Idusuario
                    ' Idusuario is the foreign key. Changing it detaches the loaded user and
                    ' clears the fetched flag, so the next read loads the user for the new value.
                    ' FK fields are not reset here, since that would wipe the value just written.
                    DesetupSyncUsuario(True, False)
                    _alreadyFetchedUsuario = False
                Case Else
                    MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
            End Select
        End Sub

        ''' <summary>Gets the inheritance info provider instance of this entity. Is only used in deserialization code. </summary>
        Protected overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
            Return CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance()
        End Function

        ''' <summary>Fixes up the fetched flags of the related entities after the entity has been read from XML.
        ''' </summary>
        Protected Overrides Sub PostReadXmlFixups()
            ' fixup FK object fields
            _alreadyFetchedUsuario = (Me._usuario IsNot Nothing)

        End Sub

        Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
            Return GetRelationsForField(fieldName)
        End Function
        Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
            Dim toReturn As RelationCollection = New RelationCollection()
            ' An unknown field name returns an empty collection, not an error.
            Select Case fieldName
                Case "Usuario"
                    toReturn.Add(Relations.UsuarioEntityUsingIdusuario)

                Case Else
            End Select
            Return toReturn
        End Function


        ''' <summary> Adds the related entities and the fetch flags of this entity to the serialization information.</summary>
        ''' <param name="info">The Serialization information</param>
        ''' <param name="context">Context information</param>
        ''' <remarks>Used during serialization.</remarks>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As StreamingContext)
            Dim fieldValueEntity As IEntity
            Dim fieldValueEntityCollection As IEntityCollection = Nothing
            fieldValueEntity = Nothing
            fieldValueEntity = Nothing
            ' An entity marked for deletion is serialized without its related user. After
            ' deserialization, Usuario is then Nothing even if it was loaded before.
            If Not Me.MarkedForDeletion Then
                fieldValueEntity = _usuario
            End If
            ' These key names must match the ones read in the deserializing constructor. Renaming
            ' one on either side breaks round-tripping.
            info.AddValue("_usuario", fieldValueEntity)
            info.AddValue("_usuarioReturnsNewIfNotFound", _usuarioReturnsNewIfNotFound)
            info.AddValue("_alwaysFetchUsuario", _alwaysFetchUsuario)
            info.AddValue("_alreadyFetchedUsuario", _alreadyFetchedUsuario)
            MyBase.GetObjectData(info, context)
        End Sub

        ''' <summary>Sets the related entity property to the entity specified. It doesn't do anything else.</summary>
        ''' <param name="propertyName">Name of the property.</param>
        ''' <param name="entity">Entity to set as the related entity</param>
        ''' <remarks>Used by prefetch path logic.</remarks>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
            Select Case propertyName
                Case "Usuario"
                    ' The flag must be set before the assignment. SetupSyncUsuario passes
                    ' _alreadyFetchedUsuario on when it wires up the relation, so the prefetched
                    ' user is registered as fetched.
                    _alreadyFetchedUsuario = True
                    Me.Usuario = CType(entity, UsuarioEntity)
                Case Else
            End Select
        End Sub

        ''' <summary>Connects the entities specified as fk targets to this entity.
        ''' </summary>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
            Select Case fieldName
                Case "Usuario"
                    SetupSyncUsuario(relatedEntity)
                Case Else
            End Select
        End Sub

        ''' <summary>Disconnects the entity specified as fk target from this entity. </summary>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
            Select Case fieldName
                Case "Usuario"
                    ' This detaches without signalling the related entity and resets the Idusuario
                    ' FK field. The signalling argument the caller passes is not consulted.
                    DesetupSyncUsuario(False, True)
                Case Else
            End Select
        End Sub

        ''' <summary> Gets a list of all entities this entity depends on, which have to be saved before this entity.</summary>
        ''' <returns>List of entities to save before this entity can be saved.</returns>
        Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
            Dim toReturn As New List(Of IEntity)()
            ' The user is saved first so the Idusuario value this row refers to exists when this
            ' row is written.
            If Not _usuario Is Nothing Then
                toReturn.Add(_usuario)
            End If
            Return toReturn
        End Function

        ''' <summary> Gets a list of all entities which depend on this entity, which have to be saved after this entity.</summary>
        ''' <returns>List of entities to save after this entity is saved.</returns>
        Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
            ' Nothing has to be saved after this entity, so the list is always empty.
            Dim toReturn As New List(Of IEntity)()
            Return toReturn
        End Function

        ''' <summary>Gets a list of all collections containing Entities</summary>
        ''' <returns>a list of all collections which are contained in this Entity. Only collections which have to be saved after this Entity was saved are returned.</returns>
        Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
            Dim toReturn As New List(Of IEntityCollection)()
            Return toReturn
        End Function

        ''' <summary>Updates the Entity with the primary key(s) specified. The current Entity state will be transformed into state Fetched.</summary>
        ''' <remarks>The entity is fetched using the active transaction inside its own context (if defined) or in the context specified</remarks>
        ''' <param name="idconfigUsuario"></param>
        ''' <param name="idusuario"></param>
        ''' <returns>True if update was successful, false otherwise.</returns>
        Public Function FetchUsingPK(ByVal idconfigUsuario As Integer, ByVal idusuario As Integer) As Boolean
            Return FetchUsingPK(idconfigUsuario, idusuario, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Updates the Entity with the specified primary key(s). The current Entity state will be transformed into state Fetched.</summary>
        ''' <remarks>The entity is fetched using the active transaction inside its own context (if defined) or in the context specified</remarks>
        ''' <param name="idconfigUsuario"></param>
        ''' <returns>True if update was successful, false otherwise.</returns>
        ''' <param name="idusuario"></param>
        ''' <param name="prefetchPathToUse">Prefetch path to use</param>
        Public Function FetchUsingPK(ByVal idconfigUsuario As Integer, ByVal idusuario As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return FetchUsingPK(idconfigUsuario, idusuario, prefetchPathToUse, Nothing, Nothing)
        End Function

        ''' <summary>Updates the Entity with the specified primary key(s). The current Entity state will be transformed into state Fetched.</summary>
        ''' <remarks>The entity is fetched using the active transaction inside its own context (if defined) or in the context specified</remarks>
        ''' <returns>True if update was successful, false otherwise.</returns>
        ''' <param name="idconfigUsuario"></param>
        ''' <param name="idusuario"></param>
        ''' <param name="contextToUse">Context to use, if the current entity is not in a context.</param>
        ''' <param name="prefetchPathToUse">Prefetch path to use</param>
        Public Function FetchUsingPK(ByVal idconfigUsuario As Integer, ByVal idusuario As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
            Return Fetch(idconfigUsuario, idusuario, prefetchPathToUse, contextToUse, Nothing)
        End Function

        ''' <summary>Updates the Entity with the specified primary key(s). The current Entity state will be transformed into state Fetched.</summary>
        ''' <remarks>The entity is fetched using the active transaction inside its own context (if defined) or in the context specified</remarks>
        ''' <returns>True if update was successful, false otherwise.</returns>
        ''' <param name="idconfigUsuario"></param>
        ''' <param name="idusuario"></param>
        ''' <param name="contextToUse">Context to use, if the current entity is not in a context.</param>
        ''' <param name="prefetchPathToUse">Prefetch path to use</param>
        ''' <param name="excludedIncludedFields">list of include/exclude specifications for fields</param>
        Public Function FetchUsingPK(ByVal idconfigUsuario As Integer, ByVal idusuario As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            Return Fetch(idconfigUsuario, idusuario, prefetchPathToUse, contextToUse, excludedIncludedFields)
        End Function

        ''' <summary>Refetches this entity from the persistent storage.</summary>
        ''' <remarks>Refetch will already call Fetch with the right parameters, overriding any parameters which are passed to Fetch(). So calling Refetch()
        ''' after a FetchUsingXYZ() method can be done without any additional parameter specifications.</remarks>
        ''' <returns>True if the refetch succeeded, false otherwise</returns>
        Public Overrides Function Refetch() As Boolean
            ' The current key values are used. If Idusuario was changed after loading, the refetch
            ' reads the row for the new value.
            Return Fetch(Me.IdconfigUsuario, Me.Idusuario, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>
        ''' Tests if the value in the Field specified by the parameter is NULL
        ''' </summary>
        ''' <param name="fieldIndex">The field to test</param>
        ''' <returns>True if the specified Field's value is Null, otherwise False</returns>
        Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ConfigUsuarioFieldIndex) As Boolean
            ' This checks the value as read from storage, while TestCurrentFieldValueForNull
            ' checks the value after any local change.
            Return CType(Fields(CInt(fieldIndex)), IEntityFieldCore).IsNull
        End Function

        ''' <summary>
        ''' Tests if the value in the Field specified by the parameter is NULL
        ''' </summary>
        ''' <param name="fieldIndex">The field to test</param>
        ''' <returns>True if the specified Field's CurrentValue is Null, otherwise False</returns>
        Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ConfigUsuarioFieldIndex) As Boolean
            Return Me.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
        End Function

        ''' <summary>Gets a list of all relations this entity has. </summary>
        ''' <returns>a list of IEntityRelation elements with the relations of this entity</returns>
        Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
            Return New CysaTo.RelationClasses.ConfigUsuarioRelations().GetAllRelations()
        End Function

        ''' <summary> Retrieves the related entity of type 'UsuarioEntity', using a relation of type 'n:1'</summary>
        ''' <returns>A fetched entity of type 'UsuarioEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleUsuario() As UsuarioEntity 
            Return GetSingleUsuario(False)
        End Function

        ''' <summary> Retrieves the related entity of type 'UsuarioEntity', using a relation of type 'n:1'</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and refetch the entity from the persistent storage</param>
        ''' <returns>A fetched entity of type 'UsuarioEntity' which is related to this entity.</returns>
        Public Overridable Function GetSingleUsuario(forceFetch as Boolean) As UsuarioEntity 
            ' Lazy loading runs only when the user is not cached, or a refetch is forced, or
            ' AlwaysFetchUsuario is set. It never runs while this entity is being serialized,
            ' deserialized or used in design mode, because a database call there would run inside
            ' that process. Otherwise _usuario is returned unchanged.
            If ( (not _alreadyFetchedUsuario) Or  forceFetch Or _alwaysFetchUsuario) AndAlso _
                Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then

                Dim shouldLazyLoad As Boolean = Me.CheckIfLazyLoadingShouldOccur(CType(Relations.UsuarioEntityUsingIdusuario, IEntityRelation))
                Dim newEntity As UsuarioEntity = new UsuarioEntity()
                ' A new entity is created for each attempt, so a failed load never alters the
                ' currently attached user.
                If Me.ParticipatesInTransaction Then
                    Me.Transaction.Add(newEntity)
                End If

                Dim wasSuccesful As Boolean = False
                If shouldLazyLoad Then
                    wasSuccesful = newEntity.FetchUsingPK(Me.Idusuario)
                End If
                If wasSuccesful Then
                    ' did get new entity, so assign it.
                    If ActiveContext IsNot Nothing Then
                        ' The context hands back the instance it already tracks for this user, so
                        ' entities in one context share one UsuarioEntity object per row instead
                        ' of holding copies.
                        newEntity = Ctype(ActiveContext.Get(newEntity), UsuarioEntity)
                    End If
                    Me.Usuario = newEntity
                Else
                    if _usuarioReturnsNewIfNotFound
                        ' This reduces to "shouldLazyLoad OrElse _usuario Is Nothing". When lazy
                        ' loading was skipped, a user that is already attached is kept rather than
                        ' replaced by an empty entity.
                        if shouldLazyLoad OrElse (Not shouldLazyLoad AndAlso _usuario Is Nothing)
                            Me.Usuario = newEntity
                        End if
                    else
                        ' With ReturnsNewIfNotFound off, a failed or skipped load detaches any
                        ' current user, even one that was set by hand.
                        Me.Usuario = Nothing
                    End If
                End If
                ' This records whether the row was actually found, not whether a value was
                ' assigned. Suppose ReturnsNewIfNotFound is True and no user row exists for
                ' Idusuario 7. Usuario then returns an empty new UsuarioEntity while
                ' AlreadyFetchedUsuario stays False, so every later read queries the database
                ' again.
                _alreadyFetchedUsuario = wasSuccesful
                ' The probe entity joins the transaction before the fetch so the fetch runs in it.
                ' It is removed again when nothing was found, so the transaction does not keep the
                ' unused object.
                If Me.ParticipatesInTransaction AndAlso Not wasSuccesful Then
                    Me.Transaction.Remove(newEntity)
                End If
            End If
            return _usuario
        End Function

        ''' <summary>Adds the internals to the active context.</summary>
        Protected Overrides Sub AddInternalsToContext()
            If _usuario IsNot Nothing Then
                ' The user joins the same context as this entity, so later lookups through that
                ' context return the shared instance.
                _usuario.ActiveContext = Me.ActiveContext
            End If
        End Sub


        ''' <summary>Removes the sync logic for member _usuario</summary>
        ''' <param name="signalRelatedEntity"></param>
        ''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
        Private Sub DesetupSyncUsuario(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
            ' Idusuario is the only FK field tied to this relation. "ConfigUsuario" is the name
            ' under which this entity is known on the Usuario side, and the same name is used by
            ' the Usuario setter.
            Me.PerformDesetupSyncRelatedEntity(_usuario, New PropertyChangedEventHandler(AddressOf OnUsuarioPropertyChanged), "Usuario", Relations.UsuarioEntityUsingIdusuario, True, signalRelatedEntity, "ConfigUsuario", resetFKFields, New Integer() { CInt(ConfigUsuarioFieldIndex.Idusuario) }  )
            _usuario = Nothing
        End Sub

        ''' <summary>setups the sync logic for member _usuario</summary>
        ''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
        Private Sub SetupSyncUsuario(ByVal relatedEntity As IEntity)
            If _usuario IsNot relatedEntity Then
                ' The old user must be detached before _usuario is overwritten, because
                ' DesetupSyncUsuario works on the current _usuario and then clears it. Assigning
                ' the same instance again does nothing.
                DesetupSyncUsuario(True, True)
                _usuario = CType(relatedEntity, UsuarioEntity)
                Me.PerformSetupSyncRelatedEntity( _usuario, New PropertyChangedEventHandler( AddressOf OnUsuarioPropertyChanged ), "Usuario", Relations.UsuarioEntityUsingIdusuario, True, _alreadyFetchedUsuario, new String() { }  )
            End If
        End Sub

        ''' <summary> Event handler which will be called when a property of the Usuario instance changed. </summary>
        Private Sub OnUsuarioPropertyChanged( sender As Object, e As PropertyChangedEventArgs )
            select case e.PropertyName
                case Else

            End select
        End Sub

        ''' <summary>Fetches the Entity from the persistent storage. Fetch is used for both Fetching entities and refetching them.</summary>
        ''' <returns>true if Fetch succeeded, false otherwise</returns>
        ''' <param name="idconfigUsuario">PK value for ConfigUsuario which data should be fetched into this ConfigUsuario object</param>
        ''' <param name="idusuario">PK value for ConfigUsuario which data should be fetched into this ConfigUsuario object</param>
        Private Overloads Function Fetch(ByVal idconfigUsuario As Integer, ByVal idusuario As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            Try
                OnFetch()
                Dim dataAccessAdapter As IDao = CreateDAOInstance()
                ' Positions 0 and 1 are taken to be IdconfigUsuario and Idusuario, in that order.
                ' If the field order changes, these writes go to the wrong fields. The key values
                ' are written straight into the current values so FetchExisting can build its
                ' filter from them.
                CType(Me.Fields(0), IEntityFieldCore).ForcedCurrentValueWrite(CType(idconfigUsuario, Integer))
                CType(Me.Fields(1), IEntityFieldCore).ForcedCurrentValueWrite(CType(idusuario, Integer))
                dataAccessAdapter.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
                ' A missing row is reported as False, not as an exception. Only the state Fetched
                ' counts as success.
                return (Me.Fields.State = EntityState.Fetched)
            Finally
                ' OnFetchComplete runs even when the fetch throws, so the OnFetch/OnFetchComplete
                ' hooks always come in pairs.
                OnFetchComplete()
            End Try

        End Function

        ''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
        Protected Overrides Function CreateDAOInstance() As IDao
            Return DAOFactory.CreateConfigUsuarioDAO()
        End Function

        ''' <summary>Creates a new instance of the factory related to this entity</summary>
        Protected overrides Function CreateEntityFactory() As IEntityFactory
            Return New ConfigUsuarioEntityFactory()
        End Function

        ''' <summary>Performs the insert action of a new Entity in the persistent storage.</summary>
        Protected Overrides Function InsertEntity() As Boolean
            Dim dao As ConfigUsuarioDAO = DirectCast(Me.CreateDAOInstance(), ConfigUsuarioDAO)
            Return dao.AddNew(Me.Fields, Me.Transaction)
        End Function

        ''' <summary>Performs the update action of an existing Entity in the persistent storage.</summary>
        Protected Overrides Function UpdateEntity() As Boolean
            Dim dao As ConfigUsuarioDAO = DirectCast(Me.CreateDAOInstance(), ConfigUsuarioDAO)
            Return dao.UpdateExisting(Me.Fields, Me.Transaction)
        End Function

        ''' <summary>Performs the update action of an existing Entity in the persistent storage using an additional update filter.</summary>
        Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
            Dim dao As ConfigUsuarioDAO = DirectCast(Me.CreateDAOInstance(), ConfigUsuarioDAO)
            Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
        End Function

        ''' <summary>Initializes the Entity, after a default constructor call, with all the default values as specified in the model.</summary>
        ''' <remarks>Is also called by a CTor.</remarks>
        Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
            OnInitializing()
            Me.Fields = CreateFields()
            ' A default-constructed entity is always new, so saving it inserts.
            Me.IsNew = True

            Me.Validator = validatorToUse
            InitClassMembers()

            OnInitialized()
        End Sub


        ''' <summary>Creates the fields object of this entity.</summary>
        Protected overridable Function CreateFields() As IEntityFields
            Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConfigUsuarioEntity)
        End Function

#Region "Create Transaction"
        ''' <summary>Creates a new Transaction object.</summary>
        ''' <param name="levelOfIsolation">desired level of isolation for the transaction to create</param>
        ''' <param name="name">name for the new transaction</param>
        Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
            Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
        End Function
#End Region


        ''' <summary>Creates a new TypeDefaultValue object so code which is in the base class can still use the proper TypeDefaultValue object.</summary>
        Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
            Return New CysaTo.HelperClasses.TypeDefaultValue()
        End Function

        ''' <summary>Collects the related entities of this entity class, keyed by their member names.</summary>
        Public Overrides Function GetRelatedData() As System.Collections.Generic.Dictionary(Of String, Object)
            Dim toReturn As New Dictionary(Of String, Object)()
            ' The "Usuario" key is present even when no user is attached, and its value is then
            ' Nothing.
            toReturn.Add("Usuario", _usuario)

            Return toReturn
        End Function



        ''' <summary>Initializes a new instance of the <see cref="ConfigUsuarioEntity"/> class.</summary>
        ''' <param name="idconfigUsuario"></param>
        ''' <param name="idusuario"></param>
        ''' <param name="validator">The validator object for this ConfigUsuarioEntity</param>
        Protected Overridable Sub InitClassFetch(ByVal idconfigUsuario As Integer, ByVal idusuario As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
            OnInitializing()
            Me.Validator = validator
            InitClassMembers()
            ' Unlike InitClassEmpty, the members and validator are set up before the fields are
            ' created, because the fetch that follows needs both.
            Me.Fields = CreateFields()

            ' When no row matches, the entity stays new but keeps the requested key values in its
            ' fields. It is then treated as an entity to insert, not to update.
            Dim wasSuccesful As Boolean = Fetch(idconfigUsuario, idusuario, prefetchPathToUse, Nothing, Nothing)
            Me.IsNew = Not wasSuccesful


            OnInitialized()
        End Sub


        Private Sub InitClassMembers()

            _usuario = Nothing
            ' By default a missing user yields an empty new UsuarioEntity, not Nothing.
            _usuarioReturnsNewIfNotFound = True
            _alwaysFetchUsuario = False
            _alreadyFetchedUsuario = False

            PerformDependencyInjection()
            OnInitClassMembersComplete()
        End Sub

        Public NotInheritable Class MemberNames
            ''' <summary>
            ''' This holds the related-member name as a constant, matching the "Usuario" labels used
            ''' in the Select Case blocks above.
            ''' </summary>
            Public Shared ReadOnly Usuario As String = "Usuario"
            Private Sub New()
            End Sub
        End Class
    End Class
End Namespace
