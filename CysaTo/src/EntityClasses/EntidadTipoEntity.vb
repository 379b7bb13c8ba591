Option Strict Off
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.CollectionClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'EntidadTipo'.<br/><br/></summary>
	<Serializable()> _
	Public Class EntidadTipoEntity
		Inherits CommonEntityBase
#Region "Class Member Declarations"
		Private WithEvents _entidad As EntidadCollection
		Private _alwaysFetchEntidad, _alreadyFetchedEntidad As Boolean
		Private WithEvents _empresaCollectionViaEntidad As EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaEntidad, _alreadyFetchedEmpresaCollectionViaEntidad As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#End Region

		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
		Shared Sub New()
			' A shared constructor runs once per type before any instance or shared member is
			' used. CustomProperties and FieldsCustomProperties are therefore never Nothing when
			' read.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>CTor</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="identidadTipo">PK value for EntidadTipo which data should be fetched into this EntidadTipo object</param>
		Public Sub New(ByVal identidadTipo As Integer)
			Me.InitClassFetch(identidadTipo, Nothing, Nothing)
		End Sub
		
		''' <summary>CTor</summary>
		''' <param name="identidadTipo">PK value for EntidadTipo which data should be fetched into this EntidadTipo object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal identidadTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(identidadTipo, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="identidadTipo">PK value for EntidadTipo which data should be fetched into this EntidadTipo object</param>
		''' <param name="validator">The custom validator object for this EntidadTipoEntity</param>
		Public Sub New(ByVal identidadTipo As Integer, ByVal validator As IValidator)
			Me.InitClassFetch(identidadTipo, validator, Nothing)
		End Sub
		
		''' <summary>Protected CTor for deserialization</summary>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
			' These keys must match the names written in GetObjectData exactly, or GetValue and
			' GetBoolean fail.
			Me._entidad = CType(info.GetValue("_entidad", GetType(EntidadCollection)), EntidadCollection)
			Me._alwaysFetchEntidad = info.GetBoolean("_alwaysFetchEntidad")
			Me._alreadyFetchedEntidad = info.GetBoolean("_alreadyFetchedEntidad")
			Me._empresaCollectionViaEntidad = CType(info.GetValue("_empresaCollectionViaEntidad", GetType(EmpresaCollection)), EmpresaCollection)
			Me._alwaysFetchEmpresaCollectionViaEntidad = info.GetBoolean("_alwaysFetchEmpresaCollectionViaEntidad")
			Me._alreadyFetchedEmpresaCollectionViaEntidad = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaEntidad")
			' This runs after all members are restored, so the fixup sees complete state.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub


		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim typedIndex As EntidadTipoFieldIndex = CType(fieldIndex, EntidadTipoFieldIndex)
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function
		
		''' <summary>Performs any actions required after the entity was deserialized.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, only a non-empty collection counts as fetched. An empty one is
			' queried again on its next access.
			_alreadyFetchedEntidad = (_entidad.Count > 0)
			_alreadyFetchedEmpresaCollectionViaEntidad = (_empresaCollectionViaEntidad.Count > 0)
		End Sub


		''' <summary>Gets the relations for a particular fieldname, which should be a member field, this EntityType or a subtype has.</summary>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			Return EntidadTipoEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relations for a particular fieldname, which should be a member field, this EntityType or a subtype has.</summary>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection = New RelationCollection()
			' An unknown field name falls through to Case Else and gives an empty collection, not
			' an error.
			Select Case fieldName
				Case "Entidad"
					toReturn.Add(EntidadTipoEntity.Relations.EntidadEntityUsingIdentidadTipo)
					Exit Select
				Case "EmpresaCollectionViaEntidad"
					' The aliases chain the two joins. EntidadTipo is "EntidadTipoEntity__" and
					' Entidad is "Entidad_". Empresa is left unaliased so the collection's own
					' fields resolve against it. The filter in GetMultiEmpresaCollectionViaEntidad
					' relies on the "EntidadTipoEntity__" alias.
					toReturn.Add(EntidadTipoEntity.Relations.EntidadEntityUsingIdentidadTipo, "EntidadTipoEntity__", "Entidad_", JoinHint.None)
					toReturn.Add(CysaTo.EntityClasses.EntidadEntity.Relations.EmpresaEntityUsingIdempresa, "Entidad_", String.Empty, JoinHint.None)
					Exit Select
				Case Else
					Exit Select
			End Select
			Return toReturn
		End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized. Serializes members of this entity class and uses the base class' implementation to serialize the rest.</summary>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			Dim collectionToSerialize As IEntityCollection = Nothing
			Dim entityToSerialize As IEntity = Nothing
			collectionToSerialize = Nothing
			' An entity marked for deletion writes Nothing instead of its related collections. The
			' deserialized copy then gets Nothing back for them.
			If (Not Me.MarkedForDeletion) Then
				collectionToSerialize = Me._entidad
			End If

			info.AddValue("_entidad", collectionToSerialize)
			info.AddValue("_alwaysFetchEntidad", Me._alwaysFetchEntidad)
			info.AddValue("_alreadyFetchedEntidad", Me._alreadyFetchedEntidad)

			collectionToSerialize = Nothing
			If (Not Me.MarkedForDeletion) Then
				collectionToSerialize = Me._empresaCollectionViaEntidad
			End If

			info.AddValue("_empresaCollectionViaEntidad", collectionToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaEntidad", Me._alwaysFetchEmpresaCollectionViaEntidad)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaEntidad", Me._alreadyFetchedEmpresaCollectionViaEntidad)
				
			' The base class runs last and serializes the fields and remaining state. The keys
			' added above must not clash with the base class's keys.
			MyBase.GetObjectData(info, context)
		End Sub
		
		''' <summary> Sets an entity as the related entity property to which this entity has a relationship. Used by prefetch path logic.</summary>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			' An unknown property name is ignored.
			Select Case propertyName
				Case "Entidad"
					' The flag is set even when entity is Nothing. A prefetch that found no rows
					' still counts as loaded, so no lazy query follows.
					Me._alreadyFetchedEntidad = True
					If Not entity Is Nothing Then
						' The flag was set to True first, so going through the property does not
						' start a lazy fetch here, unless AlwaysFetchEntidad is on.
						Me.Entidad.Add(DirectCast(entity, EntidadEntity))
					End If
				Case "EmpresaCollectionViaEntidad"
					Me._alreadyFetchedEmpresaCollectionViaEntidad = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaEntidad.Add(DirectCast(entity, EmpresaEntity))
					End If
				Case Else
			End Select
		End Sub

		''' <summary>Sets the passed in related entity to this object. Used internally for related entity management. </summary>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' Only "Entidad" is handled. Any other name leaves the entity unchanged.
			Select Case fieldName
				Case "Entidad"
					Me._entidad.Add(DirectCast(relatedEntity, EntidadEntity))
					Exit Select
				Case Else
					Exit Select
			End Select
		End Sub
		
		''' <summary>Removes the passed in related entity from this object. Used internally for related entity management. </summary>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Entidad"
					MyBase.PerformRelatedEntityRemoval(Me._entidad, relatedEntity, signalRelatedEntityManyToOne)
					Exit Select
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary>Returns all related entities of this entity, which have to be persisted after the current entity. This is the case if this entity has a field with a FK constraint pointing to the PK field of the related entity. </summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' This entity holds no references to single related entities, so nothing has to be
			' saved after it and the list is always empty.
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			Return toReturn
		End Function
		
		''' <summary>Returns all related entities of this entity, which have to be persisted before the current entity. This is the case if another entity has a FK constraint pointing to the PK of the current entity object  </summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			Return toReturn
		End Function
		
		''' <summary>Gets all entity collections stored as member collections in this entity. Only 1 level deep.</summary>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()
			toReturn.Add(Me._entidad)
			return toReturn
		End Function

		''' <summary>Retrieves the entity using a persistent storage lookup. If the entity is found in persistent storage, it will be fetched from there into _this_ Entity.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <remarks>Entities don't have to be connected to a persistent storage to be able to use this method. Instead, a default connection is made to the persistent storage to retrieve the entity.</remarks>
		Public Function FetchUsingPK(ByVal identidadTipo As Integer) As Boolean
			Return Me.FetchUsingPK(identidadTipo, Nothing, Nothing, Nothing)
		End Function
		
		''' <summary>Retrieves the entity using a persistent storage lookup. If the entity is found in persistent storage, it will be fetched from there into _this_ Entity.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <remarks>Entities don't have to be connected to a persistent storage to be able to use this method. Instead, a default connection is made to the persistent storage to retrieve the entity.</remarks>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Function FetchUsingPK(ByVal identidadTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return Me.FetchUsingPK(identidadTipo, prefetchPathToUse, Nothing, Nothing)
		End Function
		
		''' <summary>Retrieves the entity using a persistent storage lookup. If the entity is found in persistent storage, it will be fetched from there into _this_ Entity.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context to use for the fetch, which will be used as the context to use for retrieving related data</param>
		Public Function FetchUsingPK(ByVal identidadTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Me.Fetch(identidadTipo, prefetchPathToUse, contextToUse, Nothing )
		End Function
		
		''' <summary>Retrieves the entity using a persistent storage lookup. If the entity is found in persistent storage, it will be fetched from there into _this_ Entity.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context to use for the fetch, which will be used as the context to use for retrieving related data</param>
		''' <param name="excludedIncludedFields">The list of fields to exclude or include from the fetch, can be Nothing. Controlled by bool in excludedIncludedFields, which is the parameter ControlCondition. </param>
		Public Function FetchUsingPK(ByVal identidadTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Me.Fetch(identidadTipo, prefetchPathToUse, contextToUse, excludedIncludedFields )
		End Function

		''' <summary>Refetches this entity from the persistent storage and discards any changes currently in the entity.</summary>
		''' <returns>True if Refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' The current key value is used, including one edited in memory. Unsaved changes to
			' the other fields are overwritten by the row read back.
			return Me.Fetch(Me.IdentidadTipo,  Nothing, Nothing, Nothing )
		End Function
		
		''' <summary>Tests original value of a field for null. It't typesafe compared to OriginalValue(). Will return True if the original field value is Null.</summary>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As EntidadTipoFieldIndex) As Boolean
			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Tests current value of a field for null. It's typesafe compared to CurrentValue(). Will return True if the current field value is Null.</summary>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As EntidadTipoFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets all the relations of this entity.</summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New EntidadTipoRelations().GetAllRelations()
		End Function
		
		''' <summary>Returns all related entities of type 'Entidad' to this entity.</summary>
		Public Function GetMultiEntidad(ByVal forceFetch As Boolean) As EntidadCollection
			' Passing the collection's current factory leaves the factory unchanged.
			Return GetMultiEntidad(forceFetch, _entidad.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Returns all related entities of type 'Entidad' to this entity.</summary>
		''' <param name="entityFactoryToUse">The factory to use, which will be set in the collection to return, if it's a new collection</param>
		Public Function GetMultiEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EntidadCollection
			Return GetMultiEntidad(forceFetch, entityFactoryToUse, Nothing)
		End Function
			
		''' <summary>Returns all related entities of type 'Entidad' to this entity.</summary>
		''' <param name="filter">A predicate expression, which will be set in he collection to return</param>
		Public Function GetMultiEntidad(ByVal forceFetch As Boolean, ByVal filter As IPredicateExpression) As EntidadCollection
			Return GetMultiEntidad(forceFetch, _entidad.EntityFactoryToUse, filter)
		End Function

		''' <summary>Returns all related entities of type 'Entidad' to this entity.</summary>
		''' <param name="filter">A predicate expression, which will be set in he collection to return</param>
		''' <param name="entityFactoryToUse">The factory to use, which will be set in the collection to return, if it's a new collection</param>
		Public Overridable Function GetMultiEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal filter As IPredicateExpression) As EntidadCollection
			' A fetch runs when the data was never loaded, when it is forced, or when always-fetch
			' is on. It never runs while serializing, deserializing or in design mode; in those
			' cases the in-memory collection is returned as it is.
			If ((Not _alreadyFetchedEntidad) Or forceFetch Or _alwaysFetchEntidad) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The collection is enlisted in the entity's transaction so its query runs inside
				' the same transaction.
				If Me.ParticipatesInTransaction AndAlso Not _entidad.ParticipatesInTransaction Then
					Me.Transaction.Add(_entidad)
				End If
				' Without forceFetch, the fetched rows are merged into what the collection already
				' holds. With forceFetch, the collection is cleared first.
				_entidad.SuppressClearInGetMulti = Not forceFetch
				' A factory of Nothing keeps the one the collection already has.
				If entityFactoryToUse IsNot Nothing Then
					_entidad.EntityFactoryToUse = entityFactoryToUse
				End If
				' Passing this entity in the second slot restricts the rows to those whose
				' IdentidadTipo refers to this entity's key. Any extra filter is added on top.
				_entidad.GetMultiManyToOne(Nothing, Me, filter)
				' The flag is reset so that later GetMulti calls on the same collection clear it
				' as usual.
				_entidad.SuppressClearInGetMulti=False
				_alreadyFetchedEntidad = True
			End If
			return _entidad
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Entidad'. These settings will be taken into account
		''' when the property Entidad is requested or GetMultiEntidad is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidad(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' Set the sort clauses
			_entidad.SortClauses=sortClauses
			' Set the max number of items to return
			_entidad.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Returns all related entities via an intermediate relation of type 'EmpresaCollectionViaEntidad' to this entity.</summary>
		Public Function GetMultiEmpresaCollectionViaEntidad(ByVal forceFetch As Boolean) As EmpresaCollection
			' Passing the current factory keeps it unchanged.
			Return Me.GetMultiEmpresaCollectionViaEntidad(forceFetch, _empresaCollectionViaEntidad.EntityFactoryToUse)
		End Function

		''' <summary>Returns all related entities via an intermediate relation of type 'EmpresaCollectionViaEntidad' to this entity.</summary>
		''' <param name="entityFactoryToUse">The factory to use, which will be set in the collection to return, if it's a new collection</param>
		Public Overridable Function GetMultiEmpresaCollectionViaEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EmpresaCollection
			If ((Not _alreadyFetchedEmpresaCollectionViaEntidad) Or forceFetch Or _alwaysFetchEmpresaCollectionViaEntidad) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaEntidad.ParticipatesInTransaction Then
					Me.Transaction.Add(_empresaCollectionViaEntidad)
				End If
				Dim selectFilter As IPredicateExpression = New PredicateExpression()
				' The alias must match the one given to EntidadTipo in GetRelationsForField.
				' Otherwise the predicate targets a table that is not in the join.
				selectFilter.Add(New FieldCompareValuePredicate(EntidadTipoFields.IdentidadTipo, ComparisonOperator.Equal, Me.IdentidadTipo, "EntidadTipoEntity__"))

				_empresaCollectionViaEntidad.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_empresaCollectionViaEntidad.EntityFactoryToUse = entityFactoryToUse
				End If
				_empresaCollectionViaEntidad.GetMulti(selectFilter, GetRelationsForField("EmpresaCollectionViaEntidad"))
				_empresaCollectionViaEntidad.SuppressClearInGetMulti=False
				_alreadyFetchedEmpresaCollectionViaEntidad = True
			End If
			return _empresaCollectionViaEntidad
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EmpresaCollectionViaEntidad'. These settings will be taken into account
		''' when the property EmpresaCollectionViaEntidad is requested or GetMultiEmpresaCollectionViaEntidad is called.</summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaEntidad(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' Set the sort clauses
			_empresaCollectionViaEntidad.SortClauses=sortClauses
			' Set the max number of items to return
			_empresaCollectionViaEntidad.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub
		
		Protected Overrides Sub AddInternalsToContext()
			' Both collections share this entity's context, so entities fetched into them are
			' tracked by the same context.
			_entidad.ActiveContext = Me.ActiveContext
			_empresaCollectionViaEntidad.ActiveContext = Me.ActiveContext
		End Sub
		
		''' <summary>Saves the entity to the persistent storage. Is a worker routine for Save().</summary>
		''' <returns>true if the insert was successful, false otherwise.</returns>
		Protected Overrides Function InsertEntity() As Boolean
			' Both the fields and the current transaction go to the DAO, so the insert joins any
			' transaction this entity takes part in.
			Dim dao As EntidadTipoDAO = DirectCast(Me.CreateDAOInstance(), EntidadTipoDAO)
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function
		
		''' <summary>Updates the current entity to the persistent storage. Is a worker routine for Save().</summary>
		''' <returns>true if the update was successful, false otherwise.</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As EntidadTipoDAO = DirectCast(Me.CreateDAOInstance(), EntidadTipoDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		''' <summary>Updates the current entity to the persistent storage. Is a worker routine for Save().</summary>
		''' <returns>true if the update was successful, false otherwise.</returns>
		''' <param name="updateRestriction">Update restriction predicate to be used, if the update query is built.</param>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As EntidadTipoDAO = DirectCast(Me.CreateDAOInstance(), EntidadTipoDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction )
		End Function

		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">The validator object to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			Me.OnInitializing()
			' In this path the fields are created before the members. The fetch path does members
			' first, because it fills the collections during the fetch.
			Me.Fields = Me.CreateFields()
			' A new entity makes Save go through InsertEntity rather than UpdateEntity.
			Me.IsNew = True
			Me.Validator = validatorToUse
			Me.InitClassMembers()
			Me.OnInitialized()
		End Sub

		''' <summary>Creates the entity fields object for this entity.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.EntidadTipoEntity)
		End Function

		''' <summary>Creates a new transaction object.</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The requested name for the transaction.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function
	
		''' <summary>Creates a new instance of the TypeDefaultValue provider.</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New CysaTo.HelperClasses.TypeDefaultValue()
		End Function
		
		''' <summary>Gets all related data objects, hanging off this data object, by name.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			toReturn.Add("Entidad", _entidad)
			toReturn.Add("EmpresaCollectionViaEntidad", _empresaCollectionViaEntidad)
			return toReturn
		End Function
		
		''' <summary>Initializes the class for loading the entity with specific data.</summary>
		''' <param name="identidadTipo">PK value for EntidadTipo which data should be fetched into this EntidadTipo object</param>
		''' <param name="validator">The validator object for this EntidadTipoEntity</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Protected overridable Sub InitClassFetch(ByVal identidadTipo As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			Me.OnInitializing()
			Me.Validator = validator
			' The related collections must exist before Fetch runs, because a prefetch path fills
			' them through SetRelatedEntityProperty during the fetch.
			Me.InitClassMembers()
			Me.Fields = Me.CreateFields()
			Dim wasSuccesful As Boolean = Fetch(identidadTipo, prefetchPathToUse, Nothing, Nothing )
			' If no row matched, the entity stays new while still holding the requested key value.
			' A later save would then insert rather than update.
			Me.IsNew = Not(wasSuccesful)
			Me.OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' The containing-entity info ties the collection's items to this entity through their
			' "EntidadTipo" property.
			_entidad = New EntidadCollection(New EntidadEntityFactory())
			_entidad.SetContainingEntityInfo(Me, "EntidadTipo")
			_alwaysFetchEntidad = False
			_alreadyFetchedEntidad = False
			' This collection is read through a join, and no containing-entity info is set on it.
			_empresaCollectionViaEntidad = New EmpresaCollection(New EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaEntidad = False
			_alreadyFetchedEmpresaCollectionViaEntidad = False

			' Injection runs after the defaults above are set, so injected values are not
			' overwritten by them.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub
		
		''' <summary>Initializes all the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Each field gets its own empty dictionary, keyed by the field's property name. Adding
			' a field to the entity means adding its name here, and a repeated name throws in Add.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdentidadTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdidiomaEntidadTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("SecuenciaEntidadTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreEntidadTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasEntidadTipo", fieldHashtable)
		End Sub

		''' <summary>Fetches the entity from the persistent storage. Is a worker routine for the different public Fetch methods.</summary>
		''' <param name="identidadTipo">PK value for EntidadTipo which data should be fetched into this EntidadTipo object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="excludedIncludedFields">The list of fields to exclude or include from the fetch, can be Nothing. Controlled by bool in excludedIncludedFields, which is the parameter ControlCondition. </param>
		''' <param name="contextToUse">The context to use for the fetch, which will be used as the context to use for retrieving related data</param>
		''' <returns>true if the fetch was successful, false otherwise.</returns>
		Private Function Fetch(ByVal identidadTipo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				Me.OnFetch()
				Dim toReturn As Boolean = False
				Dim dao As IDao = Me.CreateDAOInstance()
				' FetchExisting is given only the entity, so the key value has to be in its first
				' field before the call. ForcedCurrentValueWrite stores it without going through
				' the normal SetValue path.
				Me.Fields(0).ForcedCurrentValueWrite(identidadTipo)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A key with no matching row does not throw. The fields just never reach the
				' Fetched state, so the result is False.
				toReturn = (Me.Fields.State = EntityState.Fetched)
				Return toReturn
			Finally
				' OnFetchComplete runs even when the DAO throws, so every OnFetch is paired with a
				' completion call.
				Me.OnFetchComplete()
			End Try
		End Function
	        
		''' <summary>Creates the DAO instance to use for data access. </summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateEntidadTipoDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New EntidadTipoEntityFactory()
		End Function

#Region "Class Property Declarations"
		''' <summary>Gets an instance of the (projected) entity relations for type EntidadTipoEntity</summary>
		Public Shared ReadOnly Property Relations() As EntidadTipoRelations
			Get
				Return New EntidadTipoRelations()
			End Get
		End Property

		''' <summary>Gets the custom properties hashtable of this entity instance</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Gets the PrefetchPathElement instance for navigator property Entidad</summary>
		Public Shared ReadOnly Property PrefetchPathEntidad() As IPrefetchPathElement
			Get
				' The "Entidad" case adds exactly one relation, so index 0 is always that
				' relation.
				Return New PrefetchPathElement(New EntidadCollection(), _
					   CType(EntidadTipoEntity.GetRelationsForField("Entidad")(0), IEntityRelation), _
					   CType(EntityType.EntidadTipoEntity, Integer), CType(EntityType.EntidadEntity, Integer), 0, Nothing, Nothing, Nothing, "Entidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Gets the PrefetchPathElement instance for navigator property EmpresaCollectionViaEntidad</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaEntidad() As IPrefetchPathElement
			Get
				' Relations builds a new EntidadTipoRelations on every call, so setting aliases
				' here changes only this relation object and no other caller's.
				Dim relation as IEntityRelation = EntidadTipoEntity.Relations.EntidadEntityUsingIdentidadTipo
				relation.SetAliases(String.Empty, "Entidad_")

				' The full two-step relation list goes into the element so the prefetch can join
				' through Entidad to Empresa.
				Return New PrefetchPathElement(New EmpresaCollection(), _
					relation, _
					CType(EntityType.EntidadTipoEntity, Integer), CType(EntityType.EmpresaEntity, Integer), 0, Nothing, Nothing, EntidadTipoEntity.GetRelationsForField("EmpresaCollectionViaEntidad"), "EmpresaCollectionViaEntidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>The name of the entity type of this entity instance.</summary>
		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "EntidadTipoEntity"
			End Get
		End Property
				
		''' <summary>The custom properties for the type of this entity instance.</summary>
		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return EntidadTipoEntity.CustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of this entity type. The returned Hashtable contains per fieldname a hashtable of name-value pairs. </summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property
		
		''' <summary>The custom properties for the fields of the type of this entity instance. The returned Hashtable contains per fieldname a hashtable of name-value pairs.</summary>
		<Browsable(False)> _
		<System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return EntidadTipoEntity.FieldsCustomProperties
			End Get
		End Property

		Public Overridable Property IdentidadTipo() As Integer
			Get
				Return CType(Me.GetValue(EntidadTipoFieldIndex.IdentidadTipo, True), Integer)
			End Get
			Set(ByVal value As Integer)
				Me.SetValue(EntidadTipoFieldIndex.IdentidadTipo, value, True)
			End Set
		End Property

		Public Overridable Property IdidiomaEntidadTipo() As Integer
			Get
				Return CType(Me.GetValue(EntidadTipoFieldIndex.IdidiomaEntidadTipo, True), Integer)
			End Get
			Set(ByVal value As Integer)
				Me.SetValue(EntidadTipoFieldIndex.IdidiomaEntidadTipo, value, True)
			End Set
		End Property

		Public Overridable Property SecuenciaEntidadTipo() As Integer
			Get
				Return CType(Me.GetValue(EntidadTipoFieldIndex.SecuenciaEntidadTipo, True), Integer)
			End Get
			Set(ByVal value As Integer)
				Me.SetValue(EntidadTipoFieldIndex.SecuenciaEntidadTipo, value, True)
			End Set
		End Property

		Public Overridable Property NombreEntidadTipo() As String
			Get
				Return CType(Me.GetValue(EntidadTipoFieldIndex.NombreEntidadTipo, True), String)
			End Get
			Set(ByVal value As String)
				Me.SetValue(EntidadTipoFieldIndex.NombreEntidadTipo, value, True)
			End Set
		End Property

		Public Overridable Property NotasEntidadTipo() As String
			Get
				Return CType(Me.GetValue(EntidadTipoFieldIndex.NotasEntidadTipo, True), String)
			End Get
			Set(ByVal value As String)
				Me.SetValue(EntidadTipoFieldIndex.NotasEntidadTipo, value, True)
			End Set
		End Property

		''' <summary>Gets the related EntidadCollection with the relation EntidadEntityUsingIdentidadTipo</summary>
		Public Overridable ReadOnly Property Entidad() As EntidadCollection
			Get
				Return Me.GetMultiEntidad(False)
			End Get
		End Property

		''' <summary>Gets or sets a value which will trigger a fetch of related entities with relation to this entity, set with the specified properties.
		''' If set to true, when the related entities are next requested via the property Property Entidad or GetMultiEntidad is called, it will 
		''' always fetch the related entities again from the database, even if they're already available in memory.<br/><br/>
		''' This option is useful if you want to always re-fetch the related entities, so you can assure they're still available. For example, you could
		''' re-fetch the related entities if other users have deleted or added related entities. <br/><br/>
		''' Otherwise, if the related entities are already fetched, GetMultiEntidad or the property Entidad will return the already fetched collection, even if other property values 
		''' are used and they're different from the ones last used to fetch Entidad. 
		''' Consider GetMultiEntidad if you wish to supply different filters / sort clauses / prefetch paths / caching / limit values.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidad() As Boolean
			Get
				Return Me._alwaysFetchEntidad
			End Get
			Set
				Me._alwaysFetchEntidad = value
			End Set
		End Property

		''' <summary>Gets or sets a value indicating whether the related entities of 'Entidad' are already loaded into this object.</summary>
		''' <remarks>Setting this property to false after the related elements have been fetched clears them, so they are fetched again when accessed next.</remarks>
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidad() As Boolean
			Get
				Return Me._alreadyFetchedEntidad
			End Get
			Set
				' Clearing happens only on a change from True to False. The next access then
				' queries the database again instead of returning stale rows.
				If Me._alreadyFetchedEntidad AndAlso Not value AndAlso (Not Me._entidad Is Nothing) Then
					Me._entidad.Clear()
				End If
				Me._alreadyFetchedEntidad = value
			End Set
		End Property

		''' <summary>Gets the related EmpresaCollection with the relation EmpresaCollectionViaEntidad</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaEntidad() As EmpresaCollection
			Get
				Return Me.GetMultiEmpresaCollectionViaEntidad(False)
			End Get
		End Property

		''' <summary>Gets or sets a value which will trigger a fetch of related entities with relation to this entity, set with the specified properties.
		''' If set to true, when the related entities are next requested via the property Property EmpresaCollectionViaEntidad or GetMultiEmpresaCollectionViaEntidad is called, it will 
		''' always fetch the related entities again from the database, even if they're already available in memory.<br/><br/>
		''' This option is useful if you want to always re-fetch the related entities, so you can assure they're still available. For example, you could
		''' re-fetch the related entities if other users have deleted or added related entities. <br/><br/>
		''' Otherwise, if the related entities are already fetched, GetMultiEmpresaCollectionViaEntidad or the property EmpresaCollectionViaEntidad will return the already fetched collection, even if other property values 
		''' are used and they're different from the ones last used to fetch EmpresaCollectionViaEntidad. 
		''' Consider GetMultiEmpresaCollectionViaEntidad if you wish to supply different filters / sort clauses / prefetch paths / caching / limit values.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaEntidad() As Boolean
			Get
				Return Me._alwaysFetchEmpresaCollectionViaEntidad
			End Get
			Set
				Me._alwaysFetchEmpresaCollectionViaEntidad = value
			End Set
		End Property

		''' <summary>Gets or sets a value indicating whether the related entities of 'EmpresaCollectionViaEntidad' are already loaded into this object.</summary>
		''' <remarks>Setting this property to false after the related elements have been fetched clears them, so they are fetched again when accessed next.</remarks>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaEntidad() As Boolean
			Get
				Return Me._alreadyFetchedEmpresaCollectionViaEntidad
			End Get
			Set
				' Clearing happens only on a change from True to False, so the next access
				' refetches.
				If Me._alreadyFetchedEmpresaCollectionViaEntidad AndAlso Not value AndAlso (Not Me._empresaCollectionViaEntidad Is Nothing) Then
					Me._empresaCollectionViaEntidad.Clear()
				End If
				Me._alreadyFetchedEmpresaCollectionViaEntidad = value
			End Set
		End Property

		<Browsable(False)> _
		<System.Xml.Serialization.XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property
				
		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		<Browsable(False)> _
		<System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CType(CysaTo.EntityType.EntidadTipoEntity, Integer)
			End Get
		End Property

#End Region

		''' <summary>Names of the related member properties of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must match the Case labels in GetRelationsForField,
			''' SetRelatedEntityProperty and GetRelatedData, since those switch on the same names.
			''' </summary>
			Public Shared ReadOnly Entidad As String = "Entidad"
			Public Shared ReadOnly EmpresaCollectionViaEntidad As String = "EmpresaCollectionViaEntidad"

			''' <summary>
			''' The private constructor stops instances from being created. The class holds only the
			''' name constants.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

    End Class
End Namespace
