Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Linq
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'UsuarioPermiso'. <br/><br/>
	''' 
	''' </summary>
	<Serializable> _
	Public Class UsuarioPermisoEntity
		Inherits CommonEntityBase
		

#Region "Class Member Declarations"
		Private WithEvents _usuarioGrupoUsuarioPermiso As CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection
		Private _alwaysFetchUsuarioGrupoUsuarioPermiso As Boolean
		Private _alreadyFetchedUsuarioGrupoUsuarioPermiso As Boolean
		Private WithEvents _usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso As CysaTo.CollectionClasses.UsuarioGrupoCollection
		Private _alwaysFetchUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso As Boolean
		Private _alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>All names of fields mapped onto a relation. Usable for in-memory filtering</summary>
		Public NotInheritable Class MemberNames
			Public Shared ReadOnly UsuarioGrupoUsuarioPermiso As String = "UsuarioGrupoUsuarioPermiso"
			Public Shared ReadOnly UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso As String = "UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso"

			''' <summary>
			''' The private constructor keeps this holder of name constants from being instantiated.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

		''' <summary> Static CTor for setting up custom property hashtables. </summary>
		Shared Sub New()
			' Runs once per type, so the custom property dictionaries are shared by every
			' instance. Changing them changes them for all entities of this type.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			MyBase.New()
			' No validator is attached; Validator stays Nothing until set.
			InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(ByVal idusuarioPermiso As Integer)
			MyBase.New()
			InitClassFetch(idusuarioPermiso, Nothing, Nothing)
		End Sub
		
		''' <summary> CTor</summary>
		Public Sub New(ByVal idusuarioPermiso As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			MyBase.New()
			InitClassFetch(idusuarioPermiso, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		Public Sub New(ByVal idusuarioPermiso As Integer, ByVal validator As IValidator)
			MyBase.New()
			InitClassFetch(idusuarioPermiso, validator, Nothing)
		End Sub
				
		''' <summary> CTor for deserialization</summary>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
		MyBase.New(info,context)
			' Keys must match the names written in GetObjectData, or deserialization fails when
			' the value is looked up.
			_usuarioGrupoUsuarioPermiso = CType(info.GetValue("_usuarioGrupoUsuarioPermiso", GetType(CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection)), CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection)
			_alwaysFetchUsuarioGrupoUsuarioPermiso = info.GetBoolean("_alwaysFetchUsuarioGrupoUsuarioPermiso")
			_alreadyFetchedUsuarioGrupoUsuarioPermiso = info.GetBoolean("_alreadyFetchedUsuarioGrupoUsuarioPermiso")
			_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso = CType(info.GetValue("_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso", GetType(CysaTo.CollectionClasses.UsuarioGrupoCollection)), CysaTo.CollectionClasses.UsuarioGrupoCollection)
			_alwaysFetchUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso = info.GetBoolean("_alwaysFetchUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso")
			_alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso = info.GetBoolean("_alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso")
		
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor2
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub


#Region "IEntity2 Methods"
		''' <summary>Will be called when setting a FK field value from within this objects, so the relation with the entity referenced by the FK can be marked as dirty</summary>
		''' <param name="fieldIndex"></param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim fkType As UsuarioPermisoFieldIndex = CType(fieldIndex, UsuarioPermisoFieldIndex)
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub
#End Region

		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		''' <returns>ORM profile depending injected inheritance info provider.</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function
		
		''' <summary>Performs housekeeping/bookkeeping actions after a Fetch has been performed, such as adjusting flags.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After reading XML, a collection counts as fetched only if it holds items. An empty
			' collection is therefore queried again on first access.
			_alreadyFetchedUsuarioGrupoUsuarioPermiso = (_usuarioGrupoUsuarioPermiso.Count > 0)
			_alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso = (_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso.Count > 0)
		End Sub
		
		''' <summary>Returns true if there is a relation available for the involved entity (or its subtypes) which isn't currently included into the prefetch path, where that relation
		''' would result in an entity instance referenced by this entity.</summary>
		''' <param name="fieldName"><b>Note:</b>when the property name is supplied instead of the field name, the property is resolved to the correct field name, and will yield in the same output as calling with the field name</param>
		''' <returns>true if a relation is available for the specified field</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return UsuarioPermisoEntity.GetRelationsForField(fieldName)
		End Function
		
		''' <summary>Returns true if there is a relation available for the involved entity (or its subtypes) which isn't currently included into the prefetch path, where that relation
		''' would result in an entity instance referenced by this entity.</summary>
		''' <param name="fieldName"><b>Note:</b>when the property name is supplied instead of the field name, the property is resolved to the correct field name, and will yield in the same output as calling with the field name</param>
		''' <returns>true if a relation is available for the specified field</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = new RelationCollection()
			Select Case fieldName
				Case "UsuarioGrupoUsuarioPermiso"
					toReturn.Add(Relations.UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioPermiso)
				Case "UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso"
					' Path for the m:n fetch: this entity, aliased "UsuarioPermisoEntity__", joins
					' the link table, aliased "UsuarioGrupoUsuarioPermiso_". The next relation
					' then joins the group table, which has no alias because it is the entity
					' being fetched. The filter in
					' GetMultiUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso and the prefetch
					' path rely on these exact aliases.
					toReturn.Add(Relations.UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioPermiso, "UsuarioPermisoEntity__", "UsuarioGrupoUsuarioPermiso_", JoinHint.None)
					toReturn.Add(UsuarioGrupoUsuarioPermisoEntity.Relations.UsuarioGrupoEntityUsingIdusuarioGrupo, "UsuarioGrupoUsuarioPermiso_", String.Empty, JoinHint.None)
				Case Else					
			End Select
			' An unknown field name yields an empty collection, not Nothing.
			Return toReturn
		End Function

#Region "ISerializable Members"

		''' <summary>Will be called from GetObjectData of ISerializable, it allows subclasses to serialize additional data into the serialization stream.</summary>
		''' <param name="info">The info.</param>
		''' <param name="context">The context.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
		
			Dim collectionToSerialize As IEntityCollection = Nothing
			Dim entityToSerialize As IEntity = Nothing
			entityToSerialize = Nothing
			collectionToSerialize = Nothing
			' An entity marked for deletion serializes Nothing in place of each related
			' collection, so a copy deserialized from it has no collections.
			If Not MarkedForDeletion Then
				collectionToSerialize = _usuarioGrupoUsuarioPermiso
			End If
			info.AddValue("_usuarioGrupoUsuarioPermiso", collectionToSerialize)
			info.AddValue("_alwaysFetchUsuarioGrupoUsuarioPermiso", _alwaysFetchUsuarioGrupoUsuarioPermiso)
			info.AddValue("_alreadyFetchedUsuarioGrupoUsuarioPermiso", _alreadyFetchedUsuarioGrupoUsuarioPermiso)
			collectionToSerialize = Nothing
			If Not MarkedForDeletion Then
				collectionToSerialize = _usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso
			End If
			info.AddValue("_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso", collectionToSerialize)
			info.AddValue("_alwaysFetchUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso", _alwaysFetchUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso)
			info.AddValue("_alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso", _alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso)
		
			MyBase.GetObjectData(info, context)
		End Sub

#End Region

#Region "Custom IEntity/IEntity2 Methods"
		''' <summary>Will set all aware references to entity to null.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "UsuarioGrupoUsuarioPermiso"
					' The flag is set before the collection property is read on the next line, so
					' that read does not start a lazy fetch unless AlwaysFetch is on. A Nothing
					' entity still marks the relation as loaded, which leaves it empty without a
					' query.
					_alreadyFetchedUsuarioGrupoUsuarioPermiso = True
					If Not entity Is Nothing Then
						Me.UsuarioGrupoUsuarioPermiso.Add(CType(entity, UsuarioGrupoUsuarioPermisoEntity))
					End If
				Case "UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso"
					' Same order as above: the m:n collection is marked loaded first, so adding to
					' it does not query the database.
					_alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso = True
					If Not entity Is Nothing Then
						Me.UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso.Add(CType(entity, UsuarioGrupoEntity))
					End If
				Case Else
			End Select
		End Sub

		''' <summary>Will call an add action on the referenced entity collection mapped by the fieldname specified.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "UsuarioGrupoUsuarioPermiso"
					' Only the 1:n link collection is handled. Any other field name, including the
					' m:n group collection, is ignored without an error.
					_usuarioGrupoUsuarioPermiso.Add(CType(relatedEntity, UsuarioGrupoUsuarioPermisoEntity))
				Case Else
			End Select
		End Sub

		''' <summary>Will call a remove action on the referenced entity collection mapped by the fieldname specified.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "UsuarioGrupoUsuarioPermiso"
					' Removal applies only to the link collection; other names are ignored.
					MyBase.PerformRelatedEntityRemoval(_usuarioGrupoUsuarioPermiso, relatedEntity, signalRelatedEntityManyToOne)		
				Case Else
			End Select
		End Sub
		

		''' <summary>Returns a collection with the IEntity instances which are depending on this instance (and have a dependency on this instance to be saved first)
		''' , and the passed entity instance, which should be saved first.</summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' This entity has no relation that needs another entity saved first, so the list is
			' always empty.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Returns a collection with the IEntity instances which depend on this instance (and have a need to be saved after this instance)
		''' , and the passed entity instance, which should be saved last.</summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' The link-table rows are not listed here, so saving this entity does not save them.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Returns a collection with entity collections which this entity has a relation to. It also passes the itself to the entity collection</summary>
		''' <returns>A list of IEntityCollection objects which have a relation to the current entity.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			' Only the 1:n link collection is listed. The m:n group collection is read-only
			' through the join and is not part of this list.
			toReturn.Add(_usuarioGrupoUsuarioPermiso)
			Return toReturn
		End Function

#End Region

		''' <summary> Retrieves the entity using a constructed predicate.
		''' <br/><br/>PK fields in predicate: 1.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuarioPermiso As Integer) As Boolean
			Return FetchUsingPK(idusuarioPermiso, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Retrieves the entity using a constructed predicate.
		''' <br/><br/>PK fields in predicate: 1.</summary>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuarioPermiso As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idusuarioPermiso, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> Retrieves the entity using a constructed predicate.
		''' <br/><br/>PK fields in predicate: 1.</summary>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <param name="contextToUse">Context to use for fetch.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuarioPermiso As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idusuarioPermiso, prefetchPathToUse, contextToUse, Nothing)
		End Function
		
		''' <summary> Retrieves the entity using a constructed predicate.
		''' <br/><br/>PK fields in predicate: 1.</summary>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <param name="contextToUse">Context to use for fetch.</param>
		''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList instance which holds the in- and excluded fields when the fetch is performed. If Nothing, all fields are fetched.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuarioPermiso As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idusuarioPermiso, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary> Refetches this entity from the persistent storage</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' Uses the key value currently in memory. If IdusuarioPermiso was changed since the
			' last load, the row with the new id is read.
			Return Fetch(Me.IdusuarioPermiso, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Tests if the original value of the field which is mapped onto the PK field 'idusuarioPermiso' is NULL (or Nothing).</summary>
		''' <returns>True if the field is NULL, false otherwise.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As UsuarioPermisoFieldIndex) As Boolean
			' Reads the IsNull state of the field object itself, not its current value.
			Return Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Tests if the current value of the field which is mapped onto the PK field 'idusuarioPermiso' is NULL (or Nothing).</summary>
		''' <returns>True if the field is NULL, false otherwise.</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As UsuarioPermisoFieldIndex) As Boolean
			' Checks the current in-memory value of the field.
			Return CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a list of all the EntityRelation objects the type of this instance has.</summary>
		''' <returns>A list of all the EntityRelation objects the type of this instance has.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New UsuarioPermisoRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioGrupoUsuarioPermisoEntity' using a relation of type '1:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'UsuarioGrupoUsuarioPermisoEntity'</returns>
		Public Function GetMultiUsuarioGrupoUsuarioPermiso(ByVal forceFetch As Boolean) As UsuarioGrupoUsuarioPermisoCollection
			' Keeps the factory already assigned to the collection, so an earlier custom factory
			' stays in effect.
			Return GetMultiUsuarioGrupoUsuarioPermiso(forceFetch, _usuarioGrupoUsuarioPermiso.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioGrupoUsuarioPermisoEntity' using a relation of type '1:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMultiManyToOne() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Function GetMultiUsuarioGrupoUsuarioPermiso(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As UsuarioGrupoUsuarioPermisoCollection
			Return GetMultiUsuarioGrupoUsuarioPermiso(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioGrupoUsuarioPermisoEntity' using a relation of type '1:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>Filled collection with all related entities of type 'UsuarioGrupoUsuarioPermisoEntity'</returns>
		Public Function GetMultiUsuarioGrupoUsuarioPermiso(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As UsuarioGrupoUsuarioPermisoCollection
			Return GetMultiUsuarioGrupoUsuarioPermiso(forceFetch, _usuarioGrupoUsuarioPermiso.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioGrupoUsuarioPermisoEntity' using a relation of type '1:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMultiManyToOne() routine.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiUsuarioGrupoUsuarioPermiso(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As UsuarioGrupoUsuarioPermisoCollection
			' Queries only when the collection was never loaded, or when forceFetch or AlwaysFetch
			' asks for a reload. The query is skipped while the entity is being serialized,
			' deserialized or used in design mode, and the cached collection is returned as is.
			If (Not _alreadyFetchedUsuarioGrupoUsuarioPermiso Or forceFetch Or _alwaysFetchUsuarioGrupoUsuarioPermiso) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' Enlists the collection in this entity's transaction so the related query runs on
				' the same connection and sees uncommitted changes.
				If MyBase.ParticipatesInTransaction AndAlso Not _usuarioGrupoUsuarioPermiso.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_usuarioGrupoUsuarioPermiso)
				End If
				' When forceFetch is False, items already in the collection are kept and fetched
				' rows are added to them. When it is True, the collection is cleared first, which
				' discards unsaved in-memory changes.
				_usuarioGrupoUsuarioPermiso.SuppressClearInGetMulti = Not forceFetch
				' A Nothing factory leaves the current one in place. A non-Nothing factory
				' replaces it for this and later fetches.
				If Not entityFactoryToUse Is Nothing Then
					_usuarioGrupoUsuarioPermiso.EntityFactoryToUse = entityFactoryToUse
				End If
				_usuarioGrupoUsuarioPermiso.GetMultiManyToOne(Nothing, Me, Filter)
				' Resets the flag after the fetch so that later direct GetMulti calls on the
				' collection clear it as usual.
				_usuarioGrupoUsuarioPermiso.SuppressClearInGetMulti = False
				_alreadyFetchedUsuarioGrupoUsuarioPermiso = True
			End If
			Return _usuarioGrupoUsuarioPermiso
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioGrupoUsuarioPermiso'. These settings will be taken into account
		''' when the property UsuarioGrupoUsuarioPermiso is requested or GetMultiUsuarioGrupoUsuarioPermiso is called.</summary>
		''' <param name="maxNumberOfItemsToReturn"> The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersUsuarioGrupoUsuarioPermiso(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' The sort and limit are stored on the collection and take effect on the next fetch.
			' Calling this does not reload.
			_usuarioGrupoUsuarioPermiso.SortClauses = sortClauses
			_usuarioGrupoUsuarioPermiso.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'UsuarioGrupoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <returns>Filled collection with all related entities of type 'UsuarioGrupoEntity'</returns>
		Public Function GetMultiUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal forceFetch As Boolean) As UsuarioGrupoCollection
			' The m:n fetch has no filter overload. It is always restricted by this entity's id
			' only.
			Return GetMultiUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(forceFetch, _usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso.EntityFactoryToUse)
		End Function
		
		''' <summary>Retrieves all related entities of type 'UsuarioGrupoEntity' using a relation of type 'm:n'.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the collection and will rerun the complete query instead</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the GetMulti() routine.</param>
		''' <returns>Filled collection with all related entities of the type constructed by the passed in entity factory</returns>
		Public Overridable Function GetMultiUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As UsuarioGrupoCollection
			If (Not _alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso Or forceFetch Or _alwaysFetchUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' The m:n collection is enlisted the same way before its joined query.
				If MyBase.ParticipatesInTransaction AndAlso Not _usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias "UsuarioPermisoEntity__" must match the alias given to this entity in
				' GetRelationsForField. If either one is renamed alone, the filter refers to a
				' table that is not in the join.
				filter.Add(New FieldCompareValuePredicate(UsuarioPermisoFields.IdusuarioPermiso, ComparisonOperator.Equal, Me.IdusuarioPermiso, "UsuarioPermisoEntity__"))
				' Keeps or clears existing items, following the same rule as the 1:n fetch. The
				' flag is reset right after the query.
				_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso.SuppressClearInGetMulti = Not forceFetch
				' Same rule: Nothing keeps the existing factory.
				If Not entityFactoryToUse Is Nothing Then
					_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso.EntityFactoryToUse = entityFactoryToUse
				End If
				' The filter on this entity's id is combined with the two-step join from
				' GetRelationsForField, which returns only groups linked through the link table.
				_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso.GetMulti(filter, GetRelationsForField("UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso"))
				_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso.SuppressClearInGetMulti = False
				_alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso = True
			End If
			Return _usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso'. These settings will be taken into account
		''' when the property UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso is requested or GetMultiUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso is called.</summary>
		''' <param name="maxNumberOfItemsToReturn"> The maximum number of items to return. When set to 0, this parameter is ignored</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset. When not specified (Nothing), no sorting is applied.</param>
		Public Overridable Sub SetCollectionParametersUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' Stored for the next m:n fetch only; the current contents are unchanged.
			_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso.SortClauses = sortClauses
			_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub
				
		''' <summary>Adds the internals of this entity to the passed context, so these will be part of any context which will be used for updates of this entity</summary>
		Protected Overrides Sub AddInternalsToContext()
			' Both collections share the entity's context, so entities fetched through them are
			' resolved within the same unique set.
			_usuarioGrupoUsuarioPermiso.ActiveContext = MyBase.ActiveContext
			_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso.ActiveContext = MyBase.ActiveContext
		End Sub

		''' <summary>Inserts this entity into the database</summary>
		''' <returns>true if insert succeeded, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			' The cast works because CreateDAOInstance always returns a UsuarioPermisoDAO for this
			' type.
			Dim dao As UsuarioPermisoDAO = CType(CreateDAOInstance(), UsuarioPermisoDAO)
			
			' __LLBLGENPRO_USER_CODE_REGION_START InsertEntity
			' __LLBLGENPRO_USER_CODE_REGION_END

			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		''' <summary>Updates this entity in the database</summary>
		''' <returns>true if update succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As UsuarioPermisoDAO = CType(CreateDAOInstance(), UsuarioPermisoDAO)
			
			' __LLBLGENPRO_USER_CODE_REGION_START UpdateEntity
			' __LLBLGENPRO_USER_CODE_REGION_END

			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		''' <summary>Updates this entity in the database given the entity update restriction</summary>
		''' <returns>true if update succeeded, false otherwise</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As UsuarioPermisoDAO = CType(CreateDAOInstance(), UsuarioPermisoDAO)
			
			' __LLBLGENPRO_USER_CODE_REGION_START UpdateEntity2
			' __LLBLGENPRO_USER_CODE_REGION_END

			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			Me.Fields = CreateFields()
			' A new entity is inserted, not updated, on its first save.
			Me.IsNew = True

			Me.Validator = validatorToUse
			
			InitClassMembers()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub

		''' <summary>Creates entity fields object for this entity. Used in constructor to setup this entity in a polymorphic scenario.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioPermisoEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the ITypeDefaultValue instance used to provide default values for value types which aren't of type nullable(of T)</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored by name. The name is the field name mapped onto the relation for that particular data element.</summary>
		''' <returns>Dictionary with per name the related referenced data element, which can be an entity collection or an entity or Nothing</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			toReturn.Add("UsuarioGrupoUsuarioPermiso", _usuarioGrupoUsuarioPermiso)
			toReturn.Add("UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso", _usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso)
			Return toReturn
		End Function

		''' <summary>Initializes the the entity and fetches the data related to the entity in this entity.</summary>
		''' <param name="validator">The validator object for this UsuarioPermisoEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(ByVal idusuarioPermiso As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validator
			' Here the collections are created before the fields, the reverse of InitClassEmpty.
			' They must exist before Fetch runs, because a prefetch path may fill them.
			InitClassMembers()
			Me.Fields = CreateFields()
			' A fetch that finds no row leaves the entity marked as new. The id is still in field
			' 0, so a later save inserts rather than updates; callers should check IsNew.
			Dim wasSuccesful As Boolean = Fetch(idusuarioPermiso, prefetchPathToUse, Nothing, Nothing)
			Me.IsNew = Not wasSuccesful

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' Each instance gets its own collections and factories; none are shared between
			' entities.
			_usuarioGrupoUsuarioPermiso = New CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection(New UsuarioGrupoUsuarioPermisoEntityFactory())
			' Registers this entity as the owner of the link collection under the name
			' "UsuarioPermiso".
			_usuarioGrupoUsuarioPermiso.SetContainingEntityInfo(Me, "UsuarioPermiso")
			_alwaysFetchUsuarioGrupoUsuarioPermiso = False
			_alreadyFetchedUsuarioGrupoUsuarioPermiso = False
			_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso = New CysaTo.CollectionClasses.UsuarioGrupoCollection(New UsuarioGrupoEntityFactory())
			_alwaysFetchUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso = False
			_alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso = False


			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			' __LLBLGENPRO_USER_CODE_REGION_END


			PerformDependencyInjection()

			OnInitClassMembersComplete()
		End Sub

		''' <summary>Sets up the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = new Dictionary(Of String, String)()
			_fieldsCustomProperties = new Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = new Dictionary(Of String, String)()
			' Each field name receives its own empty dictionary. The keys must match the field
			' names used by the properties below.
			_fieldsCustomProperties.Add("IdusuarioPermiso", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdidiomaUsuarioPermiso", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreUsuarioPermiso", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasUsuarioPermiso", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("GrupoUsuarioPermiso", fieldHashtable)
		End Sub

		''' <summary>Fetches the entity from the persistent storage. </summary>
		''' <param name="prefetchPathToUse">If specified, the prefetch path elements will be used to eagerly fetch entity collections which are pointed to by these prefetch path elements.</param>
		''' <param name="contextToUse">If specified, the context will be used for the fetch and will be used as the context for entity collections which are prefetched in this method or lateron.</param>
		''' <returns>true if the fetch succeeded, false otherwise.</returns> 
		Private Function Fetch(ByVal idusuarioPermiso As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim success As Boolean = False
			Try 
				OnFetch()
			
				Dim dao As IDao = CreateDAOInstance()
			
				' Field 0 is the primary key IdusuarioPermiso. The id is forced into it so the DAO
				' builds the key predicate from this value, bypassing the normal change tracking.
				Me.Fields(0).ForcedCurrentValueWrite(idusuarioPermiso)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)	
				' Success means the DAO left the fields in the Fetched state. When no row matches
				' the id, this returns False instead of raising an error.
				success = (Me.Fields.State = EntityState.Fetched)
			Finally
				' Runs even when the DAO throws. The exception still reaches the caller and
				' success is not returned.
				OnFetchComplete()
			End Try
			Return success
		End Function

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		''' <returns>Create a new DAO instance</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioPermisoDAO()
		End Function


		''' <summary>Creates a new Entity factory, as EntityFactories can't be shared between threads</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New UsuarioPermisoEntityFactory()
		End Function


#Region "Class Property Declarations"
		''' <summary>Gets the RelationFactory instance which is tailored for this Entity and the ORM profile / database combination chosen </summary>
		Public Shared ReadOnly Property Relations() As RelationClasses.UsuarioPermisoRelations
			Get
				' Each access builds a new relations object, so relations taken from it can be
				' given aliases without affecting other callers.
				Return New RelationClasses.UsuarioPermisoRelations()
			End Get
		End Property
		
		''' <summary>Gets the custom properties hashtable which is set up for the entity for custom information storage. Keys and values have to be both strings.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property
		
		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'UsuarioGrupoUsuarioPermiso' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioGrupoUsuarioPermiso() As IPrefetchPathElement
			Get
				' The element at index 0 is the single relation returned for the 1:n name.
				Return New PrefetchPathElement(New UsuarioGrupoUsuarioPermisoCollection(), CType(GetRelationsForField("UsuarioGrupoUsuarioPermiso")(0), IEntityRelation), CInt(EntityType.UsuarioPermisoEntity), CInt(EntityType.UsuarioGrupoUsuarioPermisoEntity), 0, Nothing, Nothing, Nothing, "UsuarioGrupoUsuarioPermiso", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'UsuarioGrupo' via a relation of type 'm:n'.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso() As IPrefetchPathElement
			Get
				Dim relationFactory as IEntityRelation = Relations.UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioPermiso
				' The end alias must equal the link-table alias used in GetRelationsForField so
				' the prefetch joins line up. The start alias is empty because this entity is the
				' root of the prefetch.
				relationFactory.SetAliases(string.Empty, "UsuarioGrupoUsuarioPermiso_")

				' The m:n prefetch passes the full two-step relation set so the link table is
				' joined between this entity and the groups.
				Return New PrefetchPathElement(New UsuarioGrupoCollection(), relationFactory, CInt(EntityType.UsuarioPermisoEntity), CInt(EntityType.UsuarioGrupoEntity), 0, Nothing, Nothing, GetRelationsForField("UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso"), "UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso", RelationType.ManyToMany)
			End Get
		End Property
		
		''' <summary>Gets the long type name of a specific Entity. Used for interaction with the ORM Profiler software, as that software needs the full type name.</summary>
		''' <remarks>Mainly for internal use, therefore hidden from intellisense.</remarks>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "UsuarioPermisoEntity"
			End Get
		End Property
		
		''' <summary>Gets the custom properties hashtable which is set up for the specific Entity Type for custom information storage. Keys and values have to be both strings.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return UsuarioPermisoEntity.CustomProperties
			End Get
		End Property
		
		''' <summary>Gets the custom properties hashtable which is set up for the entity's fields for custom information storage. First key is the fieldname, second key is the key for the custom value. Values have to be both strings.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property
		''' <summary>Gets the custom properties hashtable which is set up for the entity's fields for custom information storage. First key is the fieldname, second key is the key for the custom value. Values have to be both strings.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return UsuarioPermisoEntity.FieldsCustomProperties
			End Get
		End Property
		''' <summary>The Idusuario_permiso property of the Entity UsuarioPermiso<br/><br/></summary>
		Public Overridable Property IdusuarioPermiso() As Integer
			Get
				' The index must match the field order created by CreateFields. Index 0 is also
				' the key written by Fetch.
				Return CType(GetValue(0, True), Integer)
			End Get
			Set
				SetValue(0, value, True)
			End Set
		End Property

		''' <summary>The Idioma property of the Entity UsuarioPermiso<br/><br/></summary>
		Public Overridable Property IdidiomaUsuarioPermiso() As Integer
			Get
				' Index 1 is the language field; it must keep the same index as in the fields
				' object.
				Return CType(GetValue(1, True), Integer)
			End Get
			Set
				SetValue(1, value, True)
			End Set
		End Property

		''' <summary>The NombreUsuarioPermiso property of the Entity UsuarioPermiso<br/><br/></summary>
		Public Overridable Property NombreUsuarioPermiso() As String
			Get
				' Indexes 2 to 4 map to name, notes and group in field order.
				Return CType(GetValue(2, True), String)
			End Get
			Set
				SetValue(2, value, True)
			End Set
		End Property

		''' <summary>The NotasUsuarioPermiso property of the Entity UsuarioPermiso<br/><br/></summary>
		Public Overridable Property NotasUsuarioPermiso() As String
			Get
				Return CType(GetValue(3, True), String)
			End Get
			Set
				SetValue(3, value, True)
			End Set
		End Property

		''' <summary>The GrupoUsuarioPermiso property of the Entity UsuarioPermiso<br/><br/></summary>
		Public Overridable Property GrupoUsuarioPermiso() As String
			Get
				Return CType(GetValue(4, True), String)
			End Get
			Set
				SetValue(4, value, True)
			End Set
		End Property

		''' <summary>Gets the UsuarioGrupoUsuarioPermisoCollection collection</summary>
		Public Overridable ReadOnly Property UsuarioGrupoUsuarioPermiso() As UsuarioGrupoUsuarioPermisoCollection
			Get
				Return GetMultiUsuarioGrupoUsuarioPermiso(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for the referenced entity collection UsuarioGrupoUsuarioPermiso</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioGrupoUsuarioPermiso() As Boolean
			Get
				Return _alwaysFetchUsuarioGrupoUsuarioPermiso
			End Get
			Set
				_alwaysFetchUsuarioGrupoUsuarioPermiso = Value
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag for the referenced entity collection UsuarioGrupoUsuarioPermiso</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioGrupoUsuarioPermiso() As Boolean
			Get
				Return _alreadyFetchedUsuarioGrupoUsuarioPermiso
			End Get
			Set
				' Switching the flag from True to False empties the collection, so the next access
				' reloads it instead of appending to stale rows. Setting it to True does not fetch
				' anything.
				If _alreadyFetchedUsuarioGrupoUsuarioPermiso AndAlso Not value AndAlso (_usuarioGrupoUsuarioPermiso IsNot Nothing) Then
					_usuarioGrupoUsuarioPermiso.Clear()
				end if
				_alreadyFetchedUsuarioGrupoUsuarioPermiso = Value
			End Set
		End Property

		''' <summary>Gets the UsuarioGrupoCollection collection</summary>
		Public Overridable ReadOnly Property UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso() As UsuarioGrupoCollection
			Get
				Return GetMultiUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for the referenced entity collection UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso() As Boolean
			Get
				Return _alwaysFetchUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso
			End Get
			Set
				_alwaysFetchUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso = Value
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag for the referenced entity collection UsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso() As Boolean
			Get
				Return _alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso
			End Get
			Set
				' Same rule for the m:n collection: resetting the flag clears the cached groups.
				If _alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso AndAlso Not value AndAlso (_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso IsNot Nothing) Then
					_usuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso.Clear()
				end if
				_alreadyFetchedUsuarioGrupoCollectionViaUsuarioGrupoUsuarioPermiso = Value
			End Set
		End Property


		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() as InheritanceHierarchyType
			Get
				' This entity belongs to no inheritance hierarchy, so no type discriminator is
				' used when fetching.
				Return InheritanceHierarchyType.None
			End Get
		End Property

		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() as Boolean
			Get
				' Never a subtype; it always maps to its own table only.
				Return False
			End Get
		End Property

		<XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() as Integer
			Get
				Return CInt(CysaTo.EntityType.UsuarioPermisoEntity)
			End Get
		End Property

#End Region


#Region "Included Code"

#End Region

	End Class
End Namespace
