Imports System
Imports System.ComponentModel
Imports System.Collections
Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.Runtime.CompilerServices

Imports SD.LLBLGen.Pro.ORMSupportClasses


Imports CysaTo.CollectionClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses


Namespace EntityClasses
	''' <summary>
	''' Self-servicing entity for one change-log area row. It owns a one-to-many collection of
	''' ChangeLog entries. It also exposes three read-through many-to-many views (action types,
	''' companies, users) that are reached by joining through those ChangeLog rows.
	''' </summary>
	<Serializable(), System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
	Public Class ChangeLogAreaEntity
		Inherits CommonEntityBase

#Region "Private Members"
		' __LLBLGENPRO_USER_CODE_REGION_START PrivateMembers
		' __LLBLGENPRO_USER_CODE_REGION_END
		Private WithEvents _changeLog As CysaTo.CollectionClasses.ChangeLogCollection
		''' <summary>
		''' Each related collection has a pair of flags. When the always-fetch flag is True, every
		''' property access goes back to the database. When the already-fetched flag is True, later
		''' accesses reuse what is in memory.
		''' </summary>
		Private _alwaysFetchChangeLog, _alreadyFetchedChangeLog As Boolean
		Private WithEvents _changeLogAccionTipoCollectionViaChangeLog As CysaTo.CollectionClasses.ChangeLogAccionTipoCollection
		Private _alwaysFetchChangeLogAccionTipoCollectionViaChangeLog, _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog As Boolean
		Private WithEvents _empresaCollectionViaChangeLog As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaChangeLog, _alreadyFetchedEmpresaCollectionViaChangeLog As Boolean
		Private WithEvents _usuarioCollectionViaChangeLog As CysaTo.CollectionClasses.UsuarioCollection
		Private _alwaysFetchUsuarioCollectionViaChangeLog, _alreadyFetchedUsuarioCollectionViaChangeLog As Boolean
#End Region

#Region "Custom Property Hashtables"
		''' <summary> Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed. </summary>
		Shared Sub New()
			' The shared dictionaries are built here, before any instance exists. This guarantees
			' that CustomProperties and FieldsCustomProperties never return Nothing to an
			' instance.
			SetupCustomPropertyHashtables()
		End Sub
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#End Region

#Region "Constructors"
		''' <summary>Default constructor. </summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub


		''' <summary>CTor</summary>
		''' <remarks>The entity is fetched using the default connection and using all fields from the database.</remarks>
		Public Sub New(ByVal idchangeLogArea As Integer)
			Me.InitClassFetch(idchangeLogArea, Nothing, Nothing)
		End Sub


		''' <summary>CTor</summary>
		''' <remarks>The entity is fetched using the default connection and using all fields from the database.</remarks>
		Public Sub New(ByVal idchangeLogArea As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idchangeLogArea, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idchangeLogArea">PK value for ChangeLogArea which data should be fetched into this ChangeLogArea object</param>
		''' <remarks>The entity is fetched using the default connection and using all fields from the database.</remarks>
		Public Sub New(ByVal idchangeLogArea As Integer, ByVal validator As IValidator)
			Me.InitClassFetch(idchangeLogArea, validator, Nothing)
		End Sub

		''' <summary>Private CTor for deserialization</summary>
		''' <remarks>Used for deserialization of the object.</remarks>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END

			_changeLog = CType(info.GetValue("_changeLog", GetType(CysaTo.CollectionClasses.ChangeLogCollection)), CysaTo.CollectionClasses.ChangeLogCollection)
			' Each key read here must match, character for character, the key written in
			' GetObjectData. Renaming one side without the other makes deserialization throw.
			_alwaysFetchChangeLog = info.GetBoolean("_alwaysFetchChangeLog")
			_alreadyFetchedChangeLog = info.GetBoolean("_alreadyFetchedChangeLog")
			_changeLogAccionTipoCollectionViaChangeLog = CType(info.GetValue("_changeLogAccionTipoCollectionViaChangeLog", GetType(CysaTo.CollectionClasses.ChangeLogAccionTipoCollection)), CysaTo.CollectionClasses.ChangeLogAccionTipoCollection)
			_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog = info.GetBoolean("_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog")
			_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = info.GetBoolean("_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog")
			_empresaCollectionViaChangeLog = CType(info.GetValue("_empresaCollectionViaChangeLog", GetType(CysaTo.CollectionClasses.EmpresaCollection)), CysaTo.CollectionClasses.EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaChangeLog = info.GetBoolean("_alwaysFetchEmpresaCollectionViaChangeLog")
			_alreadyFetchedEmpresaCollectionViaChangeLog = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaChangeLog")
			_usuarioCollectionViaChangeLog = CType(info.GetValue("_usuarioCollectionViaChangeLog", GetType(CysaTo.CollectionClasses.UsuarioCollection)), CysaTo.CollectionClasses.UsuarioCollection)
			_alwaysFetchUsuarioCollectionViaChangeLog = info.GetBoolean("_alwaysFetchUsuarioCollectionViaChangeLog")
			' All members are restored before the base fixup that follows, so that fixup can see
			' the related collections.
			_alreadyFetchedUsuarioCollectionViaChangeLog = info.GetBoolean("_alreadyFetchedUsuarioCollectionViaChangeLog")

			' ----------------- Fix related entity references that have to be fixed, POST deserialization ------------------------

			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor_AdditionalInit
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

#End Region


#Region "Private Methods"
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' This entity has no foreign-key fields, so no field index needs special desync
			' handling and every case goes to the base class.
			Dim relationIndex = CType(fieldIndex, ChangeLogAreaFieldIndex)
			Select Case relationIndex
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance()
		End Function


		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, a collection that came back with rows counts as loaded and will
			' not be fetched again. An empty one counts as not loaded, so the first property
			' access runs a database query.
			_alreadyFetchedChangeLog = (_changeLog.Count > 0)
			_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = (_changeLogAccionTipoCollectionViaChangeLog.Count > 0)
			_alreadyFetchedEmpresaCollectionViaChangeLog = (_empresaCollectionViaChangeLog.Count > 0)
			_alreadyFetchedUsuarioCollectionViaChangeLog = (_usuarioCollectionViaChangeLog.Count > 0)
		End Sub

#Region "Custom Property Hashtable Setup"
		Private Shared Sub SetupCustomPropertyHashtables()
			' Both dictionaries are replaced rather than cleared, so repeated calls always start
			' from an empty state.
			_customProperties = New Dictionary(Of String, String)
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))

			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)
			' The keys are the field property names. Each field starts with an empty dictionary,
			' so callers looking up a known field get an empty map instead of a missing key.
			_fieldsCustomProperties.Add("IdchangeLogArea", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)
			_fieldsCustomProperties.Add("IdidiomaChangeLogArea", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)
			_fieldsCustomProperties.Add("NombreChangeLogArea", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)
			_fieldsCustomProperties.Add("NotasChangeLogArea", fieldHashtable)
		End Sub
#End Region
#End Region

#Region "Overridden Public Methods"
		''' <summary> Will return the relations of this entity which represent a collection of the passed entity type, or point to an instance of the passed entity type
		''' from the passed fieldName. This method is needed for the proper working of .GetRelationsForField and GetAllRelations() in derived classes / sub-types of 
		''' entities. </summary>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return ChangeLogAreaEntity.GetRelationsForField(fieldName)
		End Function


		''' <summary> Will return the relations of an instance of this entity class which represent a collection of the passed entity type, or point to an instance 
		''' of the passed entity type from the passed fieldName. This method is needed for proper working of GetAllRelations() in this and derived classes.</summary>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As New RelationCollection()
			Select Case fieldName
				Case "ChangeLog"
					' This is the direct one-to-many relation; the ChangeLog rows carry this
					' area's key.
					toReturn.Add(Relations.ChangeLogEntityUsingIdchangeLogArea)
				Case "ChangeLogAccionTipoCollectionViaChangeLog"
					' The many-to-many paths join area to ChangeLog using the aliases
					' "ChangeLogAreaEntity__" and "ChangeLog_". The filters in the
					' GetMulti...ViaChangeLog methods refer to "ChangeLogAreaEntity__", and the
					' prefetch paths refer to "ChangeLog_", so all three places must keep the same
					' alias strings.
					toReturn.Add(Relations.ChangeLogEntityUsingIdchangeLogArea, "ChangeLogAreaEntity__", "ChangeLog_", JoinHint.None)
					' The second hop joins from the aliased ChangeLog to the target table. The
					' target gets the empty alias because it is the entity type being returned.
					toReturn.Add(CysaTo.EntityClasses.ChangeLogEntity.Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo, "ChangeLog_", String.Empty, JoinHint.None)
				Case "EmpresaCollectionViaChangeLog"
					toReturn.Add(Relations.ChangeLogEntityUsingIdchangeLogArea, "ChangeLogAreaEntity__", "ChangeLog_", JoinHint.None)
					toReturn.Add(CysaTo.EntityClasses.ChangeLogEntity.Relations.EmpresaEntityUsingIdempresa, "ChangeLog_", String.Empty, JoinHint.None)
				Case "UsuarioCollectionViaChangeLog"
					toReturn.Add(Relations.ChangeLogEntityUsingIdchangeLogArea, "ChangeLogAreaEntity__", "ChangeLog_", JoinHint.None)
					toReturn.Add(CysaTo.EntityClasses.ChangeLogEntity.Relations.UsuarioEntityUsingIdusuario, "ChangeLog_", String.Empty, JoinHint.None)
			End Select
			' An unknown field name returns an empty RelationCollection, never Nothing.
			Return toReturn
		End Function


		''' <summary> Gets the object data for serialization purposes. It adds all non-lazyloaded field data of of this entity and all lazy loaded entities which are 
		''' autoloaded during serialization. In deserialization a placeholder entity will be read for these related entities which can then be used to re-fetch 
		''' the related entity later on. If the related entities aren't autoloaded in serialization, they won't be serialized. This is a utility method used by 
		''' Get Object Data implementation.</summary>
		''' <param name="info">SerializationInfo object with the data to serialize.</param>
		''' <param name="context">The streaming context for serialization.</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			Dim fieldsToSerialize() As IEntityFieldCore
			Dim entitiesToSerialize() As IEntity
			Dim entityCollectionsToSerialize() As IEntityCollection
			fieldsToSerialize = Nothing
			entitiesToSerialize = Nothing
			entityCollectionsToSerialize = Nothing
			Dim entityCollectionForChangeLog As IEntityCollection = Nothing
			' When the entity is marked for deletion, Nothing is written in place of each
			' collection, but the two flags are still written. A deserialized copy therefore gets
			' Nothing for these collection members.
			If Not MarkedForDeletion Then
				entityCollectionForChangeLog = _changeLog
			End If
			info.AddValue("_changeLog", entityCollectionForChangeLog)
			info.AddValue("_alwaysFetchChangeLog", _alwaysFetchChangeLog)
			info.AddValue("_alreadyFetchedChangeLog", _alreadyFetchedChangeLog)
			Dim entityCollectionForChangeLogAccionTipoCollectionViaChangeLog As IEntityCollection = Nothing
			If Not MarkedForDeletion Then
				entityCollectionForChangeLogAccionTipoCollectionViaChangeLog = _changeLogAccionTipoCollectionViaChangeLog
			End If
			info.AddValue("_changeLogAccionTipoCollectionViaChangeLog", entityCollectionForChangeLogAccionTipoCollectionViaChangeLog)
			info.AddValue("_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog", _alwaysFetchChangeLogAccionTipoCollectionViaChangeLog)
			info.AddValue("_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog", _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog)
			Dim entityCollectionForEmpresaCollectionViaChangeLog As IEntityCollection = Nothing
			If Not MarkedForDeletion Then
				entityCollectionForEmpresaCollectionViaChangeLog = _empresaCollectionViaChangeLog
			End If
			info.AddValue("_empresaCollectionViaChangeLog", entityCollectionForEmpresaCollectionViaChangeLog)
			info.AddValue("_alwaysFetchEmpresaCollectionViaChangeLog", _alwaysFetchEmpresaCollectionViaChangeLog)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaChangeLog", _alreadyFetchedEmpresaCollectionViaChangeLog)
			Dim entityCollectionForUsuarioCollectionViaChangeLog As IEntityCollection = Nothing
			If Not MarkedForDeletion Then
				entityCollectionForUsuarioCollectionViaChangeLog = _usuarioCollectionViaChangeLog
			End If
			info.AddValue("_usuarioCollectionViaChangeLog", entityCollectionForUsuarioCollectionViaChangeLog)
			info.AddValue("_alwaysFetchUsuarioCollectionViaChangeLog", _alwaysFetchUsuarioCollectionViaChangeLog)
			info.AddValue("_alreadyFetchedUsuarioCollectionViaChangeLog", _alreadyFetchedUsuarioCollectionViaChangeLog)

			' The base data is added after this class's own entries; the deserialization
			' constructor reads them through the base constructor.
			MyBase.GetObjectData(info, context)
		End Sub


		''' <summary> Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.
		''' If the propertyname specified is recursive (so like 'MyProperty.MySubProperty.SubSubProperty' it will automatically determine which related entity
		''' the call has to be made on. </summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity which holds the related entity.</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "ChangeLog"
					' The flag is set even when entity is Nothing. A prefetch that matched no rows
					' therefore still marks the relation as loaded, which stops a lazy query
					' later.
					_alreadyFetchedChangeLog = True
					If Not entity Is Nothing Then
						' The flag is set before the property is read. The property's GetMulti
						' call therefore skips the database, unless AlwaysFetchChangeLog is True.
						Me.ChangeLog.Add(CType(entity, ChangeLogEntity))
					End If
				Case "ChangeLogAccionTipoCollectionViaChangeLog"
					_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = True
					If Not entity Is Nothing Then
						' The many-to-many views are filled the same way as ChangeLog: flag first,
						' then add through the property.
						Me.ChangeLogAccionTipoCollectionViaChangeLog.Add(CType(entity, ChangeLogAccionTipoEntity))
					End If
				Case "EmpresaCollectionViaChangeLog"
					_alreadyFetchedEmpresaCollectionViaChangeLog = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaChangeLog.Add(CType(entity, EmpresaEntity))
					End If
				Case "UsuarioCollectionViaChangeLog"
					_alreadyFetchedUsuarioCollectionViaChangeLog = True
					If Not entity Is Nothing Then
						Me.UsuarioCollectionViaChangeLog.Add(CType(entity, UsuarioEntity))
					End If
				Case Else
					Exit Select
			End Select
		End Sub


		''' <summary> Sets the related entity property to the entity specified.
		''' </summary>
		''' <param name="relatedEntity">Instance of the related entity to add</param>
		''' <param name="fieldName">Name of the fieldname to add this instance to.</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "ChangeLog"
					' Only ChangeLog can have entities attached directly. Unlike
					' SetRelatedEntityProperty, this writes to the member collection without
					' touching the fetch flag or triggering a lazy load.
					_changeLog.Add(CType(relatedEntity, ChangeLogEntity))
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary> Unsets the related entity property to null or the appropriate 'empty' value, specific for the type of the related entity property. </summary>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "ChangeLog"
					' Removal is supported only for ChangeLog. The many-to-many views are derived
					' from ChangeLog rows and are not edited on their own.
					MyBase.PerformRelatedEntityRemoval(_changeLog, relatedEntity, signalRelatedEntityManyToOne)
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary> Gets a list of all directly related entity collections, stored in member variables, to this entity. This method is used for recursive operations
		''' over entity graphs.</summary>
		''' <returns> all directly related entity collections, stored in member variables, to this entity </returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' This list is always empty because the entity has no many-to-one relations, so
			' nothing has to be saved before it.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function


		''' <summary> Gets a list of all directly and indirectly related entity collections, stored in member variables, to this entity, including those entities already retrieved. 
		''' This method is used for recursive operations over entity graphs.</summary>
		''' <returns> all directly related entity collections, stored in member variables, to this entity </returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' This list is always empty because no single related entity is held in a member.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function


		''' <summary> Gets a list of all directly related entity collections, stored in member variables, to this entity. This method is used for recursive operations
		''' over entity graphs.</summary>
		''' <returns> all directly related entity collections, stored in member variables, to this entity </returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			' Only _changeLog takes part in graph-wide operations. The three many-to-many views
			' are left out, so changes made in them are not persisted through this entity.
			toReturn.Add(_changeLog)
			Return toReturn
		End Function
#End Region

#Region "Custom Methods"
		''' <summary> Will fetch an Entity of type 'ChangeLogAreaEntity' using the primary key to find it in the database using the default allocated connection </summary>
		''' <returns>true if the entity was found in the database, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idchangeLogArea As Integer) As Boolean
			' This overload passes Nothing for the prefetch path, the context and the field list,
			' so a plain fetch reads every field with no prefetch.
			Return FetchUsingPK(idchangeLogArea, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Will fetch an Entity of type 'ChangeLogAreaEntity' using the primary key to find it in the database using the specified connection, while
		''' using a prefetchpath as well</summary>
		''' <returns>true if the entity was found in the database, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idchangeLogArea As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idchangeLogArea, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> Will fetch an Entity of type 'ChangeLogAreaEntity' using the primary key to find it in the database using the specified connection, while
		''' using a prefetchpath as well and the specified context</summary>
		''' <returns>true if the entity was found in the database, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idchangeLogArea As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idchangeLogArea, prefetchPathToUse, contextToUse, Nothing)
		End Function


		''' <summary> Will fetch an Entity of type 'ChangeLogAreaEntity' using the primary key to find it in the database using the specified connection, while
		''' using a prefetchpath and the specified context as well. Any field indicated as excluded in the excludedIncludedFields is not fetched. </summary>
		''' <returns>true if the entity was found in the database, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idchangeLogArea As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idchangeLogArea, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function


		''' <summary>Refetches the entity from the persistent storage. If the entity is new, it returns false. </summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' This re-reads the row using the current IdchangeLogArea value and discards no
			' related collections.
			Return Fetch(Me.IdchangeLogArea, Nothing, Nothing, Nothing)
		End Function


		''' <summary> Determines whether the original value stored in the datasource for field fieldIndex, and the current value of field fieldIndex for this entity are equal.
		''' Only useful on loaded (fetched or saved) entities, will always return false on new entities.
		''' </summary>
		''' <param name="fieldIndex">Index of the field to test.</param>
		''' <remarks>If the current value is NULL, and the original value is also NULL, NULL == NULL</remarks>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ChangeLogAreaFieldIndex) As Boolean
			Return Fields(CInt(fieldIndex)).IsNull
		End Function


		''' <summary> Determines whether the current value set in field fieldIndex is NULL in this object.
		''' </summary>
		''' <param name="fieldIndex">Index of the field to test.</param>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ChangeLogAreaFieldIndex) As Boolean
			Return CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function


		''' <summary> Gets an ArrayList with all the relations of this entity. This method is used by DataAccessAdapter objects
		''' to be able to traverse an object graph when persisting or fetching an object graph. It's also used by other methods
		''' in this class</summary>
		''' <returns>ArrayList with all the entity relations of this entity</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			' Each call builds a new relations object, so callers can modify the returned list
			' without affecting other calls.
			Return (New ChangeLogAreaRelations()).GetAllRelations()
		End Function
#End Region

#Region "Custom Methods Multi-Entity Collection Properties Related"

		''' <summary> Retrieves in a collection the related entities which are related to this entity through the relation(s) specified. 
		''' If force fetch is requested, any entities for the relations specified already
		''' loaded in this entity will be refetched from the persistent storage.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the in-memory collections and refetch them from the database, regardless</param>
		''' <returns>A EntityCollection object containing the related entities</returns>
		Public Function GetMultiChangeLog(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ChangeLogCollection
			' The collection's current factory is passed on, so a factory set by an earlier call
			' stays in use.
			Return GetMultiChangeLog(forceFetch, _changeLog.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in a collection the related entities which are related to this entity through the relation(s) specified. 
		''' If force fetch is requested, any entities for the relations specified already
		''' loaded in this entity will be refetched from the persistent storage.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the in-memory collections and refetch them from the database, regardless</param>
		''' <param name="entityFactoryToUse">The factory to use, to create the related entities.</param>
		''' <returns>A EntityCollection object containing the related entities</returns>
		Public Function GetMultiChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ChangeLogCollection
			Return GetMultiChangeLog(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in a collection the related entities which are related to this entity through the relation(s) specified. Uses the Filter object as filter on the related table(s).
		''' If force fetch is requested, any entities for the relations specified already
		''' loaded in this entity will be refetched from the persistent storage.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the in-memory collections and refetch them from the database, regardless</param>
		''' <param name="Filter">Extra filter to limit the amount and type of entities returned</param>
		''' <returns>A EntityCollection object containing the related entities</returns>
		Public Function GetMultiChangeLog(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ChangeLogCollection
			Return GetMultiChangeLog(forceFetch, _changeLog.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in a collection the related entities which are related to this entity through the relation(s) specified. Uses the 
		''' Filter object as filter on the related table(s). 
		''' If force fetch is requested, any entities for the relations specified already
		''' loaded in this entity will be refetched from the persistent storage.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the in-memory collections and refetch them from the database, regardless</param>
		''' <param name="entityFactoryToUse">The factory to use, to create the related entities.</param>
		''' <param name="Filter">Extra filter to limit the amount and type of entities returned</param>
		''' <returns>A EntityCollection object containing the related entities</returns>
		Public Overridable Function GetMultiChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ChangeLogCollection
			' A fetch runs when the collection is not yet loaded, when forceFetch is True, or when
			' AlwaysFetch is set. It never runs during serialization, during deserialization or in
			' design mode, so none of those can cause a database call.
			If (Not _alreadyFetchedChangeLog Or forceFetch Or _alwaysFetchChangeLog) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The collection is enlisted in the entity's open transaction so that its read
				' sees the same uncommitted state.
				If Me.ParticipatesInTransaction AndAlso Not _changeLog.ParticipatesInTransaction Then
					Me.Transaction.Add(_changeLog)
				End If
				' Without forceFetch, the current contents are kept and the fetched rows are added
				' to them. With forceFetch, the collection is cleared first. The suppression is
				' reset straight after the read so that later direct GetMulti calls clear as
				' usual.
				_changeLog.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					' A factory that is passed in stays on the collection and is used for later
					' fetches too.
					_changeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				' This loads the ChangeLog rows whose area key matches this entity. The optional
				' Filter can only narrow that set further.
				_changeLog.GetMultiManyToOne(Nothing, Me, Nothing, Nothing, Filter)
				_changeLog.SuppressClearInGetMulti = False
				' The flag is set even when no rows came back, so an area with no log entries is
				' not queried again on every access.
				_alreadyFetchedChangeLog = True
			End If
			Return _changeLog
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ChangeLog'. These settings will be taken into account
		''' when the property ChangeLog is requested or GetMultiChangeLog is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersChangeLog(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' New sort and limit settings apply only to the next fetch; a collection that is
			' already loaded keeps its current rows and order.
			_changeLog.SortClauses = sortClauses
			_changeLog.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in a collection the related entities which are related to this entity over a m:n relation in multiple recursive m:n relations. 
		''' If force fetch is requested, any entities for the relations specified already
		''' loaded in this entity will be refetched from the persistent storage.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the in-memory collections and refetch them from the database, regardless</param>
		''' <returns>A EntityCollection object containing the related entities</returns>
		Public Function GetMultiChangeLogAccionTipoCollectionViaChangeLog(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ChangeLogAccionTipoCollection
			' As with ChangeLog, the collection's existing factory is carried over.
			Return GetMultiChangeLogAccionTipoCollectionViaChangeLog(forceFetch, _changeLogAccionTipoCollectionViaChangeLog.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves in a collection the related entities which are related to this entity over a m:n relation in multiple recursive m:n relations. 
		''' If force fetch is requested, any entities for the relations specified already
		''' loaded in this entity will be refetched from the persistent storage.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the in-memory collections and refetch them from the database, regardless</param>
		''' <param name="entityFactoryToUse">The factory to use, to create the related entities.</param>
		''' <returns>A EntityCollection object containing the related entities</returns>
		Public Overridable Function GetMultiChangeLogAccionTipoCollectionViaChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ChangeLogAccionTipoCollection
			' This uses the same fetch conditions as GetMultiChangeLog, except that no caller
			' filter is accepted.
			If (Not _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog Or forceFetch Or _alwaysFetchChangeLogAccionTipoCollectionViaChangeLog) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _changeLogAccionTipoCollectionViaChangeLog.ParticipatesInTransaction Then
					Me.Transaction.Add(_changeLogAccionTipoCollectionViaChangeLog)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The key is compared through the "ChangeLogAreaEntity__" alias used in
				' GetRelationsForField. Without that alias, the predicate would not bind to the
				' joined area table.
				filter.Add(New FieldCompareValuePredicate(ChangeLogAreaFields.IdchangeLogArea, ComparisonOperator.Equal, Me.IdchangeLogArea, "ChangeLogAreaEntity__"))
				_changeLogAccionTipoCollectionViaChangeLog.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_changeLogAccionTipoCollectionViaChangeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join path comes from GetRelationsForField, so changing the relations there
				' also changes this query.
				_changeLogAccionTipoCollectionViaChangeLog.GetMulti(filter, GetRelationsForField("ChangeLogAccionTipoCollectionViaChangeLog"))
				_changeLogAccionTipoCollectionViaChangeLog.SuppressClearInGetMulti = False
				' The flag is set even for an empty result, so no further query runs until
				' forceFetch, AlwaysFetch, or the AlreadyFetched flag is reset.
				_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = True
			End If
			Return _changeLogAccionTipoCollectionViaChangeLog
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ChangeLogAccionTipoCollectionViaChangeLog'. These settings will be taken into account
		''' when the property ChangeLogAccionTipoCollectionViaChangeLog is requested or GetMultiChangeLogAccionTipoCollectionViaChangeLog is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersChangeLogAccionTipoCollectionViaChangeLog(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_changeLogAccionTipoCollectionViaChangeLog.SortClauses = sortClauses
			_changeLogAccionTipoCollectionViaChangeLog.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in a collection the related entities which are related to this entity over a m:n relation in multiple recursive m:n relations. 
		''' If force fetch is requested, any entities for the relations specified already
		''' loaded in this entity will be refetched from the persistent storage.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the in-memory collections and refetch them from the database, regardless</param>
		''' <returns>A EntityCollection object containing the related entities</returns>
		Public Function GetMultiEmpresaCollectionViaChangeLog(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EmpresaCollection
			Return GetMultiEmpresaCollectionViaChangeLog(forceFetch, _empresaCollectionViaChangeLog.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves in a collection the related entities which are related to this entity over a m:n relation in multiple recursive m:n relations. 
		''' If force fetch is requested, any entities for the relations specified already
		''' loaded in this entity will be refetched from the persistent storage.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the in-memory collections and refetch them from the database, regardless</param>
		''' <param name="entityFactoryToUse">The factory to use, to create the related entities.</param>
		''' <returns>A EntityCollection object containing the related entities</returns>
		Public Overridable Function GetMultiEmpresaCollectionViaChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EmpresaCollection
			If (Not _alreadyFetchedEmpresaCollectionViaChangeLog Or forceFetch Or _alwaysFetchEmpresaCollectionViaChangeLog) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaChangeLog.ParticipatesInTransaction Then
					Me.Transaction.Add(_empresaCollectionViaChangeLog)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The area key is filtered through the same alias as in the action-type view.
				filter.Add(New FieldCompareValuePredicate(ChangeLogAreaFields.IdchangeLogArea, ComparisonOperator.Equal, Me.IdchangeLogArea, "ChangeLogAreaEntity__"))
				_empresaCollectionViaChangeLog.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_empresaCollectionViaChangeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join path comes from GetRelationsForField; see the alias rule noted there.
				_empresaCollectionViaChangeLog.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaChangeLog"))
				_empresaCollectionViaChangeLog.SuppressClearInGetMulti = False
				_alreadyFetchedEmpresaCollectionViaChangeLog = True
			End If
			Return _empresaCollectionViaChangeLog
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaCollectionViaChangeLog'. These settings will be taken into account
		''' when the property EmpresaCollectionViaChangeLog is requested or GetMultiEmpresaCollectionViaChangeLog is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaChangeLog(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_empresaCollectionViaChangeLog.SortClauses = sortClauses
			_empresaCollectionViaChangeLog.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in a collection the related entities which are related to this entity over a m:n relation in multiple recursive m:n relations. 
		''' If force fetch is requested, any entities for the relations specified already
		''' loaded in this entity will be refetched from the persistent storage.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the in-memory collections and refetch them from the database, regardless</param>
		''' <returns>A EntityCollection object containing the related entities</returns>
		Public Function GetMultiUsuarioCollectionViaChangeLog(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCollection
			Return GetMultiUsuarioCollectionViaChangeLog(forceFetch, _usuarioCollectionViaChangeLog.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves in a collection the related entities which are related to this entity over a m:n relation in multiple recursive m:n relations. 
		''' If force fetch is requested, any entities for the relations specified already
		''' loaded in this entity will be refetched from the persistent storage.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the in-memory collections and refetch them from the database, regardless</param>
		''' <param name="entityFactoryToUse">The factory to use, to create the related entities.</param>
		''' <returns>A EntityCollection object containing the related entities</returns>
		Public Overridable Function GetMultiUsuarioCollectionViaChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCollection
			If (Not _alreadyFetchedUsuarioCollectionViaChangeLog Or forceFetch Or _alwaysFetchUsuarioCollectionViaChangeLog) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCollectionViaChangeLog.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioCollectionViaChangeLog)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The area key is filtered through the same alias as in the action-type view.
				filter.Add(New FieldCompareValuePredicate(ChangeLogAreaFields.IdchangeLogArea, ComparisonOperator.Equal, Me.IdchangeLogArea, "ChangeLogAreaEntity__"))
				_usuarioCollectionViaChangeLog.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_usuarioCollectionViaChangeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join path comes from GetRelationsForField; see the alias rule noted there.
				_usuarioCollectionViaChangeLog.GetMulti(filter, GetRelationsForField("UsuarioCollectionViaChangeLog"))
				_usuarioCollectionViaChangeLog.SuppressClearInGetMulti = False
				_alreadyFetchedUsuarioCollectionViaChangeLog = True
			End If
			Return _usuarioCollectionViaChangeLog
		End Function

		''' <summary> Sets the collection parameters for the collection for 'UsuarioCollectionViaChangeLog'. These settings will be taken into account
		''' when the property UsuarioCollectionViaChangeLog is requested or GetMultiUsuarioCollectionViaChangeLog is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Overridable Sub SetCollectionParametersUsuarioCollectionViaChangeLog(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_usuarioCollectionViaChangeLog.SortClauses = sortClauses
			_usuarioCollectionViaChangeLog.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

#End Region

#Region "Custom Methods Related Entities/Collections Related"
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
#End Region

#Region "Custom Methods Eventing Related"
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityMethodsEventing
		' __LLBLGENPRO_USER_CODE_REGION_END
#End Region

#Region "Add/Redirect Internals Related"
		''' <summary> Adds the internal stuff like the related entity collections to the context
		''' object for re-use in subsequent data reads using a local context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' Every collection uses the entity's context, so entities already loaded in that
			' context are reused instead of being created again.
			_changeLog.ActiveContext = Me.ActiveContext
			_changeLogAccionTipoCollectionViaChangeLog.ActiveContext = Me.ActiveContext
			_empresaCollectionViaChangeLog.ActiveContext = Me.ActiveContext
			_usuarioCollectionViaChangeLog.ActiveContext = Me.ActiveContext
		End Sub
#End Region

#Region "DAO related Methods"
		''' <summary>Insert the entity in a new row in the persistant storage.</summary>
		''' <returns>True if the insert succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As ChangeLogAreaDAO = CType(Me.CreateDAOInstance(), ChangeLogAreaDAO)
			' The DAO uses the entity's transaction when there is one, so the insert commits or
			' rolls back with it.
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function


		''' <summary>Update an existing and modified row in the persistant storage. Entity will be updated in the db by the primary key.</summary>
		''' <returns>True if the update was successful, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ChangeLogAreaDAO = CType(Me.CreateDAOInstance(), ChangeLogAreaDAO)
			' The row is located by its primary key, taken from the current field values.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function


		''' <summary>Update an existing and modified row in the persistant storage, workunit variant</summary>
		''' <param name="updateRestriction">The restriction to use for the update query. FieldCompareValuePredicate's which compare a field
		''' with a field value are used as primary key fields when using DQE v1, otherwise they're treated as normal predicates. They're only
		''' used for the update, not added to the relation set specified</param>
		''' <returns>True if the update action succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As ChangeLogAreaDAO = CType(Me.CreateDAOInstance(), ChangeLogAreaDAO)
			' The restriction is added to the WHERE clause of this update only.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function
#End Region

#Region "Generic Entity Initialization/Fetch Methods"
		''' <summary>Initializes the class members</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			' Fields are created before IsNew is set, and the validator is assigned before the
			' members. OnInitialized runs last, so it sees a fully built entity.
			OnInitializing()
			Fields = CreateFields()
			IsNew = True


			' Validator initialization
			Me.Validator = validatorToUse

			' Other member initialization
			InitClassMembers()

			' Parameterless Ctor logic (user code) 
			OnInitialized()
		End Sub


		''' <summary>Creates the IEntityFields object for this type.</summary>
		''' <returns>A newly created IEntityFields object with the EntityFields it contains specific to this entity.</returns>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ChangeLogAreaEntity)
		End Function


		''' <summary> Creates a new instance of the transaction object for this entity type.</summary>
		''' <returns>Instance of the transaction object.</returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary> Creates a new instance of the type-default value provider for this entity type. As the type-default value provider singleton class
		''' is sealed, the method will be overwritten in Framework to create a specific, non custom TypeDefaultValue singleton provider object.</summary>
		''' <returns>Instance of the type-default value provider.</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary> Gets the related data cache, used by lazy-loading. The returned dictionary represents the cache containing the relations of this entity 
		''' which can be successfully lazy-loaded (so their target entities are actually not Nothing). The value object of the dictionary will contain the related
		''' entity object or the collection being the result of the lazy-load action. </summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)
			toReturn.Add("ChangeLog", _changeLog)
			toReturn.Add("ChangeLogAccionTipoCollectionViaChangeLog", _changeLogAccionTipoCollectionViaChangeLog)
			toReturn.Add("EmpresaCollectionViaChangeLog", _empresaCollectionViaChangeLog)
			toReturn.Add("UsuarioCollectionViaChangeLog", _usuarioCollectionViaChangeLog)
			Return toReturn
		End Function

		''' <summary>Initializes the class members, completes initialization of the entity and executes an FetchUsingPK.</summary>
		Protected Overridable Sub InitClassFetch(ByVal idchangeLogArea As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			' Members and the validator are set up before the fetch, so a prefetch path can fill
			' the collections during the read.
			OnInitializing()
			Me.Validator = validator
			InitClassMembers()
			' Fields must exist before Fetch, because Fetch writes the key into Fields(0).
			Fields = CreateFields()
			' Try to fetch the entity, if the action fails, IsNew will remain true
			Dim wasSuccesful As Boolean = Fetch(idchangeLogArea, prefetchPathToUse, Nothing, Nothing)
			' When no row is found, IsNew stays True, so a later save runs an insert instead of an
			' update.
			IsNew = (wasSuccesful = False)
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()

			' The owning entity is registered on this collection only. The three many-to-many
			' views are plain collections with no owner.
			_changeLog = New CysaTo.CollectionClasses.ChangeLogCollection(New CysaTo.FactoryClasses.ChangeLogEntityFactory())
			_changeLog.SetContainingEntityInfo(Me, "ChangeLogArea")
			_alwaysFetchChangeLog = False
			_alreadyFetchedChangeLog = False

			_changeLogAccionTipoCollectionViaChangeLog = New CysaTo.CollectionClasses.ChangeLogAccionTipoCollection(New CysaTo.FactoryClasses.ChangeLogAccionTipoEntityFactory())
			_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog = False
			_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = False

			_empresaCollectionViaChangeLog = New CysaTo.CollectionClasses.EmpresaCollection(New CysaTo.FactoryClasses.EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaChangeLog = False
			_alreadyFetchedEmpresaCollectionViaChangeLog = False

			_usuarioCollectionViaChangeLog = New CysaTo.CollectionClasses.UsuarioCollection(New CysaTo.FactoryClasses.UsuarioEntityFactory())
			_alwaysFetchUsuarioCollectionViaChangeLog = False
			_alreadyFetchedUsuarioCollectionViaChangeLog = False

			' Dependency injection runs after every collection exists and before
			' OnInitClassMembersComplete, so injected code can use them.
			PerformDependencyInjection()


			OnInitClassMembersComplete()
		End Sub

		''' <summary> Fetches the entity from the persistent storage. Will look in the current active transaction, otherwise will create
		''' a new transaction.</summary>
		''' <param name="idchangeLogArea">PK value for ChangeLogArea which data should be fetched into this ChangeLogArea object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="excludedIncludedFields">The user specified IncludeExcludeList</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Private Function Fetch(ByVal idchangeLogArea As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()
				' Set the PK field values
				Fields(0).ForcedCurrentValueWrite(idchangeLogArea)
				' This reads the row for the key forced into Fields(0) just above. Slot 0 is
				' assumed to hold IdchangeLogArea.
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success means the fields reached the Fetched state. A missing row returns False,
				' while database errors propagate; OnFetchComplete runs in both cases.
				Return (Me.Fields.State = EntityState.Fetched)
			Finally
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Creates a new ChangeLogAreaDAO instance so code which is in the base class can instantiate the correct DAO to use</summary>
		''' <returns>Instance of ChangeLogAreaDAO</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class calls this to get the DAO type for this entity; every insert, update
			' and fetch here goes through it.
			Return DAOFactory.CreateChangeLogAreaDAO()
		End Function

		''' <summary>Creates a new ChangeLogAreaEntityFactory instance so code can instantiate the correct entity factory in DAO calls</summary>
		''' <returns>Instance of ChangeLogAreaEntityFactory</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ChangeLogAreaEntityFactory()
		End Function
#End Region


#Region "Property Methods"
		' __LLBLGENPRO_USER_CODE_REGION_START PropertyGetMethods
		' __LLBLGENPRO_USER_CODE_REGION_END

		''' <summary> Gets the Relations object, which contains all relations of this entity.</summary>
		Public Shared ReadOnly Property Relations() As ChangeLogAreaRelations
			Get
				' Each access returns a new object, so relations taken from it can be changed
				' without affecting other callers.
				Return New ChangeLogAreaRelations()
			End Get
		End Property


		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-PrefetchPath the prefetch path elements
		''' from this entity to target entities. It eagerly fetches the entities found in the targeted entity collection, related to 
		''' this entity, running the query specified by the subPath (and optional filters in those sub paths) and limiting the resultset 
		''' returned by the filter (if specified). The PrefetchPath created can be used with all Fetch() methods and with the 
		''' DataAccessAdapter.FetchEntityCollection() methods.</summary>
		''' <returns>A newly created IPrefetchPathElement instance. When the pathToExecute is a 1:1 / m:1 relation (so
		''' a single)) it will set PrefetchOptimization to OptimizeForRowsMatching to prevent empty sets when optional relations are
		''' in the resultset But only in those cases where there is a possibility for empty sets and when the filter is empty or doesn't contain
		''' filters which could not evaluate to true when the prefetched entities are nonexistent. </returns>
		Public Shared ReadOnly Property PrefetchPathChangeLog() As IPrefetchPathElement
			Get
				' Index (0) takes the one relation that GetRelationsForField returns for
				' "ChangeLog". The element uses a one-to-many relation type to match.
				Return New PrefetchPathElement(New CollectionClasses.ChangeLogCollection(), CType(ChangeLogAreaEntity.GetRelationsForField("ChangeLog")(0), IEntityRelation), CInt(CysaTo.EntityType.ChangeLogAreaEntity), CInt(CysaTo.EntityType.ChangeLogEntity), 0, Nothing, Nothing, Nothing, "ChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property
		' __LLBLGENPRO_USER_CODE_REGION_START PrefetchPathChangeLog
		' __LLBLGENPRO_USER_CODE_REGION_END
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-PrefetchPath the prefetch path elements
		''' from this entity to target entities. It eagerly fetches the entities found in the targeted entity collection, related to 
		''' this entity, running the query specified by the subPath (and optional filters in those sub paths) and limiting the resultset 
		''' returned by the filter (if specified). The PrefetchPath created can be used with all Fetch() methods and with the 
		''' DataAccessAdapter.FetchEntityCollection() methods.</summary>
		''' <returns>A newly created IPrefetchPathElement instance. When the pathToExecute is a 1:1 / m:1 relation (so
		''' a single)) it will set PrefetchOptimization to OptimizeForRowsMatching to prevent empty sets when optional relations are
		''' in the resultset But only in those cases where there is a possibility for empty sets and when the filter is empty or doesn't contain
		''' filters which could not evaluate to true when the prefetched entities are nonexistent. </returns>
		Public Shared ReadOnly Property PrefetchPathChangeLogAccionTipoCollectionViaChangeLog() As IPrefetchPathElement
			Get

				' Relations returns a new object on each access, so the SetAliases call that
				' follows changes only this copy.
				Dim relation As IEntityRelation = ChangeLogAreaEntity.Relations.ChangeLogEntityUsingIdchangeLogArea
				' The area side is left unaliased, and ChangeLog gets "ChangeLog_" to match the
				' intermediate alias in GetRelationsForField.
				relation.SetAliases(String.Empty, "ChangeLog_")
				' The full two-hop path is passed as the last relation argument, and the element
				' is marked many-to-many.
				Return New PrefetchPathElement(New CollectionClasses.ChangeLogAccionTipoCollection(), relation, CInt(CysaTo.EntityType.ChangeLogAreaEntity), CInt(CysaTo.EntityType.ChangeLogAccionTipoEntity), 0, Nothing, Nothing, ChangeLogAreaEntity.GetRelationsForField("ChangeLogAccionTipoCollectionViaChangeLog"), "ChangeLogAccionTipoCollectionViaChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property
		' __LLBLGENPRO_USER_CODE_REGION_START PrefetchPathChangeLogAccionTipoCollectionViaChangeLog
		' __LLBLGENPRO_USER_CODE_REGION_END
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-PrefetchPath the prefetch path elements
		''' from this entity to target entities. It eagerly fetches the entities found in the targeted entity collection, related to 
		''' this entity, running the query specified by the subPath (and optional filters in those sub paths) and limiting the resultset 
		''' returned by the filter (if specified). The PrefetchPath created can be used with all Fetch() methods and with the 
		''' DataAccessAdapter.FetchEntityCollection() methods.</summary>
		''' <returns>A newly created IPrefetchPathElement instance. When the pathToExecute is a 1:1 / m:1 relation (so
		''' a single)) it will set PrefetchOptimization to OptimizeForRowsMatching to prevent empty sets when optional relations are
		''' in the resultset But only in those cases where there is a possibility for empty sets and when the filter is empty or doesn't contain
		''' filters which could not evaluate to true when the prefetched entities are nonexistent. </returns>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaChangeLog() As IPrefetchPathElement
			Get

				Dim relation As IEntityRelation = ChangeLogAreaEntity.Relations.ChangeLogEntityUsingIdchangeLogArea
				' The aliases are set the same way as for the action-type path, for the same
				' reason.
				relation.SetAliases(String.Empty, "ChangeLog_")
				Return New PrefetchPathElement(New CollectionClasses.EmpresaCollection(), relation, CInt(CysaTo.EntityType.ChangeLogAreaEntity), CInt(CysaTo.EntityType.EmpresaEntity), 0, Nothing, Nothing, ChangeLogAreaEntity.GetRelationsForField("EmpresaCollectionViaChangeLog"), "EmpresaCollectionViaChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property
		' __LLBLGENPRO_USER_CODE_REGION_START PrefetchPathEmpresaCollectionViaChangeLog
		' __LLBLGENPRO_USER_CODE_REGION_END
		''' <summary>Returns a new IPrefetchPathElement object which contains in its sub-PrefetchPath the prefetch path elements
		''' from this entity to target entities. It eagerly fetches the entities found in the targeted entity collection, related to 
		''' this entity, running the query specified by the subPath (and optional filters in those sub paths) and limiting the resultset 
		''' returned by the filter (if specified). The PrefetchPath created can be used with all Fetch() methods and with the 
		''' DataAccessAdapter.FetchEntityCollection() methods.</summary>
		''' <returns>A newly created IPrefetchPathElement instance. When the pathToExecute is a 1:1 / m:1 relation (so
		''' a single)) it will set PrefetchOptimization to OptimizeForRowsMatching to prevent empty sets when optional relations are
		''' in the resultset But only in those cases where there is a possibility for empty sets and when the filter is empty or doesn't contain
		''' filters which could not evaluate to true when the prefetched entities are nonexistent. </returns>
		Public Shared ReadOnly Property PrefetchPathUsuarioCollectionViaChangeLog() As IPrefetchPathElement
			Get

				Dim relation As IEntityRelation = ChangeLogAreaEntity.Relations.ChangeLogEntityUsingIdchangeLogArea
				' The aliases are set the same way as for the action-type path, for the same
				' reason.
				relation.SetAliases(String.Empty, "ChangeLog_")
				Return New PrefetchPathElement(New CollectionClasses.UsuarioCollection(), relation, CInt(CysaTo.EntityType.ChangeLogAreaEntity), CInt(CysaTo.EntityType.UsuarioEntity), 0, Nothing, Nothing, ChangeLogAreaEntity.GetRelationsForField("UsuarioCollectionViaChangeLog"), "UsuarioCollectionViaChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property
		' __LLBLGENPRO_USER_CODE_REGION_START PrefetchPathUsuarioCollectionViaChangeLog
		' __LLBLGENPRO_USER_CODE_REGION_END

		''' <summary> The name of the entity represented by this entity class.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ChangeLogAreaEntity"
			End Get
		End Property

		''' <summary> The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' This is a single shared dictionary, so adding or removing entries changes it for
				' every instance and every caller.
				Return _customProperties
			End Get
		End Property

		''' <summary> The custom properties for the type of this entity instance.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return ChangeLogAreaEntity.CustomProperties
			End Get
		End Property

		''' <summary> The custom properties for the fields of this entity type. The Dictionary key is the fieldname and the value is a Dictionary holing the custom properties 
		''' for that field, for this type of entity.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				' This is a single shared dictionary, with one inner dictionary per field name as
				' set up in SetupCustomPropertyHashtables.
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary> The custom properties for the fields of the type of this entity instance. The Dictionary key is the fieldname and the value is a Dictionary holing the custom properties 
		''' for that field of the type of this entity instance.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return ChangeLogAreaEntity.FieldsCustomProperties
			End Get
		End Property

		Public Overridable Property IdchangeLogArea() As Integer
			Get
				Return CInt(GetValue(ChangeLogAreaFieldIndex.IdchangeLogArea, True))
			End Get
			Set(ByVal value As Integer)
				SetValue(ChangeLogAreaFieldIndex.IdchangeLogArea, value, True)
			End Set
		End Property

		Public Overridable Property IdidiomaChangeLogArea() As Integer
			Get
				Return CInt(GetValue(ChangeLogAreaFieldIndex.IdidiomaChangeLogArea, True))
			End Get
			Set(ByVal value As Integer)
				SetValue(ChangeLogAreaFieldIndex.IdidiomaChangeLogArea, value, True)
			End Set
		End Property

		Public Overridable Property NombreChangeLogArea() As String
			Get
				Return CStr(GetValue(ChangeLogAreaFieldIndex.NombreChangeLogArea, True))
			End Get
			Set(ByVal value As String)
				SetValue(ChangeLogAreaFieldIndex.NombreChangeLogArea, value, True)
			End Set
		End Property

		Public Overridable Property NotasChangeLogArea() As String
			Get
				Return CStr(GetValue(ChangeLogAreaFieldIndex.NotasChangeLogArea, True))
			End Get
			Set(ByVal value As String)
				SetValue(ChangeLogAreaFieldIndex.NotasChangeLogArea, value, True)
			End Set
		End Property
		''' <summary> Gets the EntityCollection with the related entities of type ChangeLogEntity which are related to this entity with a relation of type 1:n. If the EntityCollection hasn't been fetched yet with the related entities, 
		''' a call will be made to the data-source.</summary>
		Public Overridable ReadOnly Property ChangeLog() As CysaTo.CollectionClasses.ChangeLogCollection
			Get
				' Reading this property can run a database query; see GetMultiChangeLog for when
				' that happens.
				Return GetMultiChangeLog(False)
			End Get
		End Property
		''' <summary>Gets / sets a value which will trigger the fetch of the EntityCollection when the EntityCollection is empty and fields from this entity are used in a filter
		''' in a GetMulti() call.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchChangeLog As Boolean
			Get
				Return _alwaysFetchChangeLog
			End Get
			Set(ByVal value As Boolean)
				' When True, every read of ChangeLog queries the database again.
				_alwaysFetchChangeLog = value
			End Set
		End Property
		''' <summary>Gets / sets a value indicating whether the EntityCollection corresponding to relation ChangeLog has already been fetched. Setting this property 
		''' to false when the EntityCollection has already been fetched will clear the EntityCollection and consequently will result in a refetch from the database when
		''' the property is requested.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedChangeLog As Boolean
			Get
				Return _alreadyFetchedChangeLog
			End Get
			Set(ByVal value As Boolean)
				' Changing the flag from True to False empties the collection, so the next access
				' refetches it. Setting it to True leaves the current contents untouched.
				If _alreadyFetchedChangeLog AndAlso Not value AndAlso (_changeLog IsNot Nothing) Then
					_changeLog.Clear()
				End If
				_alreadyFetchedChangeLog = value
			End Set
		End Property


		''' <summary> Gets the EntityCollection with the related entities of type ChangeLogAccionTipoEntity which are related to this entity with a relation of type m:n, using a relation collection to a target entity table, e.g. Entity \-- Target1 -- TargetTable1 /-- TargetTable2. 
		''' If the EntityCollection hasn't been fetched yet with the related entities, a call will be made
		''' to the persistent storage.</summary>
		Public Overridable ReadOnly Property ChangeLogAccionTipoCollectionViaChangeLog() As CysaTo.CollectionClasses.ChangeLogAccionTipoCollection
			Get
				' Reading this property can run a database query, following the rules in the
				' matching GetMulti method.
				Return GetMultiChangeLogAccionTipoCollectionViaChangeLog(False)
			End Get
		End Property

		''' <summary>Gets / sets a value which will trigger the fetch of the EntityCollection when the EntityCollection is empty and fields from this entity are used in a filter
		''' in a GetMulti() call.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchChangeLogAccionTipoCollectionViaChangeLog As Boolean
			Get
				Return _alwaysFetchChangeLogAccionTipoCollectionViaChangeLog
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary>Gets / sets a value indicating whether the EntityCollection corresponding to relation ChangeLogAccionTipoCollectionViaChangeLog has already been fetched. Setting this property 
		''' to false when the EntityCollection has already been fetched will clear the EntityCollection and consequently will result in a refetch from the database when
		''' the property is requested.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedChangeLogAccionTipoCollectionViaChangeLog As Boolean
			Get
				Return _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog
			End Get
			Set(ByVal value As Boolean)
				' This behaves like AlreadyFetchedChangeLog: changing from True to False clears
				' the view so it is fetched again.
				If _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog AndAlso Not value AndAlso (_changeLogAccionTipoCollectionViaChangeLog IsNot Nothing) Then
					_changeLogAccionTipoCollectionViaChangeLog.Clear()
				End If
				_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary> Gets the EntityCollection with the related entities of type EmpresaEntity which are related to this entity with a relation of type m:n, using a relation collection to a target entity table, e.g. Entity \-- Target1 -- TargetTable1 /-- TargetTable2. 
		''' If the EntityCollection hasn't been fetched yet with the related entities, a call will be made
		''' to the persistent storage.</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaChangeLog() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				' Reading this property can run a database query, following the rules in the
				' matching GetMulti method.
				Return GetMultiEmpresaCollectionViaChangeLog(False)
			End Get
		End Property

		''' <summary>Gets / sets a value which will trigger the fetch of the EntityCollection when the EntityCollection is empty and fields from this entity are used in a filter
		''' in a GetMulti() call.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaChangeLog As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaChangeLog
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresaCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary>Gets / sets a value indicating whether the EntityCollection corresponding to relation EmpresaCollectionViaChangeLog has already been fetched. Setting this property 
		''' to false when the EntityCollection has already been fetched will clear the EntityCollection and consequently will result in a refetch from the database when
		''' the property is requested.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaChangeLog As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaChangeLog
			End Get
			Set(ByVal value As Boolean)
				' This behaves like AlreadyFetchedChangeLog: changing from True to False clears
				' the view so it is fetched again.
				If _alreadyFetchedEmpresaCollectionViaChangeLog AndAlso Not value AndAlso (_empresaCollectionViaChangeLog IsNot Nothing) Then
					_empresaCollectionViaChangeLog.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary> Gets the EntityCollection with the related entities of type UsuarioEntity which are related to this entity with a relation of type m:n, using a relation collection to a target entity table, e.g. Entity \-- Target1 -- TargetTable1 /-- TargetTable2. 
		''' If the EntityCollection hasn't been fetched yet with the related entities, a call will be made
		''' to the persistent storage.</summary>
		Public Overridable ReadOnly Property UsuarioCollectionViaChangeLog() As CysaTo.CollectionClasses.UsuarioCollection
			Get
				' Reading this property can run a database query, following the rules in the
				' matching GetMulti method.
				Return GetMultiUsuarioCollectionViaChangeLog(False)
			End Get
		End Property

		''' <summary>Gets / sets a value which will trigger the fetch of the EntityCollection when the EntityCollection is empty and fields from this entity are used in a filter
		''' in a GetMulti() call.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCollectionViaChangeLog As Boolean
			Get
				Return _alwaysFetchUsuarioCollectionViaChangeLog
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchUsuarioCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary>Gets / sets a value indicating whether the EntityCollection corresponding to relation UsuarioCollectionViaChangeLog has already been fetched. Setting this property 
		''' to false when the EntityCollection has already been fetched will clear the EntityCollection and consequently will result in a refetch from the database when
		''' the property is requested.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCollectionViaChangeLog As Boolean
			Get
				Return _alreadyFetchedUsuarioCollectionViaChangeLog
			End Get
			Set(ByVal value As Boolean)
				' This behaves like AlreadyFetchedChangeLog: changing from True to False clears
				' the view so it is fetched again.
				If _alreadyFetchedUsuarioCollectionViaChangeLog AndAlso Not value AndAlso (_usuarioCollectionViaChangeLog IsNot Nothing) Then
					_usuarioCollectionViaChangeLog.Clear()
				End If
				_alreadyFetchedUsuarioCollectionViaChangeLog = value
			End Set
		End Property

#End Region

#Region "Custom Property Entries"
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityCode
		' __LLBLGENPRO_USER_CODE_REGION_END
#End Region

#Region "LLBLGenProEntityTypeInfo Property Overrides"
		' __LLBLGENPRO_USER_CODE_REGION_START GeneralEntityTypeInfo
		' __LLBLGENPRO_USER_CODE_REGION_END
		''' <summary> Gets the InheritanceHierarchyType enum value denoting if this entity is in an inheritance hierarchy and if so, which type. This property
		''' is mainly used by the DataAccessAdapter to verify if it has to save an entity.</summary>
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				' This entity is not part of any inheritance hierarchy.
				Return InheritanceHierarchyType.None
			End Get
		End Property
		''' <summary> Gets a value indicating whether this entity is a subtype in an inheritance hierarchy.</summary>
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary> Gets the type of the entity, represented as a value of an enum. This enum value is the same as the entity's type value in the
		''' related TypeDefinitions dictionary in the Dictionaries project.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(CysaTo.EntityType.ChangeLogAreaEntity)
			End Get
		End Property
#End Region

#Region "MemberNames enum"
		''' <summary> Enum which contains all names of properties and collections in this class, to use in SetRelatedEntityProperty() </summary>
		Public NotInheritable Class MemberNames
			''' <summary>Member name ChangeLog </summary>
			Public Shared ReadOnly ChangeLog As String = "ChangeLog"
			''' <summary>Member name ChangeLogAccionTipoCollectionViaChangeLog </summary>
			Public Shared ReadOnly ChangeLogAccionTipoCollectionViaChangeLog As String = "ChangeLogAccionTipoCollectionViaChangeLog"
			''' <summary>Member name EmpresaCollectionViaChangeLog </summary>
			Public Shared ReadOnly EmpresaCollectionViaChangeLog As String = "EmpresaCollectionViaChangeLog"
			''' <summary>Member name UsuarioCollectionViaChangeLog </summary>
			Public Shared ReadOnly UsuarioCollectionViaChangeLog As String = "UsuarioCollectionViaChangeLog"

			''' <summary>
			''' The private constructor prevents instances; the class only holds the name constants
			''' accepted by SetRelatedEntityProperty.
			''' </summary>
			Private Sub New()
			End Sub
		End Class
#End Region

	End Class
End Namespace
