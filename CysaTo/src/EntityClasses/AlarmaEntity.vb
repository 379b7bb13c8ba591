Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'Alarma'.</summary>
	<Serializable()> _
	Public Class AlarmaEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		''' <summary>
		''' AlwaysFetch makes every read fetch again. AlreadyFetched marks the cached value as
		''' current. ReturnsNewIfNotFound chooses an empty entity over Nothing when the row is
		''' missing.
		''' </summary>
		Private WithEvents _alarmaEntidad As CysaTo.CollectionClasses.AlarmaEntidadCollection
		Private _alwaysFetchAlarmaEntidad, _alreadyFetchedAlarmaEntidad As Boolean
		Private WithEvents _entidadCollectionViaAlarmaEntidad As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaAlarmaEntidad, _alreadyFetchedEntidadCollectionViaAlarmaEntidad As Boolean
		Private WithEvents _alarmaIcon As AlarmaIconEntity
		Private _alwaysFetchAlarmaIcon, _alreadyFetchedAlarmaIcon, _alarmaIconReturnsNewIfNotFound As Boolean
		Private WithEvents _alarmaTipo As AlarmaTipoEntity
		Private _alwaysFetchAlarmaTipo, _alreadyFetchedAlarmaTipo, _alarmaTipoReturnsNewIfNotFound As Boolean
		Private WithEvents _empresa As EmpresaEntity
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		''' <summary>
		''' Shared, and filled once before the first instance is built.
		''' </summary>
		Private Shared _customProperties As Dictionary(of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(of String, Dictionary(of String, String))
#End Region

		''' <summary> Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed. </summary>
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="idalarma">PK value for Alarma which data should be fetched into this Alarma object</param>
		Public Sub New(ByVal idalarma As System.Int32)
			' If no row has this key, the instance is left new and empty apart from the key.
			InitClassFetch(idalarma, Nothing, Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="idalarma">PK value for Alarma which data should be fetched into this Alarma object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal idalarma As System.Int32, ByVal prefetchPathToUse As IPrefetchPath)
			InitClassFetch(idalarma, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="idalarma">PK value for Alarma which data should be fetched into this Alarma object</param>
		''' <param name="validator">The custom validator object for this AlarmaEntity</param>
		Public Sub New(ByVal idalarma As System.Int32, ByVal validator As IValidator)
			InitClassFetch(idalarma, validator, Nothing)
		End Sub

		''' <summary>Protected CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The base constructor runs first so field values exist before related members are
			' restored. Every key read below must match a name written in GetObjectData.
			MyBase.New(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
			_alarmaEntidad = CType(info.GetValue("_alarmaEntidad", GetType(CysaTo.CollectionClasses.AlarmaEntidadCollection)), CysaTo.CollectionClasses.AlarmaEntidadCollection)
			_alwaysFetchAlarmaEntidad = info.GetBoolean("_alwaysFetchAlarmaEntidad")
			_alreadyFetchedAlarmaEntidad = info.GetBoolean("_alreadyFetchedAlarmaEntidad")
			_entidadCollectionViaAlarmaEntidad = CType(info.GetValue("_entidadCollectionViaAlarmaEntidad", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			_alwaysFetchEntidadCollectionViaAlarmaEntidad = info.GetBoolean("_alwaysFetchEntidadCollectionViaAlarmaEntidad")
			_alreadyFetchedEntidadCollectionViaAlarmaEntidad = info.GetBoolean("_alreadyFetchedEntidadCollectionViaAlarmaEntidad")
			_alarmaIcon = CType(info.GetValue("_alarmaIcon", GetType(AlarmaIconEntity)), AlarmaIconEntity)
			' Event handlers are not serialized, so AfterSave is subscribed again on each restored
			' related entity. A member that was written as Nothing gets no handler.
			If (Not _alarmaIcon Is Nothing) Then
				AddHandler _alarmaIcon.AfterSave, AddressOf OnEntityAfterSave
			End If
			_alarmaIconReturnsNewIfNotFound = info.GetBoolean("_alarmaIconReturnsNewIfNotFound")
			_alwaysFetchAlarmaIcon = info.GetBoolean("_alwaysFetchAlarmaIcon")
			_alreadyFetchedAlarmaIcon = info.GetBoolean("_alreadyFetchedAlarmaIcon")
			_alarmaTipo = CType(info.GetValue("_alarmaTipo", GetType(AlarmaTipoEntity)), AlarmaTipoEntity)
			If (Not _alarmaTipo Is Nothing) Then
				AddHandler _alarmaTipo.AfterSave, AddressOf OnEntityAfterSave
			End If
			_alarmaTipoReturnsNewIfNotFound = info.GetBoolean("_alarmaTipoReturnsNewIfNotFound")
			_alwaysFetchAlarmaTipo = info.GetBoolean("_alwaysFetchAlarmaTipo")
			_alreadyFetchedAlarmaTipo = info.GetBoolean("_alreadyFetchedAlarmaTipo")
			_empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			If (Not _empresa Is Nothing) Then
				AddHandler _empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			_empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			_alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			_alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")

			' Runs last, after every member is restored, so the fixup sees the whole restored
			' graph.
			FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		' __LLBLGENPRO_USER_CODE_REGION_START MISC_PUBLIC 
		' __LLBLGENPRO_USER_CODE_REGION_END

		''' <summary>Sets the related entity property to the entity specified. If the propertyname specified is recognized as a collection, the entity is added to the collection. Use this method for prefetch path elements which are build during the fetch of the graph.</summary>
		''' <remarks>For internal use</remarks>
		''' <param name="propertyName">Name of the property for which its value has to be set to the entity specified. If the property represents a collection, the entity is added to the collection represented by the property.</param>
		''' <param name="entity">Entity reference to set or to add to a collection (if property represents a collection)</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As System.String, ByVal entity As IEntity)
			Select Case propertyName
				Case "AlarmaIcon"
					' Marking the reference as fetched first makes the entity from the prefetch
					' path count as loaded, so a later read of AlarmaIcon returns it without a
					' query. AlarmaTipo and Empresa below follow the same rule.
					_alreadyFetchedAlarmaIcon = True
					Me.AlarmaIcon = CType(entity, AlarmaIconEntity)
				Case "AlarmaTipo"
					_alreadyFetchedAlarmaTipo = True
					Me.AlarmaTipo = CType(entity, AlarmaTipoEntity)
				Case "Empresa"
					_alreadyFetchedEmpresa = True
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "AlarmaEntidad"
					' The flag is set before Me.AlarmaEntidad is read because that getter fetches
					' lazily while the flag is false. Set afterwards, each prefetched row would
					' start a database fetch of the whole collection. A null entity still marks
					' the collection as fetched, so an empty prefetch result is not queried again.
					_alreadyFetchedAlarmaEntidad = True
					If Not entity Is Nothing Then
						Me.AlarmaEntidad.Add(CType(entity, AlarmaEntidadEntity))
					End If
				Case "EntidadCollectionViaAlarmaEntidad"
					_alreadyFetchedEntidadCollectionViaAlarmaEntidad = True
					If Not entity Is Nothing Then
						Me.EntidadCollectionViaAlarmaEntidad.Add(CType(entity, EntidadEntity))
					End If
				Case Else
			End Select
		End Sub

		''' <summary> Gets all related data objects, stored in member variables. 'Empty' objects are considered to be non-existent (null): if a referenced object is empty it is considered non-existent/null during this call</summary>
		''' <returns>Dictionary with per fieldname the related entity object or a list of entities, referenced by this entity. Recursive multi member object hierarchies are flattened in this dictionary.</returns>
		Public Overrides Function GetRelatedData() As System.Collections.Generic.Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = new Dictionary(Of String, Object)()
			' All five keys are always present; an unloaded reference appears as Nothing.
			toReturn.Add("AlarmaIcon", _alarmaIcon)
			toReturn.Add("AlarmaTipo", _alarmaTipo)
			toReturn.Add("Empresa", _empresa)
			toReturn.Add("AlarmaEntidad", _alarmaEntidad)
			toReturn.Add("EntidadCollectionViaAlarmaEntidad", _entidadCollectionViaAlarmaEntidad)
			Return toReturn
		End Function


#Region "Custom Properties"
		''' <summary> Static CTor for setting up custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Called once from the shared constructor, so every instance shares these
			' dictionaries.
			_customProperties = New Dictionary(of String, String)()
			_fieldsCustomProperties = New Dictionary(of String, Dictionary(of String, String))()
			Dim fieldHashtable As Dictionary(of String, String) = Nothing
			fieldHashtable = New Dictionary(of String, String)()
			' Each field gets its own empty dictionary. The keys follow the field order used by
			' the property indices, 0 through 7.
			_fieldsCustomProperties.Add("Idalarma", fieldHashtable)
			fieldHashtable = New Dictionary(of String, String)()
			_fieldsCustomProperties.Add("IdalarmaIcon", fieldHashtable)
			fieldHashtable = New Dictionary(of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(of String, String)()
			_fieldsCustomProperties.Add("IdalarmaTipo", fieldHashtable)
			fieldHashtable = New Dictionary(of String, String)()
			_fieldsCustomProperties.Add("IdalarmaGrupo", fieldHashtable)
			fieldHashtable = New Dictionary(of String, String)()
			_fieldsCustomProperties.Add("NombreAlarma", fieldHashtable)
			fieldHashtable = New Dictionary(of String, String)()
			_fieldsCustomProperties.Add("NivelAlarma", fieldHashtable)
			fieldHashtable = New Dictionary(of String, String)()
			_fieldsCustomProperties.Add("NotasAlarma", fieldHashtable)
		End Sub

#End Region
 
#Region "Overriden Property Changed Handlers"
        ''' <summary>Performs the desync setup when a FK field value has changed.</summary>
        ''' <param name="fieldIndex">The fieldindex of the field which value was altered</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' A changed FK no longer matches the loaded entity, so that entity is dropped and its
			' flag cleared; the next read fetches the entity for the new key. The related entity
			' is signalled, but the FK field is not reset because it already holds the new value.
			Select Case CType(fieldIndex, AlarmaFieldIndex)
				Case AlarmaFieldIndex.IdalarmaIcon
					Me.DesetupSyncAlarmaIcon(True, False)
					_alreadyFetchedAlarmaIcon = False
				Case AlarmaFieldIndex.Idempresa
					Me.DesetupSyncEmpresa(True, False)
					_alreadyFetchedEmpresa = False
				Case AlarmaFieldIndex.IdalarmaTipo
					Me.DesetupSyncAlarmaTipo(True, False)
					_alreadyFetchedAlarmaTipo = False
				' Other fields, IdalarmaGrupo among them, have no related entity in this class, so
				' they go to the base class.
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

#End Region
  
		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		''' <returns>Inheritance information provider instance.</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		Protected Overrides Sub PostReadXmlFixups()
			' After reading XML, only the loaded content is known. A collection counts as fetched
			' only when it has items, and a reference only when it is set. An empty collection
			' read from XML is therefore fetched again on first access.
			_alreadyFetchedAlarmaEntidad = (_alarmaEntidad.Count > 0)
			_alreadyFetchedEntidadCollectionViaAlarmaEntidad = (_entidadCollectionViaAlarmaEntidad.Count > 0)
			_alreadyFetchedAlarmaIcon = (Not _alarmaIcon Is Nothing)
			_alreadyFetchedAlarmaTipo = (Not _alarmaTipo Is Nothing)
			_alreadyFetchedEmpresa = (Not _empresa Is Nothing)

		End Sub

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
		''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is maped on</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As System.String) As RelationCollection
			Return AlarmaEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on.</summary>
		''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is maped on</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As System.String) As RelationCollection
			Dim toReturn As RelationCollection = New RelationCollection()
			Select Case fieldName
				Case "AlarmaIcon"
					toReturn.Add(AlarmaEntity.Relations.AlarmaIconEntityUsingIdalarmaIcon)
				Case "AlarmaTipo"
					toReturn.Add(AlarmaEntity.Relations.AlarmaTipoEntityUsingIdalarmaTipo)
				Case "Empresa"
					toReturn.Add(AlarmaEntity.Relations.EmpresaEntityUsingIdempresa)
				Case "AlarmaEntidad"
					toReturn.Add(AlarmaEntity.Relations.AlarmaEntidadEntityUsingIdalarma)
				Case "EntidadCollectionViaAlarmaEntidad"
					' The join runs from Alarma (alias "AlarmaEntity__") to AlarmaEntidad (alias
					' "AlarmaEntidad_") to Entidad, which has no alias because it is the entity
					' being fetched. The second relation must start from the alias the first one
					' ends on, or the two joins do not connect.
					toReturn.Add(AlarmaEntity.Relations.AlarmaEntidadEntityUsingIdalarma, "AlarmaEntity__", "AlarmaEntidad_", JoinHint.None)
					toReturn.Add(AlarmaEntidadEntity.Relations.EntidadEntityUsingIdentidad, "AlarmaEntidad_", String.Empty, JoinHint.None)
				Case Else
			End Select
			return toReturn
		End Function

#Region "Custom Methods"
		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The following value types are serialized by the base class: all fields returning false for Entity.FieldReturnsEntityType()
			' The following entity types are serialized by this class: all fields returning true for Entity.FieldReturnsEntityType() AND which do not have an empty instance
			' The following collections are serialized by this class: collection member objects of type EntityCollection and its descendents which are not empty.

			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectInfo
			' __LLBLGENPRO_USER_CODE_REGION_END
			Dim toSerialize As IEntity = Nothing
			Dim toSerializeCollection As IEntityCollection = Nothing
			toSerialize = Nothing
			toSerializeCollection = Nothing
			' When this entity is marked for deletion, every related collection and entity is
			' written as Nothing and only the flags travel. Those members come back as Nothing on
			' restore.
			If Not Me.MarkedForDeletion Then
				toSerializeCollection = _alarmaEntidad
			End If
			info.AddValue("_alarmaEntidad", toSerializeCollection)
			info.AddValue("_alwaysFetchAlarmaEntidad", _alwaysFetchAlarmaEntidad)
			info.AddValue("_alreadyFetchedAlarmaEntidad", _alreadyFetchedAlarmaEntidad)

			toSerializeCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toSerializeCollection = _entidadCollectionViaAlarmaEntidad
			End If
			info.AddValue("_entidadCollectionViaAlarmaEntidad", toSerializeCollection)
			info.AddValue("_alwaysFetchEntidadCollectionViaAlarmaEntidad", _alwaysFetchEntidadCollectionViaAlarmaEntidad)
			info.AddValue("_alreadyFetchedEntidadCollectionViaAlarmaEntidad", _alreadyFetchedEntidadCollectionViaAlarmaEntidad)
			toSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				toSerialize = _alarmaIcon
			End If
			info.AddValue("_alarmaIcon", toSerialize)
			info.AddValue("_alarmaIconReturnsNewIfNotFound", _alarmaIconReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchAlarmaIcon", _alwaysFetchAlarmaIcon)
			info.AddValue("_alreadyFetchedAlarmaIcon", _alreadyFetchedAlarmaIcon)

			toSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				toSerialize = _alarmaTipo
			End If
			info.AddValue("_alarmaTipo", toSerialize)
			info.AddValue("_alarmaTipoReturnsNewIfNotFound", _alarmaTipoReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchAlarmaTipo", _alwaysFetchAlarmaTipo)
			info.AddValue("_alreadyFetchedAlarmaTipo", _alreadyFetchedAlarmaTipo)

			toSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				toSerialize = _empresa
			End If
			info.AddValue("_empresa", toSerialize)
			info.AddValue("_empresaReturnsNewIfNotFound", _empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", _alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", _alreadyFetchedEmpresa)

			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectInfo2
			' __LLBLGENPRO_USER_CODE_REGION_END

			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets the internal parameter related to the fieldname passed to the instance relatedEntity. </summary>
		''' <remarks>For internal use</remarks>
		''' <param name="relatedEntity">Entity to set as an related entity</param>
		''' <param name="fieldName">Name of the field mapped onto the property to set the relation to this entity to.</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' There is no case for EntidadCollectionViaAlarmaEntidad; unknown names are ignored.
			Select Case fieldName
				Case "AlarmaIcon"
					SetupSyncAlarmaIcon(relatedEntity)
				Case "AlarmaTipo"
					SetupSyncAlarmaTipo(relatedEntity)
				Case "Empresa"
					SetupSyncEmpresa(relatedEntity)
				Case "AlarmaEntidad"
					' Adds straight to the member, skipping the lazy fetch the AlarmaEntidad
					' getter would run.
					_alarmaEntidad.Add(CType(relatedEntity, AlarmaEntidadEntity))
				Case Else
			End Select
		End Sub

		''' <summary>Unsets the internal parameter related to the fieldname passed to the instance relatedEntity. Reverses the actions taken by SetRelatedEntity() </summary>
		''' <remarks>For internal use</remarks>
		''' <param name="relatedEntity">Entity to unset</param>
		''' <param name="fieldName">Name of the field mapped onto the relation which holds the related entity</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "AlarmaIcon"
					' This call comes from the related side, so that side is not signalled back,
					' which would recurse. The FK field is still reset.
					DesetupSyncAlarmaIcon(False, True)
				Case "AlarmaTipo"
					DesetupSyncAlarmaTipo(False, True)
				Case "Empresa"
					DesetupSyncEmpresa(False, True)
				Case "AlarmaEntidad"
					' The base class removes the entity from the collection.
					' signalRelatedEntityManyToOne decides whether the removed entity is told
					' about it.
					MyBase.PerformRelatedEntityRemoval(_alarmaEntidad, relatedEntity, signalRelatedEntityManyToOne)
				Case Else
			End Select
		End Sub


		''' <summary> Gets a list of all entities referenced as 'depending' ('parent side'), the entities this entity depends on. This entity can thus not be saved unless its depending entities are saved FIRST</summary>
		''' <returns>List of all depending entities.</returns>
		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			' Returns icon, type and company, the entities this alarm's FK fields point at,
			' skipping any that are Nothing.
			If Not Me._alarmaIcon Is Nothing Then
				toReturn.Add(Me._alarmaIcon)
			End If
			If Not Me._alarmaTipo Is Nothing Then
				toReturn.Add(Me._alarmaTipo)
			End If
			If Not Me._empresa Is Nothing Then
				toReturn.Add(Me._empresa)
			End If
			Return toReturn
		End Function

		''' <summary> Gets a list of all entities referenced as 'dependent' ('child side'), the entities which depend on this entity. Dependent entities thus can not be saved unless this entity is saved first.</summary>
		''' <returns>List of all dependent entities.</returns>
		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			' Always returns an empty list.
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			return toReturn
		End Function

		''' <summary>Gets a collection with all collections present in its class which consist of related entities of this entity</summary>
		''' <returns>vector with collection objects, each a collection of related entities of this entitiy, contained in this entity.</returns>
		Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of IEntityCollection)
			Dim toReturn As List(Of IEntityCollection) = new List(Of IEntityCollection)()
			' Lists only _alarmaEntidad, not the m:n collection.
			toReturn.Add(_alarmaEntidad)
			return toReturn
		End Function

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idalarma">PK value for Alarma which data should be fetched into this Alarma object</param>
		Public Function FetchUsingPK(ByVal idalarma As System.Int32) As Boolean
			' Loads into this instance; returns False when no row has the key.
			Return FetchUsingPK(idalarma, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Performs a Fetch operation of this entity in the persistent storage using the passed prefetchPath, contextToUse and excluded includedfields Uses the primary key field values as value for the filter to fetch</summary>
		Public Function FetchUsingPK(ByVal idalarma As System.Int32, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idalarma, prefetchPathToUse, Nothing, Nothing)
		End Function
	
		''' <summary> Performs a Fetch operation of this entity in the persistent storage using the passed prefetchPath, contextToUse and excluded includedfields Uses the primary key field values as value for the filter to fetch</summary>
		''' <param name="contextToUse">Context to use for fetch</param>
		Public Function FetchUsingPK(ByVal idalarma As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idalarma, prefetchPathToUse, contextToUse, Nothing)
		End Function
	
		''' <summary> Performs a Fetch operation of this entity in the persistent storage using the passed prefetchPath, contextToUse and excluded includedfields Uses the primary key field values as value for the filter to fetch</summary>
		''' <param name="excludedIncludedFields">A list of fields which are either to be excluded from the fetch or are the only fields that will be fetched, depending on the type used.</param>
		Public Function FetchUsingPK(ByVal idalarma As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idalarma, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary> Refetches this entity from the persistent storage</summary>
		Public Overrides Function Refetch() As Boolean
			' Uses the current Idalarma and returns False if that row no longer exists.
			Return Fetch(Idalarma, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Tests the original value of the field with fieldIndex, for NULL</summary>
		''' <remarks>Should only be used for testing if the NULL value was persisted in the database, so inside a producedsql event handler while save is running.</remarks>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As AlarmaFieldIndex) As Boolean
			' Reads the stored value, not the value pending in the current edit.
			Return Fields(CInt(fieldIndex)).IsNull
		End Function
		
		''' <summary>Tests the current value of the field with fieldIndex, for NULL</summary>
		''' <remarks>Should only be used for testing if the NULL value should be persisted in the database, so inside a producingsql event handler while save is running.</remarks>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As AlarmaFieldIndex) As Boolean
			' Reads the value that would be written now.
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets all relations of this entity.</summary>
		Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of IEntityRelation)
			Return New CysaTo.RelationClasses.AlarmaRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves all related entities of type 'AlarmaEntidadEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">When true, the collection will always be fetched from the persistent storage.</param>
		Public Function GetMultiAlarmaEntidad(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.AlarmaEntidadCollection
			Return GetMultiAlarmaEntidad(forceFetch, _alarmaEntidad.EntityFactoryToUse, Nothing)
		End Function
	
		''' <summary>Retrieves all related entities of type 'AlarmaEntidadEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">When true, the collection will always be fetched from the persistent storage.</param>
		Public Function GetMultiAlarmaEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.AlarmaEntidadCollection
			Return GetMultiAlarmaEntidad(forceFetch, entityFactoryToUse, Nothing)
		End Function
	
		''' <summary>Retrieves all related entities of type 'AlarmaEntidadEntity' using a relation of type '1:n'.</summary>
		''' <param name="Filter">Extra filter to limit the collection. </param>
		Public Function GetMultiAlarmaEntidad(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.AlarmaEntidadCollection
			Return GetMultiAlarmaEntidad(forceFetch, _alarmaEntidad.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'AlarmaEntidadEntity' using a relation of type '1:n'.</summary>
		''' <param name="forceFetch">When true, the collection will always be fetched from the persistent storage.</param>
		''' <param name="entityFactoryToUse">EntityFactory to use for the multi-entity fetch.</param>
		''' <param name="Filter">Extra filter to limit the collection. </param>
		Public Overridable Function GetMultiAlarmaEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.AlarmaEntidadCollection
			' Fetches when the collection is not fetched yet, when forced, or when AlwaysFetch is
			' on. It never fetches during serialization, deserialization or design mode, so
			' reading the property then does not reach the database.
			If (Not _alreadyFetchedAlarmaEntidad Or forceFetch Or _alwaysFetchAlarmaEntidad) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' A collection that is not yet in this entity's transaction is enlisted first, so
				' the fetch runs inside the same transaction.
				If Me.ParticipatesInTransaction AndAlso Not _alarmaEntidad.ParticipatesInTransaction Then
					Me.Transaction.Add(_alarmaEntidad)
				End If
				' __LLBLGENPRO_USER_CODE_REGION_START PrefetchGetMultiAlarmaEntidad
				_alarmaEntidad.SuppressClearInGetMulti = Not forceFetch
				' __LLBLGENPRO_USER_CODE_REGION_END
				If entityFactoryToUse IsNot Nothing Then
					_alarmaEntidad.EntityFactoryToUse = entityFactoryToUse
				End If
				' Filters the rows on this alarma as their owner. When forceFetch is false,
				' SuppressClearInGetMulti was set to true just above, so items already in the
				' collection stay and the fetched rows are added to them. A forced fetch clears
				' the collection first.
				_alarmaEntidad.GetMultiManyToOne(Me, Nothing, Filter)
				' Reset right after the fetch so that other GetMulti calls on this collection
				' clear it as usual.
				_alarmaEntidad.SuppressClearInGetMulti = False
				_alreadyFetchedAlarmaEntidad = True
			End If
			Return _alarmaEntidad
		End Function

		''' <summary>Sets the collection parameters for the collection for 'AlarmaEntidad'. These settings will be taken into account
		''' when the property AlarmaEntidad is requested or GetMultiAlarmaEntidad is called.</summary>
		Public Overridable Sub SetCollectionParametersAlarmaEntidad(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START CollectionPreSetParameters
			' __LLBLGENPRO_USER_CODE_REGION_END
			_alarmaEntidad.SortClauses = sortClauses
			_alarmaEntidad.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When true, the collection will always be fetched from the persistent storage.</param>
		Public Function GetMultiEntidadCollectionViaAlarmaEntidad(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaAlarmaEntidad(forceFetch, _entidadCollectionViaAlarmaEntidad.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">When true, the collection will always be fetched from the persistent storage.</param>
		''' <param name="entityFactoryToUse">EntityFactory to use for the multi-entity fetch.</param>
		Public Overridable Function GetMultiEntidadCollectionViaAlarmaEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			If (Not _alreadyFetchedEntidadCollectionViaAlarmaEntidad Or forceFetch Or _alwaysFetchEntidadCollectionViaAlarmaEntidad) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaAlarmaEntidad.ParticipatesInTransaction Then
					Me.Transaction.Add(_entidadCollectionViaAlarmaEntidad)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias "AlarmaEntity__" must match the one given to the Alarma side in
				' GetRelationsForField("EntidadCollectionViaAlarmaEntidad"). Any other alias would
				' name a table that is not in the join.
				filter.Add(New FieldCompareValuePredicate(AlarmaFields.Idalarma, ComparisonOperator.Equal, Me.Idalarma, "AlarmaEntity__"))

				' __LLBLGENPRO_USER_CODE_REGION_START PrefetchGetMultiEntidadCollectionViaAlarmaEntidad
				_entidadCollectionViaAlarmaEntidad.SuppressClearInGetMulti = Not forceFetch
				' __LLBLGENPRO_USER_CODE_REGION_END
				If Not entityFactoryToUse Is Nothing Then
					_entidadCollectionViaAlarmaEntidad.EntityFactoryToUse = entityFactoryToUse
				End If

				_entidadCollectionViaAlarmaEntidad.GetMulti(filter, GetRelationsForField("EntidadCollectionViaAlarmaEntidad"))
				_entidadCollectionViaAlarmaEntidad.SuppressClearInGetMulti = False
				_alreadyFetchedEntidadCollectionViaAlarmaEntidad = True
			End If
			Return _entidadCollectionViaAlarmaEntidad
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaAlarmaEntidad'. These settings will be taken into account
		''' when the property EntidadCollectionViaAlarmaEntidad is requested or GetMultiEntidadCollectionViaAlarmaEntidad is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaAlarmaEntidad(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START CollectionPreSetParameters
			' __LLBLGENPRO_USER_CODE_REGION_END
			_entidadCollectionViaAlarmaEntidad.SortClauses = sortClauses
			_entidadCollectionViaAlarmaEntidad.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves the related entity of type 'AlarmaIconEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'AlarmaIconEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleAlarmaIcon() As AlarmaIconEntity
			Return GetSingleAlarmaIcon(False)
		End Function

		''' <summary>Retrieves the related entity of type 'AlarmaIconEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">When set to true, the entity will always be re-fetched from the persistent storage, even if the related entity has already been fetched and is still in memory.</param>
		''' <returns>A fetched entity of type 'AlarmaIconEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleAlarmaIcon(ByVal forceFetch As Boolean) As AlarmaIconEntity
			If (Not _alreadyFetchedAlarmaIcon Or forceFetch Or _alwaysFetchAlarmaIcon) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' When lazy loading is refused for this relation, no query runs and fetchResult
				' stays False, so the not-found rules below decide the result.
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(AlarmaEntity.Relations.AlarmaIconEntityUsingIdalarmaIcon)
				Dim newEntity As AlarmaIconEntity = New AlarmaIconEntity()
				If Me.ParticipatesInTransaction Then
					' Enlisting before the fetch makes FetchUsingPK read through this entity's
					' transaction.
					Me.Transaction.Add(newEntity)
				End If
				Dim fetchResult as Boolean = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.IdalarmaIcon)
				End If
				If fetchResult Then
					' With an active context, the instance that context already holds for the same
					' row is used instead. Within that context, one row then maps to one object.
					If Not Me.ActiveContext Is Nothing Then
						'  get from context or add to it
						newEntity = CType(Me.ActiveContext.Get(newEntity), AlarmaIconEntity)
					End If
					Me.AlarmaIcon = newEntity
				else 
					' This flag defaults to True in InitClassMembers, so by default a missing icon
					' gives an empty AlarmaIconEntity rather than Nothing.
					If _alarmaIconReturnsNewIfNotFound Then
						' VB reads this as performLazyLoading OrElse (Not performLazyLoading
						' AndAlso _alarmaIcon Is Nothing). Example: if lazy loading ran and found
						' no row, the empty new entity replaces whatever was held. If lazy loading
						' was skipped and an icon is held, that icon is kept. If it was skipped
						' and nothing is held, the empty new entity is set.
						If performLazyLoading OrElse Not performLazyLoading AndAlso _alarmaIcon Is Nothing Then
							Me.AlarmaIcon = newEntity
						End If
					Else
						Me.AlarmaIcon = Nothing
					End If
				End If
				' Only a successful fetch counts as fetched. An icon that was not found, or not
				' loaded because lazy loading was off, is looked up again on the next read.
				_alreadyFetchedAlarmaIcon = fetchResult
				' When nothing was fetched, the unused new entity is taken back out of the
				' transaction; after a successful fetch it stays enlisted.
				If Me.ParticipatesInTransaction AndAlso fetchResult = False Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return _alarmaIcon
		End Function

		''' <summary>Retrieves the related entity of type 'AlarmaTipoEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'AlarmaTipoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleAlarmaTipo() As AlarmaTipoEntity
			Return GetSingleAlarmaTipo(False)
		End Function

		''' <summary>Retrieves the related entity of type 'AlarmaTipoEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">When set to true, the entity will always be re-fetched from the persistent storage, even if the related entity has already been fetched and is still in memory.</param>
		''' <returns>A fetched entity of type 'AlarmaTipoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleAlarmaTipo(ByVal forceFetch As Boolean) As AlarmaTipoEntity
			' Follows the same lazy-load, context and not-found rules as GetSingleAlarmaIcon,
			' keyed on IdalarmaTipo.
			If (Not _alreadyFetchedAlarmaTipo Or forceFetch Or _alwaysFetchAlarmaTipo) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(AlarmaEntity.Relations.AlarmaTipoEntityUsingIdalarmaTipo)
				Dim newEntity As AlarmaTipoEntity = New AlarmaTipoEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(newEntity)
				End If
				Dim fetchResult as Boolean = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.IdalarmaTipo)
				End If
				If fetchResult Then
					If Not Me.ActiveContext Is Nothing Then
						'  get from context or add to it
						newEntity = CType(Me.ActiveContext.Get(newEntity), AlarmaTipoEntity)
					End If
					Me.AlarmaTipo = newEntity
				else 
					If _alarmaTipoReturnsNewIfNotFound Then
						If performLazyLoading OrElse Not performLazyLoading AndAlso _alarmaTipo Is Nothing Then
							Me.AlarmaTipo = newEntity
						End If
					Else
						Me.AlarmaTipo = Nothing
					End If
				End If
				_alreadyFetchedAlarmaTipo = fetchResult
				If Me.ParticipatesInTransaction AndAlso fetchResult = False Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return _alarmaTipo
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">When set to true, the entity will always be re-fetched from the persistent storage, even if the related entity has already been fetched and is still in memory.</param>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
			' Follows the same lazy-load, context and not-found rules as GetSingleAlarmaIcon,
			' keyed on Idempresa.
			If (Not _alreadyFetchedEmpresa Or forceFetch Or _alwaysFetchEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(AlarmaEntity.Relations.EmpresaEntityUsingIdempresa)
				Dim newEntity As EmpresaEntity = New EmpresaEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(newEntity)
				End If
				Dim fetchResult as Boolean = False
				If performLazyLoading Then
					fetchResult = newEntity.FetchUsingPK(Me.Idempresa)
				End If
				If fetchResult Then
					If Not Me.ActiveContext Is Nothing Then
						'  get from context or add to it
						newEntity = CType(Me.ActiveContext.Get(newEntity), EmpresaEntity)
					End If
					Me.Empresa = newEntity
				else 
					If _empresaReturnsNewIfNotFound Then
						If performLazyLoading OrElse Not performLazyLoading AndAlso _empresa Is Nothing Then
							Me.Empresa = newEntity
						End If
					Else
						Me.Empresa = Nothing
					End If
				End If
				_alreadyFetchedEmpresa = fetchResult
				If Me.ParticipatesInTransaction AndAlso fetchResult = False Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return _empresa
		End Function


		''' <summary>Adds the internals to the active context. </summary>
		Protected Overrides Sub AddInternalsToContext()
			' Both collections always exist after InitClassMembers, so they are set without a
			' check; single references are set only when loaded.
			_alarmaEntidad.ActiveContext = Me.ActiveContext
			_entidadCollectionViaAlarmaEntidad.ActiveContext = Me.ActiveContext
			If (Not _alarmaIcon Is Nothing) Then
				_alarmaIcon.ActiveContext = Me.ActiveContext
			End If
			If (Not _alarmaTipo Is Nothing) Then
				_alarmaTipo.ActiveContext = Me.ActiveContext
			End If
			If (Not _empresa Is Nothing) Then
				_empresa.ActiveContext = Me.ActiveContext
			End If
		End Sub


		''' <summary>Performs the insert of the entity in the persistent storage. Creates its own dao instance and target entityfields.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			' Each save builds a new DAO and passes it this entity's transaction.
			Dim dao As AlarmaDAO = CType(Me.CreateDAOInstance(), AlarmaDAO)
			return dao.AddNew(Fields, Me.Transaction)
		End Function

		''' <summary>Performs the update of the entity in the persistent storage. Creates its own dao instance and target entityfields.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As AlarmaDAO = CType(Me.CreateDAOInstance(), AlarmaDAO)
			return dao.UpdateExisting(Fields, Me.Transaction)
		End Function

		''' <summary>Performs the update of the entity in the persistent storage via an user defined filter. Creates its own dao instance and target entityfields.</summary>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As AlarmaDAO = CType(Me.CreateDAOInstance(), AlarmaDAO)
			return dao.UpdateExisting(Fields, Me.Transaction, updateRestriction)
		End Function


		''' <summary>New Sub only called by inherited classes to initialize. Does the standard new() actions, nothing more.</summary>
		''' <param name="validatorToUse">The IValidator instance to use for this entity or Nothing</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()

			Me.Fields = CreateFields()
			Me.IsNew = True
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.Validator = validatorToUse
			InitClassMembers()

			OnInitialized()
		End Sub

		''' <summary>Creates the Fields object for this type. Is a separate call as the virtual call in the ctor won't hit the override if it is overriden by a further inherited type.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			' The Fields object is built for EntityType.AlarmaEntity.
			return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaEntity)
		End Function

		''' <summary>Creates a new instance of the TransactionalBase derived class the concrete entity type requires.</summary>
		''' <returns>ready to use instance for use in e.g. a related fetch</returns>
		''' <param name="levelOfIsolation">The IsolationLevel enum value specifying the required isolation level for the new transaction. This is optional.</param>
		''' <param name="name">The name of the transaction. This is optional </param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates a new instance of the ITypeDefaultValue implementation Singleton instance for this entity.</summary>
		''' <returns>ready to use instance</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			return New TypeDefaultValue()
		End Function


		''' <summary> Initializes the class and fetches the entity with the PK value specified.</summary>
		Protected Overridable Sub InitClassFetch(ByVal idalarma As System.Int32, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validator
			' Members must exist before the fetch because a prefetch path fills them through
			' SetRelatedEntityProperty while Fetch runs.
			InitClassMembers()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.Fields = CreateFields()

			Dim wasSuccesful As Boolean = Fetch(idalarma, prefetchPathToUse, Nothing, Nothing)
			' When no row matches the key, the instance stays new, so a later save inserts instead
			' of updating.
			Me.IsNew = (wasSuccesful = False)

			OnInitialized()  
		End Sub

		''' <summary>Initializes the member collections and related entities objects of this entity.</summary>
		Private Sub InitClassMembers()
			_alarmaEntidad = New CysaTo.CollectionClasses.AlarmaEntidadCollection(New AlarmaEntidadEntityFactory())
			' Ties the collection to this entity under the name "Alarma".
			_alarmaEntidad.SetContainingEntityInfo(Me, "Alarma")
			_alwaysFetchAlarmaEntidad = False
			_alreadyFetchedAlarmaEntidad = False
			' The m:n collection gets no containing-entity info, unlike _alarmaEntidad.
			_entidadCollectionViaAlarmaEntidad = New CysaTo.CollectionClasses.EntidadCollection(New EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaAlarmaEntidad = False
			_alreadyFetchedEntidadCollectionViaAlarmaEntidad = False
			_alarmaIcon = Nothing
			' All three references default to returning an empty new entity when their row is not
			' found.
			_alarmaIconReturnsNewIfNotFound = True
			_alwaysFetchAlarmaIcon = False
			_alreadyFetchedAlarmaIcon = False
			_alarmaTipo = Nothing
			_alarmaTipoReturnsNewIfNotFound = True
			_alwaysFetchAlarmaTipo = False
			_alreadyFetchedAlarmaTipo = False
			_empresa = Nothing
			_empresaReturnsNewIfNotFound = True
			_alwaysFetchEmpresa = False
			_alreadyFetchedEmpresa = False


			' Runs after every member has its default, so injected values are not overwritten by
			' those defaults.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub


		''' <summary> Removes the sync logic for member _alarmaIcon</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncAlarmaIcon(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' The IdalarmaIcon index names the FK field that is reset when resetFKFields is true.
			Me.PerformDesetupSyncRelatedEntity(_alarmaIcon, New PropertyChangedEventHandler(AddressOf OnAlarmaIconPropertyChanged), "AlarmaIcon", AlarmaEntity.Relations.AlarmaIconEntityUsingIdalarmaIcon, True, signalRelatedEntity, "Alarma", resetFKFields, New Integer() { CInt(AlarmaFieldIndex.IdalarmaIcon) } )
			' The member is always cleared, even when it was already Nothing.
			_alarmaIcon = Nothing
		End Sub

		''' <summary> setups the sync logic for member _alarmaIcon</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncAlarmaIcon(ByVal relatedEntity As IEntity)
			' Assigning the instance already held does nothing. A different instance first
			' detaches the old one, which is signalled and has its FK field reset, and is then
			' attached. _alreadyFetchedAlarmaIcon tells the sync setup whether the reference
			' counts as loaded.
			If _alarmaIcon IsNot relatedEntity Then
				DesetupSyncAlarmaIcon(True, True)
				_alarmaIcon = CType(relatedEntity, AlarmaIconEntity)
				Me.PerformSetupSyncRelatedEntity( _alarmaIcon, New PropertyChangedEventHandler( AddressOf OnAlarmaIconPropertyChanged ), "AlarmaIcon", AlarmaEntity.Relations.AlarmaIconEntityUsingIdalarmaIcon, True, _alreadyFetchedAlarmaIcon, New String() { } )
			End If
		End Sub

		''' <summary> Handles property changed events of an related entity of type 'AlarmaIconEntity'</summary>
		Private Sub OnAlarmaIconPropertyChanged( ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub			
		''' <summary> Removes the sync logic for member _alarmaTipo</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncAlarmaTipo(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			Me.PerformDesetupSyncRelatedEntity(_alarmaTipo, New PropertyChangedEventHandler(AddressOf OnAlarmaTipoPropertyChanged), "AlarmaTipo", AlarmaEntity.Relations.AlarmaTipoEntityUsingIdalarmaTipo, True, signalRelatedEntity, "Alarma", resetFKFields, New Integer() { CInt(AlarmaFieldIndex.IdalarmaTipo) } )
			_alarmaTipo = Nothing
		End Sub

		''' <summary> setups the sync logic for member _alarmaTipo</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncAlarmaTipo(ByVal relatedEntity As IEntity)
			' Same detach-then-attach order as SetupSyncAlarmaIcon, for the type.
			If _alarmaTipo IsNot relatedEntity Then
				DesetupSyncAlarmaTipo(True, True)
				_alarmaTipo = CType(relatedEntity, AlarmaTipoEntity)
				Me.PerformSetupSyncRelatedEntity( _alarmaTipo, New PropertyChangedEventHandler( AddressOf OnAlarmaTipoPropertyChanged ), "AlarmaTipo", AlarmaEntity.Relations.AlarmaTipoEntityUsingIdalarmaTipo, True, _alreadyFetchedAlarmaTipo, New String() { } )
			End If
		End Sub

		''' <summary> Handles property changed events of an related entity of type 'AlarmaTipoEntity'</summary>
		Private Sub OnAlarmaTipoPropertyChanged( ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub			
		''' <summary> Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			Me.PerformDesetupSyncRelatedEntity(_empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", AlarmaEntity.Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "Alarma", resetFKFields, New Integer() { CInt(AlarmaFieldIndex.Idempresa) } )
			_empresa = Nothing
		End Sub

		''' <summary> setups the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			' Same detach-then-attach order as SetupSyncAlarmaIcon, for the company.
			If _empresa IsNot relatedEntity Then
				DesetupSyncEmpresa(True, True)
				_empresa = CType(relatedEntity, EmpresaEntity)
				Me.PerformSetupSyncRelatedEntity( _empresa, New PropertyChangedEventHandler( AddressOf OnEmpresaPropertyChanged ), "Empresa", AlarmaEntity.Relations.EmpresaEntityUsingIdempresa, True, _alreadyFetchedEmpresa, New String() { } )
			End If
		End Sub

		''' <summary> Handles property changed events of an related entity of type 'EmpresaEntity'</summary>
		Private Sub OnEmpresaPropertyChanged( ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub			

		''' <summary>Fetches data from the persistent storage using the passed Prefetch Path, when fetchpath is not used, it fetches only the data of this entity, into the current object.</summary>
		''' <returns>True if Fetch succeeded, false otherwise</returns>
		Private Function Fetch(ByVal idalarma As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim toReturn As Boolean = True
			Try
				OnFetch()

				Dim dao As IDao = Me.CreateDAOInstance()

				' Field 0 is Idalarma, as the Idalarma property shows. Writing the key there gives
				' FetchExisting the value to filter on.
				Me.Fields(0).ForcedCurrentValueWrite(idalarma)

				'  Using Fetch Path, fetch entity and related entities
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)

				' A missing row leaves the state at something other than Fetched, which gives
				' False instead of an exception.
				toReturn = (Me.Fields.State = EntityState.Fetched)
			Finally
				' Runs even when the DAO throws; the exception still propagates.
				OnFetchComplete()
			End Try
			Return toReturn
		End Function


		''' <summary>Creates a new instance of the DAO class for this entity</summary>
		''' <returns>The DAO instance for this entity</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateAlarmaDAO()
		End Function

		''' <summary>Creates a new instance of the related EntityFactory for this entity</summary>
		''' <returns>The EntityFactory for this entity</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New CysaTo.FactoryClasses.AlarmaEntityFactory()
		End Function
#End Region


		#Region "Class Property Declarations"
		''' <summary>Returns a new AlarmaRelations object which holds the relations of this entity.</summary>
		Public Shared ReadOnly Property Relations() As CysaTo.RelationClasses.AlarmaRelations
			Get
				' A new AlarmaRelations object is built on each read.
				Return New CysaTo.RelationClasses.AlarmaRelations()
			End Get
		End Property

		''' <summary>The custom properties for this entity type.</summary>
		''' <remarks>Mainly for internal use</remarks>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				return _customProperties
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used to eagerly fetch the related entities of type 'AlarmaEntidad'. The elements in such a collection are filtered on this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathAlarmaEntidad() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement( New CysaTo.CollectionClasses.AlarmaEntidadCollection(), DirectCast(AlarmaEntity.GetRelationsForField("AlarmaEntidad")(0), IEntityRelation), 0, 1, 0, Nothing, Nothing, Nothing, "AlarmaEntidad", RelationType.OneToMany)
			End Get
		End Property



		''' <summary>Returns a prefetch path element which can be used to eagerly fetch the related entities of type 'Entidad'. The elements in such a collection are filtered on this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaAlarmaEntidad() As IPrefetchPathElement
			Get
				Dim relation As IEntityRelation = AlarmaEntity.Relations.AlarmaEntidadEntityUsingIdalarma
				' The Alarma side gets no alias and the link table gets "AlarmaEntidad_". That is
				' the alias the second relation from GetRelationsForField starts from, so the
				' prefetch joins line up.
				relation.SetAliases(String.Empty, "AlarmaEntidad_")
				Return New PrefetchPathElement( New CysaTo.CollectionClasses.EntidadCollection(), relation, 0, 19, 0, Nothing, Nothing, AlarmaEntity.GetRelationsForField("EntidadCollectionViaAlarmaEntidad"), "EntidadCollectionViaAlarmaEntidad", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used to eagerly fetch the related entities of type 'AlarmaIcon'. The elements in such a collection are filtered on this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathAlarmaIcon() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement( New CysaTo.CollectionClasses.AlarmaIconCollection(), DirectCast(AlarmaEntity.GetRelationsForField("AlarmaIcon")(0), IEntityRelation), 0, 2, 0, Nothing, Nothing, Nothing, "AlarmaIcon", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used to eagerly fetch the related entities of type 'AlarmaTipo'. The elements in such a collection are filtered on this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathAlarmaTipo() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement( New CysaTo.CollectionClasses.AlarmaTipoCollection(), DirectCast(AlarmaEntity.GetRelationsForField("AlarmaTipo")(0), IEntityRelation), 0, 3, 0, Nothing, Nothing, Nothing, "AlarmaTipo", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns a prefetch path element which can be used to eagerly fetch the related entities of type 'Empresa'. The elements in such a collection are filtered on this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement( New CysaTo.CollectionClasses.EmpresaCollection(), DirectCast(AlarmaEntity.GetRelationsForField("Empresa")(0), IEntityRelation), 0, 17, 0, Nothing, Nothing, Nothing, "Empresa", RelationType.ManyToOne)
			End Get
		End Property

			<Browsable(false), XmlIgnore()> _
			Public Overrides ReadOnly Property LLBLGenProEntityName() As String
				Get
					Return "AlarmaEntity"
				End Get
			End Property

		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return AlarmaEntity.CustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the type of this entity instance.</summary>
		''' <remarks>Mainly for internal use</remarks>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

			<Browsable(false), XmlIgnore()> _
			Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
				Get
					Return AlarmaEntity.FieldsCustomProperties
				End Get
			End Property

		''' <summary>The Idalarma property of the Entity Alarma</summary>
		Public Overridable Property Idalarma() As System.Int32
			Get
				' Indices 0 to 7 follow the order of names in SetupCustomPropertyHashtables:
				' Idalarma is 0 and NotasAlarma is 7.
				Return CType(GetValue(0, True), System.Int32)
			End Get
			Set(ByVal value As System.Int32)
				SetValue(0, value, True)
			End Set
		End Property

		''' <summary>The IdalarmaIcon property of the Entity Alarma</summary>
		Public Overridable Property IdalarmaIcon() As System.Int32
			Get
				' Index 1 must be the field AlarmaFieldIndex.IdalarmaIcon, which
				' DesetupSyncAlarmaIcon resets and PerformDesyncSetupFKFieldChange watches. A
				' changed value drops the loaded AlarmaIcon.
				Return CType(GetValue(1, True), System.Int32)
			End Get
			Set(ByVal value As System.Int32)
				SetValue(1, value, True)
			End Set
		End Property

		''' <summary>The Idempresa property of the Entity Alarma</summary>
		Public Overridable Property Idempresa() As System.Int32
			Get
				' Index 2 is the Empresa FK; a changed value drops the loaded Empresa.
				Return CType(GetValue(2, True), System.Int32)
			End Get
			Set(ByVal value As System.Int32)
				SetValue(2, value, True)
			End Set
		End Property

		''' <summary>The IdalarmaTipo property of the Entity Alarma</summary>
		Public Overridable Property IdalarmaTipo() As System.Int32
			Get
				' Index 3 is the AlarmaTipo FK; a changed value drops the loaded AlarmaTipo.
				Return CType(GetValue(3, True), System.Int32)
			End Get
			Set(ByVal value As System.Int32)
				SetValue(3, value, True)
			End Set
		End Property

		''' <summary>The IdalarmaGrupo property of the Entity Alarma</summary>
		Public Overridable Property IdalarmaGrupo() As System.Int32
			Get
				' No related entity in this class uses IdalarmaGrupo, so changing it loads and
				' drops nothing.
				Return CType(GetValue(4, True), System.Int32)
			End Get
			Set(ByVal value As System.Int32)
				SetValue(4, value, True)
			End Set
		End Property

		''' <summary>The NombreAlarma property of the Entity Alarma</summary>
		Public Overridable Property NombreAlarma() As System.String
			Get
				Return CType(GetValue(5, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(5, value, True)
			End Set
		End Property

		''' <summary>The NivelAlarma property of the Entity Alarma</summary>
		Public Overridable Property NivelAlarma() As System.Double
			Get
				Return CType(GetValue(6, True), System.Double)
			End Get
			Set(ByVal value As System.Double)
				SetValue(6, value, True)
			End Set
		End Property

		''' <summary>The NotasAlarma property of the Entity Alarma</summary>
		Public Overridable Property NotasAlarma() As System.String
			Get
				Return CType(GetValue(7, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(7, value, True)
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'AlarmaEntidadEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property AlarmaEntidad() As CysaTo.CollectionClasses.AlarmaEntidadCollection
			Get
				Return GetMultiAlarmaEntidad(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for AlarmaEntidad. When set to true, AlarmaEntidad is always refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchAlarmaEntidad() As Boolean
			Get
				Return _alwaysFetchAlarmaEntidad
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchAlarmaEntidad = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property AlarmaEntidad already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedAlarmaEntidad() As Boolean
			Get
				Return _alreadyFetchedAlarmaEntidad
			End Get
			Set(ByVal value As Boolean)
				' A non-forced fetch keeps the items already present, so turning the flag off also
				' empties the collection. Without this, the next fetch would add rows on top of
				' the old ones. Setting the flag to true leaves the contents alone.
				If _alreadyFetchedAlarmaEntidad AndAlso Not value AndAlso Not _alarmaEntidad Is Nothing Then
					_alarmaEntidad.Clear()
				End If
				_alreadyFetchedAlarmaEntidad = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaAlarmaEntidad() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaAlarmaEntidad(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for EntidadCollectionViaAlarmaEntidad. When set to true, it is always refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaAlarmaEntidad() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaAlarmaEntidad
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaAlarmaEntidad = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EntidadCollectionViaAlarmaEntidad already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaAlarmaEntidad() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaAlarmaEntidad
			End Get
			Set(ByVal value As Boolean)
				' Same rule as AlreadyFetchedAlarmaEntidad: turning the flag off empties the
				' collection so the next fetch starts from nothing.
				If _alreadyFetchedEntidadCollectionViaAlarmaEntidad AndAlso Not value AndAlso Not _entidadCollectionViaAlarmaEntidad Is Nothing Then
					_entidadCollectionViaAlarmaEntidad.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaAlarmaEntidad = value
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'AlarmaIconEntity'.</summary>
		<Browsable(False)> _
		Public Overridable Property AlarmaIcon() As AlarmaIconEntity
			Get
				Return GetSingleAlarmaIcon(False)
			End Get
			Set(ByVal value As AlarmaIconEntity)
				' During deserialization the link is set up on this side only, because the related
				' entity may still be mid-restore. Otherwise the change goes through the related
				' entity, with "Alarma" naming this side of the relation.
				If Me.IsDeserializing Then
					SetupSyncAlarmaIcon(value)
				Else
					' Assigning Nothing when no icon is held does nothing.
					If value Is Nothing Then
						If Not _alarmaIcon Is Nothing Then
							_alarmaIcon.UnsetRelatedEntity(Me, "Alarma")
						End If
					Else
						' Assigning the instance already held does nothing.
						If _alarmaIcon IsNot value Then
							CType(value, IEntity).SetRelatedEntity(Me, "Alarma")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag for AlarmaIcon. When set to true, AlarmaIcon is always refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchAlarmaIcon() As Boolean
			Get
				Return _alwaysFetchAlarmaIcon
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchAlarmaIcon = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property AlarmaIcon already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedAlarmaIcon() As Boolean
			Get
				Return _alreadyFetchedAlarmaIcon
			End Get
			Set(ByVal value As Boolean)
				' Turning the flag off drops the held reference, so the next read fetches it
				' again.
				If _alreadyFetchedAlarmaIcon AndAlso Not value Then
					DesetupSyncAlarmaIcon(True, False)
				End If
				_alreadyFetchedAlarmaIcon = value
			End Set
		End Property

		''' <summary>Gets / sets the flag for what to do if the related entity available through the property AlarmaIcon is not found in the database.</summary>
		<Browsable(False)> _
		Public Property AlarmaIconReturnsNewIfNotFound() As Boolean
			Get
				Return _alarmaIconReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_alarmaIconReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'AlarmaTipoEntity'.</summary>
		<Browsable(False)> _
		Public Overridable Property AlarmaTipo() As AlarmaTipoEntity
			Get
				Return GetSingleAlarmaTipo(False)
			End Get
			Set(ByVal value As AlarmaTipoEntity)
				' Same routing as the AlarmaIcon setter: direct setup while deserializing,
				' otherwise through the related entity.
				If Me.IsDeserializing Then
					SetupSyncAlarmaTipo(value)
				Else
					If value Is Nothing Then
						If Not _alarmaTipo Is Nothing Then
							_alarmaTipo.UnsetRelatedEntity(Me, "Alarma")
						End If
					Else
						If _alarmaTipo IsNot value Then
							CType(value, IEntity).SetRelatedEntity(Me, "Alarma")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag for AlarmaTipo. When set to true, AlarmaTipo is always refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchAlarmaTipo() As Boolean
			Get
				Return _alwaysFetchAlarmaTipo
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchAlarmaTipo = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property AlarmaTipo already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedAlarmaTipo() As Boolean
			Get
				Return _alreadyFetchedAlarmaTipo
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedAlarmaTipo AndAlso Not value Then
					DesetupSyncAlarmaTipo(True, False)
				End If
				_alreadyFetchedAlarmaTipo = value
			End Set
		End Property

		''' <summary>Gets / sets the flag for what to do if the related entity available through the property AlarmaTipo is not found in the database.</summary>
		<Browsable(False)> _
		Public Property AlarmaTipoReturnsNewIfNotFound() As Boolean
			Get
				Return _alarmaTipoReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_alarmaTipoReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'EmpresaEntity'.</summary>
		<Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set(ByVal value As EmpresaEntity)
				' Same routing as the AlarmaIcon setter: direct setup while deserializing,
				' otherwise through the related entity.
				If Me.IsDeserializing Then
					SetupSyncEmpresa(value)
				Else
					If value Is Nothing Then
						If Not _empresa Is Nothing Then
							_empresa.UnsetRelatedEntity(Me, "Alarma")
						End If
					Else
						If _empresa IsNot value Then
							CType(value, IEntity).SetRelatedEntity(Me, "Alarma")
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

		''' <summary>Gets / Sets the lazy loading flag if the property Empresa already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return _alreadyFetchedEmpresa
			End Get
			Set(ByVal value As Boolean)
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


		''' <summary>
		''' Not in an inheritance hierarchy; kept out of designers and XML output.
		''' </summary>
		<Browsable(False), XmlIgnore()> _
			Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
				Get
					Return InheritanceHierarchyType.None
				End Get
			End Property

			<Browsable(False), XmlIgnore()> _
			Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
				Get
					Return False
				End Get
			End Property

			<Browsable(False), XmlIgnore()> _
			Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
				Get
					Return 0
				End Get
			End Property

		''' <summary>Represents the member names of the properties/references of this entity, so it can be used in reflection for example. It groups the names in such a way
		''' so IntelliSense is extensive and thorough.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must match the names used in SetRelatedEntityProperty,
			''' GetRelationsForField and GetRelatedData.
			''' </summary>
			Public Shared ReadOnly AlarmaIcon As String = "AlarmaIcon"
			Public Shared ReadOnly AlarmaTipo As String = "AlarmaTipo"
			Public Shared ReadOnly Empresa As String = "Empresa"
			Public Shared ReadOnly AlarmaEntidad As String = "AlarmaEntidad"
			Public Shared ReadOnly EntidadCollectionViaAlarmaEntidad As String = "EntidadCollectionViaAlarmaEntidad"

			Private Sub New ()
			End Sub
		End Class
		#End Region

	End Class
End Namespace
