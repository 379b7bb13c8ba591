Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.ComponentModel
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'InfoSistema'.<br/><br/>
	''' </summary>
	<Serializable()> _
	Public Class InfoSistemaEntity
		Inherits CommonEntityBase




		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#Region "Class Constructors"
		''' <summary> Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
		Shared Sub New()
			' This runs once per application domain, before the first instance is built. The
			' dictionaries it creates are shared by every instance.
			SetupCustomPropertyHashtables()
		End Sub


		''' <summary>
		''' CTor
		''' </summary>
		Public Sub New()
			' There is no validator, so only the framework's own checks apply.
			Me.InitClassEmpty(Nothing)
		End Sub


		''' <summary> CTor</summary>
		''' <param name="idinfoSistema">PK value for InfoSistema which data should be fetched into this InfoSistema object</param>
		Public Sub New(ByVal idinfoSistema As Integer)
			' If no row has this key, the object is still built, but it comes back marked new.
			Me.InitClassFetch(idinfoSistema, Nothing, Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="idinfoSistema">PK value for InfoSistema which data should be fetched into this InfoSistema object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal idinfoSistema As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idinfoSistema, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="idinfoSistema">PK value for InfoSistema which data should be fetched into this InfoSistema object</param>
		''' <param name="validator">The custom validator object for this InfoSistemaEntity</param>
		Public Sub New(ByVal idinfoSistema As Integer, ByVal validator As IValidator)
			Me.InitClassFetch(idinfoSistema, validator, Nothing)
		End Sub


		''' <summary> Private CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
			MyBase.New(info, context)
			' This must follow MyBase.New. It re-attaches the field and persistence providers to
			' the fields the base constructor restored.
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
#End Region



#Region "Private Methods"
		''' <summary>
		''' Method which initializes 'this' InfoSistemaEntity relations based on the foreign key (referenced) classes loaded into the fields available. 
		''' </summary>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim refreshToFields As InfoSistemaFieldIndex = CType(fieldIndex, InfoSistemaFieldIndex)
			' The entity has no foreign key fields, so the change is only handed to the base
			' class.
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary>
		''' Gets the inheritance info provider instance of the project this entity instance is located in.
		''' </summary>
		''' <returns>Inheritance info provider instance</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		Protected Overrides Sub PostReadXmlFixups()
		End Sub


		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return InfoSistemaEntity.GetRelationsForField(fieldName)
		End Function

		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = New RelationCollection()

			Select Case fieldName
				' The entity has no relations, so every field name, including Nothing, falls here
				' and gets an empty collection.
				Case Else
			End Select
			Return toReturn
		End Function


		''' <summary>
		''' Populates the serialization info object with the data of this entity.
		''' </summary>
		''' <param name="info">Serialization info object</param>
		''' <param name="context">Streamingcontext object</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim collectionsQueue As IEntityCollection = Nothing
			Dim relatedEntitiesQueue As IEntity = Nothing
			MyBase.GetObjectData(info, context)
		End Sub

		#Region "Custom Entity code"     


        
#End Region


		''' <summary>
		''' Sets the related entity property to the entity passed, where the relation is defined by the fieldName specified. Used by prefetch path logic.
		''' </summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">The entity.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			' With no related entities, every property name is ignored without an error.
			Select Case propertyName
				Case Else
					'No Operation
			End Select
		End Sub

		''' <summary>
		''' Sets a related entity to this entity, but specified by the field of 'this' entity which will represent the relation. 
		''' </summary>
		''' <param name="relatedEntity">Entity to set as a related entity</param>
		''' <param name="fieldName">Name of field which represents the relation to set the related entity in.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' Any field name is ignored, because no field of this entity stands for a relation.
			Select Case fieldName
				Case Else
					' No Operation
			End Select
		End Sub


		''' <summary>
		''' Unsets the related entity or collection based on the field name passed. If the field represents a 1:1 relation, the reference is set to Nothing. If the
		''' fieldname field represents a m:1 relation, the provided related entity is removed from the collection. If the related entity isn't found in the collection,
		''' an exception is thrown. 
		''' </summary>
		''' <param name="relatedEntity">Related entity to remove. Can be Nothing, dependent on the cardinality</param>
		''' <param name="fieldName">Fieldname which points to the entity (or collection) to remove the relatedEntity from.</param>
		''' <param name="signalRelatedEntityManyToOne">Flag to determine if the unset action on the other side of the relation (if any) should be executed or not. Therefore,
		''' if this entity is passed to the related entity specified by fieldName, its reference to this entity should be removed from that entity. When the other side should be
		''' signaled, this flag should be true (default) otherwise it should be false. This flag is to break an endless loop.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			' Nothing is ever unset here, so the exception described above is never thrown by this
			' method.
			Select Case fieldName
				Case Else
					' No Operation
			End Select
		End Sub


		''' <summary>
		''' Gets all related data objects, hence prefetch paths with types other than entity or collection, e.g. SqlClr types, scalars etc. </summary>
		''' <returns>Dictionary with per object fieldname the related data objects mapped on the fieldname with which the data objects can be accessed</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			' There are no related data paths, so the dictionary is always empty.
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()

			Return toReturn
		End Function

		''' <summary>Gets all depending related entities, hence prefetch paths with types of entity or collection where the current entity is a dependent part of the relation </summary>
		''' <returns>List with all depending entities objects</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' This is always an empty list, because the entity depends on no other entity.
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()

			Return toReturn
		End Function

		''' <summary>Gets all dependent related entities, hence prefetch paths with types of entity or collection where the current entity is a principal part of the relation </summary>
		''' <returns>List with all dependent entities objects</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' This is always an empty list, because no other entity depends on this one.
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()

			Return toReturn
		End Function

		''' <summary>
		''' Gets all related EntityCollection objects, which aren't of a directional type 1:1 or m:1, hence collections which are not needed to fetch this entity but are in posession of this entity
		''' </summary>
		''' <returns>List with all member EntityCollections</returns>
		''' <remarks>Only added for convenience. By default all methods which work with IEntityCore will be able to work properly with the member entity collections by default.</remarks>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' This is always an empty list, because the entity owns no collections.
			Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()

			Return toReturn
		End Function

#End Region

#Region "Source-based fetches"
		''' <summary>Retrieves the entity object with the specified PK value from the persistent storage, using the specified concurrency strategy. 
		''' When no entity is found for the PK specified, no exception is thrown, an empty entity will be returned.</summary>
		''' <param name="idinfoSistema">PK value for InfoSistema which data should be fetched into this InfoSistema object</param>
		''' <returns>true if succeeded</returns>
		Public Overloads Function FetchUsingPK(ByVal idinfoSistema As Integer) As Boolean
			' This is the same as passing no prefetch path, no context and no field list.
			Return Me.FetchUsingPK(idinfoSistema, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves the entity object with the specified PK value from the persistent storage, using the specified concurrency strategy. 
		''' When no entity is found for the PK specified, no exception is thrown, an empty entity will be returned.</summary>
		''' <param name="idinfoSistema">PK value for InfoSistema which data should be fetched into this InfoSistema object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>true if succeeded</returns>
		Public Overloads Function FetchUsingPK(ByVal idinfoSistema As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return Me.FetchUsingPK(idinfoSistema, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Retrieves the entity object with the specified PK value from the persistent storage, using the specified concurrency strategy. 
		''' When no entity is found for the PK specified, no exception is thrown, an empty entity will be returned.</summary>
		''' <param name="idinfoSistema">PK value for InfoSistema which data should be fetched into this InfoSistema object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context to bind to any datasource request made in this routine</param>
		''' <returns>true if succeeded</returns>
		Public Overloads Function FetchUsingPK(ByVal idinfoSistema As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			' No field list is passed, so every field is fetched.
			Return Fetch(idinfoSistema, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Retrieves the entity object with the specified PK value from the persistent storage, using the specified concurrency strategy. 
		''' When no entity is found for the PK specified, no exception is thrown, an empty entity will be returned.</summary>
		''' <param name="idinfoSistema">PK value for InfoSistema which data should be fetched into this InfoSistema object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context to bind to any datasource request made in this routine</param>
		''' <param name="excludedIncludedFields">The feature to exclude or include the specified fields in the query to fetch the entity, used when called from a projection</param>
		''' <returns>true if succeeded</returns>
		Public Overloads Function FetchUsingPK(ByVal idinfoSistema As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			' Fields left out by excludedIncludedFields are not loaded.
			' TestOriginalFieldValueForNull can show which ones were.
			Return Fetch(idinfoSistema, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function


		''' <summary>Refetches this entity using the persistent storage and the same concurrency strategy used to the originally fetch this entity. Any modifications to this entity will be overwritten
		''' with the values from the persistent storage.</summary>
		''' <returns>true if successful. Entity will be left intact if fetch failed</returns>
		Public Overrides Function Refetch() As Boolean
			' Refetch uses the key currently held by the entity. If IdinfoSistema was changed in
			' memory, the row for the new key is loaded, not the one originally fetched.
			Return Fetch(IdinfoSistema, Nothing, Nothing, Nothing)
		End Function
#End Region

#Region "Custom Find Functions"
#End Region

#Region "Field value test functions"
		''' <summary>Tests the original value of the field represented by <see cref="fieldIndex"/> for null. Only useful if the entity was fetched with an excluded fieldlist, for example. </summary>
		''' <param name="fieldIndex">Index of the field to test if that field was fetched</param>
		''' <returns>True if field value is null in the DB, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As InfoSistemaFieldIndex) As Boolean
			' This reads the field's IsNull flag instead of its current value, so it reflects what
			' was loaded rather than later edits.
			Return DirectCast(Fields(CInt(fieldIndex)), IEntityFieldCore).IsNull
		End Function

		''' <summary>Tests the current value of the field represented by <see cref="fieldIndex"/> for null. </summary>
		''' <param name="fieldIndex">Index of the field to test</param>
		''' <returns>True if field value is null, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As InfoSistemaFieldIndex) As Boolean
			' The enum is cast to its integer index. A value outside the defined fields does not
			' map to a field.
			Return CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function
#End Region

#Region "Custom Properties"
		''' <summary>Returns a list of all relations of the concrete type of this entity with other entities. </summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			' This also builds a new relations object for each call.
			Return New InfoSistemaRelations().GetAllRelations()
		End Function
#End Region

#Region "Included code"

#End Region

#Region "Custom Entity code"

#End Region

#Region "Entity event triggers"

#End Region

#Region "IEntity Members"

		''' <summary>
		''' Performs custom actions which have to be performed before the entity is saved.
		''' </summary>
		Protected Overrides Sub AddInternalsToContext()
			' __LLBLGENPRO_USER_CODE_REGION_START PreSaveInternalsToContext_InfoSistema
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary> Saves the entity to the persistent storage, which is done with a Insert Query 
		''' </summary>
		''' <returns>true if Save succeeds, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			' __LLBLGENPRO_USER_CODE_REGION_START Insert_InfoSistema_
			Dim dao As InfoSistemaDAO = DirectCast(CreateDAOInstance(), InfoSistemaDAO)
			' The insert uses the entity's current transaction, if it has one, so it commits or
			' rolls back with that transaction.
			Return dao.AddNew(Me.Fields, Me.Transaction)
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary>Saves the entity to the persistent storage, which is done with an Update query. The entity is considered dirty and whatever modifications which have to occur in this entity have to done 
		''' before the entity is saved, though the entity can be re-used again.</summary>
		''' <returns>true if succedeed, false otherwise</returns>
		''' <exception cref="SD.LLBLGen.Pro.ORMSupportClasses.ORMEntityOutOfSyncException">If the entity was out of sync with the persistent storage, which will occur if the concurrency strategy is optimistic. In case of
		''' pessimistic it will silently return false. </exception>
		Protected Overrides Function UpdateEntity() As Boolean
			' __LLBLGENPRO_USER_CODE_REGION_START Update_InfoSistema_
			Dim dao As InfoSistemaDAO = DirectCast(CreateDAOInstance(), InfoSistemaDAO)
			' The update runs in the entity's transaction, like the insert. Its result is returned
			' unchanged.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary>Minimal overload for UpdateEntity() to have an easier to use API.</summary>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As InfoSistemaDAO = DirectCast(CreateDAOInstance(), InfoSistemaDAO)
			' The restriction predicate is passed on with the fields, so the update only applies
			' where that predicate also holds.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

#End Region

#Region "Class Property Declarations"
		''' <summary> The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As InfoSistemaRelations
			Get
				' A new relations object is returned on each access.
				Return New InfoSistemaRelations()
			End Get
		End Property

		''' <summary> Holds the (current) custom properties defined on this entity.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return InfoSistemaEntity._customProperties
			End Get
		End Property

		''' <summary> The custom properties for this entity type.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				' This returns the shared dictionary, not a copy. A change made through one
				' instance is seen by all instances.
				Return CustomProperties
			End Get
		End Property

		''' <summary> Holds the the custom properties defined in the fields of this entity.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return InfoSistemaEntity._fieldsCustomProperties
			End Get
		End Property

		''' <summary> The custom properties for the fields of this entity type.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				' As with CustomPropertiesOfType, this is the shared per-type dictionary.
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary> The IdinfoSistema property of the Entity InfoSistema<br/><br/></summary>
		Public Overridable Property IdinfoSistema() As Integer
			Get
				Return CType(GetValue(InfoSistemaFieldIndex.IdinfoSistema, True), Integer)
			End Get
			Set
				SetValue(InfoSistemaFieldIndex.IdinfoSistema, value, True)
			End Set
		End Property

		''' <summary> The NombreInfoSistema property of the Entity InfoSistema<br/><br/></summary>
		Public Overridable Property NombreInfoSistema() As String
			Get
				' The name, value and notes are all read as strings through the same field-index
				' accessor.
				Return CType(GetValue(InfoSistemaFieldIndex.NombreInfoSistema, True), String)
			End Get
			Set
				SetValue(InfoSistemaFieldIndex.NombreInfoSistema, value, True)
			End Set
		End Property

		''' <summary> The ValorInfoSistema property of the Entity InfoSistema<br/><br/></summary>
		Public Overridable Property ValorInfoSistema() As String
			Get
				Return CType(GetValue(InfoSistemaFieldIndex.ValorInfoSistema, True), String)
			End Get
			Set
				SetValue(InfoSistemaFieldIndex.ValorInfoSistema, value, True)
			End Set
		End Property

		''' <summary> The NotasInfoSistema property of the Entity InfoSistema<br/><br/></summary>
		Public Overridable Property NotasInfoSistema() As String
			Get
				Return CType(GetValue(InfoSistemaFieldIndex.NotasInfoSistema, True), String)
			End Get
			Set
				SetValue(InfoSistemaFieldIndex.NotasInfoSistema, value, True)
			End Set
		End Property

#End Region

		''' <summary>
		''' CreateFields creates the entity fields collection used by the entity and returns it.
		''' </summary>
		Protected Overridable Function CreateFields() As IEntityFields
			' Each call builds a fresh fields collection, so no field state is shared between
			' instances.
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.InfoSistemaEntity)
		End Function

		''' <summary>
		''' Initializes the class with empty data, as if it is a new Entity.
		''' </summary>
		''' <param name="validatorToUse">The custom validator object for this InfoSistemaEntity</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			' OnInitializing and OnInitialized bracket both the empty path and the fetch path.
			OnInitializing()
			Me.Fields = CreateFields()
			' A freshly built entity is new, so its first save goes through InsertEntity.
			Me.IsNew = True

			' The validator is set before InitClassMembers, so member setup already sees it.
			Me.Validator = validatorToUse
			InitClassMembers()


			' This is raised after IsNew and Validator are set, so handlers see the final state.
			OnInitialized()

		End Sub

		''' <summary>
		''' Creates a new transaction object.
		''' </summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' The isolation level and name are passed straight to the new transaction.
			Return New Transaction(levelOfIsolation, name)
		End Function

		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary> 
		''' Initializes the class members
		''' </summary>
		Private Sub InitClassMembers()

			PerformDependencyInjection()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitClassMembersComplete()
		End Sub

		''' <summary> 
		''' Initializes the class with the passed data.
		''' </summary>
		''' <param name="idinfoSistema">PK value for InfoSistema which data should be fetched into this InfoSistema object</param>
		''' <param name="validator">The validator object for this InfoSistemaEntity</param>
		''' <param name="prefetchPathToUse">Prefetch path to use during fetch</param>
		Protected Overridable Sub InitClassFetch(ByVal idinfoSistema As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			' The order of steps differs from InitClassEmpty: validator, then members, then
			' fields, then fetch.
			OnInitializing()
			Me.Validator = validator
			' Unlike InitClassEmpty, the members are initialized before CreateFields runs here.
			' Code added to InitClassMembers cannot count on Fields having been assigned by this
			' path.
			Me.InitClassMembers()
			Me.Fields = CreateFields()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
            ' __LLBLGENPRO_USER_CODE_REGION_END
			Dim fetchSucceeded as Boolean = Fetch(idinfoSistema, prefetchPathToUse, nothing, Nothing)
			' A key that matched no row leaves the entity marked new. A later save then inserts a
			' row instead of updating one.
			Me.IsNew = Not(fetchSucceeded)

			' This is raised whether or not the fetch found a row. Check IsNew to tell the two
			' cases apart.
			OnInitialized()
		End Sub

#Region "Custom Code"

        
#End Region

		''' <summary> Sets up the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Both tables are rebuilt from scratch, so entries added at run time live only as long
			' as the application domain.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing


			fieldHashtable = New Dictionary(Of String, String)()
			' There is one empty dictionary per field, keyed by the property name. Add throws on a
			' duplicate name, so each field may appear only once here.
			_fieldsCustomProperties.Add("IdinfoSistema", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreInfoSistema", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("ValorInfoSistema", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasInfoSistema", fieldHashtable)
		End Sub

		''' <summary> Retrieves the entity using a persistence path, so with eager loading</summary>
		''' <param name="idinfoSistema">PK value for InfoSistema which data should be fetched into this InfoSistema object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="excludedIncludedFields">The feature to exclude or include the specified fields in the query to fetch the entity, used when called from a projection</param>
		''' <returns>True if Fetch succeeded, false otherwise.</returns>
		Private Function Fetch(ByVal idinfoSistema As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			' There is no Catch, so a DAO exception reaches the caller. The Finally block still
			' raises OnFetchComplete, keeping it paired with OnFetch.
			Try
				OnFetch()

				Dim dao As IDao = Me.CreateDAOInstance()
				' The key is written into the first field, so this relies on IdinfoSistema being
				' field 0. The DAO fetch then reads the key from the entity itself rather than
				' from a separate argument.
				Me.Fields(0).ForcedCurrentValueWrite(idinfoSistema)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged only by the fields ending in the Fetched state. A key with no
				' matching row returns False without an exception, and the entity keeps the key
				' written above.
				Return (Me.Fields.State = SD.LLBLGen.Pro.ORMSupportClasses.EntityState.Fetched)

			Finally
				OnFetchComplete()
			End Try
		End Function

		''' <summary>
		''' Creates a new instance of the DAO class for this entity class and returns it.
		''' </summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Each call creates a new DAO. Fetch, insert and update do not share one.
			Return DAOFactory.CreateInfoSistemaDAO()
		End Function
		''' <summary>
		''' Creates a new instance of the factory related to this entity class and returns it.
		''' </summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New InfoSistemaEntityFactory()
		End Function
#Region "Class Property Declarations"
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				' This is a fixed string, so renaming the class leaves the reported name
				' unchanged.
				Return "InfoSistemaEntity"
			End Get
		End Property
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				' The entity is in no inheritance hierarchy, which matches LLBLGenProIsSubType
				' returning False.
				Return InheritanceHierarchyType.None
			End Get
		End Property
#Region "MemberNames enum declaration"
		''' <summary>Member names, used with some functions requiring a fieldname.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' The private constructor stops instances from being created. The class has no members
			''' because the entity has no relations.
			''' </summary>
			Private Sub New()
			End Sub
		End Class
#End Region
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				' There are no subtypes, so inheritance handling is never applied to this entity.
				Return False
			End Get
		End Property
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 28
			End Get
		End Property
#End Region
	End Class
End Namespace
