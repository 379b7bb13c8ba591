Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses
Imports CysaTo.RelationClasses
Imports CysaTo.EntityClasses

Namespace EntityClasses
	''' <summary> Entity class which represents the entity 'AlarmaTipo'.<br/><br/></summary>
	<Serializable()>
	Public Class AlarmaTipoEntity
		Inherits CommonEntityBase

#Region " Class Member Declarations "
		Private WithEvents _alarma As AlarmaCollection
		''' <summary>
		''' AlwaysFetch forces a query on every access. AlreadyFetched suppresses the lazy query
		''' once the collection is loaded.
		''' </summary>
		Private _alwaysFetchAlarma As Boolean
		Private _alreadyFetchedAlarma As Boolean
		Private WithEvents _alarmaIconCollectionViaAlarma As AlarmaIconCollection
		Private _alwaysFetchAlarmaIconCollectionViaAlarma As Boolean
		Private _alreadyFetchedAlarmaIconCollectionViaAlarma As Boolean
		Private WithEvents _empresaCollectionViaAlarma As EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaAlarma As Boolean
		Private _alreadyFetchedEmpresaCollectionViaAlarma As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
		Shared Sub New()
			' The shared dictionaries are built once per AppDomain and are shared by all
			' instances.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			' Creates a new, empty entity without touching the database.
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(ByVal idalarmaTipo As Integer)
			' Fetches immediately. A missing row does not throw: the entity is left new and empty
			' except for the key.
			Me.InitClassFetch(idalarmaTipo, Nothing, Nothing)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(ByVal idalarmaTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idalarmaTipo, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(ByVal idalarmaTipo As Integer, ByVal validator As IValidator)
			Me.InitClassFetch(idalarmaTipo, validator, Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)

			' Keys must match those written in GetObjectData. For an entity serialized while
			' marked for deletion, the stored collection value is Nothing.
			Me._alarma = DirectCast(info.GetValue("_alarma", GetType(AlarmaCollection)), AlarmaCollection)
			Me._alwaysFetchAlarma = info.GetBoolean("_alwaysFetchAlarma")
			Me._alreadyFetchedAlarma = info.GetBoolean("_alreadyFetchedAlarma")

			Me._alarmaIconCollectionViaAlarma = DirectCast(info.GetValue("_alarmaIconCollectionViaAlarma", GetType(AlarmaIconCollection)), AlarmaIconCollection)
			Me._alwaysFetchAlarmaIconCollectionViaAlarma = info.GetBoolean("_alwaysFetchAlarmaIconCollectionViaAlarma")
			Me._alreadyFetchedAlarmaIconCollectionViaAlarma = info.GetBoolean("_alreadyFetchedAlarmaIconCollectionViaAlarma")
			Me._empresaCollectionViaAlarma = DirectCast(info.GetValue("_empresaCollectionViaAlarma", GetType(EmpresaCollection)), EmpresaCollection)
			Me._alwaysFetchEmpresaCollectionViaAlarma = info.GetBoolean("_alwaysFetchEmpresaCollectionViaAlarma")
			Me._alreadyFetchedEmpresaCollectionViaAlarma = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaAlarma")

			' Runs after the base fields and all member collections and flags have been restored.
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Performs the desync setup when an FK field value is changed. The related entity for which this entity is a subtype of, is reset based on the contents of this related entity.</summary>
		''' <param name="fieldIndex">Index of the field which value is changed, and which related entity has to be marked dirty.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim fieldIndexEnum As AlarmaTipoFieldIndex = CType(fieldIndex, AlarmaTipoFieldIndex)

			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		''' <returns>Inheritance info provider instance.</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Post read xml fixups. </summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, the loaded state comes only from the row count. An empty Alarma
			' list read from XML leaves the flag False, so the first access to Alarma queries the
			' database. Two alarms in the XML set the flag True and no query runs.
			Me._alreadyFetchedAlarma = (Me._alarma.Count > 0)

			Me._alreadyFetchedAlarmaIconCollectionViaAlarma = (Me._alarmaIconCollectionViaAlarma.Count > 0)
			Me._alreadyFetchedEmpresaCollectionViaAlarma = (Me._empresaCollectionViaAlarma.Count > 0)

			' __LLBLGENPRO_USER_CODE_REGION_START PostReadXmlFixups
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Creates a new related entity collection of the PredicateExpression used to query the related elements to retrieve which related entities are going to be deleted upon deletion of this entity.</summary>
		''' <remarks> This is for deleting entities (either entities of the same type as this entity or of related entities which themselves have to delete other related entities) which have to be deleted as the mapping between two entities can't be 1:n due to existance of a relations table.</remarks>
		''' <param name="fieldName">The field name.</param>
		''' <returns>RelationCollection with the relations which have to be followed to retrieve the dependent entities which will be deleted upon deleting this entity.</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			' Instance access to the shared relation lookup, with the same results for unknown
			' names.
			Return AlarmaTipoEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Creates a new related entity collection of the PredicateExpression used to query the related elements to retrieve which related entities are going to be deleted upon deletion of this entity.</summary>
		''' <remarks> This is for deleting entities (either entities of the same type as this entity or of related entities which themselves have to delete other related entities) which have to be deleted as the mapping between two entities can't be 1:n due to existance of a relations table.</remarks>
		''' <param name="fieldName">The field name.</param>
		''' <returns>RelationCollection with the relations which have to be followed to retrieve the dependent entities which will be deleted upon deleting this entity.</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = New RelationCollection()

			Select Case fieldName
				Case "Alarma"
					toReturn.Add(AlarmaTipoEntity.Relations.AlarmaEntityUsingIdalarmaTipo)
				Case "AlarmaIconCollectionViaAlarma"
					' The multi-hop join aliases AlarmaTipo as "AlarmaTipoEntity__" and Alarma as
					' "Alarma_". The filter in GetMultiAlarmaIconCollectionViaAlarma relies on the
					' first alias.
					toReturn.Add(AlarmaTipoEntity.Relations.AlarmaEntityUsingIdalarmaTipo, "AlarmaTipoEntity__", "Alarma_", JoinHint.None)
					' The target side uses String.Empty, so the AlarmaIcon rows come from the
					' unaliased table that the collection fills. The "Alarma_" alias must match
					' the previous hop.
					toReturn.Add(AlarmaEntity.Relations.AlarmaIconEntityUsingIdalarmaIcon, "Alarma_", String.Empty, JoinHint.None)
				Case "EmpresaCollectionViaAlarma"
					toReturn.Add(AlarmaTipoEntity.Relations.AlarmaEntityUsingIdalarmaTipo, "AlarmaTipoEntity__", "Alarma_", JoinHint.None)
					' Same alias chain as the icon path: "AlarmaTipoEntity__", then "Alarma_",
					' then the unaliased Empresa target.
					toReturn.Add(AlarmaEntity.Relations.EmpresaEntityUsingIdempresa, "Alarma_", String.Empty, JoinHint.None)
				' An unknown field name returns an empty RelationCollection rather than raising an
				' error.
				Case Else
			End Select

			Return toReturn
		End Function

#If Not CF Then
		''' <summary>Used internally for obfuscation purposes</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim collectionToSerialize As IEntityCollection = Nothing
			Dim entityToSerialize As IEntity = Nothing

			collectionToSerialize = Nothing
			' An entity marked for deletion is serialized without its related collections. The
			' three flags are still written either way.
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._alarma
			End If
			' Each key written here must match the name read in the deserialization constructor.
			' Renaming one side breaks reading data already serialized.
			info.AddValue("_alarma", collectionToSerialize)
			info.AddValue("_alwaysFetchAlarma", Me._alwaysFetchAlarma)
			info.AddValue("_alreadyFetchedAlarma", Me._alreadyFetchedAlarma)

			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._alarmaIconCollectionViaAlarma
			End If
			info.AddValue("_alarmaIconCollectionViaAlarma", collectionToSerialize)
			info.AddValue("_alwaysFetchAlarmaIconCollectionViaAlarma", Me._alwaysFetchAlarmaIconCollectionViaAlarma)
			info.AddValue("_alreadyFetchedAlarmaIconCollectionViaAlarma", Me._alreadyFetchedAlarmaIconCollectionViaAlarma)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._empresaCollectionViaAlarma
			End If
			info.AddValue("_empresaCollectionViaAlarma", collectionToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaAlarma", Me._alwaysFetchEmpresaCollectionViaAlarma)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaAlarma", Me._alreadyFetchedEmpresaCollectionViaAlarma)

			MyBase.GetObjectData(info, context)
		End Sub
#End If

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Alarma"
					' The flag is set before Me.Alarma is read. That getter calls
					' GetMultiAlarma(False), and with the flag already True it returns the
					' collection instead of querying, unless AlwaysFetchAlarma is set. A prefetch
					' that supplies Nothing still marks the collection as loaded.
					_alreadyFetchedAlarma = True
					If Not entity Is Nothing Then
						Me.Alarma.Add(DirectCast(entity, AlarmaEntity))
					End If
				Case "AlarmaIconCollectionViaAlarma"
					_alreadyFetchedAlarmaIconCollectionViaAlarma = True
					If Not entity Is Nothing Then
						Me.AlarmaIconCollectionViaAlarma.Add(DirectCast(entity, AlarmaIconEntity))
					End If
				Case "EmpresaCollectionViaAlarma"
					_alreadyFetchedEmpresaCollectionViaAlarma = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaAlarma.Add(DirectCast(entity, EmpresaEntity))
					End If
				Case Else
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified. For one-to-one / many-to-one relations, if there is already a related entity referenced, the old related entity
		''' will be disjoined from this entity. RelatedEntity can be set to Nothing to disjoin any existing related entity.<br/></summary>
		''' <param name="relatedEntity">Entity to set as a related entity.</param>
		''' <param name="fieldName">Name of field mapped onto the relation which the property handling is specified for.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Alarma"
					' Only "Alarma" can be set. The two multi-hop collections are filled by joins,
					' and other names are ignored.
					Me._alarma.Add(DirectCast(relatedEntity, AlarmaEntity))
			End Select
		End Sub

		''' <summary>Unsets the related entity property which matches the entity specified. If the property is a collection, it will remove the entity from that collection.</summary>
		''' <param name="relatedEntity">Entity to unset as a related entity.</param>
		''' <param name="fieldName">Name of field mapped onto the relation which the property handling is specified for.</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Alarma"
					' Only "Alarma" supports removal. signalRelatedEntityManyToOne decides whether
					' the removed Alarma is told about the change on its side.
					MyBase.PerformRelatedEntityRemoval(DirectCast(Me._alarma, IEntityCollection), relatedEntity, signalRelatedEntityManyToOne)
			End Select
		End Sub

		''' <summary>Gets a List of all entity references made from this entity to other entities. Useful for scenario's like validation.</summary>
		''' <returns>List with 1:n elements, where every element is a Tuple of 2 values: the navigator to walk (IEntity2) and the entity to use as the start entity for the next walk (IEntity).</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()

			' __LLBLGENPRO_USER_CODE_REGION_START GetDependingRelatedEntities
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function

		''' <summary>Gets a List of all entity collection references made from this entity to other entities. Useful for scenario's like validation.</summary>
		''' <returns>List with 1:n elements, where every element is a Tuple of 3 values: the collection, the collection to walk into and the related entity</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()

			' __LLBLGENPRO_USER_CODE_REGION_START GetDependentRelatedEntities
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function

		''' <summary>Gets the member entity collections the entity has, which references entities of the same type as this entity. Useful for collecting the full graph.</summary>
		''' <returns>Generically typed list (List(Of T)) of IEntityCollection objects, referenced by this entity.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()
			' Only the directly related Alarma collection is listed. The two multi-hop collections
			' are derived through Alarma and are left out.
			toReturn.Add(Me._alarma)

			' __LLBLGENPRO_USER_CODE_REGION_START GetMemberEntityCollections
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idalarmaTipo">PK value for AlarmaTipo which data should be fetched into this AlarmaTipo object</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idalarmaTipo As Integer) As Boolean
			Return FetchUsingPK(idalarmaTipo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idalarmaTipo">PK value for AlarmaTipo which data should be fetched into this AlarmaTipo object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idalarmaTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idalarmaTipo, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idalarmaTipo">PK value for AlarmaTipo which data should be fetched into this AlarmaTipo object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful. </param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idalarmaTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idalarmaTipo, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idalarmaTipo">PK value for AlarmaTipo which data should be fetched into this AlarmaTipo object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful. </param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idalarmaTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idalarmaTipo, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches the Entity from the persistent storage. Refetch is used to re-load an Entity which is marked "Out-of-sync", due to a save action.</summary>
		''' <returns>true if Refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' Refetches by the current in-memory IdalarmaTipo. If that value has been changed, a
			' different row is loaded.
			Return Fetch(Me.IdalarmaTipo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Returns true if the original value for the field with the fieldIndex passed in, read from the persistent storage was NULL, false otherwise.</summary>
		''' <param name="fieldIndex">Index of the field to test if that field was NULL in the persistent storage</param>
		''' <returns>true if the field with the passed in index was NULL in the persistent storage, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As AlarmaTipoFieldIndex) As Boolean
			' Reports the value as read from storage, not the current in-memory value.
			Return CType(MyBase.Fields(CInt(fieldIndex)), IEntityFieldCore).IsNull
		End Function

		''' <summary>Returns true if the current value for the field with the fieldIndex passed in represents null/not defined, false otherwise.</summary>
		''' <param name="fieldIndex">Index of the field to test if its currentvalue is null/undefined</param>
		''' <returns>true if the field's value isn't defined yet, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As AlarmaTipoFieldIndex) As Boolean
			' Reports whether the current value is null or not yet set, which can differ from the
			' stored value.
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
		''' <returns>A list of all the EntityRelation objects the type of this instance has. Hierarchy relations are excluded.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New AlarmaTipoRelations().GetAllRelations()
		End Function

#Region "Custom Property Hashtable Setup"
		''' <summary>Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Each field gets an empty dictionary keyed by its exact field name, so lookups for
			' these five names find an entry.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

			Dim fieldHashtable As Dictionary(Of String, String) = Nothing

			' Entity field custom propeties for field IdalarmaTipo
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdalarmaTipo", fieldHashtable)
			' Entity field custom propeties for field IdidiomaAlarmaTipo
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdidiomaAlarmaTipo", fieldHashtable)
			' Entity field custom propeties for field SecuenciaAlarmaTipo
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("SecuenciaAlarmaTipo", fieldHashtable)
			' Entity field custom propeties for field NombreAlarmaTipo
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreAlarmaTipo", fieldHashtable)
			' Entity field custom propeties for field NotasAlarmaTipo
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasAlarmaTipo", fieldHashtable)
		End Sub
#End Region

#Region " Field getter/setter and Type related members "

		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityCode
		' __LLBLGENPRO_USER_CODE_REGION_END
#End Region

		''' <summary> Retrieves the related entities of type 'AlarmaEntity' using a relation of type '1:n'</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the related entity collection and will refetch the entity collection from the persistent storage.</param>
		''' <returns>Collection with the related entities of type 'AlarmaEntity'</returns>
		Public Function GetMultiAlarma(ByVal forceFetch As Boolean) As AlarmaCollection
			' Passes the collection's current factory so the factory is left unchanged.
			Return GetMultiAlarma(forceFetch, _alarma.EntityFactoryToUse, CType(Nothing, IPredicateExpression))
		End Function

		''' <summary> Retrieves the related entities of type 'AlarmaEntity' using a relation of type '1:n'</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the related entity collection and will refetch the entity collection from the persistent storage.</param>
		''' <param name="entityFactoryToUse">The factory to use, when instantiating a new Entity.</param>
		''' <returns>Collection with the related entities of type 'AlarmaEntity'</returns>
		Public Function GetMultiAlarma(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As AlarmaCollection
			Return GetMultiAlarma(forceFetch, entityFactoryToUse, CType(Nothing, IPredicateExpression))
		End Function

		''' <summary> Retrieves the related entities of type 'AlarmaEntity' using a relation of type '1:n'</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the related entity collection and will refetch the entity collection from the persistent storage.</param>
		''' <param name="Filter">Extra filter to limit the amount of entities returned in the collection.</param>
		''' <returns>Collection with the related entities of type 'AlarmaEntity'</returns>
		Public Function GetMultiAlarma(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As AlarmaCollection
			' Same as the other overloads, but keeps the current factory and applies Filter.
			Return GetMultiAlarma(forceFetch, _alarma.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves the related entities of type 'AlarmaEntity' using a relation of type '1:n'</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the related entity collection and will refetch the entity collection from the persistent storage.</param>
		''' <param name="entityFactoryToUse">The factory to use, when instantiating a new Entity.</param>
		''' <param name="Filter">Extra filter to limit the amount of entities returned in the collection.</param>
		''' <returns>Collection with the related entities of type 'AlarmaEntity'</returns>
		Public Overridable Function GetMultiAlarma(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As AlarmaCollection
			' A fetch runs when the collection is not yet loaded, when forceFetch is passed, or
			' when AlwaysFetchAlarma is set. It never runs while the entity is being serialized,
			' deserialized or shown in a designer, so no database call happens at those times.
			If ((Not _alreadyFetchedAlarma) Or forceFetch Or _alwaysFetchAlarma) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' The collection is enlisted in this entity's transaction before fetching, so the
				' read runs inside the same transaction. The check avoids adding it twice.
				If Me.ParticipatesInTransaction AndAlso Not _alarma.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_alarma)
				End If

				' A normal lazy fetch sets SuppressClearInGetMulti so rows are merged into the
				' existing collection and unsaved additions are kept. Only forceFetch lets
				' GetMulti clear the collection before reading.
				_alarma.SuppressClearInGetMulti = Not forceFetch
				' Nothing keeps the factory already on the collection. A supplied factory stays on
				' the collection and is used by later fetches too.
				If entityFactoryToUse IsNot Nothing Then
					_alarma.EntityFactoryToUse = entityFactoryToUse
				End If
				' Reads the Alarma rows related to this entity, narrowed further by Filter when it
				' is not Nothing.
				_alarma.GetMultiManyToOne(Nothing, Me, Nothing, Filter)
				' Reset right after the fetch so later direct GetMulti calls on the collection
				' clear it as usual. Moving this reset before the fetch would make every lazy
				' fetch discard pending changes.
				_alarma.SuppressClearInGetMulti = False

				' The flag is set even when the query returns zero rows. An empty result is
				' therefore not queried again on the next access unless forceFetch or
				' AlwaysFetchAlarma asks for it.
				_alreadyFetchedAlarma = True
			End If
			Return _alarma
		End Function

		''' <summary> Sets the collection parameters for the collection for 'Alarma'. These settings will be taken into account
		''' when the property Alarma is requested or GetMultiAlarma is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersAlarma(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the collection parameters for the collection for 'Alarma'
			Me._alarma.SortClauses = sortClauses
			' These settings only affect the next fetch. They do not trigger a refetch, so a
			' loaded collection keeps its rows until it is fetched again.
			Me._alarma.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'AlarmaIconEntity' through the intermediate PersistentCollection of AlarmaEntity using a multi-hop path</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the related entity collection and will refetch the entity collection from the persistent storage.</param>
		''' <returns>Collection with the related entities of type 'AlarmaIconEntity', which were fetched through the intermediate PersistentCollection</returns>
		Public Function GetMultiAlarmaIconCollectionViaAlarma(ByVal forceFetch As Boolean) As AlarmaIconCollection
			Return GetMultiAlarmaIconCollectionViaAlarma(forceFetch, _alarmaIconCollectionViaAlarma.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'AlarmaIconEntity' through the intermediate PersistentCollection of AlarmaEntity using a multi-hop path</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the related entity collection and will refetch the entity collection from the persistent storage.</param>
		''' <param name="entityFactoryToUse">The factory to use, when instantiating a new Entity.</param>
		''' <returns>Collection with the related entities of type 'AlarmaIconEntity', which were fetched through the intermediate PersistentCollection</returns>
		Public Overridable Function GetMultiAlarmaIconCollectionViaAlarma(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As AlarmaIconCollection
			' Same fetch rule as GetMultiAlarma: load when not yet loaded, when forced, or when
			' always-fetch is set, and never during serialization, deserialization or design mode.
			If ((Not _alreadyFetchedAlarmaIconCollectionViaAlarma) Or forceFetch Or _alwaysFetchAlarmaIconCollectionViaAlarma) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _alarmaIconCollectionViaAlarma.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_alarmaIconCollectionViaAlarma)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias "AlarmaTipoEntity__" must match the start alias used for this field in
				' GetRelationsForField. Otherwise the predicate does not bind to the joined
				' AlarmaTipo table. The key value is taken from IdalarmaTipo on each call.
				filter.Add(New FieldCompareValuePredicate(AlarmaTipoFields.IdalarmaTipo, ComparisonOperator.Equal, Me.IdalarmaTipo, "AlarmaTipoEntity__"))

				' Merges into the existing collection unless forced, and is reset to False
				' straight after the fetch.
				_alarmaIconCollectionViaAlarma.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_alarmaIconCollectionViaAlarma.EntityFactoryToUse = entityFactoryToUse
				End If
				' The collection is filled through a join across Alarma, so each call reflects the
				' Alarma rows as they are stored, not those held in _alarma.
				_alarmaIconCollectionViaAlarma.GetMulti(filter, GetRelationsForField("AlarmaIconCollectionViaAlarma"))
				_alarmaIconCollectionViaAlarma.SuppressClearInGetMulti = False

				_alreadyFetchedAlarmaIconCollectionViaAlarma = True
			End If
			Return _alarmaIconCollectionViaAlarma
		End Function

		''' <summary> Sets the collection parameters for the collection for 'AlarmaIconCollectionViaAlarma'. These settings will be taken into account
		''' when the property AlarmaIconCollectionViaAlarma is requested or GetMultiAlarmaIconCollectionViaAlarma is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersAlarmaIconCollectionViaAlarma(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the collection parameters for the collection for 'AlarmaIconCollectionViaAlarma'
			Me._alarmaIconCollectionViaAlarma.SortClauses = sortClauses
			' Takes effect on the next fetch only.
			Me._alarmaIconCollectionViaAlarma.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'EmpresaEntity' through the intermediate PersistentCollection of AlarmaEntity using a multi-hop path</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the related entity collection and will refetch the entity collection from the persistent storage.</param>
		''' <returns>Collection with the related entities of type 'EmpresaEntity', which were fetched through the intermediate PersistentCollection</returns>
		Public Function GetMultiEmpresaCollectionViaAlarma(ByVal forceFetch As Boolean) As EmpresaCollection
			Return GetMultiEmpresaCollectionViaAlarma(forceFetch, _empresaCollectionViaAlarma.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'EmpresaEntity' through the intermediate PersistentCollection of AlarmaEntity using a multi-hop path</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the related entity collection and will refetch the entity collection from the persistent storage.</param>
		''' <param name="entityFactoryToUse">The factory to use, when instantiating a new Entity.</param>
		''' <returns>Collection with the related entities of type 'EmpresaEntity', which were fetched through the intermediate PersistentCollection</returns>
		Public Overridable Function GetMultiEmpresaCollectionViaAlarma(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EmpresaCollection
			' Same fetch rule as GetMultiAlarma: load when not yet loaded, when forced, or when
			' always-fetch is set, and never during serialization, deserialization or design mode.
			If ((Not _alreadyFetchedEmpresaCollectionViaAlarma) Or forceFetch Or _alwaysFetchEmpresaCollectionViaAlarma) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaAlarma.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_empresaCollectionViaAlarma)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(AlarmaTipoFields.IdalarmaTipo, ComparisonOperator.Equal, Me.IdalarmaTipo, "AlarmaTipoEntity__"))

				' Merges into the existing collection unless forced, and is reset to False
				' straight after the fetch.
				_empresaCollectionViaAlarma.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_empresaCollectionViaAlarma.EntityFactoryToUse = entityFactoryToUse
				End If
				_empresaCollectionViaAlarma.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaAlarma"))
				_empresaCollectionViaAlarma.SuppressClearInGetMulti = False

				_alreadyFetchedEmpresaCollectionViaAlarma = True
			End If
			Return _empresaCollectionViaAlarma
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaCollectionViaAlarma'. These settings will be taken into account
		''' when the property EmpresaCollectionViaAlarma is requested or GetMultiEmpresaCollectionViaAlarma is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaAlarma(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the collection parameters for the collection for 'EmpresaCollectionViaAlarma'
			Me._empresaCollectionViaAlarma.SortClauses = sortClauses
			' Takes effect on the next fetch only.
			Me._empresaCollectionViaAlarma.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Adds the internals to the active context. </summary>
		Protected Overrides Sub AddInternalsToContext()
			' All three collections follow the entity's active context, so the entities they fetch
			' join that same context.
			Me._alarma.ActiveContext = MyBase.ActiveContext
			Me._alarmaIconCollectionViaAlarma.ActiveContext = MyBase.ActiveContext
			Me._empresaCollectionViaAlarma.ActiveContext = MyBase.ActiveContext
		End Sub

		''' <summary>Saves the entity in the database. If the entity is readonly, following a fetch with a lock, the save will only save the related entities marked dirty.</summary>
		''' <returns>true if the save succeeded, false otherwise.</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As AlarmaTipoDAO = DirectCast(Me.CreateDAOInstance(), AlarmaTipoDAO)
			' MyBase.Transaction is passed so the insert joins the entity's transaction when it
			' has one.
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Saves the entity in the database using an update query. If the entity is readonly, following a fetch with a lock, the save will only save the related entities marked dirty.</summary>
		''' <returns>true if the save succeeded, false otherwise.</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As AlarmaTipoDAO = DirectCast(Me.CreateDAOInstance(), AlarmaTipoDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Saves the entity in the database using an update query. If the entity is readonly, following a fetch with a lock, the save will only save the related entities marked dirty.</summary>
		''' <param name="updateRestriction">Restriction to apply to the update of this row. Used to enforce concurrency.</param>
		''' <returns>true if the save succeeded, false otherwise.</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As AlarmaTipoDAO = DirectCast(Me.CreateDAOInstance(), AlarmaTipoDAO)
			' The update only applies when updateRestriction matches the stored row.
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes this instance, which includes setting both the full and the changed state array.</summary>
		''' <param name="validatorToUse">The validator instance to set with this entity. If a derived entity re-initializes with this entity, will contain the validator of the derived entity</param>
		Protected Overridable Overloads Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			Me.OnInitializing()

			' Fields are created before InitClassMembers. The entity is marked new, so a save
			' performs an insert.
			MyBase.Fields = Me.CreateFields()
			MyBase.IsNew = True
			MyBase.Validator = validatorToUse

			Me.InitClassMembers()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END

			Me.OnInitialized()
		End Sub

		''' <summary>Creates the entity's fields.</summary>
		''' <returns>IEntityFields ready for use in this entity</returns>
		Protected Overridable Overloads Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.AlarmaTipoEntity)
		End Function

		''' <summary>Creates a new transaction object.</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns>A new transaction object.</returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates a new ITypeDefaultValue instance which will be used to retrieve default values for fields based on their type.</summary>
		''' <returns>An ITypeDefaultValue instance</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary> Returns a Dictionary of strings with related data, which is needed by ProjectionEntities. The Key is the related entityName, followed by a . and then the fieldname in that entity. The
		''' value of the keypair is meant to be the actual value contained in that field in that related entity.</summary>
		''' <returns>Dictionary with related data</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			' The keys are the same member names used in GetRelationsForField.
			toReturn.Add("Alarma", Me._alarma)
			toReturn.Add("AlarmaIconCollectionViaAlarma", Me._alarmaIconCollectionViaAlarma)
			toReturn.Add("EmpresaCollectionViaAlarma", Me._empresaCollectionViaAlarma)

			' __LLBLGENPRO_USER_CODE_REGION_START GetRelatedData
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function

		''' <summary>Initializes this instance using the values passed as parameters, which initialization results in this entity being a fetched entity from the persistent storage.</summary>
		''' <param name="idalarmaTipo">PK value for AlarmaTipo which data should be fetched into this AlarmaTipo object</param>
		''' <param name="validator">The validator object for this AlarmaTipoEntity</param>
		Protected Overridable Sub InitClassFetch(ByVal idalarmaTipo As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			' Unlike InitClassEmpty, the validator is set and the members are built before the
			' fields are created, so everything is in place before Fetch runs.
			Me.OnInitializing()
			MyBase.Validator = validator
			Me.InitClassMembers()
			MyBase.Fields = Me.CreateFields()

			' obtain value by calling Fetch
			Dim wasSuccessful As Boolean = Fetch(idalarmaTipo, prefetchPathToUse, Nothing, Nothing)

			' A primary key with no row does not throw. The entity stays new and empty except for
			' the key written by Fetch. For example, New AlarmaTipoEntity(42) with no row 42 gives
			' IsNew = True and leaves 42 in the key field.
			MyBase.IsNew = Not(wasSuccessful)
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.OnInitialized()
		End Sub

		''' <summary>Initializes the collections members and optionally the related-entity members in this instance.</summary>
		Private Sub InitClassMembers()
			' Only _alarma is tied to this entity as its container. The multi-hop collections have
			' no containing entity.
			_alarma = New CysaTo.CollectionClasses.AlarmaCollection(New CysaTo.FactoryClasses.AlarmaEntityFactory())
			_alarma.SetContainingEntityInfo(Me, "AlarmaTipo")
			_alwaysFetchAlarma = False
			_alreadyFetchedAlarma = False
			_alarmaIconCollectionViaAlarma = New CysaTo.CollectionClasses.AlarmaIconCollection(New CysaTo.FactoryClasses.AlarmaIconEntityFactory())
			_alwaysFetchAlarmaIconCollectionViaAlarma = False
			_alreadyFetchedAlarmaIconCollectionViaAlarma = False
			_empresaCollectionViaAlarma = New CysaTo.CollectionClasses.EmpresaCollection(New CysaTo.FactoryClasses.EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaAlarma = False
			_alreadyFetchedEmpresaCollectionViaAlarma = False

			' Runs after all collections and flags exist, and before OnInitClassMembersComplete.
			Me.PerformDependencyInjection()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.OnInitClassMembersComplete()
		End Sub

		''' <summary>Finds the specified AlarmaTipo PK in the database and fills all related fields of this entity with that data.</summary>
		''' <returns>true if successful, false otherwise.</returns>
		Private Overloads Function Fetch(ByVal idalarmaTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim toReturn As Boolean = False
			' There is no Catch, so a DAO exception reaches the caller. OnFetchComplete still runs
			' in the Finally block, which keeps OnFetch and OnFetchComplete paired.
			Try
				Me.OnFetch()

				Dim dao As IDao = Me.CreateDAOInstance()
				' The key is written by position. Field index 0 must remain the field
				' FetchExisting looks the row up by. A reordered field list would make the fetch
				' use the wrong column.
				CType(MyBase.Fields(0), IEntityFieldCore).ForcedCurrentValueWrite(idalarmaTipo)

				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is read from the field state, not from a return value of the DAO. A
				' missing row leaves the state short of Fetched, and the method returns False.
				toReturn = (MyBase.Fields.State = EntityState.Fetched)
			Finally
				Me.OnFetchComplete()
			End Try

			Return toReturn
		End Function

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		''' <returns>Requested DAO object</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateAlarmaTipoDAO()
		End Function

		''' <summary>Creates a new instance of the EntityFactory related to this entity</summary>
		''' <returns>Requested factory object</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New AlarmaTipoEntityFactory()
		End Function

		''' <summary>Gets the relations of the entity and the other related entity(ies), related through a certain relationtype.</summary>
		''' <remarks>Only m:1 and 1:1 related entities are returned.</remarks>
		''' <returns>The requested EntityRelations object</returns>
		Public Shared ReadOnly Property Relations() As AlarmaTipoRelations
			Get
				Return New AlarmaTipoRelations()
			End Get
		End Property

		''' <summary>Returns the custom properties hashtable, for this entity (not for fields). Key is custompropertyname, value is custompropertyvalue</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Represents the navigator which is mapped onto a related entity collection. </summary>
		''' <remarks>Is of type 1:n, so one instance of this entity is related to multiple instances of type 'Alarma'</remarks>
		Public Shared ReadOnly Property PrefetchPathAlarma() As IPrefetchPathElement
			Get
				' The navigator name "Alarma" must match the member name handled in
				' SetRelatedEntityProperty.
				Return New PrefetchPathElement(New AlarmaCollection(), CType(GetRelationsForField("Alarma")(0), IEntityRelation), 3, 0, 0, Nothing, Nothing, Nothing, "Alarma", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Represents the navigator which is mapped onto a related entity collection, using a intermediate PersistentCollection. </summary>
		''' <remarks>Is of type m:n, the PersistentCollection is the entitycollectiontype 'AlarmaEntity'</remarks>
		''' <remarks>This property handles related entity fetching through an intermediate entity collection.</remarks>
		''' <remarks>The entity is related to this related entity collection by the relation: 'AlarmaTipo.IdalarmaTipo - Alarma.IdalarmaTipo'</remarks>
		Public Shared ReadOnly Property PrefetchPathAlarmaIconCollectionViaAlarma() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = AlarmaTipoEntity.Relations.AlarmaEntityUsingIdalarmaTipo
				' The start side stays unaliased and the intermediate Alarma side gets "Alarma_".
				' This matches the alias that GetRelationsForField uses for the hop from Alarma to
				' AlarmaIcon.
				intermediateRelation.SetAliases(String.Empty, "Alarma_")
				Return New PrefetchPathElement(New AlarmaIconCollection(), intermediateRelation, 3, 2, 0, Nothing, Nothing, GetRelationsForField("AlarmaIconCollectionViaAlarma"), "AlarmaIconCollectionViaAlarma", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Represents the navigator which is mapped onto a related entity collection, using a intermediate PersistentCollection. </summary>
		''' <remarks>Is of type m:n, the PersistentCollection is the entitycollectiontype 'AlarmaEntity'</remarks>
		''' <remarks>This property handles related entity fetching through an intermediate entity collection.</remarks>
		''' <remarks>The entity is related to this related entity collection by the relation: 'AlarmaTipo.IdalarmaTipo - Alarma.IdalarmaTipo'</remarks>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaAlarma() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = AlarmaTipoEntity.Relations.AlarmaEntityUsingIdalarmaTipo
				' Same aliasing as the icon path, so the intermediate Alarma alias matches the
				' Alarma-to-Empresa hop in GetRelationsForField.
				intermediateRelation.SetAliases(String.Empty, "Alarma_")
				Return New PrefetchPathElement(New EmpresaCollection(), intermediateRelation, 3, 17, 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaAlarma"), "EmpresaCollectionViaAlarma", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns the full name for this entity, which is important for the DAO to find persistence info for this entity.</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				' The DAO looks up persistence info by this exact name.
				Return "AlarmaTipoEntity"
			End Get
		End Property

		''' <summary>Returns the custom properties hashtable, for this entity (not for fields).</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return CustomProperties
			End Get
		End Property

		''' <summary>Returns the custom properties for the fields of this entity. Key is fieldname, value is a Dictionary with custom propertyname/propertyvalue per field</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>Returns the custom properties for the fields of this entity.</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property

#Region "Custom Entity code"
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntity
		' __LLBLGENPRO_USER_CODE_REGION_END
#End Region

		''' <summary> The idalarmaTipo property of the Entity AlarmaTipo<br/><br/></summary>
		''' <remarks>Mapped on  table field: "AlarmaTipo"."idalarmaTipo".<br/>Table field type characteristics (type, precision, scale, length): Int, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, true, true</remarks>
		Public Overridable Property IdalarmaTipo As Integer
			Get
				Return CType(GetValue(AlarmaTipoFieldIndex.IdalarmaTipo, True), Integer)
			End Get
			Set(ByVal value As Integer)
				SetValue(AlarmaTipoFieldIndex.IdalarmaTipo, value, True)
			End Set
		End Property

		''' <summary> The ididiomaAlarmaTipo property of the Entity AlarmaTipo<br/><br/></summary>
		''' <remarks>Mapped on  table field: "AlarmaTipo"."ididiomaAlarmaTipo".<br/>Table field type characteristics (type, precision, scale, length): Int, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property IdidiomaAlarmaTipo As Integer
			Get
				Return CType(GetValue(AlarmaTipoFieldIndex.IdidiomaAlarmaTipo, True), Integer)
			End Get
			Set(ByVal value As Integer)
				SetValue(AlarmaTipoFieldIndex.IdidiomaAlarmaTipo, value, True)
			End Set
		End Property

		''' <summary> The secuenciaAlarmaTipo property of the Entity AlarmaTipo<br/><br/></summary>
		''' <remarks>Mapped on  table field: "AlarmaTipo"."secuenciaAlarmaTipo".<br/>Table field type characteristics (type, precision, scale, length): Int, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property SecuenciaAlarmaTipo As Integer
			Get
				Return CType(GetValue(AlarmaTipoFieldIndex.SecuenciaAlarmaTipo, True), Integer)
			End Get
			Set(ByVal value As Integer)
				SetValue(AlarmaTipoFieldIndex.SecuenciaAlarmaTipo, value, True)
			End Set
		End Property

		''' <summary> The nombreAlarmaTipo property of the Entity AlarmaTipo<br/><br/></summary>
		''' <remarks>Mapped on  table field: "AlarmaTipo"."nombreAlarmaTipo".<br/>Table field type characteristics (type, precision, scale, length): VarChar, 0, 0, 510.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property NombreAlarmaTipo As String
			Get
				Return CType(GetValue(AlarmaTipoFieldIndex.NombreAlarmaTipo, True), String)
			End Get
			Set(ByVal value As String)
				SetValue(AlarmaTipoFieldIndex.NombreAlarmaTipo, value, True)
			End Set
		End Property

		''' <summary> The notasAlarmaTipo property of the Entity AlarmaTipo<br/><br/></summary>
		''' <remarks>Mapped on  table field: "AlarmaTipo"."notasAlarmaTipo".<br/>Table field type characteristics (type, precision, scale, length): Text, 0, 0, 2147483647.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property NotasAlarmaTipo As String
			Get
				Return CType(GetValue(AlarmaTipoFieldIndex.NotasAlarmaTipo, True), String)
			End Get
			Set(ByVal value As String)
				SetValue(AlarmaTipoFieldIndex.NotasAlarmaTipo, value, True)
			End Set
		End Property

		''' <summary> Gets the AlarmaCollection instance, which is filled with all entities related to this instance. </summary>
		''' <remarks>See also GetMultiAlarma(bool forceFetch) and PrefetchPathAlarma</remarks>
		Public Overridable ReadOnly Property Alarma() As AlarmaCollection
			Get
				Return GetMultiAlarma(False)
			End Get
		End Property

		''' <summary> Gets / sets the lazy loading flag for the Alarma property.
		''' Using lazy loading, the "Alarma" property is fetched from the database when it's accessed. When it's accessed and already loaded, it's not refetched. </summary>
		<Browsable(False)> _
		Public Property AlwaysFetchAlarma() As Boolean
			Get
				Return _alwaysFetchAlarma
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchAlarma = value
			End Set
		End Property

		''' <summary> Gets / sets the lazy loading flag if the property Alarma already has been fetched.
		''' If it's false, the property will be fetched when it's accessed, if it's true it won't be refetched when it's accessed.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedAlarma() As Boolean
			Get
				Return _alreadyFetchedAlarma
			End Get
			Set(ByVal value As Boolean)
				' Only a change from True to False clears the collection, which discards any
				' unsaved additions so the next access refetches from empty. Setting True loads
				' nothing, it only stops the lazy fetch.
				If _alreadyFetchedAlarma AndAlso Not value AndAlso (Not _alarma Is Nothing) Then
					_alarma.Clear()
				End If
				_alreadyFetchedAlarma = value
			End Set
		End Property

		''' <summary> Gets the AlarmaIconCollection instance, which is filled with all entities related to this instance, using a relation via the Alarma relation. </summary>
		''' <remarks>See also GetMultiAlarmaIconCollectionViaAlarma(bool forceFetch)</remarks>
		Public Overridable ReadOnly Property AlarmaIconCollectionViaAlarma() As AlarmaIconCollection
			Get
				Return GetMultiAlarmaIconCollectionViaAlarma(False)
			End Get
		End Property

		''' <summary> Gets / sets the lazy loading flag for the AlarmaIconCollectionViaAlarma property.
		''' Using lazy loading, the "AlarmaIconCollectionViaAlarma" property is fetched from the database when it's accessed. When it's accessed and already loaded, it's not refetched. </summary>
		<Browsable(False)> _
		Public Property AlwaysFetchAlarmaIconCollectionViaAlarma() As Boolean
			Get
				Return _alwaysFetchAlarmaIconCollectionViaAlarma
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchAlarmaIconCollectionViaAlarma = value
			End Set
		End Property

		''' <summary> Gets / sets the lazy loading flag if the property AlarmaIconCollectionViaAlarma already has been fetched.
		''' If it's false, the property will be fetched when it's accessed, if it's true it won't be refetched when it's accessed.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedAlarmaIconCollectionViaAlarma() As Boolean
			Get
				Return _alreadyFetchedAlarmaIconCollectionViaAlarma
			End Get
			Set(ByVal value As Boolean)
				' Only a change from True to False clears the collection, so the next access to
				' AlarmaIconCollectionViaAlarma refetches from empty. Setting True loads nothing.
				If _alreadyFetchedAlarmaIconCollectionViaAlarma AndAlso Not value AndAlso (Not _alarmaIconCollectionViaAlarma Is Nothing) Then
					_alarmaIconCollectionViaAlarma.Clear()
				End If
				_alreadyFetchedAlarmaIconCollectionViaAlarma = value
			End Set
		End Property

		''' <summary> Gets the EmpresaCollection instance, which is filled with all entities related to this instance, using a relation via the Alarma relation. </summary>
		''' <remarks>See also GetMultiEmpresaCollectionViaAlarma(bool forceFetch)</remarks>
		Public Overridable ReadOnly Property EmpresaCollectionViaAlarma() As EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaAlarma(False)
			End Get
		End Property

		''' <summary> Gets / sets the lazy loading flag for the EmpresaCollectionViaAlarma property.
		''' Using lazy loading, the "EmpresaCollectionViaAlarma" property is fetched from the database when it's accessed. When it's accessed and already loaded, it's not refetched. </summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaAlarma() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaAlarma
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresaCollectionViaAlarma = value
			End Set
		End Property

		''' <summary> Gets / sets the lazy loading flag if the property EmpresaCollectionViaAlarma already has been fetched.
		''' If it's false, the property will be fetched when it's accessed, if it's true it won't be refetched when it's accessed.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaAlarma() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaAlarma
			End Get
			Set(ByVal value As Boolean)
				' Only a change from True to False clears the collection, so the next access to
				' EmpresaCollectionViaAlarma refetches from empty. Setting True loads nothing.
				If _alreadyFetchedEmpresaCollectionViaAlarma AndAlso Not value AndAlso (Not _empresaCollectionViaAlarma Is Nothing) Then
					_empresaCollectionViaAlarma.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaAlarma = value
			End Set
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in. </summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets if this entity is a subtype</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Gets the type of this entity instance as an int, which is the value of the related enum in the hierarchy. Only valid in hierarchies.</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 3
			End Get
		End Property

		<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must match the Select Case names in GetRelationsForField,
			''' SetRelatedEntityProperty and GetRelatedData.
			''' </summary>
			Public Shared ReadOnly Alarma As String = "Alarma"
			Public Shared ReadOnly AlarmaIconCollectionViaAlarma As String = "AlarmaIconCollectionViaAlarma"
			Public Shared ReadOnly EmpresaCollectionViaAlarma As String = "EmpresaCollectionViaAlarma"

			Private Sub New()
				' Empty.
			End Sub
		End Class
	End Class
End Namespace
