Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Xml.Serialization

Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Runtime.Serialization


Namespace EntityClasses
	<Serializable()> _
	Public Class UsuarioCamposEmpresaMasterEntity 
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		Private WithEvents _usuarioCamposEmpresaMasterEmpresa As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection
		Private _alwaysFetchUsuarioCamposEmpresaMasterEmpresa, _alreadyFetchedUsuarioCamposEmpresaMasterEmpresa As Boolean
		Private WithEvents _empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa, _alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary> Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed. </summary>
		Shared Sub New()
			' Fills the shared custom-property dictionaries once, before any instance or derived
			' instance exists, so CustomProperties and FieldsCustomProperties are never Nothing.
			SetupCustomPropertyHashtables()
		End Sub 

		''' <summary> CTor</summary>
		Public Sub New()
			MyBase.New()
			' Builds an empty new entity with no validator; nothing is read from the database.
			InitClassEmpty(Nothing)
		End Sub 

		''' <summary> CTor</summary>
		''' <param name="idusuarioCamposEmpresaMaster">PK value for UsuarioCamposEmpresaMaster which data should be fetched into this UsuarioCamposEmpresaMaster object</param>
		Public Sub New(ByVal idusuarioCamposEmpresaMaster As Integer)
			' If no row has this key, the instance is left as a new entity rather than failing.
			InitClassFetch(idusuarioCamposEmpresaMaster, Nothing, Nothing)
		End Sub 

		''' <summary> CTor</summary>
		''' <param name="idusuarioCamposEmpresaMaster">PK value for UsuarioCamposEmpresaMaster which data should be fetched into this UsuarioCamposEmpresaMaster object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use for fetch</param>
		Public Sub New(ByVal idusuarioCamposEmpresaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			InitClassFetch(idusuarioCamposEmpresaMaster, Nothing, prefetchPathToUse)
		End Sub 

		''' <summary> CTor</summary>
		''' <param name="idusuarioCamposEmpresaMaster">PK value for UsuarioCamposEmpresaMaster which data should be fetched into this UsuarioCamposEmpresaMaster object</param>
		''' <param name="validator">The custom validator object for this UsuarioCamposEmpresaMasterEntity</param>
		Public Sub New(ByVal idusuarioCamposEmpresaMaster As Integer, ByVal validator As IValidator)
			InitClassFetch(idusuarioCamposEmpresaMaster, validator, Nothing)
		End Sub 

		''' <summary> Protected CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)

			' Key names here must match those written in GetObjectData exactly; a missing key
			' makes GetValue or GetBoolean throw.
			_usuarioCamposEmpresaMasterEmpresa = DirectCast(info.GetValue("_usuarioCamposEmpresaMasterEmpresa", GetType(CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection)), CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection)
			_alwaysFetchUsuarioCamposEmpresaMasterEmpresa = info.GetBoolean("_alwaysFetchUsuarioCamposEmpresaMasterEmpresa")
			_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa = info.GetBoolean("_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa")

			_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa = DirectCast(info.GetValue("_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa", GetType(CysaTo.CollectionClasses.EmpresaCollection)), CysaTo.CollectionClasses.EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa = info.GetBoolean("_alwaysFetchEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa")
			_alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa")

			' Runs only after every member is restored, so fix-ups see the deserialized
			' collections.
			FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub 


#Region "ISerializable Members"
		''' <summary> Will perform actions necessary after a foreign key value is assigned to the field specified by the fieldIndex</summary>
		''' <param name="fieldIndex">Field which foreign key value is used for the SetupSyncRelatedEntity() call </param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim currentFieldIndex As UsuarioCamposEmpresaMasterFieldIndex = CType(fieldIndex, UsuarioCamposEmpresaMasterFieldIndex)
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub 

#End Region

		''' <summary> Returns the inheritance info provider instance of the inheritance hierarchy this entity is in. </summary>
		''' <returns>inheritance info provider instance for this entity. Can be nothing if the inheritance info provider isn't initialized.</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary> Performs actions necessary after an XML read operation. </summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, a non-empty collection counts as fetched, so a lazy read won't
			' replace what was read. An empty one still counts as not fetched, and its next read
			' queries the database.
			_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa = (_usuarioCamposEmpresaMasterEmpresa.Count > 0)
			_alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa = (_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.Count > 0)
		End Sub 

		''' <summary> Gets all the relations of this entity to other entities, excluding subtypes (if any)</summary>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return UsuarioCamposEmpresaMasterEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary> Gets the relations of this entity to other entities, excluding subtypes (if any), for a particular fieldname.</summary>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' An unknown field name returns an empty collection, never Nothing.
			Dim toReturn As RelationCollection = New RelationCollection
			Select Case fieldName
				Case "UsuarioCamposEmpresaMasterEmpresa"
					toReturn.Add(Relations.UsuarioCamposEmpresaMasterEmpresaEntityUsingIdusuarioCamposEmpresaMaster)
				Case "EmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa"
					' The alias "UsuarioCamposEmpresaMasterEntity__" must match the one used in
					' the filter in GetMultiEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa,
					' and "UsuarioCamposEmpresaMasterEmpresa_" joins this hop to the next one.
					toReturn.Add(Relations.UsuarioCamposEmpresaMasterEmpresaEntityUsingIdusuarioCamposEmpresaMaster, "UsuarioCamposEmpresaMasterEntity__", "UsuarioCamposEmpresaMasterEmpresa_", JoinHint.None)
					' Second hop, from the link table to Empresa. The Empresa side has no alias
					' because it is the entity being fetched.
					toReturn.Add(UsuarioCamposEmpresaMasterEmpresaEntity.Relations.EmpresaEntityUsingIdempresa, "UsuarioCamposEmpresaMasterEmpresa_", String.Empty, JoinHint.None)
				Case Else
			End Select

			Return toReturn
		End Function

		''' <summary> ISerializable member. Does custom serialization so event handlers do not get serialized. Serializes all fields of this entity 
		''' plus the related entities which are directly related to this entity. For related entity collections, only those related entities which are currently
		''' in memory are serialized. </summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim entityToSerialize As IEntity
			Dim collectionToSerialize As IEntityCollection
			entityToSerialize = Nothing
			collectionToSerialize = Nothing

			' For an entity marked for deletion, Nothing is written in place of the collection, so
			' its related rows are not carried along. The deserializing constructor then reads
			' Nothing back for this member.
			If Not MarkedForDeletion Then collectionToSerialize = _usuarioCamposEmpresaMasterEmpresa
			info.AddValue("_usuarioCamposEmpresaMasterEmpresa", collectionToSerialize)
			info.AddValue("_alwaysFetchUsuarioCamposEmpresaMasterEmpresa", _alwaysFetchUsuarioCamposEmpresaMasterEmpresa)
			info.AddValue("_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa", _alreadyFetchedUsuarioCamposEmpresaMasterEmpresa)

			' Reset so the second key never carries the first collection, whatever the deletion
			' check decides.
			collectionToSerialize = Nothing
			If Not MarkedForDeletion Then collectionToSerialize = _empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa
			info.AddValue("_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa", collectionToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa", _alwaysFetchEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa", _alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa)

			' The base class adds the entity's own fields after the related members.
			MyBase.GetObjectData(info, context)
		End Sub 

		''' <summary> Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "UsuarioCamposEmpresaMasterEmpresa"
					' Marked as fetched even when entity is Nothing. A prefetch that finds no rows
					' still stops the next property read from querying again.
					_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa = True
					If entity IsNot Nothing Then
						Me.UsuarioCamposEmpresaMasterEmpresa.Add(CType(entity, UsuarioCamposEmpresaMasterEmpresaEntity))
					End If
				Case "EmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa"
					_alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa = True
					If entity IsNot Nothing Then
						Me.EmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.Add(CType(entity, EmpresaEntity))
					End If
				Case Else
			End Select
		End Sub 

		''' <summary> Sets the related entity property to the entity specified. For one-on-one relations this can always be done. For m:1 relations
		''' which are the m side of the relation this entity represents a FK on the related entity thus relating the related entity to the caller through the FK in the
		''' callee. </summary>
		''' <param name="relatedEntity">Entity to add</param>
		''' <param name="fieldName">Name of the property of the related entity to add the relatedEntity object to. </param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "UsuarioCamposEmpresaMasterEmpresa"
					' Only the link-table collection can be added to here. Any other name,
					' including the Empresa collection, is ignored without error.
					_usuarioCamposEmpresaMasterEmpresa.Add(CType(relatedEntity, UsuarioCamposEmpresaMasterEmpresaEntity))
				Case Else
			End Select
		End Sub 


		''' <summary> Unsets the related entity property or the related collection. If fieldname specifies a collection the relatedEntity entity is removed from that collection. Otherwise the entity will be
		''' set to null. For m:1 relations which are the m side of the relation this entity represents, the FK will be set to null. For 1:1
		''' relations, the relation property on the related entity will be set to null.</summary>
		''' <param name="relatedEntity">Entity to remove</param>
		''' <param name="fieldName">Name of the property of the related entity to remove relatedEntity from, or to set to null</param>
		''' <param name="signalRelatedEntityManyToOne">true if a recursive tree of relations to remove is to be traversed to clean up related data as well. Only passed to related entities of mandatory many-to-one relations (as
		''' the child entity is deleted in that case).</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "UsuarioCamposEmpresaMasterEmpresa"
					' Only the link-table collection supports removal; other names do nothing.
					MyBase.PerformRelatedEntityRemoval(_usuarioCamposEmpresaMasterEmpresa, relatedEntity, signalRelatedEntityManyToOne)
				Case Else
			End Select
		End Sub 


		''' <summary> Gets a list of all entities this object has a reference to i.e. all entities this object is depending on. 
		''' For example in an Order object structure, the Product objects the OrderDetail object contains a reference to, are referred to as the
		''' depending on objects for the OrderDetail object, as the OrderDetail object can't be saved if not all Product objects are saved first. </summary>
		''' <remarks>Used by SaveMulti(). Depending objects can't be 'new' when an entity is saved.</remarks>
		''' <returns>EntityCollection with depending on entities</returns>
		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			' Always empty: this entity refers to no other entity, so nothing has to be saved
			' before it.
			Dim toReturn As System.Collections.Generic.List(Of IEntity) = New System.Collections.Generic.List(Of IEntity)()

			Return toReturn
		End Function


		''' <summary> Gets a list of all entities this object is referenced by i.e. all entities this object is depending on. 
		''' For example in an Order object structure, the OrderDetail objects contained inside the Order object refer to this Order object as the
		''' depending on object is the parent. The entities returned are referred to as the 
		''' depending on objects for the Order object, as the OrderDetail objects contained can't be saved if the Order object isn't saved first. </summary>
		''' <remarks>Used by SaveMulti(). Depending objects can't be 'new' when an entity is saved.</remarks>
		''' <returns>EntityCollection with depending on entities</returns>
		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			' Always empty.
			Dim toReturn As System.Collections.Generic.List(Of IEntity) = New System.Collections.Generic.List(Of IEntity)()

			Return toReturn
		End Function


		''' <summary> Gets all related data objects, represented as IEntityCollection objects for this object.</summary>
		''' <returns>List of IEntityCollection objects</returns>
		Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of IEntityCollection)
			Dim toReturn As System.Collections.Generic.List(Of IEntityCollection) = New System.Collections.Generic.List(Of IEntityCollection)()

			' Only the link-table collection is listed. The Empresa collection reached through it
			' is left out, so actions that walk member collections don't touch Empresa rows
			' directly.
			toReturn.Add(_usuarioCamposEmpresaMasterEmpresa)

			Return toReturn
		End Function


		''' <summary> Retrieves the entity using a PK value as the entity to fetch. Precondition: the PK fields which value are passed as parameter are the only fields of the PK,
		''' all of them have to be supplied too. The current entity is reset using the fields with their values passed in. 
		''' If a SortExpression is applied, only the first sort clause is processed, all other clauses are ignored.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuarioCamposEmpresaMaster As Integer) As Boolean
			Return FetchUsingPK(idusuarioCamposEmpresaMaster, Nothing, Nothing, Nothing)
		End Function


		''' <summary> Retrieves the entity using a PK value as the entity to fetch. Precondition: the PK fields which value are passed as parameter are the only fields of the PK,
		''' all of them have to be supplied too. The current entity is reset using the fields with their values passed in. If a SortExpression is applied, only the first sort clause is processed, all other clauses are ignored.</summary>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>True if succeeded, false otherwise</returns> 
		Public Function FetchUsingPK(ByVal idusuarioCamposEmpresaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idusuarioCamposEmpresaMaster, prefetchPathToUse, Nothing, Nothing)
		End Function


		''' <summary> Retrieves the entity using a PK value as the entity to fetch. Precondition: the PK fields which value are passed as parameter are the only fields of the PK,
		''' all of them have to be supplied too. The current entity is reset using the fields with their values passed in. If a SortExpression is applied, only the first sort clause is processed, all other clauses are ignored.</summary>
		''' <param name="contextToUse">Context to use for retry logic</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuarioCamposEmpresaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			' An excluded or included fields list of Nothing fetches every field.
			Return Fetch(idusuarioCamposEmpresaMaster, prefetchPathToUse, contextToUse , Nothing)
		End Function

		''' <summary> Retrieves the entity using a PK value as the entity to fetch. Precondition: the PK fields which value are passed as parameter are the only fields of the PK,
		''' all of them have to be supplied too. The current entity is reset using the fields with their values passed in.  Uses the associated UnitOfWork object with the current context (if not set, it will create one). </summary>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList instance used to in- or exclude fields from the fetch.</param>
		''' <param name="contextToUse">Context to use for retry logic</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuarioCamposEmpresaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idusuarioCamposEmpresaMaster, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches this entity from the persistent storage. Will return false if the entity is no longer available in the persistent storage. Will automatically reset
		''' the dirty state of the fields of this entity. </summary>
		''' <returns>True if refetch was succesful, false otherwise.</returns>
		Public Overrides Function Refetch() As Boolean
			' Fetches again by the current key value. If the row has gone, this returns False.
			Return Fetch(IdusuarioCamposEmpresaMaster, Nothing, Nothing, Nothing)
		End Function
		''' <summary>Tests the original value of the field with fieldIndex specified for null.</summary>
		''' <param name="fieldIndex">Index of the field in the fields collection</param>
		''' <returns>true if orignal value is null, false otherwise.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As UsuarioCamposEmpresaMasterFieldIndex) As Boolean
			Return Fields(fieldIndex).IsNull
		End Function

		''' <summary>Tests the value of the field with fieldIndex specified for null.</summary>
		''' <param name="fieldIndex">Index of the field in the fields collection</param>
		''' <returns>true if orignal value is null, false otherwise.</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As UsuarioCamposEmpresaMasterFieldIndex) As Boolean
			Return CheckIfCurrentFieldValueIsNull(fieldIndex)
		End Function
		''' <summary>Gets all relations of this entity with other entities.</summary>
		''' <returns>collection with all relations to other entities</returns>
		Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of IEntityRelation)
			Return (New UsuarioCamposEmpresaMasterRelations()).GetAllRelations()
		End Function


		''' <summary> Retrieves in this IInstanceCreatorEntity all the related entities which are coupled through the relation UsuarioCamposEmpresaMaster 1:n UsuarioCamposEmpresaMasterEmpresa using the relation's field names. If the entities are already loaded, nothing is done. If you want to refetch,
		''' call the GetMultiUsuarioCamposEmpresaMasterEmpresa(forceFetch) overload.</summary>
		''' <returns>Related entities of type UsuarioCamposEmpresaMasterEmpresa / and if relevant it's subtypes which are coupled to this object through the relation specified.</returns>
		Public Function GetMultiUsuarioCamposEmpresaMasterEmpresa(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection
			Return GetMultiUsuarioCamposEmpresaMasterEmpresa(forceFetch, _usuarioCamposEmpresaMasterEmpresa.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this IInstanceCreatorEntity all the related entities which are coupled through the relation UsuarioCamposEmpresaMaster 1:n UsuarioCamposEmpresaMasterEmpresa using the relation's field names. If the entities are already loaded, nothing is done. If you want to refetch,
		''' call the GetMultiUsuarioCamposEmpresaMasterEmpresa(forceFetch) overload.</summary>
		''' <param name="entityFactoryToUse">The factory to use, when instantiating new UsuarioCamposEmpresaMasterEmpresaEntity entities.</param>
		''' <returns>Related entities of type UsuarioCamposEmpresaMasterEmpresa / and if relevant it's subtypes which are coupled to this object through the relation specified.</returns>
		Public Function GetMultiUsuarioCamposEmpresaMasterEmpresa(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection
			Return GetMultiUsuarioCamposEmpresaMasterEmpresa(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this IInstanceCreatorEntity all the related entities which are coupled through the relation UsuarioCamposEmpresaMaster 1:n UsuarioCamposEmpresaMasterEmpresa using the relation's field names. If the entities are already loaded, nothing is done. If you want to refetch,
		''' call the GetMultiUsuarioCamposEmpresaMasterEmpresa(forceFetch) overload.</summary>
		''' <param name="Filter">Extra filter expression needed</param>
		''' <returns>Related entities of type UsuarioCamposEmpresaMasterEmpresa / and if relevant it's subtypes which are coupled to this object through the relation specified.</returns>
		Public Function GetMultiUsuarioCamposEmpresaMasterEmpresa(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection
			Return GetMultiUsuarioCamposEmpresaMasterEmpresa(forceFetch, _usuarioCamposEmpresaMasterEmpresa.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in this IInstanceCreatorEntity all the related entities which are coupled through the relation UsuarioCamposEmpresaMaster 1:n UsuarioCamposEmpresaMasterEmpresa using the relation's field names. If the entities are already loaded, nothing is done. If you want to refetch,
		''' call the GetMultiUsuarioCamposEmpresaMasterEmpresa(forceFetch) overload.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities and will refetch a new set of entities from the persistent storage</param>
		''' <param name="entityFactoryToUse">The entity factory to use when creating new entities</param>
		''' <param name="Filter">Extra filter to limit the resultset with</param>
		''' <returns>Related entities of type UsuarioCamposEmpresaMasterEmpresa / and if relevant it's subtypes which are coupled to this object through the relation specified.</returns>
		Public Overridable Function GetMultiUsuarioCamposEmpresaMasterEmpresa(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection
			' Skipped during serialization, deserialization and design mode; the collection in
			' memory is returned as it is. With the always-fetch flag set, every read of the
			' property queries the database.
			If ((Not _alreadyFetchedUsuarioCamposEmpresaMasterEmpresa) OrElse forceFetch OrElse _alwaysFetchUsuarioCamposEmpresaMasterEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' Collection needs to be fetched from database, as it's either not fetched before or a refetch is forced.  
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCamposEmpresaMasterEmpresa.ParticipatesInTransaction Then
					' Enlists the collection in this entity's transaction, so the read runs inside
					' that transaction.
					Me.Transaction.Add(_usuarioCamposEmpresaMasterEmpresa)
				End If
				' Set the collection's lazy loading flag
				_usuarioCamposEmpresaMasterEmpresa.SuppressClearInGetMulti=not forceFetch
				' If an entityFactoryToUse is specified, set it as the factory to use for the related entity Collection to fetch as well
				If entityFactoryToUse IsNot Nothing Then
					_usuarioCamposEmpresaMasterEmpresa.EntityFactoryToUse = entityFactoryToUse
				End If
				' With forceFetch False the clear was suppressed above, so fetched rows are added
				' to what the collection already holds. With True the collection is emptied first
				' and unsaved changes in it are lost. Filter is combined with the foreign-key
				' match to this entity.
				_usuarioCamposEmpresaMasterEmpresa.GetMultiManyToOne(Nothing, Me, Filter)
				' Reset so later direct fetches on the collection clear it as usual.
				_usuarioCamposEmpresaMasterEmpresa.SuppressClearInGetMulti=false
				_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa = True
			End If
			return _usuarioCamposEmpresaMasterEmpresa
		End Function

		''' <summary> Sets the collection parameters for the collection for 'UsuarioCamposEmpresaMasterEmpresa'. These settings will be taken into account
		''' when the property UsuarioCamposEmpresaMasterEmpresa is requested or GetMultiUsuarioCamposEmpresaMasterEmpresa is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval.</param>
		Public Overridable Sub SetCollectionParametersUsuarioCamposEmpresaMasterEmpresa(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' divert to the collection property to set the parameters.
			_usuarioCamposEmpresaMasterEmpresa.SortClauses=sortClauses
			' Sort and limit stay on the collection and apply to every later fetch through the
			' property or GetMulti.
			_usuarioCamposEmpresaMasterEmpresa.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in this entity the data which is not directly coupled (or is indirect), to this
		''' object through a relation of type UsuarioCamposEmpresaMasterEmpresa. It first uses the containing fk-fields of the p/f relations this and this other type have together 
		''' with the relations of this type as defined in the assembly to look for this relation combination. This method is ideal
		''' for retrieving related entities using the assembly which can not be found using the entity's relations definition in code (because they're not defined in the code-base for example).</summary>
		''' <returns>Entities queried which are coupled to this entity through the relations defined in the assembly for the relation between UsuarioCamposEmpresaMaster and UsuarioCamposEmpresaMasterEmpresa</returns>
		Public Function GetMultiEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EmpresaCollection
			Return GetMultiEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(forceFetch, _empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in this entity the data which is not directly coupled (or is indirect), to this
		''' object through a relation of type UsuarioCamposEmpresaMasterEmpresa. It first uses the containing fk-fields of the p/f relations this and this other type have together 
		''' with the relations of this type as defined in the assembly to look for this relation combination. This method is ideal
		''' for retrieving related entities using the assembly which can not be found using the entity's relations definition in code (because they're not defined in the code-base for example).</summary>
		''' <returns>Entities queried which are coupled to this entity through the relations defined in the assembly for the relation between UsuarioCamposEmpresaMaster and UsuarioCamposEmpresaMasterEmpresa</returns>
		Public Overridable Function GetMultiEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EmpresaCollection
			If ((Not _alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa) OrElse forceFetch OrElse _alwaysFetchEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' Collection needs to be fetched from database, as it's either not fetched before or a refetch is forced.
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.ParticipatesInTransaction Then
					Me.Transaction.Add(_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' Filters on this entity's key through the "UsuarioCamposEmpresaMasterEntity__"
				' alias set in GetRelationsForField. Changing either alias breaks the join. The
				' key is read when the fetch runs, not when the collection is created.
				filter.Add(New FieldCompareValuePredicate(UsuarioCamposEmpresaMasterFields.IdusuarioCamposEmpresaMaster, ComparisonOperator.Equal, IdusuarioCamposEmpresaMaster, "UsuarioCamposEmpresaMasterEntity__"))
				' Set the collection's lazy loading flag
				_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.SuppressClearInGetMulti=not forceFetch
				' If an entityFactoryToUse is specified, set it as the factory to use for the related entity Collection to fetch as well
				If entityFactoryToUse IsNot Nothing Then
					_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.EntityFactoryToUse = entityFactoryToUse
				End If
				' Fetches Empresa rows through the link table using the two-hop join path, so only
				' companies linked to this record come back.
				_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.GetMulti( filter, GetRelationsForField("EmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa"))
				_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.SuppressClearInGetMulti=false
				' Set only after the fetch returns; if GetMulti throws, the next read tries again.
				_alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa = True
			End If
			return _empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa'. These settings will be taken into account
		''' when the property EmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa is requested or GetMultiEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset on retrieval.</param>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' divert to the collection property to set the parameters.
			_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.SortClauses=sortClauses
			' Sort and limit stay on the collection and apply to every later fetch through the
			' property or GetMulti.
			_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Adds the internal entities of this entity to the current active context, so the context knows these entities
		''' are part of the context. </summary>
		Protected Overrides Sub AddInternalsToContext()
			' Both collections follow this entity's context, so entities fetched into them are
			' tracked by the same context.
			_usuarioCamposEmpresaMasterEmpresa.ActiveContext = Me.ActiveContext
			_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.ActiveContext = Me.ActiveContext
		End Sub

		''' <summary>Performs the insert action of a new Entity objects to the persistent storage.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			' DirectCast throws InvalidCastException if the factory returns any other DAO type.
			Dim dao As UsuarioCamposEmpresaMasterDAO = DirectCast(CreateDAOInstance(), UsuarioCamposEmpresaMasterDAO)
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		''' <summary>Performs the update action of this existing Entity objects to the persistent storage.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As UsuarioCamposEmpresaMasterDAO = DirectCast(CreateDAOInstance(), UsuarioCamposEmpresaMasterDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As UsuarioCamposEmpresaMasterDAO = DirectCast(CreateDAOInstance(), UsuarioCamposEmpresaMasterDAO)
			' updateRestriction becomes an extra condition on the UPDATE, so the row changes only
			' when it holds.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary> Initializes the class members</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			' The field set is created before the members, and IsNew is set without touching the
			' database.
			Me.Fields = CreateFields()
			Me.IsNew = True

			' validator
			Me.Validator = validatorToUse

			InitClassMembers()


			OnInitialized()
		End Sub

		''' <summary> Creates a new IEntityFields object containing the EntityFieldInfo objects this Entity consists of.</summary>
		''' <returns>Fully initialized IEntityFields object.</returns>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposEmpresaMasterEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">IsolationLevel to use</param>
		''' <param name="name">Name for transaction</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the type default value provider for this entity.</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary> Gets all related data objects of this entity, keyed by their member name.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			toReturn.Add("UsuarioCamposEmpresaMasterEmpresa", _usuarioCamposEmpresaMasterEmpresa)
			toReturn.Add("EmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa", _empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa)

			return toReturn
		End Function

		''' <summary> Initializes the class with the passed in values as key values. </summary>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Protected Overridable Sub InitClassFetch(ByVal idusuarioCamposEmpresaMaster As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()

			Me.Validator = validator
			' The member collections are created before the fetch below, because a prefetch path
			' fills them through SetRelatedEntityProperty during that fetch.
			InitClassMembers()
			Me.Fields = CreateFields()

			' Make first a fetch, so the fields will be in sync with the entity's field after the call. 
			Dim success As Boolean = Fetch(idusuarioCamposEmpresaMaster, prefetchPathToUse, Nothing , Nothing)

			' When no row matches the key, the instance stays a new entity, and a later save
			' inserts it rather than updating.
			Me.IsNew = not success


			OnInitialized()
		End Sub


		''' <summary> Initializes the member collections of this entity. </summary>
		Private Sub InitClassMembers()
			_usuarioCamposEmpresaMasterEmpresa= new CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection(DirectCast((New CysaTo.FactoryClasses.UsuarioCamposEmpresaMasterEmpresaEntityFactory()), IEntityFactory))
			' Ties the link-table collection to this entity under "UsuarioCamposEmpresaMaster".
			' The Empresa collection below gets no such link.
			_usuarioCamposEmpresaMasterEmpresa.SetContainingEntityInfo(Me, "UsuarioCamposEmpresaMaster")
			_alwaysFetchUsuarioCamposEmpresaMasterEmpresa = false
			_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa = false
			_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa= new CysaTo.CollectionClasses.EmpresaCollection(DirectCast((New CysaTo.FactoryClasses.EmpresaEntityFactory()), IEntityFactory))
			_alwaysFetchEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa = false
			_alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa = false
			
			' Allow inheriting classes to inject additional member variables into our collections.
			PerformDependencyInjection()
			' Runs after dependency injection, so overrides see the final collections.
			OnInitClassMembersComplete()
		End Sub


		''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' One empty dictionary per field. Keys must match the field names exactly, because
			' lookups go by name.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
	
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			' Fields Custom Properties 
			fieldHashtable = New Dictionary(Of String, String)()

			_fieldsCustomProperties.Add("IdusuarioCamposEmpresaMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()

			_fieldsCustomProperties.Add("SecuenciaUsuarioCamposEmpresaMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()

			_fieldsCustomProperties.Add("NombreUsuarioCamposEmpresaMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()

			_fieldsCustomProperties.Add("NotasUsuarioCamposEmpresaMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()

			_fieldsCustomProperties.Add("EsRequeridoUsuarioCamposEmpresaMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()

			_fieldsCustomProperties.Add("EsBorradoUsuarioCamposEmpresaMaster", fieldHashtable)
		End Sub

		''' <summary> Fetches the entity from the persistent storage. Creates new EntityFields object.</summary>
		''' <param name="idusuarioCamposEmpresaMaster">PK value to fetch the entity with</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context to use for any data actions for this fetch</param>
		''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList instance used to in- or exclude fields from the fetch.</param>
		''' <returns>Fetches the entity from the persistent storage if the entity is not new, TRUE if succeeded, false otherwise.</returns>
		Private Overloads Function Fetch(ByVal idusuarioCamposEmpresaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath , ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim toReturn As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' Field 0 holds the primary key; the key is written straight into it so
				' FetchExisting can read it, before any row is loaded.
				Me.Fields(0).ForcedCurrentValueWrite(idusuarioCamposEmpresaMaster)
				dao.FetchExisting(Me, Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A missing row gives False here rather than an exception; only a field set in the
				' Fetched state counts as success.
				toReturn = (Fields.State = EntityState.Fetched)
			Finally
				' Runs even when the fetch throws, so OnFetch and OnFetchComplete always come in
				' pairs.
				OnFetchComplete()
			End Try

			return toReturn
		End Function

		''' <summary>Creates the DAO instance for this type</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioCamposEmpresaMasterDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New UsuarioCamposEmpresaMasterEntityFactory()
		End Function
	
#Region "Class Property Declarations"
		''' <summary> Creates a new instance of the relations collection object associated with this entity</summary>
		Public Shared ReadOnly Property Relations As UsuarioCamposEmpresaMasterRelations
			Get
				' A new relations object on every call, so changes such as SetAliases in the
				' prefetch path below affect only that copy.
				Return New UsuarioCamposEmpresaMasterRelations()
			End Get
		End Property

		''' <summary>Gets the singleton of the customproperty collection for this entitytype</summary>
		Public Shared ReadOnly Property CustomProperties As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property
		
		''' <summary> Returns a PrefetchPathElement object, which represents prefetch path element for the field for the relation between the Usuario_CamposEmpresa_Master and the UsuarioCamposEmpresaMasterEmpresa entity.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEmpresaMasterEmpresa() As IPrefetchPathElement
			Get
				' Uses the single relation returned for the 1:n field as the prefetch relation.
				Return new PrefetchPathElement(new UsuarioCamposEmpresaMasterEmpresaCollection(), CType(UsuarioCamposEmpresaMasterEntity.GetRelationsForField("UsuarioCamposEmpresaMasterEmpresa")(0), IEntityRelation), 35, 36, 0, Nothing, Nothing, Nothing, "UsuarioCamposEmpresaMasterEmpresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Returns a PrefetchPathElement object, which represents prefetch path element for the field for the relation between the Usuario_CamposEmpresa_Master and the Empresa entity over the m:n relation defined between the UsuarioCamposEmpresaMaster and the Empresa entities.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa() As IPrefetchPathElement
			Get
				Dim relation as IEntityRelation = UsuarioCamposEmpresaMasterEntity.Relations.UsuarioCamposEmpresaMasterEmpresaEntityUsingIdusuarioCamposEmpresaMaster
				' Puts the same link-table alias on the first hop as GetRelationsForField does, so
				' it lines up with the second-hop relations passed to the element.
				relation.SetAliases(string.Empty,"UsuarioCamposEmpresaMasterEmpresa_")

				Return new PrefetchPathElement(new EmpresaCollection(), relation, 35, 17, 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa"), "EmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property
		<Browsable(false), XmlIgnoreAttribute()>
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
					Return "UsuarioCamposEmpresaMasterEntity"
			End Get
		End Property
		<Browsable(false), XmlIgnoreAttribute()>
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return UsuarioCamposEmpresaMasterEntity.CustomProperties
			End Get
		End Property

		Public Shared ReadOnly Property FieldsCustomProperties As Dictionary (Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		<Browsable(false), XmlIgnoreAttribute()>
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary (Of String, Dictionary(Of String, String))
			Get
				Return UsuarioCamposEmpresaMasterEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary> The IdusuarioCamposEmpresaMaster property of the Entity UsuarioCamposEmpresaMaster<br/><br/></summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEmpresaMaster"."idusuarioCamposEmpresaMaster".<br/>Table field type characteristics (type, precision, scale, length): int, 0, 0, 0.<br/>Table field behavior characteristics (is nullable, is view field, is database generated, is computed): false, false, false, false.</remarks>
		Public Overridable Property IdusuarioCamposEmpresaMaster() As Integer
			Get
				Return CInt(MyBase.GetValue((CInt(UsuarioCamposEmpresaMasterFieldIndex.IdusuarioCamposEmpresaMaster)), True))
			End Get
			Set
				MyBase.SetValue((CInt(UsuarioCamposEmpresaMasterFieldIndex.IdusuarioCamposEmpresaMaster)), value, True)
			End Set
		End Property
		''' <summary> The SecuenciaUsuarioCamposEmpresaMaster property of the Entity UsuarioCamposEmpresaMaster<br/><br/></summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEmpresaMaster"."SecuenciaUsuarioCamposEmpresaMaster".<br/>Table field type characteristics (type, precision, scale, length): int, 0, 0, 0.<br/>Table field behavior characteristics (is nullable, is view field, is database generated, is computed): false, false, false, false.</remarks>
		Public Overridable Property SecuenciaUsuarioCamposEmpresaMaster() As Integer
			Get
				Return CInt(MyBase.GetValue((CInt(UsuarioCamposEmpresaMasterFieldIndex.SecuenciaUsuarioCamposEmpresaMaster)), True))
			End Get
			Set
				MyBase.SetValue((CInt(UsuarioCamposEmpresaMasterFieldIndex.SecuenciaUsuarioCamposEmpresaMaster)), value, True)
			End Set
		End Property
		''' <summary> The NombreUsuarioCamposEmpresaMaster property of the Entity UsuarioCamposEmpresaMaster<br/><br/></summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEmpresaMaster"."NombreUsuarioCamposEmpresaMaster".<br/>Table field type characteristics (type, precision, scale, length): varchar, 0, 0, 80.<br/>Table field behavior characteristics (is nullable, is view field, is database generated, is computed): true, false, false, false.</remarks>
		Public Overridable Property NombreUsuarioCamposEmpresaMaster() As String
			Get
				Return CStr(MyBase.GetValue((CInt(UsuarioCamposEmpresaMasterFieldIndex.NombreUsuarioCamposEmpresaMaster)), True))
			End Get
			Set
				MyBase.SetValue((CInt(UsuarioCamposEmpresaMasterFieldIndex.NombreUsuarioCamposEmpresaMaster)), value, True)
			End Set
		End Property
		''' <summary> The NotasUsuarioCamposEmpresaMaster property of the Entity UsuarioCamposEmpresaMaster<br/><br/></summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEmpresaMaster"."NotasUsuarioCamposEmpresaMaster".<br/>Table field type characteristics (type, precision, scale, length): varchar, 0, 0, 480.<br/>Table field behavior characteristics (is nullable, is view field, is database generated, is computed): true, false, false, false.</remarks>
		Public Overridable Property NotasUsuarioCamposEmpresaMaster() As String
			Get
				Return CStr(MyBase.GetValue((CInt(UsuarioCamposEmpresaMasterFieldIndex.NotasUsuarioCamposEmpresaMaster)), True))
			End Get
			Set
				MyBase.SetValue((CInt(UsuarioCamposEmpresaMasterFieldIndex.NotasUsuarioCamposEmpresaMaster)), value, True)
			End Set
		End Property
		''' <summary> The EsRequeridoUsuarioCamposEmpresaMaster property of the Entity UsuarioCamposEmpresaMaster<br/><br/></summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEmpresaMaster"."EsRequeridoUsuarioCamposEmpresaMaster".<br/>Table field type characteristics (type, precision, scale, length): bit, 0, 0, 0.<br/>Table field behavior characteristics (is nullable, is view field, is database generated, is computed): true, false, false, false.</remarks>
		Public Overridable Property EsRequeridoUsuarioCamposEmpresaMaster() As Boolean
			Get
				' The column is nullable but the property is Boolean, so a null can't be told
				' apart from False here; use TestCurrentFieldValueForNull for that.
				Return CBool(MyBase.GetValue((CInt(UsuarioCamposEmpresaMasterFieldIndex.EsRequeridoUsuarioCamposEmpresaMaster)), True))
			End Get
			Set
				MyBase.SetValue((CInt(UsuarioCamposEmpresaMasterFieldIndex.EsRequeridoUsuarioCamposEmpresaMaster)), value, True)
			End Set
		End Property
		''' <summary> The EsBorradoUsuarioCamposEmpresaMaster property of the Entity UsuarioCamposEmpresaMaster<br/><br/></summary>
		''' <remarks>Mapped on  table field: "UsuarioCamposEmpresaMaster"."EsBorradoUsuarioCamposEmpresaMaster".<br/>Table field type characteristics (type, precision, scale, length): bit, 0, 0, 0.<br/>Table field behavior characteristics (is nullable, is view field, is database generated, is computed): true, false, false, false.</remarks>
		Public Overridable Property EsBorradoUsuarioCamposEmpresaMaster() As Boolean
			Get
				' The column is nullable but the property is Boolean, so a null can't be told
				' apart from False here; use TestCurrentFieldValueForNull for that.
				Return CBool(MyBase.GetValue((CInt(UsuarioCamposEmpresaMasterFieldIndex.EsBorradoUsuarioCamposEmpresaMaster)), True))
			End Get
			Set
				MyBase.SetValue((CInt(UsuarioCamposEmpresaMasterFieldIndex.EsBorradoUsuarioCamposEmpresaMaster)), value, True)
			End Set
		End Property

		''' <summary> Gets the collection of all UsuarioCamposEmpresaMasterEmpresaEntity entities for this entity object via the 1:n relation.</summary>
		Public Overridable ReadOnly Property UsuarioCamposEmpresaMasterEmpresa() As UsuarioCamposEmpresaMasterEmpresaCollection
			Get
				' Reading this property can query the database; see
				' GetMultiUsuarioCamposEmpresaMasterEmpresa for when.
				Return GetMultiUsuarioCamposEmpresaMasterEmpresa(False)
			End Get
		End Property
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposEmpresaMasterEmpresa() As Boolean 
			Get
				return _alwaysFetchUsuarioCamposEmpresaMasterEmpresa
			End Get
			Set
				_alwaysFetchUsuarioCamposEmpresaMasterEmpresa = Value
			End Set
		End Property
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposEmpresaMasterEmpresa() As Boolean 
			Get
				return _alreadyFetchedUsuarioCamposEmpresaMasterEmpresa
			End Get
			Set
				' Turning the flag from True to False empties the collection, so the next property
				' read fetches fresh rows.
				If _alreadyFetchedUsuarioCamposEmpresaMasterEmpresa AndAlso not value Andalso (not _usuarioCamposEmpresaMasterEmpresa Is nothing) Then
					_usuarioCamposEmpresaMasterEmpresa.Clear()
				End If
				_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa = Value
			End Set
		End Property

		''' <summary> Gets the collection of all EmpresaEntity entities for this entity object via the m:n relation.</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa() As EmpresaCollection
			Get
				' Reading this property can query the database through the link table; see
				' GetMultiEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.
				Return GetMultiEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa(False)
			End Get
		End Property
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa() As Boolean 
			Get
				return _alwaysFetchEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa
			End Get
			Set
				_alwaysFetchEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa = Value
			End Set
		End Property
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa() As Boolean 
			Get
				return _alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa
			End Get
			Set
				' Turning the flag from True to False empties the collection, so the next property
				' read fetches fresh rows.
				If _alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa AndAlso not value Andalso (not _empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa Is nothing) Then
					_empresaCollectionViaUsuarioCamposEmpresaMasterEmpresa.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute(), Browsable(false)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				return InheritanceHierarchyType.None
			End Get
		End Property


		<Browsable(false), XmlIgnoreAttribute()>
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property
		<Browsable(false), XmlIgnoreAttribute()>
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 35
			End Get
		End Property
#End Region

		''' <summary> The names of the related members of this entity type.</summary>
		Public NotInheritable Class MemberNames
			Private Sub New()
			End Sub 

			''' <summary>
			''' These strings must match the names handled in GetRelationsForField,
			''' SetRelatedEntityProperty and GetRelatedData.
			''' </summary>
			Public Shared ReadOnly UsuarioCamposEmpresaMasterEmpresa As String = "UsuarioCamposEmpresaMasterEmpresa"
			Public Shared ReadOnly EmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa As String = "EmpresaCollectionViaUsuarioCamposEmpresaMasterEmpresa"
		End Class 
	
	End Class 

End Namespace 
