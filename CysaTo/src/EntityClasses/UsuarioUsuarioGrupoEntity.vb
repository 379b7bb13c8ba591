Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'UsuarioUsuarioGrupo'.<br/><br/></summary>
	<Serializable()> _
	Public Class UsuarioUsuarioGrupoEntity
		Inherits CommonEntityBase


#Region "Class Member Declarations"
		Private WithEvents _usuario As UsuarioEntity
		Private _alwaysFetchUsuario As Boolean
		Private _alreadyFetchedUsuario As Boolean
		Private _usuarioReturnsNewIfNotFound As Boolean
		Private WithEvents _usuarioGrupo As UsuarioGrupoEntity
		Private _alwaysFetchUsuarioGrupo As Boolean
		Private _alreadyFetchedUsuarioGrupo As Boolean
		Private _usuarioGrupoReturnsNewIfNotFound As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Static CTor for setting up custom property hashtables.</summary>
		Shared Sub New()
			' Runs once per type. Every instance shares the same dictionaries.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>CTor</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal idusuario As System.Int32, ByVal idusuarioGrupo As System.Int32)
			Me.InitClassFetch(idusuario, idusuarioGrupo, Nothing, Nothing)
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal idusuario As System.Int32, ByVal idusuarioGrupo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idusuario, idusuarioGrupo, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal idusuario As System.Int32, ByVal idusuarioGrupo As System.Int32, ByVal validator As IValidator)
			Me.InitClassFetch(idusuario, idusuarioGrupo, validator, Nothing)
		End Sub

		''' <summary>CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
			_usuario = CType(info.GetValue("_usuario", GetType(UsuarioEntity)), UsuarioEntity)
			' Nothing comes back when the entity was marked for deletion, and then no AfterSave
			' handler is attached.
			If (Not _usuario Is Nothing) Then
				AddHandler _usuario.AfterSave, AddressOf OnEntityAfterSave
			End If
			_usuarioReturnsNewIfNotFound = info.GetBoolean("_usuarioReturnsNewIfNotFound")
			_alwaysFetchUsuario = info.GetBoolean("_alwaysFetchUsuario")
			_alreadyFetchedUsuario = info.GetBoolean("_alreadyFetchedUsuario")
			_usuarioGrupo = CType(info.GetValue("_usuarioGrupo", GetType(UsuarioGrupoEntity)), UsuarioGrupoEntity)
			If (Not _usuarioGrupo Is Nothing) Then
				AddHandler _usuarioGrupo.AfterSave, AddressOf OnEntityAfterSave
			End If
			_usuarioGrupoReturnsNewIfNotFound = info.GetBoolean("_usuarioGrupoReturnsNewIfNotFound")
			_alwaysFetchUsuarioGrupo = info.GetBoolean("_alwaysFetchUsuarioGrupo")
			_alreadyFetchedUsuarioGrupo = info.GetBoolean("_alreadyFetchedUsuarioGrupo")

			' Runs only after every member is read, so the fixup sees the restored related
			' entities and flags.
			FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor_AFTER_FIXUP
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub


		''' <summary>Desyncs the related entity of the FK field which was changed, or passes the change on to the base class.</summary>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' Field 0 is Idusuario and field 1 is IdusuarioGrupo, the same indexes used by the
			' properties and by Fetch. When a key changes, the cached related entity is detached
			' and marked unfetched, so the next read loads the one matching the new key.
			Select Case fieldIndex
				Case 0
					' The related entity is signalled but the FK field is not reset, because that
					' field already holds the new value.
					Me.DesetupSyncUsuario(True, False)
					Me._alreadyFetchedUsuario = False
					Exit Select
				Case 1
					Me.DesetupSyncUsuarioGrupo(True, False)
					Me._alreadyFetchedUsuarioGrupo = False
					Exit Select
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
					Exit Select
			End Select
		End Sub

		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Override to set the FK/PK relationship between the entity passed and the current entity object. </summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, a related entity that came with the data counts as fetched and is
			' not reloaded. A missing one loads lazily on first access.
			Me._alreadyFetchedUsuario = (Not Me._usuario Is Nothing)
			Me._alreadyFetchedUsuarioGrupo = (Not Me._usuarioGrupo Is Nothing)
		End Sub

		''' <summary>Retrieves all related entities of type 'RelationClasses.UsuarioUsuarioGrupoRelations', depending on the passed FieldName</summary>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return GetRelationsForField(fieldName)
		End Function

		''' <summary>Retrieves all related entities of type 'RelationClasses.UsuarioUsuarioGrupoRelations', depending on the passed FieldName</summary>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' An unknown field name gives an empty collection, never an error.
			Dim toReturn As RelationCollection = New RelationCollection()
			Select Case fieldName
				Case "Usuario"
					toReturn.Add(Relations.UsuarioEntityUsingIdusuario)
				Case "UsuarioGrupo"
					toReturn.Add(Relations.UsuarioGrupoEntityUsingIdusuarioGrupo)
			End Select
			Return toReturn
		End Function

		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim toSerialize As IEntity = Nothing
			Dim collectionToSerialize As IEntityCollection = Nothing
			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectInfo

			' __LLBLGENPRO_USER_CODE_REGION_END
			toSerialize = Nothing
			' An entity marked for deletion serializes Nothing instead of its related entities.
			' The deserializing constructor accepts Nothing for both.
			If Not Me.MarkedForDeletion Then
				toSerialize = Me._usuario
			End If
			' These key names must match the ones read in the deserializing constructor exactly.
			info.AddValue("_usuario", toSerialize)
			info.AddValue("_usuarioReturnsNewIfNotFound", Me._usuarioReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchUsuario", Me._alwaysFetchUsuario)
			info.AddValue("_alreadyFetchedUsuario", Me._alreadyFetchedUsuario)
			toSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				toSerialize = Me._usuarioGrupo
			End If
			info.AddValue("_usuarioGrupo", toSerialize)
			info.AddValue("_usuarioGrupoReturnsNewIfNotFound", Me._usuarioGrupoReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchUsuarioGrupo", Me._alwaysFetchUsuarioGrupo)
			info.AddValue("_alreadyFetchedUsuarioGrupo", Me._alreadyFetchedUsuarioGrupo)

			MyBase.GetObjectData(info, context)
		End Sub


		''' <summary>Sets the internal parameter related entity of the passed in proeprty to the passed in entity</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Usuario"
					' The flag is set before the assignment so the relation counts as fetched and
					' a later read does not reload it.
					Me._alreadyFetchedUsuario = True
					Me.Usuario = DirectCast(entity, UsuarioEntity)
				Case "UsuarioGrupo"
					Me._alreadyFetchedUsuarioGrupo = True
					Me.UsuarioGrupo = DirectCast(entity, UsuarioGrupoEntity)
			End Select
		End Sub

		''' <summary> Sets the related entity contained in a FK field to the entity passed in.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Usuario"
					Me.SetupSyncUsuario(relatedEntity)
				Case "UsuarioGrupo"
					Me.SetupSyncUsuarioGrupo(relatedEntity)
			End Select
		End Sub

		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity as IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Usuario"
					' Here the related entity is not signalled back, and the FK field is reset.
					DesetupSyncUsuario(False, True)
				Case "UsuarioGrupo"
					DesetupSyncUsuarioGrupo(False, True)
			End Select
		End Sub

		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			Dim toReturn As New System.Collections.Generic.List(Of IEntity)()
			' Only non-null related entities are listed. These are the entities this entity's key
			' fields point to.
			If Not Me._usuario Is Nothing Then
				toReturn.Add(Me._usuario)
			End If
			If Not Me._usuarioGrupo Is Nothing Then
				toReturn.Add(Me._usuarioGrupo)
			End If
			Return toReturn
		End Function

		''' <summary>
		''' Always empty: no entity is listed here.
		''' </summary>
		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			Dim toReturn As New System.Collections.Generic.List(Of IEntity)()

			Return toReturn
		End Function

		''' <summary>
		''' Always empty: this entity holds no related collections.
		''' </summary>
		Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of IEntityCollection)
			Dim toReturn As New System.Collections.Generic.List(Of IEntityCollection)()

			Return toReturn
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuario As System.Int32, ByVal idusuarioGrupo As System.Int32) As Boolean
			Return Me.FetchUsingPK(idusuario, idusuarioGrupo, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuario As System.Int32, ByVal idusuarioGrupo As System.Int32, ByVal prefetchPathToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Return Me.FetchUsingPK(idusuario, idusuarioGrupo, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuario As System.Int32, ByVal idusuarioGrupo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idusuario, idusuarioGrupo, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuario As System.Int32, ByVal idusuarioGrupo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idusuario, idusuarioGrupo, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary> Refetches this entity from the persistent storage</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' Uses the current key values, so changing Idusuario or IdusuarioGrupo first fetches a
			' different row.
			Return Fetch(Me.Idusuario, Me.IdusuarioGrupo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Tests the original field value as physically retrieved from the db for null, not using the IsNull() which looks at the current field value.</summary>
		''' <param name="fieldIndex">Index of the field to test if that field's original value is null</param>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As UsuarioUsuarioGrupoFieldIndex) As Boolean
			Return DirectCast(Me.Fields(CInt(fieldIndex)), IEntityFieldCore).IsNull
		End Function

		''' <summary>Tests the current field value for null, using the IsNull() which looks at the field value in the Fields collection.</summary>
		''' <param name="fieldIndex">Index of the field to test if the current field value is null</param>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As UsuarioUsuarioGrupoFieldIndex) As Boolean
			Return Me.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New UsuarioUsuarioGrupoRelations().GetAllRelations()
		End Function


		''' <summary> Retrieves the related entity of type 'UsuarioEntity' which is related to this entity.</summary>
		''' <returns>UsuarioEntity</returns>
		Public Overridable Function GetSingleUsuario() As UsuarioEntity
			Return GetSingleUsuario(False)
		End Function

		''' <summary> Retrieves the related entity of type 'UsuarioEntity' which is related to this entity.</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the in-memory entity of the same type and refetch again from the persistent storage.</param>
		''' <returns>UsuarioEntity</returns>
		Public Overridable Function GetSingleUsuario(ByVal forceFetch As Boolean) As UsuarioEntity
			' A lazy load runs only when the entity is not yet fetched, a refetch is forced, or
			' AlwaysFetchUsuario is on. It never runs while serializing, deserializing or in
			' design mode, so those paths never reach the database.
			If ((Not Me._alreadyFetchedUsuario) Or forceFetch Or Me._alwaysFetchUsuario) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				Dim fetchResult As Boolean
				Dim newEntity As UsuarioEntity
				Dim shouldProcess As Boolean = Me.CheckIfLazyLoadingShouldOccur(Relations.UsuarioEntityUsingIdusuario)
				newEntity = New UsuarioEntity()
				' The new entity joins this entity's transaction so its fetch runs inside it. It
				' leaves again further down if the fetch fails.
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(newEntity)
				End If
				fetchResult = False
				If shouldProcess Then
					fetchResult = newEntity.FetchUsingPK(Me.Idusuario)
				End If
				If fetchResult Then
					' With an active context, the context's own instance for this entity replaces
					' the freshly fetched one, so one object stands for it inside that context.
					If (Not Me.ActiveContext Is Nothing) Then
						newEntity = DirectCast(Me.ActiveContext.Get(newEntity), UsuarioEntity)
					End If
					Me.Usuario = newEntity
				Else
					' Not found with UsuarioReturnsNewIfNotFound set (the default) gives an empty
					' new UsuarioEntity. Cleared, the relation is set to Nothing.
					If Me._usuarioReturnsNewIfNotFound Then
						' __LLBLGENPRO_USER_CODE_REGION_START DoWhenUsuarioEntityIsNotFound
						' __LLBLGENPRO_USER_CODE_REGION_END
						If shouldProcess OrElse ((Not shouldProcess) AndAlso (Me._usuario Is Nothing)) Then
							Me.Usuario = newEntity
						End If
					Else
						Me.Usuario = Nothing
					End If
				End If
				' The flag is true only after a real fetch. After a miss or an empty new entity,
				' the next read tries the database again.
				Me._alreadyFetchedUsuario = fetchResult
				If Me.ParticipatesInTransaction AndAlso (Not fetchResult) Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return Me._usuario
		End Function

		''' <summary> Retrieves the related entity of type 'UsuarioGrupoEntity' which is related to this entity.</summary>
		''' <returns>UsuarioGrupoEntity</returns>
		Public Overridable Function GetSingleUsuarioGrupo() As UsuarioGrupoEntity
			Return GetSingleUsuarioGrupo(False)
		End Function

		''' <summary> Retrieves the related entity of type 'UsuarioGrupoEntity' which is related to this entity.</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the in-memory entity of the same type and refetch again from the persistent storage.</param>
		''' <returns>UsuarioGrupoEntity</returns>
		Public Overridable Function GetSingleUsuarioGrupo(ByVal forceFetch As Boolean) As UsuarioGrupoEntity
			' Same rules as GetSingleUsuario. Loading happens only when not fetched, forced or
			' AlwaysFetchUsuarioGrupo is on, and never while serializing, deserializing or in
			' design mode.
			If ((Not Me._alreadyFetchedUsuarioGrupo) Or forceFetch Or Me._alwaysFetchUsuarioGrupo) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				Dim fetchResult As Boolean
				Dim newEntity As UsuarioGrupoEntity
				Dim shouldProcess As Boolean = Me.CheckIfLazyLoadingShouldOccur(Relations.UsuarioGrupoEntityUsingIdusuarioGrupo)
				newEntity = New UsuarioGrupoEntity()
				' Joins the transaction for the fetch and is removed below if nothing was found.
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(newEntity)
				End If
				fetchResult = False
				If shouldProcess Then
					fetchResult = newEntity.FetchUsingPK(Me.IdusuarioGrupo)
				End If
				If fetchResult Then
					If (Not Me.ActiveContext Is Nothing) Then
						newEntity = DirectCast(Me.ActiveContext.Get(newEntity), UsuarioGrupoEntity)
					End If
					Me.UsuarioGrupo = newEntity
				Else
					' Not found gives an empty new UsuarioGrupoEntity when the flag is set,
					' otherwise Nothing. A suppressed load keeps any entity already related.
					If Me._usuarioGrupoReturnsNewIfNotFound Then
						' __LLBLGENPRO_USER_CODE_REGION_START DoWhenUsuarioGrupoEntityIsNotFound
						' __LLBLGENPRO_USER_CODE_REGION_END
						If shouldProcess OrElse ((Not shouldProcess) AndAlso (Me._usuarioGrupo Is Nothing)) Then
							Me.UsuarioGrupo = newEntity
						End If
					Else
						Me.UsuarioGrupo = Nothing
					End If
				End If
				' A miss leaves the flag false, so the next read fetches again.
				Me._alreadyFetchedUsuarioGrupo = fetchResult
				If Me.ParticipatesInTransaction AndAlso (Not fetchResult) Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return Me._usuarioGrupo
		End Function

		Protected Overrides Sub AddInternalsToContext()
			If (Not Me._usuario Is Nothing) Then
				Me._usuario.ActiveContext = Me.ActiveContext
			End If
			If (Not Me._usuarioGrupo Is Nothing) Then
				Me._usuarioGrupo.ActiveContext = Me.ActiveContext
			End If
		End Sub

		Protected Overrides Function InsertEntity() As Boolean
			' A new DAO is created for every insert, and the save runs in this entity's
			' transaction.
			Dim dao As UsuarioUsuarioGrupoDAO = DirectCast(Me.CreateDAOInstance(), UsuarioUsuarioGrupoDAO)
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As UsuarioUsuarioGrupoDAO = DirectCast(Me.CreateDAOInstance(), UsuarioUsuarioGrupoDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		''' <summary>
		''' The restriction predicate is passed to the DAO along with the fields and transaction.
		''' </summary>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As UsuarioUsuarioGrupoDAO = DirectCast(Me.CreateDAOInstance(), UsuarioUsuarioGrupoDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary>
		''' An empty entity always starts as new with a fresh fields object.
		''' </summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			Me.OnInitializing()

			Me.Fields = CreateFields()
			Me.IsNew = True
			Me.Validator = validatorToUse
			Me.InitClassMembers()
			Me.OnInitialized()
		End Sub

		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioUsuarioGrupoEntity)
		End Function

		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary> Creates and returns a sub-set of related data for this entity.</summary>
		''' <returns>relateddata of this entity</returns>
		Public Overrides Function GetRelatedData() As System.Collections.Generic.Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()

			toReturn.Add("Usuario", Me._usuario)
			toReturn.Add("UsuarioGrupo", Me._usuarioGrupo)
			Return toReturn
		End Function

		''' <summary> Initializes this entity object (instance), with data from the database.</summary>
		Protected Overridable Sub InitClassFetch(ByVal idusuario As System.Int32, ByVal idusuarioGrupo As System.Int32, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			' Members are reset and the fields created before the fetch, because Fetch writes the
			' keys into those fields.
			Me.OnInitializing()

			Me.Validator = validator
			Me.InitClassMembers()
			Me.Fields = CreateFields()

			' Fetch - fetch the entity from the persistence
			Dim wasSuccesful As Boolean = Fetch(idusuario, idusuarioGrupo, prefetchPathToUse, Nothing, Nothing)
			' A row that was not found leaves the entity marked new.
			Me.IsNew = Not wasSuccesful

			Me.OnInitialized()
		End Sub

		''' <summary>Initialize the class members to their intial value</summary>
		Private Sub InitClassMembers()

			Me._usuario = Nothing
			' Both related entities default to returning an empty new object when not found, and
			' to lazy loading on demand.
			Me._usuarioReturnsNewIfNotFound = True
			Me._alwaysFetchUsuario = False
			Me._alreadyFetchedUsuario = False
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers_UsuarioGrupo
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me._usuarioGrupo = Nothing
			Me._usuarioGrupoReturnsNewIfNotFound = True
			Me._alwaysFetchUsuarioGrupo = False
			Me._alreadyFetchedUsuarioGrupo = False

			' Dependency injection runs after every member has its initial value.
			PerformDependencyInjection()

			OnInitClassMembersComplete()
		End Sub

		''' <summary>Sets up the custom properties for the entity's fields.</summary>
		''' <remarks>Will also initialize the _customProperties and _fieldsCustomProperties member variables.</remarks>
		Private Shared Sub SetupCustomPropertyHashtables()
			' The type-level dictionary stays empty, and each field gets its own empty dictionary.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idusuario", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdusuarioGrupo", fieldHashtable)
		End Sub
		Private Sub DesetupSyncUsuario(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			Dim relatedEntity As IEntity=Me._usuario
			' A new delegate to the same method is created for removal. .NET delegate equality
			' compares target and method, so it matches the one added earlier.
			Dim handlerInstance As System.ComponentModel.PropertyChangedEventHandler = New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnUsuarioPropertyChanged)
			' The integer array lists the FK field indexes to reset, here field 0, Idusuario.
			PerformDesetupSyncRelatedEntity(relatedEntity, handlerInstance, "Usuario", GetRelationsForField("Usuario")(0), True, signalRelatedEntity, "UsuarioUsuarioGrupo", resetFKFields, New Integer() {0})
			Me._usuario = nothing
		End Sub

		Private Sub SetupSyncUsuario(ByVal relatedEntity As IEntity)
			' Assigning the instance already related does nothing, so no detach and reattach
			' happens.
			If Not Object.ReferenceEquals(Me._usuario, relatedEntity) Then
				' The previous entity is detached first, signalled and with its FK field reset,
				' before the new one is attached.
				DesetupSyncUsuario(True, True)
				Me._usuario = DirectCast(relatedEntity, UsuarioEntity)
				Dim handlerInstance As System.ComponentModel.PropertyChangedEventHandler = New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnUsuarioPropertyChanged)
				' Receives the current fetched flag, so callers that set it beforehand decide how
				' the attached entity is treated.
				PerformSetupSyncRelatedEntity(Me._usuario, handlerInstance, "Usuario", Relations.UsuarioEntityUsingIdusuario, True, Me._alreadyFetchedUsuario, New String() {})
			End If
		End Sub

		''' <summary>Event Handler for property changed event in the related entity. This is the code for PropertyChanged for FK fields.</summary>
		''' <param name="sender">Sender of the event.</param>
		''' <param name="e">Event arguments.</param>
		Private Sub OnUsuarioPropertyChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			' No property of the related entity is copied into this one. The handler exists only
			' to be attached and detached.
			Select Case e.PropertyName
				Case Else
					Exit Select
			End Select
		End Sub
		Private Sub DesetupSyncUsuarioGrupo(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			Dim relatedEntity As IEntity=Me._usuarioGrupo
			Dim handlerInstance As System.ComponentModel.PropertyChangedEventHandler = New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnUsuarioGrupoPropertyChanged)
			' Resets field 1, IdusuarioGrupo, when resetFKFields is true.
			PerformDesetupSyncRelatedEntity(relatedEntity, handlerInstance, "UsuarioGrupo", GetRelationsForField("UsuarioGrupo")(0), True, signalRelatedEntity, "UsuarioUsuarioGrupo", resetFKFields, New Integer() {1})
			Me._usuarioGrupo = nothing
		End Sub

		Private Sub SetupSyncUsuarioGrupo(ByVal relatedEntity As IEntity)
			If Not Object.ReferenceEquals(Me._usuarioGrupo, relatedEntity) Then
				DesetupSyncUsuarioGrupo(True, True)
				Me._usuarioGrupo = DirectCast(relatedEntity, UsuarioGrupoEntity)
				Dim handlerInstance As System.ComponentModel.PropertyChangedEventHandler = New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnUsuarioGrupoPropertyChanged)
				PerformSetupSyncRelatedEntity(Me._usuarioGrupo, handlerInstance, "UsuarioGrupo", Relations.UsuarioGrupoEntityUsingIdusuarioGrupo, True, Me._alreadyFetchedUsuarioGrupo, New String() {})
			End If
		End Sub

		''' <summary>Event Handler for property changed event in the related entity. This is the code for PropertyChanged for FK fields.</summary>
		''' <param name="sender">Sender of the event.</param>
		''' <param name="e">Event arguments.</param>
		Private Sub OnUsuarioGrupoPropertyChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
					Exit Select
			End Select
		End Sub


		''' <summary> Fetches the contents of this entity from the persistent storage.</summary>
		Private Function Fetch(ByVal idusuario As System.Int32, ByVal idusuarioGrupo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()
				' The key values go into fields 0 and 1 before the DAO call, because FetchExisting
				' reads the key from this entity's fields.
				CType(Me.Fields(0), IEntityFieldCore).ForcedCurrentValueWrite(idusuario)
				CType(Me.Fields(1), IEntityFieldCore).ForcedCurrentValueWrite(idusuarioGrupo)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success means the fields ended in the Fetched state. A missing row returns False
				' rather than throwing.
				Return (Me.Fields.State = EntityState.Fetched)
			Finally
				OnFetchComplete()
			End Try
		End Function

		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioUsuarioGrupoDAO()
		End Function

		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New UsuarioUsuarioGrupoEntityFactory()	
		End Function

#Region "Class Property Declarations"
		''' <summary>Returns a new relations object for this entity type.</summary>
		Public Shared ReadOnly Property Relations() As UsuarioUsuarioGrupoRelations
			Get
				' Each call returns a new relations object, so callers never share or modify one
				' instance.
				Return New UsuarioUsuarioGrupoRelations()
			End Get
		End Property


		''' <summary>The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() as Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement object which will retrieve all related entities of type UsuarioEntity over the m:1 relation they have, using the relation between the fields: UsuarioUsuarioGrupo.Idusuario - Usuario.Idusuario</summary>
		Public Shared ReadOnly Property PrefetchPathUsuario() as IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New UsuarioCollection(), GetRelationsForField("Usuario")(0), 46, 32, 0, Nothing, Nothing, Nothing, "Usuario", CType(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, SD.LLBLGen.Pro.ORMSupportClasses.RelationType))
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement object which will retrieve all related entities of type UsuarioGrupoEntity over the m:1 relation they have, using the relation between the fields: UsuarioUsuarioGrupo.IdusuarioGrupo - UsuarioGrupo.IdusuarioGrupo</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioGrupo() as IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New UsuarioGrupoCollection(), GetRelationsForField("UsuarioGrupo")(0), 46, 43, 0, Nothing, Nothing, Nothing, "UsuarioGrupo", CType(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, SD.LLBLGen.Pro.ORMSupportClasses.RelationType))
			End Get
		End Property


		''' <summary>The name of the entity, which is in the current language the friendly name.</summary>
		<System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "UsuarioUsuarioGrupoEntity"
			End Get
		End Property


		''' <summary>Returns the custom properties (as key-value pairs) for this Entity.</summary>
		<System.Xml.Serialization.XmlIgnore(), System.ComponentModel.Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() as Dictionary(Of String, String)
			Get
				Return CustomProperties
			End Get
		End Property


		''' <summary>The custom properties for the type of this entity instance's fields collection. The returned hashtable contains per fieldname a hashtable of its custom properties.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() as Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>Returns the custom properties (as key-value pairs per field) for this entity's fields.</summary>
		<System.Xml.Serialization.XmlIgnore(), System.ComponentModel.Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() as Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>Represents the field mapping to the database field: UsuarioUsuarioGrupo.Idusuario</summary>
		Public Overridable Property Idusuario() As System.Int32
			Get 
				Return CType(GetValue(0, True), System.Int32)
			End Get
			Set
				SetValue(0, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapping to the database field: UsuarioUsuarioGrupo.IdusuarioGrupo</summary>
		Public Overridable Property IdusuarioGrupo() As System.Int32
			Get 
				Return CType(GetValue(1, True), System.Int32)
			End Get
			Set
				SetValue(1, value, True)
			End Set
		End Property


		''' <summary>Gets or sets the related UsuarioEntity instance, related over the m:1 relation they have using the relation between the fields: UsuarioUsuarioGrupo.Idusuario - Usuario.Idusuario.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property Usuario() As UsuarioEntity
			Get
				' Reading this property may hit the database through lazy loading.
				Return GetSingleUsuario(False)
			End Get
			Set(ByVal value As UsuarioEntity)
				' During deserialization the entity is attached directly.
				If Me.IsDeserializing Then
					SetupSyncUsuario(value)
				Else
					' Outside deserialization the change goes to the related entity's
					' SetRelatedEntity or UnsetRelatedEntity. Setting Nothing with nothing
					' related, or the same instance again, does nothing.
					If value Is Nothing Then
						If Not Me._usuario Is Nothing Then
							Me._usuario.UnsetRelatedEntity(Me, "UsuarioUsuarioGrupo")
						End If
					Else
						If value IsNot Me._usuario Then
							value.SetRelatedEntity(Me, "UsuarioUsuarioGrupo")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets or sets the flag to indicate if the related entity is to be eagerly fetched or not in a prefetch action called directly on this entity object. If the relation is also defining the prefetch path as mandatory relation, it will be fetched eagerly always, regardless of this setting.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuario() As Boolean
			Get
				Return Me._alwaysFetchUsuario
			End Get
			Set
				Me._alwaysFetchUsuario = value
			End Set
		End Property

		''' <summary>Gets / sets flag which indicates whether the related entity UsuarioEntity has been fetched. Is false if the related entity has never been fetched, or is not related to this entity.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuario() As Boolean
			Get
				Return Me._alreadyFetchedUsuario
			End Get
			Set
				' Turning the flag from true to false drops the cached entity, so the next read
				' fetches it again.
				If Me._alreadyFetchedUsuario AndAlso Not value Then
					Me.DesetupSyncUsuario(True, False)
				End If
				Me._alreadyFetchedUsuario = value
			End Set
		End Property

		''' <summary>Gets / sets flag which indicates whether theBL should return a new object if the related UsuarioEntity is not found, or that null should be returned.</summary>
		<Browsable(False)> _
		Public Property UsuarioReturnsNewIfNotFound() As Boolean
			Get
				Return Me._usuarioReturnsNewIfNotFound
			End Get
			Set
				Me._usuarioReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Gets or sets the related UsuarioGrupoEntity instance, related over the m:1 relation they have using the relation between the fields: UsuarioUsuarioGrupo.IdusuarioGrupo - UsuarioGrupo.IdusuarioGrupo.</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable Property UsuarioGrupo() As UsuarioGrupoEntity
			Get
				' Reading this property may hit the database through lazy loading.
				Return GetSingleUsuarioGrupo(False)
			End Get
			Set(ByVal value As UsuarioGrupoEntity)
				' During deserialization the entity is attached directly. Otherwise the related
				' entity's SetRelatedEntity or UnsetRelatedEntity is called.
				If Me.IsDeserializing Then
					SetupSyncUsuarioGrupo(value)
				Else
					If value Is Nothing Then
						If Not Me._usuarioGrupo Is Nothing Then
							Me._usuarioGrupo.UnsetRelatedEntity(Me, "UsuarioUsuarioGrupo")
						End If
					Else
						If value IsNot Me._usuarioGrupo Then
							value.SetRelatedEntity(Me, "UsuarioUsuarioGrupo")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets or sets the flag to indicate if the related entity is to be eagerly fetched or not in a prefetch action called directly on this entity object. If the relation is also defining the prefetch path as mandatory relation, it will be fetched eagerly always, regardless of this setting.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioGrupo() As Boolean
			Get
				Return Me._alwaysFetchUsuarioGrupo
			End Get
			Set
				Me._alwaysFetchUsuarioGrupo = value
			End Set
		End Property

		''' <summary>Gets / sets flag which indicates whether the related entity UsuarioGrupoEntity has been fetched. Is false if the related entity has never been fetched, or is not related to this entity.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioGrupo() As Boolean
			Get
				Return Me._alreadyFetchedUsuarioGrupo
			End Get
			Set
				' Turning the flag from true to false drops the cached entity, so the next read
				' fetches it again.
				If Me._alreadyFetchedUsuarioGrupo AndAlso Not value Then
					Me.DesetupSyncUsuarioGrupo(True, False)
				End If
				Me._alreadyFetchedUsuarioGrupo = value
			End Set
		End Property

		''' <summary>Gets / sets flag which indicates whether theBL should return a new object if the related UsuarioGrupoEntity is not found, or that null should be returned.</summary>
		<Browsable(False)> _
		Public Property UsuarioGrupoReturnsNewIfNotFound() As Boolean
			Get
				Return Me._usuarioGrupoReturnsNewIfNotFound
			End Get
			Set
				Me._usuarioGrupoReturnsNewIfNotFound = value
			End Set
		End Property

		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Protected  Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Protected  Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property


		''' <summary>Returns the value of the entity type of this entity.</summary>
		<System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 46
			End Get
		End Property

#End Region

		''' <summary>Names of the related member properties.</summary>
		Public NotInheritable Class MemberNames
			Public Shared ReadOnly Usuario As String = "Usuario"
			Public Shared ReadOnly UsuarioGrupo As String = "UsuarioGrupo"

			''' <summary>
			''' The private constructor leaves only the shared name constants usable.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

#Region "Custom Entity code"

		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityCode
		' __LLBLGENPRO_USER_CODE_REGION_END

#End Region

	End Class

' __LLBLGENPRO_USER_CODE_REGION_START AdditionalClasses
' __LLBLGENPRO_USER_CODE_REGION_END
End Namespace
