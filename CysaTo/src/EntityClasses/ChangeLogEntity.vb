Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'ChangeLog'.</summary>
	<Serializable()> _
	Public Class ChangeLogEntity
		Inherits CommonEntityBase

		Private WithEvents _changeLogAccionTipo As ChangeLogAccionTipoEntity
		''' <summary>
		''' Per relation, three flags: always fetch on read, already loaded, and whether a missing
		''' row yields an empty entity instead of Nothing.
		''' </summary>
		Private _alwaysFetchChangeLogAccionTipo, _alreadyFetchedChangeLogAccionTipo, _changeLogAccionTipoReturnsNewIfNotFound As Boolean
		Private WithEvents _changeLogArea As ChangeLogAreaEntity
		Private _alwaysFetchChangeLogArea, _alreadyFetchedChangeLogArea, _changeLogAreaReturnsNewIfNotFound As Boolean
		Private WithEvents _empresa As EmpresaEntity
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		Private WithEvents _usuario As UsuarioEntity
		Private _alwaysFetchUsuario, _alreadyFetchedUsuario, _usuarioReturnsNewIfNotFound As Boolean

		''' <summary>
		''' Shared by all instances and filled once in the shared constructor.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

		''' <summary>
		''' Runs once per type. Every instance shares these dictionaries.
		''' </summary>
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub
		''' <summary> CTor</summary>
		Public Sub New()
			MyBase.New()
			' No validator is supplied on this path.
			InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(idchangeLog As Integer)
			MyBase.New()
			' The constructor fetches at once. When the key is missing, the object is left new and
			' empty, not Nothing.
			InitClassFetch(idchangeLog, Nothing, Nothing)
		End Sub
		''' <summary> CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(idchangeLog As Integer, prefetchPathToUse As IPrefetchPath)
			MyBase.New()
			InitClassFetch(idchangeLog, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(idchangeLog As Integer, validator As IValidator)
			MyBase.New()
			InitClassFetch(idchangeLog, validator, Nothing)
		End Sub
		''' <summary> Deserialization constructor for binary (de)serialization.</summary>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			MyBase.New(info, context)
			' AfterSave handlers are not part of the stream and are attached again here. The null
			' check covers relations that were never set and records serialized while marked for
			' deletion.
			Me._changeLogAccionTipo = CType(info.GetValue("_changeLogAccionTipo", GetType(ChangeLogAccionTipoEntity)), ChangeLogAccionTipoEntity)
			if (Not Me._changeLogAccionTipo Is Nothing) Then
				AddHandler Me._changeLogAccionTipo.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._changeLogAccionTipoReturnsNewIfNotFound = info.GetBoolean("_changeLogAccionTipoReturnsNewIfNotFound")
			Me._alwaysFetchChangeLogAccionTipo = info.GetBoolean("_alwaysFetchChangeLogAccionTipo")
			Me._alreadyFetchedChangeLogAccionTipo = info.GetBoolean("_alreadyFetchedChangeLogAccionTipo")
			Me._changeLogArea = CType(info.GetValue("_changeLogArea", GetType(ChangeLogAreaEntity)), ChangeLogAreaEntity)
			if (Not Me._changeLogArea Is Nothing) Then
				AddHandler Me._changeLogArea.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._changeLogAreaReturnsNewIfNotFound = info.GetBoolean("_changeLogAreaReturnsNewIfNotFound")
			Me._alwaysFetchChangeLogArea = info.GetBoolean("_alwaysFetchChangeLogArea")
			Me._alreadyFetchedChangeLogArea = info.GetBoolean("_alreadyFetchedChangeLogArea")
			Me._empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			if (Not Me._empresa Is Nothing) Then
				AddHandler Me._empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			Me._alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			Me._alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")
			Me._usuario = CType(info.GetValue("_usuario", GetType(UsuarioEntity)), UsuarioEntity)
			if (Not Me._usuario Is Nothing) Then
				AddHandler Me._usuario.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._usuarioReturnsNewIfNotFound = info.GetBoolean("_usuarioReturnsNewIfNotFound")
			Me._alwaysFetchUsuario = info.GetBoolean("_alwaysFetchUsuario")
			Me._alreadyFetchedUsuario = info.GetBoolean("_alreadyFetchedUsuario")

			' Runs after every member above is restored, so the base fixup sees the related
			' entities.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub
		''' <summary>Performs the desync setup when a FK field has been changed. The new related entity is retrieved and associated with this entity. Is a No-Op if the fieldindex specified isn't a Foreign Key field</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
			' A changed foreign key field makes the cached related entity stale. It is detached
			' with its signal on, but the foreign key is not reset, so the value just written
			' survives. Clearing the fetched flag makes the next read load the row for the new
			' key.
			Select Case CType(fieldIndex, ChangeLogFieldIndex)
				Case ChangeLogFieldIndex.Idempresa
					DesetupSyncEmpresa(True, False)
					Me._alreadyFetchedEmpresa = False
				Case ChangeLogFieldIndex.IdchangeLogArea
					DesetupSyncChangeLogArea(True, False)
					Me._alreadyFetchedChangeLogArea = False
				Case ChangeLogFieldIndex.IdchangeLogAccionTipo
					DesetupSyncChangeLogAccionTipo(True, False)
					Me._alreadyFetchedChangeLogAccionTipo = False
				Case ChangeLogFieldIndex.Idusuario
					DesetupSyncUsuario(True, False)
					Me._alreadyFetchedUsuario = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub


		''' <summary>Gets the InheritanceInfoProvider instance which is used during the inheritance model used for this entity and all other entities in the same hierarchy</summary>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Routine called as the last step of the public ReadXml implementation, after all values are read. Used for handling fk -&gt; pk fixups.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After XML reading, a relation counts as loaded exactly when the XML held that
			' entity. A value from the XML is therefore not overwritten by lazy loading, and a
			' relation missing from the XML is fetched on first access.
			Me._alreadyFetchedChangeLogAccionTipo = (Not Me._changeLogAccionTipo Is Nothing)
			Me._alreadyFetchedChangeLogArea = (Not Me._changeLogArea Is Nothing)
			Me._alreadyFetchedEmpresa = (Not Me._empresa Is Nothing)
			Me._alreadyFetchedUsuario = (Not Me._usuario Is Nothing)
		End Sub

		''' <summary>Override which returns the relations for the field with the fieldName specified (if the field is a FK field), otherwise, an empty collection is returned.</summary>
		''' <param name="fieldName">Name of the field of which the relations to return</param>
		Public Overrides Function GetRelationsForFieldOfType(fieldName As String) As RelationCollection
			Return ChangeLogEntity.GetRelationsForField(fieldName)
		End Function
		''' <summary>Returns the relation objects for a field with the fieldname specified.</summary>
		''' <param name="fieldName">Name of the field of which the relations to return</param>
		Public Shared Function GetRelationsForField(fieldName As String) As RelationCollection
			Dim toReturn As New RelationCollection()
			' Names are matched exactly and are case-sensitive. An unknown name returns an empty
			' collection. The prefetch properties read element 0, so their names must stay in this
			' Select.
			Select Case fieldName
				Case "ChangeLogAccionTipo"
					toReturn.Add(Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo)
				Case "ChangeLogArea"
					toReturn.Add(Relations.ChangeLogAreaEntityUsingIdchangeLogArea)
				Case "Empresa"
					toReturn.Add(Relations.EmpresaEntityUsingIdempresa)
				Case "Usuario"
					toReturn.Add(Relations.UsuarioEntityUsingIdusuario)
			End Select
			Return toReturn
		End Function

		''' <summary> ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
			' Event handlers are not serialized; only the entity and its three flags go out per
			' relation. The key strings must match those read in the deserialization constructor
			' exactly, or GetValue and GetBoolean fail on read.
			Dim toAdd As IEntity = Nothing
			toAdd = Nothing
			' For an entity marked for deletion, Nothing is written in place of each related
			' entity, while the flags are still written.
			If Not Me.MarkedForDeletion Then
				toAdd = _changeLogAccionTipo
			End If
			info.AddValue("_changeLogAccionTipo", toAdd)
			info.AddValue("_changeLogAccionTipoReturnsNewIfNotFound", _changeLogAccionTipoReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchChangeLogAccionTipo", _alwaysFetchChangeLogAccionTipo)
			info.AddValue("_alreadyFetchedChangeLogAccionTipo", _alreadyFetchedChangeLogAccionTipo)
			toAdd = Nothing
			If Not Me.MarkedForDeletion Then
				toAdd = _changeLogArea
			End If
			info.AddValue("_changeLogArea", toAdd)
			info.AddValue("_changeLogAreaReturnsNewIfNotFound", _changeLogAreaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchChangeLogArea", _alwaysFetchChangeLogArea)
			info.AddValue("_alreadyFetchedChangeLogArea", _alreadyFetchedChangeLogArea)
			toAdd = Nothing
			If Not Me.MarkedForDeletion Then
				toAdd = _empresa
			End If
			info.AddValue("_empresa", toAdd)
			info.AddValue("_empresaReturnsNewIfNotFound", _empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", _alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", _alreadyFetchedEmpresa)
			toAdd = Nothing
			If Not Me.MarkedForDeletion Then
				toAdd = _usuario
			End If
			info.AddValue("_usuario", toAdd)
			info.AddValue("_usuarioReturnsNewIfNotFound", _usuarioReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchUsuario", _alwaysFetchUsuario)
			info.AddValue("_alreadyFetchedUsuario", _alreadyFetchedUsuario)

			' The base data is added after this entity's own values.
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
			' The fetched flag is set before the property is assigned. SetupSync hands the flag to
			' PerformSetupSyncRelatedEntity, so the entity is registered as already loaded and is
			' not lazily fetched again. Names not listed are ignored.
			Select Case propertyName
				Case "ChangeLogAccionTipo"
					_alreadyFetchedChangeLogAccionTipo = True
					Me.ChangeLogAccionTipo = CType(entity, ChangeLogAccionTipoEntity)
				Case "ChangeLogArea"
					_alreadyFetchedChangeLogArea = True
					Me.ChangeLogArea = CType(entity, ChangeLogAreaEntity)
				Case "Empresa"
					_alreadyFetchedEmpresa = True
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "Usuario"
					_alreadyFetchedUsuario = True
					Me.Usuario = CType(entity, UsuarioEntity)
			End Select
		End Sub

		''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity.</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
			Select Case fieldName
				Case "ChangeLogAccionTipo"
					SetupSyncChangeLogAccionTipo(relatedEntity)
				Case "ChangeLogArea"
					SetupSyncChangeLogArea(relatedEntity)
				Case "Empresa"
					SetupSyncEmpresa(relatedEntity)
				Case "Usuario"
					SetupSyncUsuario(relatedEntity)
			End Select
		End Sub

		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity. Reverses the actions taken by SetRelatedEntity() </summary>
		''' <param name="relatedEntity">Instance to unset as the related entity of type entityType</param>
		''' <param name="fieldName">Name of field mapped onto the relation which resolves in the instance relatedEntity</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
			' This path is reached from the related side, so the related entity is not signalled
			' back. The foreign key field is reset, so the record no longer points at the detached
			' row.
			Select Case fieldName
				Case "ChangeLogAccionTipo"
					DesetupSyncChangeLogAccionTipo(False, True)
				Case "ChangeLogArea"
					DesetupSyncChangeLogArea(False, True)
				Case "Empresa"
					DesetupSyncEmpresa(False, True)
				Case "Usuario"
					DesetupSyncUsuario(False, True)
			End Select
		End Sub

		''' <summary>Gets a collection of related entities referenced by this entity which this entity depends on (this entity is the FK side of their PK fields).</summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' Returns the related entities this record holds foreign keys to; relations never set
			' are skipped.
			Dim toReturn As New List(Of IEntity)()
			If Not _changeLogAccionTipo Is Nothing Then
				toReturn.Add(_changeLogAccionTipo)
			End If
			If Not _changeLogArea Is Nothing Then
				toReturn.Add(_changeLogArea)
			End If
			If Not _empresa Is Nothing Then
				toReturn.Add(_empresa)
			End If
			If Not _usuario Is Nothing Then
				toReturn.Add(_usuario)
			End If
			Return toReturn
		End Function

		''' <summary>Gets a collection of related entities referenced by this entity which depend on this entity (this entity is the PK side of their FK fields).</summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' Always empty: no relation of this entity has another entity holding a foreign key to
			' it.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary> Gets the list of all entity collections stored as member variables in this entity.</summary>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			Return toReturn
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idchangeLog">PK value for ChangeLog which data should be fetched into this ChangeLog object</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(idchangeLog As Integer) As Boolean
			Return FetchUsingPK(idchangeLog, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idchangeLog">PK value for ChangeLog which data should be fetched into this ChangeLog object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(idchangeLog As Integer, prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idchangeLog, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idchangeLog">PK value for ChangeLog which data should be fetched into this ChangeLog object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was successful. </param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(idchangeLog As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			Return Fetch(idchangeLog, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idchangeLog">PK value for ChangeLog which data should be fetched into this ChangeLog object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was successful. </param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(idchangeLog As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idchangeLog, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary> Refetches the Entity from the persistent storage.</summary>
		''' <returns>true if Refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' Uses the key currently held in memory. If IdchangeLog was changed locally, the row
			' for the new value is loaded.
			Return Fetch(Me.IdchangeLog, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Returns true if the original value for the field with the fieldIndex passed in, read from the persistent storage was NULL, False otherwise.</summary>
		''' <param name="fieldIndex">Index of the field to test if that field was NULL in the persistent storage</param>
		Public Function TestOriginalFieldValueForNull(fieldIndex As ChangeLogFieldIndex) As Boolean
			' Reflects the value as it was read from the database, not later edits.
			Return MyBase.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Returns true if the current value for the field with the fieldIndex passed in represents null/not defined, False otherwise.</summary>
		''' <param name="fieldIndex">Index of the field to test if its currentvalue is null/undefined</param>
		Public Function TestCurrentFieldValueForNull(fieldIndex As ChangeLogFieldIndex) As Boolean
			' Reflects the current in-memory value, including changes not yet saved.
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New ChangeLogRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves the related entity of type 'ChangeLogAccionTipoEntity', using a relation of type 'n:1'</summary>
		Public Overridable Function GetSingleChangeLogAccionTipo() As ChangeLogAccionTipoEntity
			Return GetSingleChangeLogAccionTipo(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ChangeLogAccionTipoEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		Public Overridable Function GetSingleChangeLogAccionTipo(forceFetch As Boolean) As ChangeLogAccionTipoEntity
			' Loads only when the relation is not yet loaded, or a fetch is forced, or AlwaysFetch
			' is on. It never loads while serializing, deserializing or in design mode; in those
			' states the getter returns whatever the member already holds, which may be Nothing.
			If (Not _alreadyFetchedChangeLogAccionTipo Or forceFetch Or _alwaysFetchChangeLogAccionTipo) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim fetchResult As Boolean
				Dim newEntity As ChangeLogAccionTipoEntity
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo)
				newEntity = New ChangeLogAccionTipoEntity()
				' The new entity joins this entity's transaction before the fetch so that it reads
				' through the same connection. If the fetch fails it is taken out again below, so
				' the transaction never keeps an entity that holds no row.
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				fetchResult = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.IdchangeLogAccionTipo)
				End If
				If fetchResult Then
					' Inside an active context, the instance already tracked for that key replaces
					' the freshly fetched one. This keeps one object per row within the context.
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), ChangeLogAccionTipoEntity)
					End If
					Me.ChangeLogAccionTipo = newEntity
				ElseIf _changeLogAccionTipoReturnsNewIfNotFound Then
					' With ReturnsNewIfNotFound on, a failed lookup yields an empty new entity. If
					' lazy loading was suppressed, an entity that is already attached is kept and
					' the empty one is only used when the member is Nothing. For example, with a
					' loaded area, lazy loading off and the getter forced, the loaded area stays.
					If performLazyLoading OrElse (Not performLazyLoading AndAlso _changeLogAccionTipo Is Nothing) Then
						Me.ChangeLogAccionTipo = newEntity
					End If
				Else
					Me.ChangeLogAccionTipo = Nothing
				End If
				' The flag follows the fetch result, not the branch taken. After an empty
				' placeholder or Nothing is assigned, the flag stays False and the next read tries
				' the database again.
				_alreadyFetchedChangeLogAccionTipo = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _changeLogAccionTipo
		End Function

		''' <summary>Retrieves the related entity of type 'ChangeLogAreaEntity', using a relation of type 'n:1'</summary>
		Public Overridable Function GetSingleChangeLogArea() As ChangeLogAreaEntity
			Return GetSingleChangeLogArea(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ChangeLogAreaEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		Public Overridable Function GetSingleChangeLogArea(forceFetch As Boolean) As ChangeLogAreaEntity
			If (Not _alreadyFetchedChangeLogArea Or forceFetch Or _alwaysFetchChangeLogArea) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim fetchResult As Boolean
				Dim newEntity As ChangeLogAreaEntity
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.ChangeLogAreaEntityUsingIdchangeLogArea)
				newEntity = New ChangeLogAreaEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				fetchResult = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.IdchangeLogArea)
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), ChangeLogAreaEntity)
					End If
					Me.ChangeLogArea = newEntity
				ElseIf _changeLogAreaReturnsNewIfNotFound Then
					If performLazyLoading OrElse (Not performLazyLoading AndAlso _changeLogArea Is Nothing) Then
						Me.ChangeLogArea = newEntity
					End If
				Else
					Me.ChangeLogArea = Nothing
				End If
				_alreadyFetchedChangeLogArea = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _changeLogArea
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		Public Overridable Function GetSingleEmpresa(forceFetch As Boolean) As EmpresaEntity
			If (Not _alreadyFetchedEmpresa Or forceFetch Or _alwaysFetchEmpresa) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim fetchResult As Boolean
				Dim newEntity As EmpresaEntity
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.EmpresaEntityUsingIdempresa)
				newEntity = New EmpresaEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				fetchResult = False
				If performLazyLoading Then
					' Idempresa is the only nullable foreign key. When it is null,
					' GetValueOrDefault passes 0 as the key to look up.
					fetchResult = newEntity.FetchUsingPK(Me.Idempresa.GetValueOrDefault())
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), EmpresaEntity)
					End If
					Me.Empresa = newEntity
				ElseIf _empresaReturnsNewIfNotFound Then
					If performLazyLoading OrElse (Not performLazyLoading AndAlso _empresa Is Nothing) Then
						Me.Empresa = newEntity
					End If
				Else
					Me.Empresa = Nothing
				End If
				_alreadyFetchedEmpresa = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _empresa
		End Function

		''' <summary>Retrieves the related entity of type 'UsuarioEntity', using a relation of type 'n:1'</summary>
		Public Overridable Function GetSingleUsuario() As UsuarioEntity
			Return GetSingleUsuario(False)
		End Function

		''' <summary>Retrieves the related entity of type 'UsuarioEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		Public Overridable Function GetSingleUsuario(forceFetch As Boolean) As UsuarioEntity
			If (Not _alreadyFetchedUsuario Or forceFetch Or _alwaysFetchUsuario) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim fetchResult As Boolean
				Dim newEntity As UsuarioEntity
				Dim performLazyLoading As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.UsuarioEntityUsingIdusuario)
				newEntity = New UsuarioEntity()
				If MyBase.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If
				fetchResult = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.Idusuario)
				End If
				If fetchResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = CType(MyBase.ActiveContext.Get(newEntity), UsuarioEntity)
					End If
					Me.Usuario = newEntity
				ElseIf _usuarioReturnsNewIfNotFound Then
					If performLazyLoading OrElse (Not performLazyLoading AndAlso _usuario Is Nothing) Then
						Me.Usuario = newEntity
					End If
				Else
					Me.Usuario = Nothing
				End If
				_alreadyFetchedUsuario = fetchResult
				If MyBase.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _usuario
		End Function

		''' <summary> Adds the internals to the active context. </summary>
		Protected Overrides Sub AddInternalsToContext()
			If Not _changeLogAccionTipo Is Nothing Then
				_changeLogAccionTipo.ActiveContext = MyBase.ActiveContext
			End If
			If Not _changeLogArea Is Nothing Then
				_changeLogArea.ActiveContext = MyBase.ActiveContext
			End If
			If Not _empresa Is Nothing Then
				_empresa.ActiveContext = MyBase.ActiveContext
			End If
			If Not _usuario Is Nothing Then
				_usuario.ActiveContext = MyBase.ActiveContext
			End If
		End Sub

		''' <summary> Performs the insert action of a new Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			' The DAO uses this entity's transaction, which is Nothing when the entity is not
			' enlisted.
			Dim dao As ChangeLogDAO = CType(CreateDAOInstance(), ChangeLogDAO)
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary> Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ChangeLogDAO = CType(CreateDAOInstance(), ChangeLogDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary> Performs the update action of an existing Entity to the persistent storage.</summary>
		''' <param name="updateRestriction">Predicate expression, meant for concurrency checks in an Update query</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			' The restriction predicate is added to the update, so a row that no longer matches is
			' not updated and False comes back.
			Dim dao As ChangeLogDAO = CType(CreateDAOInstance(), ChangeLogDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		''' <summary> Initializes the class with empty data, as if it is a new Entity.</summary>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			OnInitializing()
			Me.Fields = CreateFields()
			Me.IsNew = True

			Me.Validator = validatorToUse

			InitClassMembers()

			OnInitialized()
		End Sub

		''' <summary>Creates entity fields object for this entity. Used in constructor to setup this entity in a polymorphic scenario.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			' Overridable so that a subtype can supply its own field set from this constructor
			' path.
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogEntity)
		End Function

		''' <summary>Creates a new Transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types which aren't of type nullable(of T)</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			' Supplies the values that getters return for non-nullable fields whose column is
			' null.
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored in member variables of this entity. The name of the member variable is used as the key, the related data object as the value. </summary>
		''' <returns>Dictionary with per member variable of this entity a data object.</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			' Every relation appears, including those still Nothing. The keys are the same strings
			' as in MemberNames.
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			toReturn.Add("ChangeLogAccionTipo", Me._changeLogAccionTipo)
			toReturn.Add("ChangeLogArea", Me._changeLogArea)
			toReturn.Add("Empresa", Me._empresa)
			toReturn.Add("Usuario", Me._usuario)

			Return toReturn
		End Function

		''' <summary>Initializes this Entity with the ChangeLog fields given. This is the counterpart to public Fetch() and Private Fetch()</summary>
		Protected Overridable Sub InitClassFetch(idchangeLog As Integer, validator As IValidator, prefetchPathToUse As IPrefetchPath)
			' In the fetch path the class members are reset before the fields are created. The
			' empty path creates the fields first.
			OnInitializing()
			Me.Validator = validator
			InitClassMembers()
			Me.Fields = CreateFields()
			Dim success As Boolean = Fetch(idchangeLog, prefetchPathToUse, Nothing, Nothing)
			' A key that matches no row leaves a new, empty entity. Saving it would insert a row,
			' not update one.
			IsNew = Not success
			OnInitialized()
		End Sub

		Private Sub InitClassMembers()
			' most of the initialization is simple stuff which can be done already.
			Me._changeLogAccionTipo = Nothing
			' ReturnsNewIfNotFound starts True for all four relations, so by default a missing
			' related row yields an empty entity rather than Nothing.
			Me._changeLogAccionTipoReturnsNewIfNotFound = True
			Me._alwaysFetchChangeLogAccionTipo = False
			Me._alreadyFetchedChangeLogAccionTipo = False
			Me._changeLogArea = Nothing
			Me._changeLogAreaReturnsNewIfNotFound = True
			Me._alwaysFetchChangeLogArea = False
			Me._alreadyFetchedChangeLogArea = False
			Me._empresa = Nothing
			Me._empresaReturnsNewIfNotFound = True
			Me._alwaysFetchEmpresa = False
			Me._alreadyFetchedEmpresa = False
			Me._usuario = Nothing
			Me._usuarioReturnsNewIfNotFound = True
			Me._alwaysFetchUsuario = False
			Me._alreadyFetchedUsuario = False

			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

		''' <summary>Sets up the hashtables used to store custom field and type properties</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' The type-level dictionary stays empty. Each field gets its own empty dictionary,
			' keyed by the property name.
			_customProperties = New Dictionary(Of String, String)
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdchangeLog", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdchangeLogArea", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdchangeLogAccionTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idusuario", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IditemChangeLog", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FechaCambioChangeLog", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("DetalleChangeLog", fieldHashtable)
		End Sub


		''' <summary> Removes the sync logic for member _changeLogAccionTipo</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncChangeLogAccionTipo(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			' The desetup receives the current instance, so the member is cleared only after it
			' runs.
			Me.PerformDesetupSyncRelatedEntity(Me._changeLogAccionTipo, New PropertyChangedEventHandler(AddressOf OnChangeLogAccionTipoPropertyChanged), "ChangeLogAccionTipo", Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo, True, signalRelatedEntity, "ChangeLog", resetFKFields, New Integer() {CInt(ChangeLogFieldIndex.IdchangeLogAccionTipo)})
			Me._changeLogAccionTipo = Nothing
		End Sub

		''' <summary> setups the sync logic for member _changeLogAccionTipo</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncChangeLogAccionTipo(relatedEntity As IEntity)
			' Assigning the instance that is already attached does nothing. Without this guard the
			' desetup below would run with resetFKFields True and wipe the foreign key field the
			' entity just matched.
			If Not Object.ReferenceEquals(_changeLogAccionTipo, relatedEntity) Then
				' The old related entity is detached first: it is signalled and the foreign key
				' field is reset. Only then is the new one stored and wired with this entity's
				' fetched flag.
				DesetupSyncChangeLogAccionTipo(True, True)
				Me._changeLogAccionTipo = CType(relatedEntity, ChangeLogAccionTipoEntity)
				' An empty string array is passed, so no extra field names are synchronized.
				Me.PerformSetupSyncRelatedEntity(Me._changeLogAccionTipo, New PropertyChangedEventHandler(AddressOf OnChangeLogAccionTipoPropertyChanged), "ChangeLogAccionTipo", Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo, True, Me._alreadyFetchedChangeLogAccionTipo, New String() {})
			End If
		End Sub

		''' <summary> Handles property change events of related entity of type 'ChangeLogAccionTipo'. These events are only raised if this entity had registered itself to the 'ChangeLogAccionTipo' as listener</summary>
		''' <param name="sender">sender of the event</param>
		''' <param name="e">Event arguments</param>
		Private Sub OnChangeLogAccionTipoPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
			' No property of the related entity affects this record. The handler exists because
			' the sync setup requires one.
			Select Case e.PropertyName
				Case Else
					' property has no connected actions in this entity.
			End Select
		End Sub


		''' <summary> Removes the sync logic for member _changeLogArea</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncChangeLogArea(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			Me.PerformDesetupSyncRelatedEntity(Me._changeLogArea, New PropertyChangedEventHandler(AddressOf OnChangeLogAreaPropertyChanged), "ChangeLogArea", Relations.ChangeLogAreaEntityUsingIdchangeLogArea, True, signalRelatedEntity, "ChangeLog", resetFKFields, New Integer() {CInt(ChangeLogFieldIndex.IdchangeLogArea)})
			Me._changeLogArea = Nothing
		End Sub

		''' <summary> setups the sync logic for member _changeLogArea</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncChangeLogArea(relatedEntity As IEntity)
			If Not Object.ReferenceEquals(_changeLogArea, relatedEntity) Then
				DesetupSyncChangeLogArea(True, True)
				Me._changeLogArea = CType(relatedEntity, ChangeLogAreaEntity)
				Me.PerformSetupSyncRelatedEntity(Me._changeLogArea, New PropertyChangedEventHandler(AddressOf OnChangeLogAreaPropertyChanged), "ChangeLogArea", Relations.ChangeLogAreaEntityUsingIdchangeLogArea, True, Me._alreadyFetchedChangeLogArea, New String() {})
			End If
		End Sub

		''' <summary> Handles property change events of related entity of type 'ChangeLogArea'. These events are only raised if this entity had registered itself to the 'ChangeLogArea' as listener</summary>
		''' <param name="sender">sender of the event</param>
		''' <param name="e">Event arguments</param>
		Private Sub OnChangeLogAreaPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
					' property has no connected actions in this entity.
			End Select
		End Sub


		''' <summary> Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			Me.PerformDesetupSyncRelatedEntity(Me._empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "ChangeLog", resetFKFields, New Integer() {CInt(ChangeLogFieldIndex.Idempresa)})
			Me._empresa = Nothing
		End Sub

		''' <summary> setups the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEmpresa(relatedEntity As IEntity)
			If Not Object.ReferenceEquals(_empresa, relatedEntity) Then
				DesetupSyncEmpresa(True, True)
				Me._empresa = CType(relatedEntity, EmpresaEntity)
				Me.PerformSetupSyncRelatedEntity(Me._empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", Relations.EmpresaEntityUsingIdempresa, True, Me._alreadyFetchedEmpresa, New String() {})
			End If
		End Sub

		''' <summary> Handles property change events of related entity of type 'Empresa'. These events are only raised if this entity had registered itself to the 'Empresa' as listener</summary>
		''' <param name="sender">sender of the event</param>
		''' <param name="e">Event arguments</param>
		Private Sub OnEmpresaPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
					' property has no connected actions in this entity.
			End Select
		End Sub


		''' <summary> Removes the sync logic for member _usuario</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncUsuario(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			Me.PerformDesetupSyncRelatedEntity(Me._usuario, New PropertyChangedEventHandler(AddressOf OnUsuarioPropertyChanged), "Usuario", Relations.UsuarioEntityUsingIdusuario, True, signalRelatedEntity, "ChangeLog", resetFKFields, New Integer() {CInt(ChangeLogFieldIndex.Idusuario)})
			Me._usuario = Nothing
		End Sub

		''' <summary> setups the sync logic for member _usuario</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncUsuario(relatedEntity As IEntity)
			If Not Object.ReferenceEquals(_usuario, relatedEntity) Then
				DesetupSyncUsuario(True, True)
				Me._usuario = CType(relatedEntity, UsuarioEntity)
				Me.PerformSetupSyncRelatedEntity(Me._usuario, New PropertyChangedEventHandler(AddressOf OnUsuarioPropertyChanged), "Usuario", Relations.UsuarioEntityUsingIdusuario, True, Me._alreadyFetchedUsuario, New String() {})
			End If
		End Sub

		''' <summary> Handles property change events of related entity of type 'Usuario'. These events are only raised if this entity had registered itself to the 'Usuario' as listener</summary>
		''' <param name="sender">sender of the event</param>
		''' <param name="e">Event arguments</param>
		Private Sub OnUsuarioPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
					' property has no connected actions in this entity.
			End Select
		End Sub


		''' <summary> Will fetch this entity from the persistent storage, using the pkvalue specified.</summary>
		''' <param name="idchangeLog">PK value for ChangeLog which data should be fetched into this ChangeLog object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch. For more information see the objectoriented programming part of the LLBLGen Pro manual.</param>
		''' <param name="contextToUse">Context instance. It will be used as the context in which the fetch will take place. Can be Nothing.</param>
		''' <param name="excludedIncludedFields">The list of fields which have been specified as Excluded for this fetch. Take into account for valueholder objects to these field since that can be a potential threat for data integrity. Only valid if contextToUse is specified.</param>
		Private Function Fetch(idchangeLog As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim toReturn As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()

				' The requested key is written into field 0 with ForcedCurrentValueWrite before
				' FetchExisting reads the key from this entity.
				Fields(0).ForcedCurrentValueWrite(idchangeLog)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged by the field state and not by a return value. A key with no
				' matching row leaves the state short of Fetched, and the method returns False.
				toReturn = Me.Fields.State = SD.LLBLGen.Pro.ORMSupportClasses.EntityState.Fetched
			Finally
				OnFetchComplete()
			End Try
			return toReturn
		End Function


		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateChangeLogDAO()
		End Function

		''' <summary>Creates the entity factory for this type.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ChangeLogEntityFactory()
		End Function

		#Region "Class Property Declarations"

		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As ChangeLogRelations
			Get
				' Each access returns a new relations object.
				Return New ChangeLogRelations()
			End Get
		End Property

		''' <summary>The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'ChangeLogAccionTipo' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathChangeLogAccionTipo() As IPrefetchPathElement
			Get
				' Built from the first relation for the field and marked as many-to-one, because
				' each record points at one related row.
				Return New PrefetchPathElement(New ChangeLogAccionTipoCollection(), CType(GetRelationsForField("ChangeLogAccionTipo")(0), IEntityRelation), CInt(EntityType.ChangeLogEntity), CInt(EntityType.ChangeLogAccionTipoEntity), 0, Nothing, Nothing, Nothing, "ChangeLogAccionTipo", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'ChangeLogArea' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathChangeLogArea() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New ChangeLogAreaCollection(), CType(GetRelationsForField("ChangeLogArea")(0), IEntityRelation), CInt(EntityType.ChangeLogEntity), CInt(EntityType.ChangeLogAreaEntity), 0, Nothing, Nothing, Nothing, "ChangeLogArea", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Empresa' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New EmpresaCollection(), CType(GetRelationsForField("Empresa")(0), IEntityRelation), CInt(EntityType.ChangeLogEntity), CInt(EntityType.EmpresaEntity), 0, Nothing, Nothing, Nothing, "Empresa", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Usuario' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuario() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New UsuarioCollection(), CType(GetRelationsForField("Usuario")(0), IEntityRelation), CInt(EntityType.ChangeLogEntity), CInt(EntityType.UsuarioEntity), 0, Nothing, Nothing, Nothing, "Usuario", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns the full name for this entity, which is important for the DAO to find persistence info for this entity.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ChangeLogEntity"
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
		Public Shared ReadOnly Property FieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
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

		''' <summary> The IdchangeLog property of the Entity ChangeLog<br/><br/></summary>
		Public Overridable Property IdchangeLog As Integer
			Get
				' True lets a null column come back as the default value from
				' CreateTypeDefaultValueProvider, so the Integer property never receives Nothing.
				Return CType(GetValue(ChangeLogFieldIndex.IdchangeLog, True), Integer)
			End Get
			Set
				SetValue(ChangeLogFieldIndex.IdchangeLog, value, True)
			End Set
		End Property

		''' <summary> The Idempresa property of the Entity ChangeLog<br/><br/></summary>
		Public Overridable Property Idempresa As Nullable(Of Integer)
			Get
				' False keeps a null column as Nothing, which the nullable type can hold.
				Return CType(GetValue(ChangeLogFieldIndex.Idempresa, False), Nullable(Of Integer))
			End Get
			Set
				SetValue(ChangeLogFieldIndex.Idempresa, value, True)
			End Set
		End Property

		''' <summary> The IdchangeLogArea property of the Entity ChangeLog<br/><br/></summary>
		Public Overridable Property IdchangeLogArea As Integer
			Get
				Return CType(GetValue(ChangeLogFieldIndex.IdchangeLogArea, True), Integer)
			End Get
			Set
				SetValue(ChangeLogFieldIndex.IdchangeLogArea, value, True)
			End Set
		End Property

		''' <summary> The IdchangeLogAccionTipo property of the Entity ChangeLog<br/><br/></summary>
		Public Overridable Property IdchangeLogAccionTipo As Integer
			Get
				Return CType(GetValue(ChangeLogFieldIndex.IdchangeLogAccionTipo, True), Integer)
			End Get
			Set
				SetValue(ChangeLogFieldIndex.IdchangeLogAccionTipo, value, True)
			End Set
		End Property

		''' <summary> The Idusuario property of the Entity ChangeLog<br/><br/></summary>
		Public Overridable Property Idusuario As Integer
			Get
				Return CType(GetValue(ChangeLogFieldIndex.Idusuario, True), Integer)
			End Get
			Set
				SetValue(ChangeLogFieldIndex.Idusuario, value, True)
			End Set
		End Property

		''' <summary> The IditemChangeLog property of the Entity ChangeLog<br/><br/></summary>
		Public Overridable Property IditemChangeLog As Integer
			Get
				Return CType(GetValue(ChangeLogFieldIndex.IditemChangeLog, True), Integer)
			End Get
			Set
				SetValue(ChangeLogFieldIndex.IditemChangeLog, value, True)
			End Set
		End Property

		''' <summary> The FechaCambioChangeLog property of the Entity ChangeLog<br/><br/></summary>
		Public Overridable Property FechaCambioChangeLog As Date
			Get
				Return CType(GetValue(ChangeLogFieldIndex.FechaCambioChangeLog, True), Date)
			End Get
			Set
				SetValue(ChangeLogFieldIndex.FechaCambioChangeLog, value, True)
			End Set
		End Property

		''' <summary> The DetalleChangeLog property of the Entity ChangeLog<br/><br/></summary>
		Public Overridable Property DetalleChangeLog As String
			Get
				Return CType(GetValue(ChangeLogFieldIndex.DetalleChangeLog, True), String)
			End Get
			Set
				SetValue(ChangeLogFieldIndex.DetalleChangeLog, value, True)
			End Set
		End Property


		''' <summary> Gets / sets related entity of type 'ChangeLogAccionTipoEntity' which has to be set using a fetch action earlier. If no related entity is set for this property, Nothing is returned.<br/><br/>
		''' When set to Nothing, the current set related entity will be de-referenced and marked for deletion.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property ChangeLogAccionTipo() As ChangeLogAccionTipoEntity
			Get
				Return GetSingleChangeLogAccionTipo(False)
			End Get
			Set
				' During deserialization the sync is wired directly, because the related entity is
				' still being rebuilt.
				If (Me.IsDeserializing) Then
					Me.SetupSyncChangeLogAccionTipo(value)
				ElseIf value Is Nothing Then
					If Not Me._changeLogAccionTipo Is Nothing Then
						Me._changeLogAccionTipo.UnsetRelatedEntity(Me, "ChangeLog")
					End If
				ElseIf Not Object.ReferenceEquals(Me._changeLogAccionTipo, value) Then
					value.SetRelatedEntity(Me, "ChangeLog")
				End If
			End Set
		End Property


		''' <summary> Indicates if fetching of related entity of type ChangeLogAccionTipoEntity should always occur. </summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchChangeLogAccionTipo() As Boolean
			Get
				Return Me._alwaysFetchChangeLogAccionTipo
			End Get
			Set
				Me._alwaysFetchChangeLogAccionTipo = value
			End Set
		End Property

		''' <summary> Indicates if fetching of related entity of type ChangeLogAccionTipoEntity has been done. </summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedChangeLogAccionTipo() As Boolean
			Get
				Return Me._alreadyFetchedChangeLogAccionTipo
			End Get
			Set
				' Turning the flag from True to False drops the cached entity, so the next read
				' fetches again. Setting True, or False when it was already False, keeps the
				' member as it is.
				If (Me._alreadyFetchedChangeLogAccionTipo AndAlso Not value) Then
					Me.DesetupSyncChangeLogAccionTipo(True, False)
				End If
				Me._alreadyFetchedChangeLogAccionTipo = Value
			End Set
		End Property

		''' <summary> Indicates if no related entity will result in a delete of this entity (false, default), or if no related entity will result in a new related entity only (true).</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property ChangeLogAccionTipoReturnsNewIfNotFound() As Boolean
			Get
				Return Me._changeLogAccionTipoReturnsNewIfNotFound
			End Get
			Set
				Me._changeLogAccionTipoReturnsNewIfNotFound = value
			End Set
		End Property


		''' <summary> Gets / sets related entity of type 'ChangeLogAreaEntity' which has to be set using a fetch action earlier. If no related entity is set for this property, Nothing is returned.<br/><br/>
		''' When set to Nothing, the current set related entity will be de-referenced and marked for deletion.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property ChangeLogArea() As ChangeLogAreaEntity
			Get
				Return GetSingleChangeLogArea(False)
			End Get
			Set
				If (Me.IsDeserializing) Then
					Me.SetupSyncChangeLogArea(value)
				ElseIf value Is Nothing Then
					If Not Me._changeLogArea Is Nothing Then
						Me._changeLogArea.UnsetRelatedEntity(Me, "ChangeLog")
					End If
				ElseIf Not Object.ReferenceEquals(Me._changeLogArea, value) Then
					value.SetRelatedEntity(Me, "ChangeLog")
				End If
			End Set
		End Property


		''' <summary> Indicates if fetching of related entity of type ChangeLogAreaEntity should always occur. </summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchChangeLogArea() As Boolean
			Get
				Return Me._alwaysFetchChangeLogArea
			End Get
			Set
				Me._alwaysFetchChangeLogArea = value
			End Set
		End Property

		''' <summary> Indicates if fetching of related entity of type ChangeLogAreaEntity has been done. </summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedChangeLogArea() As Boolean
			Get
				Return Me._alreadyFetchedChangeLogArea
			End Get
			Set
				If (Me._alreadyFetchedChangeLogArea AndAlso Not value) Then
					Me.DesetupSyncChangeLogArea(True, False)
				End If
				Me._alreadyFetchedChangeLogArea = Value
			End Set
		End Property

		''' <summary> Indicates if no related entity will result in a delete of this entity (false, default), or if no related entity will result in a new related entity only (true).</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property ChangeLogAreaReturnsNewIfNotFound() As Boolean
			Get
				Return Me._changeLogAreaReturnsNewIfNotFound
			End Get
			Set
				Me._changeLogAreaReturnsNewIfNotFound = value
			End Set
		End Property


		''' <summary> Gets / sets related entity of type 'EmpresaEntity' which has to be set using a fetch action earlier. If no related entity is set for this property, Nothing is returned.<br/><br/>
		''' When set to Nothing, the current set related entity will be de-referenced and marked for deletion.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set
				If (Me.IsDeserializing) Then
					Me.SetupSyncEmpresa(value)
				ElseIf value Is Nothing Then
					If Not Me._empresa Is Nothing Then
						Me._empresa.UnsetRelatedEntity(Me, "ChangeLog")
					End If
				ElseIf Not Object.ReferenceEquals(Me._empresa, value) Then
					value.SetRelatedEntity(Me, "ChangeLog")
				End If
			End Set
		End Property


		''' <summary> Indicates if fetching of related entity of type EmpresaEntity should always occur. </summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return Me._alwaysFetchEmpresa
			End Get
			Set
				Me._alwaysFetchEmpresa = value
			End Set
		End Property

		''' <summary> Indicates if fetching of related entity of type EmpresaEntity has been done. </summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return Me._alreadyFetchedEmpresa
			End Get
			Set
				If (Me._alreadyFetchedEmpresa AndAlso Not value) Then
					Me.DesetupSyncEmpresa(True, False)
				End If
				Me._alreadyFetchedEmpresa = Value
			End Set
		End Property

		''' <summary> Indicates if no related entity will result in a delete of this entity (false, default), or if no related entity will result in a new related entity only (true).</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return Me._empresaReturnsNewIfNotFound
			End Get
			Set
				Me._empresaReturnsNewIfNotFound = value
			End Set
		End Property


		''' <summary> Gets / sets related entity of type 'UsuarioEntity' which has to be set using a fetch action earlier. If no related entity is set for this property, Nothing is returned.<br/><br/>
		''' When set to Nothing, the current set related entity will be de-referenced and marked for deletion.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property Usuario() As UsuarioEntity
			Get
				Return GetSingleUsuario(False)
			End Get
			Set
				If (Me.IsDeserializing) Then
					Me.SetupSyncUsuario(value)
				ElseIf value Is Nothing Then
					If Not Me._usuario Is Nothing Then
						Me._usuario.UnsetRelatedEntity(Me, "ChangeLog")
					End If
				ElseIf Not Object.ReferenceEquals(Me._usuario, value) Then
					value.SetRelatedEntity(Me, "ChangeLog")
				End If
			End Set
		End Property


		''' <summary> Indicates if fetching of related entity of type UsuarioEntity should always occur. </summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchUsuario() As Boolean
			Get
				Return Me._alwaysFetchUsuario
			End Get
			Set
				Me._alwaysFetchUsuario = value
			End Set
		End Property

		''' <summary> Indicates if fetching of related entity of type UsuarioEntity has been done. </summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedUsuario() As Boolean
			Get
				Return Me._alreadyFetchedUsuario
			End Get
			Set
				If (Me._alreadyFetchedUsuario AndAlso Not value) Then
					Me.DesetupSyncUsuario(True, False)
				End If
				Me._alreadyFetchedUsuario = Value
			End Set
		End Property

		''' <summary> Indicates if no related entity will result in a delete of this entity (false, default), or if no related entity will result in a new related entity only (true).</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property UsuarioReturnsNewIfNotFound() As Boolean
			Get
				Return Me._usuarioReturnsNewIfNotFound
			End Get
			Set
				Me._usuarioReturnsNewIfNotFound = value
			End Set
		End Property



		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				' This entity is not in an inheritance hierarchy, so no subtype handling applies.
				Return InheritanceHierarchyType.None
			End Get
		End Property

		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(CysaTo.EntityType.ChangeLogEntity)
			End Get
		End Property

		#End Region

		''' <summary>
		''' Names of the related entity properties. They must match the strings used in the Select
		''' blocks and GetRelatedData. The private constructor blocks instances.
		''' </summary>
		Public NotInheritable Class MemberNames

			Public Shared ReadOnly ChangeLogAccionTipo As String = "ChangeLogAccionTipo"
			Public Shared ReadOnly ChangeLogArea As String = "ChangeLogArea"
			Public Shared ReadOnly Empresa As String = "Empresa"
			Public Shared ReadOnly Usuario As String = "Usuario"

			Private Sub New()
			End Sub
		End Class
	End Class
End Namespace
