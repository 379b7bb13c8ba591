Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'UsuarioCamposEmpresaMasterEmpresa'.<br/><br/>
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposEmpresaMasterEmpresaEntity
		Inherits CommonEntityBase
#Region "Class Member Declarations"
		Private WithEvents _empresa As EmpresaEntity
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		Private WithEvents _usuarioCamposEmpresaMaster As UsuarioCamposEmpresaMasterEntity
		Private _alwaysFetchUsuarioCamposEmpresaMaster, _alreadyFetchedUsuarioCamposEmpresaMaster, _usuarioCamposEmpresaMasterReturnsNewIfNotFound As Boolean

		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#End Region

		''' <summary>
		''' Static CTor for setting up custom property hashtables.
		''' </summary>
		Shared Sub New()
			' Runs once per type. The dictionaries are shared by all instances, and each field
			' name gets its own empty inner dictionary.
			SetupCustomPropertyHashtables()
		End Sub
		''' <summary>CTor</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idempresa"></param><param name="idusuarioCamposEmpresaMaster"></param>
		Public Sub New(ByVal idempresa As Integer, ByVal idusuarioCamposEmpresaMaster As Integer)
			Me.InitClassFetch(idempresa, idusuarioCamposEmpresaMaster, Nothing, Nothing)


		End Sub

		''' <summary>CTor</summary>
		''' <param name="idempresa"></param><param name="idusuarioCamposEmpresaMaster"></param><param name="prefetchPathToUse">Prefetch path to use for fetch</param>
		Public Sub New(ByVal idempresa As Integer, ByVal idusuarioCamposEmpresaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idempresa, idusuarioCamposEmpresaMaster, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idempresa"></param><param name="idusuarioCamposEmpresaMaster"></param><param name="validator">The custom validator object for this UsuarioCamposEmpresaMasterEmpresaEntity</param>
		Public Sub New(ByVal idempresa As Integer, ByVal idusuarioCamposEmpresaMaster As Integer, ByVal validator As IValidator)
			Me.InitClassFetch(idempresa, idusuarioCamposEmpresaMaster, validator, Nothing)
		End Sub
		''' <summary>Protected CTor for deserialization</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			' Event handlers are not serialized, so the AfterSave handler is reattached here to
			' any related entity that was restored.
			Me._empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			If (Not Me._empresa Is Nothing) Then
				AddHandler Me._empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			Me._alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			Me._alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")
			Me._usuarioCamposEmpresaMaster = CType(info.GetValue("_usuarioCamposEmpresaMaster", GetType(UsuarioCamposEmpresaMasterEntity)), UsuarioCamposEmpresaMasterEntity)
			If (Not Me._usuarioCamposEmpresaMaster Is Nothing) Then
				AddHandler Me._usuarioCamposEmpresaMaster.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._usuarioCamposEmpresaMasterReturnsNewIfNotFound = info.GetBoolean("_usuarioCamposEmpresaMasterReturnsNewIfNotFound")
			Me._alwaysFetchUsuarioCamposEmpresaMaster = info.GetBoolean("_alwaysFetchUsuarioCamposEmpresaMaster")
			Me._alreadyFetchedUsuarioCamposEmpresaMaster = info.GetBoolean("_alreadyFetchedUsuarioCamposEmpresaMaster")
			

			' Runs last, after every member and flag has been restored from the stream.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary>Performs the desync setup when a FK field has been changed. The entity referenced based on the FK field is unset.</summary>
		''' <param name="fieldIndex">The fieldIndex of the field which has been changed.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Select Case fieldIndex
				' Field index 0 is Idempresa. A changed key detaches the related company and
				' clears the fetched flag, so the next read loads the company for the new key. FK
				' fields are not reset, because the caller has just set them.
				Case 0
					DesetupSyncEmpresa(True, False)
					_alreadyFetchedEmpresa = False
				' Field index 1 is IdusuarioCamposEmpresaMaster, handled in the same way as index
				' 0.
				Case 1
					DesetupSyncUsuarioCamposEmpresaMaster(True, False)
					_alreadyFetchedUsuarioCamposEmpresaMaster = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function
		''' <summary>Post Constructor code, can be implemented in the partial class. </summary>
		''' <remarks>Is called after the data has been read in the entity via DataAccessAdapter / databinding.</remarks>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, a related entity that is present counts as fetched, so the first
			' read does not lazily replace it from the database. An absent one stays loadable.
			_alreadyFetchedEmpresa = (Not Me._empresa Is Nothing)
			_alreadyFetchedUsuarioCamposEmpresaMaster = (Not Me._usuarioCamposEmpresaMaster Is Nothing)
		End Sub

		''' <summary>Retrieves the related entities which are related based on the foreign key fields referenced by this entity. Not all entities are included, only the ones related through FK fields</summary>
		''' <returns>An array of strings with on every index a fieldname which is actually a field of this entity, and which represents an FK field</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return UsuarioCamposEmpresaMasterEmpresaEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Retrieves the related entities which are related based on the foreign key fields referenced by this entity. Not all entities are included, only the ones related through FK fields</summary>
		''' <returns>An array of strings with on every index a fieldname which is actually a field of this entity, and which represents an FK field</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' An unknown field name returns an empty collection rather than throwing.
			Dim toReturn As RelationCollection = New RelationCollection()
			Select Case fieldName
				Case "Empresa"
					toReturn.Add(Relations.EmpresaEntityUsingIdempresa)
				Case "UsuarioCamposEmpresaMaster"
					toReturn.Add(Relations.UsuarioCamposEmpresaMasterEntityUsingIdusuarioCamposEmpresaMaster)
				Case Else
			End Select
			Return toReturn
		End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized. Serializes members of this entity called '', associated by a many-to-one relation.</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim entityToSerialize As IEntity
			Dim collectionToSerialize As IEntityCollection = Nothing
			entityToSerialize = Nothing
			entityToSerialize = Nothing
			' An entity marked for deletion writes Nothing for its related entities, so they are
			' not carried along. The flags are still written, so the reader always finds every
			' key.
			If Not MarkedForDeletion Then
				entityToSerialize = Me._empresa
			End If
			' These key names must match exactly the ones read in the deserialization constructor.
			' GetValue and GetBoolean throw when a key is missing.
			info.AddValue("_empresa", entityToSerialize)
			info.AddValue("_empresaReturnsNewIfNotFound", Me._empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", Me._alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", Me._alreadyFetchedEmpresa)


			entityToSerialize = Nothing
			If Not MarkedForDeletion Then
				entityToSerialize = Me._usuarioCamposEmpresaMaster
			End If
			info.AddValue("_usuarioCamposEmpresaMaster", entityToSerialize)
			info.AddValue("_usuarioCamposEmpresaMasterReturnsNewIfNotFound", Me._usuarioCamposEmpresaMasterReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchUsuarioCamposEmpresaMaster", Me._alwaysFetchUsuarioCamposEmpresaMaster)
			info.AddValue("_alreadyFetchedUsuarioCamposEmpresaMaster", Me._alreadyFetchedUsuarioCamposEmpresaMaster)


			' The base data is added after this entity's own keys. The deserialization constructor
			' reads the base part first through MyBase.New.
			MyBase.GetObjectData(info, context)
		End Sub
		''' <summary>Sets the related entity property to the entity specified. Used by prefetch path logic</summary>
		''' <param name="propertyName">Name of the property which will get the related entity assigned</param>
		''' <param name="entity">Entity to assign</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Empresa"
					' The flag is set before the property assignment, because SetupSyncEmpresa
					' passes _alreadyFetchedEmpresa into PerformSetupSyncRelatedEntity. The
					' prefetched entity must already count as fetched when that call runs.
					Me._alreadyFetchedEmpresa = True
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "UsuarioCamposEmpresaMaster"
					' Set before the assignment for the same reason as Empresa:
					' SetupSyncUsuarioCamposEmpresaMaster passes this flag on to
					' PerformSetupSyncRelatedEntity.
					Me._alreadyFetchedUsuarioCamposEmpresaMaster = True
					Me.UsuarioCamposEmpresaMaster = CType(entity, UsuarioCamposEmpresaMasterEntity)
				Case Else
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified. Used by FK set logic</summary>
		''' <param name="relatedEntity">Entity to set as an related entity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Empresa"
					SetupSyncEmpresa(relatedEntity)
				Case "UsuarioCamposEmpresaMaster"
					SetupSyncUsuarioCamposEmpresaMaster(relatedEntity)
				Case Else
			End Select
		End Sub


		''' <summary>Unsets the related entity property to the entity specified.</summary>
		''' <param name="relatedEntity">Entity to unset</param>
		''' <param name="signalRelatedEntityManyToOne">Determines what action to perform if the entity has a related entity holding a reference to this entity. All related entities with a reference to this entity will be unset (removed or set to Nothing).</param>
		''' <param name="fieldName">Fieldname of field in related entity to unset.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Empresa"
					' This call comes from the related side. The related entity is not signalled
					' back, but the FK field is reset, so the key and the reference stay
					' consistent.
					DesetupSyncEmpresa(False, True)
				Case "UsuarioCamposEmpresaMaster"
					DesetupSyncUsuarioCamposEmpresaMaster(False, True)
				Case Else
			End Select
		End Sub

		''' <summary>Gets a List with all entities which this entity depends on due to existing ref. constraints, or 2-WAY ref constraints. The entities in the list will have to be saved first before this entity can be saved.</summary>
		''' <returns>List with entities which this entity depends on and which have to be made persistent before this entity can be made persistent</returns>
		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			' Both FK targets are listed when set, and null members are skipped.
			If Not Me._empresa Is Nothing Then
				toReturn.Add(Me._empresa)
			End If
			If Not Me._usuarioCamposEmpresaMaster Is Nothing Then
				toReturn.Add(Me._usuarioCamposEmpresaMaster)
			End If
			Return toReturn
		End Function

		''' <summary>Gets a List with all entities which are depending on this entity due to existing ref. constraints, or 2-WAY ref constraints. The entities in the list will have to be made persistent after this entity is made persistent.</summary>
		''' <returns>List with entities which depend on this entity and which have to be made persistent after this entity is made persistent</returns>
		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			' GetDependentRelatedEntities always returns an empty list.
			Return toReturn
		End Function

		''' <summary>Gets a List with all member entity Collections. Only the Collection field references will be returned, not the collection field values.</summary>
		''' <returns>List with entity collections which are member of this entity.</returns>
		Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of IEntityCollection)
			Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()
			Return toReturn
		End Function


		''' <summary>Fetches a single instance of 'UsuarioCamposEmpresaMasterEmpresaEntity' using the primary key value(s) specified. An attempt will be made to find the instance in the database with the values specified</summary>
		''' <param name="idempresa"></param>
		''' <param name="idusuarioCamposEmpresaMaster"></param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idempresa As Integer, ByVal idusuarioCamposEmpresaMaster As Integer) As Boolean
			Return Me.FetchUsingPK(idempresa, idusuarioCamposEmpresaMaster, Nothing, Nothing, Nothing)
		End Function
				
		''' <summary>Fetches a single instance of 'UsuarioCamposEmpresaMasterEmpresaEntity' using the primary key value(s) specified. An attempt will be made to find the instance in the database with the values specified</summary>
		''' <param name="idempresa"></param>
		''' <param name="idusuarioCamposEmpresaMaster"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use for fetch</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idempresa As Integer, ByVal idusuarioCamposEmpresaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return Me.FetchUsingPK(idempresa, idusuarioCamposEmpresaMaster, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches a single instance of 'UsuarioCamposEmpresaMasterEmpresaEntity' using the primary key value(s) specified. An attempt will be made to find the instance in the database with the values specified</summary>
		''' <param name="idempresa"></param>
		''' <param name="idusuarioCamposEmpresaMaster"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use for fetch</param>
		''' <param name="contextToUse">Context to use for fetch</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idempresa As Integer, ByVal idusuarioCamposEmpresaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Me.Fetch(idempresa, idusuarioCamposEmpresaMaster, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches a single instance of 'UsuarioCamposEmpresaMasterEmpresaEntity' using the primary key value(s) specified. An attempt will be made to find the instance in the database with the values specified</summary>
		''' <param name="idempresa"></param> 
		''' <param name="idusuarioCamposEmpresaMaster"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use for fetch</param>
		''' <param name="contextToUse">Context to use for fetch</param>
		''' <param name="excludedIncludedFields">Included/excluded fields</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idempresa As Integer, ByVal idusuarioCamposEmpresaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Me.Fetch(idempresa, idusuarioCamposEmpresaMaster, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function


		''' <summary>Refetches this entity using the persistent storage and the current primary key field values.</summary>
		''' <returns>True if Refetch succeeded, false otherwise. If the refetch doesn't result in an actual refetch from the persistent storage, it returns true as well.</returns>
		Public Overrides Function Refetch() As Boolean
			' Uses the current key property values. If the keys were changed since the last fetch,
			' the refetch loads a different row.
			Return Me.Fetch(Me.Idempresa, Me.IdusuarioCamposEmpresaMaster, Nothing, Nothing, Nothing)
		End Function


		''' <summary>Tests the original field value for Nothing/null. It returns true if the original field value is null.</summary>
		''' <param name="fieldIndex">Index of the field to test</param>
		''' <returns></returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As UsuarioCamposEmpresaMasterEmpresaFieldIndex) As Boolean
			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Tests the current field value for Nothing/null. It returns true if the current field value is null.</summary>
		''' <param name="fieldIndex">Index of the field to test</param>
		''' <returns></returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As UsuarioCamposEmpresaMasterEmpresaFieldIndex) As Boolean
			Return Me.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function
		''' <summary>Gets all relations of this entity.</summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return (New UsuarioCamposEmpresaMasterEmpresaRelations().GetAllRelations())
		End Function

	
		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type '1:1'</summary>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity instance, or Nothing if the related entity is not specified and can't be autocreated.</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type '1:1'</summary>
		''' <param name="forceFetch">When set to true, the related entity is always refetched from the persistent storage</param>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity instance, or Nothing if the related entity is not specified and can't be autocreated.</returns>
		Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
			' A read during serialization, deserialization or design mode never touches the
			' database and just returns the current member. Otherwise a load runs when nothing has
			' been fetched yet, when the caller forces it, or when AlwaysFetchEmpresa is set.
			If (Not _alreadyFetchedEmpresa Or forceFetch Or _alwaysFetchEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' When this returns False, no database call is made, and the outcome depends only
				' on ReturnsNewIfNotFound and the current member.
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(Relations.EmpresaEntityUsingIdempresa)
				Dim newEntity As EmpresaEntity = New EmpresaEntity()
				' The placeholder joins this entity's transaction, so its fetch runs on the same
				' transaction.
				If (Me.ParticipatesInTransaction) Then
					Me.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If (performLazyLoading) Then
					' The lookup uses the current Idempresa value. After the key is changed, the
					' next load returns the company for the new key.
					fetchResult = newEntity.FetchUsingPK(Me.Idempresa)
				End If
				If (fetchResult) Then
					' With an active context, the fetched copy is exchanged for the instance the
					' context returns for it, so this entity points at the context's instance.
					If (Not Me.ActiveContext Is Nothing) Then
						newEntity = CType(Me.ActiveContext.Get(newEntity), EmpresaEntity)
					End If
					Me.Empresa = newEntity
				Else
					If (_empresaReturnsNewIfNotFound) Then
						' When no row was found and ReturnsNewIfNotFound is set, the empty entity
						' replaces the current member only if a lazy load was actually tried, or
						' if nothing is held yet. With lazy loading off, an entity already
						' assigned in memory is therefore kept instead of being overwritten by a
						' blank one.
						If ( performLazyLoading OrElse ((Not performLazyLoading) AndAlso (_empresa Is Nothing)) ) Then
							Me.Empresa = newEntity
						End If
					Else
						Me.Empresa = Nothing

					End If
				End If
				' The flag takes the fetch result, not True. After a miss, the member may hold a
				' blank placeholder, yet the next read tries the database again.
				_alreadyFetchedEmpresa = fetchResult
				' The placeholder was enlisted in the transaction before the fetch. When nothing
				' was fetched it is taken out again, so it does not stay in the transaction's
				' entity list.
				If (Me.ParticipatesInTransaction AndAlso Not fetchResult) Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return _empresa
		End Function


		''' <summary>Retrieves the related entity of type 'UsuarioCamposEmpresaMasterEntity', using a relation of type '1:1'</summary>
		''' <returns>A fetched entity of type 'UsuarioCamposEmpresaMasterEntity' which is related to this entity instance, or Nothing if the related entity is not specified and can't be autocreated.</returns>
		Public Overridable Function GetSingleUsuarioCamposEmpresaMaster() As UsuarioCamposEmpresaMasterEntity
			Return GetSingleUsuarioCamposEmpresaMaster(False)
		End Function

		''' <summary>Retrieves the related entity of type 'UsuarioCamposEmpresaMasterEntity', using a relation of type '1:1'</summary>
		''' <param name="forceFetch">When set to true, the related entity is always refetched from the persistent storage</param>
		''' <returns>A fetched entity of type 'UsuarioCamposEmpresaMasterEntity' which is related to this entity instance, or Nothing if the related entity is not specified and can't be autocreated.</returns>
		Public Overridable Function GetSingleUsuarioCamposEmpresaMaster(ByVal forceFetch As Boolean) As UsuarioCamposEmpresaMasterEntity
			If (Not _alreadyFetchedUsuarioCamposEmpresaMaster Or forceFetch Or _alwaysFetchUsuarioCamposEmpresaMaster) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(Relations.UsuarioCamposEmpresaMasterEntityUsingIdusuarioCamposEmpresaMaster)
				Dim newEntity As UsuarioCamposEmpresaMasterEntity = New UsuarioCamposEmpresaMasterEntity()
				If (Me.ParticipatesInTransaction) Then
					Me.Transaction.Add(newEntity)
				End If
				Dim fetchResult As Boolean = False
				If (performLazyLoading) Then
					fetchResult = newEntity.FetchUsingPK(Me.IdusuarioCamposEmpresaMaster)
				End If
				If (fetchResult) Then
					If (Not Me.ActiveContext Is Nothing) Then
						newEntity = CType(Me.ActiveContext.Get(newEntity), UsuarioCamposEmpresaMasterEntity)
					End If
					Me.UsuarioCamposEmpresaMaster = newEntity
				Else
					If (_usuarioCamposEmpresaMasterReturnsNewIfNotFound) Then
						' Same rule as for Empresa: without a lazy load, a blank entity only fills
						' an empty member and never overwrites one already assigned.
						If ( performLazyLoading OrElse ((Not performLazyLoading) AndAlso (_usuarioCamposEmpresaMaster Is Nothing)) ) Then
							Me.UsuarioCamposEmpresaMaster = newEntity
						End If
					Else
						Me.UsuarioCamposEmpresaMaster = Nothing

					End If
				End If
				' The flag takes the fetch result, so a miss leaves it False and the next read
				' goes back to the database.
				_alreadyFetchedUsuarioCamposEmpresaMaster = fetchResult
				If (Me.ParticipatesInTransaction AndAlso Not fetchResult) Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return _usuarioCamposEmpresaMaster
		End Function


		''' <summary>
		''' Gives both loaded related entities this entity's context; members that are not loaded
		''' are skipped.
		''' </summary>
		Protected Overrides Sub AddInternalsToContext()
			If (Not Me._empresa Is Nothing) Then
				Me._empresa.ActiveContext = MyBase.ActiveContext
			End If
			If (Not Me._usuarioCamposEmpresaMaster Is Nothing) Then
				Me._usuarioCamposEmpresaMaster.ActiveContext = MyBase.ActiveContext
			End If
		End Sub
				
		''' <summary>Saves the UsuarioCamposEmpresaMasterEmpresaEntity to the database.</summary>
		''' <returns>True if insert succeeded, false otherwise.</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim toReturn As Boolean = True
			Dim dao As UsuarioCamposEmpresaMasterEmpresaDAO = CType(Me.CreateDAOInstance(), UsuarioCamposEmpresaMasterEmpresaDAO)
			' The insert uses this entity's transaction, which may be Nothing when it takes part
			' in no transaction.
			toReturn = dao.AddNew(Me.Fields, Me.Transaction)
			Return toReturn
		End Function

		''' <summary>Updates the UsuarioCamposEmpresaMasterEmpresaEntity to the database.</summary>
		''' <returns>True if update succeeded, false otherwise.</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim toReturn As Boolean = True
			Dim dao As UsuarioCamposEmpresaMasterEmpresaDAO = CType(Me.CreateDAOInstance(), UsuarioCamposEmpresaMasterEmpresaDAO)
			toReturn = dao.UpdateExisting(Me.Fields, Me.Transaction)
			Return toReturn
		End Function
		
		''' <summary>Updates the UsuarioCamposEmpresaMasterEmpresaEntity to the database.</summary>
		''' <param name="updateRestriction">Predicate expression which will be used to create a filter for the WHERE clause.</param>
		''' <returns>True if update succeeded, false otherwise.</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim toReturn As Boolean = True
			Dim dao As UsuarioCamposEmpresaMasterEmpresaDAO = CType(Me.CreateDAOInstance(), UsuarioCamposEmpresaMasterEmpresaDAO)
			' The predicate is added to the WHERE clause, so when it does not match, the update
			' affects no row.
			toReturn = dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
			Return toReturn
		End Function


		''' <summary>Initializes this instance with default values.</summary>
		''' <param name="validatorToUse">Validator instance to add to this entity, can be null (Nothing)</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)

			Me.OnInitializing()
			' Here Fields is created before InitClassMembers, whereas InitClassFetch creates it
			' afterwards. Both orders leave IsNew set before OnInitialized runs.
			Me.Fields = CreateFields()
			Me.IsNew = True
			Me.Validator = validatorToUse
			Me.InitClassMembers()
			Me.OnInitialized()

		End Sub


		''' <summary>Creates a new instance of the EntityFields object.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEmpresaMasterEmpresaEntity)
		End Function
		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns></returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates a new instance of the TypeDefaultValues object.</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Retrieves the data of all related entities and returns these in a dictionary, which is keyed on the name of the relation. </summary>
		''' <returns>A dictionary with the fieldnames as the keys and the data of its related data element as elements, or an empty dictionary if no relations are present. </returns>
		Public Overrides Function GetRelatedData() As System.Collections.Generic.Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			' Both keys are always present. A value is Nothing when that related entity is not
			' loaded, and reading the fields here never triggers a lazy load.
			toReturn.Add("Empresa", Me._empresa)
			toReturn.Add("UsuarioCamposEmpresaMaster", Me._usuarioCamposEmpresaMaster)
			Return toReturn
		End Function

			
		''' <summary>Initializes this instance with the values passed</summary>
		''' <param name="validator">The validator object for this UsuarioCamposEmpresaMasterEmpresaEntity</param>
        ''' <param name="idempresa"></param><param name="idusuarioCamposEmpresaMaster"></param><param name="prefetchPathToUse">Prefetch path to use</param>
		Protected Overridable Sub InitClassFetch(ByVal idempresa As Integer, ByVal idusuarioCamposEmpresaMaster As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			Me.OnInitializing()
			Me.Validator = validator
			Me.InitClassMembers()
			Me.Fields = CreateFields()
			Dim wasSuccessful As Boolean = Me.Fetch(idempresa, idusuarioCamposEmpresaMaster, prefetchPathToUse, Nothing, Nothing)

			' When no row matches the keys, the entity stays new, so a later save goes through
			' InsertEntity rather than UpdateEntity.
			Me.IsNew = Not(wasSuccessful)
			Me.OnInitialized()
		End Sub


		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			Me._empresa = Nothing
			' Defaults to True, so a missing company row yields an empty new EmpresaEntity from
			' the getter instead of Nothing.
			Me._empresaReturnsNewIfNotFound = True
			Me._alwaysFetchEmpresa = False
			Me._alreadyFetchedEmpresa = False

			Me._usuarioCamposEmpresaMaster = Nothing
			' Defaults to True, as for Empresa: a missing master row yields an empty entity rather
			' than Nothing.
			Me._usuarioCamposEmpresaMasterReturnsNewIfNotFound = True
			Me._alwaysFetchUsuarioCamposEmpresaMaster = False
			Me._alreadyFetchedUsuarioCamposEmpresaMaster = False


			' Runs after the members have been reset, so injected values are not cleared again by
			' the defaults above.
			Me.PerformDependencyInjection()
			Me.OnInitClassMembersComplete()
		End Sub

		''' <summary>Sets up the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			' The keys are the field property names. An entry is only present for these three
			' fields.
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdusuarioCamposEmpresaMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("ValorEmpresaUsuarioCamposEmpresaMaster", fieldHashtable)
		End Sub
		''' <summary>Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' The integer array lists the FK field indexes to reset, here field 0 (Idempresa). It
			' must stay in step with the case in PerformDesyncSetupFKFieldChange.
			Me.PerformDesetupSyncRelatedEntity(_empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "UsuarioCamposEmpresaMasterEmpresa", resetFKFields, New Integer() { 0 } )		
			Me._empresa = Nothing
		End Sub

		''' <summary>setups the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type EmpresaEntity</param>
		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			' Assigning the instance already held does nothing. A different instance first
			' detaches the old one, which is signalled and has its FK field reset, and only then
			' is wired in.
			If Not _empresa Is relatedEntity Then
				DesetupSyncEmpresa(True, True)
				_empresa = DirectCast(relatedEntity, EmpresaEntity)
				Me.PerformSetupSyncRelatedEntity(_empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", Relations.EmpresaEntityUsingIdempresa, True, _alreadyFetchedEmpresa, New String() { })
			End If
		End Sub

		''' <summary>Handles property changed events of related entity of type 'EmpresaEntity'. These events can be used to do additional logic or custom validation</summary>
		''' <param name="sender">The sender of the event</param>
		''' <param name="e">The event arguments</param>
		Private Sub OnEmpresaPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)

			Select Case e.PropertyName
				Case Else
			End Select
		End Sub
	
		''' <summary>Removes the sync logic for member _usuarioCamposEmpresaMaster</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncUsuarioCamposEmpresaMaster(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' The reset list holds field 1 (IdusuarioCamposEmpresaMaster), matching case 1 in
			' PerformDesyncSetupFKFieldChange.
			Me.PerformDesetupSyncRelatedEntity(_usuarioCamposEmpresaMaster, New PropertyChangedEventHandler(AddressOf OnUsuarioCamposEmpresaMasterPropertyChanged), "UsuarioCamposEmpresaMaster", Relations.UsuarioCamposEmpresaMasterEntityUsingIdusuarioCamposEmpresaMaster, True, signalRelatedEntity, "UsuarioCamposEmpresaMasterEmpresa", resetFKFields, New Integer() { 1 } )		
			Me._usuarioCamposEmpresaMaster = Nothing
		End Sub

		''' <summary>setups the sync logic for member _usuarioCamposEmpresaMaster</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type UsuarioCamposEmpresaMasterEntity</param>
		Private Sub SetupSyncUsuarioCamposEmpresaMaster(ByVal relatedEntity As IEntity)
			If Not _usuarioCamposEmpresaMaster Is relatedEntity Then
				DesetupSyncUsuarioCamposEmpresaMaster(True, True)
				_usuarioCamposEmpresaMaster = DirectCast(relatedEntity, UsuarioCamposEmpresaMasterEntity)
				Me.PerformSetupSyncRelatedEntity(_usuarioCamposEmpresaMaster, New PropertyChangedEventHandler(AddressOf OnUsuarioCamposEmpresaMasterPropertyChanged), "UsuarioCamposEmpresaMaster", Relations.UsuarioCamposEmpresaMasterEntityUsingIdusuarioCamposEmpresaMaster, True, _alreadyFetchedUsuarioCamposEmpresaMaster, New String() { })
			End If
		End Sub

		''' <summary>Handles property changed events of related entity of type 'UsuarioCamposEmpresaMasterEntity'. These events can be used to do additional logic or custom validation</summary>
		''' <param name="sender">The sender of the event</param>
		''' <param name="e">The event arguments</param>
		Private Sub OnUsuarioCamposEmpresaMasterPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)

			Select Case e.PropertyName
				Case Else
			End Select
		End Sub
	
		''' <summary>Fetches the entity from the persistent storage. Fetch happens inside a transaction if the this instance participates in a transaction.</summary>
		''' <param name="idempresa"></param><param name="idusuarioCamposEmpresaMaster"></param><param name="prefetchPathToUse"></param><param name="contextToUse"></param><param name="excludedIncludedFields"></param>
		''' <returns>True if successful, false otherwise.</returns>
		Private Function Fetch(ByVal idempresa As Integer, ByVal idusuarioCamposEmpresaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim success As Boolean
			Try
				Me.OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()
				' The DAO receives the entity itself, so the key values must already sit in fields
				' 0 and 1 before FetchExisting is called.
				Me.Fields(0).ForcedCurrentValueWrite(idempresa)
				Me.Fields(1).ForcedCurrentValueWrite(idusuarioCamposEmpresaMaster)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A missing row gives False rather than an exception. An exception from the DAO
				' still propagates, after OnFetchComplete has run in the Finally block.
				success = Me.Fields.State = EntityState.Fetched
			Finally
				Me.OnFetchComplete()
			End Try

			Return success
		End Function


		''' <summary>Creates a new instance of the DAO class for UsuarioCamposEmpresaMasterEmpresaEntity</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioCamposEmpresaMasterEmpresaDAO()
		End Function

		''' <summary>Creates a new instance of the entity factory for UsuarioCamposEmpresaMasterEmpresaEntity.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New UsuarioCamposEmpresaMasterEmpresaEntityFactory()
		End Function


		''' <summary>Returns a new instance of the Relations class for UsuarioCamposEmpresaMasterEmpresaEntity</summary>
		Public Shared ReadOnly Property Relations() As UsuarioCamposEmpresaMasterEmpresaRelations
			Get
				' Every call builds a new relations object, so holding on to one is not needed for
				' identity comparisons.
				Return New UsuarioCamposEmpresaMasterEmpresaRelations()
			End Get
		End Property

		''' <summary>Gets the custom properties hashtable for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used by a new query object to fetch the related entities of the type 'EmpresaEntity' to be retrieved in the same query.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				' The 36 is the same value LLBLGenProEntityTypeValue returns for this type. Index
				' (0) relies on GetRelationsForField knowing the name "Empresa"; an unknown name
				' gives an empty collection and the index would throw.
				Return New PrefetchPathElement(New EmpresaCollection(), CType(UsuarioCamposEmpresaMasterEmpresaEntity.GetRelationsForField("Empresa")(0), IEntityRelation), 36, 17, 0, Nothing, Nothing, Nothing, "Empresa",
						SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		end property

		''' <summary>Returns a prefetch path element which can be used by a new query object to fetch the related entities of the type 'UsuarioCamposEmpresaMasterEntity' to be retrieved in the same query.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEmpresaMaster() As IPrefetchPathElement
			Get
				' Index (0) relies on "UsuarioCamposEmpresaMaster" being matched in
				' GetRelationsForField, which returns an empty collection for any other name.
				Return New PrefetchPathElement(New UsuarioCamposEmpresaMasterCollection(), CType(UsuarioCamposEmpresaMasterEmpresaEntity.GetRelationsForField("UsuarioCamposEmpresaMaster")(0), IEntityRelation), 36, 35, 0, Nothing, Nothing, Nothing, "UsuarioCamposEmpresaMaster",
						SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		end property

		''' <summary>The name of this entity type.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "UsuarioCamposEmpresaMasterEmpresaEntity"
			End Get
		End Property
		''' <summary>The custom properties for the type of this entity instance.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return UsuarioCamposEmpresaMasterEmpresaEntity.CustomProperties
			End Get
		End Property

		''' <summary>Gets the custom properties hashtable per field which contains custom properties specified in the element.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the type of this entity instance.</summary>
		<Browsable(False)> _
		<XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return UsuarioCamposEmpresaMasterEmpresaEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary>Represents the field mapped onto table database field 'Idempresa'. </summary>
		Public Overridable Property Idempresa() As Integer
			Get
				Return CInt(Me.GetValue(0, True))
			End Get
			Set
				Me.SetValue(0, value, True)
			End Set
		End Property
			
		''' <summary>Represents the field mapped onto table database field 'IdusuarioCamposEmpresaMaster'. </summary>
		Public Overridable Property IdusuarioCamposEmpresaMaster() As Integer
			Get
				Return CInt(Me.GetValue(1, True))
			End Get
			Set
				Me.SetValue(1, value, True)
			End Set
		End Property
			
		''' <summary>Represents the field mapped onto table database field 'ValorEmpresaUsuarioCamposEmpresaMaster'. </summary>
		Public Overridable Property ValorEmpresaUsuarioCamposEmpresaMaster() As String
			Get
				Return CStr(Me.GetValue(2, True))
			End Get
			Set
				Me.SetValue(2, value, True)
			End Set
		End Property
			

		''' <summary>Gets / sets related entity of type 'EmpresaEntity' which has to be set using a fetch action earlier. If no related entity is set for this property, Nothing will be returned.</summary>
		<Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return Me.GetSingleEmpresa(False)
			End Get
			Set
				' During deserialization the member is wired directly. Otherwise the setter never
				' writes _empresa itself: it hands the change to the related entity through
				' SetRelatedEntity or UnsetRelatedEntity, using the name
				' "UsuarioCamposEmpresaMasterEmpresa". Setting Nothing while nothing is held does
				' nothing.
				If Me.IsDeserializing Then
					SetupSyncEmpresa(value)
				Else
					If value Is Nothing Then
						If Not _empresa Is Nothing Then
							_empresa.UnsetRelatedEntity(Me, "UsuarioCamposEmpresaMasterEmpresa")
						End If
					Else
						If Not _empresa Is value Then
							value.SetRelatedEntity(Me, "UsuarioCamposEmpresaMasterEmpresa")

						End If
					End If	
				End If
			End Set
		End Property
		
		''' <summary>gets / sets the lazy loading flag for EmpresaEntity</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return _alwaysFetchEmpresa
			End Get
			Set
				_alwaysFetchEmpresa = value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return _alreadyFetchedEmpresa
			End Get
			Set
				' Only a change from True to False drops the cached company, so the next read
				' lazily loads it again. Setting True never loads anything.
				If _alreadyFetchedEmpresa AndAlso Not value Then
					Me.DesetupSyncEmpresa(True, False)
				End If
				_alreadyFetchedEmpresa = value
			End Set
		End Property
		<Browsable(False)> _
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return _empresaReturnsNewIfNotFound
			End Get
			Set
				_empresaReturnsNewIfNotFound = value
			End Set
		End Property


		''' <summary>Gets / sets related entity of type 'UsuarioCamposEmpresaMasterEntity' which has to be set using a fetch action earlier. If no related entity is set for this property, Nothing will be returned.</summary>
		<Browsable(False)> _
		Public Overridable Property UsuarioCamposEmpresaMaster() As UsuarioCamposEmpresaMasterEntity
			Get
				Return Me.GetSingleUsuarioCamposEmpresaMaster(False)
			End Get
			Set
				' Same routing as Empresa: direct wiring only while deserializing, otherwise
				' through the related entity's SetRelatedEntity or UnsetRelatedEntity.
				If Me.IsDeserializing Then
					SetupSyncUsuarioCamposEmpresaMaster(value)
				Else
					If value Is Nothing Then
						If Not _usuarioCamposEmpresaMaster Is Nothing Then
							_usuarioCamposEmpresaMaster.UnsetRelatedEntity(Me, "UsuarioCamposEmpresaMasterEmpresa")
						End If
					Else
						If Not _usuarioCamposEmpresaMaster Is value Then
							value.SetRelatedEntity(Me, "UsuarioCamposEmpresaMasterEmpresa")

						End If
					End If	
				End If
			End Set
		End Property
		
		''' <summary>gets / sets the lazy loading flag for UsuarioCamposEmpresaMasterEntity</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposEmpresaMaster() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposEmpresaMaster
			End Get
			Set
				_alwaysFetchUsuarioCamposEmpresaMaster = value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposEmpresaMaster() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposEmpresaMaster
			End Get
			Set
				' Clearing the flag from True drops the cached entity, so the next read loads it
				' again. Setting True alone loads nothing.
				If _alreadyFetchedUsuarioCamposEmpresaMaster AndAlso Not value Then
					Me.DesetupSyncUsuarioCamposEmpresaMaster(True, False)
				End If
				_alreadyFetchedUsuarioCamposEmpresaMaster = value
			End Set
		End Property
		<Browsable(False)> _
		Public Property UsuarioCamposEmpresaMasterReturnsNewIfNotFound() As Boolean
			Get
				Return _usuarioCamposEmpresaMasterReturnsNewIfNotFound
			End Get
			Set
				_usuarioCamposEmpresaMasterReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Returns the ORMSupportClasses.InheritanceHierarchyType enum value which defines if and how the type of this entity is in an inheritance hierarchy.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End property
		<XmlIgnore()> _
		<Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the numeric value of the entity type of this instance. Mainly used for recursive delete queries.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(36)
			End Get
		End Property

		''' <summary>Names of the related entity members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings are the names matched in GetRelationsForField,
			''' SetRelatedEntityProperty, SetRelatedEntity, UnsetRelatedEntity and GetRelatedData.
			''' Renaming one here alone breaks those lookups.
			''' </summary>
			Public Shared ReadOnly Empresa As String = "Empresa"
			Public Shared ReadOnly UsuarioCamposEmpresaMaster As String = "UsuarioCamposEmpresaMaster"

			Private Sub New()
			End Sub
		End Class

	End Class

End Namespace
