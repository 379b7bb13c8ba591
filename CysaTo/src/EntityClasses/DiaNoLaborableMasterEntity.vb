Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.RelationClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses


Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'DiaNoLaborableMaster'.<br/><br/>
	''' </summary>
	<Serializable()> _
	Public Class DiaNoLaborableMasterEntity
		Inherits CommonEntityBase


#Region "Class Member Declarations"
		Private WithEvents _empresa As EmpresaEntity
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		''' <summary>
		''' Shared by all instances and built once by the static constructor.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance creation of this entity class or a derived entity class.</summary>
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub
		
		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New()
			InitClassEmpty(Nothing)
		End Sub


		''' <summary>CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(ByVal iddiaNoLaborableMaster As Integer)
			' Fetches straight away; when the key is not found the new object is marked IsNew
			' instead of failing.
			InitClassFetch(iddiaNoLaborableMaster, Nothing, Nothing)
		End Sub


		''' <summary>CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(ByVal iddiaNoLaborableMaster As Integer, prefetchPathToUse As IPrefetchPath)
			InitClassFetch(iddiaNoLaborableMaster, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Public Sub New(ByVal iddiaNoLaborableMaster As Integer, validator As IValidator)
			InitClassFetch(iddiaNoLaborableMaster, validator, Nothing)
		End Sub
		
		''' <summary>Private CTor for deserialization</summary>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			MyBase.New(info, context)
		
			' Event handlers are not serialized (see GetObjectData), so the company's AfterSave
			' hook has to be attached again on the restored instance.
			Me._empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			If (Not Me._empresa Is Nothing) Then
				AddHandler Me._empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			Me._alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			Me._alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")
		
			
			' Runs after every member above is restored, because the fixup works on the complete
			' entity.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary>Performs the desync setup when an FK field has been changed. The entity referenced based on the FK field will be dereferenced and sync info will be removed.</summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
			' Changing the FK detaches the loaded company without resetting the FK that was just
			' set. Clearing the flag makes the next read of Empresa load the company for the new
			' key.
			Select Case CType(fieldIndex, DiaNoLaborableMasterFieldIndex)
				Case DiaNoLaborableMasterFieldIndex.Idempresa
					DesetupSyncEmpresa(True, False)
					_alreadyFetchedEmpresa = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in. </summary>
		''' <returns>ready to use inheritance info provider instance.</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Will perform post-ReadXml actions</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' A company that was read from XML counts as fetched, so reading Empresa afterwards
			' does not query the database.
			_alreadyFetchedEmpresa = Not (_empresa Is Nothing)
		End Sub

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on. </summary>
		''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is maped on</returns>
		Public Overrides Function GetRelationsForFieldOfType(fieldName As String) As RelationCollection
			Return GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on. </summary>
		''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is maped on</returns>
		Public Shared Function GetRelationsForField(fieldName As String) As RelationCollection
			Dim toReturn As New RelationCollection()
			Select Case fieldName
				Case "Empresa"
					toReturn.Add(DiaNoLaborableMasterEntity.Relations.EmpresaEntityUsingIdempresa)
			End Select
			Return toReturn
		End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
			Dim toAdd As IEntity = Nothing
			' An entity marked for deletion serializes without its company, so its deserialized
			' copy comes back with _empresa set to Nothing.
			If Not Me.MarkedForDeletion Then
				toAdd = _empresa
			End If
			' These keys must match the names read back in the deserialization constructor.
			info.AddValue("_empresa", toAdd)
			info.AddValue("_empresaReturnsNewIfNotFound", _empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", _alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", _alreadyFetchedEmpresa)
			MyBase.GetObjectData(info, context)
		End Sub


#Region "Custom Property Hashtable Setup"

		''' <summary>Initializes all hashtables with custom field and entity property data, for XML serialization purposes.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Every field gets an empty dictionary; the keys must match the property names.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

			Dim fieldHashtable As Dictionary(Of String, String) = Nothing


			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IddiaNoLaborableMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreDiaNoLaborableMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FechaInicioDiaNoLaborableMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FechaUltimoDiaNoLaborableMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasDiaNoLaborableMaster", fieldHashtable)
		End Sub

#End Region

		
#Region "Entity corresponding to FK Field: Idempresa - many-to-one - Relation: FK_dia_no_laborable_master_empresa"	

		''' <summary> Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">if set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(signalRelatedEntity As Boolean, resetFKFields As Boolean)
			' "DiaNoLaborableMaster" is this side's name on the company and has to match the name
			' used in the Empresa setter.
			PerformDesetupSyncRelatedEntity( _empresa, New PropertyChangedEventHandler( AddressOf OnEmpresaPropertyChanged ), "Empresa", Me.Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "DiaNoLaborableMaster", resetFKFields, New Integer() { CInt(DiaNoLaborableMasterFieldIndex.Idempresa) } )
			_empresa = Nothing
		End Sub


		''' <summary> setups the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEmpresa(relatedEntity As IEntity)
			' Assigning the same instance again is a no-op, so the current sync is not torn down
			' and rebuilt.
			If _empresa Is relatedEntity Then
				Return
			End If
		
			' The old company is detached first, with its FK fields reset, before the new one is
			' attached.
			DesetupSyncEmpresa(True, True)
			_empresa = CType(relatedEntity, EmpresaEntity)
			PerformSetupSyncRelatedEntity( _empresa, New PropertyChangedEventHandler( AddressOf OnEmpresaPropertyChanged ), "Empresa", Me.Relations.EmpresaEntityUsingIdempresa, True, _alreadyFetchedEmpresa, New String() { } )
		End Sub


		''' <summary>Handles property change notifications for properties in a related entity.</summary>
		Private Sub OnEmpresaPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
			' No property change on the company is acted on.
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub
		
#End Region

		''' <summary>Fetches the entity from the persistent storage. Fetch will check whether the entity is dirty and, if so, will not overwrite the current field values. Use Refetch() to force a refetch.</summary>
		''' <param name="iddiaNoLaborableMaster">PK value for DiaNoLaborableMaster which data should be fetched into this DiaNoLaborableMaster object</param>
		''' <param name="prefetchPathToUse">Optional: prefetch path to use during fetch. If the caller doesn't specify one, an implementation specified default will be used. Specify a non-empty prefetch path if you want to ensure that no prefetch will occur. </param>
		''' <param name="contextToUse">Optional context to use for fetch logic. It will be used to determine if related entities are already added to a context and will be used inside the fetch logic. If not specified, a context specified at construction time will automatically be used if present, otherwise a new context will be created. By specifying a context, the caller can influence the fetch behavior.</param>
		''' <param name="excludedIncludedFields">Optional list of EntityFields to include or exclude from the fetch/sync action</param>
		''' <returns>true if the fetch succeeded, false otherwise</returns>
		Private Function Fetch(ByVal iddiaNoLaborableMaster As Integer, prefetchPathToUse As IPrefetchPath , contextToUse As Context , excludedIncludedFields As ExcludeIncludeFieldsList ) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' Field 0 is IddiaNoLaborableMaster; the key has to be in the fields before
				' FetchExisting runs, because the fetch reads it from there.
				Me.Fields(0).ForcedCurrentValueWrite(iddiaNoLaborableMaster)

				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				
				' A missing row returns False rather than raising; only the Fetched state counts
				' as success.
				Return (Me.Fields.State = EntityState.Fetched)
			Finally
				' Runs even when the DAO throws, so OnFetch and OnFetchComplete always come in
				' pairs.
				OnFetchComplete()
			End Try
		End Function
		
		''' <summary>Creates an instance of the DAO class for this entity class and returns it.</summary>
		''' <returns></returns>
		Protected Overrides Function CreateDAOInstance() As IDao 
			Return DAOFactory.CreateDiaNoLaborableMasterDAO()
		End Function

		''' <summary>Creates an instance of the EntityFactory for this entity class and returns it.</summary>
		''' <returns></returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New DiaNoLaborableMasterEntityFactory()
		End Function

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Empresa"
					' The flag is set before assigning because the setter leads into
					' SetupSyncEmpresa, which passes _alreadyFetchedEmpresa to the sync setup.
					_alreadyFetchedEmpresa = True
					Me.Empresa = CType(entity, EmpresaEntity)
			End Select
		End Sub
		''' <summary>Sets an IEntity on a foreign key relation as mapped by fieldname. Doesn't set the instance variables, just set the related entity.</summary>
		''' <param name="relatedEntity">the entity to set as a reference</param>
		''' <param name="fieldName">the fieldname to set the reference to</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
			Select Case fieldName
				Case "Empresa"
					SetupSyncEmpresa(relatedEntity)
			End Select
		End Sub
		''' <summary>Unloads a reference to an IEntity on a foreign key relation as mapped by fieldname. Doesn't unset the instance variables, just unset the related entity.</summary>
		''' <param name="relatedEntity">the entity to set as a reference</param>
		''' <param name="fieldName">the fieldname to set the reference to</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true, it will call the related entity's Set for its 1:n related entity.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean )
			Select Case fieldName
				Case "Empresa"
					' The company started the unset, so it is not signalled back; only the FK
					' fields are reset.
					DesetupSyncEmpresa(False, True)
			End Select
		End Sub
		''' <summary>Gets a list of all entities this entity instance depends on via m:1 or 1:1 relations.</summary>
		''' <remarks>Used internally by the Delete() for recursive deletes and by the save routine to save 'required' entities first before the current entity is saved.</remarks>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As New List(Of IEntity)()

			' Only a company that is already loaded is listed; one not yet lazily fetched is not
			' included.
			If Not Me._empresa Is Nothing Then
				toReturn.Add(Me._empresa)
			End If

			Return toReturn
		End Function
		''' <summary>Gets a list of all entities which depend on this entity instance.</summary>
		''' <remarks>Used internally by the Delete() for recursive deletes and by the save routine to save the dependent entities after the current entity is saved.</remarks>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' Always empty: no entity is reported here.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function
		''' <summary>Gets a list of all entity collections grouped by this entity instance. </summary>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)
			
			Return toReturn
		End Function
		

		''' <summary>Calls FetchUsingPK() to fetch the entity. Preset your PK fields as listed in the according method zu call.</summary>		
		Public Overloads Function FetchUsingPK(ByVal iddiaNoLaborableMaster As Integer) As Boolean
			Return FetchUsingPK(iddiaNoLaborableMaster, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Calls FetchUsingPK() to fetch the entity. Preset your PK fields as listed in the according method zu call.</summary>
		Public Overloads Function FetchUsingPK(ByVal iddiaNoLaborableMaster As Integer, prefetchPathToUse As IPrefetchPath ) As Boolean
			Return FetchUsingPK(iddiaNoLaborableMaster, prefetchPathToUse, Nothing, Nothing)
		End Function
		
		''' <summary>Calls FetchUsingPK() to fetch the entity. Preset your PK fields as listed in the according method zu call.</summary>
		Public Overloads Function FetchUsingPK(ByVal iddiaNoLaborableMaster As Integer, prefetchPathToUse As IPrefetchPath , contextToUse As Context ) As Boolean
			Return Fetch(iddiaNoLaborableMaster, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Calls FetchUsingPK() to fetch the entity. Preset your PK fields as listed in the according method zu call.</summary>
		Public Overloads Function FetchUsingPK(ByVal iddiaNoLaborableMaster As Integer, prefetchPathToUse As IPrefetchPath , contextToUse As Context , excludedIncludedFields As ExcludeIncludeFieldsList ) As Boolean
			Return Fetch(iddiaNoLaborableMaster, prefetchPathToUse , contextToUse , excludedIncludedFields)
		End Function


		''' <summary>Refetches the entity using the persistent storage and discards any changes in memory made to this entity. PK has to have a value in order to be able
		''' to use this method</summary>
		Public Overrides Function Refetch() As Boolean
			' Uses the key currently in memory; if IddiaNoLaborableMaster was changed, that key is
			' the one fetched and current changes are discarded.
			Return Fetch(Me.IddiaNoLaborableMaster, Nothing, Nothing, Nothing)
		End Function
		

		''' <summary>Tests if the value in the field (specified by DiaNoLaborableMasterFieldIndex) is null or not assigned. </summary>
		Public Function TestOriginalFieldValueForNull(fieldIndex As DiaNoLaborableMasterFieldIndex ) As Boolean
			' Checks the original field value; TestCurrentFieldValueForNull checks the value
			' currently held.
			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function


		''' <summary>Tests if the value currently in the field (specified by DiaNoLaborableMasterFieldIndex) is null or not assigned (if it's a String.Empty). </summary>
		Public Function TestCurrentFieldValueForNull(fieldIndex As DiaNoLaborableMasterFieldIndex ) As Boolean
			Return Me.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
		''' <returns>A list of all the EntityRelation objects the type of this instance has. Hierarchy relations are excluded.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New DiaNoLaborableMasterRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:1'.
		''' </summary>
		''' <returns>A fully initialized entity.</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:1'.
		''' </summary>
		''' <param name="forceFetch">if forceFetch. true it will discard any changes currently in the currently loaded related 'Empresa', then it will refetch it from the persistent storage</param>
		''' <returns>A fully initialized entity.</returns>
		Public Overridable Function GetSingleEmpresa(forceFetch As Boolean) As EmpresaEntity
			' Lazy load runs only when the company was not fetched yet, a refetch is forced, or
			' AlwaysFetchEmpresa is set, and never while serializing, deserializing or in design
			' mode, so those phases see only what _empresa already holds.
			If (Not _alreadyFetchedEmpresa Or forceFetch Or _alwaysFetchEmpresa) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				' When this returns False no query is sent and fetchResult stays False, which
				' leads to the not-found branches below.
				Dim doQuery As Boolean = CheckIfLazyLoadingShouldOccur(DiaNoLaborableMasterEntity.Relations.EmpresaEntityUsingIdempresa)
				Dim entityToFetch As New EmpresaEntity()
				' The lookup runs inside this entity's transaction so it reads within the same
				' unit of work.
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(entityToFetch)
				End If
				Dim fetchResult As Boolean = False
				If (doQuery) Then
					fetchResult = entityToFetch.FetchUsingPK(Me.Idempresa)

				End If
				
				If (fetchResult) Then
					' With an active context, the instance the context already tracks is used
					' instead of the freshly fetched one, so one company row maps to one object in
					' that context.
					If (Not Me.ActiveContext Is Nothing) Then
						entityToFetch = CType(Me.ActiveContext.[Get](entityToFetch), EmpresaEntity)
					End If
					Me.Empresa = entityToFetch
					
				ElseIf _empresaReturnsNewIfNotFound Then
					' When nothing was found and EmpresaReturnsNewIfNotFound is set, a query that
					' ran yields a new empty EmpresaEntity. A skipped query replaces _empresa only
					' if it is Nothing, so an already set company survives.
					If doQuery OrElse Not doQuery AndAlso Me._empresa Is Nothing Then
						Me.Empresa = entityToFetch
					End If

					
				Else
					Me.Empresa = Nothing
				End If
				
				' The flag follows the fetch result, so a company that was not found, or whose
				' query was skipped, is looked up again on the next read of Empresa.
				_alreadyFetchedEmpresa = fetchResult
				' The placeholder added to the transaction above is taken out again when nothing
				' was fetched, so an empty entity is not left enlisted.
				If Me.ParticipatesInTransaction AndAlso fetchResult = False Then
					Me.Transaction.Remove(entityToFetch)
				End If
				
			End If
			Return _empresa
		End Function


		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			If Not _empresa Is Nothing Then
				' A loaded company joins the same context as this entity.
				_empresa.ActiveContext = MyBase.ActiveContext
			End If
		End Sub

		''' <summary> Saves the entity to the persistent storage. If a graph is present in memory, this method will sync & save the complete graph as is needed
		''' Entity save rules are applied. </summary>
		Protected Overrides Function InsertEntity() As Boolean
			' DirectCast throws if CreateDAOInstance returns any other DAO type.
			Dim dao As DiaNoLaborableMasterDAO = DirectCast(Me.CreateDAOInstance(),DiaNoLaborableMasterDAO)
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function
		
		''' <summary> Updates the entity on the persistent storage if it already exists there, otherwise a new entity, reflecting this entity, is created in the persistent storage.
		''' If a graph is present in memory, this method will sync & save the complete graph as is needed (so the entire graph is updated, reflecting the state in memory).
		''' Entity save rules are applied.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As DiaNoLaborableMasterDAO = DirectCast(Me.CreateDAOInstance(), DiaNoLaborableMasterDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function
		
		''' <summary> Updates the entity on the persistent storage if it already exists there based on the specified filter, otherwise a new entity, reflecting this entity, is created in the persistent storage.
		''' If a graph is present in memory, this method will sync & save the complete graph as is needed (so the entire graph is updated, reflecting the state in memory).
		''' Entity save rules are applied.</summary>
		Protected Overrides Function UpdateEntity( updateRestriction As IPredicate ) As Boolean
			Dim dao As DiaNoLaborableMasterDAO = DirectCast(Me.CreateDAOInstance(), DiaNoLaborableMasterDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary> Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">The validator object to use for this entity.</param>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			OnInitializing()
			Me.Fields = CreateFields()
			Me.IsNew = True
			Me.Validator = validatorToUse
			
			InitClassMembers()

			OnInitialized()
		End Sub

		''' <summary>Creates the fields collection object with all IEntityField objects for this entity. Is the one stop definition of entity fields for this entity class.</summary>
		''' <returns>Fully initialized IEntityFields object.</returns>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.DiaNoLaborableMasterEntity)
		End Function
		
		
		''' <summary>Creates a transaction object, initialized with the specified name and the level of isolation for the transaction.</summary>
		''' <param name="levelOfIsolation">The level of isolation for the transaction.</param>
		''' <param name="name">The name to give to the transaction.</param>
		''' <returns>The requested ITransaction instance.</returns>
		Protected Overrides Function CreateTransaction( levelOfIsolation As IsolationLevel, name As String ) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates a TypeDefaultValue object, used for resetting the entity and its fields to its initial values.</summary>
		''' <returns>Fully initialized type default value object.</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets the related entities of this entity, keyed on the names of the properties which hold them.</summary>
		''' <returns>Dictionary instance which contains the related entities, keyed on the property names</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)
			' The key is added even when _empresa is Nothing.
			toReturn.Add("Empresa", _empresa)
			Return toReturn
		End Function

#Region "Custom Entity code"

		''' <summary>Initializes the class by loading the object with the specified PK.</summary>
		''' <param name="iddiaNoLaborableMaster">PK value for DiaNoLaborableMaster which data should be fetched into this DiaNoLaborableMaster object</param>
		''' <param name="validator">The validator object to use for this entity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(ByVal iddiaNoLaborableMaster As Integer, validator As IValidator , prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validator
			InitClassMembers()
			
			' Here the members are initialized before the fields are created, the reverse of
			' InitClassEmpty.
			Me.Fields = CreateFields()
			Dim wasSuccesful As Boolean = Fetch(iddiaNoLaborableMaster, prefetchPathToUse, Nothing, Nothing)
			' A key that is not in the database does not throw; the entity is left new, and field
			' 0 still holds the requested key written by Fetch.
			Me.IsNew = Not wasSuccesful

			OnInitialized()
		End Sub

		''' <summary>Initializes the member collections and related entities objects</summary>
		Private Sub InitClassMembers()
			_empresa = Nothing
			' By default a company that is not found comes back as a new empty EmpresaEntity
			' instead of Nothing.
			_empresaReturnsNewIfNotFound = True
			_alwaysFetchEmpresa = False
			_alreadyFetchedEmpresa = False
			' Dependency injection runs after the relation flags are reset, so injected values are
			' not overwritten by these defaults.
			Me.PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub
		

	#End Region

#Region "Class Property Declarations"

		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As DiaNoLaborableMasterRelations
			Get
				' Each call returns a new relations object.
				Return New DiaNoLaborableMasterRelations()
			End Get
		End Property

		''' <summary>The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Empresa' for this entity.</summary>
		''' <returns>Ready to use IPrefetchPathElement implementation.</returns>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				' 16 equals LLBLGenProEntityTypeValue. The (0) index relies on
				' GetRelationsForField adding exactly one relation for "Empresa".
				Return New PrefetchPathElement(New EmpresaCollection(), CType(GetRelationsForField("Empresa")(0), IEntityRelation), 16, 17, 0, Nothing, Nothing, Nothing, "Empresa", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns the full name for this entity, which is important for the DAO to find back persistence info for this entity.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "DiaNoLaborableMasterEntity"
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
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of the type of this entity instance.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>The IddiaNoLaborableMaster property of the Entity DiaNoLaborableMaster</summary>
		Public Overridable Property IddiaNoLaborableMaster() As Integer
			Get
				' Field indexes 0 to 5 follow DiaNoLaborableMasterFieldIndex; index 0 is the same
				' slot Fetch writes the key into.
				Return CInt(GetValue(0, True))
			End Get
			Set(ByVal value As Integer)
				SetValue(0, value, True)
			End Set
		End Property

		''' <summary>The Idempresa property of the Entity DiaNoLaborableMaster</summary>
		Public Overridable Property Idempresa() As Integer
			Get
				Return CInt(GetValue(1, True))
			End Get
			Set(ByVal value As Integer)
				SetValue(1, value, True)
			End Set
		End Property

		''' <summary>The NombreDiaNoLaborableMaster property of the Entity DiaNoLaborableMaster</summary>
		Public Overridable Property NombreDiaNoLaborableMaster() As String
			Get
				Return CStr(GetValue(2, True))
			End Get
			Set(ByVal value As String)
				SetValue(2, value, True)
			End Set
		End Property

		''' <summary>The FechaInicioDiaNoLaborableMaster property of the Entity DiaNoLaborableMaster</summary>
		Public Overridable Property FechaInicioDiaNoLaborableMaster() As DateTime
			Get
				Return CDate(GetValue(3, True))
			End Get
			Set(ByVal value As DateTime)
				SetValue(3, value, True)
			End Set
		End Property

		''' <summary>The FechaUltimoDiaNoLaborableMaster property of the Entity DiaNoLaborableMaster</summary>
		Public Overridable Property FechaUltimoDiaNoLaborableMaster() As DateTime
			Get
				Return CDate(GetValue(4, True))
			End Get
			Set(ByVal value As DateTime)
				SetValue(4, value, True)
			End Set
		End Property

		''' <summary>The NotasDiaNoLaborableMaster property of the Entity DiaNoLaborableMaster</summary>
		Public Overridable Property NotasDiaNoLaborableMaster() As String
			Get
				Return CStr(GetValue(5, True))
			End Get
			Set(ByVal value As String)
				SetValue(5, value, True)
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'EmpresaEntity'. This property is not visible in databound grids.</summary>
		<Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set(ByVal value As EmpresaEntity)
				' During deserialization both sides are being rebuilt, so the sync is wired
				' directly without calling the company's SetRelatedEntity.
				If Me.IsDeserializing Then
					SetupSyncEmpresa(value)
				Else
					' Assigning Nothing only asks the current company to unset this entity;
					' _empresa is not changed directly here. With no company loaded, nothing
					' happens.
					If value Is Nothing Then
						If Not _empresa Is Nothing Then
							_empresa.UnsetRelatedEntity(Me, "DiaNoLaborableMaster")
						End If
					Else
						' Assigning the company that is already set does nothing.
						If Not _empresa Is value Then
							CType(value, IEntity).SetRelatedEntity(Me, "DiaNoLaborableMaster")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag for Empresa. When set to true, Empresa is always refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return _alwaysFetchEmpresa
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresa = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property Empresa already has been fetched. Setting it to false clears the loaded entity.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return _alreadyFetchedEmpresa
			End Get
			Set(ByVal value As Boolean)
				' Setting the flag from True to False drops the loaded company so the next read
				' refetches it. Setting it to True loads nothing.
				If _alreadyFetchedEmpresa AndAlso Not value Then
					DesetupSyncEmpresa(True, False)
				End If
				_alreadyFetchedEmpresa = value
			End Set
		End Property

		''' <summary>Gets / sets the flag for what to do if the related entity available through the property Empresa is not found in the database.</summary>
		<Browsable(False)> _
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return _empresaReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_empresaReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in.</summary>
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets or sets a value indicating whether this entity is a subtype</summary>
		<XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the EntityType enum value for this entity.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 16
			End Get
		End Property

#End Region

		''' <summary>All names of fields mapped onto a relation. Usable for in-memory filtering</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' Holds only constants; the private constructor prevents instances.
			''' </summary>
			Private Sub New()
			End Sub
			''' <summary>Member name Empresa</summary>
			Public Shared ReadOnly Empresa As String = "Empresa"
		End Class

	End Class
End Namespace
