Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Data
Imports System.Xml.Serialization
Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'UsuarioCamposProveedorMasterProveedor'.<br/><br/>
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposProveedorMasterProveedorEntity
		Inherits CommonEntityBase
	
#Region "Class Member Declarations"
		Private WithEvents _proveedor As ProveedorEntity
		Private _alwaysFetchProveedor, _alreadyFetchedProveedor, _proveedorReturnsNewIfNotFound As Boolean
		Private WithEvents _usuarioCamposProveedorMaster As UsuarioCamposProveedorMasterEntity
		Private _alwaysFetchUsuarioCamposProveedorMaster, _alreadyFetchedUsuarioCamposProveedorMaster, _usuarioCamposProveedorMasterReturnsNewIfNotFound As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>
		''' Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.
		''' </summary>
		Shared Sub New()
			' Runs once per type, before any instance, so the shared custom property dictionaries
			' exist for every instance.
			SetupCustomPropertyHashtables()
		End Sub
        
		''' <summary>CTor</summary>
		Public Sub New()
			InitClassEmpty(Nothing)
		End Sub
		
		''' <summary>CTor</summary>
		''' <param name="idproveedor"></param><param name="idusuarioCamposProveedorMaster"></param>
		Public Sub New(ByVal idproveedor As Integer, ByVal idusuarioCamposProveedorMaster As Integer)
			' If no row matches the two keys, the instance is created as a new entity instead of
			' failing.
			InitClassFetch(idproveedor, idusuarioCamposProveedorMaster, Nothing, Nothing)
		End Sub


		''' <summary>CTor</summary>
		''' <param name="idproveedor"></param><param name="idusuarioCamposProveedorMaster"></param><param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		Public Sub New(ByVal idproveedor As Integer, ByVal idusuarioCamposProveedorMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			InitClassFetch(idproveedor, idusuarioCamposProveedorMaster, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idproveedor"></param><param name="idusuarioCamposProveedorMaster"></param><param name="validator">The custom validator object for this UsuarioCamposProveedorMasterProveedorEntity</param>
		Public Sub New(ByVal idproveedor As Integer, ByVal idusuarioCamposProveedorMaster As Integer, ByVal validator As IValidator)
			InitClassFetch(idproveedor, idusuarioCamposProveedorMaster, validator, Nothing)
		End Sub
				
		
		''' <summary>Private CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END

			_proveedor = CType(info.GetValue("_proveedor", GetType(ProveedorEntity)), ProveedorEntity)
			' The deserialized related entity gets this entity's AfterSave handler attached again,
			' so saves of that entity are observed once more.
			If Not _proveedor Is Nothing Then
				AddHandler _proveedor.AfterSave, AddressOf OnEntityAfterSave
			End If
			' These key strings must match the ones written in GetObjectData, or deserialization
			' fails.
			_proveedorReturnsNewIfNotFound = info.GetBoolean("_proveedorReturnsNewIfNotFound")
			_alwaysFetchProveedor = info.GetBoolean("_alwaysFetchProveedor")
			_alreadyFetchedProveedor = info.GetBoolean("_alreadyFetchedProveedor")

			_usuarioCamposProveedorMaster = CType(info.GetValue("_usuarioCamposProveedorMaster", GetType(UsuarioCamposProveedorMasterEntity)), UsuarioCamposProveedorMasterEntity)
			If Not _usuarioCamposProveedorMaster Is Nothing Then
				AddHandler _usuarioCamposProveedorMaster.AfterSave, AddressOf OnEntityAfterSave
			End If
			_usuarioCamposProveedorMasterReturnsNewIfNotFound = info.GetBoolean("_usuarioCamposProveedorMasterReturnsNewIfNotFound")
			_alwaysFetchUsuarioCamposProveedorMaster = info.GetBoolean("_alwaysFetchUsuarioCamposProveedorMaster")
			_alreadyFetchedUsuarioCamposProveedorMaster = info.GetBoolean("_alreadyFetchedUsuarioCamposProveedorMaster")

			' Runs only after all members have been restored from the info object.
			FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor_AdditionalInitialization
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		
#Region "Custom Event Functions"
		''' <summary>Applies the desync setup meant for processing a fk field change.</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' A changed foreign key makes the linked entity stale. It is unlinked with the related
			' side signalled, while the foreign key field itself is left alone, since it holds the
			' value just set. Clearing the fetched flag makes the next read load the entity for
			' the new key.
			Select Case CType(fieldIndex, UsuarioCamposProveedorMasterProveedorFieldIndex)
				Case UsuarioCamposProveedorMasterProveedorFieldIndex.Idproveedor
					Me.DesetupSyncProveedor(True, False)
					Me._alreadyFetchedProveedor = False
				Case UsuarioCamposProveedorMasterProveedorFieldIndex.IdusuarioCamposProveedorMaster
					Me.DesetupSyncUsuarioCamposProveedorMaster(True, False)
					Me._alreadyFetchedUsuarioCamposProveedorMaster = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		''' <returns>The project's inheritance info provider instance.</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Performs post-deserialization initialization steps like re-associating eventhandlers with related objects</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' __LLBLGENPRO_USER_CODE_REGION_START PostReadXmlFixups
			' __LLBLGENPRO_USER_CODE_REGION_END

			Me._alreadyFetchedProveedor = (Not Me._proveedor Is Nothing)
			Me._alreadyFetchedUsuarioCamposProveedorMaster = (Not Me._usuarioCamposProveedorMaster Is Nothing)
		End Sub

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is mapped on</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = New RelationCollection
			' An unknown field name gives an empty collection, not Nothing.
			Select Case fieldName
				Case "Proveedor"
					toReturn.Add(Relations.ProveedorEntityUsingIdproveedor)
				Case "UsuarioCamposProveedorMaster"
					toReturn.Add(Relations.UsuarioCamposProveedorMasterEntityUsingIdusuarioCamposProveedorMaster)
				Case Else
					' No relations
			End Select
			Return toReturn
		End Function
	
		''' <summary>Adds the ObjectData of the entities related to this entity to the collection passed, starting with 'info'. This method is normally
		''' never called by a developer: it is called by the framework when serialization is in progress (GetObjectData() is called).
		''' </summary>
		''' <param name="info">The info object to add the object data to.</param>
		''' <param name="context">The context.</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectInfoStart
			' __LLBLGENPRO_USER_CODE_REGION_END
			' Save related entities, if any, to the info object. Entities marked for deletion are not serialized as related entities.
			info.AddValue("_proveedor", CType(IIf(Me.MarkedForDeletion, Nothing, Me._proveedor), ProveedorEntity))

			' The keys must match the names read back in the deserialization constructor.
			info.AddValue("_proveedorReturnsNewIfNotFound", _proveedorReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchProveedor", _alwaysFetchProveedor)
			info.AddValue("_alreadyFetchedProveedor", _alreadyFetchedProveedor)

			info.AddValue("_usuarioCamposProveedorMaster", CType(IIf(Me.MarkedForDeletion, Nothing, Me._usuarioCamposProveedorMaster), UsuarioCamposProveedorMasterEntity))

			info.AddValue("_usuarioCamposProveedorMasterReturnsNewIfNotFound", _usuarioCamposProveedorMasterReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchUsuarioCamposProveedorMaster", _alwaysFetchUsuarioCamposProveedorMaster)
			info.AddValue("_alreadyFetchedUsuarioCamposProveedorMaster", _alreadyFetchedUsuarioCamposProveedorMaster)

			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectInfo
			' __LLBLGENPRO_USER_CODE_REGION_END
			MyBase.GetObjectData(info, context)
		End Sub
                        
		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Proveedor"
					' The flag is set before the assignment because the sync setup reached from
					' the setter receives _alreadyFetchedProveedor.
					Me._alreadyFetchedProveedor = True
					Me.Proveedor = CType(entity, ProveedorEntity)
				Case "UsuarioCamposProveedorMaster"
					Me._alreadyFetchedUsuarioCamposProveedorMaster = True
					Me.UsuarioCamposProveedorMaster = CType(entity, UsuarioCamposProveedorMasterEntity)
				Case Else
			End Select
		End Sub
        
		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="relatedEntity">Entity to set as an related entity</param>
		''' <param name="fieldName">Name of field which binds the entity to this entity (and vice versa)</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Proveedor"
					SetupSyncProveedor(relatedEntity)
				Case "UsuarioCamposProveedorMaster"
					SetupSyncUsuarioCamposProveedorMaster(relatedEntity)
				Case Else
			End Select
		End Sub

		''' <summary>Unsets the related entity property to the entity specified.</summary>
		''' <param name="relatedEntity">Entity to unset / remove </param>
		''' <param name="fieldName">Field name to use in unsetting. </param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Proveedor"
					' The related entity starts this call itself, so it is not signalled back. The
					' foreign key field pointing to it is reset.
					DesetupSyncProveedor(False, True)
				Case "UsuarioCamposProveedorMaster"
					DesetupSyncUsuarioCamposProveedorMaster(False, True)
				Case Else
			End Select
		End Sub
		
		''' <summary>Gets a List with all the entities this entity depends on. These entities have to be saved before this instance is saved.</summary>
		''' <returns></returns>
		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			' Both related entities supply this row's key fields, so each one that is linked must
			' be saved before this entity.
			If Not Me._proveedor Is Nothing Then
				toReturn.Add(Me._proveedor)
			End If
			If Not Me._usuarioCamposProveedorMaster Is Nothing Then
				toReturn.Add(Me._usuarioCamposProveedorMaster)
			End If
			Return toReturn
		End Function

		''' <summary>Gets a List with all the entities which depend on the current instance of this entity.</summary>
		''' <returns></returns>
		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			' No entity depends on this one, so the list is always empty.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a List with all the related entity collections which are stored in the member variables of this instance. (1:n related entities)</summary>
		''' <returns></returns>
		Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of IEntityCollection)
			' This entity has no 1:n relations, so there are no member collections.
			Dim toReturn As New List(Of IEntityCollection)()
			Return toReturn
		End Function

#End Region
	
		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idproveedor"></param><param name="idusuarioCamposProveedorMaster"></param>
		Public Function FetchUsingPK(ByVal idproveedor As Integer, ByVal idusuarioCamposProveedorMaster As Integer) As Boolean
			' Returns False when no row exists for the two keys.
			Return FetchUsingPK(idproveedor, idusuarioCamposProveedorMaster, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idproveedor"></param><param name="idusuarioCamposProveedorMaster"></param><param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		Public Function FetchUsingPK(ByVal idproveedor As Integer, ByVal idusuarioCamposProveedorMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idproveedor, idusuarioCamposProveedorMaster, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idproveedor"></param><param name="idusuarioCamposProveedorMaster"></param><param name="prefetchPathToUse">Prefetch path to use for this fetch</param><param name="contextToUse">Context to use for fetch.</param>
		Public Function FetchUsingPK(ByVal idproveedor As Integer, ByVal idusuarioCamposProveedorMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idproveedor, idusuarioCamposProveedorMaster, prefetchPathToUse, contextToUse, Nothing)
		End Function
		
		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idproveedor"></param><param name="idusuarioCamposProveedorMaster"></param><param name="prefetchPathToUse">Prefetch path to use for this fetch</param><param name="contextToUse">Context to use for fetch.</param><param name="excludedIncludedFields">The ExcludedIncludedFieldsList to use for this fetch.</param>
		Public Function FetchUsingPK(ByVal idproveedor As Integer, ByVal idusuarioCamposProveedorMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idproveedor, idusuarioCamposProveedorMaster, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary> Performs a refetch of itself from the persistent storage.</summary>
		Public Overrides Function Refetch() As Boolean
			' Uses the current key values. If the keys were changed after loading, this loads the
			' row for the new keys.
			Return Fetch(Idproveedor, IdusuarioCamposProveedorMaster, Nothing, Nothing, Nothing)
		End Function
			
		''' <summary>Tests the original field value of the field specified by fieldIndex for null. Use this method if you need to test if the field was natively NULL instead of having any value. 
		''' Not all RDBMS-es are the same in how they handle setting, reading &amp; testing for null.</summary>
		''' <param name="fieldIndex">Index number of field to test</param>
		''' <returns>True if original value was null, false otherwise</returns>
		Public Overloads Function TestOriginalFieldValueForNull(ByVal fieldIndex As UsuarioCamposProveedorMasterProveedorFieldIndex) As Boolean
			' Checks the value as originally read, not any later change.
			Return MyBase.Fields(CInt(fieldIndex)).IsNull
		End Function
		
		''' <summary>Tests the current field value of the field specified by fieldIndex for null. Use this method if you need to test if the field was natively NULL instead of having any value. 
		''' Not all RDBMS-es are the same in how they handle setting, reading &amp; testing for null.</summary>
		''' <param name="fieldIndex">Index number of field to test</param>
		''' <returns>True if current value was null, false otherwise</returns>
		Public Overloads Function TestCurrentFieldValueForNull(ByVal fieldIndex As UsuarioCamposProveedorMasterProveedorFieldIndex) As Boolean
			' Checks the current value, which may differ from the original value returned by
			' TestOriginalFieldValueForNull.
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets all relations of this entity.</summary>
		''' <returns>A list of all relations of this entity</returns> 
		Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of IEntityRelation)
			Return New UsuarioCamposProveedorMasterProveedorRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves the related entity of type 'ProveedorEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'ProveedorEntity' if succeeded or a NULL value otherwise</returns>
		Public Overridable Function GetSingleProveedor() As ProveedorEntity
			Return GetSingleProveedor(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ProveedorEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'ProveedorEntity' if succeeded or a NULL value otherwise</returns>
		Public Overridable Function GetSingleProveedor(ByVal forceFetch As Boolean) As ProveedorEntity
			' Lazy loading runs when the entity has not been fetched yet, when forceFetch is
			' passed, or when AlwaysFetchProveedor is set. It never runs while this entity is
			' being serialized, deserialized or used in a designer, so reading the property in
			' those states does not touch the database.
			If ((Not _alreadyFetchedProveedor) Or forceFetch Or _alwaysFetchProveedor) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.ProveedorEntityUsingIdproveedor)
				' The placeholder is enlisted so that the lookup runs in this entity's
				' transaction.
				Dim newEntity As ProveedorEntity = New ProveedorEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.Idproveedor)
				End If
				If fetchResult Then
					' With an active context, the instance the context already holds for this key
					' is used, so one row maps to one object within that context.
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), ProveedorEntity)
					End If
					Me.Proveedor = newEntity
				ElseIf (_proveedorReturnsNewIfNotFound) Then
					' When the lookup ran and found nothing, an empty new ProveedorEntity replaces
					' whatever was linked. When lazy loading was suppressed, the empty entity is
					' only put in place if nothing is linked yet, so an entity already set in
					' memory is kept.
					If (performLazyLoading OrElse (Not performLazyLoading AndAlso (_proveedor Is Nothing))) Then
						Me.Proveedor = newEntity
					End If
				Else
					Me.Proveedor = Nothing
				End If
				' Only a successful fetch marks the relation as fetched. A failed or skipped fetch
				' is therefore retried on the next read of Proveedor, even if an empty placeholder
				' was linked.
				_alreadyFetchedProveedor = fetchResult
				' The placeholder was enlisted before the fetch. It is taken out of the
				' transaction again when no row was loaded, so a commit does not try to save it.
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _proveedor
		End Function


		''' <summary>Retrieves the related entity of type 'UsuarioCamposProveedorMasterEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'UsuarioCamposProveedorMasterEntity' if succeeded or a NULL value otherwise</returns>
		Public Overridable Function GetSingleUsuarioCamposProveedorMaster() As UsuarioCamposProveedorMasterEntity
			Return GetSingleUsuarioCamposProveedorMaster(False)
		End Function

		''' <summary>Retrieves the related entity of type 'UsuarioCamposProveedorMasterEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'UsuarioCamposProveedorMasterEntity' if succeeded or a NULL value otherwise</returns>
		Public Overridable Function GetSingleUsuarioCamposProveedorMaster(ByVal forceFetch As Boolean) As UsuarioCamposProveedorMasterEntity
			If ((Not _alreadyFetchedUsuarioCamposProveedorMaster) Or forceFetch Or _alwaysFetchUsuarioCamposProveedorMaster) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.UsuarioCamposProveedorMasterEntityUsingIdusuarioCamposProveedorMaster)
				Dim newEntity As UsuarioCamposProveedorMasterEntity = New UsuarioCamposProveedorMasterEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.IdusuarioCamposProveedorMaster)
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), UsuarioCamposProveedorMasterEntity)
					End If
					Me.UsuarioCamposProveedorMaster = newEntity
				ElseIf (_usuarioCamposProveedorMasterReturnsNewIfNotFound) Then
					' Same rule as for Proveedor: an empty placeholder only overwrites the current
					' entity when the lookup actually ran, or when nothing is linked yet.
					If (performLazyLoading OrElse (Not performLazyLoading AndAlso (_usuarioCamposProveedorMaster Is Nothing))) Then
						Me.UsuarioCamposProveedorMaster = newEntity
					End If
				Else
					Me.UsuarioCamposProveedorMaster = Nothing
				End If
				' The relation counts as fetched only when the row was found, so a miss is retried
				' on the next access.
				_alreadyFetchedUsuarioCamposProveedorMaster = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _usuarioCamposProveedorMaster
		End Function


		''' <summary>Adds internal instances to the context. Is used when a save or fetch is called with a context active.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' This entity's active context is pushed down to linked entities, so they are saved
			' and fetched within the same context.
			If (Not _proveedor Is Nothing) Then
				' The context of the parent is leading, we will therefore set it as the context of the child
				_proveedor.ActiveContext = Me.ActiveContext
			End If
			If (Not _usuarioCamposProveedorMaster Is Nothing) Then
				' The context of the parent is leading, we will therefore set it as the context of the child
				_usuarioCamposProveedorMaster.ActiveContext = Me.ActiveContext
			End If
		End Sub

		''' <summary>Saves the data at the persistent storage.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As UsuarioCamposProveedorMasterProveedorDAO = CType(CreateDAOInstance(), UsuarioCamposProveedorMasterProveedorDAO)
			' The insert uses this entity's transaction when it participates in one.
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function
        
		''' <summary>Updates the data at the persistent storage.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As UsuarioCamposProveedorMasterProveedorDAO = CType(CreateDAOInstance(), UsuarioCamposProveedorMasterProveedorDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Updates the data at the persistent storage using the updateRestriction as a filter.</summary>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As UsuarioCamposProveedorMasterProveedorDAO = CType(CreateDAOInstance(), UsuarioCamposProveedorMasterProveedorDAO)
			' The update only applies when updateRestriction also matches the row.
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function
    

		''' <summary>Initializes a new instance of the <see cref="UsuarioCamposProveedorMasterProveedorEntity"/> class as an empty, new entity.</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			' A newly created empty entity is new, so saving it performs an insert.
			MyBase.Fields = CreateFields()
			MyBase.IsNew = True
			Validator = validatorToUse
            
			' Related entity members and flags are reset after Fields and Validator are assigned.
			InitClassMembers()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END
			OnInitialized()
		End Sub
		
		''' <summary>Creates the field collection for this entity. Assigns to the base Fields Property</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioCamposProveedorMasterProveedorEntity)
		End Function

		''' <summary>
		''' Transactions started from this entity use the project's own Transaction helper class.
		''' </summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function
        
		''' <summary>Creates the helper class which will provide default values.</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets a Dictionary instance holding the related entities of this entity, keyed by the name of the property exposing them.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			toReturn.Add("Proveedor", _proveedor)
			toReturn.Add("UsuarioCamposProveedorMaster", _usuarioCamposProveedorMaster)
			Return toReturn
		End Function

		''' <summary>Initializes a new instance of the <see cref="UsuarioCamposProveedorMasterProveedorEntity"/> class and fetches it using the values specified.</summary>
		Protected Overridable Sub InitClassFetch(ByVal idproveedor As Integer, ByVal idusuarioCamposProveedorMaster As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validator
			InitClassMembers()
			
			MyBase.Fields = CreateFields()
			' Fields must exist before this call, because Fetch writes the key values into
			' Fields(0) and Fields(1).
			Dim success As Boolean = Fetch(idproveedor, idusuarioCamposProveedorMaster, prefetchPathToUse, Nothing, Nothing)
			' If no row exists for the two keys, the instance stays new, so a later save inserts
			' it instead of updating.
			MyBase.IsNew = Not success

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END
			OnInitialized()
		End Sub


		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			' __LLBLGENPRO_USER_CODE_REGION_END

			_proveedor = Nothing
			' By default a missing Proveedor is returned as an empty new entity instead of
			' Nothing.
			_proveedorReturnsNewIfNotFound = True
			_alwaysFetchProveedor = False
			_alreadyFetchedProveedor = False
			_usuarioCamposProveedorMaster = Nothing
			' By default a missing UsuarioCamposProveedorMaster is returned as an empty new entity
			' instead of Nothing.
			_usuarioCamposProveedorMasterReturnsNewIfNotFound = True
			_alwaysFetchUsuarioCamposProveedorMaster = False
			_alreadyFetchedUsuarioCamposProveedorMaster = False


			PerformDependencyInjection()
            
			OnInitClassMembersComplete()
		End Sub

		''' <summary>Sets up the custom properties hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' One empty per-field dictionary is made for each of the three fields. The keys must
			' match the field property names.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idproveedor", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdusuarioCamposProveedorMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("ValorUsuarioCamposProveedorMasterProveedor", fieldHashtable)
		End Sub

		''' <summary>Removes the sync logic for member _proveedor</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncProveedor(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' Only the Idproveedor field is reset when resetFKFields is True.
			MyBase.PerformDesetupSyncRelatedEntity(_proveedor, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnProveedorPropertyChanged), "Proveedor", Relations.ProveedorEntityUsingIdproveedor, True, signalRelatedEntity, "UsuarioCamposProveedorMasterProveedor", resetFKFields, New Integer() {CInt(UsuarioCamposProveedorMasterProveedorFieldIndex.Idproveedor)})
			_proveedor = Nothing
		End Sub
        
		''' <summary>Sets up the sync logic for member _proveedor</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncProveedor(ByVal relatedEntity As IEntity)
			' Assigning the instance that is already linked does nothing. This avoids detaching
			' and reattaching the same entity.
			If Not _proveedor Is relatedEntity Then
				' The previous entity is unlinked first, with the related side signalled and the
				' foreign key reset. Only then is the new one attached.
				DesetupSyncProveedor(True, True)
				_proveedor = CType(relatedEntity, ProveedorEntity)
				' The current fetched flag is passed to the base sync setup, so callers that set
				' _alreadyFetchedProveedor must do so before this runs.
				MyBase.PerformSetupSyncRelatedEntity(_proveedor, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnProveedorPropertyChanged), "Proveedor", Relations.ProveedorEntityUsingIdproveedor, True, _alreadyFetchedProveedor, New String() {})
			End If
		End Sub
		
		''' <summary>Handles property changed events of the related entity.</summary>
		Private Sub OnProveedorPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
					' __LLBLGENPRO_USER_CODE_REGION_START OnProveedorPropertyChanged
					' __LLBLGENPRO_USER_CODE_REGION_END
			End Select
		End Sub

		''' <summary>Removes the sync logic for member _usuarioCamposProveedorMaster</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncUsuarioCamposProveedorMaster(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' Only the IdusuarioCamposProveedorMaster field is reset when resetFKFields is True.
			MyBase.PerformDesetupSyncRelatedEntity(_usuarioCamposProveedorMaster, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnUsuarioCamposProveedorMasterPropertyChanged), "UsuarioCamposProveedorMaster", Relations.UsuarioCamposProveedorMasterEntityUsingIdusuarioCamposProveedorMaster, True, signalRelatedEntity, "UsuarioCamposProveedorMasterProveedor", resetFKFields, New Integer() {CInt(UsuarioCamposProveedorMasterProveedorFieldIndex.IdusuarioCamposProveedorMaster)})
			_usuarioCamposProveedorMaster = Nothing
		End Sub
        
		''' <summary>Sets up the sync logic for member _usuarioCamposProveedorMaster</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncUsuarioCamposProveedorMaster(ByVal relatedEntity As IEntity)
			If Not _usuarioCamposProveedorMaster Is relatedEntity Then
				DesetupSyncUsuarioCamposProveedorMaster(True, True)
				_usuarioCamposProveedorMaster = CType(relatedEntity, UsuarioCamposProveedorMasterEntity)
				MyBase.PerformSetupSyncRelatedEntity(_usuarioCamposProveedorMaster, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnUsuarioCamposProveedorMasterPropertyChanged), "UsuarioCamposProveedorMaster", Relations.UsuarioCamposProveedorMasterEntityUsingIdusuarioCamposProveedorMaster, True, _alreadyFetchedUsuarioCamposProveedorMaster, New String() {})
			End If
		End Sub
		
		''' <summary>Handles property changed events of the related entity.</summary>
		Private Sub OnUsuarioCamposProveedorMasterPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
					' __LLBLGENPRO_USER_CODE_REGION_START OnUsuarioCamposProveedorMasterPropertyChanged
					' __LLBLGENPRO_USER_CODE_REGION_END
			End Select
		End Sub

		''' <summary> Fetches the contents of this entity from the persistent storage.</summary>
		''' <param name="idproveedor"></param><param name="idusuarioCamposProveedorMaster"></param><param name="prefetchPathToUse">Prefetch path to use for this fetch</param><param name="contextToUse">Context to use for fetch.</param><param name="excludedIncludedFields">The ExcludedIncludedFieldsList to use for this fetch.</param>
		Private Function Fetch(ByVal idproveedor As Integer, ByVal idusuarioCamposProveedorMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				
				Dim dao As IDao = CreateDAOInstance()

				' These lines assume field 0 is Idproveedor and field 1 is
				' IdusuarioCamposProveedorMaster. If the field order of the entity changes, the
				' wrong key columns are written before the DAO fetch.
				MyBase.Fields(0).ForcedCurrentValueWrite(idproveedor)
				MyBase.Fields(1).ForcedCurrentValueWrite(idusuarioCamposProveedorMaster)
				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A missing row is reported as False, not as an exception, because only the
				' Fetched state counts as success.
				Return (MyBase.Fields.State = EntityState.Fetched)
			Finally
				' Placed in Finally, so OnFetchComplete runs even when the DAO throws.
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Creates a new DAO instance so code can request it directly from this instance.</summary>
		''' <returns>the requested DAO instance</returns>
		Protected Overloads Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioCamposProveedorMasterProveedorDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		''' <returns>A new instance of the EntityFactory related to this entity</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New UsuarioCamposProveedorMasterProveedorEntityFactory()
		End Function

#Region "Class Property Declarations"

		''' <summary>Gets a new instance of the relations class of this entity, used to construct relation objects for queries.</summary>
		Public Shared ReadOnly Property Relations() As UsuarioCamposProveedorMasterProveedorRelations
			Get
				' Each access builds a new relations object, so calls do not share state.
				Return New UsuarioCamposProveedorMasterProveedorRelations()
			End Get
		End Property

		''' <summary>The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Creates a new PrefetchPath element which can be used to specify Proveedor for eager-loading</summary> 
		Public Shared ReadOnly Property PrefetchPathProveedor() As IPrefetchPathElement
			Get
				' Indexing with (0) relies on GetRelationsForField returning exactly one relation
				' for "Proveedor". If that case name changes, this access fails with an index
				' error.
				Return New PrefetchPathElement(New ProveedorCollection(), _
					CType(GetRelationsForField("Proveedor")(0), IEntityRelation), _
					CInt(CysaTo.EntityType.UsuarioCamposProveedorMasterProveedorEntity), CInt(CysaTo.EntityType.ProveedorEntity), 0, Nothing, Nothing, Nothing, "Proveedor", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPath element which can be used to specify UsuarioCamposProveedorMaster for eager-loading</summary> 
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposProveedorMaster() As IPrefetchPathElement
			Get
				' Relies on the "UsuarioCamposProveedorMaster" case in GetRelationsForField adding
				' exactly one relation.
				Return New PrefetchPathElement(New UsuarioCamposProveedorMasterCollection(), _
					CType(GetRelationsForField("UsuarioCamposProveedorMaster")(0), IEntityRelation), _
					CInt(CysaTo.EntityType.UsuarioCamposProveedorMasterProveedorEntity), CInt(CysaTo.EntityType.UsuarioCamposProveedorMasterEntity), 0, Nothing, Nothing, Nothing, "UsuarioCamposProveedorMaster", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property


		''' <summary>Gets the name of this entity.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "UsuarioCamposProveedorMasterProveedorEntity"
			End Get
		End Property
		
		''' <summary>The custom properties for this entity type.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return UsuarioCamposProveedorMasterProveedorEntity.CustomProperties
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
				Return UsuarioCamposProveedorMasterProveedorEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary>The Idproveedor property of the Entity UsuarioCamposProveedorMasterProveedor<br/><br/></summary>
		Public Overridable Property Idproveedor() As Integer
			Get
				Return CType(GetValue(CInt(UsuarioCamposProveedorMasterProveedorFieldIndex.Idproveedor), True), Integer)
			End Get
			Set(ByVal value As Integer)
				SetValue(CInt(UsuarioCamposProveedorMasterProveedorFieldIndex.Idproveedor), value, True)
			End Set
		End Property

		''' <summary>The IdusuarioCamposProveedorMaster property of the Entity UsuarioCamposProveedorMasterProveedor<br/><br/></summary>
		Public Overridable Property IdusuarioCamposProveedorMaster() As Integer
			Get
				Return CType(GetValue(CInt(UsuarioCamposProveedorMasterProveedorFieldIndex.IdusuarioCamposProveedorMaster), True), Integer)
			End Get
			Set(ByVal value As Integer)
				SetValue(CInt(UsuarioCamposProveedorMasterProveedorFieldIndex.IdusuarioCamposProveedorMaster), value, True)
			End Set
		End Property

		''' <summary>The ValorUsuarioCamposProveedorMasterProveedor property of the Entity UsuarioCamposProveedorMasterProveedor<br/><br/></summary>
		Public Overridable Property ValorUsuarioCamposProveedorMasterProveedor() As String
			Get
				Return CType(GetValue(CInt(UsuarioCamposProveedorMasterProveedorFieldIndex.ValorUsuarioCamposProveedorMasterProveedor), True), String)
			End Get
			Set(ByVal value As String)
				SetValue(CInt(UsuarioCamposProveedorMasterProveedorFieldIndex.ValorUsuarioCamposProveedorMasterProveedor), value, True)
			End Set
		End Property


		''' <summary>Gets / sets related entity of type 'ProveedorEntity'. If no related entity is set for this property, Nothing is returned. </summary>
		<Browsable(False)> _
		Public Overridable Property Proveedor() As ProveedorEntity
			Get
				Return GetSingleProveedor(False)
			End Get
			Set(ByVal value As ProveedorEntity)
				' During deserialization the link is set up directly on this side. Otherwise the
				' change is made through the related entity's SetRelatedEntity or
				' UnsetRelatedEntity with this entity's name for the relation.
				If MyBase.IsDeserializing Then
					SetupSyncProveedor(value)
				Else
					' Assigning Nothing when nothing is linked has no effect.
					If value Is Nothing Then
						If Not _proveedor Is Nothing Then
							_proveedor.UnsetRelatedEntity(Me, "UsuarioCamposProveedorMasterProveedor")
						End If
					Else
						If Not _proveedor Is value Then
							value.SetRelatedEntity(Me, "UsuarioCamposProveedorMasterProveedor")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag for Proveedor. </summary>
		<Browsable(False)> _
		Public Property AlwaysFetchProveedor() As Boolean
			Get
				Return _alwaysFetchProveedor
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchProveedor = value
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag which indicates whether the property was already fetched
		''' (either through eager loading or through lazy loading) </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedProveedor() As Boolean
			Get
				Return _alreadyFetchedProveedor
			End Get
			Set(ByVal value As Boolean)
				' Switching the flag from True to False drops the cached entity, so the next read
				' fetches again. Switching it to True keeps whatever is linked and stops further
				' lazy loads.
				If _alreadyFetchedProveedor AndAlso Not value Then
					DesetupSyncProveedor(True, False)
				End If
				_alreadyFetchedProveedor = value
			End Set
		End Property
		
		''' <summary>Gets / sets flag which indicates whether the property should return an new entity of Empty if it is not found. 
		''' By default this flag is set to true. If set to false, the property will return null instead of an empty entity. </summary>
		<Browsable(False)> _
		Public Property ProveedorReturnsNewIfNotFound() As Boolean
			Get
				Return _proveedorReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_proveedorReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'UsuarioCamposProveedorMasterEntity'. If no related entity is set for this property, Nothing is returned. </summary>
		<Browsable(False)> _
		Public Overridable Property UsuarioCamposProveedorMaster() As UsuarioCamposProveedorMasterEntity
			Get
				Return GetSingleUsuarioCamposProveedorMaster(False)
			End Get
			Set(ByVal value As UsuarioCamposProveedorMasterEntity)
				' During deserialization the link is set up directly. Otherwise the related
				' entity's SetRelatedEntity or UnsetRelatedEntity is called.
				If MyBase.IsDeserializing Then
					SetupSyncUsuarioCamposProveedorMaster(value)
				Else
					If value Is Nothing Then
						If Not _usuarioCamposProveedorMaster Is Nothing Then
							_usuarioCamposProveedorMaster.UnsetRelatedEntity(Me, "UsuarioCamposProveedorMasterProveedor")
						End If
					Else
						If Not _usuarioCamposProveedorMaster Is value Then
							value.SetRelatedEntity(Me, "UsuarioCamposProveedorMasterProveedor")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag for UsuarioCamposProveedorMaster. </summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposProveedorMaster() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposProveedorMaster
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchUsuarioCamposProveedorMaster = value
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag which indicates whether the property was already fetched
		''' (either through eager loading or through lazy loading) </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposProveedorMaster() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposProveedorMaster
			End Get
			Set(ByVal value As Boolean)
				' Turning the flag off discards the cached entity so that it is reloaded on the
				' next access.
				If _alreadyFetchedUsuarioCamposProveedorMaster AndAlso Not value Then
					DesetupSyncUsuarioCamposProveedorMaster(True, False)
				End If
				_alreadyFetchedUsuarioCamposProveedorMaster = value
			End Set
		End Property
		
		''' <summary>Gets / sets flag which indicates whether the property should return an new entity of Empty if it is not found. 
		''' By default this flag is set to true. If set to false, the property will return null instead of an empty entity. </summary>
		<Browsable(False)> _
		Public Property UsuarioCamposProveedorMasterReturnsNewIfNotFound() As Boolean
			Get
				Return _usuarioCamposProveedorMasterReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_usuarioCamposProveedorMasterReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in.</summary> 
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property
		
		''' <summary>Gets a value indicating whether this entity is a subtype.</summary> 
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
				Return CInt(CysaTo.EntityType.UsuarioCamposProveedorMasterProveedorEntity)
			End Get
		End Property

#End Region

		''' <summary>Member names of Entity UsuarioCamposProveedorMasterProveedor.</summary>
		Public NotInheritable Class MemberNames

			''' <summary>Member name Proveedor. </summary>
			Public Shared ReadOnly Proveedor As String = "Proveedor"
			''' <summary>Member name UsuarioCamposProveedorMaster. </summary>
			Public Shared ReadOnly UsuarioCamposProveedorMaster As String = "UsuarioCamposProveedorMaster"
			''' <summary>
			''' A private constructor keeps this holder of name constants from being instantiated.
			''' </summary>
			Private Sub New()
			End Sub
		End Class
	End Class
End Namespace
