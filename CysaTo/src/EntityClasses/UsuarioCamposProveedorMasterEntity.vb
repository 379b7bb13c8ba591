Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports System.Data
Imports System.Data.SqlTypes

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'UsuarioCamposProveedorMaster'.<br/><br/>
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposProveedorMasterEntity
		Inherits CommonEntityBase
		
#Region "Class Member Declarations"
		''' <summary>
		''' These fields are created in InitClassMembers and replaced only by deserialization. Code
		''' reading them elsewhere relies on them not being Nothing.
		''' </summary>
		Private WithEvents _usuarioCamposProveedorMasterProveedor	As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection
		Private _alwaysFetchUsuarioCamposProveedorMasterProveedor	 As Boolean
		Private _alreadyFetchedUsuarioCamposProveedorMasterProveedor	 As Boolean
		Private WithEvents _proveedorCollectionViaUsuarioCamposProveedorMasterProveedor	As CysaTo.CollectionClasses.ProveedorCollection
		Private _alwaysFetchProveedorCollectionViaUsuarioCamposProveedorMasterProveedor	 As Boolean
		Private _alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor	 As Boolean
		Private WithEvents _empresa	As EmpresaEntity
		Private _alwaysFetchEmpresa    As Boolean
		Private _alreadyFetchedEmpresa As Boolean
		''' <summary>
		''' Set to True in InitClassMembers. Serialization carries it over to the receiving side.
		''' </summary>
		Private _empresaReturnsNewIfNotFound As Boolean
		
		''' <summary>
		''' Shared by all instances and filled once by the shared constructor. Changes made through
		''' CustomProperties or FieldsCustomProperties are seen by every instance.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Static CTor for setting up custom property hashtables.</summary>
		Shared Sub New()
			' Runs before any instance or shared member is used, so CustomProperties and
			' FieldsCustomProperties are never Nothing.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>
		''' Initializes the class with empty data, as if it is a new Entity.
		''' </summary>
		Public Sub New()
			' Creates an unsaved entity with no validator and no related data loaded.
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary>
		''' Initializes the class, using the passed in PrimaryKey value
		''' </summary>
		''' <param name="idusuarioCamposProveedorMaster">PK value for UsuarioCamposProveedorMaster which data should be fetched into this UsuarioCamposProveedorMaster object</param>
		Public Sub New(ByVal idusuarioCamposProveedorMaster As Integer)
			' No exception when the row is missing: the entity simply stays new.
			Me.InitClassFetch(idusuarioCamposProveedorMaster, Nothing, Nothing)
		End Sub

		''' <summary>
		''' Initializes the class, using the passed in PrimaryKey value
		''' </summary>
		''' <param name="idusuarioCamposProveedorMaster">PK value for UsuarioCamposProveedorMaster which data should be fetched into this UsuarioCamposProveedorMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal idusuarioCamposProveedorMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idusuarioCamposProveedorMaster, Nothing, prefetchPathToUse)
		End Sub
		
		''' <summary>
		''' Initializes the class, using the passed in PrimaryKey value
		''' </summary>
		''' <param name="idusuarioCamposProveedorMaster">PK value for UsuarioCamposProveedorMaster which data should be fetched into this UsuarioCamposProveedorMaster object</param>
		''' <param name="validator">The custom validator object for this UsuarioCamposProveedorMasterEntity</param>
		Public Sub New(ByVal idusuarioCamposProveedorMaster As Integer, ByVal validator As IValidator)
			Me.InitClassFetch(idusuarioCamposProveedorMaster, validator, Nothing)
		End Sub
		
		''' <summary>
		''' Private constructor, for snychronous loading or prefetching.
		''' </summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The streaming context.</param>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The keys read here must match those written in GetObjectData, name for name. A
			' renamed or missing key makes deserialization throw.
			MyBase.New(info, context)
			Me._usuarioCamposProveedorMasterProveedor = CType(info.GetValue("_usuarioCamposProveedorMasterProveedor", GetType(CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection)), CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection)
			Me._alwaysFetchUsuarioCamposProveedorMasterProveedor = info.GetBoolean("_alwaysFetchUsuarioCamposProveedorMasterProveedor")
			Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor = info.GetBoolean("_alreadyFetchedUsuarioCamposProveedorMasterProveedor")
			Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor = CType(info.GetValue("_proveedorCollectionViaUsuarioCamposProveedorMasterProveedor", GetType(CysaTo.CollectionClasses.ProveedorCollection)), CysaTo.CollectionClasses.ProveedorCollection)
			Me._alwaysFetchProveedorCollectionViaUsuarioCamposProveedorMasterProveedor = info.GetBoolean("_alwaysFetchProveedorCollectionViaUsuarioCamposProveedorMasterProveedor")
			Me._alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor = info.GetBoolean("_alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor")
			' This is Nothing when no company was loaded, or when the entity was marked for
			' deletion at serialization time.
			Me._empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			' The handler is attached only when a company came through, so that saves of the
			' deserialized company raise OnEntityAfterSave here.
			If (Not Me._empresa Is Nothing) Then
				AddHandler Me._empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			Me._alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			Me._alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")


			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
			
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		
#Region "Custom Entity code"

		 ' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityCode
		 ' __LLBLGENPRO_USER_CODE_REGION_END

#End Region

		''' <summary>
		''' Performs the desync setup when an FK field has been changed. The entity referenced by the FK field is de-synced with this entity, after which 
		''' is checked if the entity has to be deleted because it's an orphan now.
		''' </summary>
		''' <param name="fieldIndex">FieldIndex of the FK field which value has been changed into an entity pointing to another entity. This entity
		''' will be de-synced from this entity, which makes this entity it's parent.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' Only Idempresa is an FK handled here. All other fields fall through to the base
			' class.
			Select Case CType(fieldIndex, UsuarioCamposProveedorMasterFieldIndex)
				Case UsuarioCamposProveedorMasterFieldIndex.Idempresa
					' The FK was just changed by the caller, so the old company is unlinked with
					' resetFKFields False. Resetting here would overwrite the new Idempresa value.
					Me.DesetupSyncEmpresa(True, False)
					' Clearing the flag makes the next read of Empresa load the company that
					' matches the new FK instead of returning the old one.
					Me._alreadyFetchedEmpresa = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in. </summary>
		''' <returns>ORM profile specific inheritance info provider instance.</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance()
		End Function
		''' <summary>Post deserialization handler for any .NET member fields.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After XML reading, the fetched flags are inferred from content. An empty collection
			' counts as not fetched, so the first access lazy-loads it; a present company counts
			' as fetched.
			Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor = (Me._usuarioCamposProveedorMasterProveedor.Count > 0)
			Me._alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor = (Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor.Count > 0)
			Me._alreadyFetchedEmpresa = (Not Me._empresa Is Nothing)
		End Sub

		''' <summary> Gets all relations of this entity, as an array of IEntityRelation objects.</summary>
		''' <returns> an Array of IEntityRelation objects</returns>
		''' <remarks> Mainly used by the DataAccessAdapter when a delete of this entity is requested. </remarks>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return UsuarioCamposProveedorMasterEntity.GetRelationsForField(fieldName)
		End Function
		''' <summary> Gets all relations of this entity, as an array of IEntityRelation objects.</summary>
		''' <param name="fieldName">Name of the field which is being queried for related entities. If fieldname points to an FK in this entity, the entity targeted
		''' with the FK is returned. Otherwise, if fieldname points to a PK field in this entity, pk side related entities (entity collections) returned using 1:n relations
		''' are returned. If the entity doesn't have a relation for the field fieldname pointing to an other entity or entity collection, nothing is returned.</param>
		''' <returns> an Array of IEntityRelation objects</returns>
		''' <remarks> Mainly used by the DataAccessAdapter when a delete of this entity is requested. </remarks>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = New RelationCollection()
				' An unknown field name gives an empty RelationCollection, never Nothing.
				Select Case fieldName
					Case "Empresa"
						toReturn.Add(UsuarioCamposProveedorMasterEntity.Relations.EmpresaEntityUsingIdempresa)
						' __LLBLGENPRO_USER_CODE_REGION_START GetRelationsDEBUG1
						' __LLBLGENPRO_USER_CODE_REGION_END
					Case "UsuarioCamposProveedorMasterProveedor"
						toReturn.Add(UsuarioCamposProveedorMasterEntity.Relations.UsuarioCamposProveedorMasterProveedorEntityUsingIdusuarioCamposProveedorMaster)
						' __LLBLGENPRO_USER_CODE_REGION_START GetRelationsDEBUG2
						' __LLBLGENPRO_USER_CODE_REGION_END
					
					Case "ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor"
						' The m:n path joins this entity to the link entity and then to Proveedor.
						' The alias "UsuarioCamposProveedorMasterEntity__" must match the alias in
						' the filter of
						' GetMultiProveedorCollectionViaUsuarioCamposProveedorMasterProveedor.
						' "UsuarioCamposProveedorMasterProveedor_" must match the alias set in the
						' m:n prefetch path. Renaming one without the others makes the join and
						' the filter refer to different sources.
						toReturn.Add(UsuarioCamposProveedorMasterEntity.Relations.UsuarioCamposProveedorMasterProveedorEntityUsingIdusuarioCamposProveedorMaster, "UsuarioCamposProveedorMasterEntity__", "UsuarioCamposProveedorMasterProveedor_", JoinHint.None)
						' The second hop has no end alias, so Proveedor itself is referenced
						' unaliased.
						toReturn.Add(UsuarioCamposProveedorMasterProveedorEntity.Relations.ProveedorEntityUsingIdproveedor, "UsuarioCamposProveedorMasterProveedor_", String.Empty, JoinHint.None)
						' __LLBLGENPRO_USER_CODE_REGION_START GetRelationsDEBUG3
						' __LLBLGENPRO_USER_CODE_REGION_END
					Case Else
				End Select
			Return toReturn
		End Function

#If Not CF Then
		''' <summary>
		''' Returns the object data necessary for serialization. Used by ISerializable.GetObjectData().
		''' </summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectDataAddValues
 			' __LLBLGENPRO_USER_CODE_REGION_END
			Dim entityInterface As IEntity = Nothing
			Dim collectionInterface As IEntityCollection = Nothing
			entityInterface = Nothing
			collectionInterface = Nothing
			' A deleted entity is serialized without its related collections and company. Only the
			' flags are written, so the receiver gets an entity with empty related members.
			If (Not Me.MarkedForDeletion) Then
				collectionInterface = Me._usuarioCamposProveedorMasterProveedor
			End If
			' Every key written here has a matching read in the deserialization constructor. Add,
			' rename and remove them in both places together.
			info.AddValue("_usuarioCamposProveedorMasterProveedor", collectionInterface)
			info.AddValue("_alwaysFetchUsuarioCamposProveedorMasterProveedor", Me._alwaysFetchUsuarioCamposProveedorMasterProveedor)
			info.AddValue("_alreadyFetchedUsuarioCamposProveedorMasterProveedor", Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor)
			collectionInterface = Nothing
			If (Not Me.MarkedForDeletion) Then
				collectionInterface = Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor
			End If
			info.AddValue("_proveedorCollectionViaUsuarioCamposProveedorMasterProveedor", collectionInterface)
			info.AddValue("_alwaysFetchProveedorCollectionViaUsuarioCamposProveedorMasterProveedor", Me._alwaysFetchProveedorCollectionViaUsuarioCamposProveedorMasterProveedor)
			info.AddValue("_alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor", Me._alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor)
			entityInterface = Nothing
			If (Not Me.MarkedForDeletion) Then
				entityInterface = Me._empresa
			End If
			info.AddValue("_empresa", entityInterface)
			info.AddValue("_empresaReturnsNewIfNotFound", Me._empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", Me._alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", Me._alreadyFetchedEmpresa)
			
			' Base data is added after the member values. The deserialization constructor likewise
			' reads the base first through MyBase.New, then the members.
			MyBase.GetObjectData(info, Context)

			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectData
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
#End If
		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Empresa"
					' The flag is set before assigning Empresa because SetupSyncEmpresa passes
					' _alreadyFetchedEmpresa to PerformSetupSyncRelatedEntity, so a prefetched
					' company is linked as already fetched.
					Me._alreadyFetchedEmpresa = True
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "UsuarioCamposProveedorMasterProveedor"
					' Set the flag before reading the UsuarioCamposProveedorMasterProveedor
					' property. That property calls GetMulti with forceFetch False, so it sees the
					' collection as already fetched and adds the prefetched row without querying
					' the database. This holds unless AlwaysFetch is on. The flag is also set when
					' entity is Nothing, so an empty prefetch result counts as loaded.
					Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor = True
					If (Not entity Is Nothing) Then
						Me.UsuarioCamposProveedorMasterProveedor.Add(CType(entity, UsuarioCamposProveedorMasterProveedorEntity))
					End If
				Case "ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor"
					' Same ordering as the 1:n case: the flag must be True before the property
					' read, so prefetched suppliers are added without a lazy fetch of the whole
					' m:n set.
					Me._alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor = True
					If (Not entity Is Nothing) Then
						Me.ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor.Add(CType(entity, ProveedorEntity))
					End If
			End Select
		End Sub
		
		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="relatedEntity">Entity to set as a related entity</param>
		''' <param name="fieldName">Name of the field mapped onto the related entity's property the relation is mapped to.</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Empresa"
					' This is where _empresa is actually assigned outside deserialization. The
					' Empresa setter only hands this entity to the company's SetRelatedEntity and
					' never writes _empresa itself.
					Me.SetupSyncEmpresa(relatedEntity)
				Case "UsuarioCamposProveedorMasterProveedor"
					' Adds straight to the field rather than the property, so no lazy fetch is
					' triggered. The m:n supplier collection has no case here and is never filled
					' this way.
					Me._usuarioCamposProveedorMasterProveedor.Add(CType(relatedEntity, UsuarioCamposProveedorMasterProveedorEntity))
				Case Else
			End Select
		End Sub

		''' <summary>Unsets a related entity, which was set using the SetRelatedEntity method before.</summary>
		''' <param name="relatedEntity">Entity to unset</param>
		''' <param name="fieldName">Name of the field mapped onto the related entity's property the relation is mapped to.</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manyToOne side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Empresa"
					' resetFKFields True: unlinking clears Idempresa as well, unlike the FK-change
					' path, which keeps the new value.
					Me.DesetupSyncEmpresa(False, True)
				Case "UsuarioCamposProveedorMasterProveedor"
					' The base removal is given signalRelatedEntityManyToOne so it can tell the
					' removed entity's many-to-one side, when asked.
					MyBase.PerformRelatedEntityRemoval(Me._usuarioCamposProveedorMasterProveedor, relatedEntity, signalRelatedEntityManyToOne)
				Case Else
			End Select
		End Sub
		''' <summary> Gets a list of all entities related to this entity through a many-one relation where a dependency exists on this
		'''			  entity, that's to say: the referenced objects by this entity will be saved earlier than this entity.</summary>
		''' <returns>Generic list of IEntity implementations which this entity is depending on and has to be saved before this entity.</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			' Only a company that is loaded in memory is returned. An FK value without a loaded
			' company adds nothing.
			If (Not Me._empresa Is Nothing) Then
				toReturn.Add(Me._empresa)
			End If
			Return toReturn
		End Function

		''' <summary> Gets a list of all entities related to this entity through a one-one relation, or many-one relation where the
		'''			  dependency exists on the other entity, that's to say: the entities in the list returned depend on this entity.</summary>
		''' <returns>Generic list of IEntity implementations which depend on this entity and have to be saved after this entity.</returns> 
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a list of all entity collections required to be saved, which are related to this entity through a 1:n relation, or n:m
		'''			 relation.</summary>
		''' <returns>Generic list of IEntityCollection objects which have to be saved after this entity.</returns> 
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()
			' Only the 1:n collection is listed. The m:n supplier collection is left out of the
			' set saved after this entity.
			toReturn.Add(Me._usuarioCamposProveedorMasterProveedor)
			Return toReturn
		End Function


		''' <summary> Retrieves the entity using a persistence fetch. </summary>
		''' <param name="idusuarioCamposProveedorMaster">PK value for UsuarioCamposProveedorMaster which data should be fetched into this UsuarioCamposProveedorMaster object</param>
		Public Function FetchUsingPK(ByVal idusuarioCamposProveedorMaster As Integer) As Boolean
			Return Me.FetchUsingPK(idusuarioCamposProveedorMaster, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Retrieves the entity using a persistence fetch. </summary>
		''' <param name="idusuarioCamposProveedorMaster">PK value for UsuarioCamposProveedorMaster which data should be fetched into this UsuarioCamposProveedorMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Function FetchUsingPK(ByVal idusuarioCamposProveedorMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return Me.FetchUsingPK(idusuarioCamposProveedorMaster, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> Retrieves the entity using a persistence fetch. </summary>
		''' <param name="idusuarioCamposProveedorMaster">PK value for UsuarioCamposProveedorMaster which data should be fetched into this UsuarioCamposProveedorMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context to use for the fetch, which can be used for passing in override topLimit or excludedIncludeFields</param>
		Public Function FetchUsingPK(ByVal idusuarioCamposProveedorMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idusuarioCamposProveedorMaster, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary> Retrieves the entity using a persistence fetch. </summary>
		''' <param name="idusuarioCamposProveedorMaster">PK value for UsuarioCamposProveedorMaster which data should be fetched into this UsuarioCamposProveedorMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context to use for the fetch, which can be used for passing in override topLimit or excludedIncludeFields</param>
		''' <param name="excludedIncludedFields">The list of field index values to exclude or include for this fetch, which is used to limit the load of fields on the current entity.</param>
		Public Function FetchUsingPK(ByVal idusuarioCamposProveedorMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idusuarioCamposProveedorMaster, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary> Refetches this entity from the persistent storage. </summary>
		''' <returns>True if refetch was successful, otherwise false.</returns>
		Public Overrides Function Refetch() As Boolean
			' Uses the PK value currently in the fields. If that value was changed in memory, the
			' refetch loads that row instead.
			Return Fetch(Me.IdusuarioCamposProveedorMaster, Nothing, Nothing, Nothing)
		End Function
		
		''' <summary> Tests if the specified field of type UsuarioCamposProveedorMasterFieldIndex has a null value set. If the Entity is not fetched and therefor has no
		''' original value for the field, the result of this method reflects the IsNull state for the current field value.</summary>
		''' <param name="fieldIndex">field to test the original value for</param>
		''' <returns>true if no original value is present and the current field value is null, or if an original value is present and it's null, 
		''' false if the original value is not null or if there's no original value and the current field value is not null</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As UsuarioCamposProveedorMasterFieldIndex) As Boolean
			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function
		
		''' <summary> Tests if the specified field of type UsuarioCamposProveedorMasterFieldIndex has a null value set. </summary>
		''' <param name="fieldIndex">field to test the current value for</param>
		''' <returns>true if the field has the null value set, otherwise false</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As UsuarioCamposProveedorMasterFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		
		''' <summary> Retrieves all related entities having a relation to this entity, which have an FK set to the PK of this entity.</summary> 
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return (New UsuarioCamposProveedorMasterRelations()).GetAllRelations()
		End Function

		''' <summary> Retrieves all related entities of type 'UsuarioCamposProveedorMasterProveedorEntity' to this entity using a relation of type '1:n'. </summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities of this collection and will refetch
		''' the collection from the persistent storage.</param>
		''' <returns>Filled collection with the entities found in persistent storage. At least an empty collection.</returns>
		Public Function GetMultiUsuarioCamposProveedorMasterProveedor(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection
			Return GetMultiUsuarioCamposProveedorMasterProveedor(forceFetch, Me._usuarioCamposProveedorMasterProveedor.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves all related entities of type 'UsuarioCamposProveedorMasterProveedorEntity' to this entity using a relation of type '1:n'. </summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities of this collection and will refetch
		''' the collection from the persistent storage.</param>
		''' <returns>Filled collection with the entities found in persistent storage. At least an empty collection.</returns>
		Public Function GetMultiUsuarioCamposProveedorMasterProveedor(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection
			Return GetMultiUsuarioCamposProveedorMasterProveedor(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves all related entities of type 'UsuarioCamposProveedorMasterProveedorEntity' to this entity using a relation of type '1:n'. </summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities of this collection and will refetch
		''' the collection from the persistent storage.</param>
		''' <param name="Filter">Extra filter to limit the resultset</param>
		''' <returns>Filled collection with the entities found in persistent storage. At least an empty collection.</returns>
		Public Function GetMultiUsuarioCamposProveedorMasterProveedor(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection
			Return Me.GetMultiUsuarioCamposProveedorMasterProveedor(forceFetch, Me._usuarioCamposProveedorMasterProveedor.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves all related entities of type 'UsuarioCamposProveedorMasterProveedorEntity' to this entity using a relation of type '1:n'. </summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities of this collection and will refetch
		''' the collection from the persistent storage.</param>
		''' <param name="Filter">Extra filter to limit the resultset</param>
		''' <returns>Filled collection with the entities found in persistent storage. At least an empty collection.</returns>
		Public Overridable Function GetMultiUsuarioCamposProveedorMasterProveedor(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection
			' Fetching is skipped while serializing, deserializing or in design mode. This stops a
			' property read made by a serializer or designer from opening a database query. In
			' those cases the current contents are returned as they are.
			If ((Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor = False) Or forceFetch Or Me._alwaysFetchUsuarioCamposProveedorMasterProveedor) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' Enlisting the collection in this entity's transaction makes the fetch run on the
				' same connection and transaction as the entity.
				If (MyBase.ParticipatesInTransaction AndAlso Not Me._usuarioCamposProveedorMasterProveedor.ParticipatesInTransaction) Then
					MyBase.Transaction.Add(Me._usuarioCamposProveedorMasterProveedor)
				End If
				' __LLBLGENPRO_USER_CODE_REGION_START PreGetMultiUsuarioCamposProveedorMasterProveedor
				' __LLBLGENPRO_USER_CODE_REGION_END
				Me._usuarioCamposProveedorMasterProveedor.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					Me._usuarioCamposProveedorMasterProveedor.EntityFactoryToUse = entityFactoryToUse
				End If
				' Nothing in the first position plus Me in the second selects the rows whose FK
				' points at this entity. Filter, when given, narrows that set further; Nothing
				' means all linked rows.
				Me._usuarioCamposProveedorMasterProveedor.GetMultiManyToOne(Nothing, Me, Filter)
				' Reset right after the fetch so later GetMulti calls made directly on the
				' collection clear it as usual.
				Me._usuarioCamposProveedorMasterProveedor.SuppressClearInGetMulti=False
				' The flag is set even when no rows come back, so an empty result is not queried
				' again on each access. AlwaysFetch or forceFetch still refetch.
				Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor = True
				' __LLBLGENPRO_USER_CODE_REGION_START PostGetMultiUsuarioCamposProveedorMasterProveedor
				' __LLBLGENPRO_USER_CODE_REGION_END
			End If
			Return Me._usuarioCamposProveedorMasterProveedor
		End Function

	    ''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposProveedorMasterProveedor'. These settings will be taken into account
		''' when the property UsuarioCamposProveedorMasterProveedor is requested or GetMultiUsuarioCamposProveedorMasterProveedor is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this relation.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersUsuarioCamposProveedorMasterProveedor(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		    ' __LLBLGENPRO_USER_CODE_REGION_START SetColParamsUsuarioCamposProveedorMasterProveedor
			' __LLBLGENPRO_USER_CODE_REGION_END
            Me._usuarioCamposProveedorMasterProveedor.SortClauses=sortClauses
            ' Sort and limit are stored only. They take effect on the next fetch, and the
            ' collection is not refetched now.
            Me._usuarioCamposProveedorMasterProveedor.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
            ' __LLBLGENPRO_USER_CODE_REGION_START SetColParamsUsuarioCamposProveedorMasterProveedor_AddToCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		
		''' <summary> Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n'. 
		''' The returned collection is of the type ProveedorCollection.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities of this collection and will refetch
		''' the collection from the persistent storage.</param>
		''' <returns>Filled collection with the entities found in persistent storage. At least an empty collection.</returns>
		Public Function GetMultiProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ProveedorCollection
			Return GetMultiProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(forceFetch, _proveedorCollectionViaUsuarioCamposProveedorMasterProveedor.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n'. 
		''' The returned collection is of the type ProveedorCollection.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities of this collection and will refetch
		''' the collection from the persistent storage.</param>
		''' <param name="entityFactoryToUse">If set, this is the entity factory to use populating the collection to return.</param>
		''' <returns>Filled collection with the entities found in persistent storage. At least an empty collection.</returns>	 
		Public Overridable Function GetMultiProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ProveedorCollection
			If ((Me._alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor = False) Or forceFetch Or Me._alwaysFetchProveedorCollectionViaUsuarioCamposProveedorMasterProveedor) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If (MyBase.ParticipatesInTransaction AndAlso Not Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor.ParticipatesInTransaction) then
					MyBase.Transaction.Add(Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor)
				End If
				' __LLBLGENPRO_USER_CODE_REGION_START PreGetMultiProveedorCollectionViaUsuarioCamposProveedorMasterProveedor
				' __LLBLGENPRO_USER_CODE_REGION_END
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias here must equal the one given to the first relation for
				' "ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor" in
				' GetRelationsForField. The PK value is read at call time, so for an entity not
				' yet saved the filter uses whatever the PK field currently holds.
				filter.Add(New FieldCompareValuePredicate(UsuarioCamposProveedorMasterFields.IdusuarioCamposProveedorMaster, ComparisonOperator.Equal, Me.IdusuarioCamposProveedorMaster, "UsuarioCamposProveedorMasterEntity__"))
				Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor.EntityFactoryToUse = entityFactoryToUse
				End If
				' Runs the two-hop join from GetRelationsForField, filtered to this entity's PK.
				Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor.GetMulti(filter, GetRelationsForField("ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor"))
				Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor.SuppressClearInGetMulti=False
				Me._alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor = True
				' __LLBLGENPRO_USER_CODE_REGION_START PostGetMultiProveedorCollectionViaUsuarioCamposProveedorMasterProveedor
				' __LLBLGENPRO_USER_CODE_REGION_END
			End If
			Return Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor
		End Function

	    ''' <summary>Sets the collection parameters for the collection for 'ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor'. These settings will be taken into account
		''' when the property ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor is requested or GetMultiProveedorCollectionViaUsuarioCamposProveedorMasterProveedor is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this relation.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		    ' __LLBLGENPRO_USER_CODE_REGION_START SetColParamsProveedorCollectionViaUsuarioCamposProveedorMasterProveedor
			' __LLBLGENPRO_USER_CODE_REGION_END
            Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor.SortClauses=sortClauses
            Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
            ' __LLBLGENPRO_USER_CODE_REGION_START SetColParamsProveedorCollectionViaUsuarioCamposProveedorMasterProveedor_AddToCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		
		''' <summary> Retrieves a single related entity of type 'EmpresaEntity' using a relation of type 'n:1'.</summary>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(false)
		End Function

		''' <summary> Retrieves a single related entity of type 'EmpresaEntity' using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related EmpresaEntity and will refetch it from the persistent storage</param>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
			If ((Me._alreadyFetchedEmpresa = False) Or forceFetch Or Me._alwaysFetchEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' __LLBLGENPRO_USER_CODE_REGION_START PreGetSingleEmpresa
				' __LLBLGENPRO_USER_CODE_REGION_END
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(UsuarioCamposProveedorMasterEntity.Relations.EmpresaEntityUsingIdempresa)
				' A fresh entity is created on every attempt, even when lazy loading turns out to
				' be disallowed. Enlisting it first makes FetchUsingPK run inside this entity's
				' transaction.
				Dim newEntity As EmpresaEntity = New EmpresaEntity()
				If (MyBase.ParticipatesInTransaction) Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				' The company is looked up by the FK value Idempresa as it is now, including an
				' unsaved change.
				If performLazyLoading Then				
					fetchResult = newEntity.FetchUsingPK(Me.Idempresa)
				End If
				If fetchResult Then
					' With an active context, the context's instance for the same row replaces the
					' freshly fetched one. This keeps one in-memory object per company row inside
					' that context.
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), EmpresaEntity)
					End If	
					Me.Empresa = newEntity
				Else
					' EmpresaReturnsNewIfNotFound defaults to True, so a missing or unloadable
					' company gives a new, empty EmpresaEntity rather than Nothing.
					If Me._empresaReturnsNewIfNotFound Then
						' This is the same as performLazyLoading OrElse _empresa Is Nothing. When
						' lazy loading was skipped, a company that is already linked is kept and
						' only a missing one is replaced by the empty entity.
						If performLazyLoading OrElse (Not performLazyLoading AndAlso Me._empresa Is Nothing) Then
							Me.Empresa = newEntity
						End If
					Else
						' With the flag off, a failed fetch unlinks any current company.
						Me.Empresa = Nothing
					End If
				End If
				' A miss leaves the flag False, so the next read of Empresa tries the fetch again.
				' Only a successful fetch suppresses later queries.
				Me._alreadyFetchedEmpresa = fetchResult
				' The empty entity was enlisted before the fetch. It is removed again when nothing
				' was found, so the transaction does not keep an entity that was never loaded.
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
				' __LLBLGENPRO_USER_CODE_REGION_START PostGetSingleEmpresa
				' __LLBLGENPRO_USER_CODE_REGION_END
			End If
			Return Me._empresa
		End Function

		''' <summary>Adds the internal relation objects to the active Context. This method is called by the Add routine, prior to the save of this
		''' entity. </summary>
		Protected Overrides Sub AddInternalsToContext() 
			' __LLBLGENPRO_USER_CODE_REGION_START AddInternalToContext
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me._usuarioCamposProveedorMasterProveedor.ActiveContext = MyBase.ActiveContext
			Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor.ActiveContext = MyBase.ActiveContext
			' No company is linked, so there is nothing to attach to the context.
			If Not Me._empresa Is Nothing Then
				Me._empresa.ActiveContext = MyBase.ActiveContext
			End If
		End Sub

		''' <summary> Routine called when during a save action the entity was new and direct saves have to be performed.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			Dim toReturn As Boolean = False
			' __LLBLGENPRO_USER_CODE_REGION_START PreInsertCheck
			' __LLBLGENPRO_USER_CODE_REGION_END
			Dim dao As UsuarioCamposProveedorMasterDAO = CType(Me.CreateDAOInstance(), UsuarioCamposProveedorMasterDAO)
			' The result is the DAO's success flag. A False here is returned as is, not turned
			' into an exception.
			toReturn = dao.AddNew(MyBase.Fields, MyBase.Transaction)
			' __LLBLGENPRO_USER_CODE_REGION_START PostInsertCheck
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function

		''' <summary> Routine called when during a save action the entity was existing and a direct save of this entity has to be performed.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim toReturn As Boolean = False
			' __LLBLGENPRO_USER_CODE_REGION_START PreUpdateCheck
			' __LLBLGENPRO_USER_CODE_REGION_END
			Dim dao As UsuarioCamposProveedorMasterDAO = CType(Me.CreateDAOInstance(), UsuarioCamposProveedorMasterDAO)
			toReturn = dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
			'  __LLBLGENPRO_USER_CODE_REGION_START PostUpdateCheck
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function

		''' <summary> Routine called when during a save action the entity was existing and a direct save of this entity has to be performed, restricted by the filter specified.</summary>
		''' <param name="updateRestriction">The filter to apply to the update query</param>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim toReturn As Boolean = False
			' __LLBLGENPRO_USER_CODE_REGION_START PreUpdateCheck
			' __LLBLGENPRO_USER_CODE_REGION_END
			Dim dao As UsuarioCamposProveedorMasterDAO = CType(Me.CreateDAOInstance(), UsuarioCamposProveedorMasterDAO)
			' updateRestriction is passed through to narrow the update statement beyond the fields
			' themselves.
			toReturn = dao.UpdateExisting( MyBase.Fields, MyBase.Transaction, updateRestriction )
			'  __LLBLGENPRO_USER_CODE_REGION_START PostUpdateCheck
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function

		''' <summary> Initializes the class members</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
 
			' A new entity gets a fresh field set and IsNew True. Saving it therefore goes through
			' InsertEntity.
			Me.Fields = CreateFields()
			Me.IsNew=True
			Me.Validator = validatorToUse

			InitClassMembers()
			

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END
			
			OnInitialized()
		End Sub

		''' <summary> Creates a new instance of the EntityFields class and sets the ContainingEntityName property.</summary>
		''' <returns>Ready to use IEntityFields object</returns>
		Protected Overridable Function CreateFields() As IEntityFields 
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposProveedorMasterEntity)
		End Function
		
		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns>A new transaction object.</returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction 
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary> Creates a new CollectionFieldFactory object which is capable of producing default values for fields of this entity</summary>
		''' <returns></returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function
		
		''' <summary>Returns all related entity objects, fetched or unfetched, related to this entity. Including the entity Created by recursion will be traversed.
		''' </summary>
		''' <returns>A dictionary with per Related Entity Type (key) a list of related entities (value)</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			toReturn.Add("Empresa", Me._empresa)
			toReturn.Add("UsuarioCamposProveedorMasterProveedor", Me._usuarioCamposProveedorMasterProveedor)
			toReturn.Add("ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor", Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor)

			' __LLBLGENPRO_USER_CODE_REGION_START GetRelatedData
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function
		
		''' <summary> Initializes the class, loading the data with the PK values specified in the method. </summary>
		''' <param name="idusuarioCamposProveedorMaster">The idusuarioCamposProveedorMaster.</param>
		''' <param name="validator">The validator object for this UsuarioCamposProveedorMasterEntity</param>
		''' <param name="prefetchPathToUse">The prefetch path to use</param>
		Protected Overridable Sub InitClassFetch(ByVal idusuarioCamposProveedorMaster As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()

			Me.Validator = validator			
			Me.InitClassMembers()
			' Fields must exist before Fetch, which writes the PK into Fields(0).
			Me.Fields = CreateFields()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END
			
			Dim isFound as Boolean = Fetch(idusuarioCamposProveedorMaster, prefetchPathToUse, Nothing, Nothing)
			' Not finding the row leaves the entity new, with the requested PK still in its
			' fields. Example: New(5) with no row 5 gives IsNew True and
			' IdusuarioCamposProveedorMaster 5, so a later save goes through InsertEntity.
			Me.IsNew=  Not(isFound)

			OnInitialized()
		End Sub


		''' <summary> Initializes the class members</summary>
		Private Sub InitClassMembers()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			' __LLBLGENPRO_USER_CODE_REGION_END

			Me._usuarioCamposProveedorMasterProveedor = New CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection(New UsuarioCamposProveedorMasterProveedorEntityFactory())
			' Entities added to this collection are linked back through the name
			' "UsuarioCamposProveedorMaster". This is the same name passed to the company in the
			' Empresa setter.
			Me._usuarioCamposProveedorMasterProveedor.SetContainingEntityInfo(Me, "UsuarioCamposProveedorMaster")
			Me._alwaysFetchUsuarioCamposProveedorMasterProveedor = False
			Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor = False
			' Unlike the 1:n collection, the m:n supplier collection is given no containing-entity
			' info.
			Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor = New CysaTo.CollectionClasses.ProveedorCollection(New ProveedorEntityFactory())
			Me._alwaysFetchProveedorCollectionViaUsuarioCamposProveedorMasterProveedor = False
			Me._alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor = False
			Me._empresa = Nothing
			' The default True means the Empresa getter returns an empty company instead of
			' Nothing when none can be found.
			Me._empresaReturnsNewIfNotFound = True
			Me._alwaysFetchEmpresa = False
			Me._alreadyFetchedEmpresa = False

			' __LLBLGENPRO_USER_CODE_REGION_START AddEventHandlers
			' __LLBLGENPRO_USER_CODE_REGION_END
			PerformDependencyInjection()

			' Runs last, after all members exist and dependency injection is done.
			OnInitClassMembersComplete()
		End Sub		
		
	    ''' <summary>Initializes the hashtables for the entity type and entity field custom properties.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			' __LLBLGENPRO_USER_CODE_REGION_START CustomPropertyHashtables
			' __LLBLGENPRO_USER_CODE_REGION_END
			fieldHashtable = New Dictionary(Of String, String)()
			' There is one empty dictionary per field, keyed by property name. A field added to
			' this entity needs its own entry, or indexer lookups by its name throw
			' KeyNotFoundException.
			_fieldsCustomProperties.Add("IdusuarioCamposProveedorMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("SecuenciaUsuarioCamposProveedorMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreUsuarioCamposProveedorMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasUsuarioCamposProveedorMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsRequeridoUsuarioCamposProveedorMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsBorradoUsuarioCamposProveedorMaster", fieldHashtable)
		End Sub
		
	    ''' <summary>Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">Defines if the related entity has to be signalled or not</param>
		''' <param name="resetFKFields">Determines whether to reset the PK fields referenced by the related entity, which are the referencing FK fields in this entity. </param>
		Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' resetFKFields chooses whether Idempresa is cleared. It is False when the FK change
			' itself caused the unlink, and True when the relation is removed or replaced.
			Me.PerformDesetupSyncRelatedEntity(Me._empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", UsuarioCamposProveedorMasterEntity.Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "UsuarioCamposProveedorMaster", resetFKFields, New Integer() { CInt(UsuarioCamposProveedorMasterFieldIndex.Idempresa) } )
			' _empresa is dropped only after the unlink call, because that call needs the old
			' instance to detach from.
			Me._empresa = Nothing
		End Sub

		''' <summary>setups the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			' Assigning the instance already linked does nothing. This avoids detaching and
			' reattaching handlers and resetting the FK for a no-op.
			If Not Object.ReferenceEquals(Me._empresa, relatedEntity) Then			
				' The old company is fully unlinked, with FK reset, before the new one is
				' attached. This way handlers are never left on two companies at once.
				Me.DesetupSyncEmpresa(True, True)
				Me._empresa = CType(relatedEntity, EmpresaEntity)
				' The same OnEmpresaPropertyChanged handler is passed when unlinking, so attach
				' and detach always refer to the same method.
				Me.PerformSetupSyncRelatedEntity(Me._empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", UsuarioCamposProveedorMasterEntity.Relations.EmpresaEntityUsingIdempresa, True, Me._alreadyFetchedEmpresa, New String() {} )
			End If
		End Sub

		''' <summary>Handles property changed events of related entities and cascades the events to sibling entities of this entity</summary>
		Private Sub OnEmpresaPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			' No company property is cascaded to this entity. The handler exists so that attach
			' and detach have a target.
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub
		
		''' <summary> Fetches the fields of this entity from the persistent storage, or from a different source, depending on the implementation. </summary>
		''' <param name="idusuarioCamposProveedorMaster">PK value for UsuarioCamposProveedorMaster which data should be fetched into this UsuarioCamposProveedorMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for fetching the data</param>
		''' <param name="contextToUse">The context to use for the fetch, which can be used for passing in override topLimit or excludedIncludeFields</param>
		''' <param name="excludedIncludedFields">The list of field index values to exclude or include for this fetch, which is used to limit the load of fields on the current entity.</param>
		''' <returns>True if fetch was successful, false otherwise</returns>
		Private Function Fetch(ByVal idusuarioCamposProveedorMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean

			' __LLBLGENPRO_USER_CODE_REGION_START FetchUsingPKPreDao
			' __LLBLGENPRO_USER_CODE_REGION_END
			
			Dim toReturn As Boolean
			Try
				OnFetch()	
				Dim dao As IDao = Me.CreateDAOInstance()
				' The PK is written into the field set before the DAO fetch, because FetchExisting
				' reads the key from the entity's fields.
				Me.Fields(0).ForcedCurrentValueWrite(idusuarioCamposProveedorMaster)

				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A row that does not exist leaves the state not Fetched, so the result is False
				' rather than an exception. Errors from the DAO still propagate.
				toReturn=(Me.Fields.State=SD.LLBLGen.Pro.ORMSupportClasses.EntityState.Fetched)
			Finally
				' Runs whether or not the fetch threw, so OnFetch and OnFetchComplete always come
				' in pairs.
				OnFetchComplete()
			End Try

			' __LLBLGENPRO_USER_CODE_REGION_START FetchUsingPKPostDao
			' __LLBLGENPRO_USER_CODE_REGION_END
			
			Return toReturn
		End Function

		''' <summary> Creates a new instance of the DAO class for the entity type which is related to this instance.</summary>
		''' <returns></returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioCamposProveedorMasterDAO()
		End Function

		''' <summary> Creates a new instance of the EntityFactory class for the entity type which is related to this instance.</summary>
		''' <returns></returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New UsuarioCamposProveedorMasterEntityFactory()
		End Function


#Region "Class Property Declarations"

		''' <summary> The relations object holding all relations of this entity with other entity classes. </summary>
		Public Shared ReadOnly Property Relations() As UsuarioCamposProveedorMasterRelations
			Get
				' A new instance per call keeps callers that set aliases on a returned relation
				' from affecting one another, at the cost of an allocation on each access.
				Return New UsuarioCamposProveedorMasterRelations()
			End Get
		End Property

		''' <summary> The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties as Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary> Gets the prefetch element object for the 1:n related entity 'UsuarioCamposProveedorMasterProveedor'. This relation is recursive, and 
		''' related entities will traverse down recursively.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposProveedorMasterProveedor() As IPrefetchPathElement
			Get
				' Takes the single relation registered for
				' "UsuarioCamposProveedorMasterProveedor". If that list were ever empty, indexing
				' (0) would throw.
				Return new PrefetchPathElement(new CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection(), CType(UsuarioCamposProveedorMasterEntity.GetRelationsForField("UsuarioCamposProveedorMasterProveedor")(0), IEntityRelation),
					41, 42, 0, Nothing, Nothing, Nothing, "UsuarioCamposProveedorMasterProveedor", (SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany))
			End Get
		End Property

		''' <summary> Gets the prefetch element object for the m:n related entity collection ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaUsuarioCamposProveedorMasterProveedor() As IPrefetchPathElement
			Get
				Dim relationFromEntity As IEntityRelation = UsuarioCamposProveedorMasterEntity.Relations.UsuarioCamposProveedorMasterProveedorEntityUsingIdusuarioCamposProveedorMaster
				' SetAliases changes the relation object it is called on. Relations returns a
				' fresh UsuarioCamposProveedorMasterRelations on every call, so this aliasing
				' affects only this prefetch element and not relations obtained elsewhere.
				relationFromEntity.SetAliases(String.Empty, "UsuarioCamposProveedorMasterProveedor_")
				' The m:n element gets the full two-relation path, so suppliers are reached
				' through the link entity.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ProveedorCollection(), relationFromEntity,
					41, 31, 0, Nothing, Nothing, UsuarioCamposProveedorMasterEntity.GetRelationsForField("ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor"), "ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor", (SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany))
			End Get
		End Property

		''' <summary> Gets the prefetch element object for the n:1 related entity 'Empresa'.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				Return new PrefetchPathElement(new CysaTo.CollectionClasses.EmpresaCollection(), CType(UsuarioCamposProveedorMasterEntity.GetRelationsForField("Empresa")(0), IEntityRelation),
					41, 17, 0, Nothing, Nothing, Nothing, "Empresa", (SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne))
			End Get
		End Property

		''' <summary> Gets the name of the entity type this entity instance represents in the LLBLGen Pro project it was created in.</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "UsuarioCamposProveedorMasterEntity"
			End Get
		End Property
	
		''' <summary>Gets the custom properties hashtable of the parent EntityType instance.</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return UsuarioCamposProveedorMasterEntity.CustomProperties
			End Get
		End Property

		''' <summary> The custom properties for the type of this entity instance.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties as Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary> The custom properties for the type of this entity instance.</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType as Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return UsuarioCamposProveedorMasterEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary> Gets or sets the IdusuarioCamposProveedorMaster field. 
		''' <remarks>Mapped on database field: usuarioCamposProveedorMaster.idusuarioCamposProveedorMaster.</remarks></summary>
		Public Overridable Property IdusuarioCamposProveedorMaster() As Integer
			Get
				Return CType(GetValue(UsuarioCamposProveedorMasterFieldIndex.IdusuarioCamposProveedorMaster, True), System.Int32)
			End Get
			Set
				SetValue(UsuarioCamposProveedorMasterFieldIndex.IdusuarioCamposProveedorMaster, value, True)
			End Set
		End Property

		''' <summary> Gets or sets the Idempresa field. 
		''' <remarks>Mapped on database field: usuarioCamposProveedorMaster.idempresa.</remarks></summary>
		Public Overridable Property Idempresa() As Integer
			Get
				Return CType(GetValue(UsuarioCamposProveedorMasterFieldIndex.Idempresa, True), System.Int32)
			End Get
			Set
				SetValue(UsuarioCamposProveedorMasterFieldIndex.Idempresa, value, True)
			End Set
		End Property

		''' <summary> Gets or sets the SecuenciaUsuarioCamposProveedorMaster field. 
		''' <remarks>Mapped on database field: usuarioCamposProveedorMaster.secuenciaUsuarioCamposProveedorMaster.</remarks></summary>
		Public Overridable Property SecuenciaUsuarioCamposProveedorMaster() As Integer
			Get
				Return CType(GetValue(UsuarioCamposProveedorMasterFieldIndex.SecuenciaUsuarioCamposProveedorMaster, True), System.Int32)
			End Get
			Set
				SetValue(UsuarioCamposProveedorMasterFieldIndex.SecuenciaUsuarioCamposProveedorMaster, value, True)
			End Set
		End Property

		''' <summary> Gets or sets the NombreUsuarioCamposProveedorMaster field. 
		''' <remarks>Mapped on database field: usuarioCamposProveedorMaster.nombreUsuarioCamposProveedorMaster.</remarks></summary>
		Public Overridable Property NombreUsuarioCamposProveedorMaster() As String
			Get
				Return CType(GetValue(UsuarioCamposProveedorMasterFieldIndex.NombreUsuarioCamposProveedorMaster, True), System.String)
			End Get
			Set
				SetValue(UsuarioCamposProveedorMasterFieldIndex.NombreUsuarioCamposProveedorMaster, value, True)
			End Set
		End Property

		''' <summary> Gets or sets the NotasUsuarioCamposProveedorMaster field. 
		''' <remarks>Mapped on database field: usuarioCamposProveedorMaster.notasUsuarioCamposProveedorMaster.</remarks></summary>
		Public Overridable Property NotasUsuarioCamposProveedorMaster() As String
			Get
				Return CType(GetValue(UsuarioCamposProveedorMasterFieldIndex.NotasUsuarioCamposProveedorMaster, True), System.String)
			End Get
			Set
				SetValue(UsuarioCamposProveedorMasterFieldIndex.NotasUsuarioCamposProveedorMaster, value, True)
			End Set
		End Property

		''' <summary> Gets or sets the EsRequeridoUsuarioCamposProveedorMaster field. 
		''' <remarks>Mapped on database field: usuarioCamposProveedorMaster.esRequeridoUsuarioCamposProveedorMaster.</remarks></summary>
		Public Overridable Property EsRequeridoUsuarioCamposProveedorMaster() As Boolean
			Get
				Return CType(GetValue(UsuarioCamposProveedorMasterFieldIndex.EsRequeridoUsuarioCamposProveedorMaster, True), System.Boolean)
			End Get
			Set
				SetValue(UsuarioCamposProveedorMasterFieldIndex.EsRequeridoUsuarioCamposProveedorMaster, value, True)
			End Set
		End Property

		''' <summary> Gets or sets the EsBorradoUsuarioCamposProveedorMaster field. 
		''' <remarks>Mapped on database field: usuarioCamposProveedorMaster.esBorradoUsuarioCamposProveedorMaster.</remarks></summary>
		Public Overridable Property EsBorradoUsuarioCamposProveedorMaster() As Boolean
			Get
				Return CType(GetValue(UsuarioCamposProveedorMasterFieldIndex.EsBorradoUsuarioCamposProveedorMaster, True), System.Boolean)
			End Get
			Set
				SetValue(UsuarioCamposProveedorMasterFieldIndex.EsBorradoUsuarioCamposProveedorMaster, value, True)
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'UsuarioCamposProveedorMasterProveedorEntity' to this entity using a relation of type '1:n'</summary>
		Public Overridable ReadOnly Property UsuarioCamposProveedorMasterProveedor() As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection
			Get
				' Reading this property can run a database query. See
				' GetMultiUsuarioCamposProveedorMasterProveedor for when it does.
				Return GetMultiUsuarioCamposProveedorMasterProveedor(False)
			End Get
		End Property
		
		''' <summary> Property for the Lazy Loading functionality, which can be enabled or disabled per relation, meaning per field at runtime. When an entity is live, the code 
		''' in the member property will execute a fetch of the related entities of this entity when the relevant field has been marked for lazy loading and will fetch the related entity(ies) if they're not yet loaded.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposProveedorMasterProveedor() As Boolean
			Get
				Return Me._alwaysFetchUsuarioCamposProveedorMasterProveedor
			End Get
			Set
				Me._alwaysFetchUsuarioCamposProveedorMasterProveedor = value
			End Set
		End Property

		''' <summary> Property to determine if the related entity or entity collection has already been retrieved. It's used by the Lazy Loading functionality. 
		''' It is set to true when the related entity or entity collection has been retrieved.  When an entity is live, the code
		''' in the member property will set this property to false when the foreign key field(s) of this entity (which can be different then the PK fields) are set to another 
		''' value then the current value set. Directly reset this property to false to enforce a refetch of the collection next time the code in the member property is executed without
		''' the collection being refetched with the current values of the FK fields.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposProveedorMasterProveedor() As Boolean
			Get
				Return Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor
			End Get
			Set
				' Switching the flag from True to False clears the collection, so the next access
				' refetches from scratch. Setting True never fetches anything.
				if Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor AndAlso Not value AndAlso (Not Me._usuarioCamposProveedorMasterProveedor Is Nothing) Then
					Me._usuarioCamposProveedorMasterProveedor.Clear()
				end If
				' Setting True by hand makes later reads return the current contents without a
				' query.
				Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor = value
			End Set
		End Property
		
		''' <summary> Retrieves all related entities of type 'ProveedorEntity' to this entity using a m:n relation</summary>
		Public Overridable ReadOnly Property ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor() As CysaTo.CollectionClasses.ProveedorCollection
			Get
				Return GetMultiProveedorCollectionViaUsuarioCamposProveedorMasterProveedor(False)
			End Get
		End Property
		
		''' <summary> Property for the Lazy Loading functionality, which can be enabled or disabled per relation, meaning per field at runtime. When an entity is live, the code 
		''' in the member property will execute a fetch of the related entities of this entity when the relevant field has been marked for lazy loading and will fetch the related entity(ies) if they're not yet loaded.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchProveedorCollectionViaUsuarioCamposProveedorMasterProveedor() As Boolean
			Get
				Return Me._alwaysFetchProveedorCollectionViaUsuarioCamposProveedorMasterProveedor
			End Get
			Set
				Me._alwaysFetchProveedorCollectionViaUsuarioCamposProveedorMasterProveedor = value
			End Set
		End Property

		''' <summary> Property to determine if the related entity or entity collection has already been retrieved. It's used by the Lazy Loading functionality. 
		''' It is set to true when the related entity or entity collection has been retrieved.  When an entity is live, the code
		''' in the member property will set this property to false when the foreign key field(s) of this entity (which can be different then the PK fields) are set to another 
		''' value then the current value set. Directly reset this property to false to enforce a refetch of the collection next time the code in the member property is executed without
		''' the collection being refetched with the current values of the FK fields.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor() As Boolean
			Get
				Return Me._alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor
			End Get
			Set
				if Me._alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor AndAlso Not value AndAlso (Not Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor Is Nothing) Then
					Me._proveedorCollectionViaUsuarioCamposProveedorMasterProveedor.Clear()
				end If
				Me._alreadyFetchedProveedorCollectionViaUsuarioCamposProveedorMasterProveedor = value
			End Set
		End Property
		
		''' <summary> Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		<Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set
				' During deserialization the link is set up directly, without going through the
				' company's SetRelatedEntity.
				If Me.IsDeserializing Then
					Me.SetupSyncEmpresa(value)
				Else
					' Unlinking goes through the current company, which calls back into
					' UnsetRelatedEntity here.
					If value Is Nothing Then
					
						' Setting Nothing when no company is linked changes nothing, Idempresa
						' included.
						If Not Me._empresa Is Nothing Then
							Me._empresa.UnsetRelatedEntity(Me, "UsuarioCamposProveedorMaster")
						End If
					Else
						' Reassigning the linked instance is a no-op.
						If Not Object.ReferenceEquals(Me._empresa, value) Then
							CType(value, IEntity).SetRelatedEntity(Me, "UsuarioCamposProveedorMaster")
						End If
					End If
				End If
			End Set
		End Property
		
		''' <summary> Property for the Lazy Loading functionality, which can be enabled or disabled per relation, meaning per field at runtime. When an entity is live, the code 
		''' in the member property will execute a fetch of the related entities of this entity when the relevant field has been marked for lazy loading and will fetch the related entity(ies) if they're not yet loaded.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return Me._alwaysFetchEmpresa
			End Get
			Set
				Me._alwaysFetchEmpresa = value
			End Set
		End Property

		''' <summary> Property to determine if the related entity or entity collection has already been retrieved. It's used by the Lazy Loading functionality. 
		''' It is set to true when the related entity or entity collection has been retrieved.  When an entity is live, the code
		''' in the member property will set this property to false when the foreign key field(s) of this entity (which can be different then the PK fields) are set to another 
		''' value then the current value set. Directly reset this property to false to enforce a refetch of the collection next time the code in the member property is executed without
		''' the collection being refetched with the current values of the FK fields.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return Me._alreadyFetchedEmpresa
			End Get
			Set
				' Turning the flag off unlinks the company but keeps Idempresa, so the next read of
				' Empresa loads it again by Idempresa.
				If Me._alreadyFetchedEmpresa AndAlso Not value Then
					Me.DesetupSyncEmpresa(True, False)
				End If
				Me._alreadyFetchedEmpresa = value
			End Set
		End Property

		''' <summary> Property that can be used to let the Empresa return new empty entity objects when the related entity isn't return (is null). 
		''' Normally, when a related entity isn't found, Nothing will be returned. 
		''' When this is set to true, a new empty entity object is returned. Used for databinding scenario's.
		''' This property is ignored when the relation is an m:n or 1:n relation (that is, when the returned entity collection is used to refetch the collection.</summary>
		<Browsable(False)> _
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return Me._empresaReturnsNewIfNotFound
			End Get
			Set
				Me._empresaReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary> Gets the type of the hierarchy this entity is in. </summary>
		<XmlIgnore()> _
		<Browsable(false)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Returns true if the current entity is a subtype of other entities. If so, IsInHierarchyOfType will also return true.</summary>
		<XmlIgnore()> _
		<Browsable(false)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
		  End Get
		End Property

		''' <summary>Gets the Enum value which represents theEntity Type of the current entity instance in an inheritance hierarchy.</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' The same literal 41 is passed first to the three prefetch path elements. Change
				' them together.
				Return CType(41, Integer)
			End Get
		End Property

		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityProperties
		' __LLBLGENPRO_USER_CODE_REGION_END

#End Region

		''' <summary>Names of the related members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must match the names used in GetRelationsForField,
			''' SetRelatedEntityProperty, SetRelatedEntity, UnsetRelatedEntity and GetRelatedData.
			''' </summary>
			Public Shared ReadOnly Empresa As String = "Empresa"
			Public Shared ReadOnly UsuarioCamposProveedorMasterProveedor As String = "UsuarioCamposProveedorMasterProveedor"
			Public Shared ReadOnly ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor As String = "ProveedorCollectionViaUsuarioCamposProveedorMasterProveedor"

			''' <summary>
			''' A private constructor keeps this holder of name constants from being instantiated.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
