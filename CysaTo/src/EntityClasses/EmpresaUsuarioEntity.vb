Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.DaoClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'EmpresaUsuario'.
	''' </summary>
	<Serializable()> _
	Public Class EmpresaUsuarioEntity
		Inherits CommonEntityBase
#Region "Class Member Declarations"
		Private WithEvents _empresa As EmpresaEntity
		''' <summary>
		''' Per relation: whether every read reloads, whether the held instance came from a
		''' successful load, and whether a missing row yields a new entity instead of Nothing.
		''' </summary>
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		Private WithEvents _usuario As UsuarioEntity
		Private _alwaysFetchUsuario, _alreadyFetchedUsuario, _usuarioReturnsNewIfNotFound As Boolean
		''' <summary>
		''' Created once by the shared constructor and shared by all instances. Each field gets an
		''' empty dictionary of its own.
		''' </summary>
		Shared _customProperties As Dictionary(Of String, String)
		Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

#Region "Class Property Declarations"
		''' <summary>Returns a hashtable with the custom properties for this entity-type.</summary>
		Public Shared Shadows ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns a hashtable with the custom properties for the fields for this entity-type.</summary>
		Public Shared Shadows ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property
#End Region

#Region "Class Constructors"
		''' <summary>Static CTor for setting up custom property hashtables.</summary>
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>CTor</summary>
		Public Sub New()
			' Creates an empty new entity with no validator.
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idempresa">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="idusuario">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		Public Sub New(ByVal idempresa As System.Int32, ByVal idusuario As System.Int32)
			' Fetches immediately. If the row is missing, the entity stays new with these key
			' values set.
			Me.InitClassFetch(idempresa, idusuario, Nothing, Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idempresa">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="idusuario">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal idempresa As System.Int32, ByVal idusuario As System.Int32, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idempresa, idusuario, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idempresa">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="idusuario">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="validator">The custom validator object for this EmpresaUsuarioEntity</param>
		Public Sub New(ByVal idempresa As System.Int32, ByVal idusuario As System.Int32, ByVal validator As IValidator)
			Me.InitClassFetch(idempresa, idusuario, validator, Nothing)
		End Sub

		''' <summary>CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)

			'Deserialization of Fields happens inside the base class.
			'Deserialization code for Entity 'Empresa'
			Me._empresa = DirectCast(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			' Handlers are not serialized, so the AfterSave subscription is attached again to any
			' related instance that came back.
			If Not Me._empresa Is Nothing Then
				AddHandler Me._empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			Me._alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			Me._alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")

			'Deserialization code for Entity 'Usuario'
			Me._usuario = DirectCast(info.GetValue("_usuario", GetType(UsuarioEntity)), UsuarioEntity)
			If Not Me._usuario Is Nothing Then
				' Handlers are not serialized, so AfterSave is attached again to a restored
				' Usuario.
				AddHandler Me._usuario.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._usuarioReturnsNewIfNotFound = info.GetBoolean("_usuarioReturnsNewIfNotFound")
			Me._alwaysFetchUsuario = info.GetBoolean("_alwaysFetchUsuario")
			Me._alreadyFetchedUsuario = info.GetBoolean("_alreadyFetchedUsuario")

			' Runs after both related members are restored, so the base fixups see the complete
			' object.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub
#End Region


		''' <summary> Performs the desync setup required for the fields mapping to foreign keys in this entity. This method is
		''' only called if the entity has been deserialized. </summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' This runs only for a deserialized entity whose foreign key field changed. The held
			' related instance no longer matches the key, so it is dropped and its already-fetched
			' flag cleared. The next read then loads the row for the new key. The foreign key is
			' not reset because that field was just set.
			Select Case fieldIndex
				Case EmpresaUsuarioFieldIndex.Idempresa
					Me.DesetupSyncEmpresa(True, False)
					Me._alreadyFetchedEmpresa = False
				Case EmpresaUsuarioFieldIndex.Idusuario
					Me.DesetupSyncUsuario(True, False)
					Me._alreadyFetchedUsuario = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub


		''' <summary> Gets the inheritance information for the entity as the entity is defined in an inheritance structure </summary>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function


		''' <summary> Post read code. Sets the already-fetched flags according to the related entities read.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, a relation counts as fetched only if the XML carried that related
			' object. Absent ones are loaded lazily on the next read.
			Me._alreadyFetchedEmpresa = (Not Me._empresa Is Nothing)
			Me._alreadyFetchedUsuario = (Not Me._usuario Is Nothing)
		End Sub


		''' <summary> Gets the relation objects which represent the relation the fieldName specified is mapped on. </summary>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return EmpresaUsuarioEntity.GetRelationsForField(fieldName)
		End Function


		''' <summary> Gets the relation objects which represent the relation the fieldName specified is mapped on. </summary>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' An unknown field name gives an empty collection, not an error. Each known name
			' yields exactly one relation, which the prefetch path properties read at index 0.
			Dim toReturn As New RelationCollection()
			Select Case fieldName
				Case "Empresa"
					toReturn.Add(Relations.EmpresaEntityUsingIdempresa)
				Case "Usuario"
					toReturn.Add(Relations.UsuarioEntityUsingIdusuario)
				Case Else
			End Select
			Return toReturn
		End Function


		''' <summary> ISerializable member. Does custom serialization so event handlers do not get serialized. Serializes entity 
		''' fields which aren't derived from other entities, and serializes members from this class.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As StreamingContext)
			Dim toReturn As IEntity = Nothing
			Dim collection As IEntityCollection = Nothing

			'Serialization of Fields happens inside the base class.
			'Serialization code for Entity 'Empresa'
			toReturn = Nothing
			' An entity marked for deletion serializes its related Empresa as Nothing, so the
			' deleted link does not carry the company along.
			If Not MarkedForDeletion Then
				toReturn = Me._empresa
			End If
			info.AddValue("_empresa", toReturn)
			info.AddValue("_empresaReturnsNewIfNotFound", Me._empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", Me._alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", Me._alreadyFetchedEmpresa)

			'Serialization code for Entity 'Usuario'
			toReturn = Nothing
			' An entity marked for deletion serializes its related Usuario as Nothing.
			If Not MarkedForDeletion Then
				toReturn = Me._usuario
			End If
			info.AddValue("_usuario", toReturn)
			info.AddValue("_usuarioReturnsNewIfNotFound", Me._usuarioReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchUsuario", Me._alwaysFetchUsuario)
			info.AddValue("_alreadyFetchedUsuario", Me._alreadyFetchedUsuario)

			' Fields are written by the base class after this class's own members, matching the
			' order the deserialization constructor reads them back.
			MyBase.GetObjectData(info, context)
		End Sub


		''' <summary> Sets the related entity property to the entity specified. This method is only called from within the framework, don't call this yourself. </summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Empresa"
					' The flag is set before the assignment. An entity handed in by the framework,
					' for example from a prefetch path, then counts as loaded, and a later read
					' does not query for it again.
					Me._alreadyFetchedEmpresa = True
					Me.Empresa = DirectCast(entity, EmpresaEntity)
				Case "Usuario"
					' Set before the assignment, so an entity handed in by the framework is not
					' lazily loaded again.
					Me._alreadyFetchedUsuario = True
					Me.Usuario = DirectCast(entity, UsuarioEntity)
				Case Else
			End Select
		End Sub


		''' <summary> Sets the related entity property to the entity specified. This method is only called from within the framework, don't call this yourself. </summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Empresa"
					Me.SetupSyncEmpresa(relatedEntity)
				Case "Usuario"
					Me.SetupSyncUsuario(relatedEntity)
				Case Else
			End Select
		End Sub


		''' <summary> Unsets the related entity property to the entity specified. This method is only called from within the framework, don't call this yourself. </summary>
		''' <param name="relatedEntity">Entity to unset as related entity</param>
		''' <param name="fieldName">Name of the field which holds the relation.</param>
		''' <param name="signalRelatedEntityManyToOne">Unused in this overload, needed for override in EntityBase</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Empresa"
					' The unset comes from the related side, so it is not signalled back. The
					' foreign key field is reset because the link is removed.
					Me.DesetupSyncEmpresa(False, True)
				Case "Usuario"
					Me.DesetupSyncUsuario(False, True)
				Case Else
			End Select
		End Sub


		''' <summary> Gets a list of all entities this entity depends upon. </summary>
		''' <returns>A list with the depending related entities</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()
			' Only instances actually held are listed. Unloaded relations are not fetched here.
			If Not Me._empresa Is Nothing Then
				toReturn.Add(Me._empresa)
			End If
			If Not Me._usuario Is Nothing Then
				toReturn.Add(Me._usuario)
			End If
			Return toReturn
		End Function


		''' <summary> Gets a list of all entities which depend on this entity. </summary>
		''' <returns>A list with the dependent related entities</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' Always empty. The held Empresa and Usuario are reported by
			' GetDependingRelatedEntities instead.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function


		''' <summary> Gets a list of all entity collections stored as member variables in this entity. </summary>
		''' <returns>A list with the member entity collections</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' This entity holds no entity collections, so the list is always empty.
			Dim toReturn As New List(Of IEntityCollection)()
			Return toReturn
		End Function


		''' <summary> Fetches the entity's data from the persistent storage using the values in to the passed arguments.</summary>
		''' <param name="idempresa">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="idusuario">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idempresa As System.Int32, ByVal idusuario As System.Int32) As Boolean
			Return FetchUsingPK(idempresa, idusuario, Nothing, Nothing, Nothing)
		End Function


		''' <summary> Fetches the entity's data from the persistent storage using the values in to the passed arguments.</summary>
		''' <param name="idempresa">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="idusuario">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idempresa As System.Int32, ByVal idusuario As System.Int32, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idempresa, idusuario, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> Fetches the entity's data from the persistent storage using the values in to the passed arguments.</summary>
		''' <param name="idempresa">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="idusuario">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use</param>
		''' <param name="contextToUse">The Context instance to use. Only used when the prefetchPathToUse is not empty.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idempresa As System.Int32, ByVal idusuario As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idempresa, idusuario, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary> Fetches the entity's data from the persistent storage using the values in to the passed arguments.</summary>
		''' <param name="idempresa">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="idusuario">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use</param>
		''' <param name="contextToUse">The Context instance to use. Only used when the prefetchPathToUse is not empty.</param>
		''' <param name="excludedIncludedFields">The list of fields to exclude or include from the fetch</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idempresa As System.Int32, ByVal idusuario As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idempresa, idusuario, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function


		''' <summary>Refetches this entity from the persistent storage</summary>
		''' <returns>True if Refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' Uses the key values currently in the fields. A key changed in memory therefore
			' fetches a different row.
			Return Fetch(Me.Idempresa, Me.Idusuario, Nothing, Nothing, Nothing)
		End Function


		''' <summary> Tests if the original field value of the field specified is null. </summary>
		''' <param name="fieldIndex">fieldindex of field to test original value for for null</param>
		''' <returns>true if original value is null, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As EmpresaUsuarioFieldIndex) As Boolean
			Return Me.Fields(fieldIndex).IsNull
		End Function


		''' <summary> Tests if the current field value of the field specified is null. </summary>
		''' <param name="fieldIndex">fieldindex of field to test current value for for null</param>
		''' <returns>true if current value is null, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As EmpresaUsuarioFieldIndex) As Boolean
			Return Me.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function


		''' <summary> Gets a list of all the IEntityRelation objects for the relations defined for this entity. </summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New EmpresaUsuarioRelations().GetAllRelations()
		End Function


		''' <summary> Retrieves the related entity of type 'Empresa', using a relation of type 'm:1'  </summary>
		''' <returns>A fetched entity of type 'EmpresaEntity' if the relation was successfully resolved, otherwise Nothing</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function


		''' <summary> Retrieves the related entity of type 'Empresa', using a relation of type 'm:1'  </summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'EmpresaEntity' if the relation was successfully resolved, otherwise Nothing</returns>
		Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
			' Loads only when nothing is cached yet, when a refetch is forced, or when
			' AlwaysFetchEmpresa is set. It never loads while the entity is being serialized,
			' deserialized or used in design mode, so those steps don't touch the database.
			If (Not _alreadyFetchedEmpresa Or forceFetch Or _alwaysFetchEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(EmpresaUsuarioEntity.Relations.EmpresaEntityUsingIdempresa)
				Dim newEntity As EmpresaEntity = New EmpresaEntity()
				Dim fetchResult As Boolean = False
				' The new entity joins this entity's transaction before the fetch, so the read
				' runs on the same connection. It is removed again below if the fetch fails.
				If (Me.ParticipatesInTransaction) Then
					Me.Transaction.Add(newEntity)
				End If
				If performLazyLoading Then
					' The company is found by this entity's Idempresa value.
					fetchResult = newEntity.FetchUsingPK(Me.Idempresa)
				End If
				If fetchResult Then
					' With an active context, the context's instance for the same row replaces the
					' freshly fetched one. Related reads then share one object per row within that
					' context.
					If Not Me.ActiveContext Is Nothing Then
						newEntity = CType(Me.ActiveContext.Get(newEntity), EmpresaEntity)
					End If
					Me.Empresa = newEntity
				ElseIf _empresaReturnsNewIfNotFound Then
					' When no lazy load ran, an Empresa already held is kept. The new empty entity
					' is handed out only if nothing is held, so a missing row never replaces an
					' instance that was set by hand.
					If performLazyLoading OrElse (Not performLazyLoading AndAlso _empresa Is Nothing) Then
						Me.Empresa = newEntity
					End If
				Else
					Me.Empresa = Nothing
				End If
				' Only a successful fetch counts as fetched. After a miss, even one that handed
				' out a new empty entity, the next read tries the database again.
				_alreadyFetchedEmpresa = fetchResult
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return _empresa
		End Function


		''' <summary> Retrieves the related entity of type 'Usuario', using a relation of type 'm:1'  </summary>
		''' <returns>A fetched entity of type 'UsuarioEntity' if the relation was successfully resolved, otherwise Nothing</returns>
		Public Overridable Function GetSingleUsuario() As UsuarioEntity
			Return GetSingleUsuario(False)
		End Function


		''' <summary> Retrieves the related entity of type 'Usuario', using a relation of type 'm:1'  </summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entity and will refetch the entity from the persistent storage</param>
		''' <returns>A fetched entity of type 'UsuarioEntity' if the relation was successfully resolved, otherwise Nothing</returns>
		Public Overridable Function GetSingleUsuario(ByVal forceFetch As Boolean) As UsuarioEntity
			' Loads only when nothing is cached, a refetch is forced, or AlwaysFetchUsuario is
			' set, and never during serialization, deserialization or design mode.
			If (Not _alreadyFetchedUsuario Or forceFetch Or _alwaysFetchUsuario) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(EmpresaUsuarioEntity.Relations.UsuarioEntityUsingIdusuario)
				Dim newEntity As UsuarioEntity = New UsuarioEntity()
				Dim fetchResult As Boolean = False
				' Joins this entity's transaction before the fetch and is removed again if the
				' fetch fails.
				If (Me.ParticipatesInTransaction) Then
					Me.Transaction.Add(newEntity)
				End If
				If performLazyLoading Then
					' The user is found by this entity's Idusuario value.
					fetchResult = newEntity.FetchUsingPK(Me.Idusuario)
				End If
				If fetchResult Then
					' With an active context, the context's instance for the same row is used
					' instead of the fresh one.
					If Not Me.ActiveContext Is Nothing Then
						newEntity = CType(Me.ActiveContext.Get(newEntity), UsuarioEntity)
					End If
					Me.Usuario = newEntity
				ElseIf _usuarioReturnsNewIfNotFound Then
					' Without a lazy load, a Usuario already held is kept. The empty entity is
					' used only when none is held.
					If performLazyLoading OrElse (Not performLazyLoading AndAlso _usuario Is Nothing) Then
						Me.Usuario = newEntity
					End If
				Else
					Me.Usuario = Nothing
				End If
				' A miss leaves the flag false, so the next read queries again.
				_alreadyFetchedUsuario = fetchResult
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return _usuario
		End Function


		''' <summary> Adds the internals to the active context. </summary>
		Protected Overrides Sub AddInternalsToContext()
			' Related instances already held are moved into this entity's context, so they resolve
			' to that context's shared instances.
			If Not Me._empresa Is Nothing Then
				Me._empresa.ActiveContext = Me.ActiveContext
			End If
			If Not Me._usuario Is Nothing Then
				Me._usuario.ActiveContext = Me.ActiveContext
			End If
		End Sub


		''' <summary> Inserts the entity to the database. Forwards the call to the DAO. </summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As EmpresaUsuarioDAO = DirectCast(Me.CreateDAOInstance(), EmpresaUsuarioDAO)
			' The DAO uses this entity's transaction, if any, so the insert commits or rolls back
			' with it.
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function


		''' <summary> Updates the entity to the database. Forwards the call to the DAO.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As EmpresaUsuarioDAO = DirectCast(Me.CreateDAOInstance(), EmpresaUsuarioDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		''' <summary> Updates the entity to the database, applying the restriction specified. Forwards the call to the DAO.</summary>
		''' <param name="updateRestriction">Additional filtering to apply when updating the row(s)</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As EmpresaUsuarioDAO = DirectCast(Me.CreateDAOInstance(), EmpresaUsuarioDAO)
			' The restriction is applied on top of the key filter. If it excludes the row, nothing
			' is updated and the result reflects that.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function


		''' <summary> Initializes the class by making the object a new object without any data. Only used in constructors.</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			Me.OnInitializing()

			' A fresh entity gets its fields before the members are reset and starts as new, so a
			' save inserts it.
			Me.Fields = Me.CreateFields()
			IsNew = True
			Me.Validator = validatorToUse

			InitClassMembers()

			OnInitialized()
		End Sub


		''' <summary> Creates this entity's Fields collection</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.EmpresaUsuarioEntity)
		End Function


		''' <summary> Creates a new transaction object. </summary>
		''' <param name="levelOfIsolation">The requested IsolationLevel</param>
		''' <param name="name">The requested name for the transaction for logging purposes </param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary> Creates the ITypeDefaultValue instance used to provide default values for value types which aren't of type nullable(of T)</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary> Gets all related data objects, stored by name. </summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			toReturn.Add("Empresa", _empresa)
			toReturn.Add("Usuario", _usuario)
			Return toReturn
		End Function

		''' <summary> Initializes the the entity and fetches the data related to the entity in this entity.</summary>
		''' <param name="idempresa">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="idusuario">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="validatorToUse">The validator object for this EmpresaUsuarioEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(ByVal idempresa As System.Int32, ByVal idusuario As System.Int32, ByVal validatorToUse As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validatorToUse
			InitClassMembers()
			' The fields must exist before Fetch, because Fetch writes the key values into them.
			Me.Fields = CreateFields()
			Dim wasSuccesful As Boolean = Fetch(idempresa, idusuario, prefetchPathToUse, Nothing, Nothing)
			' A missing row leaves the entity new, still holding the requested key values, so a
			' later save treats it as an insert.
			IsNew = Not wasSuccesful
			OnInitialized()
		End Sub

		''' <summary> Initializes the class members</summary>
		Private Sub InitClassMembers()
			_empresa = Nothing
			' By default a related read whose row is missing returns a new empty entity instead of
			' Nothing.
			_empresaReturnsNewIfNotFound = True
			_alwaysFetchEmpresa = False
			_alreadyFetchedEmpresa = False
			_usuario = Nothing
			' Same default for Usuario: a missing row yields a new empty entity, not Nothing.
			_usuarioReturnsNewIfNotFound = True
			_alwaysFetchUsuario = False
			_alreadyFetchedUsuario = False
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

		''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idusuario", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsEmpresaAdministrador", fieldHashtable)
		End Sub

		''' <summary> Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' Runs before the member is cleared because the teardown needs the old instance.
			Me.PerformDesetupSyncRelatedEntity(_empresa, AddressOf OnEmpresaPropertyChanged, "Empresa", EmpresaUsuarioEntity.Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "EmpresaUsuario", resetFKFields, New Integer() {CInt(EmpresaUsuarioFieldIndex.Idempresa)})
			_empresa = Nothing
		End Sub

		''' <summary> Setup the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			' Assigning the instance already held is a no-op. Otherwise the old instance is
			' unhooked, with its side told and the key reset, before the new one is wired.
			If _empresa IsNot relatedEntity Then
				DesetupSyncEmpresa(True, True)
				_empresa = DirectCast(relatedEntity, EmpresaEntity)
				' The empty name list means no property of Empresa is mirrored into this entity,
				' which is why the change handler below handles no case.
				Me.PerformSetupSyncRelatedEntity(_empresa, AddressOf OnEmpresaPropertyChanged, "Empresa", EmpresaUsuarioEntity.Relations.EmpresaEntityUsingIdempresa, True, _alreadyFetchedEmpresa, New String() {})
			End If
		End Sub

		''' <summary> Handles property change events of properties in a related entity.</summary>
		Private Sub OnEmpresaPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			' No property is mirrored, so every change notification falls through without effect.
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Removes the sync logic for member _usuario</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncUsuario(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' Runs before the member is cleared because the teardown needs the old instance.
			Me.PerformDesetupSyncRelatedEntity(_usuario, AddressOf OnUsuarioPropertyChanged, "Usuario", EmpresaUsuarioEntity.Relations.UsuarioEntityUsingIdusuario, True, signalRelatedEntity, "EmpresaUsuario", resetFKFields, New Integer() {CInt(EmpresaUsuarioFieldIndex.Idusuario)})
			_usuario = Nothing
		End Sub

		''' <summary> Setup the sync logic for member _usuario</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncUsuario(ByVal relatedEntity As IEntity)
			' A no-op for the instance already held. Otherwise the old one is unhooked first, with
			' its side told and the key reset.
			If _usuario IsNot relatedEntity Then
				DesetupSyncUsuario(True, True)
				_usuario = DirectCast(relatedEntity, UsuarioEntity)
				Me.PerformSetupSyncRelatedEntity(_usuario, AddressOf OnUsuarioPropertyChanged, "Usuario", EmpresaUsuarioEntity.Relations.UsuarioEntityUsingIdusuario, True, _alreadyFetchedUsuario, New String() {})
			End If
		End Sub

		''' <summary> Handles property change events of properties in a related entity.</summary>
		Private Sub OnUsuarioPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Fetches the entity from the persistent storage. Fetch simply reads the entity into an EntityFields object. </summary>
		''' <param name="idempresa">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="idusuario">PK value for EmpresaUsuario which data should be fetched into this EmpresaUsuario object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful, and before the prefetch path is fetched.</param>
		''' <param name="excludedIncludedFields">The list of fields to exclude or include from the fetch</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Private Function Fetch(ByVal idempresa As System.Int32, ByVal idusuario As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()
				' The key values are written straight into this entity's fields because the DAO
				' takes the row to read from the entity itself.
				MyBase.Fields(CInt(EmpresaUsuarioFieldIndex.Idempresa)).ForcedCurrentValueWrite(idempresa)
				MyBase.Fields(CInt(EmpresaUsuarioFieldIndex.Idusuario)).ForcedCurrentValueWrite(idusuario)
				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged by the field state, not by the DAO call. A missing row leaves
				' the state short of Fetched, and the result is False.
				Return (MyBase.Fields.State = EntityState.Fetched)
			Finally
				OnFetchComplete()
			End Try
		End Function

		''' <summary> Creates the DAO instance for this type</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateEmpresaUsuarioDAO()
		End Function

		''' <summary> Creates the entity factory for this type.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New EmpresaUsuarioEntityFactory()
		End Function

		''' <summary> The relations object holding all relations of this entity with other entity classes. </summary>
		Public Shared ReadOnly Property Relations() As EmpresaUsuarioRelations
			Get
				' A new relations object is created on every access; callers can change it without
				' affecting others.
				Return New EmpresaUsuarioRelations()
			End Get
		End Property

		''' <summary> Creates a new IPrefetchPathElement which has this entity type as its source entity.</summary>
		''' <returns>Prefetch path element for the 'Empresa' relation.</returns>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				' Built on every access. Index 0 is valid because GetRelationsForField("Empresa")
				' always returns exactly one relation.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(), _
						CType(GetRelationsForField("Empresa")(0), IEntityRelation), CInt(CysaTo.EntityType.EmpresaUsuarioEntity), CInt(CysaTo.EntityType.EmpresaEntity), 0, Nothing, Nothing, Nothing, "Empresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary> Creates a new IPrefetchPathElement which has this entity type as its source entity.</summary>
		''' <returns>Prefetch path element for the 'Usuario' relation.</returns>
		Public Shared ReadOnly Property PrefetchPathUsuario() As IPrefetchPathElement
			Get
				' Index 0 is valid because GetRelationsForField("Usuario") always returns exactly
				' one relation.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCollection(), _
						CType(GetRelationsForField("Usuario")(0), IEntityRelation), CInt(CysaTo.EntityType.EmpresaUsuarioEntity), CInt(CysaTo.EntityType.UsuarioEntity), 0, Nothing, Nothing, Nothing, "Usuario", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "EmpresaUsuarioEntity"
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return EmpresaUsuarioEntity.CustomProperties
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return EmpresaUsuarioEntity.FieldsCustomProperties
			End Get
		End Property

		Public Overridable Property Idempresa() As System.Int32
			Get
				Return CType(GetValue(EmpresaUsuarioFieldIndex.Idempresa, True), System.Int32)
			End Get
			Set
				SetValue(EmpresaUsuarioFieldIndex.Idempresa, value, True)
			End Set
		End Property

		Public Overridable Property Idusuario() As System.Int32
			Get
				Return CType(GetValue(EmpresaUsuarioFieldIndex.Idusuario, True), System.Int32)
			End Get
			Set
				SetValue(EmpresaUsuarioFieldIndex.Idusuario, value, True)
			End Set
		End Property

		Public Overridable Property EsEmpresaAdministrador() As System.Boolean
			Get
				Return CType(GetValue(EmpresaUsuarioFieldIndex.EsEmpresaAdministrador, True), System.Boolean)
			End Get
			Set
				SetValue(EmpresaUsuarioFieldIndex.EsEmpresaAdministrador, value, True)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set
				' While deserializing, the member is wired directly. Outside deserialization the
				' change goes through the related entity, which is handed this entity under the
				' name "EmpresaUsuario".
				If Me.IsDeserializing Then
					SetupSyncEmpresa(value)
				Else
					' Assigning Nothing when nothing is held, or assigning the instance already
					' held, changes nothing.
					If value Is Nothing Then
						If Not _empresa Is Nothing Then
							_empresa.UnsetRelatedEntity(Me, "EmpresaUsuario")
						End If
					Else
						If _empresa IsNot value Then
							value.SetRelatedEntity(Me, "EmpresaUsuario")
						End If
					End If
				End If
			End Set
		End Property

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
				' Setting the flag from True to False drops the cached instance, so the next read
				' reloads it. Setting it to True loads nothing.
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

		<Browsable(False)> _
		Public Overridable Property Usuario() As UsuarioEntity
			Get
				Return GetSingleUsuario(False)
			End Get
			Set
				' While deserializing, the member is wired directly. Otherwise the change goes
				' through the related entity under the name "EmpresaUsuario".
				If Me.IsDeserializing Then
					SetupSyncUsuario(value)
				Else
					If value Is Nothing Then
						If Not _usuario Is Nothing Then
							_usuario.UnsetRelatedEntity(Me, "EmpresaUsuario")
						End If
					Else
						If _usuario IsNot value Then
							value.SetRelatedEntity(Me, "EmpresaUsuario")
						End If
					End If
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchUsuario() As Boolean
			Get
				Return _alwaysFetchUsuario
			End Get
			Set
				_alwaysFetchUsuario = value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedUsuario() As Boolean
			Get
				Return _alreadyFetchedUsuario
			End Get
			Set
				' Clearing the flag drops the cached Usuario so the next read reloads it.
				If _alreadyFetchedUsuario AndAlso Not value Then
					Me.DesetupSyncUsuario(True, False)
				End If
				_alreadyFetchedUsuario = value
			End Set
		End Property

		<Browsable(False)> _
		Public Property UsuarioReturnsNewIfNotFound() As Boolean
			Get
				Return _usuarioReturnsNewIfNotFound
			End Get
			Set
				_usuarioReturnsNewIfNotFound = value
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

		<System.Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(CysaTo.EntityType.EmpresaUsuarioEntity)
			End Get
		End Property

		''' <summary>All names of fields mapped onto a relation. Usable for in-memory filtering</summary>
		Public NotInheritable Class MemberNames
			Public Shared ReadOnly Empresa As String = "Empresa"
			Public Shared ReadOnly Usuario As String = "Usuario"

			''' <summary>
			''' Only holds shared names and is never instantiated.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class

End Namespace
