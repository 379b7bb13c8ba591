Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses

Namespace EntityClasses
    ''' <summary>Entity class which represents the entity 'GrupoEmpresa'.<br/><br/></summary>
    <Serializable()> _
    Public Class GrupoEmpresaEntity
        Inherits CommonEntityBase

#Region "Class Member Declarations"
        ''' <summary>
        ''' Holds the group's company membership rows. It is filled on first access, by a prefetch
        ''' path or by deserialization.
        ''' </summary>
        Private WithEvents _grupoEmpresaEmpresa As GrupoEmpresaEmpresaCollection
        ''' <summary>
        ''' The first flag forces a database fetch on every access. The second records that the
        ''' collection has been loaded, so plain property reads stop querying.
        ''' </summary>
        Private _alwaysFetchGrupoEmpresaEmpresa, _alreadyFetchedGrupoEmpresaEmpresa As Boolean
        ''' <summary>
        ''' Holds the companies reached through the membership rows. It is read-only in practice: it
        ''' is not listed in GetMemberEntityCollections and is never linked back to this entity.
        ''' </summary>
        Private WithEvents _empresaCollectionViaGrupoEmpresaEmpresa As EmpresaCollection
        Private _alwaysFetchEmpresaCollectionViaGrupoEmpresaEmpresa, _alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa As Boolean

        ''' <summary>
        ''' Both dictionaries are filled once by the shared constructor and then shared by every
        ''' instance.
        ''' </summary>
        Private Shared _customProperties As Dictionary(Of String, String)
        Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

        ''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
        Shared Sub New()
            ' Runs before any instance exists, so CustomProperties and FieldsCustomProperties are
            ' never Nothing when an instance reads them.
            SetupCustomPropertyHashtables()
        End Sub

        ''' <summary>CTor</summary>
        Public Sub New()
            ' No validator is attached, and no database access happens.
            InitClassEmpty(nothing)
        End Sub

        ''' <summary>CTor</summary>
        ''' <param name="idgrupoEmpresa">PK value for GrupoEmpresa which data should be fetched into this GrupoEmpresa object</param>
        Public Sub New(ByVal idgrupoEmpresa As Integer)
            ' This overload queries the database during construction. If no row matches, the
            ' object is still created and IsNew stays True.
            InitClassFetch(idgrupoEmpresa, nothing, nothing)
        End Sub
 
        ''' <summary>CTor</summary>
        ''' <param name="idgrupoEmpresa">PK value for GrupoEmpresa which data should be fetched into this GrupoEmpresa object</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
        Public Sub New(ByVal idgrupoEmpresa As Integer, ByVal prefetchPathToUse As IPrefetchPath)
            InitClassFetch(idgrupoEmpresa, nothing, prefetchPathToUse)
        End Sub
 
        ''' <summary>CTor</summary>
        ''' <param name="idgrupoEmpresa">PK value for GrupoEmpresa which data should be fetched into this GrupoEmpresa object</param>
        ''' <param name="validator">The custom validator object for this GrupoEmpresaEntity</param>
        Public Sub New(ByVal idgrupoEmpresa As Integer, ByVal validator As IValidator)
            InitClassFetch(idgrupoEmpresa, validator, nothing)
        End Sub
    
        ''' <summary>Protected CTor for deserialization</summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            ' The base constructor restores the fields first. The member collections and their
            ' flags are read after it.
            MyBase.New(info, context)

            ' ----------------- Fetch 'GrupoEmpresaEmpresa' child(ren). ----------------- 
            _grupoEmpresaEmpresa = CType(info.GetValue("_grupoEmpresaEmpresa", GetType(GrupoEmpresaEmpresaCollection)), GrupoEmpresaEmpresaCollection)
            _alwaysFetchGrupoEmpresaEmpresa = info.GetBoolean("_alwaysFetchGrupoEmpresaEmpresa")
            _alreadyFetchedGrupoEmpresaEmpresa = info.GetBoolean("_alreadyFetchedGrupoEmpresaEmpresa")

            ' ----------------- Fetch 'EmpresaCollectionViaGrupoEmpresaEmpresa'. ----------------- 
            _empresaCollectionViaGrupoEmpresaEmpresa = CType(info.GetValue("_empresaCollectionViaGrupoEmpresaEmpresa", GetType(EmpresaCollection)), EmpresaCollection)
            _alwaysFetchEmpresaCollectionViaGrupoEmpresaEmpresa = info.GetBoolean("_alwaysFetchEmpresaCollectionViaGrupoEmpresaEmpresa")
            _alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa")
            
            ' Runs last, after both collections and all four flags have been restored.
            Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
        End Sub
    
        ''' <summary>Performs any required post-processing work which depends on Related Entities.</summary>
        Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
            Dim currentFieldIndex As GrupoEmpresaFieldIndex = CType(fieldIndex, GrupoEmpresaFieldIndex)
            MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
        End Sub

        ''' <summary>Returns the InheritanceInfoProvider singleton instance</summary>
        Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
            Return InheritanceInfoProviderSingleton.GetInstance()
        End Function

        ''' <summary>Performs any required post-processing work which should occur after this entity instance is read in XML format.</summary>
        Protected Overrides Sub PostReadXmlFixups()
            ' After an XML read, a collection counts as fetched only if it has items. An empty one
            ' stays unfetched, so the next property read loads it from the database.
            _alreadyFetchedGrupoEmpresaEmpresa = (Me._grupoEmpresaEmpresa.Count > 0)
            _alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa = (Me._empresaCollectionViaGrupoEmpresaEmpresa.Count > 0)
        End Sub

        ''' <summary>Returns Relation instances representing the relations which can be navigated for the field with the specified name.</summary>
        ''' <param name="fieldName">Name of the field for which the relations are to be fetched.</param>
        ''' <returns>relationInstances for the field. One relation could be returned in the relationshipInstance.</returns>
        Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
            Return GetRelationsForField(fieldName)
        End Function

        ''' <summary>Returns Relation instances representing the relations which can be navigated for the field with the specified name.</summary>
        ''' <param name="fieldName">Name of the field for which the relations are to be fetched.</param>
        ''' <returns>relationInstances for the field. One relation could be returned in the relationshipInstance.</returns>
        Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
            ' An unknown field name returns an empty collection rather than throwing.
            Dim toReturn As New RelationCollection()
            Select Case fieldName
                Case "GrupoEmpresaEmpresa"
                    toReturn.Add(GrupoEmpresaEntity.Relations.GrupoEmpresaEmpresaEntityUsingIdgrupoEmpresa)
                Case "EmpresaCollectionViaGrupoEmpresaEmpresa"
                    ' The aliases chain the two hops. The group is "GrupoEmpresaEntity__", the
                    ' membership row is "GrupoEmpresaEmpresa_", and the company has no alias. The
                    ' filter built in GetMultiEmpresaCollectionViaGrupoEmpresaEmpresa uses
                    ' "GrupoEmpresaEntity__", so renaming an alias here breaks that query.
                    toReturn.Add(GrupoEmpresaEntity.Relations.GrupoEmpresaEmpresaEntityUsingIdgrupoEmpresa, "GrupoEmpresaEntity__", "GrupoEmpresaEmpresa_", JoinHint.None)
                    ' The second hop must start from the same "GrupoEmpresaEmpresa_" alias given
                    ' as the end of the first hop.
                    toReturn.Add(GrupoEmpresaEmpresaEntity.Relations.EmpresaEntityUsingIdempresa, "GrupoEmpresaEmpresa_", String.Empty, JoinHint.None)
            End Select
            Return toReturn
        End Function

        ''' <summary>Adds the member collections and their fetch flags to the serialization data.</summary>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            Dim entity As IEntity
            ' The entity variable is never used; only collection carries values below.
            Dim collection As IEntityCollection = Nothing
            entity = Nothing
            collection = Nothing

            ' ----------------- Add 'GrupoEmpresaEmpresa' collection(s) to the data which will be serialized. ----------------- 
            If Not Me.MarkedForDeletion Then collection = _grupoEmpresaEmpresa
            info.AddValue("_grupoEmpresaEmpresa", collection)
            info.AddValue("_alwaysFetchGrupoEmpresaEmpresa", _alwaysFetchGrupoEmpresaEmpresa)
            info.AddValue("_alreadyFetchedGrupoEmpresaEmpresa", _alreadyFetchedGrupoEmpresaEmpresa)

            ' ----------------- Add fetched related entities to the data which will be serialized. ----------------- 
            collection = Nothing
            If Not Me.MarkedForDeletion Then collection = _empresaCollectionViaGrupoEmpresaEmpresa
            info.AddValue("_empresaCollectionViaGrupoEmpresaEmpresa", collection)
            info.AddValue("_alwaysFetchEmpresaCollectionViaGrupoEmpresaEmpresa", _alwaysFetchEmpresaCollectionViaGrupoEmpresaEmpresa)
            info.AddValue("_alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa", _alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa)

            ' The base data is added after the member data. Both go into the same
            ' SerializationInfo.
            MyBase.GetObjectData(info, context)
        End Sub
        
        ''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
        ''' <param name="propertyName">Name of the property.</param>
        ''' <param name="entity">Entity to set as an related entity</param>
        ''' <remarks>Used by prefetch path logic.</remarks>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
            Select Case propertyName
                Case "GrupoEmpresaEmpresa"
                    ' The flag is set even when entity is Nothing. A prefetch that finds no rows
                    ' still marks the collection loaded and blocks a later lazy fetch.
                    _alreadyFetchedGrupoEmpresaEmpresa = True
                    If Not entity Is Nothing Then
                        ' This goes through the property, which calls
                        ' GetMultiGrupoEmpresaEmpresa(False). Because the flag is already True,
                        ' that call returns the collection without a query, unless
                        ' AlwaysFetchGrupoEmpresaEmpresa is on. Keep the flag assignment before
                        ' this line.
                        Me.GrupoEmpresaEmpresa.Add(CType(entity, GrupoEmpresaEmpresaEntity))
                    End If
                Case "EmpresaCollectionViaGrupoEmpresaEmpresa"
                    _alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa = True
                    If Not entity Is Nothing Then
                        Me.EmpresaCollectionViaGrupoEmpresaEmpresa.Add(CType(entity, EmpresaEntity))
                    End If
            End Select
        End Sub

        ''' <summary>Sets the related entity property to the entity specified.</summary>
        ''' <param name="relatedEntity">Entity to set as an related entity</param>
        ''' <param name="fieldName">Name of the field mapped onto the property which has to be set</param>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
            Select Case fieldName
                Case "GrupoEmpresaEmpresa"
                    ' This adds straight to the field, so no lazy fetch is triggered and the
                    ' fetched flag is left unchanged. Only the membership collection is handled;
                    ' other names are ignored.
                    Me._grupoEmpresaEmpresa.Add(CType(relatedEntity, GrupoEmpresaEmpresaEntity))
            End Select
        End Sub

        ''' <summary>Unsets the related entity property mapped on the field fieldName which has the entity specified (related entity). If an entity which isn't the same as the one specified is referenced, it won't unset it.</summary>
        ''' <param name="relatedEntity">Entity which is currently set as a related entity and which has to be unset.</param>
        ''' <param name="fieldName">Name of the field mapped onto the property which has the entity specified.</param>
        ''' <param name="signalRelatedEntityManyToOne">Flag which is set when the caller is a one-to-many collection and the many-to-one reference from the related entity back to the current entity has to be updated as well.</param>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
            Select Case fieldName
                Case "GrupoEmpresaEmpresa"
                    ' Only the membership collection supports removal here. Any other field name
                    ' does nothing.
                    MyBase.PerformRelatedEntityRemoval(_grupoEmpresaEmpresa, relatedEntity, signalRelatedEntityManyToOne)
            End Select
        End Sub

        ''' <summary>Gets a list of all entities which depend on this Entity instance. These depending Entities will have to be stored before this Entity can be saved in the database, so always the dependent entities should be saved or performed with referential actions in the databes. </summary>
        ''' <returns>List of all Entity instances which should be persisted BEFORE this Entity can be persisted.</returns>
        Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of IEntity)
            ' Nothing is added, so no related entity is reported as needing to be saved before
            ' this one.
            Dim toReturn As New Generic.List(Of IEntity)()

            Return toReturn
        End Function

        ''' <summary>Gets a list of all entities which are depending on this Entity instance. These depending entities (or the relations to those entities) will disappear or have to be changed (made dangling or cascaded delete etc.) when this entity is deleted.</summary>
        ''' <returns>List of all Entity instances which are depending on this Entity instance (entities which will have to be changed or deleted when this entity is deleted)</returns>
        Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of IEntity)
            ' Nothing is added, so no related entity is reported as affected when this one is
            ' deleted.
            Dim toReturn As New Generic.List(Of IEntity)()

            Return toReturn
        End Function

        ''' <summary>Gets a list of all entity collections which are members of this Entity instance.</summary>
        ''' <returns>List of all member entity collections of this Entity instance.</returns>
        Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of IEntityCollection)
            Dim toReturn As New Generic.List(Of IEntityCollection)()
            ' Only the membership collection is returned. The company collection reached through
            ' it is left out.
            toReturn.Add(_grupoEmpresaEmpresa)
            Return toReturn
        End Function

        ''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
        ''' <param name="idgrupoEmpresa">PK value for GrupoEmpresa which data should be fetched into this GrupoEmpresa object</param>
        ''' <returns>True if this entity was found and filled, false otherwise.</returns>
        Public Function FetchUsingPK(ByVal idgrupoEmpresa As Integer) As Boolean
            ' All overloads end in the private Fetch. Missing arguments are passed as Nothing.
            Return FetchUsingPK(idgrupoEmpresa, Nothing, Nothing, Nothing)
        End Function
    
        ''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
        ''' <param name="idgrupoEmpresa">PK value for GrupoEmpresa which data should be fetched into this GrupoEmpresa object</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for fetching the related entities, which will be populated when the entity is successfully fetched.</param>
        ''' <returns>True if this entity was found and filled, false otherwise.</returns>
        Public Function FetchUsingPK(ByVal idgrupoEmpresa As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return FetchUsingPK(idgrupoEmpresa, prefetchPathToUse, Nothing, Nothing)
        End Function
    
        ''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
        ''' <param name="idgrupoEmpresa">PK value for GrupoEmpresa which data should be fetched into this GrupoEmpresa object</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for fetching the related entities, which will be populated when the entity is successfully fetched.</param>
        ''' <param name="contextToUse">Context to use for fetch</param>
        ''' <returns>True if this entity was found and filled, false otherwise.</returns>
        Public Function FetchUsingPK(ByVal idgrupoEmpresa As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
            Return Fetch(idgrupoEmpresa, prefetchPathToUse, contextToUse, Nothing)
        End Function
        
        ''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
        ''' <param name="idgrupoEmpresa">PK value for GrupoEmpresa which data should be fetched into this GrupoEmpresa object</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for fetching the related entities, which will be populated when the entity is successfully fetched.</param>
        ''' <param name="contextToUse">Context to use for fetch</param>
        ''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList instance which specifies which fields to include or exclude from the fetch.</param>
        ''' <returns>True if this entity was found and filled, false otherwise.</returns>
        Public Function FetchUsingPK(ByVal idgrupoEmpresa As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            Return Fetch(idgrupoEmpresa, prefetchPathToUse, contextToUse, excludedIncludedFields)
        End Function
    
        ''' <summary>refetches the Entity. Will do nothing if state is new</summary>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overrides Function Refetch() As Boolean
            ' This reloads only this entity's fields, using its current id. No prefetch path is
            ' given, and both collections keep their contents and flags.
            Return Fetch(Me.IdgrupoEmpresa, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Tests whether the Field fieldIndex which represents the to be updated field in an update/insert has the original value originalValue. This method should be called from within the same transaction as the other action!</summary>
        ''' <param name="fieldIndex">Fieldindex of field to test original value of.</param>
        Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As GrupoEmpresaFieldIndex) As Boolean
            ' This reads the IsNull flag of the stored field object. It does not check the field's
            ' current value; TestCurrentFieldValueForNull does that.
            Return Fields(CInt(fieldIndex)).IsNull
        End Function

        ''' <summary>Tests whether the Field fieldIndex which represents the to be updated field in an update/insert has the new value newValue. This method should be called from within the same transaction as the other action!</summary>
        ''' <param name="fieldIndex">Fieldindex of field to test new value of.</param>
        Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As GrupoEmpresaFieldIndex) As Boolean
            Return Me.CheckIfCurrentFieldValueIsNull(fieldIndex)
        End Function

        ''' <summary>Gets all relations of the GrupoEmpresaEntity.</summary>
        ''' <returns>A list of all relations of this entity.</returns>
        Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of IEntityRelation)
            Return New GrupoEmpresaRelations().GetAllRelations()
        End Function
    
        ''' <summary>Retrieves all related entities of type 'GrupoEmpresaEmpresaEntity' using a relation of type '1:n'. Depending on forceFetch, it will re-fetch the related entities if they are already fetched into this object's memberCollection.</summary>
        ''' <returns>Collection with the related entities of type 'GrupoEmpresaEmpresaEntity'</returns>
        Public Function GetMultiGrupoEmpresaEmpresa(ByVal forceFetch As Boolean) As GrupoEmpresaEmpresaCollection
            ' This passes the collection's own current factory, so a factory set by an earlier
            ' call stays in use.
            Return GetMultiGrupoEmpresaEmpresa(forceFetch, _grupoEmpresaEmpresa.EntityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves all related entities of type 'GrupoEmpresaEmpresaEntity' using a relation of type '1:n'. Depending on forceFetch, it will re-fetch the related entities if they are already fetched into this object's memberCollection.</summary>
        ''' <returns>Collection with the related entities of type 'GrupoEmpresaEmpresaEntity'</returns>
        Public Function GetMultiGrupoEmpresaEmpresa(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As GrupoEmpresaEmpresaCollection
            Return GetMultiGrupoEmpresaEmpresa(forceFetch, entityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves all related entities of type 'GrupoEmpresaEmpresaEntity' using a relation of type '1:n'. Depending on forceFetch, it will re-fetch the related entities if they are already fetched into this object's memberCollection.</summary>
        ''' <returns>Collection with the related entities of type 'GrupoEmpresaEmpresaEntity'</returns>
        Public Function GetMultiGrupoEmpresaEmpresa(ByVal forceFetch As Boolean, ByVal filter As IPredicateExpression) As GrupoEmpresaEmpresaCollection
            Return GetMultiGrupoEmpresaEmpresa(forceFetch, _grupoEmpresaEmpresa.EntityFactoryToUse, filter)
        End Function
        
        ''' <summary>Retrieves all related entities of type 'GrupoEmpresaEmpresaEntity' using a relation of type '1:n'. Depending on forceFetch, it will re-fetch the related entities if they are already fetched into this object's memberCollection.</summary>
        ''' <returns>Collection with the related entities of type 'GrupoEmpresaEmpresaEntity'</returns>
        Public Overridable Function GetMultiGrupoEmpresaEmpresa(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal filter As IPredicateExpression) As GrupoEmpresaEmpresaCollection
            ' A fetch happens when the collection has not been loaded, or forceFetch is set, or
            ' AlwaysFetch is on. No fetch happens while serializing, deserializing or in design
            ' mode, because the property getter must not hit the database then.
            If ((Not _alreadyFetchedGrupoEmpresaEmpresa) Or forceFetch Or _alwaysFetchGrupoEmpresaEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
                ' only retrieve data if we're not in design mode and we're not de/serialing. 
                If Me.ParticipatesInTransaction AndAlso Not _grupoEmpresaEmpresa.ParticipatesInTransaction Then
                    Me.Transaction.Add(_grupoEmpresaEmpresa)
                End If
                ' Without forceFetch, fetched rows are merged into the current contents instead of
                ' replacing them. With forceFetch, the collection is cleared first.
                _grupoEmpresaEmpresa.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _grupoEmpresaEmpresa.EntityFactoryToUse = entityFactoryToUse
                End If
                ' The rows are restricted to those whose foreign key points at this group. The
                ' optional filter is combined with that restriction.
                _grupoEmpresaEmpresa.GetMultiManyToOne(Nothing, Me, filter)
                ' Reset so a later direct GetMulti on the collection clears it as usual.
                _grupoEmpresaEmpresa.SuppressClearInGetMulti=False
                ' Set only after a fetch has run. A fetch that throws leaves the flag unchanged,
                ' and the next read tries again.
                _alreadyFetchedGrupoEmpresaEmpresa = True
            End If
            Return _grupoEmpresaEmpresa
        End Function
        
        ''' <summary>Sets the collection parameters for the collection for 'GrupoEmpresaEmpresa'. These settings will be taken into account
        ''' when the property GrupoEmpresaEmpresa is requested or GetMultiGrupoEmpresaEmpresa is called.</summary>
        Public Overridable Sub SetCollectionParametersGrupoEmpresaEmpresa(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
            ' set the member variables on this object. They will be passed on to the fetch logic.
            _grupoEmpresaEmpresa.SortClauses=sortClauses
            _grupoEmpresaEmpresa.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
        End Sub

        ''' <summary>Retrieves all related entities of type 'EmpresaEntity' using relation 'GrupoEmpresaEmpresa'. Depending on forceFetch, it will re-fetch the related entities if they are already fetched into this object's memberCollection.</summary>
        ''' <returns>Collection with the related entities of type 'EmpresaEntity'</returns>
        Public Function GetMultiEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal forceFetch As Boolean) As EmpresaCollection
            ' This overload has no filter parameter. The only restriction is the group id filter
            ' built inside the called method.
            Return GetMultiEmpresaCollectionViaGrupoEmpresaEmpresa(forceFetch, _empresaCollectionViaGrupoEmpresaEmpresa.EntityFactoryToUse)
        End Function

        ''' <summary>Retrieves all related entities of type 'EmpresaEntity' using relation 'GrupoEmpresaEmpresa'. Depending on forceFetch, it will re-fetch the related entities if they are already fetched into this object's memberCollection.</summary>
        ''' <returns>Collection with the related entities of type 'EmpresaEntity'</returns>
        Public Overridable Function GetMultiEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EmpresaCollection
            If ((Not _alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa) Or forceFetch Or _alwaysFetchEmpresaCollectionViaGrupoEmpresaEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
                ' only retrieve data if we're not in design mode and we're not de/serialing. 
                If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaGrupoEmpresaEmpresa.ParticipatesInTransaction Then
                    Me.Transaction.Add(_empresaCollectionViaGrupoEmpresaEmpresa)
                End If
                ' The filter is rebuilt on every fetch from the current IdgrupoEmpresa. Changing
                ' the id and then forcing a fetch reads the new group's companies.
                Dim filter As IPredicateExpression = New PredicateExpression
                ' The alias must equal the one given to the group in
                ' GetRelationsForField("EmpresaCollectionViaGrupoEmpresaEmpresa"). Otherwise the
                ' predicate refers to a table that is not in the join.
                filter.Add(New FieldCompareValuePredicate(GrupoEmpresaFields.IdgrupoEmpresa, ComparisonOperator.Equal, IdgrupoEmpresa, "GrupoEmpresaEntity__"))
                _empresaCollectionViaGrupoEmpresaEmpresa.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _empresaCollectionViaGrupoEmpresaEmpresa.EntityFactoryToUse = entityFactoryToUse
                End If
                ' The companies are read through the join via the membership rows, not from the
                ' membership collection in memory. Rows added but not yet saved do not appear.
                _empresaCollectionViaGrupoEmpresaEmpresa.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaGrupoEmpresaEmpresa"))
                ' Reset so a later direct GetMulti on the collection clears it as usual.
                _empresaCollectionViaGrupoEmpresaEmpresa.SuppressClearInGetMulti=False
                _alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa = True
            End If
            Return _empresaCollectionViaGrupoEmpresaEmpresa
        End Function
        
        ''' <summary>Sets the collection parameters for the collection for 'EmpresaCollectionViaGrupoEmpresaEmpresa'. These settings will be taken into account
        ''' when the property EmpresaCollectionViaGrupoEmpresaEmpresa is requested or GetMultiEmpresaCollectionViaGrupoEmpresaEmpresa is called.</summary>
        Public Overridable Sub SetCollectionParametersEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
            ' set the member variables on this object. They will be passed on to the fetch logic.
            _empresaCollectionViaGrupoEmpresaEmpresa.SortClauses=sortClauses
            _empresaCollectionViaGrupoEmpresaEmpresa.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
        End Sub

        ''' <summary>Adds the internal member collections to the active context of this entity.</summary>
        Protected Overrides Sub AddInternalsToContext()
            ' Both collections follow this entity's context, so entities fetched into them are
            ' tracked in the same context.
            _grupoEmpresaEmpresa.ActiveContext = Me.ActiveContext
            _empresaCollectionViaGrupoEmpresaEmpresa.ActiveContext = Me.ActiveContext
        End Sub

        ''' <summary>Inserts this entity as a new row in the persistent storage.</summary>
        ''' <returns>true if succeeded, false otherwise</returns>
        Protected Overrides Function InsertEntity() As Boolean
            ' Insert, update and restricted update all use this entity's current Transaction,
            ' which may be Nothing outside a transaction.
            Dim dao As GrupoEmpresaDAO = CType(CreateDAOInstance(), GrupoEmpresaDAO)
            Return dao.AddNew(Me.Fields, Me.Transaction)
        End Function

        ''' <summary>Updates the existing row of this entity in the persistent storage.</summary>
        ''' <returns>true if succeeded, false otherwise</returns>
        Protected Overrides Function UpdateEntity() As Boolean
            Dim dao As GrupoEmpresaDAO = CType(CreateDAOInstance(), GrupoEmpresaDAO)
            Return dao.UpdateExisting(Me.Fields, Me.Transaction)
        End Function

        ''' <summary>Updates the existing row of this entity in the persistent storage, using the restriction specified.</summary>
        ''' <param name="updateRestriction">Predicate which restricts the update.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
            Dim dao As GrupoEmpresaDAO = CType(CreateDAOInstance(), GrupoEmpresaDAO)
            ' The restriction is applied on top of the primary key match. If it does not match,
            ' the update affects no row and the call reports failure.
            Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
        End Function

#Region "Custom Property Hashtable Setup"
        ''' <summary>Initializes the hashtables for the entity type and entity field custom properties.</summary>
        Private Shared Sub SetupCustomPropertyHashtables()
            ' No entity-level custom properties are added, so CustomProperties is an empty
            ' dictionary.
            _customProperties = New Dictionary(Of String, String)()
            _fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
            Dim fieldHashtable As Dictionary(Of String, String) = Nothing

            ' Each field gets its own empty dictionary. The keys must match the property names
            ' IdgrupoEmpresa, NombreGrupoEmpresa and NotasGrupoEmpresa.
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("IdgrupoEmpresa", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("NombreGrupoEmpresa", fieldHashtable)
            fieldHashtable = New Dictionary(Of String, String)()
            _fieldsCustomProperties.Add("NotasGrupoEmpresa", fieldHashtable)
        End Sub
#End Region
        
#Region "Fetch/Refetch Routine"
        ''' <summary>Fetches the contents of this entity from the persistent storage, using the primary key as the lookup which has been set in this entity object.</summary>
        ''' <param name="prefetchPathToUse">The prefetch path to use for fetching the related entities, which will be populated when the entity is successfully fetched.</param>
        ''' <param name="contextToUse">Context to use for fetch</param>
        ''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList instance which specifies which fields to include or exclude from the fetch.</param>
        ''' <returns>True if this entity was found and filled, false otherwise.</returns>
        Private Function Fetch(ByVal idgrupoEmpresa As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            Try
                ' OnFetch and OnFetchComplete always run as a pair. The Finally block runs
                ' OnFetchComplete even when the DAO throws.
                OnFetch()
                Dim toReturn As Boolean 
                Dim dao As IDao = Me.CreateDAOInstance()
                ' Field index 0 is IdgrupoEmpresa. Writing it this way puts the lookup key in
                ' place without marking the field as changed.
                Fields(0).ForcedCurrentValueWrite(idgrupoEmpresa)
                dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
                ' A missing row is reported as False, not as an exception. Success depends only on
                ' the fields ending in the Fetched state.
                toReturn = Me.Fields.State = EntityState.Fetched
                Return toReturn
            Finally
                OnFetchComplete()
            End Try
        End Function

        Protected Overrides Function CreateDAOInstance() As IDao
            Return DAOFactory.CreateGrupoEmpresaDAO()
        End Function

        Protected Overrides Function CreateEntityFactory() As IEntityFactory
            Return New GrupoEmpresaEntityFactory()
        End Function
#End Region

#Region "Entity Fields Initialization"
        ''' <summary>Creates new entity instance and sets default values for the entity from the entity's field definitions.</summary>
        Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
            OnInitializing()
            ' The fields must exist before IsNew is set and before InitClassMembers runs.
            Me.Fields = CreateFields()
            Me.IsNew = True
            Me.Validator = validatorToUse

            ' new Entity, so init all members with default values.
            InitClassMembers()
            OnInitialized()
        End Sub
            
        ''' <summary>Creates the entity fields object for this type.</summary>
        ''' <returns>A valid IEntityFields implementation, ready for use by this entity.</returns>
        Protected Overridable Function CreateFields() As IEntityFields
            Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.GrupoEmpresaEntity)
        End Function
#End Region

#Region "Entity Transaction Methods"
        ''' <summary>Creates a new Transaction object using the passed in IsolationLevel and the name given and assigns it to the Transaction property.</summary>
        ''' <param name="levelOfIsolation">The level of isolation.</param>
        ''' <param name="name">The name.</param>
        ''' <returns>A new transaction object</returns>
        Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
            Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
        End Function
#End Region

#Region "Infrastructure Code"
        ''' <summary>Creates a new instance of the ITypeDefaultValue implementation object which is used by this entity.</summary>
        Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
            Return New CysaTo.HelperClasses.TypeDefaultValue()
        End Function
        
        ''' <summary>Returns the related data of this entity, keyed by member name.</summary>
        ''' <returns>Dictionary with the related member collections</returns>
        Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
            Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
            toReturn.Add("GrupoEmpresaEmpresa", _grupoEmpresaEmpresa)
            toReturn.Add("EmpresaCollectionViaGrupoEmpresaEmpresa", _empresaCollectionViaGrupoEmpresaEmpresa)

            Return toReturn
        End Function
#End Region

#Region "Custom Methods"
        ''' <summary>Fetches the contents of this entity from the persistent storage, using the primary key.</summary>
        ''' <param name="validator">The custom validator object for this GrupoEmpresaEntity</param>
        Protected Overridable Sub InitClassFetch(ByVal idgrupoEmpresa As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
            OnInitializing()
            ' hand validator in, before fields are created because the validator can implement authorizers which define field behavior.
            Me.Validator = validator

            ' The collections are created before the fetch. A prefetch path fills them through
            ' SetRelatedEntityProperty during Fetch, which would fail if they were still Nothing.
            InitClassMembers()
            Me.Fields = CreateFields()
            ' try to load entity
            Dim wasSuccessful As Boolean = Fetch(idgrupoEmpresa, prefetchPathToUse, Nothing, Nothing)
            ' If no row was found, the entity stays new, with the requested id already written
            ' into field 0.
            Me.IsNew = Not wasSuccessful

            OnInitialized()
        End Sub

        ''' <summary>Initializes the collections and lookup fields used by this entity.</summary>
        Private Sub InitClassMembers()
            ' The membership collection is tied to this entity under the name "GrupoEmpresa". The
            ' company collection gets no such link.
            _grupoEmpresaEmpresa = New GrupoEmpresaEmpresaCollection(New GrupoEmpresaEmpresaEntityFactory())
            _grupoEmpresaEmpresa.SetContainingEntityInfo(Me, "GrupoEmpresa")
            _alwaysFetchGrupoEmpresaEmpresa = False
            _alreadyFetchedGrupoEmpresaEmpresa = False

            _empresaCollectionViaGrupoEmpresaEmpresa = New EmpresaCollection(New EmpresaEntityFactory())
            _alwaysFetchEmpresaCollectionViaGrupoEmpresaEmpresa = False
            _alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa = False

            ' Runs after both collections exist, so injected services can use them.
            PerformDependencyInjection()
            OnInitClassMembersComplete()
        End Sub
#End Region

#Region "Class Property Declarations"
        ''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
        Public Shared ReadOnly Property Relations() As GrupoEmpresaRelations
            Get
                ' A new relations object is created on every access. Nothing is cached between
                ' calls.
                Return New GrupoEmpresaRelations()
            End Get
        End Property

        ''' <summary>The custom properties for this entity type.</summary>
        Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
            Get
                Return _customProperties
            End Get
        End Property

        ''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'GrupoEmpresaEmpresa'.</summary>
        ''' <returns>Ready to use IPrefetchPathElement implementation.</returns>
        Public Shared ReadOnly Property PrefetchPathGrupoEmpresaEmpresa() As IPrefetchPathElement
            Get
                ' 21 is the same value LLBLGenProEntityTypeValue returns for this entity. A new
                ' empty collection is created each time, so prefetch paths do not share one.
                Return New PrefetchPathElement(New GrupoEmpresaEmpresaCollection(), CType(GetRelationsForField("GrupoEmpresaEmpresa")(0), IEntityRelation), 21, 22, 0, Nothing, Nothing, Nothing, "GrupoEmpresaEmpresa", RelationType.OneToMany)
            End Get
        End Property

        ''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Empresa' via an intermediate entity.</summary>
        ''' <returns>Ready to use IPrefetchPathElement implementation.</returns>
        Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaGrupoEmpresaEmpresa() As IPrefetchPathElement
            Get
                ' Relations returns a new object, so this relation is obtained fresh on each
                ' property read before its aliases are set.
                Dim intermediateRelation As IEntityRelation = Relations.GrupoEmpresaEmpresaEntityUsingIdgrupoEmpresa
                ' The membership row gets the alias "GrupoEmpresaEmpresa_", the same alias the
                ' two-hop relations from GetRelationsForField use for that row.
                intermediateRelation.SetAliases(String.Empty, "GrupoEmpresaEmpresa_")
                ' The intermediate relation links this group to its membership rows. The two-hop
                ' relations then reach the companies, which makes this a many-to-many prefetch.
                Return New PrefetchPathElement(New EmpresaCollection(), intermediateRelation, 21, 17, 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaGrupoEmpresaEmpresa"), "EmpresaCollectionViaGrupoEmpresaEmpresa", RelationType.ManyToMany)
            End Get
        End Property

        ''' <summary>Returns the full name for this entity.</summary>
        <Browsable(False), XmlIgnore()> _
        Public Overrides ReadOnly Property LLBLGenProEntityName() As String
            Get
                Return "GrupoEmpresaEntity"
            End Get
        End Property

        ''' <summary>The custom properties for the type of this entity instance.</summary>
        <XmlIgnore(), Browsable(False)> _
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
        <Browsable(False), XmlIgnore()> _
        Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return FieldsCustomProperties
            End Get
        End Property

        ''' <summary>The IdgrupoEmpresa property of the Entity GrupoEmpresa</summary>
        Public Overridable Property IdgrupoEmpresa() As Integer
            Get
                ' Indexes 0, 1 and 2 here must match GrupoEmpresaFieldIndex and the order of the
                ' entity's field definitions.
                Return CInt(GetValue(0, True))
            End Get
            Set(ByVal value As Integer)
                SetValue(0, value, True)
            End Set
        End Property

        ''' <summary>The NombreGrupoEmpresa property of the Entity GrupoEmpresa</summary>
        Public Overridable Property NombreGrupoEmpresa() As String
            Get
                Return CStr(GetValue(1, True))
            End Get
            Set(ByVal value As String)
                SetValue(1, value, True)
            End Set
        End Property

        ''' <summary>The NotasGrupoEmpresa property of the Entity GrupoEmpresa</summary>
        Public Overridable Property NotasGrupoEmpresa() As String
            Get
                Return CStr(GetValue(2, True))
            End Get
            Set(ByVal value As String)
                SetValue(2, value, True)
            End Set
        End Property

        ''' <summary>Retrieves all related entities of type 'GrupoEmpresaEmpresaEntity' using a relation of type '1:n'.</summary>
        Public Overridable ReadOnly Property GrupoEmpresaEmpresa() As GrupoEmpresaEmpresaCollection
            Get
                ' Reading this property may query the database, as described in
                ' GetMultiGrupoEmpresaEmpresa.
                Return GetMultiGrupoEmpresaEmpresa(False)
            End Get
        End Property
        ''' <summary>GrupoEmpresaEmpresa con el nombre que usan los llamadores.</summary>
        Public Function MultiGrupoEmpresaEmpresa() As GrupoEmpresaEmpresaCollection
            Return Me.GrupoEmpresaEmpresa
        End Function

        ''' <summary>Gets / sets the lazy loading flag for GrupoEmpresaEmpresa. When set to true, GrupoEmpresaEmpresa is always refetched from the persistent storage.</summary>
        <Browsable(False)> _
        Public Property AlwaysFetchGrupoEmpresaEmpresa() As Boolean
            Get
                Return _alwaysFetchGrupoEmpresaEmpresa
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchGrupoEmpresaEmpresa = value
            End Set
        End Property

        ''' <summary>Gets / sets the lazy loading flag if the property GrupoEmpresaEmpresa already has been fetched. Setting it to false clears the collection.</summary>
        <Browsable(False)> _
        Public Property AlreadyFetchedGrupoEmpresaEmpresa() As Boolean
            Get
                Return _alreadyFetchedGrupoEmpresaEmpresa
            End Get
            Set(ByVal value As Boolean)
                ' The collection is emptied only when the flag changes from True to False, so the
                ' next read refetches into an empty collection. Setting True leaves the contents
                ' as they are and stops lazy fetching.
                If _alreadyFetchedGrupoEmpresaEmpresa AndAlso Not value AndAlso Not _grupoEmpresaEmpresa Is Nothing Then
                    _grupoEmpresaEmpresa.Clear()
                End If
                _alreadyFetchedGrupoEmpresaEmpresa = value
            End Set
        End Property

        ''' <summary>Retrieves all related entities of type 'EmpresaEntity' using relation 'GrupoEmpresaEmpresa'.</summary>
        Public Overridable ReadOnly Property EmpresaCollectionViaGrupoEmpresaEmpresa() As EmpresaCollection
            Get
                ' Reading this property may run the join query, as described in
                ' GetMultiEmpresaCollectionViaGrupoEmpresaEmpresa.
                Return GetMultiEmpresaCollectionViaGrupoEmpresaEmpresa(False)
            End Get
        End Property
        ''' <summary>EmpresaCollectionViaGrupoEmpresaEmpresa con el nombre que usan los llamadores.</summary>
        Public Function MultiEmpresaCollectionViaGrupoEmpresaEmpresa() As EmpresaCollection
            Return Me.EmpresaCollectionViaGrupoEmpresaEmpresa
        End Function

        ''' <summary>Gets / sets the lazy loading flag for EmpresaCollectionViaGrupoEmpresaEmpresa. When set to true, it is always refetched from the persistent storage.</summary>
        <Browsable(False)> _
        Public Property AlwaysFetchEmpresaCollectionViaGrupoEmpresaEmpresa() As Boolean
            Get
                Return _alwaysFetchEmpresaCollectionViaGrupoEmpresaEmpresa
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchEmpresaCollectionViaGrupoEmpresaEmpresa = value
            End Set
        End Property

        ''' <summary>Gets / sets the lazy loading flag if the property EmpresaCollectionViaGrupoEmpresaEmpresa already has been fetched. Setting it to false clears the collection.</summary>
        <Browsable(False)> _
        Public Property AlreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa() As Boolean
            Get
                Return _alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa
            End Get
            Set(ByVal value As Boolean)
                ' As with the membership flag, the collection is cleared only when the flag
                ' changes from True to False.
                If _alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa AndAlso Not value AndAlso Not _empresaCollectionViaGrupoEmpresaEmpresa Is Nothing Then
                    _empresaCollectionViaGrupoEmpresaEmpresa.Clear()
                End If
                _alreadyFetchedEmpresaCollectionViaGrupoEmpresaEmpresa = value
            End Set
        End Property

        ''' <summary>Gets the type of the hierarchy this entity is in.</summary>
        <Browsable(False), XmlIgnore()> _
        Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
            Get
                Return InheritanceHierarchyType.None
            End Get
        End Property

        ''' <summary>Gets whether this entity is a subtype.</summary>
        <Browsable(False), XmlIgnore()> _
        Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Returns the EntityType value for this entity.</summary>
        <Browsable(False), XmlIgnore()> _
        Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
            Get
                ' The same value is passed to the prefetch path elements above. Keep them in step.
                Return 21
            End Get
        End Property
#End Region

        ''' <summary>Names of the member properties of this entity.</summary>
        Public NotInheritable Class MemberNames
            ''' <summary>
            ''' These strings must equal the names used in SetRelatedEntityProperty,
            ''' GetRelationsForField and GetRelatedData.
            ''' </summary>
            Public Shared ReadOnly GrupoEmpresaEmpresa As String = "GrupoEmpresaEmpresa"
            Public Shared ReadOnly EmpresaCollectionViaGrupoEmpresaEmpresa As String = "EmpresaCollectionViaGrupoEmpresaEmpresa"

            ''' <summary>
            ''' The private constructor prevents instances; only the shared fields are used.
            ''' </summary>
            Private Sub New()
            End Sub
        End Class

    End Class
End Namespace
