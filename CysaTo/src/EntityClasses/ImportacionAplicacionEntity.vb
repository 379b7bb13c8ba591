Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses


Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'ImportacionAplicacion'.<br/><br/>
	''' </summary>
	<Serializable()> _
	Public Class ImportacionAplicacionEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		Private WithEvents _importacion As CysaTo.CollectionClasses.ImportacionCollection
		''' <summary>
		''' The already-fetched flag records whether the collection holds a loaded result. The
		''' always-fetch flag forces a new query on every property read.
		''' </summary>
		Private _alwaysFetchImportacion, _alreadyFetchedImportacion As Boolean
		Private WithEvents _importacionTipo As CysaTo.CollectionClasses.ImportacionTipoCollection
		Private _alwaysFetchImportacionTipo, _alreadyFetchedImportacionTipo As Boolean
		Private WithEvents _empresaCollectionViaImportacion As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaImportacion, _alreadyFetchedEmpresaCollectionViaImportacion As Boolean
		Private WithEvents _usuarioCollectionViaImportacion As CysaTo.CollectionClasses.UsuarioCollection
		Private _alwaysFetchUsuarioCollectionViaImportacion, _alreadyFetchedUsuarioCollectionViaImportacion As Boolean

		''' <summary>
		''' These are shared by all instances, so a change made through one entity is seen by every
		''' other one.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>
		''' Runs once per AppDomain, before the first instance or shared member is used. All
		''' instances share the same dictionaries.
		''' </summary>
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()

			' A Nothing validator is allowed and means no custom validation.
			Me.InitClassEmpty(Nothing)

		End Sub

		''' <summary> CTor</summary>
		''' <param name="idimportacionAplicacion">PK value for ImportacionAplicacion which data should be fetched into this ImportacionAplicacion object</param>
		Public Sub New(ByVal idimportacionAplicacion As Integer)

			' If no row has this PK, the object is still built and IsNew stays True. No exception
			' is thrown.
			Me.InitClassFetch(idimportacionAplicacion, Nothing, Nothing)

		End Sub

		''' <summary> CTor</summary>
		''' <param name="idimportacionAplicacion">PK value for ImportacionAplicacion which data should be fetched into this ImportacionAplicacion object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Public Sub New(ByVal idimportacionAplicacion As Integer, ByVal prefetchPathToUse As IPrefetchPath)

			Me.InitClassFetch(idimportacionAplicacion, Nothing, prefetchPathToUse)

		End Sub

		''' <summary> CTor</summary>
		''' <param name="idimportacionAplicacion">PK value for ImportacionAplicacion which data should be fetched into this ImportacionAplicacion object</param>
		''' <param name="validator">The custom validator object for this ImportacionAplicacionEntity</param>
		Public Sub New(ByVal idimportacionAplicacion As Integer, ByVal validator As IValidator)

			Me.InitClassFetch(idimportacionAplicacion, validator, Nothing)

		End Sub

		''' <summary>Private CTor for deserialization</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The base constructor restores the fields and state first. The member collections
			' below are read afterwards.
			MyBase.New(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
			_importacion = CType(info.GetValue("_importacion", GetType(CysaTo.CollectionClasses.ImportacionCollection)), CysaTo.CollectionClasses.ImportacionCollection)
			' Read in the same key names that GetObjectData writes.
			_alwaysFetchImportacion = info.GetBoolean("_alwaysFetchImportacion")
			_alreadyFetchedImportacion = info.GetBoolean("_alreadyFetchedImportacion")

			_importacionTipo = CType(info.GetValue("_importacionTipo", GetType(CysaTo.CollectionClasses.ImportacionTipoCollection)), CysaTo.CollectionClasses.ImportacionTipoCollection)
			_alwaysFetchImportacionTipo = info.GetBoolean("_alwaysFetchImportacionTipo")
			_alreadyFetchedImportacionTipo = info.GetBoolean("_alreadyFetchedImportacionTipo")

			_empresaCollectionViaImportacion = CType(info.GetValue("_empresaCollectionViaImportacion", GetType(CysaTo.CollectionClasses.EmpresaCollection)), CysaTo.CollectionClasses.EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaImportacion = info.GetBoolean("_alwaysFetchEmpresaCollectionViaImportacion")
			_alreadyFetchedEmpresaCollectionViaImportacion = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaImportacion")

			_usuarioCollectionViaImportacion = CType(info.GetValue("_usuarioCollectionViaImportacion", GetType(CysaTo.CollectionClasses.UsuarioCollection)), CysaTo.CollectionClasses.UsuarioCollection)
			_alwaysFetchUsuarioCollectionViaImportacion = info.GetBoolean("_alwaysFetchUsuarioCollectionViaImportacion")
			_alreadyFetchedUsuarioCollectionViaImportacion = info.GetBoolean("_alreadyFetchedUsuarioCollectionViaImportacion")

			' Runs only after all member collections and flags are restored, so the framework's
			' fixup sees the full object graph.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor_AdditionalStatements
			' __LLBLGENPRO_USER_CODE_REGION_END

		End Sub


		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' __LLBLGENPRO_USER_CODE_REGION_START PerformDesyncSetupFKFieldChange
			Dim fieldIndexEnum = CType(fieldIndex, ImportacionAplicacionFieldIndex)
			' __LLBLGENPRO_USER_CODE_REGION_END
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)		
		End Sub

		Protected Overrides Function GetInheritanceInfoProvider() as IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function
		
		Protected Overrides Sub PostReadXmlFixups()
			' After reading from XML, the fetched flags are rebuilt from the data itself. A
			' collection that came back with 3 entities counts as fetched. One that came back
			' empty counts as not fetched, so the next property read queries the database.
			Me._alreadyFetchedImportacion = (Me._importacion.Count > 0)
			Me._alreadyFetchedImportacionTipo = (Me._importacionTipo.Count > 0)
			Me._alreadyFetchedEmpresaCollectionViaImportacion = (Me._empresaCollectionViaImportacion.Count > 0)
			Me._alreadyFetchedUsuarioCollectionViaImportacion = (Me._usuarioCollectionViaImportacion.Count > 0)
		End Sub

		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return ImportacionAplicacionEntity.GetRelationsForField(fieldName)
		End Function

		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' An unknown field name gives an empty RelationCollection, not Nothing. Callers that
			' index the result, like the prefetch path properties with (0), would then fail with
			' an out-of-range error.
			Dim toReturn As RelationCollection = new RelationCollection()
			Select Case fieldName
				Case "Importacion"
					toReturn.Add(Relations.ImportacionEntityUsingIdimportacionAplicacion)
				Case "ImportacionTipo"
					toReturn.Add(Relations.ImportacionTipoEntityUsingIdimportacionAplicacion)
				Case "EmpresaCollectionViaImportacion"
					' For the m:n path, the start entity is aliased ImportacionAplicacionEntity__
					' and the intermediate Importacion is aliased Importacion_. The next relation
					' must start from Importacion_ so both joins use the same intermediate table
					' instance.
					toReturn.Add(Relations.ImportacionEntityUsingIdimportacionAplicacion, "ImportacionAplicacionEntity__", "Importacion_", JoinHint.None)
					' The end entity gets no alias (String.Empty) because it is the entity type
					' being fetched, and its fields are selected without an alias.
					toReturn.Add(ImportacionEntity.Relations.EmpresaEntityUsingIdempresa, "Importacion_", String.Empty, JoinHint.None)
				Case "UsuarioCollectionViaImportacion"
					toReturn.Add(Relations.ImportacionEntityUsingIdimportacionAplicacion, "ImportacionAplicacionEntity__", "Importacion_", JoinHint.None)
					toReturn.Add(ImportacionEntity.Relations.UsuarioEntityUsingIdusuario, "Importacion_", String.Empty, JoinHint.None)
			End Select
			Return toReturn
		End Function

		<System.ComponentModel.EditorBrowsable(system.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)

			Dim collectionToSerialize As IEntityCollection = Nothing
			Dim entityToSerialize As IEntity = Nothing

			collectionToSerialize = Nothing
			' A deleted entity serializes Nothing instead of its related collections, so its
			' related data does not travel with it. The always-fetch and already-fetched flags are
			' still written.
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._importacion
			End If
			' These key names must match the names read in the deserialization constructor
			' exactly. SerializationInfo looks values up by name, and a missing name throws on
			' deserialization.
			info.AddValue("_importacion", collectionToSerialize)
			info.AddValue("_alwaysFetchImportacion", Me._alwaysFetchImportacion)
			info.AddValue("_alreadyFetchedImportacion", Me._alreadyFetchedImportacion)

			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._importacionTipo
			End If
			info.AddValue("_importacionTipo", collectionToSerialize)
			info.AddValue("_alwaysFetchImportacionTipo", Me._alwaysFetchImportacionTipo)
			info.AddValue("_alreadyFetchedImportacionTipo", Me._alreadyFetchedImportacionTipo)

			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._empresaCollectionViaImportacion
			End If
			info.AddValue("_empresaCollectionViaImportacion", collectionToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaImportacion", Me._alwaysFetchEmpresaCollectionViaImportacion)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaImportacion", Me._alreadyFetchedEmpresaCollectionViaImportacion)

			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._usuarioCollectionViaImportacion
			End If
			info.AddValue("_usuarioCollectionViaImportacion", collectionToSerialize)
			info.AddValue("_alwaysFetchUsuarioCollectionViaImportacion", Me._alwaysFetchUsuarioCollectionViaImportacion)
			info.AddValue("_alreadyFetchedUsuarioCollectionViaImportacion", Me._alreadyFetchedUsuarioCollectionViaImportacion)

			MyBase.GetObjectData(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectData
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		
		<System.ComponentModel.EditorBrowsable(system.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Importacion"
					' The flag is set even when entity is Nothing. A prefetch that found no
					' related rows therefore still stops a later lazy load from querying again.
					Me._alreadyFetchedImportacion = True
					If Not entity Is Nothing Then
						Me.Importacion.Add(DirectCast(entity, ImportacionEntity))
					End If
				Case "ImportacionTipo"
					Me._alreadyFetchedImportacionTipo = True
					If Not entity Is Nothing Then
						Me.ImportacionTipo.Add(DirectCast(entity, ImportacionTipoEntity))
					End If
				Case "EmpresaCollectionViaImportacion"
					Me._alreadyFetchedEmpresaCollectionViaImportacion = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaImportacion.Add(DirectCast(entity, EmpresaEntity))
					End If
				Case "UsuarioCollectionViaImportacion"
					Me._alreadyFetchedUsuarioCollectionViaImportacion = True
					If Not entity Is Nothing Then
						Me.UsuarioCollectionViaImportacion.Add(DirectCast(entity, UsuarioEntity))
					End If
				' Property names not handled here are silently ignored.
				Case Else
					Exit Sub
			End Select
		End Sub

		<System.ComponentModel.EditorBrowsable(system.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity as IEntity, ByVal fieldName As String)
			' Only the two 1:n collections are kept in sync here. The m:n collections and any
			' other name are ignored.
			Select Case fieldName
				Case "Importacion"
					Me._importacion.Add(DirectCast(relatedEntity, ImportacionEntity))
				Case "ImportacionTipo"
					Me._importacionTipo.Add(DirectCast(relatedEntity, ImportacionTipoEntity))
				Case Else
					Exit Sub
			End Select
		End Sub

		<System.ComponentModel.EditorBrowsable(system.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity as IEntity, ByVal fieldName as string, ByVal signalRelatedEntityManyToOne as Boolean)
			' As in SetRelatedEntity, only the two 1:n collections are handled.
			' signalRelatedEntityManyToOne is passed on so the base can also clear the removed
			' entity's reference back to this one.
			Select Case fieldName
				Case "Importacion"				
					MyBase.PerformRelatedEntityRemoval(Me._importacion, relatedEntity, signalRelatedEntityManyToOne)
				Case "ImportacionTipo"				
					MyBase.PerformRelatedEntityRemoval(Me._importacionTipo, relatedEntity, signalRelatedEntityManyToOne)
				Case Else
					Exit Sub
			End Select
		End Sub

		''' <summary> Gets a list of all entities of this instance which depend on this entity, that is, this entity is the PK and the referencing entities are FK.</summary>
		''' <returns>A list of IEntity instances which have to be saved before this entity can be saved</returns>
		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			' This always returns an empty list, since this entity holds no single-entity
			' references.
			Dim toReturn As New System.Collections.Generic.List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary> Gets a list of all entities of this instance on which this entity depends on, that is, this entity is the FK and the referenced entities are PK.</summary>
		''' <returns>A list of IEntity instances which have to be saved before this entity can be saved</returns>
		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			' This is always empty too, so no other entity has to be saved before this one.
			Dim toReturn As New System.Collections.Generic.List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary> Gets a list of all member entity collections of this instance which contain data from this entity.</summary>
		''' <returns>A list of IEntityCollection instances which have to be saved before this entity can be saved</returns>
		Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of IEntityCollection)
			' Only the 1:n collections take part in a recursive save. The m:n collections are not
			' listed, so entities added to them are not saved by this path.
			Dim toReturn As New System.Collections.Generic.List(Of IEntityCollection)()
			toReturn.Add(Me._importacion)
			toReturn.Add(Me._importacionTipo)
			return toReturn
		End Function


		''' <summary> Fetches the ImportacionAplicacion object for the passed in unique key fields</summary>
		''' <param name="idimportacionAplicacion">PK value for ImportacionAplicacion which data should be fetched into this ImportacionAplicacion object</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idimportacionAplicacion As Integer) As Boolean

			Return FetchUsingPK(idimportacionAplicacion, Nothing, Nothing, Nothing)

		End Function

		''' <summary> Fetches the ImportacionAplicacion object for the passed in unique key fields. It will use the passed in Transaction object.</summary>
		''' <param name="idimportacionAplicacion">PK value for ImportacionAplicacion which data should be fetched into this ImportacionAplicacion object</param>
		''' <param name="prefetchPathToUse">The path indicating which related entities to prefetch for this entity at fetch time. This can be used as performance improvement by prefetching needed data for this entity in the same query.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idimportacionAplicacion As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			Return FetchUsingPK(idimportacionAplicacion, prefetchPathToUse, Nothing, Nothing)

		End Function

		''' <summary> Fetches the ImportacionAplicacion object for the passed in unique key fields. It will use the passed in Transaction object.</summary>
		''' <param name="idimportacionAplicacion">PK value for ImportacionAplicacion which data should be fetched into this ImportacionAplicacion object</param>
		''' <param name="prefetchPathToUse">The path indicating which related entities to prefetch for this entity at fetch time. This can be used as performance improvement by prefetching needed data for this entity in the same query</param>
		''' <param name="contextToUse">Context to use for fetch.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idimportacionAplicacion As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean

			Return Fetch(idimportacionAplicacion, prefetchPathToUse, contextToUse, Nothing)

		End Function

		''' <summary> Fetches the ImportacionAplicacion object for the passed in unique key fields. It will use the passed in Transaction object.</summary>
		''' <param name="idimportacionAplicacion">PK value for ImportacionAplicacion which data should be fetched into this ImportacionAplicacion object</param>
		''' <param name="prefetchPathToUse">The path indicating which related entities to prefetch for this entity at fetch time. This can be used as performance improvement by prefetching needed data for this entity in the same query</param>
		''' <param name="contextToUse">Context to use for fetch.</param>
        ''' <param name="excludedIncludedFields">The ExcludedIncludedFields object to use for this fetch to limit the resultset (in an included or excluded way)</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idimportacionAplicacion As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean

			Return Fetch(idimportacionAplicacion, prefetchPathToUse, contextToUse, excludedIncludedFields)

		End Function

		''' <summary> Refetches this entity from the persistent storage</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean

			' Refetches by the PK value held in memory right now. If IdimportacionAplicacion was
			' changed and not saved, this loads the row with the new key.
			Return Fetch(Me.IdimportacionAplicacion, Nothing, Nothing, Nothing)

		End Function

		''' <summary> Tests original field value for null on this object</summary>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ImportacionAplicacionFieldIndex) As Boolean

			' Reads the null flag straight from the field object, while
			' TestCurrentFieldValueForNull asks the base class about the current value.
			Return Fields(fieldIndex).IsNull

		End Function

		''' <summary> Tests current field value for null on this object</summary>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ImportacionAplicacionFieldIndex) As Boolean

			Return MyBase.CheckIfCurrentFieldValueIsNull(fieldIndex)

		End Function

		''' <summary>Returns all Relations which apply to target entity type. </summary>
		Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of IEntityRelation)
			Dim toReturn As List(Of IEntityRelation) = (New CysaTo.RelationClasses.ImportacionAplicacionRelations()).GetAllRelations()
			Return toReturn
		End Function

		''' <summary> Retrieves all related entities of type 'ImportacionEntity' using a relation of type '1:n'. Depending on forceFetch, data could be fetched from the persistent storage.</summary>
		''' <param name="forceFetch">When set to true, it will discard any in-memory cached version of the related entities and requery the database.</param>
		''' <returns>Collection of 'ImportacionEntity'</returns>
		Public Function GetMultiImportacion(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ImportacionCollection

			' Passing the collection's own current factory keeps any factory set by an earlier
			' call.
			Return GetMultiImportacion(forceFetch, _importacion.EntityFactoryToUse, Nothing)

		End Function

		''' <summary> Retrieves all related entities of type 'ImportacionEntity' using a relation of type '1:n'. Depending on forceFetch, data could be fetched from the persistent storage. </summary>
		''' <param name="entityFactoryToUse">The EntityFactory instance to use as the factory when the entities in the returned collection are to be created</param>
		''' <param name="forceFetch">When set to true, it will discard any in-memory cached version of the related entities and requery the database.</param>
		''' <returns>Collection of 'ImportacionEntity'</returns>
		Public Function GetMultiImportacion(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ImportacionCollection

			Return GetMultiImportacion(forceFetch, entityFactoryToUse, Nothing)

		End Function

		''' <summary> Retrieves all related entities of type 'ImportacionEntity' using a relation of type '1:n'. Depending on forceFetch, data could be fetched from the persistent storage. </summary>
		''' <param name="forceFetch">When set to true, it will discard any in-memory cached version of the related entities and requery the database.</param>
		''' <param name="Filter">Extra filter to limit the resultset of the fetch query.</param>
		''' <returns>Collection of 'ImportacionEntity'</returns>
		Public Function GetMultiImportacion(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ImportacionCollection

			Return GetMultiImportacion(forceFetch, _importacion.EntityFactoryToUse, Filter)

		End Function

		''' <summary> Retrieves all related entities of type 'ImportacionEntity' using a relation of type '1:n'. Depending on forceFetch, data could be fetched from the persistent storage. </summary>
		''' <param name="entityFactoryToUse">The EntityFactory instance to use as the factory when the entities in the returned collection are to be created</param>
		''' <param name="forceFetch">When set to true, it will discard any in-memory cached version of the related entities and requery the database.</param>
		''' <param name="Filter">Extra filter to limit the resultset of the fetch query.</param>
		''' <returns>Collection of 'ImportacionEntity'</returns>
		Public Overridable Function GetMultiImportacion(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ImportacionCollection

			' Fetches only when nothing is cached yet, when forced, or when always-fetch is on.
			' During serialization, deserialization or design mode no query runs, and the current
			' contents are returned, which may be empty. Or is used rather than OrElse, but all
			' three operands are plain Boolean fields, so every one is evaluated with no side
			' effects.
			If ((Not _alreadyFetchedImportacion) Or forceFetch Or _alwaysFetchImportacion) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				
				' The collection joins the entity's transaction so the related rows are read with
				' the same connection and isolation as this entity. Without this, uncommitted rows
				' written in that transaction could be missed or blocked.
				If Me.ParticipatesInTransaction AndAlso Not _importacion.ParticipatesInTransaction Then
					Me.Transaction.Add(_importacion)
				End If
				' notice that the GetMulti call below will actually clear the collection instance in the entity if it is already populated, as it passed in
				' 'false' for suppressClearInGetMulti, because it is called without a filter/sort/relations and it's cache isn't marked as incomplete. 
				_importacion.SuppressClearInGetMulti = Not forceFetch 'protect from clear, will be reset by call below
				If Not entityFactoryToUse Is Nothing Then
					' The factory stays on the member collection and is used by later fetches as
					' well.
					_importacion.EntityFactoryToUse = entityFactoryToUse
				End If
				' Only the second argument, this entity, restricts the fetch to imports of this
				' application. The Nothing arguments add no restriction on the other foreign keys.
				' Moving Me to another position would filter on a different foreign key.
				_importacion.GetMultiManyToOne(Nothing, Me, Nothing, Filter)
				_importacion.SuppressClearInGetMulti = False
				' From here on, reading the property returns the cached collection without a
				' query, until forceFetch or AlwaysFetchImportacion asks for another one. Sort and
				' limit settings changed later do not reorder this cached result.
				_alreadyFetchedImportacion = True
			End If
			Return _importacion
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Importacion'. These settings will be taken into account
		''' when the property Importacion is requested or GetMultiImportacion is called. </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. </param>
		Public Overridable Sub SetCollectionParametersImportacion(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the parameters on the container collection class
			_importacion.SortClauses=sortClauses
			' These settings apply only to the next fetch and do not start one. An already cached
			' collection keeps its old order and size until it is fetched again with forceFetch.
			_importacion.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves all related entities of type 'ImportacionTipoEntity' using a relation of type '1:n'. Depending on forceFetch, data could be fetched from the persistent storage.</summary>
		''' <param name="forceFetch">When set to true, it will discard any in-memory cached version of the related entities and requery the database.</param>
		''' <returns>Collection of 'ImportacionTipoEntity'</returns>
		Public Function GetMultiImportacionTipo(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ImportacionTipoCollection

			Return GetMultiImportacionTipo(forceFetch, _importacionTipo.EntityFactoryToUse, Nothing)

		End Function

		''' <summary> Retrieves all related entities of type 'ImportacionTipoEntity' using a relation of type '1:n'. Depending on forceFetch, data could be fetched from the persistent storage. </summary>
		''' <param name="entityFactoryToUse">The EntityFactory instance to use as the factory when the entities in the returned collection are to be created</param>
		''' <param name="forceFetch">When set to true, it will discard any in-memory cached version of the related entities and requery the database.</param>
		''' <returns>Collection of 'ImportacionTipoEntity'</returns>
		Public Function GetMultiImportacionTipo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ImportacionTipoCollection

			Return GetMultiImportacionTipo(forceFetch, entityFactoryToUse, Nothing)

		End Function

		''' <summary> Retrieves all related entities of type 'ImportacionTipoEntity' using a relation of type '1:n'. Depending on forceFetch, data could be fetched from the persistent storage. </summary>
		''' <param name="forceFetch">When set to true, it will discard any in-memory cached version of the related entities and requery the database.</param>
		''' <param name="Filter">Extra filter to limit the resultset of the fetch query.</param>
		''' <returns>Collection of 'ImportacionTipoEntity'</returns>
		Public Function GetMultiImportacionTipo(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ImportacionTipoCollection

			Return GetMultiImportacionTipo(forceFetch, _importacionTipo.EntityFactoryToUse, Filter)

		End Function

		''' <summary> Retrieves all related entities of type 'ImportacionTipoEntity' using a relation of type '1:n'. Depending on forceFetch, data could be fetched from the persistent storage. </summary>
		''' <param name="entityFactoryToUse">The EntityFactory instance to use as the factory when the entities in the returned collection are to be created</param>
		''' <param name="forceFetch">When set to true, it will discard any in-memory cached version of the related entities and requery the database.</param>
		''' <param name="Filter">Extra filter to limit the resultset of the fetch query.</param>
		''' <returns>Collection of 'ImportacionTipoEntity'</returns>
		Public Overridable Function GetMultiImportacionTipo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ImportacionTipoCollection

			If ((Not _alreadyFetchedImportacionTipo) Or forceFetch Or _alwaysFetchImportacionTipo) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				
				If Me.ParticipatesInTransaction AndAlso Not _importacionTipo.ParticipatesInTransaction Then
					Me.Transaction.Add(_importacionTipo)
				End If
				' notice that the GetMulti call below will actually clear the collection instance in the entity if it is already populated, as it passed in
				' 'false' for suppressClearInGetMulti, because it is called without a filter/sort/relations and it's cache isn't marked as incomplete. 
				_importacionTipo.SuppressClearInGetMulti = Not forceFetch 'protect from clear, will be reset by call below
				If Not entityFactoryToUse Is Nothing Then
					_importacionTipo.EntityFactoryToUse = entityFactoryToUse
				End If
				' ImportacionTipo has a single foreign key to this entity, so this overload only
				' takes the owner and the filter.
				_importacionTipo.GetMultiManyToOne(Me, Filter)
				_importacionTipo.SuppressClearInGetMulti = False
				_alreadyFetchedImportacionTipo = True
			End If
			Return _importacionTipo
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ImportacionTipo'. These settings will be taken into account
		''' when the property ImportacionTipo is requested or GetMultiImportacionTipo is called. </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. </param>
		Public Overridable Sub SetCollectionParametersImportacionTipo(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the parameters on the container collection class
			_importacionTipo.SortClauses=sortClauses
			_importacionTipo.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'. Depending on forceFetch, data could be fetched from the persistent storage.</summary>
		''' <param name="forceFetch">When set to true, it will discard any in-memory cached version of the related entities and requery the database.</param>
		''' <returns>Collection of 'EmpresaEntity'</returns>
		Public Function GetMultiEmpresaCollectionViaImportacion(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EmpresaCollection

			Return GetMultiEmpresaCollectionViaImportacion(forceFetch, _empresaCollectionViaImportacion.EntityFactoryToUse)

		End Function

		''' <summary> Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'. Depending on forceFetch, data could be fetched from the persistent storage.</summary>
		''' <param name="entityFactoryToUse">The EntityFactory instance to use as the factory when the entities in the returned collection are to be created</param>
		''' <param name="forceFetch">When set to true, it will discard any in-memory cached version of the related entities and requery the database.</param>
		''' <returns>Collection of 'EmpresaEntity'</returns>
		Public Overridable Function GetMultiEmpresaCollectionViaImportacion(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.EmpresaCollection

			If ((Not _alreadyFetchedEmpresaCollectionViaImportacion) Or forceFetch Or _alwaysFetchEmpresaCollectionViaImportacion) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaImportacion.ParticipatesInTransaction Then
					Me.Transaction.Add(_empresaCollectionViaImportacion)
				End If
				Dim filter As IPredicateExpression = (New PredicateExpression())
				' The alias ImportacionAplicacionEntity__ must be the same as the start alias used
				' for this field in GetRelationsForField. If the two drift apart, the predicate
				' names a table alias that is not in the join and the query fails.
				filter.Add(New FieldCompareValuePredicate(HelperClasses.ImportacionAplicacionFields.IdimportacionAplicacion, ComparisonOperator.Equal, Me.IdimportacionAplicacion, "ImportacionAplicacionEntity__"))
				' notice that the GetMulti call below will actually clear the collection instance in the entity if it is already populated, as it passed in
				' 'false' for suppressClearInGetMulti, because it is called without a filter/sort/relations and it's cache isn't marked as incomplete. 
				_empresaCollectionViaImportacion.SuppressClearInGetMulti = Not forceFetch 'protect from clear, will be reset by call below
				If Not entityFactoryToUse Is Nothing Then
					_empresaCollectionViaImportacion.EntityFactoryToUse = entityFactoryToUse
				End If
				' Runs the join ImportacionAplicacion to Importacion to Empresa. A company linked
				' through several imports can therefore come back once per linking import row,
				' unless the collection removes duplicates.
				_empresaCollectionViaImportacion.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaImportacion"))
				_empresaCollectionViaImportacion.SuppressClearInGetMulti = False
				_alreadyFetchedEmpresaCollectionViaImportacion = True
			End If
			Return _empresaCollectionViaImportacion
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EmpresaCollectionViaImportacion'. These settings will be taken into account
		''' when the property EmpresaCollectionViaImportacion is requested or GetMultiEmpresaCollectionViaImportacion is called. </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. </param>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaImportacion(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the parameters on the container collection class
			_empresaCollectionViaImportacion.SortClauses=sortClauses
			_empresaCollectionViaImportacion.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves all related entities of type 'UsuarioEntity' using a relation of type 'm:n'. Depending on forceFetch, data could be fetched from the persistent storage.</summary>
		''' <param name="forceFetch">When set to true, it will discard any in-memory cached version of the related entities and requery the database.</param>
		''' <returns>Collection of 'UsuarioEntity'</returns>
		Public Function GetMultiUsuarioCollectionViaImportacion(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCollection

			Return GetMultiUsuarioCollectionViaImportacion(forceFetch, _usuarioCollectionViaImportacion.EntityFactoryToUse)

		End Function

		''' <summary> Retrieves all related entities of type 'UsuarioEntity' using a relation of type 'm:n'. Depending on forceFetch, data could be fetched from the persistent storage.</summary>
		''' <param name="entityFactoryToUse">The EntityFactory instance to use as the factory when the entities in the returned collection are to be created</param>
		''' <param name="forceFetch">When set to true, it will discard any in-memory cached version of the related entities and requery the database.</param>
		''' <returns>Collection of 'UsuarioEntity'</returns>
		Public Overridable Function GetMultiUsuarioCollectionViaImportacion(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.UsuarioCollection

			If ((Not _alreadyFetchedUsuarioCollectionViaImportacion) Or forceFetch Or _alwaysFetchUsuarioCollectionViaImportacion) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCollectionViaImportacion.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioCollectionViaImportacion)
				End If
				Dim filter As IPredicateExpression = (New PredicateExpression())
				' Same alias rule as the company filter: it must match the start alias in
				' GetRelationsForField("UsuarioCollectionViaImportacion").
				filter.Add(New FieldCompareValuePredicate(HelperClasses.ImportacionAplicacionFields.IdimportacionAplicacion, ComparisonOperator.Equal, Me.IdimportacionAplicacion, "ImportacionAplicacionEntity__"))
				' notice that the GetMulti call below will actually clear the collection instance in the entity if it is already populated, as it passed in
				' 'false' for suppressClearInGetMulti, because it is called without a filter/sort/relations and it's cache isn't marked as incomplete. 
				_usuarioCollectionViaImportacion.SuppressClearInGetMulti = Not forceFetch 'protect from clear, will be reset by call below
				If Not entityFactoryToUse Is Nothing Then
					_usuarioCollectionViaImportacion.EntityFactoryToUse = entityFactoryToUse
				End If
				_usuarioCollectionViaImportacion.GetMulti(filter, GetRelationsForField("UsuarioCollectionViaImportacion"))
				_usuarioCollectionViaImportacion.SuppressClearInGetMulti = False
				_alreadyFetchedUsuarioCollectionViaImportacion = True
			End If
			Return _usuarioCollectionViaImportacion
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCollectionViaImportacion'. These settings will be taken into account
		''' when the property UsuarioCollectionViaImportacion is requested or GetMultiUsuarioCollectionViaImportacion is called. </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. </param>
		Public Overridable Sub SetCollectionParametersUsuarioCollectionViaImportacion(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the parameters on the container collection class
			_usuarioCollectionViaImportacion.SortClauses=sortClauses
			_usuarioCollectionViaImportacion.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Adds the internal typed objects, when applicable, to the passed in Transaction</summary>
		Protected Overrides Sub AddInternalsToContext()
			_importacion.ActiveContext = Me.ActiveContext
			_importacionTipo.ActiveContext = Me.ActiveContext
			_empresaCollectionViaImportacion.ActiveContext = Me.ActiveContext
			_usuarioCollectionViaImportacion.ActiveContext = Me.ActiveContext
		End Sub

		''' <summary> Saves the entity to the persistent storage. Will start a new transaction if no transaction object is passed.</summary>
		''' <returns> true if save succeeded, false otherwise.</returns>
		
		Protected Overrides Function InsertEntity() as Boolean
			Dim dao As CysaTo.DaoClasses.ImportacionAplicacionDAO = DirectCast(CreateDAOInstance(), CysaTo.DaoClasses.ImportacionAplicacionDAO)
			' With Me.Transaction set to Nothing, the DAO runs the insert outside any caller
			' transaction.
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		''' <summary> Updates this entity into the persistent storage. Will start a new transaction if no transaction object is passed. This method is for the UPDATE tactic.</summary>
		''' <returns> true if save succeeded, false otherwise.</returns>
		
		Protected Overrides Function UpdateEntity() as Boolean
			Dim dao As CysaTo.DaoClasses.ImportacionAplicacionDAO = DirectCast(CreateDAOInstance(), CysaTo.DaoClasses.ImportacionAplicacionDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		''' <summary> Updates this entity into the persistent storage. Will start a new transaction if no transaction object is passed. This method is for the UPDATE tactic. </summary>
		''' <param name="updateRestriction">Predicate expression used to limit the scope of the update.</param>
		''' <returns> true if save succeeded, false otherwise.</returns>
		
		Protected Overrides Function UpdateEntity(ByVal updateRestriction as IPredicate) as Boolean
			Dim dao As CysaTo.DaoClasses.ImportacionAplicacionDAO = DirectCast(CreateDAOInstance(), CysaTo.DaoClasses.ImportacionAplicacionDAO)
			' Only rows that match updateRestriction as well as the PK are updated.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary> Initializes the class members</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()

			' In the empty case no fetch happens, so the fields can be created before the members.
			' The fetch path needs the opposite order.
			Me.Fields = CreateFields()
			Me.IsNew = True

			' set the validator to use for this entity (can be Nothing as well, no validator is valid).
			Me.Validator = validatorToUse

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END
			' Initialize members
			InitClassMembers()

			OnInitialized()
		End Sub

		''' <summary> Creates and returns a new EntityFields object which is already initialized with all meta-data and is bound to this instance.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ImportacionAplicacionEntity)
		End Function

		''' <summary> Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary> Creates a new TypedDefaultValue object used to provide the default values of all Fields in Me Entity</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets the Dictionary with related data, keyed by property name. Used by dataportal implementation.</summary>
		Public Overrides Function GetRelatedData() As System.Collections.Generic.Dictionary(Of String, Object)
			Dim toReturn as Dictionary(Of String, Object) = new Dictionary(Of String, Object)()
			' Keys must match the names in SetRelatedEntityProperty so the data portal can put
			' each collection back under the same name.
			toReturn.Add("Importacion", Me._importacion)
			toReturn.Add("ImportacionTipo", Me._importacionTipo)
			toReturn.Add("EmpresaCollectionViaImportacion", Me._empresaCollectionViaImportacion)
			toReturn.Add("UsuarioCollectionViaImportacion", Me._usuarioCollectionViaImportacion)
			return toReturn
		End Function

		''' <summary> Initializes this class by loading the entity using the passed in PK values. </summary>
		''' <param name="idimportacionAplicacion">PK value for ImportacionAplicacion which data should be fetched into this ImportacionAplicacion object</param>
		''' <param name="validator">The custom validator object for this ImportacionAplicacionEntity</param>
		''' <param name="prefetchPathToUse">The path indicating which related entities to prefetch for this entity at fetch time. This can be used as performance improvement by prefetching needed data for this entity in the same query.</param>
		Protected Overridable Sub InitClassFetch(ByVal idimportacionAplicacion As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()

			Me.Validator = validator
			' Initialize members
			InitClassMembers()

			Me.Fields = CreateFields()
			' The member collections were created above, before this fetch. A prefetch path fills
			' them through SetRelatedEntityProperty, which would fail on uninitialized members.
			Dim success As Boolean = Fetch(idimportacionAplicacion, prefetchPathToUse, Nothing, Nothing)
			' When no row has the given PK, the entity stays new. A later save would then insert a
			' row instead of updating one.
			Me.IsNew = Not success

			OnInitialized()
		End Sub


		''' <summary> Initializes the member variables of this entity, using sensible default values.</summary>
		Private Sub InitClassMembers()
			Me._importacion = New CysaTo.CollectionClasses.ImportacionCollection(DirectCast((New CysaTo.FactoryClasses.ImportacionEntityFactory()), IEntityFactory))
			' Entities added to this collection get their ImportacionAplicacion reference set to
			' this entity. The m:n collections below get no such call, so adding to them links
			' nothing.
			Me._importacion.SetContainingEntityInfo(Me, "ImportacionAplicacion")
			_alwaysFetchImportacion = False
			_alreadyFetchedImportacion = False
			Me._importacionTipo = New CysaTo.CollectionClasses.ImportacionTipoCollection(DirectCast((New CysaTo.FactoryClasses.ImportacionTipoEntityFactory()), IEntityFactory))
			Me._importacionTipo.SetContainingEntityInfo(Me, "ImportacionAplicacion")
			_alwaysFetchImportacionTipo = False
			_alreadyFetchedImportacionTipo = False
			' This m:n collection is read-only in practice. It is filled only through the join in
			' GetMultiEmpresaCollectionViaImportacion.
			Me._empresaCollectionViaImportacion = New CysaTo.CollectionClasses.EmpresaCollection(DirectCast((New CysaTo.FactoryClasses.EmpresaEntityFactory()), IEntityFactory))
			_alwaysFetchEmpresaCollectionViaImportacion = False
			_alreadyFetchedEmpresaCollectionViaImportacion = False
			Me._usuarioCollectionViaImportacion = New CysaTo.CollectionClasses.UsuarioCollection(DirectCast((New CysaTo.FactoryClasses.UsuarioEntityFactory()), IEntityFactory))
			_alwaysFetchUsuarioCollectionViaImportacion = False
			_alreadyFetchedUsuarioCollectionViaImportacion = False

			' Runs after every member collection exists, so injected services may use them.
			PerformDependencyInjection()

			OnInitClassMembersComplete()
		End Sub

		''' <summary> Sets up the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Each field gets an empty per-field dictionary. The keys must match the property
			' names of the fields.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing

			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdimportacionAplicacion", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreAplicacionImportacionAplicacion", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("DefaultSeparadorImportacionAplicacion", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("ActivaImportacionAplicacion", fieldHashtable)
		End Sub

		''' <summary> Fetches the entity from the persistent storage. Will start a new transaction if no transaction object is passed.</summary>
		''' <param name="idimportacionAplicacion">PK value for ImportacionAplicacion which data should be fetched into this ImportacionAplicacion object</param>
		''' <param name="prefetchPathToUse">The path indicating which related entities to prefetch for this entity at fetch time. This can be used as performance improvement by prefetching needed data for this entity in the same query.</param>
		''' <param name="contextToUse">Context to use for fetch.</param>
		''' <param name="excludedIncludedFields">The excluded included fields.</param>
		Private Function Fetch(ByVal idimportacionAplicacion As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim success As Boolean = False
			Try
				OnFetch()
				Dim bucket As IDao = CreateDAOInstance()

				' The PK value is written straight into field 0, the field FetchExisting reads the
				' key from. ForcedCurrentValueWrite skips validation and change tracking, so the
				' entity is not marked dirty by this write.
				Me.Fields(0).ForcedCurrentValueWrite(idimportacionAplicacion)
				bucket.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A fetch counts as successful only if the fields end in the Fetched state. A
				' missing row gives False rather than an exception.
				success = (Me.Fields.State = EntityState.Fetched)

			Finally
				' OnFetchComplete runs even when the fetch throws. The exception still reaches the
				' caller.
				OnFetchComplete()
			End Try
			Return success
		End Function
 
		''' <summary> Creates a new instance of the DAO class for this entity</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return CysaTo.FactoryClasses.DAOFactory.CreateImportacionAplicacionDAO()
		End Function

		''' <summary> Creates a new instance of the entity factory class for this entity.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New CysaTo.FactoryClasses.ImportacionAplicacionEntityFactory()
		End Function

		''' <summary>Returns a new RelationClasses.ImportacionAplicacionRelations object which can be used to traverse relations starting with this entity.</summary>
		Public Shared ReadOnly Property Relations() As CysaTo.RelationClasses.ImportacionAplicacionRelations
			Get
				' A new relations object on every call. That is why the prefetch paths can call
				' SetAliases on the returned relation without changing it for other callers.
				Return New CysaTo.RelationClasses.ImportacionAplicacionRelations()
			End Get
		End Property

		''' <summary>Gets the custom property hashtable per field, containing per field the custom properties. Is used readonly, by LigtSwitch but can be used by other tools as well. </summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property


		''' <summary> Represents the navigator which is mapped onto the association 'ImportacionAplicacion.Importacion - Importacion.ImportacionAplicacion (1:n)'</summary>
		Public Shared ReadOnly Property PrefetchPathImportacion() As IPrefetchPathElement
			Get
				' Index 0 is the only relation GetRelationsForField returns for "Importacion".
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionCollection(), _
					CType(GetRelationsForField("Importacion")(0), IEntityRelation), _
					CType(CysaTo.EntityType.ImportacionAplicacionEntity, Integer), CType(CysaTo.EntityType.ImportacionEntity, Integer), 0, Nothing, Nothing, Nothing, "Importacion", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Represents the navigator which is mapped onto the association 'ImportacionAplicacion.ImportacionTipo - ImportacionTipo.ImportacionAplicacion (1:n)'</summary>
		Public Shared ReadOnly Property PrefetchPathImportacionTipo() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionTipoCollection(), _
					CType(GetRelationsForField("ImportacionTipo")(0), IEntityRelation), _
					CType(CysaTo.EntityType.ImportacionAplicacionEntity, Integer), CType(CysaTo.EntityType.ImportacionTipoEntity, Integer), 0, Nothing, Nothing, Nothing, "ImportacionTipo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Represents the navigator which is mapped onto the association 'ImportacionAplicacion.EmpresaCollectionViaImportacion - Empresa.ImportacionAplicacionCollectionViaImportacion (m:n)'</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaImportacion() As IPrefetchPathElement
			Get
				' SetAliases changes the relation object, so a fresh one from Relations is used
				' each time.
				Dim relationToUse As IEntityRelation = ImportacionAplicacionEntity.Relations.ImportacionEntityUsingIdimportacionAplicacion
				' The end alias Importacion_ must match the intermediate alias in
				' GetRelationsForField("EmpresaCollectionViaImportacion"). The prefetch merges the
				' two join paths on it.
				relationToUse.SetAliases(String.Empty, "Importacion_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(), _
					relationToUse, _
					CType(CysaTo.EntityType.ImportacionAplicacionEntity, Integer), CType(CysaTo.EntityType.EmpresaEntity, Integer), 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaImportacion"), "EmpresaCollectionViaImportacion", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Represents the navigator which is mapped onto the association 'ImportacionAplicacion.UsuarioCollectionViaImportacion - Usuario.ImportacionAplicacionCollectionViaImportacion (m:n)'</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCollectionViaImportacion() As IPrefetchPathElement
			Get
				' Same as the company path: a fresh relation object, and Importacion_ must match
				' the alias in GetRelationsForField("UsuarioCollectionViaImportacion").
				Dim relationToUse As IEntityRelation = ImportacionAplicacionEntity.Relations.ImportacionEntityUsingIdimportacionAplicacion
				relationToUse.SetAliases(String.Empty, "Importacion_")

				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCollection(), _
					relationToUse, _
					CType(CysaTo.EntityType.ImportacionAplicacionEntity, Integer), CType(CysaTo.EntityType.UsuarioEntity, Integer), 0, Nothing, Nothing, GetRelationsForField("UsuarioCollectionViaImportacion"), "UsuarioCollectionViaImportacion", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property


		<System.Xml.Serialization.XmlIgnore()>
		<System.ComponentModel.Browsable(false)>
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				' This name must match the entity name the framework uses for lookups, so it must
				' not be localized or renamed on its own.
				Return "ImportacionAplicacionEntity"
			End Get
		End Property
		<System.Xml.Serialization.XmlIgnore()>
		<System.ComponentModel.Browsable(false)>
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return ImportacionAplicacionEntity.CustomProperties
			End Get
		End Property
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property
		<System.ComponentModel.Browsable(false)>
		<System.Xml.Serialization.XmlIgnore()>
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return ImportacionAplicacionEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary> The IdimportacionAplicacion property of the Entity ImportacionAplicacion<br/><br/></summary>
		Public Overridable Property IdimportacionAplicacion() As Integer
			Get
				Return CInt(GetValue(ImportacionAplicacionFieldIndex.IdimportacionAplicacion, True))
			End Get
			Set
				SetValue(ImportacionAplicacionFieldIndex.IdimportacionAplicacion, Value, True)
			End Set
		End Property

		''' <summary> The NombreAplicacionImportacionAplicacion property of the Entity ImportacionAplicacion<br/><br/></summary>
		Public Overridable Property NombreAplicacionImportacionAplicacion() As String
			Get
				Return CStr(GetValue(ImportacionAplicacionFieldIndex.NombreAplicacionImportacionAplicacion, True))
			End Get
			Set
				SetValue(ImportacionAplicacionFieldIndex.NombreAplicacionImportacionAplicacion, Value, True)
			End Set
		End Property

		''' <summary> The DefaultSeparadorImportacionAplicacion property of the Entity ImportacionAplicacion<br/><br/></summary>
		Public Overridable Property DefaultSeparadorImportacionAplicacion() As String
			Get
				Return CStr(GetValue(ImportacionAplicacionFieldIndex.DefaultSeparadorImportacionAplicacion, True))
			End Get
			Set
				SetValue(ImportacionAplicacionFieldIndex.DefaultSeparadorImportacionAplicacion, Value, True)
			End Set
		End Property

		''' <summary> The ActivaImportacionAplicacion property of the Entity ImportacionAplicacion<br/><br/></summary>
		Public Overridable Property ActivaImportacionAplicacion() As Boolean
			Get
				Return CBool(GetValue(ImportacionAplicacionFieldIndex.ActivaImportacionAplicacion, True))
			End Get
			Set
				SetValue(ImportacionAplicacionFieldIndex.ActivaImportacionAplicacion, Value, True)
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'ImportacionEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property Importacion() As CysaTo.CollectionClasses.ImportacionCollection
			Get
				' Reading this property may run a database query. See GetMultiImportacion for when
				' it does.
				Return GetMultiImportacion(False)
			End Get
		End Property

		''' <Summary> Gets / sets the lazy loading flag for Importacion.</Summary>
		<System.ComponentModel.Browsable(False)>
		Public Property AlwaysFetchImportacion() As Boolean
			Get
				' When True, every read of Importacion requeries the database, which also discards
				' the cached result.
				Return _alwaysFetchImportacion
			End Get
			Set
				_alwaysFetchImportacion = Value
			End Set
		End Property

		<System.ComponentModel.Browsable(false)>
		Public Property AlreadyFetchedImportacion() As Boolean
			Get
				Return _alreadyFetchedImportacion
			End Get
			Set
				' Going from True to False clears the cached entities, so the next read reloads
				' them. Setting False when it is already False clears nothing, and setting True
				' does not load anything.
				If _alreadyFetchedImportacion AndAlso Not value AndAlso (Not _importacion Is Nothing) Then
					_importacion.Clear()
				End If
				_alreadyFetchedImportacion = value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'ImportacionTipoEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property ImportacionTipo() As CysaTo.CollectionClasses.ImportacionTipoCollection
			Get
				Return GetMultiImportacionTipo(False)
			End Get
		End Property

		''' <Summary> Gets / sets the lazy loading flag for ImportacionTipo.</Summary>
		<System.ComponentModel.Browsable(False)>
		Public Property AlwaysFetchImportacionTipo() As Boolean
			Get
				Return _alwaysFetchImportacionTipo
			End Get
			Set
				_alwaysFetchImportacionTipo = Value
			End Set
		End Property

		<System.ComponentModel.Browsable(false)>
		Public Property AlreadyFetchedImportacionTipo() As Boolean
			Get
				Return _alreadyFetchedImportacionTipo
			End Get
			Set
				' Same rule as AlreadyFetchedImportacion: the cache is cleared only on a change
				' from True to False.
				If _alreadyFetchedImportacionTipo AndAlso Not Value AndAlso (Not _importacionTipo Is Nothing) Then
					_importacionTipo.Clear()
				End If
				_alreadyFetchedImportacionTipo = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaImportacion() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaImportacion(False)
			End Get
		End Property

		<System.ComponentModel.Browsable(false)>
		Public Property AlwaysFetchEmpresaCollectionViaImportacion() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaImportacion
			End Get
			Set
				_alwaysFetchEmpresaCollectionViaImportacion = Value
			End Set
		End Property

		<System.ComponentModel.Browsable(false)>
		Public Property AlreadyFetchedEmpresaCollectionViaImportacion() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaImportacion
			End Get
			Set
				' The cache is cleared only on a change from True to False, so the next access
				' requeries the join.
				If _alreadyFetchedEmpresaCollectionViaImportacion AndAlso Not Value AndAlso (Not _empresaCollectionViaImportacion Is Nothing) Then
					_empresaCollectionViaImportacion.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaImportacion = Value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'UsuarioEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property UsuarioCollectionViaImportacion() As CysaTo.CollectionClasses.UsuarioCollection
			Get
				Return GetMultiUsuarioCollectionViaImportacion(False)
			End Get
		End Property

		<System.ComponentModel.Browsable(false)>
		Public Property AlwaysFetchUsuarioCollectionViaImportacion() As Boolean
			Get
				Return _alwaysFetchUsuarioCollectionViaImportacion
			End Get
			Set
				_alwaysFetchUsuarioCollectionViaImportacion = Value
			End Set
		End Property

		<System.ComponentModel.Browsable(false)>
		Public Property AlreadyFetchedUsuarioCollectionViaImportacion() As Boolean
			Get
				Return _alreadyFetchedUsuarioCollectionViaImportacion
			End Get
			Set
				' The cache is cleared only on a change from True to False, so the next access
				' requeries the join.
				If _alreadyFetchedUsuarioCollectionViaImportacion AndAlso Not Value AndAlso (Not _usuarioCollectionViaImportacion Is Nothing) Then
					_usuarioCollectionViaImportacion.Clear()
				End If
				_alreadyFetchedUsuarioCollectionViaImportacion = Value
			End Set
		End Property

		<System.ComponentModel.Browsable(false)>
		<System.Xml.Serialization.XmlIgnore()>
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				' This entity is in no inheritance hierarchy, so no subtype fields or type filters
				' are added to its queries.
				Return InheritanceHierarchyType.None
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnore()>
		<System.ComponentModel.Browsable(false)>
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnore()>
		<System.ComponentModel.Browsable(false)>
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' Must match the EntityType value used when the prefetch path elements are
				' created.
				Return CType(CysaTo.EntityType.ImportacionAplicacionEntity, Integer)
			End Get
		End Property

		''' <summary>The names of the related entity members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must match the names used in the Select Case blocks and in
			''' GetRelatedData. A mismatch makes those methods silently ignore the member.
			''' </summary>
			Public Shared ReadOnly Importacion As String = "Importacion"
			Public Shared ReadOnly ImportacionTipo As String = "ImportacionTipo"
			Public Shared ReadOnly EmpresaCollectionViaImportacion As String = "EmpresaCollectionViaImportacion"
			Public Shared ReadOnly UsuarioCollectionViaImportacion As String = "UsuarioCollectionViaImportacion"

			Private Sub New()
			End Sub
		End Class



#Region "Custom Methods and Properties"
		' __LLBLGENPRO_USER_CODE_REGION_START CustomCode
		' __LLBLGENPRO_USER_CODE_REGION_END
#End Region

	End Class
End Namespace
