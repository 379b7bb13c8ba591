Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses

Namespace EntityClasses

	''' <summary>
	'''Entity class which represents the entity 'GrupoEmpresaEmpresa'.<br/><br/> 
	''' </summary>
	<Serializable()> _
	Public Class GrupoEmpresaEmpresaEntity
		Inherits CommonEntityBase


#Region "Class Member Declarations"
		Private WithEvents _empresa As EmpresaEntity
		''' <summary>
		''' These are the always-fetch, already-fetched and returns-new-if-not-found flags for
		''' Empresa. They drive the lazy loading in GetSingleEmpresa.
		''' </summary>
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		Private WithEvents _grupoEmpresa As GrupoEmpresaEntity
		''' <summary>
		''' These are the always-fetch, already-fetched and returns-new-if-not-found flags for
		''' GrupoEmpresa. They drive the lazy loading in GetSingleGrupoEmpresa.
		''' </summary>
		Private _alwaysFetchGrupoEmpresa, _alreadyFetchedGrupoEmpresa, _grupoEmpresaReturnsNewIfNotFound As Boolean

		''' <summary>
		''' These dictionaries are shared by all instances and are built once in the static
		''' constructor. A change to them is seen by every instance.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#End Region

		''' <summary>
		''' Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class is called. 
		''' </summary>
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub
		
		''' <summary>
		''' CTor
		''' </summary>
		Public Sub New()
			' Starts as a new entity with no validator.
			InitClassEmpty(nothing)
		End Sub

        ''' <summary>
		''' CTor
		''' </summary>
        Public Sub New(idgrupoEmpresa As Integer, idempresa As Integer)
            ' Loads the row with this key pair. If none is found, the entity stays new with these
            ' key values.
            InitClassFetch(idgrupoEmpresa, idempresa, nothing, nothing)
        End Sub
        
		''' <summary>
		''' CTor
		''' </summary>
		Public Sub New(idgrupoEmpresa As Integer, idempresa As Integer, prefetchPathToUse As IPrefetchPath)
            InitClassFetch(idgrupoEmpresa, idempresa, nothing, prefetchPathToUse)
        End Sub

		''' <summary>
		''' CTor
		''' </summary>
        Public Sub New(idgrupoEmpresa As Integer, idempresa As Integer, validator As IValidator)
            InitClassFetch(idgrupoEmpresa, idempresa, validator, Nothing)
        End Sub
        
		''' <summary>
		''' CTor for deserialization
		''' </summary>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			MyBase.New(info, context)

			' Event handlers are not serialized, so AfterSave is attached again to a related
			' entity that came back with the data. A Nothing value leaves the member empty.
			Me._empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			If Not Me._empresa Is Nothing Then
				AddHandler Me._empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")

			Me._alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			Me._alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")

			Me._grupoEmpresa = CType(info.GetValue("_grupoEmpresa", GetType(GrupoEmpresaEntity)), GrupoEmpresaEntity)
			If Not Me._grupoEmpresa Is Nothing Then
				AddHandler Me._grupoEmpresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._grupoEmpresaReturnsNewIfNotFound = info.GetBoolean("_grupoEmpresaReturnsNewIfNotFound")

			Me._alwaysFetchGrupoEmpresa = info.GetBoolean("_alwaysFetchGrupoEmpresa")
			Me._alreadyFetchedGrupoEmpresa = info.GetBoolean("_alreadyFetchedGrupoEmpresa")


			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub


		''' <summary> Performs the desync setup when a FK field has been changed. This method will look in the fieldIndex for known field indexes which represent FK fields. 
		''' For the fields known, it will desync itself from the related entity it represents, using the referenced datafield.</summary>
		''' <param name="fieldIndex">Index of field which value changed</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
			' A change to a key field means the loaded related entity no longer matches. It is
			' detached, and the related entity is told, but the key field is not reset, because it
			' holds the value that was just written. The fetched flag is cleared so the next read
			' loads the entity for the new key.
			Select Case fieldIndex
				Case GrupoEmpresaEmpresaFieldIndex.IdgrupoEmpresa
					DesetupSyncGrupoEmpresa(True, False)
					Me._alreadyFetchedGrupoEmpresa = False
				Case GrupoEmpresaEmpresaFieldIndex.Idempresa
					DesetupSyncEmpresa(True, False)
					Me._alreadyFetchedEmpresa = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Gets the inheritance info provider singleton instance which offers info about the inheritance structure of entities.</summary>
		''' <returns>the IInheritanceInfoProvider instance to use.</returns>
        Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
            Return InheritanceInfoProviderSingleton.GetInstance()
        End Function

        ''' <summary>
        ''' Method which will be called when the entity has been fetched from the persistent storage and has to be initialized further.
        ''' </summary>
        Protected Overrides Sub PostReadXmlFixups()
            ' After reading XML, a related entity present in the data counts as fetched, so the
            ' first read does not go to the database. An absent one is loaded lazily.
            Me._alreadyFetchedEmpresa = (Not Me._empresa Is Nothing)
            Me._alreadyFetchedGrupoEmpresa = (Not Me._grupoEmpresa Is Nothing)

            ' __LLBLGENPRO_USER_CODE_REGION_START PostReadXmlFixups
            ' __LLBLGENPRO_USER_CODE_REGION_END
        End Sub

		''' <summary>
		''' Returns the relations collection containing all the relations this type has.
		''' </summary>
        ''' <param name="fieldName">For which fieldName to collect the relations for</param>
		''' <returns>IRelationCollection</returns>
        Public Overrides Function GetRelationsForFieldOfType(fieldName As String) As RelationCollection
            Return GrupoEmpresaEmpresaEntity.GetRelationsForField(fieldName)
        End Function
        
        ''' <summary>
		''' Returns the relations collection containing all the relations this type has.
		''' </summary>
        ''' <param name="fieldName">For which fieldName to collect the relations for</param>
		''' <returns>IRelationCollection</returns>
        Public Shared Function GetRelationsForField(fieldName As String) As RelationCollection
            ' An unknown field name gives an empty collection, not an error.
            Dim toReturn As RelationCollection = New RelationCollection()
            Select case fieldName
                Case "Empresa"
                    toReturn.Add(GrupoEmpresaEmpresaEntity.Relations.EmpresaEntityUsingIdempresa)
                Case "GrupoEmpresa"
                    toReturn.Add(GrupoEmpresaEmpresaEntity.Relations.GrupoEmpresaEntityUsingIdgrupoEmpresa)
            End Select
            Return toReturn
        End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
			' Related entities are written only when this entity is not marked for deletion;
			' otherwise Nothing is stored under the key. The flags are always written. The key
			' names must match those read by the deserialization constructor.
			Dim toAdd As IEntity = Nothing

			toAdd = Nothing
			If Not Me.MarkedForDeletion Then
				toAdd = Me._empresa
			End If
			info.AddValue("_empresa", toAdd)
			info.AddValue("_empresaReturnsNewIfNotFound", Me._empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", Me._alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", Me._alreadyFetchedEmpresa)

			toAdd = Nothing
			If Not Me.MarkedForDeletion Then
				toAdd = Me._grupoEmpresa
			End If
			info.AddValue("_grupoEmpresa", toAdd)
			info.AddValue("_grupoEmpresaReturnsNewIfNotFound", Me._grupoEmpresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchGrupoEmpresa", Me._alwaysFetchGrupoEmpresa)
			info.AddValue("_alreadyFetchedGrupoEmpresa", Me._alreadyFetchedGrupoEmpresa)

			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
			Select Case propertyName
				Case "Empresa"
					' The flag is set before the assignment, so an entity supplied this way counts
					' as loaded and is not fetched again on the next read.
					Me._alreadyFetchedEmpresa = True
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "GrupoEmpresa"
					' The flag is set before the assignment, so a group supplied this way counts
					' as loaded and is not fetched again on the next read.
					Me._alreadyFetchedGrupoEmpresa = True
					Me.GrupoEmpresa = CType(entity, GrupoEmpresaEntity)
			End Select
		End Sub

		''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
			Select Case fieldName
				Case "Empresa"
					SetupSyncEmpresa(relatedEntity)
				Case "GrupoEmpresa"
					SetupSyncGrupoEmpresa(relatedEntity)
			End Select
		End Sub

		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity. Reverses the actions taken by SetRelatedEntity()</summary>
		''' <param name="relatedEntity">Instance to unset as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
			' This call comes from the related entity, so it is not signalled back. The key field
			' pointing to it is reset.
			Select Case fieldName
				Case "Empresa"
					DesetupSyncEmpresa(False, True)
				Case "GrupoEmpresa"
					DesetupSyncGrupoEmpresa(False, True)
			End Select
		End Sub

		''' <summary>Gets a collection of related entities referenced by this entity which this entity depends on.</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' Both related entities are ones this entity depends on through its key fields, so
			' each is listed whenever it is loaded. An unloaded one is left out.
			Dim toReturn As New List(Of IEntity)()
			If Not Me._empresa Is Nothing Then
				toReturn.Add(Me._empresa)
			End If
			If Not Me._grupoEmpresa Is Nothing Then
				toReturn.Add(Me._grupoEmpresa)
			End If
			Return toReturn
		End Function

		''' <summary>Gets a collection of related entities referenced by this entity which depend on this entity.</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' No entity depends on this one, so the list is always empty.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a List of all entity collections stored as member variables in this entity.</summary>
		''' <returns>Collection with 0 or more IEntityCollection objects, referenced by this entity</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			Return toReturn
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(idgrupoEmpresa As Integer, idempresa As Integer) As Boolean
			Return FetchUsingPK(idgrupoEmpresa, idempresa, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(idgrupoEmpresa As Integer, idempresa As Integer, prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idgrupoEmpresa, idempresa, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(idgrupoEmpresa As Integer, idempresa As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			Return Fetch(idgrupoEmpresa, idempresa, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(idgrupoEmpresa As Integer, idempresa As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idgrupoEmpresa, idempresa, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches the Entity from the persistent storage.</summary>
		''' <returns>true if Refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' The current key values are used, so keys changed in memory make this load a
			' different row.
			Return Fetch(Me.IdgrupoEmpresa, Me.Idempresa, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Returns true if the original value for the field with the fieldIndex passed in, read from the persistent storage was NULL, false otherwise.</summary>
		Public Function TestOriginalFieldValueForNull(fieldIndex As GrupoEmpresaEmpresaFieldIndex) As Boolean
			' Reads the value as loaded from storage, not the one currently set.
			Return MyBase.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Returns true if the current value for the field with the fieldIndex passed in represents null/not defined, false otherwise.</summary>
		Public Function TestCurrentFieldValueForNull(fieldIndex As GrupoEmpresaEmpresaFieldIndex) As Boolean
			' Checks the current value, which may differ from what was loaded.
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets all relations of the GrupoEmpresaEmpresaEntity.</summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New GrupoEmpresaEmpresaRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa(forceFetch As Boolean) As EmpresaEntity
			' Lazy loading runs only when the entity is not yet loaded, when forceFetch is set, or
			' when AlwaysFetchEmpresa is on. It never runs while serializing, deserializing or in
			' design mode. In those states the current _empresa is returned as is, and no database
			' read starts in the middle of writing or rebuilding the object graph.
			If (Not Me._alreadyFetchedEmpresa Or forceFetch Or Me._alwaysFetchEmpresa) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim fetchResult As Boolean
				Dim newEntity As EmpresaEntity
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(GrupoEmpresaEmpresaEntity.Relations.EmpresaEntityUsingIdempresa)
				newEntity = New EmpresaEntity()
				' The new entity joins this entity's transaction before the fetch, so the lookup
				' reads inside the same transaction as this entity.
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				fetchResult = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.Idempresa)
				End If
				If fetchResult Then
					' With an active context, the instance the context already holds for this row
					' is used, so one row maps to one object within that context.
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), EmpresaEntity)
					End If
					Me.Empresa = newEntity
				Else
					If Me._empresaReturnsNewIfNotFound Then
						' When nothing is found and ReturnsNewIfNotFound is on, an empty new
						' EmpresaEntity is used if lazy loading was attempted. If lazy loading was
						' disabled, the empty entity is used only when nothing is loaded yet, so
						' an Empresa set in memory is kept.
						If performLazyLoading OrElse (Not performLazyLoading AndAlso Me._empresa Is Nothing) Then
							Me.Empresa = newEntity
						End If
					Else
						Me.Empresa = Nothing
					End If
				End If
				' A failed lookup is not recorded as fetched, even when an empty entity was
				' assigned above, so the next read of Empresa tries the database again.
				Me._alreadyFetchedEmpresa = fetchResult
				' An entity that was not found is taken out of the transaction again, so only
				' entities that were actually loaded stay enrolled.
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return Me._empresa
		End Function

		''' <summary>Retrieves the related entity of type 'GrupoEmpresaEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'GrupoEmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleGrupoEmpresa() As GrupoEmpresaEntity
			Return GetSingleGrupoEmpresa(False)
		End Function

		''' <summary>Retrieves the related entity of type 'GrupoEmpresaEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'GrupoEmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleGrupoEmpresa(forceFetch As Boolean) As GrupoEmpresaEntity
			' Same rules as GetSingleEmpresa, applied to the group side and keyed by
			' IdgrupoEmpresa.
			If (Not Me._alreadyFetchedGrupoEmpresa Or forceFetch Or Me._alwaysFetchGrupoEmpresa) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim fetchResult As Boolean
				Dim newEntity As GrupoEmpresaEntity
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(GrupoEmpresaEmpresaEntity.Relations.GrupoEmpresaEntityUsingIdgrupoEmpresa)
				newEntity = New GrupoEmpresaEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				fetchResult = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.IdgrupoEmpresa)
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), GrupoEmpresaEntity)
					End If
					Me.GrupoEmpresa = newEntity
				Else
					If Me._grupoEmpresaReturnsNewIfNotFound Then
						If performLazyLoading OrElse (Not performLazyLoading AndAlso Me._grupoEmpresa Is Nothing) Then
							Me.GrupoEmpresa = newEntity
						End If
					Else
						Me.GrupoEmpresa = Nothing
					End If
				End If
				Me._alreadyFetchedGrupoEmpresa = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return Me._grupoEmpresa
		End Function

		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			If Not Me._empresa Is Nothing Then
				Me._empresa.ActiveContext = MyBase.ActiveContext
			End If
			If Not Me._grupoEmpresa Is Nothing Then
				Me._grupoEmpresa.ActiveContext = MyBase.ActiveContext
			End If
		End Sub

		''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			' The insert runs inside this entity's transaction, if any, so it commits or rolls
			' back with it.
			Dim dao As GrupoEmpresaEmpresaDAO = CType(CreateDAOInstance(), GrupoEmpresaEmpresaDAO)
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As GrupoEmpresaEmpresaDAO = CType(CreateDAOInstance(), GrupoEmpresaEmpresaDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <param name="updateRestriction">Predicate expression, meant for concurrency checks in an Update query</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			' updateRestriction is an extra predicate on the update, meant for concurrency checks.
			Dim dao As GrupoEmpresaEmpresaDAO = CType(CreateDAOInstance(), GrupoEmpresaEmpresaDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			OnInitializing()
			MyBase.Fields = CreateFields()
			' An empty entity is always new, so a save inserts it.
			MyBase.IsNew = True
			MyBase.Validator = validatorToUse
			InitClassMembers()
			OnInitialized()
		End Sub

		''' <summary>Creates entity fields object for this entity. Used in constructor to setup this entity in a polymorphic scenario.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.GrupoEmpresaEmpresaEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the type default value provider.</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored by name. The name is the field name mapped onto the relation for that particular data element.</summary>
		''' <returns>Dictionary with per name the related referenced data element, which can be an entity collection or an entity or null</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			toReturn.Add("Empresa", Me._empresa)
			toReturn.Add("GrupoEmpresa", Me._grupoEmpresa)
			Return toReturn
		End Function

		''' <summary>Initializes the the entity and fetches the data related to the entity in this entity.</summary>
		''' <param name="validator">The validator object for this GrupoEmpresaEmpresaEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(idgrupoEmpresa As Integer, idempresa As Integer, validator As IValidator, prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			MyBase.Validator = validator
			InitClassMembers()
			MyBase.Fields = CreateFields()
			' The key values are written into the fields before the lookup, so CreateFields must
			' run before Fetch.
			Dim wasSuccesful As Boolean = Fetch(idgrupoEmpresa, idempresa, prefetchPathToUse, Nothing, Nothing)
			' If no row matches, the entity stays new while its fields already hold the given
			' keys.
			MyBase.IsNew = Not wasSuccesful
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			Me._empresa = Nothing
			' The default is to return an empty new entity rather than Nothing when the related
			' row is missing.
			Me._empresaReturnsNewIfNotFound = True
			Me._alwaysFetchEmpresa = False
			Me._alreadyFetchedEmpresa = False
			Me._grupoEmpresa = Nothing
			Me._grupoEmpresaReturnsNewIfNotFound = True
			Me._alwaysFetchGrupoEmpresa = False
			Me._alreadyFetchedGrupoEmpresa = False

			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub


#Region "Custom Property Hashtable Setup"
		''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing

			fieldHashtable = New Dictionary(Of String, String)
			' The dictionary keys are the entity's field names, and each field starts with an
			' empty dictionary.
			_fieldsCustomProperties.Add("IdgrupoEmpresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
		End Sub
#End Region

		''' <summary> Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(Me._empresa, AddressOf OnEmpresaPropertyChanged, "Empresa", GrupoEmpresaEmpresaEntity.Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "GrupoEmpresaEmpresa", resetFKFields, New Integer() {CInt(GrupoEmpresaEmpresaFieldIndex.Idempresa)})
			Me._empresa = Nothing
		End Sub

		''' <summary> setups the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEmpresa(relatedEntity As IEntity)
			' Setting up the same instance again is a no-op. Otherwise the old entity is detached
			' first, with a signal and a key reset, and only then is the new one stored and
			' synced.
			If Me._empresa IsNot relatedEntity Then
				DesetupSyncEmpresa(True, True)
				Me._empresa = CType(relatedEntity, EmpresaEntity)
				MyBase.PerformSetupSyncRelatedEntity(Me._empresa, AddressOf OnEmpresaPropertyChanged, "Empresa", GrupoEmpresaEmpresaEntity.Relations.EmpresaEntityUsingIdempresa, True, Me._alreadyFetchedEmpresa, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		Private Sub OnEmpresaPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Removes the sync logic for member _grupoEmpresa</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncGrupoEmpresa(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(Me._grupoEmpresa, AddressOf OnGrupoEmpresaPropertyChanged, "GrupoEmpresa", GrupoEmpresaEmpresaEntity.Relations.GrupoEmpresaEntityUsingIdgrupoEmpresa, True, signalRelatedEntity, "GrupoEmpresaEmpresa", resetFKFields, New Integer() {CInt(GrupoEmpresaEmpresaFieldIndex.IdgrupoEmpresa)})
			Me._grupoEmpresa = Nothing
		End Sub

		''' <summary> setups the sync logic for member _grupoEmpresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncGrupoEmpresa(relatedEntity As IEntity)
			If Me._grupoEmpresa IsNot relatedEntity Then
				DesetupSyncGrupoEmpresa(True, True)
				Me._grupoEmpresa = CType(relatedEntity, GrupoEmpresaEntity)
				MyBase.PerformSetupSyncRelatedEntity(Me._grupoEmpresa, AddressOf OnGrupoEmpresaPropertyChanged, "GrupoEmpresa", GrupoEmpresaEmpresaEntity.Relations.GrupoEmpresaEntityUsingIdgrupoEmpresa, True, Me._alreadyFetchedGrupoEmpresa, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		Private Sub OnGrupoEmpresaPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary>Fetches the entity from the persistent storage. Fetch simply reads the entity into an EntityFields object.</summary>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful.</param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Private Function Fetch(idgrupoEmpresa As Integer, idempresa As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim toReturn As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' The key values are forced into the current field values, which gives the lookup
				' its primary key filter.
				MyBase.Fields(CInt(GrupoEmpresaEmpresaFieldIndex.IdgrupoEmpresa)).ForcedCurrentValueWrite(idgrupoEmpresa)
				MyBase.Fields(CInt(GrupoEmpresaEmpresaFieldIndex.Idempresa)).ForcedCurrentValueWrite(idempresa)
				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged by the fields ending in the Fetched state. A missing row gives
				' False, not an exception.
				toReturn = (MyBase.Fields.State = EntityState.Fetched)
			Finally
				' OnFetchComplete runs even when the lookup throws; the exception still reaches
				' the caller.
				OnFetchComplete()
			End Try
			Return toReturn
		End Function

		''' <summary>Creates the DAO instance for this type</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateGrupoEmpresaEmpresaDAO()
		End Function

		''' <summary>Creates the entity factory for this type.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New GrupoEmpresaEmpresaEntityFactory()
		End Function


#Region "Class Property Declarations"
		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As GrupoEmpresaEmpresaRelations
			Get
				' A new relations object is built on each access.
				Return New GrupoEmpresaEmpresaRelations()
			End Get
		End Property

		''' <summary>Returns a hashtable with custom properties for the entity this entity instance represents. This hashtable is read-only</summary>
		Public Overloads Shared ReadOnly Property CustomProperties() As Dictionary(Of String, string)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns a hashtable with fields and their custom property hashtables. This hashtable and the ones it has, are read-only</summary>
		Public Overloads Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>
		''' Returns prefetch path elements (IPrefetchPathElement implementations) with this entity as the end of the path, for the navigator specified. See for more information
		''' the documentation of the class 'PrefetchPathElement'.
		''' </summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
                ' Index 0 relies on GetRelationsForField returning exactly one relation for
                ' "Empresa".
                Return New PrefetchPathElement(CType(New EmpresaCollection(), IEntityCollection), CType(GetRelationsForField("Empresa")(0), IEntityRelation), CType(EntityType.GrupoEmpresaEmpresaEntity, Integer), CType(EntityType.EmpresaEntity, Integer), 0, Nothing, Nothing, Nothing, "Empresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>
		''' Returns prefetch path elements (IPrefetchPathElement implementations) with this entity as the end of the path, for the navigator specified. See for more information
		''' the documentation of the class 'PrefetchPathElement'.
		''' </summary>
		Public Shared ReadOnly Property PrefetchPathGrupoEmpresa() As IPrefetchPathElement
			Get
                ' Index 0 relies on GetRelationsForField returning exactly one relation for
                ' "GrupoEmpresa".
                Return New PrefetchPathElement(CType(New GrupoEmpresaCollection(), IEntityCollection), CType(GetRelationsForField("GrupoEmpresa")(0), IEntityRelation), CType(EntityType.GrupoEmpresaEmpresaEntity, Integer), CType(EntityType.GrupoEmpresaEntity, Integer), 0, Nothing, Nothing, Nothing, "GrupoEmpresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property
		
		''' <summary>Returns the entity name for this entity. It will return a different name for every different type in an inheritance hierarchy.</summary>
		<System.ComponentModel.Browsable(False), XmlIgnoreAttribute()>
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "GrupoEmpresaEmpresaEntity"
			End Get
		End Property

		''' <summary>Returns a hashtable with custom properties for the entity this entity instance represents. This hashtable is read-only</summary>
		<System.ComponentModel.Browsable(False), XmlIgnoreAttribute()>
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, string)
			Get
				Return GrupoEmpresaEmpresaEntity.CustomProperties
			End Get
		End Property

		''' <summary>Returns a hashtable with fields and their custom property hashtables. This hashtable and the ones it has, are read-only</summary>
		<System.ComponentModel.Browsable(False), XmlIgnoreAttribute()>
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return GrupoEmpresaEmpresaEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary>The IdgrupoEmpresa property of the Entity GrupoEmpresaEmpresa<br/><br/></summary>
		''' <remarks>Is part of the primary key: PK_GrupoEmpresaEmpresa<br/><br/></remarks>
		Public Overridable Property IdgrupoEmpresa() As Integer
			Get
				Return CType(GetValue(CInt(GrupoEmpresaEmpresaFieldIndex.IdgrupoEmpresa), True), Integer)
			End Get
			Set
				SetValue(CInt(GrupoEmpresaEmpresaFieldIndex.IdgrupoEmpresa), Value, True)
			End Set
		End Property


		''' <summary>The Idempresa property of the Entity GrupoEmpresaEmpresa<br/><br/></summary>
		''' <remarks>Is part of the primary key: PK_GrupoEmpresaEmpresa<br/><br/></remarks>
		Public Overridable Property Idempresa() As Integer
			Get
				Return CType(GetValue(CInt(GrupoEmpresaEmpresaFieldIndex.Idempresa), True), Integer)
			End Get
			Set
				SetValue(CInt(GrupoEmpresaEmpresaFieldIndex.Idempresa), Value, True)
			End Set
		End Property

		''' <summary>Gets the EmpresaEntity object this instance references, implementing a many-to-one relation.<br/><br/></summary>
		<Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set
				' During deserialization the link is wired directly, without calling into the
				' related entity, whose state may still be rebuilding.
				If Me.IsDeserializing Then
					SetupSyncEmpresa(Value)
				Else
					' Assigning Nothing when nothing is loaded does nothing. Otherwise the related
					' entity's UnsetRelatedEntity is called with this entity and the name
					' "GrupoEmpresaEmpresa".
					If value Is Nothing Then
						If Not Me._empresa Is Nothing Then
							Me._empresa.UnsetRelatedEntity(Me, "GrupoEmpresaEmpresa")
						End If
					Else
						' Assigning the instance already held does nothing. A different instance
						' gets SetRelatedEntity called on it rather than having _empresa set here.
						If Value IsNot Me._empresa Then
							value.SetRelatedEntity(Me, "GrupoEmpresaEmpresa")
						End If
					End If
				End If
			End Set
		End Property
		
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return Me._alwaysFetchEmpresa
			End Get
			Set
				Me._alwaysFetchEmpresa = value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return Me._alreadyFetchedEmpresa
			End Get
			Set
				' Turning the flag from true to false drops the loaded Empresa, so the next read
				' fetches again. Setting it to true loads nothing.
				If Me._alreadyFetchedEmpresa AndAlso Not value
					Me.DesetupSyncEmpresa(True, False)
				End If
				Me._alreadyFetchedEmpresa = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return Me._empresaReturnsNewIfNotFound
			End Get
			Set
				Me._empresaReturnsNewIfNotFound = Value
			End Set
		End Property

		''' <summary>Gets the GrupoEmpresaEntity object this instance references, implementing a many-to-one relation.<br/><br/></summary>
		<Browsable(False)> _
		Public Overridable Property GrupoEmpresa() As GrupoEmpresaEntity
			Get
				Return GetSingleGrupoEmpresa(False)
			End Get
			Set
				If Me.IsDeserializing Then
					SetupSyncGrupoEmpresa(Value)
				Else
					If value Is Nothing Then
						If Not Me._grupoEmpresa Is Nothing Then
							Me._grupoEmpresa.UnsetRelatedEntity(Me, "GrupoEmpresaEmpresa")
						End If
					Else
						If Value IsNot Me._grupoEmpresa Then
							value.SetRelatedEntity(Me, "GrupoEmpresaEmpresa")
						End If
					End If
				End If
			End Set
		End Property
		
		<Browsable(False)> _
		Public Property AlwaysFetchGrupoEmpresa() As Boolean
			Get
				Return Me._alwaysFetchGrupoEmpresa
			End Get
			Set
				Me._alwaysFetchGrupoEmpresa = value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedGrupoEmpresa() As Boolean
			Get
				Return Me._alreadyFetchedGrupoEmpresa
			End Get
			Set
				' Turning the flag from true to false drops the loaded group, so the next read
				' fetches again. Setting it to true loads nothing.
				If Me._alreadyFetchedGrupoEmpresa AndAlso Not value
					Me.DesetupSyncGrupoEmpresa(True, False)
				End If
				Me._alreadyFetchedGrupoEmpresa = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property GrupoEmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return Me._grupoEmpresaReturnsNewIfNotFound
			End Get
			Set
				Me._grupoEmpresaReturnsNewIfNotFound = Value
			End Set
		End Property


		''' <summary>Returns an InheritanceHierarchyType value which indicates which in a inheritance hierarchy this entity instance is.</summary>
		<System.ComponentModel.Browsable(False), XmlIgnoreAttribute()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Returns true if this object is a subtype, false otherwise.</summary>
		<System.ComponentModel.Browsable(False), XmlIgnoreAttribute()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the value of the entity type for this instance. For use with the that property of IEntity.</summary>
		''' <remarks>See remarks of that property.</remarks>
		<System.ComponentModel.Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(EntityType.GrupoEmpresaEmpresaEntity)
			End Get
		End Property

#End Region

		''' <summary>All names of fields mapped onto a relation. Usable for in-memory filtering</summary>
		Public NotInheritable Class MemberNames
			Private Sub New()
			End Sub
			''' <summary>Member name Empresa</summary>
			Public Shared ReadOnly Empresa As String = "Empresa"
			''' <summary>Member name GrupoEmpresa</summary>
			Public Shared ReadOnly GrupoEmpresa As String = "GrupoEmpresa"
		End Class

	End Class
End Namespace
