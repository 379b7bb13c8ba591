Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'PlanFrecuenciaTipo'.</summary>
	<Serializable()>
	Public Class PlanFrecuenciaTipoEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		Private WithEvents _plan As PlanCollection
		''' <summary>
		''' AlwaysFetch forces a query on every access. AlreadyFetched records that the collection
		''' holds loaded data.
		''' </summary>
		Private _alwaysFetchPlan, _alreadyFetchedPlan As Boolean
		Private WithEvents _apunteTipoCollectionViaPlan As ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaPlan, _alreadyFetchedApunteTipoCollectionViaPlan As Boolean
		Private WithEvents _clienteCollectionViaPlan As ClienteCollection
		Private _alwaysFetchClienteCollectionViaPlan, _alreadyFetchedClienteCollectionViaPlan As Boolean
		Private WithEvents _empresaCollectionViaPlan As EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaPlan, _alreadyFetchedEmpresaCollectionViaPlan As Boolean
		Private WithEvents _entidadCollectionViaPlan As EntidadCollection
		Private _alwaysFetchEntidadCollectionViaPlan, _alreadyFetchedEntidadCollectionViaPlan As Boolean
		Private WithEvents _proveedorCollectionViaPlan As ProveedorCollection
		Private _alwaysFetchProveedorCollectionViaPlan, _alreadyFetchedProveedorCollectionViaPlan As Boolean

		''' <summary>
		''' Shared by all instances and built once by the static constructor.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance creation of this entity class or derived classes.</summary>
		Shared Sub New()
			' Runs once, before the first instance is built, so the shared dictionaries exist for
			' every instance.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>CTor</summary>
		Public Sub New()
			' A new, empty entity with no validator; nothing is read from the database.
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idplanFrecuenciaTipo">PK value for PlanFrecuenciaTipo which data should be fetched into this PlanFrecuenciaTipo object</param>
		Public Sub New(ByVal idplanFrecuenciaTipo As System.Int32)
			' Fetches at once. If no row exists, the instance is left new rather than failing.
			Me.InitClassFetch(idplanFrecuenciaTipo, Nothing, Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idplanFrecuenciaTipo">PK value for PlanFrecuenciaTipo which data should be fetched into this PlanFrecuenciaTipo object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal idplanFrecuenciaTipo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idplanFrecuenciaTipo, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idplanFrecuenciaTipo">PK value for PlanFrecuenciaTipo which data should be fetched into this PlanFrecuenciaTipo object</param>
		''' <param name="validator">The custom validator object for this PlanFrecuenciaTipoEntity</param>
		Public Sub New(ByVal idplanFrecuenciaTipo As System.Int32, ByVal validator As IValidator)
			Me.InitClassFetch(idplanFrecuenciaTipo, validator, Nothing)
		End Sub

		''' <summary>CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)

			' ----------------- Fetch any collection marked for ObjectInformation persistence ----------------- 
			Me._plan = DirectCast(info.GetValue("_plan", GetType(PlanCollection)), PlanCollection)
			Me._alwaysFetchPlan = info.GetBoolean("_alwaysFetchPlan")
			Me._alreadyFetchedPlan = info.GetBoolean("_alreadyFetchedPlan")

			Me._apunteTipoCollectionViaPlan = DirectCast(info.GetValue("_apunteTipoCollectionViaPlan", GetType(ApunteTipoCollection)), ApunteTipoCollection)
			Me._alwaysFetchApunteTipoCollectionViaPlan = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaPlan")
			Me._alreadyFetchedApunteTipoCollectionViaPlan = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaPlan")

			Me._clienteCollectionViaPlan = DirectCast(info.GetValue("_clienteCollectionViaPlan", GetType(ClienteCollection)), ClienteCollection)
			Me._alwaysFetchClienteCollectionViaPlan = info.GetBoolean("_alwaysFetchClienteCollectionViaPlan")
			Me._alreadyFetchedClienteCollectionViaPlan = info.GetBoolean("_alreadyFetchedClienteCollectionViaPlan")

			Me._empresaCollectionViaPlan = DirectCast(info.GetValue("_empresaCollectionViaPlan", GetType(EmpresaCollection)), EmpresaCollection)
			Me._alwaysFetchEmpresaCollectionViaPlan = info.GetBoolean("_alwaysFetchEmpresaCollectionViaPlan")
			Me._alreadyFetchedEmpresaCollectionViaPlan = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaPlan")

			Me._entidadCollectionViaPlan = DirectCast(info.GetValue("_entidadCollectionViaPlan", GetType(EntidadCollection)), EntidadCollection)
			Me._alwaysFetchEntidadCollectionViaPlan = info.GetBoolean("_alwaysFetchEntidadCollectionViaPlan")
			Me._alreadyFetchedEntidadCollectionViaPlan = info.GetBoolean("_alreadyFetchedEntidadCollectionViaPlan")

			Me._proveedorCollectionViaPlan = DirectCast(info.GetValue("_proveedorCollectionViaPlan", GetType(ProveedorCollection)), ProveedorCollection)
			Me._alwaysFetchProveedorCollectionViaPlan = info.GetBoolean("_alwaysFetchProveedorCollectionViaPlan")
			Me._alreadyFetchedProveedorCollectionViaPlan = info.GetBoolean("_alreadyFetchedProveedorCollectionViaPlan")

			' Runs last, after every collection and flag has been restored.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary>Performs the desync setup when a FK field is changed. Meant for internal use only.</summary>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim fieldIndexEnum As PlanFrecuenciaTipoFieldIndex = CType(fieldIndex, PlanFrecuenciaTipoFieldIndex)

			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Sets the already fetched flags of the related collections after the entity has been read from XML.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After reading XML, a nonempty collection counts as already loaded and is not queried
			' again. An empty one counts as not loaded, so the first property access queries the
			' database.
			Me._alreadyFetchedPlan = (Me._plan.Count > 0)

			Me._alreadyFetchedApunteTipoCollectionViaPlan = (Me._apunteTipoCollectionViaPlan.Count > 0)
			Me._alreadyFetchedClienteCollectionViaPlan = (Me._clienteCollectionViaPlan.Count > 0)
			Me._alreadyFetchedEmpresaCollectionViaPlan = (Me._empresaCollectionViaPlan.Count > 0)
			Me._alreadyFetchedEntidadCollectionViaPlan = (Me._entidadCollectionViaPlan.Count > 0)
			Me._alreadyFetchedProveedorCollectionViaPlan = (Me._proveedorCollectionViaPlan.Count > 0)
		End Sub

		''' <summary>Gets the relations this entity has for a field of type entity/entitycollection.</summary>
		''' <param name="fieldName">Name of the field of type entity/entitycollection to get the relations for</param>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As System.String) As RelationCollection
			Return PlanFrecuenciaTipoEntity.GetRelationsForField(fieldName)
		End Function

		''' <summary>Gets the relations this entity has for a field of type entity/entitycollection.</summary>
		''' <param name="fieldName">Name of the field of type entity/entitycollection to get the relations for</param>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' An unknown field name falls through the Select and yields an empty collection, not
			' an error.
			Dim toReturn As New RelationCollection()
			Select Case fieldName
				Case "Plan"
					toReturn.Add(Relations.PlanEntityUsingIdplanFrecuenciaTipo)
				Case "ApunteTipoCollectionViaPlan"
					' This is a two-hop join. This entity, aliased "PlanFrecuenciaTipoEntity__",
					' joins Plan aliased "Plan_", and Plan joins the target unaliased. The "Plan_"
					' alias ties the two hops together, and the first alias must match the filter
					' built in the GetMulti...ViaPlan methods. Every ViaPlan case below follows
					' the same pattern.
					toReturn.Add(Relations.PlanEntityUsingIdplanFrecuenciaTipo, "PlanFrecuenciaTipoEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", String.Empty, JoinHint.None)
				Case "ClienteCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdplanFrecuenciaTipo, "PlanFrecuenciaTipoEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", String.Empty, JoinHint.None)
				Case "EmpresaCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdplanFrecuenciaTipo, "PlanFrecuenciaTipoEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, JoinHint.None)
				Case "EntidadCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdplanFrecuenciaTipo, "PlanFrecuenciaTipoEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", String.Empty, JoinHint.None)
				Case "ProveedorCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdplanFrecuenciaTipo, "PlanFrecuenciaTipoEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", String.Empty, JoinHint.None)
			End Select
			Return toReturn
		End Function

		#Region "Custom Persistence Info code"
		
		''' <summary>Used for Object Information serialization, getting the persistence information.</summary>
		''' <param name="info">Object Information</param>
		''' <param name="context">Streaming context, used for object tracking</param>
		<EditorBrowsable(EditorBrowsableState.Never)>
		Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			' ----------------- Obtain management information for serialization ----------------- 
			' ----------------- conditionally add any collection marked for ObjectInformation persistence to the persistence info ----------------- 
			Dim collectionToSerialize As IEntityCollection = Nothing
			Dim referenceToSerialize As IEntity = Nothing

			' Skip any collection when this entity is marked for deletion. 
			collectionToSerialize = Nothing
			' An entity marked for deletion is serialized without its related collections: Nothing
			' is written in their place, while both flags are still written.
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._plan
			End If
			info.AddValue("_plan", collectionToSerialize)
			info.AddValue("_alwaysFetchPlan", Me._alwaysFetchPlan)
			info.AddValue("_alreadyFetchedPlan", Me._alreadyFetchedPlan)

			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._apunteTipoCollectionViaPlan
			End If
			info.AddValue("_apunteTipoCollectionViaPlan", collectionToSerialize)
			info.AddValue("_alwaysFetchApunteTipoCollectionViaPlan", Me._alwaysFetchApunteTipoCollectionViaPlan)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaPlan", Me._alreadyFetchedApunteTipoCollectionViaPlan)

			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._clienteCollectionViaPlan
			End If
			info.AddValue("_clienteCollectionViaPlan", collectionToSerialize)
			info.AddValue("_alwaysFetchClienteCollectionViaPlan", Me._alwaysFetchClienteCollectionViaPlan)
			info.AddValue("_alreadyFetchedClienteCollectionViaPlan", Me._alreadyFetchedClienteCollectionViaPlan)

			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._empresaCollectionViaPlan
			End If
			info.AddValue("_empresaCollectionViaPlan", collectionToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaPlan", Me._alwaysFetchEmpresaCollectionViaPlan)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaPlan", Me._alreadyFetchedEmpresaCollectionViaPlan)

			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._entidadCollectionViaPlan
			End If
			info.AddValue("_entidadCollectionViaPlan", collectionToSerialize)
			info.AddValue("_alwaysFetchEntidadCollectionViaPlan", Me._alwaysFetchEntidadCollectionViaPlan)
			info.AddValue("_alreadyFetchedEntidadCollectionViaPlan", Me._alreadyFetchedEntidadCollectionViaPlan)

			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._proveedorCollectionViaPlan
			End If
			info.AddValue("_proveedorCollectionViaPlan", collectionToSerialize)
			info.AddValue("_alwaysFetchProveedorCollectionViaPlan", Me._alwaysFetchProveedorCollectionViaPlan)
			info.AddValue("_alreadyFetchedProveedorCollectionViaPlan", Me._alreadyFetchedProveedorCollectionViaPlan)

			MyBase.GetObjectData(info, context)
		End Sub
	
		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.
		''' This method is used during deserialization, to recreate relations. It isn't meant to be used directly.</summary>
		''' <param name="propertyName">Name of the property which is a navigator property to set the entity of to. If it's a collection, the entity will be added to that collection</param>
		''' <param name="entity">Entity to add to the navigator property specified as navigator property</param>
		<EditorBrowsable(EditorBrowsableState.Never)>
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As System.String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Plan"
					' The flag is set before Me.Plan is read, so the property getter returns the
					' collection without a lazy fetch. A Nothing entity still marks the relation
					' as loaded, which means loaded and empty.
					Me._alreadyFetchedPlan = True
					If entity IsNot Nothing Then
						Me.Plan.Add(DirectCast(entity, PlanEntity))
					End If
				Case "ApunteTipoCollectionViaPlan"
					Me._alreadyFetchedApunteTipoCollectionViaPlan = True
					If entity IsNot Nothing Then
						Me.ApunteTipoCollectionViaPlan.Add(DirectCast(entity, ApunteTipoEntity))
					End If
				Case "ClienteCollectionViaPlan"
					Me._alreadyFetchedClienteCollectionViaPlan = True
					If entity IsNot Nothing Then
						Me.ClienteCollectionViaPlan.Add(DirectCast(entity, ClienteEntity))
					End If
				Case "EmpresaCollectionViaPlan"
					Me._alreadyFetchedEmpresaCollectionViaPlan = True
					If entity IsNot Nothing Then
						Me.EmpresaCollectionViaPlan.Add(DirectCast(entity, EmpresaEntity))
					End If
				Case "EntidadCollectionViaPlan"
					Me._alreadyFetchedEntidadCollectionViaPlan = True
					If entity IsNot Nothing Then
						Me.EntidadCollectionViaPlan.Add(DirectCast(entity, EntidadEntity))
					End If
				Case "ProveedorCollectionViaPlan"
					Me._alreadyFetchedProveedorCollectionViaPlan = True
					If entity IsNot Nothing Then
						Me.ProveedorCollectionViaPlan.Add(DirectCast(entity, ProveedorEntity))
					End If
			End Select
		End Sub

		''' <summary>Sets the member variable specified by fieldName to the value of the related entity specified. It won't set the reverse relation, as this method is meant to be
		''' used for deserialization of an object graph.</summary>
		''' <param name="relatedEntity">Entity to set as an related entity</param>
		''' <param name="fieldName">Name of the field which is mapped onto the member variable holding the related entity.</param>
		<EditorBrowsable(EditorBrowsableState.Never)>
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As System.String)
			Select Case fieldName
				Case "Plan"
					' Only the 1:n Plan relation can be set this way. The m:n collections are
					' reached through Plan, and any other name is ignored.
					Me._plan.Add(DirectCast(relatedEntity, PlanEntity))
			End Select
		End Sub

		''' <summary>Unsets the related entity of the member variable specified by fieldName from this entity.</summary>
		''' <param name="relatedEntity">Entity to unset as an related entity</param>
		''' <param name="fieldName">Name of the field which is mapped onto the member variable holding the related entity.</param>
		''' <param name="signalRelatedEntityManyToOne">If set to true it will notify the manytoone side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)>
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As System.String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Plan"
					' As in SetRelatedEntity, only Plan takes part. Removal goes through the base
					' class so that the plan's side can be signalled when
					' signalRelatedEntityManyToOne is True.
					MyBase.PerformRelatedEntityRemoval(Me._plan, relatedEntity, signalRelatedEntityManyToOne)
			End Select
		End Sub

		''' <summary>Gets a list of all entities of member variables pointing to depending entities. No recursion is applied to these entities.</summary>
		''' <returns>List with all depending releated entities</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' This entity holds no single-entity references, so the list is always empty.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a list of all entities of member variables pointing to dependent entities. No recursion is applied to these entities.</summary>
		''' <returns>List with all depending releated entities</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' Always empty, for the same reason.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Obtains the collection of all member variables containing entity collections. Is also used for deserialization of this entity.</summary>
		''' <returns>List with collections.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As New List(Of IEntityCollection)()
			' Only _plan is listed; the ViaPlan collections are not member collections of this
			' entity.
			toReturn.Add(Me._plan)
			Return toReturn
		End Function
	
		#End Region

		#Region "Custom Code"

		''' <summary>Retrieves the entity using a where clause on the PK</summary>
		Public Function FetchUsingPK(ByVal idplanFrecuenciaTipo As System.Int32) As Boolean
			Return FetchUsingPK(idplanFrecuenciaTipo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves the entity using a where clause on the PK</summary>
		Public Function FetchUsingPK(ByVal idplanFrecuenciaTipo As System.Int32, prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idplanFrecuenciaTipo, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Retrieves the entity using a where clause on the PK</summary>
		Public Function FetchUsingPK(ByVal idplanFrecuenciaTipo As System.Int32, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			Return Fetch(idplanFrecuenciaTipo, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Retrieves the entity using a where clause on the PK</summary>
		Public Function FetchUsingPK(ByVal idplanFrecuenciaTipo As System.Int32, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idplanFrecuenciaTipo, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches this entity from the persistent storage</summary>
		Public Overrides Function Refetch() As Boolean
			' Uses the current id, so if IdplanFrecuenciaTipo was changed in memory, the row with
			' the new id is loaded.
			Return Fetch(Me.IdplanFrecuenciaTipo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Tests whether the value of the field specified by fieldIndex is null</summary>
		''' <param name="fieldIndex">Index of the field to test for null value. </param>
		''' <returns>true if the value of the field is null, false otherwise.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As PlanFrecuenciaTipoFieldIndex) As Boolean
			' Reads the field's stored null flag. TestCurrentFieldValueForNull checks the
			' in-memory value instead, which may differ after an unsaved change.
			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Tests whether the current value of the field specified by fieldIndex is null</summary>
		''' <param name="fieldIndex">Index of the field to test for null current value. </param>
		''' <returns>true if the current value of the field is null, false otherwise.</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As PlanFrecuenciaTipoFieldIndex) As Boolean
			Return Me.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets all relations of this entitytype as a list of IEntityRelation objects</summary>
		''' <returns>a list of IEntityRelation objects</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New PlanFrecuenciaTipoRelations().GetAllRelations()
		End Function

		#End Region

		''' <summary> Retrieves the related entities of type 'PlanEntity'</summary>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean) As PlanCollection
			' Passing the collection's own factory keeps whatever factory an earlier call
			' installed.
			Return GetMultiPlan(forceFetch, _plan.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves the related entities of type 'PlanEntity'</summary>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As PlanCollection
			Return GetMultiPlan(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves the related entities of type 'PlanEntity'</summary>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As PlanCollection
			Return GetMultiPlan(forceFetch, _plan.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves the related entities of type 'PlanEntity'</summary>
		Public Overridable Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As PlanCollection
			' Loads only when the collection was never loaded, when the caller forces it, or when
			' AlwaysFetchPlan is set. While the entity is being serialized, deserialized or shown
			' in a designer, the cached collection is returned as is, so reading the property
			' during those phases never queries the database.
			If ((Not _alreadyFetchedPlan) Or forceFetch Or _alwaysFetchPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The collection is enrolled in the entity's transaction so that its query runs
				' inside that same transaction.
				If Me.ParticipatesInTransaction AndAlso Not _plan.ParticipatesInTransaction Then
					Me.Transaction.Add(_plan)
				End If
				' Without forceFetch, the loaded rows are merged into what the collection already
				' holds. With forceFetch, the collection is cleared first, so only the rows of
				' this query remain.
				_plan.SuppressClearInGetMulti = Not forceFetch
				' Nothing keeps the factory already on the collection. A non-Nothing factory
				' replaces it for this fetch and for every later fetch.
				If entityFactoryToUse IsNot Nothing Then
					_plan.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me fills the frequency-type argument, so only plans whose foreign key equals
				' this entity's id are loaded. The other Nothing arguments leave the remaining
				' relations unfiltered, and Filter, when given, narrows the result further.
				_plan.GetMultiManyToOne(Nothing, Nothing, Nothing, Nothing, Me, Nothing, Filter)
				' Reset right after the fetch so that a later direct GetMulti on the same
				' collection clears it as usual.
				_plan.SuppressClearInGetMulti = False
				_alreadyFetchedPlan = True
			End If
			Return _plan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Plan'. These settings will be taken into account
		''' when the property Plan is requested or GetMultiPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' These settings stay on the collection and apply to every later fetch, including lazy
			' loads through the Plan property.
			_plan.SortClauses = sortClauses
			_plan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		' __LLBLGENPRO_USER_CODE_REGION_START additional_methods
		' __LLBLGENPRO_USER_CODE_REGION_END

		''' <summary> Retrieves the related entities of type 'ApunteTipoEntity' via Plan</summary>
		Public Function GetMultiApunteTipoCollectionViaPlan(ByVal forceFetch As Boolean) As ApunteTipoCollection
			' The ViaPlan fetches take no caller filter; the only filter is this entity's id.
			Return GetMultiApunteTipoCollectionViaPlan(forceFetch, _apunteTipoCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'ApunteTipoEntity' via Plan</summary>
		Public Overridable Function GetMultiApunteTipoCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ApunteTipoCollection
			' Follows the same loading rules as GetMultiPlan, but reaches the target table through
			' a join over Plan rather than through a foreign key on the target.
			If ((Not _alreadyFetchedApunteTipoCollectionViaPlan) Or forceFetch Or _alwaysFetchApunteTipoCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_apunteTipoCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias must match the one GetRelationsForField gives this entity in the join;
				' with any other alias the predicate would name a table that is not in the query.
				' Example: for id 7 this loads every apunte type used by a plan whose frequency
				' type is 7.
				filter.Add(New FieldCompareValuePredicate(PlanFrecuenciaTipoFields.IdplanFrecuenciaTipo, ComparisonOperator.Equal, IdplanFrecuenciaTipo, "PlanFrecuenciaTipoEntity__"))
				_apunteTipoCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_apunteTipoCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' Both relations from GetRelationsForField are joined, so the filter on this
				' entity's id reaches the target table through Plan.
				_apunteTipoCollectionViaPlan.GetMulti(filter, GetRelationsForField("ApunteTipoCollectionViaPlan"))
				_apunteTipoCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedApunteTipoCollectionViaPlan = True
			End If
			Return _apunteTipoCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ApunteTipoCollectionViaPlan'. These settings will be taken into account
		''' when the property ApunteTipoCollectionViaPlan is requested or GetMultiApunteTipoCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			_apunteTipoCollectionViaPlan.SortClauses = sortClauses
			_apunteTipoCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'ClienteEntity' via Plan</summary>
		Public Function GetMultiClienteCollectionViaPlan(ByVal forceFetch As Boolean) As ClienteCollection
			Return GetMultiClienteCollectionViaPlan(forceFetch, _clienteCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'ClienteEntity' via Plan</summary>
		Public Overridable Function GetMultiClienteCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ClienteCollection
			If ((Not _alreadyFetchedClienteCollectionViaPlan) Or forceFetch Or _alwaysFetchClienteCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _clienteCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_clienteCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(PlanFrecuenciaTipoFields.IdplanFrecuenciaTipo, ComparisonOperator.Equal, IdplanFrecuenciaTipo, "PlanFrecuenciaTipoEntity__"))
				_clienteCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_clienteCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				_clienteCollectionViaPlan.GetMulti(filter, GetRelationsForField("ClienteCollectionViaPlan"))
				_clienteCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedClienteCollectionViaPlan = True
			End If
			Return _clienteCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ClienteCollectionViaPlan'. These settings will be taken into account
		''' when the property ClienteCollectionViaPlan is requested or GetMultiClienteCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersClienteCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			_clienteCollectionViaPlan.SortClauses = sortClauses
			_clienteCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'EmpresaEntity' via Plan</summary>
		Public Function GetMultiEmpresaCollectionViaPlan(ByVal forceFetch As Boolean) As EmpresaCollection
			Return GetMultiEmpresaCollectionViaPlan(forceFetch, _empresaCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'EmpresaEntity' via Plan</summary>
		Public Overridable Function GetMultiEmpresaCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EmpresaCollection
			If ((Not _alreadyFetchedEmpresaCollectionViaPlan) Or forceFetch Or _alwaysFetchEmpresaCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_empresaCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(PlanFrecuenciaTipoFields.IdplanFrecuenciaTipo, ComparisonOperator.Equal, IdplanFrecuenciaTipo, "PlanFrecuenciaTipoEntity__"))
				_empresaCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_empresaCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				_empresaCollectionViaPlan.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaPlan"))
				_empresaCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedEmpresaCollectionViaPlan = True
			End If
			Return _empresaCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EmpresaCollectionViaPlan'. These settings will be taken into account
		''' when the property EmpresaCollectionViaPlan is requested or GetMultiEmpresaCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			_empresaCollectionViaPlan.SortClauses = sortClauses
			_empresaCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'EntidadEntity' via Plan</summary>
		Public Function GetMultiEntidadCollectionViaPlan(ByVal forceFetch As Boolean) As EntidadCollection
			Return GetMultiEntidadCollectionViaPlan(forceFetch, _entidadCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'EntidadEntity' via Plan</summary>
		Public Overridable Function GetMultiEntidadCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EntidadCollection
			If ((Not _alreadyFetchedEntidadCollectionViaPlan) Or forceFetch Or _alwaysFetchEntidadCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_entidadCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(PlanFrecuenciaTipoFields.IdplanFrecuenciaTipo, ComparisonOperator.Equal, IdplanFrecuenciaTipo, "PlanFrecuenciaTipoEntity__"))
				_entidadCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_entidadCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				_entidadCollectionViaPlan.GetMulti(filter, GetRelationsForField("EntidadCollectionViaPlan"))
				_entidadCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedEntidadCollectionViaPlan = True
			End If
			Return _entidadCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaPlan'. These settings will be taken into account
		''' when the property EntidadCollectionViaPlan is requested or GetMultiEntidadCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			_entidadCollectionViaPlan.SortClauses = sortClauses
			_entidadCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves the related entities of type 'ProveedorEntity' via Plan</summary>
		Public Function GetMultiProveedorCollectionViaPlan(ByVal forceFetch As Boolean) As ProveedorCollection
			Return GetMultiProveedorCollectionViaPlan(forceFetch, _proveedorCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves the related entities of type 'ProveedorEntity' via Plan</summary>
		Public Overridable Function GetMultiProveedorCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ProveedorCollection
			If ((Not _alreadyFetchedProveedorCollectionViaPlan) Or forceFetch Or _alwaysFetchProveedorCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _proveedorCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_proveedorCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(PlanFrecuenciaTipoFields.IdplanFrecuenciaTipo, ComparisonOperator.Equal, IdplanFrecuenciaTipo, "PlanFrecuenciaTipoEntity__"))
				_proveedorCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_proveedorCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				_proveedorCollectionViaPlan.GetMulti(filter, GetRelationsForField("ProveedorCollectionViaPlan"))
				_proveedorCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedProveedorCollectionViaPlan = True
			End If
			Return _proveedorCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ProveedorCollectionViaPlan'. These settings will be taken into account
		''' when the property ProveedorCollectionViaPlan is requested or GetMultiProveedorCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersProveedorCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			_proveedorCollectionViaPlan.SortClauses = sortClauses
			_proveedorCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' All six collections get the entity's context, so entities fetched through them share
			' that context with this entity.
			_plan.ActiveContext = Me.ActiveContext
			_apunteTipoCollectionViaPlan.ActiveContext = Me.ActiveContext
			_clienteCollectionViaPlan.ActiveContext = Me.ActiveContext
			_empresaCollectionViaPlan.ActiveContext = Me.ActiveContext
			_entidadCollectionViaPlan.ActiveContext = Me.ActiveContext
			_proveedorCollectionViaPlan.ActiveContext = Me.ActiveContext
		End Sub

		''' <summary>Saves the CommonEntityBase to the persistent storage. Uses database as persistent storage. Creates a new CommonDaoBase object of the
		''' type needed for this CommonEntityBase object. Then uses this DAO object to persist the entity</summary>
		Protected Overrides Function InsertEntity() As Boolean
			' DirectCast throws InvalidCastException if CreateDAOInstance returns another DAO
			' type. CreateDAOInstance below returns the PlanFrecuenciaTipo DAO.
			Dim dao As PlanFrecuenciaTipoDAO = DirectCast(CreateDAOInstance(), PlanFrecuenciaTipoDAO)
			' Passing Me.Transaction makes the insert part of the entity's transaction when it has
			' one.
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		''' <summary>Updates the CommonEntityBase to the persistent storage. Uses database as persistent storage. Creates a new CommonDaoBase object of  
		''' the type needed for this CommonEntityBase object and then uses this DAO object to persist the entity</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As PlanFrecuenciaTipoDAO = DirectCast(CreateDAOInstance(), PlanFrecuenciaTipoDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		''' <summary>Updates the CommonEntityBase to the persistent storage. Uses database as persistent storage. Creates a new CommonDaoBase object of  
		''' the type needed for this CommonEntityBase object and then uses this DAO object to persist the entity</summary>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As PlanFrecuenciaTipoDAO = DirectCast(CreateDAOInstance(), PlanFrecuenciaTipoDAO)
			' The extra predicate limits which row the UPDATE may touch; when it does not match,
			' nothing is changed.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function
		
		''' <summary>initializes this instance with the field & validator container objects needed.</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			Me.OnInitializing()
			Me.Fields = CreateFields()
			' Marked new so that the first save inserts.
			Me.IsNew = True
			Me.Validator = validatorToUse
			InitClassMembers()
			
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.OnInitialized()
		End Sub

		''' <summary>Creates entity fields object for this entity. Used in constructor to setup this entity in a polymorphic scenario.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.PlanFrecuenciaTipoEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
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
			toReturn.Add("Plan", _plan)
			toReturn.Add("ApunteTipoCollectionViaPlan", _apunteTipoCollectionViaPlan)
			toReturn.Add("ClienteCollectionViaPlan", _clienteCollectionViaPlan)
			toReturn.Add("EmpresaCollectionViaPlan", _empresaCollectionViaPlan)
			toReturn.Add("EntidadCollectionViaPlan", _entidadCollectionViaPlan)
			toReturn.Add("ProveedorCollectionViaPlan", _proveedorCollectionViaPlan)
			Return toReturn
		End Function

		''' <summary>initializes a PlanFrecuenciaTipoEntity object and tries to fetch  with idplanFrecuenciaTipo idplanFrecuenciaTipo into this object </summary>
		''' <param name="idplanFrecuenciaTipo">PK Value of PlanFrecuenciaTipo which data should be fetched in this object</param>
		''' <param name="validator">Validator object for this entity</param>
		Protected Overridable Sub InitClassFetch(ByVal idplanFrecuenciaTipo As System.Int32, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			Me.OnInitializing()
			Me.Validator = validator
			' The members are created before Fetch because a prefetch path can fill the related
			' collections during the fetch. InitClassEmpty can create the fields first because it
			' fetches nothing.
			InitClassMembers()
			Me.Fields = CreateFields()
			Dim fetchResult As Boolean = Fetch(idplanFrecuenciaTipo, prefetchPathToUse, Nothing, Nothing)
			' When no row has the id, the entity stays new, so saving it later inserts a row
			' instead of updating one.
			Me.IsNew = Not(fetchResult)
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' __LLBLGENPRO_USER_CODE_REGION_START member_init
			' __LLBLGENPRO_USER_CODE_REGION_END
			
			_plan = New PlanCollection(DirectCast((New PlanEntityFactory()), IEntityFactory))
			' Only _plan is bound to this entity as its owner; the ViaPlan collections below get
			' no owner.
			_plan.SetContainingEntityInfo(Me, "PlanFrecuenciaTipo")
			_alwaysFetchPlan = False
			_alreadyFetchedPlan = False

			' The m:n collections start empty and unloaded. They are filled only through their
			' GetMulti methods or through deserialization.
			_apunteTipoCollectionViaPlan = New ApunteTipoCollection(DirectCast((New ApunteTipoEntityFactory()), IEntityFactory))
			_alwaysFetchApunteTipoCollectionViaPlan = False
			_alreadyFetchedApunteTipoCollectionViaPlan = False
			_clienteCollectionViaPlan = New ClienteCollection(DirectCast((New ClienteEntityFactory()), IEntityFactory))
			_alwaysFetchClienteCollectionViaPlan = False
			_alreadyFetchedClienteCollectionViaPlan = False
			_empresaCollectionViaPlan = New EmpresaCollection(DirectCast((New EmpresaEntityFactory()), IEntityFactory))
			_alwaysFetchEmpresaCollectionViaPlan = False
			_alreadyFetchedEmpresaCollectionViaPlan = False
			_entidadCollectionViaPlan = New EntidadCollection(DirectCast((New EntidadEntityFactory()), IEntityFactory))
			_alwaysFetchEntidadCollectionViaPlan = False
			_alreadyFetchedEntidadCollectionViaPlan = False
			_proveedorCollectionViaPlan = New ProveedorCollection(DirectCast((New ProveedorEntityFactory()), IEntityFactory))
			_alwaysFetchProveedorCollectionViaPlan = False
			_alreadyFetchedProveedorCollectionViaPlan = False

			' Runs after every collection exists, so injected code can use them.
			' OnInitClassMembersComplete is the last hook.
			PerformDependencyInjection()
	
			OnInitClassMembersComplete()
		End Sub

		''' <summary>Sets up the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' The dictionaries start empty. Each field gets its own empty table, keyed by the
			' property name.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing

			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdplanFrecuenciaTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdidiomaPlanFrequenciaTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombrePlanFrecuenciaTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasPlanFrecuenciaTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("SequenciaFrequenciaTipo", fieldHashtable)
		End Sub

		''' <summary>Fetches the entity from the persistent storage. Fetch happens using a PK constructed by the field values passed in.</summary>
		''' <param name="idplanFrecuenciaTipo">PK value for PlanFrecuenciaTipo which data should be fetched into this PlanFrecuenciaTipo object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <param name="contextToUse">Context to use for fetch.</param>	
		''' <param name="excludedIncludedFields">List of fields to exclude or include (depending kind of list) from fetch.</param>
		''' <returns>True if the fetch succeeded, false otherwise</returns>
		Private Function Fetch(ByVal idplanFrecuenciaTipo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				Me.OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()
				' Sets the PK value so the DAO can fetch the entity with it.
				Me.Fields(0).ForcedCurrentValueWrite(idplanFrecuenciaTipo)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A missing row is reported as False, not as an exception. The Finally still runs
				' OnFetchComplete when the DAO throws.
				Return (Me.Fields.State = EntityState.Fetched)
			Finally
				Me.OnFetchComplete()
			End Try
		End Function

		#Region "Class Property Declarations"

		''' <summary> The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As PlanFrecuenciaTipoRelations
			Get
				' A new relations object is built on every access. Callers that set aliases on a
				' relation taken from it, as the prefetch paths below do, therefore change only
				' their own copy.
				Return New PlanFrecuenciaTipoRelations()
			End Get
		End Property

		''' <summary>The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns a prefetchpath element object which will load the entities of type 'PlanEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathPlan() As IPrefetchPathElement
			Get
				' Index 0 is the only relation the "Plan" case returns. If that case ever gains
				' more relations, the direct relation must stay first.
				Return New PrefetchPathElement(New PlanCollection(), _
					DirectCast(GetRelationsForField("Plan")(0), IEntityRelation), _
					CType(CysaTo.EntityType.PlanFrecuenciaTipoEntity, Integer), CType(CysaTo.EntityType.PlanEntity, Integer), 0, Nothing, Nothing, Nothing, "Plan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a prefetchpath element object which will load the entities of type 'ApunteTipoEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaPlan() As IPrefetchPathElement
			Get
				' The relation comes from a fresh Relations object, so SetAliases here cannot leak
				' into other queries. The "Plan_" alias matches the intermediate alias in
				' GetRelationsForField("ApunteTipoCollectionViaPlan"); the same holds for the
				' ViaPlan paths below.
				Dim relationEntity As IEntityRelation = PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo

				relationEntity.SetAliases(String.Empty, "Plan_")
				' Unlike PrefetchPathPlan, the m:n element also carries the full two-hop relation
				' set, so the target rows are reached through Plan.
				Return New PrefetchPathElement(New ApunteTipoCollection(), relationEntity, _
					CType(CysaTo.EntityType.PlanFrecuenciaTipoEntity, Integer), CType(CysaTo.EntityType.ApunteTipoEntity, Integer), 0, Nothing, Nothing, GetRelationsForField("ApunteTipoCollectionViaPlan"), "ApunteTipoCollectionViaPlan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a prefetchpath element object which will load the entities of type 'ClienteEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationEntity As IEntityRelation = PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo

				relationEntity.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New ClienteCollection(), relationEntity, _
					CType(CysaTo.EntityType.PlanFrecuenciaTipoEntity, Integer), CType(CysaTo.EntityType.ClienteEntity, Integer), 0, Nothing, Nothing, GetRelationsForField("ClienteCollectionViaPlan"), "ClienteCollectionViaPlan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a prefetchpath element object which will load the entities of type 'EmpresaEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationEntity As IEntityRelation = PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo

				relationEntity.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New EmpresaCollection(), relationEntity, _
					CType(CysaTo.EntityType.PlanFrecuenciaTipoEntity, Integer), CType(CysaTo.EntityType.EmpresaEntity, Integer), 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaPlan"), "EmpresaCollectionViaPlan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a prefetchpath element object which will load the entities of type 'EntidadEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationEntity As IEntityRelation = PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo

				relationEntity.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New EntidadCollection(), relationEntity, _
					CType(CysaTo.EntityType.PlanFrecuenciaTipoEntity, Integer), CType(CysaTo.EntityType.EntidadEntity, Integer), 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaPlan"), "EntidadCollectionViaPlan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a prefetchpath element object which will load the entities of type 'ProveedorEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationEntity As IEntityRelation = PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo

				relationEntity.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New ProveedorCollection(), relationEntity, _
					CType(CysaTo.EntityType.PlanFrecuenciaTipoEntity, Integer), CType(CysaTo.EntityType.ProveedorEntity, Integer), 0, Nothing, Nothing, GetRelationsForField("ProveedorCollectionViaPlan"), "ProveedorCollectionViaPlan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>The IdplanFrecuenciaTipo property of the Entity PlanFrecuenciaTipo</summary>
		Public Overridable Property IdplanFrecuenciaTipo() As System.Int32
			Get
				' The indexes 0 to 4 follow the entity's field order. Each property must keep its
				' index, or it reads another column.
				Return CInt(GetValue(0, True))
			End Get
			Set(ByVal value As System.Int32)
				SetValue(0, value, True)
			End Set
		End Property

		''' <summary>The IdidiomaPlanFrequenciaTipo property of the Entity PlanFrecuenciaTipo</summary>
		Public Overridable Property IdidiomaPlanFrequenciaTipo() As System.Int32
			Get
				Return CInt(GetValue(1, True))
			End Get
			Set(ByVal value As System.Int32)
				SetValue(1, value, True)
			End Set
		End Property

		''' <summary>The NombrePlanFrecuenciaTipo property of the Entity PlanFrecuenciaTipo</summary>
		Public Overridable Property NombrePlanFrecuenciaTipo() As System.String
			Get
				Return CStr(GetValue(2, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(2, value, True)
			End Set
		End Property

		''' <summary>The NotasPlanFrecuenciaTipo property of the Entity PlanFrecuenciaTipo</summary>
		Public Overridable Property NotasPlanFrecuenciaTipo() As System.String
			Get
				Return CStr(GetValue(3, True))
			End Get
			Set(ByVal value As System.String)
				SetValue(3, value, True)
			End Set
		End Property

		''' <summary>The SequenciaFrequenciaTipo property of the Entity PlanFrecuenciaTipo</summary>
		Public Overridable Property SequenciaFrequenciaTipo() As System.Int32
			Get
				Return CInt(GetValue(4, True))
			End Get
			Set(ByVal value As System.Int32)
				SetValue(4, value, True)
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property Plan() As PlanCollection
			Get
				Return GetMultiPlan(False)
			End Get
		End Property

		''' <summary> Gets / sets the lazy loading flag for Plan. When set to true, Plan is always refetched from the persistent storage.</summary>
		<Browsable(False)>
		Public Property AlwaysFetchPlan As Boolean
			Get
				Return _alwaysFetchPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property Plan already has been fetched. Setting this property to false when Plan has been fetched
		''' will clear the Plan collection well.</summary>
		<Browsable(False)>
		Public Property AlreadyFetchedPlan As Boolean
			Get
				Return _alreadyFetchedPlan
			End Get
			Set(ByVal value As Boolean)
				' The collection is cleared only when the flag changes from True to False, so the
				' next property access loads it again. Setting True loads nothing; it marks the
				' current contents as loaded.
				If _alreadyFetchedPlan AndAlso Not value AndAlso _plan IsNot Nothing Then
					_plan.Clear()
				End If
				_alreadyFetchedPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ApunteTipoEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ApunteTipoCollectionViaPlan() As ApunteTipoCollection
			Get
				Return GetMultiApunteTipoCollectionViaPlan(False)
			End Get
		End Property

		''' <summary> Gets / sets the lazy loading flag for ApunteTipoCollectionViaPlan.</summary>
		<Browsable(False)>
		Public Property AlwaysFetchApunteTipoCollectionViaPlan As Boolean
			Get
				Return _alwaysFetchApunteTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunteTipoCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ApunteTipoCollectionViaPlan already has been fetched.</summary>
		<Browsable(False)>
		Public Property AlreadyFetchedApunteTipoCollectionViaPlan As Boolean
			Get
				Return _alreadyFetchedApunteTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				' Same rule as AlreadyFetchedPlan: clearing happens only on a True-to-False
				' change.
				If _alreadyFetchedApunteTipoCollectionViaPlan AndAlso Not value AndAlso _apunteTipoCollectionViaPlan IsNot Nothing Then
					_apunteTipoCollectionViaPlan.Clear()
				End If
				_alreadyFetchedApunteTipoCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ClienteCollectionViaPlan() As ClienteCollection
			Get
				Return GetMultiClienteCollectionViaPlan(False)
			End Get
		End Property

		''' <summary> Gets / sets the lazy loading flag for ClienteCollectionViaPlan.</summary>
		<Browsable(False)>
		Public Property AlwaysFetchClienteCollectionViaPlan As Boolean
			Get
				Return _alwaysFetchClienteCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchClienteCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ClienteCollectionViaPlan already has been fetched.</summary>
		<Browsable(False)>
		Public Property AlreadyFetchedClienteCollectionViaPlan As Boolean
			Get
				Return _alreadyFetchedClienteCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedClienteCollectionViaPlan AndAlso Not value AndAlso _clienteCollectionViaPlan IsNot Nothing Then
					_clienteCollectionViaPlan.Clear()
				End If
				_alreadyFetchedClienteCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaPlan() As EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaPlan(False)
			End Get
		End Property

		''' <summary> Gets / sets the lazy loading flag for EmpresaCollectionViaPlan.</summary>
		<Browsable(False)>
		Public Property AlwaysFetchEmpresaCollectionViaPlan As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresaCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EmpresaCollectionViaPlan already has been fetched.</summary>
		<Browsable(False)>
		Public Property AlreadyFetchedEmpresaCollectionViaPlan As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEmpresaCollectionViaPlan AndAlso Not value AndAlso _empresaCollectionViaPlan IsNot Nothing Then
					_empresaCollectionViaPlan.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaPlan() As EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaPlan(False)
			End Get
		End Property

		''' <summary> Gets / sets the lazy loading flag for EntidadCollectionViaPlan.</summary>
		<Browsable(False)>
		Public Property AlwaysFetchEntidadCollectionViaPlan As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EntidadCollectionViaPlan already has been fetched.</summary>
		<Browsable(False)>
		Public Property AlreadyFetchedEntidadCollectionViaPlan As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEntidadCollectionViaPlan AndAlso Not value AndAlso _entidadCollectionViaPlan IsNot Nothing Then
					_entidadCollectionViaPlan.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ProveedorCollectionViaPlan() As ProveedorCollection
			Get
				Return GetMultiProveedorCollectionViaPlan(False)
			End Get
		End Property

		''' <summary> Gets / sets the lazy loading flag for ProveedorCollectionViaPlan.</summary>
		<Browsable(False)>
		Public Property AlwaysFetchProveedorCollectionViaPlan As Boolean
			Get
				Return _alwaysFetchProveedorCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchProveedorCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ProveedorCollectionViaPlan already has been fetched.</summary>
		<Browsable(False)>
		Public Property AlreadyFetchedProveedorCollectionViaPlan As Boolean
			Get
				Return _alreadyFetchedProveedorCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedProveedorCollectionViaPlan AndAlso Not value AndAlso _proveedorCollectionViaPlan IsNot Nothing Then
					_proveedorCollectionViaPlan.Clear()
				End If
				_alreadyFetchedProveedorCollectionViaPlan = value
			End Set
		End Property

		#End Region
	
		#Region "Custom Entity code"
		
		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreatePlanFrecuenciaTipoDAO()
		End Function

		''' <summary> Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New PlanFrecuenciaTipoEntityFactory()
		End Function

		''' <summary> Gets the custom properties hashtable per field</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>
		''' Computed from the type, so it is left out of XML.
		''' </summary>
		<Browsable(False), XmlIgnoreAttribute()>
		Public Overrides ReadOnly Property LLBLGenProEntityName As String
			Get
				Return "PlanFrecuenciaTipoEntity"
			End Get
		End Property

		<Browsable(False), XmlIgnoreAttribute()>
		Public Overrides ReadOnly Property CustomPropertiesOfType As Dictionary(Of String, String)
			Get
				Return CustomProperties
			End Get
		End Property

		<Browsable(False), XmlIgnoreAttribute()>
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in.</summary>
		<Browsable(False), XmlIgnoreAttribute()>
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets or sets a value indicating whether this entity is a subtype</summary>
		<Browsable(False), XmlIgnoreAttribute()>
		Protected Overrides ReadOnly Property LLBLGenProIsSubType As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the GTAccesoCapaDatos.EntityType enum value for this entity.</summary>
		<Browsable(False), XmlIgnoreAttribute()>
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue As Integer
			Get
				Return CInt(CysaTo.EntityType.PlanFrecuenciaTipoEntity)
			End Get
		End Property

		''' <summary>All names of fields mapped onto a relation. Usable for in-memory filtering</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must match the case labels in GetRelationsForField and
			''' SetRelatedEntityProperty.
			''' </summary>
			Public Shared ReadOnly Plan As String = "Plan"
			Public Shared ReadOnly ApunteTipoCollectionViaPlan As String = "ApunteTipoCollectionViaPlan"
			Public Shared ReadOnly ClienteCollectionViaPlan As String = "ClienteCollectionViaPlan"
			Public Shared ReadOnly EmpresaCollectionViaPlan As String = "EmpresaCollectionViaPlan"
			Public Shared ReadOnly EntidadCollectionViaPlan As String = "EntidadCollectionViaPlan"
			Public Shared ReadOnly ProveedorCollectionViaPlan As String = "ProveedorCollectionViaPlan"

			''' <summary>
			''' Private, so the class serves only as a holder of shared names.
			''' </summary>
			Private Sub New()
			End Sub
		End Class
		
		#End Region
	End Class
End Namespace
