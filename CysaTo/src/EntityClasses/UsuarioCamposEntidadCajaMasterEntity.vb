Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.Collections.Generic
Imports System.Data

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses
Imports CysaTo.CollectionClasses


Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'UsuarioCamposEntidadCajaMaster'.<br/><br/></summary>
	<Serializable()> _
	Public Class UsuarioCamposEntidadCajaMasterEntity
		Inherits CommonEntityBase

#Region "Private Members"
		Private WithEvents _usuarioCamposEntidadCajaMasterEntidad As UsuarioCamposEntidadCajaMasterEntidadCollection
		Private _alwaysFetchUsuarioCamposEntidadCajaMasterEntidad, _alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad As Boolean
		Private WithEvents _entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad As EntidadCollection
		Private _alwaysFetchEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad, _alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad As Boolean
		Private WithEvents _empresa As EmpresaEntity
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

#Region "Statics"
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub
#End Region

		''' <summary>
		''' Creates a new UsuarioCamposEntidadCajaMasterEntity instance.
		''' </summary>
		Public Sub New()
			MyBase.New()
			InitClassEmpty(Nothing)
		End Sub

		''' <summary>
		''' Creates a new UsuarioCamposEntidadCajaMasterEntity instance.
		''' </summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMaster which data should be fetched into this UsuarioCamposEntidadCajaMaster object</param>
		Public Sub New(ByVal idusuarioCamposEntidadCajaMaster As Integer)
			MyBase.New()
			InitClassFetch(idusuarioCamposEntidadCajaMaster, Nothing, Nothing)
		End Sub

		''' <summary>
		''' Creates a new UsuarioCamposEntidadCajaMasterEntity instance.
		''' </summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMaster which data should be fetched into this UsuarioCamposEntidadCajaMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal idusuarioCamposEntidadCajaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			MyBase.New()
			InitClassFetch(idusuarioCamposEntidadCajaMaster, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>
		''' Creates a new UsuarioCamposEntidadCajaMasterEntity instance.
		''' </summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMaster which data should be fetched into this UsuarioCamposEntidadCajaMaster object</param>
		''' <param name="validator">The custom validator object for this UsuarioCamposEntidadCajaMasterEntity</param>
		Public Sub New(ByVal idusuarioCamposEntidadCajaMaster As Integer, ByVal validator As IValidator)
			MyBase.New()
			InitClassFetch(idusuarioCamposEntidadCajaMaster, validator, Nothing)
		End Sub

		''' <summary>
		''' Protected constructor, for binary deserialization
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)

			_usuarioCamposEntidadCajaMasterEntidad = CType(info.GetValue("_usuarioCamposEntidadCajaMasterEntidad", GetType(UsuarioCamposEntidadCajaMasterEntidadCollection)), UsuarioCamposEntidadCajaMasterEntidadCollection)
			_alwaysFetchUsuarioCamposEntidadCajaMasterEntidad = info.GetBoolean("_alwaysFetchUsuarioCamposEntidadCajaMasterEntidad")
			_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad = info.GetBoolean("_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad")

			_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad = CType(info.GetValue("_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad", GetType(EntidadCollection)), EntidadCollection)
			_alwaysFetchEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad = info.GetBoolean("_alwaysFetchEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad")
			_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad = info.GetBoolean("_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad")
			_empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			If (Not _empresa Is Nothing) Then
				AddHandler _empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			_empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			_alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			_alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")

			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary>Performs the desync setup when a FK field has been changed. The related entity for the field is unset (set to null/Nothing), or, if the entity was
		''' already retrieved and set to a new instance, the entity is synchronized to that new instance.</summary>
		''' <param name="fieldIndex">The fieldindex of the field which FK value has been changed. This was usually done through the property setter, or through a SyncMappedEntityFields call.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim fieldIndexEnum As UsuarioCamposEntidadCajaMasterFieldIndex = CType(fieldIndex, UsuarioCamposEntidadCajaMasterFieldIndex)
			Select Case fieldIndexEnum
				Case UsuarioCamposEntidadCajaMasterFieldIndex.Idempresa
					DesetupSyncEmpresa(True, False)
					_alreadyFetchedEmpresa = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>
		''' Returns the InheritanceInfoProvider instance for the hierarchy this Entity instance is in. This method is used by the internal framework code.
		''' </summary>
		''' <returns>Inheritance information provider</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		Protected Overrides Sub PostReadXmlFixups()
			_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad = (Me._usuarioCamposEntidadCajaMasterEntidad.Count > 0)
			_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad = (Me._entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad.Count > 0)
			_alreadyFetchedEmpresa = (_empresa Is Nothing = False)
		End Sub

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on. </summary>
		''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is maped on</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return UsuarioCamposEntidadCajaMasterEntity.GetRelationsForField(fieldName)
		End Function
		
		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on. </summary>
		''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is maped on</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = new RelationCollection
			Select Case fieldName
				Case "Empresa"
					toReturn.Add(UsuarioCamposEntidadCajaMasterEntity.Relations.EmpresaEntityUsingIdempresa)
				Case "UsuarioCamposEntidadCajaMasterEntidad"
					toReturn.Add(UsuarioCamposEntidadCajaMasterEntity.Relations.UsuarioCamposEntidadCajaMasterEntidadEntityUsingIdusuarioCamposEntidadCajaMaster)
				Case "EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad"
					toReturn.Add(UsuarioCamposEntidadCajaMasterEntity.Relations.UsuarioCamposEntidadCajaMasterEntidadEntityUsingIdusuarioCamposEntidadCajaMaster, "UsuarioCamposEntidadCajaMasterEntity__", "UsuarioCamposEntidadCajaMasterEntidad_", JoinHint.None)
					toReturn.Add(UsuarioCamposEntidadCajaMasterEntidadEntity.Relations.EntidadEntityUsingIdentidad, "UsuarioCamposEntidadCajaMasterEntidad_", String.Empty, JoinHint.None)
			End Select
			Return toReturn
		End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim relatedEntity As IEntity
			Dim relatedCollection As IEntityCollection = Nothing
			relatedEntity = Nothing
			relatedCollection = Nothing

			If (Not Me.MarkedForDeletion) Then
				relatedCollection = Me._usuarioCamposEntidadCajaMasterEntidad
			End If
			info.AddValue("_usuarioCamposEntidadCajaMasterEntidad", relatedCollection)
			info.AddValue("_alwaysFetchUsuarioCamposEntidadCajaMasterEntidad", Me._alwaysFetchUsuarioCamposEntidadCajaMasterEntidad)
			info.AddValue("_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad", Me._alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad)

			relatedCollection = Nothing
			If (Not Me.MarkedForDeletion) Then
				relatedCollection = Me._entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad
			End If
			info.AddValue("_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad", relatedCollection)
			info.AddValue("_alwaysFetchEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad", Me._alwaysFetchEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad)
			info.AddValue("_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad", Me._alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad)

			relatedEntity = Nothing
			If (Not Me.MarkedForDeletion) Then
				relatedEntity = Me._empresa
			End If
			info.AddValue("_empresa", relatedEntity)
			info.AddValue("_empresaReturnsNewIfNotFound", Me._empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", Me._alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", Me._alreadyFetchedEmpresa)

			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>
		''' Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.
		''' </summary>
		''' <param name="propertyName">The name of the property that'll point to the relatedEntity</param>
		''' <param name="entity">The entity to set</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Empresa"
					Me._alreadyFetchedEmpresa = True
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "UsuarioCamposEntidadCajaMasterEntidad"
					Me._alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad = True
					If Not entity Is Nothing Then
						Me.UsuarioCamposEntidadCajaMasterEntidad.Add(CType(entity, UsuarioCamposEntidadCajaMasterEntidadEntity))
					End If
				Case "EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad"
					Me._alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad = True
					If Not entity Is Nothing Then
						Me.EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad.Add(CType(entity, EntidadEntity))
					End If
			End Select
		End Sub

		''' <summary>
		''' Sets the internal parameter related to the fieldname passed to the instance relatedEntity. 
		''' </summary>
		''' <param name="relatedEntity">The entity to set the relation with.</param>
		''' <param name="fieldName">Name of the property which indicates the relation and which property should be set.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Empresa"
					SetupSyncEmpresa(relatedEntity)
				Case "UsuarioCamposEntidadCajaMasterEntidad"
					Me._usuarioCamposEntidadCajaMasterEntidad.Add(CType(relatedEntity, UsuarioCamposEntidadCajaMasterEntidadEntity))
			End Select
		End Sub
		
		''' <summary>
		''' Unsets the internal parameter related to the fieldname passed to the instance relatedEntity. Reverses the actions taken by SetRelatedEntity() 
		''' </summary>
		''' <param name="relatedEntity">Entity to unset as a relation</param>
		''' <param name="fieldName">Name of the property which indicates the relation and which property should be unset</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Empresa"
					DesetupSyncEmpresa(False, True)
				Case "UsuarioCamposEntidadCajaMasterEntidad"
					Me.PerformRelatedEntityRemoval(Me._usuarioCamposEntidadCajaMasterEntidad, relatedEntity, signalRelatedEntityManyToOne)
			End Select
		End Sub
		
		''' <summary>Gets a collection of related entities referenced by this entity which this entity depends on, e.g.: CustomerEntity, because the Order 
		''' depends on customer. This method is for deserialization purposes</summary>
		''' <returns>A list of all depending related entities, or an empty List if no related entities are available</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As new List(Of IEntity)()
			
			If Not Me._empresa Is Nothing Then
				toReturn.Add(Me._empresa)
			End If
			Return toReturn
		End Function
		
		''' <summary>Gets a collection of related entities referenced by this entity which depend (also) on this entity, e.g.: OrderDetailEntity depends on OrderEntity,
		''' in contrast to CustomerEntity, because the CustomerEntity doesn't depend on Order. This method is for deserialization purposes</summary>
		''' <returns>A list of all dependent related entities, or an empty List if no related entities are available</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As new List(Of IEntity)()
			
			Return toReturn
		End Function
		
		''' <summary>Gets a collection of all collections this entity instance contains. This method is for deserialization purposes. Do not use in
		''' normal application logic</summary>
		''' <returns>A list of all collections this entity instance contains, or an empty List if no collections are available.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As new List(Of IEntityCollection)()
			toReturn.Add(Me._usuarioCamposEntidadCajaMasterEntidad)
			Return toReturn
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMaster which data should be fetched into this UsuarioCamposEntidadCajaMaster object</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuarioCamposEntidadCajaMaster As Integer) As Boolean
			Return FetchUsingPK(idusuarioCamposEntidadCajaMaster, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMaster which data should be fetched into this UsuarioCamposEntidadCajaMaster object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuarioCamposEntidadCajaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idusuarioCamposEntidadCajaMaster, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMaster which data should be fetched into this UsuarioCamposEntidadCajaMaster object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful. </param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuarioCamposEntidadCajaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idusuarioCamposEntidadCajaMaster, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMaster which data should be fetched into this UsuarioCamposEntidadCajaMaster object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful. </param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuarioCamposEntidadCajaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idusuarioCamposEntidadCajaMaster, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches the Entity from the persistent storage. Refetch is used to re-load an Entity which is marked "Out-of-sync", due to a save action.</summary>
		''' <returns>true if Refetch succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			Return Fetch(Me.IdusuarioCamposEntidadCajaMaster, Nothing, Nothing, Nothing)
		End Function
		
		''' <summary>Returns true if the original value for the field with the fieldindex specified is null. The original value is the value the field had / was initialized with, and can be different from the current value, 
		''' the one which is mostly used in the application code. When the Entity is fetched from the persistent storage, the initial value is equal to the current value.</summary>
		''' <param name="fieldIndex">Index of the field to test if the field's original value is null</param>
		''' <returns>true if the field's original value is null, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterFieldIndex) As Boolean
			Return CType(Fields(fieldIndex), IEntityFieldCore).IsNull
		End Function
		
		''' <summary>Returns true if the current value for the field with the fieldindex specified is null. The current value is the value the field is mostly used with in the application code, and can be different from the 
		''' original value. This value is different from the original value when the value was changed by the application code, a field was set to null and the entity was fetched or saved/refetched.</summary>
		''' <param name="fieldIndex">Index of the field to test if the field's current value is null</param>
		''' <returns>true if the field's current value is null, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterFieldIndex) As Boolean
			Return MyBase.CheckIfCurrentFieldValueIsNull(fieldIndex)
		End Function
		
		Public Overrides Function GetAllRelations() as List(Of IEntityRelation)
			Return new UsuarioCamposEntidadCajaMasterRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioCamposEntidadCajaMasterEntidadEntity' using a relation of type '1:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related data in the context of this object and force a fetch, if false it will only fetch if not previously fetched</param>
		''' <returns>Collection with the related entities</returns>
 		Public Function GetMultiUsuarioCamposEntidadCajaMasterEntidad(ByVal forceFetch As Boolean) As UsuarioCamposEntidadCajaMasterEntidadCollection
			Return GetMultiUsuarioCamposEntidadCajaMasterEntidad(forceFetch, Me._usuarioCamposEntidadCajaMasterEntidad.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioCamposEntidadCajaMasterEntidadEntity' using a relation of type '1:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related data in the context of this object and force a fetch, if false it will only fetch if not previously fetched</param>
		''' <param name="entityFactoryToUse">The Entity Factory to use instead of the default one.</param>
		''' <returns>Collection with the related entities</returns>
 		Public Function GetMultiUsuarioCamposEntidadCajaMasterEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As UsuarioCamposEntidadCajaMasterEntidadCollection
			Return GetMultiUsuarioCamposEntidadCajaMasterEntidad(forceFetch, entityFactoryToUse, Nothing)
		End Function
		
		''' <summary>Retrieves all related entities of type 'UsuarioCamposEntidadCajaMasterEntidadEntity' using a relation of type '1:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related data in the context of this object and force a fetch, if false it will only fetch if not previously fetched</param>
		''' <param name="Filter">Extra filter to limit the resultset</param>
		''' <returns>Collection with the related entities</returns>
 		Public Function GetMultiUsuarioCamposEntidadCajaMasterEntidad(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As UsuarioCamposEntidadCajaMasterEntidadCollection
			Return GetMultiUsuarioCamposEntidadCajaMasterEntidad(forceFetch, Me._usuarioCamposEntidadCajaMasterEntidad.EntityFactoryToUse, Filter)
		End Function
		
		''' <summary>Retrieves all related entities of type 'UsuarioCamposEntidadCajaMasterEntidadEntity' using a relation of type '1:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related data in the context of this object and force a fetch, if false it will only fetch if not previously fetched</param>
		''' <param name="entityFactoryToUse">The Entity Factory to use instead of the default one.</param>
		''' <param name="Filter">Extra filter to limit the resultset</param>
		''' <returns>Collection with the related entities</returns>
 		Public Overridable Function GetMultiUsuarioCamposEntidadCajaMasterEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As UsuarioCamposEntidadCajaMasterEntidadCollection
			If ((Not _alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad) Or forceFetch Or _alwaysFetchUsuarioCamposEntidadCajaMasterEntidad) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCamposEntidadCajaMasterEntidad.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioCamposEntidadCajaMasterEntidad)
				End If
				_usuarioCamposEntidadCajaMasterEntidad.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_usuarioCamposEntidadCajaMasterEntidad.EntityFactoryToUse = entityFactoryToUse
				End If
				_usuarioCamposEntidadCajaMasterEntidad.GetMultiManyToOne(Nothing, Me, Filter)
				_usuarioCamposEntidadCajaMasterEntidad.SuppressClearInGetMulti=False
				_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad = True
			End If
			Return _usuarioCamposEntidadCajaMasterEntidad
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposEntidadCajaMasterEntidad'. These settings will be taken into account
		''' when the property UsuarioCamposEntidadCajaMasterEntidad is requested or GetMultiUsuarioCamposEntidadCajaMasterEntidad is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this relation. The default value is 0, which means: allow all items to be returned.</param>
		''' <param name="sortClauses">Collection with sortClauses for this relation.</param>
		Public Overridable Sub SetCollectionParametersUsuarioCamposEntidadCajaMasterEntidad(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_usuarioCamposEntidadCajaMasterEntidad.SortClauses=sortClauses
			_usuarioCamposEntidadCajaMasterEntidad.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related data in the context of this object and force a fetch, if false it will only fetch if not previously fetched</param>
		''' <returns>Collection with the related entities</returns>
 		Public Function GetMultiEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal forceFetch As Boolean) As EntidadCollection
			Return GetMultiEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(forceFetch, _entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related data in the context of this object and force a fetch, if false it will only fetch if not previously fetched</param>
		''' <param name="entityFactoryToUse">The Entity Factory to use instead of the default one.</param>
		''' <returns>Collection with the related entities</returns>
 		Public Overridable Function GetMultiEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EntidadCollection
			If ((Not _alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad) Or forceFetch Or _alwaysFetchEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad.ParticipatesInTransaction Then
					Me.Transaction.Add(_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(UsuarioCamposEntidadCajaMasterFields.IdusuarioCamposEntidadCajaMaster, ComparisonOperator.Equal, Me.IdusuarioCamposEntidadCajaMaster, "UsuarioCamposEntidadCajaMasterEntity__"))
				_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad.EntityFactoryToUse = entityFactoryToUse
				End If
				_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad.GetMulti(filter, GetRelationsForField("EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad"))
				_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad.SuppressClearInGetMulti=False
				_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad = True
			End If
			Return _entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad'. These settings will be taken into account
		''' when the property EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad is requested or GetMultiEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this relation. The default value is 0, which means: allow all items to be returned.</param>
		''' <param name="sortClauses">Collection with sortClauses for this relation.</param>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad.SortClauses=sortClauses
			_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related data in the context of this object and force a fetch, if false it will only fetch if not previously fetched</param>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
			If ((Not _alreadyFetchedEmpresa) Or forceFetch Or _alwaysFetchEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(UsuarioCamposEntidadCajaMasterEntity.Relations.EmpresaEntityUsingIdempresa)
				Dim toReturn As EmpresaEntity = new EmpresaEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(toReturn)
				End If

				Dim successful As Boolean = False
				If performLazyLoading Then
					successful = toReturn.FetchUsingPK(Me.Idempresa)
				End If

				If successful Then
					If Me.ActiveContext IsNot Nothing Then
						toReturn = CType(Me.ActiveContext.Get(toReturn), EmpresaEntity)
					End If
					Me.Empresa = toReturn
				Else
					If Me._empresaReturnsNewIfNotFound Then
						If performLazyLoading OrElse (Not performLazyLoading AndAlso Me._empresa Is Nothing) Then
							Me.Empresa = toReturn
						End If
					Else
						Me.Empresa = Nothing
					End If
				End If
				_alreadyFetchedEmpresa = successful
				If Me.ParticipatesInTransaction AndAlso Not successful Then
					Me.Transaction.Remove(toReturn)
				End If
			End If
			Return _empresa

		End Function

	    ''' <summary>
		''' Connects all members of this entity to their related entity, which is necessary for use of the ActiveContext functionality. 
		''' </summary>
		Protected Overrides Sub AddInternalsToContext()
			_usuarioCamposEntidadCajaMasterEntidad.ActiveContext = MyBase.ActiveContext
			_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad.ActiveContext = MyBase.ActiveContext
			If Not _empresa Is Nothing Then
				_empresa.ActiveContext = MyBase.ActiveContext
			End If
			
		End Sub

		''' <summary>Performs the insert of a new entity into the persistent storage. This method should be called inside a transaction, where needed.</summary>
		''' <returns>true on success, false otherwise</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As UsuarioCamposEntidadCajaMasterDAO = CType(CreateDAOInstance(), UsuarioCamposEntidadCajaMasterDAO)
			Return dao.AddNew(Fields, Transaction)
		End Function

		''' <summary>Update the entity in the persistent storage which is represented by this object.</summary>
		''' <returns>true on success, false otherwise</returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As UsuarioCamposEntidadCajaMasterDAO = CType(CreateDAOInstance(), UsuarioCamposEntidadCajaMasterDAO)
			Return dao.UpdateExisting(Fields, Transaction)
		End Function

		''' <summary>Update the entity in the persistent storage which is represented by this object, limited by the restriction specified.</summary>
		''' <param name="updateRestriction">Validation predicate expression (a filter), which limits the update of the entity if the expression evaluates to false. The entity will be updated regardless
		''' if the expression isn't set (is null).</param>
		''' <returns>true if succeeded, otherwise false</returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As UsuarioCamposEntidadCajaMasterDAO = CType(CreateDAOInstance(), UsuarioCamposEntidadCajaMasterDAO)
			Return dao.UpdateExisting(Fields, Transaction, updateRestriction)
		End Function

		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			Fields = CreateFields()
			IsNew = True
			Validator = validatorToUse
			InitClassMembers()
			OnInitialized()
		End Sub
		
		''' <summary>Creates the entity fields object for this entity instance.</summary>
		''' <returns>IEntityFields object</returns>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioCamposEntidadCajaMasterEntity)
		End Function

		''' <summary>Creates a new Transaction object in which Entity actions can run</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name for the new transaction.</param>
		''' <returns>The new Transaction object.</returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>
		''' Creates a new ITypeDefaultValue object which produces the default values for value types</summary>
		''' <returns>ITypeDefaultValue implementation</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New CysaTo.HelperClasses.TypeDefaultValue()
		End Function

		''' <summary>
		''' Returns a dictionary with the relations belonging to this entity class.</summary>
		''' <returns>Dictionary with the related entities</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = new Dictionary(Of String, Object)()
			toReturn.Add("Empresa", _empresa)
			toReturn.Add("UsuarioCamposEntidadCajaMasterEntidad", _usuarioCamposEntidadCajaMasterEntidad)
			toReturn.Add("EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad", _entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad)
			Return toReturn
		End Function
		
		''' <summary>Initializes this object by fetching data based on the PK values passed to this object. If a prefetch path is used, it will apply this, otherwise
		''' the object will be fetched without additional related data.</summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMaster which data should be fetched into this UsuarioCamposEntidadCajaMaster object</param>
		''' <param name="validator">The Validator responsible for validating the data which is fetched into this UsuarioCamposEntidadCajaMaster. </param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Protected Overridable Sub InitClassFetch(ByVal idusuarioCamposEntidadCajaMaster As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Validator = validator
			InitClassMembers()
			Fields = CreateFields()
			Dim fetchResult As Boolean = Fetch(idusuarioCamposEntidadCajaMaster, prefetchPathToUse, Nothing, Nothing)
			IsNew = Not fetchResult
			OnInitialized()
		End Sub

		''' <summary>InitClassMembers initializes additional objects within the Entity, these can be event handlers initialization, collection objects initialization
		''' etc. This method is automatically called from the (Re)Initialization methods and should never be called by user code. </summary>
		Private Sub InitClassMembers()
			_usuarioCamposEntidadCajaMasterEntidad = New UsuarioCamposEntidadCajaMasterEntidadCollection(New UsuarioCamposEntidadCajaMasterEntidadEntityFactory())
			_usuarioCamposEntidadCajaMasterEntidad.SetContainingEntityInfo(Me, "UsuarioCamposEntidadCajaMaster")
			_alwaysFetchUsuarioCamposEntidadCajaMasterEntidad = False
			_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad = False
			_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad = New EntidadCollection(New EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad = False
			_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad = False
			_empresa = Nothing
			_empresaReturnsNewIfNotFound = True
			_alwaysFetchEmpresa = False
			_alreadyFetchedEmpresa = False
			
			PerformDependencyInjection()

			OnInitClassMembersComplete()
		End Sub

		''' <summary>Sets up the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdusuarioCamposEntidadCajaMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("SecuenciaUsuarioCamposEntidadCajaMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreUsuarioCamposEntidadCajaMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasUsuarioCamposEntidadCajaMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsRequeridoUsuarioCamposEntidadCajaMaster", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsBorradoUsuarioCamposEntidadCajaMaster", fieldHashtable)
		End Sub
		
		''' <summary>Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			Me.PerformDesetupSyncRelatedEntity(_empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", UsuarioCamposEntidadCajaMasterEntity.Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "UsuarioCamposEntidadCajaMaster", resetFKFields, New Integer() { UsuarioCamposEntidadCajaMasterFieldIndex.Idempresa } )
			_empresa = Nothing
		End Sub
	
		''' <summary>setups the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type EmpresaEntity</param>
		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			If Not _empresa Is relatedEntity Then
				DesetupSyncEmpresa(True, True)
				_empresa = CType(relatedEntity, EmpresaEntity)
				Me.PerformSetupSyncRelatedEntity( _empresa, New PropertyChangedEventHandler( AddressOf OnEmpresaPropertyChanged ), "Empresa", UsuarioCamposEntidadCajaMasterEntity.Relations.EmpresaEntityUsingIdempresa, True, _alreadyFetchedEmpresa, New String() { } )
			End If
		End Sub
	
		
		''' <summary>Handles property change notifications which are forwarded to this entity from a related entity of type EmpresaEntity which is targeted by a parameter in the sync logic</summary>
		Private Sub OnEmpresaPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
			Select Case e.PropertyName 

				Case Else 
					' do nothing 
			End Select		
		End Sub
		
		''' <summary>Fetches the data from persistent storage using the primary key field values in the entity fields.</summary>
		''' <param name="idusuarioCamposEntidadCajaMaster">PK value for UsuarioCamposEntidadCajaMaster which data should be fetched into this UsuarioCamposEntidadCajaMaster object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context to use for the fetch, which impacts entity retrieval</param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		Private Function Fetch(ByVal idusuarioCamposEntidadCajaMaster As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				CType(Fields(0), IEntityFieldCore).ForcedCurrentValueWrite(idusuarioCamposEntidadCajaMaster)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				Return (Me.Fields.State = EntityState.Fetched)
			Finally
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Creates a new instance of the DAO class for this entity</summary>
		''' <returns>The DAO instance for this entity</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioCamposEntidadCajaMasterDAO()
		End Function

	    ''' <summary>
	    ''' Creates a new instance of the factory related to this entity
	    ''' </summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New UsuarioCamposEntidadCajaMasterEntityFactory() 
		End Function


#Region "Class Property Declarations"
		''' <summary>Gets the singleton instance of the UsuarioCamposEntidadCajaMasterRelations relations object.</summary>
		Public Shared ReadOnly Property Relations() As UsuarioCamposEntidadCajaMasterRelations
			Get	
				Return New UsuarioCamposEntidadCajaMasterRelations()
			End Get
		End Property

		''' <summary>The custom properties for this entity type (hashtable of [string][string]).</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property
		
		''' <summary>Returns a new IPrefetchPathElement object which contains in it the information to prefetch the related entities of type 'UsuarioCamposEntidadCajaMasterEntidad' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEntidadCajaMasterEntidad() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New UsuarioCamposEntidadCajaMasterEntidadCollection(),
					GetRelationsForField("UsuarioCamposEntidadCajaMasterEntidad")(0), CysaTo.EntityType.UsuarioCamposEntidadCajaMasterEntity, CysaTo.EntityType.UsuarioCamposEntidadCajaMasterEntidadEntity, 0,Nothing,Nothing, Nothing,
					"UsuarioCamposEntidadCajaMasterEntidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement object which contains in it the information to prefetch the related entities of type 'EntidadCollection' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad() As IPrefetchPathElement
			Get
				Dim relationWithAlias As IEntityRelation = UsuarioCamposEntidadCajaMasterEntity.Relations.UsuarioCamposEntidadCajaMasterEntidadEntityUsingIdusuarioCamposEntidadCajaMaster
				relationWithAlias.SetAliases(String.Empty, "UsuarioCamposEntidadCajaMasterEntidad_")
				Return New PrefetchPathElement(New EntidadCollection(), _
					relationWithAlias, CysaTo.EntityType.UsuarioCamposEntidadCajaMasterEntity, CysaTo.EntityType.EntidadEntity, 0,Nothing,Nothing, GetRelationsForField("EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad"),
					"EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement object which contains in it the information to prefetch the related entities of type 'Empresa' for this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New EmpresaCollection(),
					GetRelationsForField("Empresa")(0), CysaTo.EntityType.UsuarioCamposEntidadCajaMasterEntity, CysaTo.EntityType.EmpresaEntity, 0,Nothing,Nothing, Nothing,
					"Empresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns the full name for this entity, which is important for the DAO to find back persistence info for this entity.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "UsuarioCamposEntidadCajaMasterEntity"
			End Get
		End Property
		
		''' <summary>The custom properties for the type of this entity instance (hashtable of [string][string])</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return CustomProperties
			End Get
		End Property
		
		''' <summary>The FieldsCustomProperties of this entity type (hashtable of [string][hashtable of [string][string]]).</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get 
				Return _fieldsCustomProperties
			End Get
		End Property
		
		''' <summary>The FieldsCustomProperties for this entity's fields. (hashtable of [string][hashtable of [string][string]] (hashtable of fieldname, hashtable of [propertyname][propertyvalue]))</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>Gets or sets the IdusuarioCamposEntidadCajaMaster field.</summary>
		Public Overridable Property IdusuarioCamposEntidadCajaMaster As Integer
			Get
				Return CType(GetValue(UsuarioCamposEntidadCajaMasterFieldIndex.IdusuarioCamposEntidadCajaMaster, True), Integer)
			End Get
			Set
				SetValue(UsuarioCamposEntidadCajaMasterFieldIndex.IdusuarioCamposEntidadCajaMaster, value, True)
			End Set
		End Property

		''' <summary>Gets or sets the Idempresa field.</summary>
		Public Overridable Property Idempresa As Integer
			Get
				Return CType(GetValue(UsuarioCamposEntidadCajaMasterFieldIndex.Idempresa, True), Integer)
			End Get
			Set
				SetValue(UsuarioCamposEntidadCajaMasterFieldIndex.Idempresa, value, True)
			End Set
		End Property

		''' <summary>Gets or sets the SecuenciaUsuarioCamposEntidadCajaMaster field.</summary>
		Public Overridable Property SecuenciaUsuarioCamposEntidadCajaMaster As Integer
			Get
				Return CType(GetValue(UsuarioCamposEntidadCajaMasterFieldIndex.SecuenciaUsuarioCamposEntidadCajaMaster, True), Integer)
			End Get
			Set
				SetValue(UsuarioCamposEntidadCajaMasterFieldIndex.SecuenciaUsuarioCamposEntidadCajaMaster, value, True)
			End Set
		End Property

		''' <summary>Gets or sets the NombreUsuarioCamposEntidadCajaMaster field.</summary>
		Public Overridable Property NombreUsuarioCamposEntidadCajaMaster As String
			Get
				Return CType(GetValue(UsuarioCamposEntidadCajaMasterFieldIndex.NombreUsuarioCamposEntidadCajaMaster, True), String)
			End Get
			Set
				SetValue(UsuarioCamposEntidadCajaMasterFieldIndex.NombreUsuarioCamposEntidadCajaMaster, value, True)
			End Set
		End Property

		''' <summary>Gets or sets the NotasUsuarioCamposEntidadCajaMaster field.</summary>
		Public Overridable Property NotasUsuarioCamposEntidadCajaMaster As String
			Get
				Return CType(GetValue(UsuarioCamposEntidadCajaMasterFieldIndex.NotasUsuarioCamposEntidadCajaMaster, True), String)
			End Get
			Set
				SetValue(UsuarioCamposEntidadCajaMasterFieldIndex.NotasUsuarioCamposEntidadCajaMaster, value, True)
			End Set
		End Property

		''' <summary>Gets or sets the EsRequeridoUsuarioCamposEntidadCajaMaster field.</summary>
		Public Overridable Property EsRequeridoUsuarioCamposEntidadCajaMaster As Boolean
			Get
				Return CType(GetValue(UsuarioCamposEntidadCajaMasterFieldIndex.EsRequeridoUsuarioCamposEntidadCajaMaster, True), Boolean)
			End Get
			Set
				SetValue(UsuarioCamposEntidadCajaMasterFieldIndex.EsRequeridoUsuarioCamposEntidadCajaMaster, value, True)
			End Set
		End Property

		''' <summary>Gets or sets the EsBorradoUsuarioCamposEntidadCajaMaster field.</summary>
		Public Overridable Property EsBorradoUsuarioCamposEntidadCajaMaster As Boolean
			Get
				Return CType(GetValue(UsuarioCamposEntidadCajaMasterFieldIndex.EsBorradoUsuarioCamposEntidadCajaMaster, True), Boolean)
			End Get
			Set
				SetValue(UsuarioCamposEntidadCajaMasterFieldIndex.EsBorradoUsuarioCamposEntidadCajaMaster, value, True)
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'UsuarioCamposEntidadCajaMasterEntidadEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property UsuarioCamposEntidadCajaMasterEntidad As UsuarioCamposEntidadCajaMasterEntidadCollection
			Get
				Return GetMultiUsuarioCamposEntidadCajaMasterEntidad(false)
			End Get
		End Property
		
		''' <summary>Gets / sets a flag which indicates if the related entities collection property of type UsuarioCamposEntidadCajaMasterEntidadEntity which points 
		''' to a collection with related entities of type 'UsuarioCamposEntidadCajaMasterEntidad' will always be fetched when this entity is fetched, independently
		''' if the property was accessed or not. If set to false, the collection property will only query for data if it was empty and the property is accessed. If set to true, the
		''' collection property will always query for data.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposEntidadCajaMasterEntidad() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposEntidadCajaMasterEntidad
			End Get
			Set
				_alwaysFetchUsuarioCamposEntidadCajaMasterEntidad = Value
			End Set
		End Property

		''' <summary>Gets / sets a flag which indicates if the related entities collection property of type UsuarioCamposEntidadCajaMasterEntidadEntity which points to a 
		''' collection with related entities of type 'UsuarioCamposEntidadCajaMasterEntidad' is already fetched. If the collection isn't fetched, the property which accesses the collection
		''' will perform a lazy load query.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposEntidadCajaMasterEntidad() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad
			End Get
			Set
				If _alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad AndAlso  _
						Not value AndAlso (Not  _usuarioCamposEntidadCajaMasterEntidad Is Nothing) Then
					_usuarioCamposEntidadCajaMasterEntidad.Clear()
				End If
				_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad = Value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad As EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad(false)
			End Get
		End Property
		
		''' <summary>Gets / sets a flag which indicates if the related entities collection property of type EntidadEntity which 
		''' points to a collection with related entities of type 'EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad' will always be fetched when this
		''' entity is fetched, independently if the property was accessed or not.
		''' If set to false, the collection property will only query for data if it was empty and the property is accessed. If set to true, the
		''' collection property will always query for data. </summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad = value
			End Set
		End Property
		
		''' <summary>Gets / sets a flag which indicates if the related entities collection property of type EntidadEntity which 
		''' points to a collection with related entities of type 'EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad' is already fetched. If the collection is not fetched,
		''' the property which accesses the collection will perform a lazy load query.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad AndAlso Not value AndAlso (Not _entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad Is Nothing) Then
					_entidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad = value
			End Set
		End Property


		''' <summary>Gets or sets the related entity of type 'EmpresaEntity'. If no related entity is set for this property, Nothing is returned.<br/><br/></summary>
		<Browsable(False)> _
		Public Overridable Property Empresa As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set
				If Me.IsDeserializing Then
					SetupSyncEmpresa(Value)
				Else
					If Value Is Nothing Then
						If Not Me._empresa Is Nothing Then
							Me._empresa.UnsetRelatedEntity(Me, "UsuarioCamposEntidadCajaMaster")
						End If
					Else
						If Not Me._empresa Is Value Then
							CType(Value, IEntity).SetRelatedEntity(Me, "UsuarioCamposEntidadCajaMaster")
						End If	
					End If						
				End If
			End Set
		End Property

		''' <summary>Gets / sets a flag which indicates if the related entity property of type EmpresaEntity will always be fetched when this
		''' entity is fetched, independently if the property was accessed or not.
		''' If set to false, the related entity property will only query for data if it's not set and it's accessed. If set to true, the
		''' related entity property will always query for data. The default value is false. </summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return _alwaysFetchEmpresa
			End Get
			Set
				_alwaysFetchEmpresa = Value
			End Set
		End Property

		''' <summary>Gets / sets a flag which indicates if the related entity property of type EmpresaEntity is already fetched. If the related entity is not fetched,
		''' the property which accesses the related entity will perform a lazy load query.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return _alreadyFetchedEmpresa
			End Get
			Set
				If _alreadyFetchedEmpresa AndAlso Not value Then
					Me.DesetupSyncEmpresa(True, False)
				End If
				Me._alreadyFetchedEmpresa = value
			End Set
		End Property

		''' <summary>Gets / sets a value indicating whether the related entity property of type 'EmpresaEntity' is set to a new instance when no related entity
		''' is found in the database. The default value of this property is true.</summary>
		''' <seealso cref="AlwaysFetchEmpresa"></seealso>
		''' <seealso cref="AlreadyFetchedEmpresa"></seealso>
		<Browsable(False)> _
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return _empresaReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_empresaReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Returns the type of hierarchy this Entity instance is a part of</summary>
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>
		''' Returns true if the Entity is a subtype in an hierarchy. 
		''' </summary>
		<XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
            End Get
        End Property

		''' <summary>Returns the UsuarioCamposEntidadCajaMasterEntity type value of the EntityType enum.</summary>
        <Browsable(False), XmlIgnore()> _
        Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
            Get
	            Return CType(CysaTo.EntityType.UsuarioCamposEntidadCajaMasterEntity, Integer)
            End Get
        End Property
#End Region

		''' <summary>
		''' Names of the related members of this entity.
		''' </summary>
		Public NotInheritable Class MemberNames
			Public Shared ReadOnly Empresa As String = "Empresa"
			Public Shared ReadOnly UsuarioCamposEntidadCajaMasterEntidad As String = "UsuarioCamposEntidadCajaMasterEntidad"
			Public Shared ReadOnly EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad As String = "EntidadCollectionViaUsuarioCamposEntidadCajaMasterEntidad"

			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
