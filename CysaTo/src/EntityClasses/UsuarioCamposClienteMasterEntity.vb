Option Strict Off
Imports System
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
	' __LLBLGENPRO_USER_CODE_REGION_START AdditionalNamespaces
	' __LLBLGENPRO_USER_CODE_REGION_END

	''' <summary>Entity class which represents the entity 'UsuarioCamposClienteMaster'.<br/><br/></summary>
	<Serializable()> _
	Public Class UsuarioCamposClienteMasterEntity
		Inherits CommonEntityBase

		' __LLBLGENPRO_USER_CODE_REGION_START PrivateMembers
		' __LLBLGENPRO_USER_CODE_REGION_END
		Private WithEvents _usuarioCamposClienteMasterCliente As UsuarioCamposClienteMasterClienteCollection
		Private _alwaysFetchUsuarioCamposClienteMasterCliente As Boolean
		Private _alreadyFetchedUsuarioCamposClienteMasterCliente As Boolean
		Private WithEvents _clienteCollectionViaUsuarioCamposClienteMasterCliente As ClienteCollection
		Private _alwaysFetchClienteCollectionViaUsuarioCamposClienteMasterCliente As Boolean
		Private _alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente As Boolean
		Private WithEvents _empresa As EmpresaEntity
		Private _alwaysFetchEmpresa As Boolean
		Private _alreadyFetchedEmpresa As Boolean
		Private _empresaReturnsNewIfNotFound As Boolean

		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

		' __LLBLGENPRO_USER_CODE_REGION_START PrivateStaticMembers
		' __LLBLGENPRO_USER_CODE_REGION_END

		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class is activated.</summary>
		shared sub New()
			' The shared dictionaries are built once per type, before the first instance. Every
			' instance returns the same objects, so a change made through one is seen by all.
			SetupCustomPropertyHashtables()
			' __LLBLGENPRO_USER_CODE_REGION_START StaticCTor
			' __LLBLGENPRO_USER_CODE_REGION_END
		end sub

		''' <summary>CTor</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
			' __LLBLGENPRO_USER_CODE_REGION_START DefaultConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal idusuarioCamposClienteMaster As Integer)
			Me.InitClassFetch(idusuarioCamposClienteMaster, Nothing, Nothing)
			' __LLBLGENPRO_USER_CODE_REGION_START CTOR
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal idusuarioCamposClienteMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idusuarioCamposClienteMaster, Nothing, prefetchPathToUse)
			' __LLBLGENPRO_USER_CODE_REGION_START CTOR
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal idusuarioCamposClienteMaster As Integer, ByVal validator As IValidator)
			Me.InitClassFetch(idusuarioCamposClienteMaster, validator, Nothing)
			' __LLBLGENPRO_USER_CODE_REGION_START CTOR
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Protected CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			' Keys read here must match exactly the names written in GetObjectData, or GetValue
			' and GetBoolean fail for a missing key.
			Me._usuarioCamposClienteMasterCliente = CType(info.GetValue("_usuarioCamposClienteMasterCliente", GetType(UsuarioCamposClienteMasterClienteCollection)), UsuarioCamposClienteMasterClienteCollection)
			Me._alwaysFetchUsuarioCamposClienteMasterCliente = info.GetBoolean("_alwaysFetchUsuarioCamposClienteMasterCliente")
			Me._alreadyFetchedUsuarioCamposClienteMasterCliente = info.GetBoolean("_alreadyFetchedUsuarioCamposClienteMasterCliente")

			Me._clienteCollectionViaUsuarioCamposClienteMasterCliente = CType(info.GetValue("_clienteCollectionViaUsuarioCamposClienteMasterCliente", GetType(ClienteCollection)), ClienteCollection)
			Me._alwaysFetchClienteCollectionViaUsuarioCamposClienteMasterCliente = info.GetBoolean("_alwaysFetchClienteCollectionViaUsuarioCamposClienteMasterCliente")
			Me._alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente = info.GetBoolean("_alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente")
			Me._empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			' Re-subscribes OnEntityAfterSave on the restored company, so its saves still reach
			' this entity after a serialization round trip.
			If Not Me._empresa Is Nothing Then
				AddHandler Me._empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			Me._alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			Me._alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")

			' Runs last, after every member above has been restored.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Performs the desync setup when a FK field has changed. The entity referenced by the FK is dereferenced so a new related entity can be related.</summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Select Case fieldIndex
				Case CInt(UsuarioCamposClienteMasterFieldIndex.Idempresa)
					' A changed Idempresa no longer matches the held company, so the reference is
					' dropped and marked unfetched. The next Empresa access loads the company for
					' the new key. FK fields are not reset, so the new value stays.
					DesetupSyncEmpresa(True, False)
					Me._alreadyFetchedEmpresa = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		''' <returns>Inheritance info provider instance. If no specific inheritance info provider is present for the project the entity is located in, the default one for the Adapter/Selfservicing pair is returned.</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Does post data reading/deserializtion work, like setting values which aren't stored in the db but are dependent on fields which are stored in the DB. Called by ReadXmlSchema()</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After reading XML, the fetch flags are inferred from what was read. An empty
			' collection counts as not fetched, so its first access queries the database.
			Me._alreadyFetchedUsuarioCamposClienteMasterCliente = (Me._usuarioCamposClienteMasterCliente.Count > 0)
			Me._alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente = (Me._clienteCollectionViaUsuarioCamposClienteMasterCliente.Count > 0)
			' A company read from XML counts as fetched. A missing one is loaded lazily on first
			' access.
			Me._alreadyFetchedEmpresa = (Not (Me._empresa) Is Nothing)
		End Sub

		''' <summary>Gets all relations of this Entity which instances of fields which are mapped to a fieldname. Used by DataBinding.</summary>
		''' <param name="fieldName">Name of the field</param>
		''' <returns>IEntityRelation[] with all the relations of field on this entity.</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return UsuarioCamposClienteMasterEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets all relations of this Entity which instances of fields which are mapped to a fieldname. Used by DataBinding.</summary>
		''' <param name="fieldName">Name of the field</param>
		''' <returns>IEntityRelation[] with all the relations of field on this entity.</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' Each call builds a new collection. An unknown field name gives an empty one.
			Dim toReturn As RelationCollection = New RelationCollection()

			Select Case fieldName
				Case "Empresa"
					toReturn.Add(Relations.EmpresaEntityUsingIdempresa)
				Case "UsuarioCamposClienteMasterCliente"
					toReturn.Add(Relations.UsuarioCamposClienteMasterClienteEntityUsingIdusuarioCamposClienteMaster)
				Case "ClienteCollectionViaUsuarioCamposClienteMasterCliente"
					' Join path for the m:n collection. This entity is aliased
					' "UsuarioCamposClienteMasterEntity__", the link entity
					' "UsuarioCamposClienteMasterCliente_". Cliente keeps an empty alias because
					' it is the entity the collection returns. The three aliases must stay in step
					' with the fetch filter and the prefetch path.
					toReturn.Add(Relations.UsuarioCamposClienteMasterClienteEntityUsingIdusuarioCamposClienteMaster, "UsuarioCamposClienteMasterEntity__", "UsuarioCamposClienteMasterCliente_", JoinHint.None)
					toReturn.Add(UsuarioCamposClienteMasterClienteEntity.Relations.ClienteEntityUsingIdcliente, "UsuarioCamposClienteMasterCliente_", String.Empty, JoinHint.None)
			End Select
			Return toReturn
		End Function

#If Not CF Then
		''' <summary>Serialization code. Loads into the info instance all data of the current instance with name/value pairs. Is called by the GetObjectData() method.</summary>
		''' <param name="info"><see cref="T:System.Runtime.Serialization.SerializationInfo" /> to load data into.</param>
		''' <param name="context"><see cref="T:System.Runtime.Serialization.StreamingContext" /> context.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			Dim _usuarioCamposClienteMasterClienteToSerialize As IEntityCollection = Nothing
			Dim _clienteCollectionViaUsuarioCamposClienteMasterClienteToSerialize As IEntityCollection = Nothing
			Dim _empresaToSerialize As IEntity = Nothing
			' An entity marked for deletion serializes its related collections and company as
			' Nothing. A deserialized copy of it then carries no related graph. The fetch flags
			' are still written.
			If Not Me.MarkedForDeletion Then
				_usuarioCamposClienteMasterClienteToSerialize = Me._usuarioCamposClienteMasterCliente
			End If
			info.AddValue("_usuarioCamposClienteMasterCliente", _usuarioCamposClienteMasterClienteToSerialize)
			info.AddValue("_alwaysFetchUsuarioCamposClienteMasterCliente", Me._alwaysFetchUsuarioCamposClienteMasterCliente)
			info.AddValue("_alreadyFetchedUsuarioCamposClienteMasterCliente", Me._alreadyFetchedUsuarioCamposClienteMasterCliente)

			If Not Me.MarkedForDeletion Then
				_clienteCollectionViaUsuarioCamposClienteMasterClienteToSerialize = Me._clienteCollectionViaUsuarioCamposClienteMasterCliente
			End If
			info.AddValue("_clienteCollectionViaUsuarioCamposClienteMasterCliente", _clienteCollectionViaUsuarioCamposClienteMasterClienteToSerialize)
			info.AddValue("_alwaysFetchClienteCollectionViaUsuarioCamposClienteMasterCliente", Me._alwaysFetchClienteCollectionViaUsuarioCamposClienteMasterCliente)
			info.AddValue("_alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente", Me._alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente)
			If Not Me.MarkedForDeletion Then
				_empresaToSerialize = Me._empresa
			End If
			info.AddValue("_empresa", _empresaToSerialize)
			info.AddValue("_empresaReturnsNewIfNotFound", Me._empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", Me._alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", Me._alreadyFetchedEmpresa)

			MyBase.GetObjectData(info, context)
			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectInfo
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
#End If

		''' <summary>Sets the related entity property to the entity specified. If the propertyname is not found, the call is forwarded to the base class.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">The entity to set as an related entity.</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Empresa"
					Me._alreadyFetchedEmpresa = True
					' The flag is set before the assignment because SetupSyncEmpresa reads it
					' while binding the new company.
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "UsuarioCamposClienteMasterCliente"
					Me._alreadyFetchedUsuarioCamposClienteMasterCliente = True
					' A Nothing entity still marks the collection as fetched. An empty prefetch
					' result therefore counts as loaded and does not trigger a lazy query.
					If Not entity Is Nothing Then
						Me.UsuarioCamposClienteMasterCliente.Add(CType(entity, UsuarioCamposClienteMasterClienteEntity))
					End If
				Case "ClienteCollectionViaUsuarioCamposClienteMasterCliente"
					Me._alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente = True
					If Not entity Is Nothing Then
						Me.ClienteCollectionViaUsuarioCamposClienteMasterCliente.Add(CType(entity, ClienteEntity))
					End If
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified. Will automatically switch the relation to the other side if necessary. If the propertyname is not found, the call is forwarded to the base class.</summary>
		''' <param name="relatedEntity">Entity to set as a related entity</param>
		''' <param name="fieldName">Name of the field mapped onto the relation to set the related entity for.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Empresa"
					Me.SetupSyncEmpresa(relatedEntity)
				Case "UsuarioCamposClienteMasterCliente"
					' Only the company and the 1:n collection can be set this way. The m:n Cliente
					' collection has no case here or in UnsetRelatedEntity.
					Me._usuarioCamposClienteMasterCliente.Add(CType(relatedEntity, UsuarioCamposClienteMasterClienteEntity))
			End Select
		End Sub

		''' <summary>Unsets the related entity property. If the propertyname is not found, the call is forwarded to the base class. </summary>
		''' <param name="relatedEntity">Entity to unset as a related entity.</param>
		''' <param name="fieldName">Name of the field mapped onto the relation to unset the related entity for.</param>
		''' <param name="signalRelatedEntityManyToOne">When only one to many/one-on-one related entity will be removed (so the entity on the one side) this property has to be set to true for references to be updated properly.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Empresa"
					' The company started this removal, so it is not signalled back. Idempresa is
					' reset because the link is gone.
					Me.DesetupSyncEmpresa(False, True)
				Case "UsuarioCamposClienteMasterCliente"
					MyBase.PerformRelatedEntityRemoval(Me._usuarioCamposClienteMasterCliente, relatedEntity, signalRelatedEntityManyToOne)
			End Select
		End Sub

		''' <summary>Returns an ArrayList with all the current entities this entity has a dependency on, meaning the entities this entity points to, directly or indirectly. This set is used when for example a save action is performed, to determine which entities have to be saved first prior to this entity</summary>
		''' <returns>ArrayList with entities this entity depends on.</returns>
		''' <remarks>Will also return entities which are fetched by lazy loading.</remarks>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			' The company is the only entity that must be saved before this one, since Idempresa
			' takes its value.
			If Not Me._empresa Is Nothing Then
				toReturn.Add(Me._empresa)
			End If
			Return toReturn
		End Function

		''' <summary>Returns an ArrayList with all the current related entities with role 'depending on this entity' (so all pointers and related entities pointing / mapped on field(s) on this entity. This set is used when for example a save action is performed, to determine which entities have to be saved after this entity (e.g., the related entities in this ArrayList have to be saved after it.)</summary>
		''' <returns>ArrayList with related entity objects.</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' Always empty for this entity.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Returns an ArrayList field the related entity collection lists which are declared as members in this class, be it entity collection(s) or entity collection(s) mapped onto fields. Is used for recursive operations like refetching and transaction</summary>
		''' <returns>ArrayList with references to related entity collection(s)</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			' Only the 1:n collection is listed. The m:n Cliente collection is left out of
			' recursive operations such as refetch and transaction enlistment.
			toReturn.Add(Me._usuarioCamposClienteMasterCliente)
			Return toReturn
		End Function


		''' <summary>Method which will fetch a single PK instance in the referenced sucurrent entity instance.</summary>
		''' <param name="idusuarioCamposClienteMaster">PK value for UsuarioCamposClienteMaster which data should be fetched into this UsuarioCamposClienteMaster object</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Overloads Function FetchUsingPK(ByVal idusuarioCamposClienteMaster As Integer) As Boolean
			Return Me.FetchUsingPK(idusuarioCamposClienteMaster, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Method which will fetch a single PK instance in the referenced sucurrent entity instance.</summary>
		''' <param name="idusuarioCamposClienteMaster">PK value for UsuarioCamposClienteMaster which data should be fetched into this UsuarioCamposClienteMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling the statically defined one in this class</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <remarks>Use this method or one of the other FetchUsingPK methods to use a different prefetch path than the default one for this entity type, or to specify a entity specific prefetch path, overruling the default prefetch path specified in this class.</remarks>
		Public Overloads Function FetchUsingPK(ByVal idusuarioCamposClienteMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return Me.FetchUsingPK(idusuarioCamposClienteMaster, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Method which will fetch a single PK instance in the referenced sucurrent entity instance.</summary>
		''' <param name="idusuarioCamposClienteMaster">PK value for UsuarioCamposClienteMaster which data should be fetched into this UsuarioCamposClienteMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling the statically defined one in this class</param>
		''' <param name="contextToUse">Context to use for fetch, and to add the resulting entity to. The entity is also initialized using the context's IEntityFields template</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <remarks>use this method, or one of the other FetchUsingPK() methods to have this UsuarioCamposClienteMaster object participate in a (live) context, including refetches and saves</remarks>
		Public Overloads Function FetchUsingPK(ByVal idusuarioCamposClienteMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Me.Fetch(idusuarioCamposClienteMaster, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Method which will fetch a single PK instance in the referenced sucurrent entity instance.</summary>
		''' <param name="idusuarioCamposClienteMaster">PK value for UsuarioCamposClienteMaster which data should be fetched into this UsuarioCamposClienteMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling the statically defined one in this class</param>
		''' <param name="contextToUse">Context to use for fetch, and to add the resulting entity to. The entity is also initialized using the context's IEntityFields template</param>
		''' <param name="excludedIncludedFields">Included/Excluded list of fields to use in the fetch. Depends on the current value of ExcludedIncludedFieldsList.Default if it's included fields or excluded fields. Specifying an empty list will result in the default set of fields that will be fetched.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <remarks>use this method, or one of the other FetchUsingPK() methods to have this UsuarioCamposClienteMaster object participate in a (live) context, including refetches and saves</remarks>
		Public Overloads Function FetchUsingPK(ByVal idusuarioCamposClienteMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Me.Fetch(idusuarioCamposClienteMaster, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches this entity using the fetch path specified when the entity was originally loaded</summary>
		Public Overrides Function Refetch() As Boolean
			' Refetches by the current key with no prefetch path, context or field list, whatever
			' was used for the first load.
			Return Me.Fetch(Me.IdusuarioCamposClienteMaster, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Tests if the field, specified by the index, was changed by the entity's logic and has to be persisted</summary>
		''' <param name="fieldIndex">The field Index.</param>
		Public Overloads Function TestOriginalFieldValueForNull(ByVal fieldIndex As UsuarioCamposClienteMasterFieldIndex) As Boolean
			' Reads the null flag kept on the field object. TestCurrentFieldValueForNull asks the
			' base class about the current value instead.
			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Tests if the field, specified by the index, was changed by the entity's logic and has to be persisted</summary>
		''' <param name="fieldIndex">The field Index.</param>
		Public Overloads Function TestCurrentFieldValueForNull(ByVal fieldIndex As UsuarioCamposClienteMasterFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
		''' <returns>A list of all the EntityRelation objects the type of this instance has.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New UsuarioCamposClienteMasterRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioCamposClienteMasterClienteEntity'</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the currently loaded related entities in memory and will refetch a new set from the persistent storage.</param>
		''' <returns>Filled collection.</returns>
		Public Function GetMultiUsuarioCamposClienteMasterCliente(ByVal forceFetch As Boolean) As UsuarioCamposClienteMasterClienteCollection
			' Uses the collection's current factory, so a factory set by an earlier call stays in
			' force.
			Return Me.GetMultiUsuarioCamposClienteMasterCliente(forceFetch, Me._usuarioCamposClienteMasterCliente.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioCamposClienteMasterClienteEntity'</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the currently loaded related entities in memory and will refetch a new set from the persistent storage.</param>
		''' <param name="entityFactoryToUse">If specified the factory will be used to generate the entities to discover in the database. Only entities supported by the factory are returned.</param>
		''' <returns>Filled collection.</returns>
		Public Function GetMultiUsuarioCamposClienteMasterCliente(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As UsuarioCamposClienteMasterClienteCollection
			Return Me.GetMultiUsuarioCamposClienteMasterCliente(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioCamposClienteMasterClienteEntity'</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the currently loaded related entities in memory and will refetch a new set from the persistent storage.</param>
		''' <param name="Filter">Extra filter to limit the members to fetch.</param>
		''' <returns>Filled collection.</returns>
		Public Function GetMultiUsuarioCamposClienteMasterCliente(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As UsuarioCamposClienteMasterClienteCollection
			Return Me.GetMultiUsuarioCamposClienteMasterCliente(forceFetch, Me._usuarioCamposClienteMasterCliente.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioCamposClienteMasterClienteEntity'</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the currently loaded related entities in memory and will refetch a new set from the persistent storage.</param>
		''' <param name="entityFactoryToUse">If specified the factory will be used to generate the entities to discover in the database. Only entities supported by the factory are returned.</param>
		''' <param name="Filter">Extra filter to limit the members to fetch.</param>
		''' <returns>Filled collection.</returns>
		Public Overridable Function GetMultiUsuarioCamposClienteMasterCliente(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As UsuarioCamposClienteMasterClienteCollection
			If (Not Me._alreadyFetchedUsuarioCamposClienteMasterCliente Or forceFetch Or Me._alwaysFetchUsuarioCamposClienteMasterCliente) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The collection joins this entity's transaction before fetching, so it reads
				' through the same connection and sees rows written earlier in that transaction.
				If MyBase.ParticipatesInTransaction AndAlso Not Me._usuarioCamposClienteMasterCliente.ParticipatesInTransaction Then
					MyBase.Transaction.Add(Me._usuarioCamposClienteMasterCliente)
				End If
				' Without forceFetch, rows are merged into the collection already in memory and
				' local changes survive. With forceFetch, the collection is cleared first. The
				' flag is put back to False afterwards so other GetMulti calls on this collection
				' clear as usual.
				Me._usuarioCamposClienteMasterCliente.SuppressClearInGetMulti = Not forceFetch
				' A Nothing factory leaves the current one in place. A given factory is kept for
				' later fetches too.
				If Not entityFactoryToUse Is Nothing Then
					Me._usuarioCamposClienteMasterCliente.EntityFactoryToUse = entityFactoryToUse
				End If
				' Child rows are selected by this entity as their master, narrowed by Filter when
				' one is given.
				Me._usuarioCamposClienteMasterCliente.GetMultiManyToOne(Nothing, Me, Filter)
				Me._usuarioCamposClienteMasterCliente.SuppressClearInGetMulti = False
				' Marked fetched even when no rows came back, so an empty result is not queried
				' again unless forceFetch or AlwaysFetch is set.
				Me._alreadyFetchedUsuarioCamposClienteMasterCliente = True
			End If
			Return Me._usuarioCamposClienteMasterCliente
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposClienteMasterCliente'. These settings will be taken into account
		''' when the property UsuarioCamposClienteMasterCliente is requested or GetMultiUsuarioCamposClienteMasterCliente is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersUsuarioCamposClienteMasterCliente(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) 
			' Sort and row limit stay on the collection and apply to every later fetch, not just
			' the next one.
			Me._usuarioCamposClienteMasterCliente.SortClauses=sortClauses
			Me._usuarioCamposClienteMasterCliente.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ClienteEntity'. These related entities are collected by traversing the relation(s) this entity
		''' has to the entity / entities of Type 'ClienteEntity'</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the currently loaded related entities in memory and will refetch a new set from the persistent storage.</param>
		''' <returns>Filled collection.</returns>
		Public Function GetMultiClienteCollectionViaUsuarioCamposClienteMasterCliente(ByVal forceFetch As Boolean) As ClienteCollection
			Return Me.GetMultiClienteCollectionViaUsuarioCamposClienteMasterCliente(forceFetch, Me._clienteCollectionViaUsuarioCamposClienteMasterCliente.EntityFactoryToUse)
		End Function


		''' <summary>Retrieves all related entities of type 'ClienteEntity'. These related entities are collected by traversing the relation(s) this entity
		''' has to the entity / entities of Type 'ClienteEntity'</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the currently loaded related entities in memory and will refetch a new set from the persistent storage.</param>
		''' <param name="entityFactoryToUse">If specified the factory will be used to generate the entities to discover in the database. Only entities supported by the factory are returned.</param>
		''' <returns>Filled collection.</returns>
		Public Overridable Function GetMultiClienteCollectionViaUsuarioCamposClienteMasterCliente(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ClienteCollection
			If (Not Me._alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente Or forceFetch Or Me._alwaysFetchClienteCollectionViaUsuarioCamposClienteMasterCliente) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not Me._clienteCollectionViaUsuarioCamposClienteMasterCliente.ParticipatesInTransaction Then
					MyBase.Transaction.Add(Me._clienteCollectionViaUsuarioCamposClienteMasterCliente)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias "UsuarioCamposClienteMasterEntity__" must match the alias given to
				' this entity in GetRelationsForField. Otherwise the predicate names a table that
				' is not in the join.
				filter.Add(New FieldCompareValuePredicate(UsuarioCamposClienteMasterFields.IdusuarioCamposClienteMaster, ComparisonOperator.Equal, Me.IdusuarioCamposClienteMaster, "UsuarioCamposClienteMasterEntity__"))
				' Same merge-or-clear rule as for the 1:n collection, reset afterwards.
				Me._clienteCollectionViaUsuarioCamposClienteMasterCliente.SuppressClearInGetMulti=not forceFetch
				if not entityFactoryToUse is nothing then
					Me._clienteCollectionViaUsuarioCamposClienteMasterCliente.EntityFactoryToUse = entityFactoryToUse
				end if
				' The relations come from GetRelationsForField so the aliased filter above has its
				' joins.
				Me._clienteCollectionViaUsuarioCamposClienteMasterCliente.GetMulti(filter, GetRelationsForField("ClienteCollectionViaUsuarioCamposClienteMasterCliente"))
				Me._clienteCollectionViaUsuarioCamposClienteMasterCliente.SuppressClearInGetMulti=False
				Me._alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente = True
			End If
			Return Me._clienteCollectionViaUsuarioCamposClienteMasterCliente
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ClienteCollectionViaUsuarioCamposClienteMasterCliente'. These settings will be
		''' taken into account when the property ClienteCollectionViaUsuarioCamposClienteMasterCliente is requested or GetMultiClienteCollectionViaUsuarioCamposClienteMasterCliente is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersClienteCollectionViaUsuarioCamposClienteMasterCliente(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) 
			Me._clienteCollectionViaUsuarioCamposClienteMasterCliente.SortClauses=sortClauses
			Me._clienteCollectionViaUsuarioCamposClienteMasterCliente.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <returns>a EmpresaEntity</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch from the persistent storage</param>
		''' <returns>a EmpresaEntity</returns>
		Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
			' No fetch during serialization, deserialization or design mode. The member is
			' returned as it stands, so writing or reading the object graph never hits the
			' database.
			If (Not Me._alreadyFetchedEmpresa Or forceFetch Or Me._alwaysFetchEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' When lazy loading is not allowed for this relation, no query runs and
				' fetchResult stays False. The outcome then depends only on
				' _empresaReturnsNewIfNotFound and the current _empresa.
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(UsuarioCamposClienteMasterEntity.Relations.EmpresaEntityUsingIdempresa)
				Dim newEntity As EmpresaEntity = New EmpresaEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.Idempresa)
				End If
				If fetchResult Then
					If Not Me.ActiveContext Is Nothing Then
						' With an active context, the instance the context returns for this
						' company is used instead of the one just fetched. Entities sharing a
						' context then point at the same company object.
						newEntity = DirectCast(Me.ActiveContext.[Get](newEntity), EmpresaEntity)
					End If
					Me.Empresa = newEntity
				Else
					If Me._empresaReturnsNewIfNotFound Then
						' AndAlso binds tighter than OrElse. After a lazy load that ran and
						' failed, a new empty company replaces the current one. When no load ran,
						' the new entity is used only if no company is set yet, so a company
						' assigned in memory is kept.
						If performLazyLoading OrElse Not performLazyLoading AndAlso Me._empresa Is Nothing Then
							Me.Empresa = newEntity
						End If
					Else
						Me.Empresa = Nothing
					End If
				End If
				Me._alreadyFetchedEmpresa = fetchResult
				' newEntity was enlisted before the fetch so the lookup runs inside this entity's
				' transaction. When nothing was found it is taken back out, so the transaction
				' does not carry an entity that holds no row.
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return Me._empresa
		End Function

		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' Both collections follow the context. The company follows only when one is held.
			Me._usuarioCamposClienteMasterCliente.ActiveContext = Me.ActiveContext
			Me._clienteCollectionViaUsuarioCamposClienteMasterCliente.ActiveContext = Me.ActiveContext
			If Not (Me._empresa) Is Nothing Then
				Me._empresa.ActiveContext = Me.ActiveContext
			End If
		End Sub

		''' <summary>Performs the insert action of a new Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As UsuarioCamposClienteMasterDAO = CType(CreateDAOInstance(), UsuarioCamposClienteMasterDAO)
			' The DAO uses this entity's transaction, so an insert made inside one is committed or
			' rolled back with it.
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As UsuarioCamposClienteMasterDAO = CType(CreateDAOInstance(), UsuarioCamposClienteMasterDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <param name="updateRestriction">Predicate expression, meant for concurrency checks in an Update query</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As UsuarioCamposClienteMasterDAO = CType(CreateDAOInstance(), UsuarioCamposClienteMasterDAO)
			' The restriction is added to the update's WHERE, so an update it excludes changes no
			' row.
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			MyBase.Fields = CreateFields()
			MyBase.IsNew = True
			MyBase.Validator = validatorToUse
			InitClassMembers()
			OnInitialized()
		End Sub

		''' <summary>Creates entity fields object for this entity. Used in constructor to setup this entity in a polymorphic scenario.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposClienteMasterEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types which aren't of type nullable(of T)</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored by name. The name is the field name mapped onto the relation for that particular data element.</summary>
		''' <returns>Dictionary with per name the related referenced data element, which can be an entity collection or an entity or null</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			toReturn.Add("Empresa", Me._empresa)
			toReturn.Add("UsuarioCamposClienteMasterCliente", Me._usuarioCamposClienteMasterCliente)
			toReturn.Add("ClienteCollectionViaUsuarioCamposClienteMasterCliente", Me._clienteCollectionViaUsuarioCamposClienteMasterCliente)
			Return toReturn
		End Function

		''' <summary>Initializes the the entity and fetches the data related to the entity in this entity.</summary>
		''' <param name="idusuarioCamposClienteMaster">PK value for UsuarioCamposClienteMaster which data should be fetched into this UsuarioCamposClienteMaster object</param>
		''' <param name="validator">The validator object for this UsuarioCamposClienteMasterEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(ByVal idusuarioCamposClienteMaster As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			MyBase.Validator = validator
			' The collections must exist before Fetch, because a prefetch path fills them through
			' SetRelatedEntityProperty while the fetch runs. Fields are created right after, since
			' Fetch writes the key into them.
			InitClassMembers()
			MyBase.Fields = CreateFields()
			Dim wasSuccesful As Boolean = Me.Fetch(idusuarioCamposClienteMaster, prefetchPathToUse, Nothing, Nothing)
			' A key with no row leaves an empty entity marked new, so a later save inserts rather
			' than updates.
			MyBase.IsNew = Not wasSuccesful
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			Me._usuarioCamposClienteMasterCliente = New UsuarioCamposClienteMasterClienteCollection(New UsuarioCamposClienteMasterClienteEntityFactory())
			' Ties the collection to this entity under the same name the company side is called
			' with in the Empresa setter.
			Me._usuarioCamposClienteMasterCliente.SetContainingEntityInfo(Me, "UsuarioCamposClienteMaster")
			Me._alwaysFetchUsuarioCamposClienteMasterCliente = False
			Me._alreadyFetchedUsuarioCamposClienteMasterCliente = False
			Me._clienteCollectionViaUsuarioCamposClienteMasterCliente = New ClienteCollection(New ClienteEntityFactory())
			Me._alwaysFetchClienteCollectionViaUsuarioCamposClienteMasterCliente = False
			Me._alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente = False
			Me._empresa = Nothing
			' By default a company that cannot be found comes back as a new empty entity, never
			' Nothing.
			Me._empresaReturnsNewIfNotFound = True
			Me._alwaysFetchEmpresa = False
			Me._alreadyFetchedEmpresa = False
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

#Region "Custom Property Hashtable Setup"
		''' <summary>Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Entity-level custom properties start empty. Each field gets its own empty
			' dictionary, keyed by property name.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdusuarioCamposClienteMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("SecuenciaUsuarioCamposClienteMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreUsuarioCamposClienteMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasUsuarioCamposClienteMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsRequeridoUsuarioCamposClienteMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsBorradoUsuarioCamposClienteMaster", fieldHashtable)
		End Sub
#End Region

		''' <summary>Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' Index 1 is the Idempresa field, the FK reset when resetFKFields is True.
			MyBase.PerformDesetupSyncRelatedEntity(Me._empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", UsuarioCamposClienteMasterEntity.Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "UsuarioCamposClienteMaster", resetFKFields, New Integer() {1})
			Me._empresa = Nothing
		End Sub

		''' <summary>Setup the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			' Assigning the same instance again is a no-op. It does not reset Idempresa or rebind
			' the change handler.
			If Not Me._empresa Is relatedEntity Then
				' Detaches the previous company first: its handler is removed, it is told of the
				' removal, and Idempresa is reset. Only then is the new one bound.
				DesetupSyncEmpresa(True, True)
				Me._empresa = CType(relatedEntity, EmpresaEntity)
				' The current _alreadyFetchedEmpresa is passed in. This is why
				' SetRelatedEntityProperty sets that flag before assigning Empresa.
				MyBase.PerformSetupSyncRelatedEntity(Me._empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", UsuarioCamposClienteMasterEntity.Relations.EmpresaEntityUsingIdempresa, True, Me._alreadyFetchedEmpresa, New String() {})
			End If
		End Sub

		''' <summary>Handles property change events of properties in a related entity.</summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		Private Sub OnEmpresaPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				' No company property change needs any reaction from this entity.
				Case Else
			End Select
		End Sub

		''' <summary>Fetches the entity from the persistent storage. Fetch simply reads the entity into an EntityFields object.</summary>
		''' <param name="idusuarioCamposClienteMaster">PK value for UsuarioCamposClienteMaster which data should be fetched into this UsuarioCamposClienteMaster object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful.</param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Private Function Fetch(ByVal idusuarioCamposClienteMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()
				' The key goes into field 0 (IdusuarioCamposClienteMaster) before FetchExisting,
				' which looks the row up by that field.
				MyBase.Fields(0).ForcedCurrentValueWrite(idusuarioCamposClienteMaster)
				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A missing row gives False, not an exception: the field state is then not
				' Fetched.
				Return (MyBase.Fields.State = EntityState.Fetched)
			Finally
				' Runs even when the DAO throws, so OnFetch and OnFetchComplete always come in
				' pairs.
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Creates a new IDao instance so it can be used to persist the Entity.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioCamposClienteMasterDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory 
			Return New UsuarioCamposClienteMasterEntityFactory()
		End Function

		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As UsuarioCamposClienteMasterRelations
			Get
				' A fresh relations object each time, so callers that set aliases on a returned
				' relation do not affect one another.
				Return New UsuarioCamposClienteMasterRelations()
			End Get
		End Property

		''' <summary>The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'UsuarioCamposClienteMasterCliente' for this entity.</summary>
		''' <returns>Ready to use IPrefetchPathElement implementation.</returns>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposClienteMasterCliente() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New UsuarioCamposClienteMasterClienteCollection(), CType(GetRelationsForField("UsuarioCamposClienteMasterCliente")(0), IEntityRelation), 33, 34, 0, Nothing, Nothing, Nothing, "UsuarioCamposClienteMasterCliente", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Cliente' for this entity.</summary>
		''' <returns>Ready to use IPrefetchPathElement implementation.</returns>
		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaUsuarioCamposClienteMasterCliente() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = UsuarioCamposClienteMasterEntity.Relations.UsuarioCamposClienteMasterClienteEntityUsingIdusuarioCamposClienteMaster
				' Relations builds a new object on every call, so setting aliases here changes
				' only this instance. The link alias matches the one used by GetRelationsForField.
				intermediateRelation.SetAliases(String.Empty, "UsuarioCamposClienteMasterCliente_")
				' 33 is this entity's own type value, the same one LLBLGenProEntityTypeValue
				' returns.
				Return New PrefetchPathElement(New ClienteCollection(), intermediateRelation, 33, 10, 0, Nothing, Nothing, GetRelationsForField("ClienteCollectionViaUsuarioCamposClienteMasterCliente"), "ClienteCollectionViaUsuarioCamposClienteMasterCliente", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Empresa' for this entity.</summary>
		''' <returns>Ready to use IPrefetchPathElement implementation.</returns>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New EmpresaCollection(), CType(GetRelationsForField("Empresa")(0), IEntityRelation), 33, 17, 0, Nothing, Nothing, Nothing, "Empresa", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns the full name for this entity, which is important for the DAO to find back persistence info for this entity.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				' This name is how persistence info for the entity is found, so it must keep this
				' exact text.
				Return "UsuarioCamposClienteMasterEntity"
			End Get
		End Property

		''' <summary>The custom properties for the type of this entity instance.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return CustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of this entity type. The returned Hashtable contains per fieldname a hashtable of name-value pairs.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of the type of this entity instance. The returned Hashtable contains per fieldname a hashtable of name-value pairs.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>The IdusuarioCamposClienteMaster property of the Entity UsuarioCamposClienteMaster</summary>
		Public Overridable Property IdusuarioCamposClienteMaster() As Integer
			Get
				' Indexes 0 to 6 are the field positions used by all the properties below.
				' Idempresa is 1, as DesetupSyncEmpresa assumes.
				Return CInt(GetValue(0, True))
			End Get
			Set(ByVal value As Integer)
				SetValue(0, value, True)
			End Set
		End Property

		''' <summary>The Idempresa property of the Entity UsuarioCamposClienteMaster</summary>
		Public Overridable Property Idempresa() As Integer
			Get
				Return CInt(GetValue(1, True))
			End Get
			Set(ByVal value As Integer)
				SetValue(1, value, True)
			End Set
		End Property

		''' <summary>The SecuenciaUsuarioCamposClienteMaster property of the Entity UsuarioCamposClienteMaster</summary>
		Public Overridable Property SecuenciaUsuarioCamposClienteMaster() As Integer
			Get
				Return CInt(GetValue(2, True))
			End Get
			Set(ByVal value As Integer)
				SetValue(2, value, True)
			End Set
		End Property

		''' <summary>The NombreUsuarioCamposClienteMaster property of the Entity UsuarioCamposClienteMaster</summary>
		Public Overridable Property NombreUsuarioCamposClienteMaster() As String
			Get
				Return CStr(GetValue(3, True))
			End Get
			Set(ByVal value As String)
				SetValue(3, value, True)
			End Set
		End Property

		''' <summary>The NotasUsuarioCamposClienteMaster property of the Entity UsuarioCamposClienteMaster</summary>
		Public Overridable Property NotasUsuarioCamposClienteMaster() As String
			Get
				Return CStr(GetValue(4, True))
			End Get
			Set(ByVal value As String)
				SetValue(4, value, True)
			End Set
		End Property

		''' <summary>The EsRequeridoUsuarioCamposClienteMaster property of the Entity UsuarioCamposClienteMaster</summary>
		Public Overridable Property EsRequeridoUsuarioCamposClienteMaster() As Boolean
			Get
				Return CBool(GetValue(5, True))
			End Get
			Set(ByVal value As Boolean)
				SetValue(5, value, True)
			End Set
		End Property

		''' <summary>The EsBorradoUsuarioCamposClienteMaster property of the Entity UsuarioCamposClienteMaster</summary>
		Public Overridable Property EsBorradoUsuarioCamposClienteMaster() As Boolean
			Get
				Return CBool(GetValue(6, True))
			End Get
			Set(ByVal value As Boolean)
				SetValue(6, value, True)
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'UsuarioCamposClienteMasterClienteEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property UsuarioCamposClienteMasterCliente() As UsuarioCamposClienteMasterClienteCollection
			Get
				Return GetMultiUsuarioCamposClienteMasterCliente(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for UsuarioCamposClienteMasterCliente. When set to true, UsuarioCamposClienteMasterCliente is always refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposClienteMasterCliente() As Boolean
			Get
				Return Me._alwaysFetchUsuarioCamposClienteMasterCliente
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchUsuarioCamposClienteMasterCliente = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property UsuarioCamposClienteMasterCliente already has been fetched. Setting this property to false when UsuarioCamposClienteMasterCliente has been fetched will clear the UsuarioCamposClienteMasterCliente collection well.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposClienteMasterCliente() As Boolean
			Get
				Return Me._alreadyFetchedUsuarioCamposClienteMasterCliente
			End Get
			Set(ByVal value As Boolean)
				' Turning the flag off after a fetch clears the collection. Any unsaved items in
				' it are dropped, and the next access reloads from the database.
				If Me._alreadyFetchedUsuarioCamposClienteMasterCliente AndAlso Not value AndAlso Not Me._usuarioCamposClienteMasterCliente Is Nothing Then
					Me._usuarioCamposClienteMasterCliente.Clear()
				End If
				Me._alreadyFetchedUsuarioCamposClienteMasterCliente = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ClienteCollectionViaUsuarioCamposClienteMasterCliente() As ClienteCollection
			Get
				Return GetMultiClienteCollectionViaUsuarioCamposClienteMasterCliente(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ClienteCollectionViaUsuarioCamposClienteMasterCliente. When set to true, ClienteCollectionViaUsuarioCamposClienteMasterCliente is always refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchClienteCollectionViaUsuarioCamposClienteMasterCliente() As Boolean
			Get
				Return Me._alwaysFetchClienteCollectionViaUsuarioCamposClienteMasterCliente
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchClienteCollectionViaUsuarioCamposClienteMasterCliente = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ClienteCollectionViaUsuarioCamposClienteMasterCliente already has been fetched. Setting this property to false when ClienteCollectionViaUsuarioCamposClienteMasterCliente has been fetched will clear the ClienteCollectionViaUsuarioCamposClienteMasterCliente collection well.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente() As Boolean
			Get
				Return Me._alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente
			End Get
			Set(ByVal value As Boolean)
				' Same clearing rule as for the 1:n collection. Unsaved items are lost and the
				' next access queries again.
				If Me._alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente AndAlso Not value AndAlso Not Me._clienteCollectionViaUsuarioCamposClienteMasterCliente Is Nothing Then
					Me._clienteCollectionViaUsuarioCamposClienteMasterCliente.Clear()
				End If
				Me._alreadyFetchedClienteCollectionViaUsuarioCamposClienteMasterCliente = value
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'EmpresaEntity'. This property is not visible in databound grids.</summary>
		<Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set(ByVal value As EmpresaEntity)
				' During deserialization only this side is wired; the company entity is not
				' called.
				If Me.IsDeserializing Then
					SetupSyncEmpresa(value)
				Else
					' Outside deserialization this setter never writes _empresa itself. The change
					' is handed to the company's UnsetRelatedEntity or SetRelatedEntity with this
					' entity under the name "UsuarioCamposClienteMaster". Setting Nothing when no
					' company is held does nothing.
					If value Is Nothing Then
						If Not Me._empresa Is Nothing Then
							Me._empresa.UnsetRelatedEntity(Me, "UsuarioCamposClienteMaster")
						End If
					Else
						' Re-assigning the current company makes no call.
						If Not Me._empresa Is value Then
							CType(value, IEntity).SetRelatedEntity(Me, "UsuarioCamposClienteMaster")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag for Empresa. When set to true, Empresa is always refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return Me._alwaysFetchEmpresa
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchEmpresa = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property Empresa already has been fetched. Setting this property to false when Empresa has been fetched will set Empresa to null as well.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return Me._alreadyFetchedEmpresa
			End Get
			Set(ByVal value As Boolean)
				' Turning the flag off drops the held company, so the next Empresa access fetches
				' it again.
				If Me._alreadyFetchedEmpresa AndAlso Not value Then
					DesetupSyncEmpresa(True, False)
				End If
				Me._alreadyFetchedEmpresa = value
			End Set
		End Property

		''' <summary>Gets / sets the flag for what to do if the related entity available through the property Empresa is not found in the database. When set to true, Empresa will return a new entity instance if the related entity is not found, otherwise null be returned.</summary>
		<Browsable(False)> _
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return Me._empresaReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				Me._empresaReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in.</summary>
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
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' The same value 33 is passed as the first number to each PrefetchPathElement
				' above.
				Return 33
			End Get
		End Property

	#Region "Property Descriptor Classes"
		''' <summary>Names of the related members of this entity.</summary>
		Public NotInheritable Class MemberNames
			Public Shared ReadOnly Empresa As String = "Empresa"
			Public Shared ReadOnly UsuarioCamposClienteMasterCliente As String = "UsuarioCamposClienteMasterCliente"
			Public Shared ReadOnly ClienteCollectionViaUsuarioCamposClienteMasterCliente As String = "ClienteCollectionViaUsuarioCamposClienteMasterCliente"

			''' <summary>
			''' Private so the class holds names only and is never created.
			''' </summary>
			Private Sub New

			End Sub

		end class
	#End Region

	End Class
End Namespace
