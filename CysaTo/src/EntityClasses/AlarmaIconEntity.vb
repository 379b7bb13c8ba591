Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses
Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'AlarmaIcon'.<br/><br/>
	''' 
	''' </summary>
	<Serializable()> _
	Public Class AlarmaIconEntity
		Inherits CommonEntityBase
		

		Private WithEvents _alarma As AlarmaCollection
	
		Private _alwaysFetchAlarma As Boolean
	
		Private _alreadyFetchedAlarma As Boolean
	
		Private WithEvents _alarmaTipoCollectionViaAlarma As AlarmaTipoCollection
	
		Private _alwaysFetchAlarmaTipoCollectionViaAlarma As Boolean
	
		Private _alreadyFetchedAlarmaTipoCollectionViaAlarma As Boolean
	
		Private WithEvents _empresaCollectionViaAlarma As EmpresaCollection
	
		Private _alwaysFetchEmpresaCollectionViaAlarma As Boolean
	
		Private _alreadyFetchedEmpresaCollectionViaAlarma As Boolean
	
		Private Shared _customProperties As Dictionary(Of String,String)
	
		Private Shared _fieldsCustomProperties As Dictionary(Of String,Dictionary(Of String,String))


		''' <summary>
		''' Static CTor for setting up custom property hashtables.
		''' </summary>
		Shared Sub New()
			' The static constructor runs once per AppDomain. Every instance shares the two
			' dictionaries built here.
			SetupCustomPropertyHashtables()
		End Sub
		''' <summary>
		''' CTor
		''' </summary>
		Public Sub New()
			MyBase.New()
			' No validator is attached, and the entity starts with no data loaded.
			InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="idalarmaIcon">he unique identifier of the record of type Gen.AlarmaIcon to load</param>
		Public Sub New(ByVal idalarmaIcon As System.Int32)
			MyBase.New()
			' There is no validator and no prefetch path. If the key is not found, the entity
			' stays new.
			InitClassFetch(idalarmaIcon, Nothing, Nothing)
		End Sub
		''' <summary> CTor</summary>
		''' <param name="idalarmaIcon">he unique identifier of the record of type Gen.AlarmaIcon to load</param>
		''' <param name="prefetchPathToUse">IPrefetchPath object to use, to perform path prefetching</param>
		Public Sub New(ByVal idalarmaIcon As System.Int32, ByVal prefetchPathToUse As IPrefetchPath)
			MyBase.New()
			InitClassFetch(idalarmaIcon, Nothing, prefetchPathToUse)
		End Sub


		''' <summary> CTor</summary>
		''' <param name="idalarmaIcon">he unique identifier of the record of type Gen.AlarmaIcon to load</param>
		''' <param name="validator">IValidator object to use</param>
		Public Sub New(ByVal idalarmaIcon As System.Int32, ByVal validator As IValidator)
			MyBase.New()
			InitClassFetch(idalarmaIcon, validator, Nothing)
		End Sub
		
		''' <summary>Protected Constructor for deserialization.</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		
			' These keys must match the names written in GetObjectData. A missing key makes
			' GetValue or GetBoolean throw.
			Me._alarma = DirectCast(info.GetValue("_alarma", GetType(AlarmaCollection)), AlarmaCollection)
			Me._alwaysFetchAlarma = info.GetBoolean("_alwaysFetchAlarma")
			Me._alreadyFetchedAlarma = info.GetBoolean("_alreadyFetchedAlarma")

			Me._alarmaTipoCollectionViaAlarma = DirectCast(info.GetValue("_alarmaTipoCollectionViaAlarma", GetType(AlarmaTipoCollection)), AlarmaTipoCollection)
			Me._alwaysFetchAlarmaTipoCollectionViaAlarma = info.GetBoolean("_alwaysFetchAlarmaTipoCollectionViaAlarma")
			Me._alreadyFetchedAlarmaTipoCollectionViaAlarma = info.GetBoolean("_alreadyFetchedAlarmaTipoCollectionViaAlarma")

			Me._empresaCollectionViaAlarma = DirectCast(info.GetValue("_empresaCollectionViaAlarma", GetType(EmpresaCollection)), EmpresaCollection)
			Me._alwaysFetchEmpresaCollectionViaAlarma = info.GetBoolean("_alwaysFetchEmpresaCollectionViaAlarma")
			Me._alreadyFetchedEmpresaCollectionViaAlarma = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaAlarma")



			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END	
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(),PersistenceInfoProviderSingleton.GetInstance())

		End Sub
		
	
		''' <summary>
		''' Performs the desync setup when a FK field changes value. The entity referenced based on the FK field will than be dereferenced in the framework, causing a clean-up. 
		''' </summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim fieldIndexEnumValue As AlarmaIconFieldIndex = CType(fieldIndex,AlarmaIconFieldIndex)
			' AlarmaIcon has no foreign-key fields, so no related reference needs desyncing. The
			' base class call below still runs.
			Select Case fieldIndexEnumValue
				Case Else
					' no action
			End Select

			' __LLBLGENPRO_USER_CODE_REGION_START PerformDesyncSetupFKFieldChange
			' __LLBLGENPRO_USER_CODE_REGION_END
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary> Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		''' <returns>Inheritance info provider instance</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>
		''' Will perform fixups related with adding this entity to its current context, and perform fixups for related entities so they're also added to the context
		''' if they're not already added. Is called from within AddToContext(), representing an override for the entity
		''' </summary>
		Protected Overrides Sub AddInternalsToContext()
			' All three collections are assumed to exist here. They are created in
			' InitClassMembers or read back during deserialization.
			Me._alarma.ActiveContext = MyBase.ActiveContext
			Me._alarmaTipoCollectionViaAlarma.ActiveContext = MyBase.ActiveContext
			Me._empresaCollectionViaAlarma.ActiveContext = MyBase.ActiveContext
		End Sub


		''' <summary>
		''' will be called after serialization read action to be able to fixup things after an object graph deserialization has completed. 
		''' When this method is called, other objects might not be fully read yet. When the full graph is read the method FixupDeserialization() will
		''' be called. (Implemented by calling an empty virtual PostReadXmlFixups() method to keep backwards compatibility. 
		''' </summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, the loaded flags follow the collection contents. A collection
			' that was read back empty counts as not loaded, so the next property access queries
			' storage. A non-empty collection counts as loaded.
			Me._alreadyFetchedAlarma = (Me._alarma.Count > 0)
			Me._alreadyFetchedAlarmaTipoCollectionViaAlarma = (Me._alarmaTipoCollectionViaAlarma.Count > 0)
			Me._alreadyFetchedEmpresaCollectionViaAlarma = (Me._empresaCollectionViaAlarma.Count > 0)
		End Sub


	
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As System.String) As RelationCollection
			Return AlarmaIconEntity.GetRelationsForField(fieldName)
		End Function
	
		''' <summary>
		''' Gets the relations of the AlarmaIconEntity which are mapped onto the field specified, as a RelationCollection instance.
		''' </summary>
		''' <param name="fieldName">Name of the field mapped onto the relations to return. For an unknown field an empty collection is returned.</param>
		''' <returns>a fully set-up RelationCollection instance</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As System.String) As RelationCollection
			Dim toReturn As RelationCollection = New RelationCollection
			' An unknown or misspelled field name falls through every case, so the caller gets an
			' empty RelationCollection rather than an error.
			Select Case fieldName
			Case "Alarma"
				toReturn.Add(Relations.AlarmaEntityUsingIdalarmaIcon)
			Case "AlarmaTipoCollectionViaAlarma"
				' This is the m:n path through Alarma. AlarmaIcon is aliased "AlarmaIconEntity__"
				' and Alarma is aliased "Alarma_". The fetched entity, AlarmaTipo, has no alias
				' because it is the type the collection loads. The fetch methods and the prefetch
				' paths both depend on these alias strings.
				toReturn.Add(Relations.AlarmaEntityUsingIdalarmaIcon, "AlarmaIconEntity__", "Alarma_", JoinHint.None)
				toReturn.Add(AlarmaEntity.Relations.AlarmaTipoEntityUsingIdalarmaTipo, "Alarma_", String.Empty, JoinHint.None)
			Case "EmpresaCollectionViaAlarma"
				' This uses the same alias chain as AlarmaTipoCollectionViaAlarma, with Empresa as
				' the unaliased end that gets loaded.
				toReturn.Add(Relations.AlarmaEntityUsingIdalarmaIcon, "AlarmaIconEntity__", "Alarma_", JoinHint.None)
				toReturn.Add(AlarmaEntity.Relations.EmpresaEntityUsingIdempresa, "Alarma_", String.Empty, JoinHint.None)
			End Select
			Return toReturn
		End Function

#If Not CF Then
		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized. Serializes members of this entity class and uses the base class' implementation to serialize the rest.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
			Dim toSerialize As IEntity=Nothing
			Dim collectionToSerialize As IEntityCollection=Nothing
			toSerialize = Nothing
			collectionToSerialize = Nothing
			' An entity marked for deletion writes Nothing in place of each related collection, so
			' those collections are not carried along. The two flags for each collection are still
			' written.
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._alarma
			End If
			' The key names written here must match the ones read in the deserialization
			' constructor.
			info.AddValue("_alarma", collectionToSerialize)
			info.AddValue("_alwaysFetchAlarma", Me._alwaysFetchAlarma)
			info.AddValue("_alreadyFetchedAlarma", Me._alreadyFetchedAlarma)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._alarmaTipoCollectionViaAlarma
			End If
			info.AddValue("_alarmaTipoCollectionViaAlarma", collectionToSerialize)
			info.AddValue("_alwaysFetchAlarmaTipoCollectionViaAlarma", Me._alwaysFetchAlarmaTipoCollectionViaAlarma)
			info.AddValue("_alreadyFetchedAlarmaTipoCollectionViaAlarma", Me._alreadyFetchedAlarmaTipoCollectionViaAlarma)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._empresaCollectionViaAlarma
			End If
			info.AddValue("_empresaCollectionViaAlarma", collectionToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaAlarma", Me._alwaysFetchEmpresaCollectionViaAlarma)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaAlarma", Me._alreadyFetchedEmpresaCollectionViaAlarma)

			' The base class serializes the fields and state after this class has added its own
			' members.
			MyBase.GetObjectData(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectInfo
			' __LLBLGENPRO_USER_CODE_REGION_END

		End Sub
#End If
	
		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Alarma"
					' The loaded flag is set even when entity is Nothing. A prefetch that found no
					' related rows therefore still stops a later lazy fetch.
					Me._alreadyFetchedAlarma = True
					If Not entity Is Nothing Then
						Me.Alarma.Add(DirectCast(entity, AlarmaEntity))
					End If
				Case "AlarmaTipoCollectionViaAlarma"
					Me._alreadyFetchedAlarmaTipoCollectionViaAlarma = True
					If Not entity Is Nothing Then
						Me.AlarmaTipoCollectionViaAlarma.Add(DirectCast(entity, AlarmaTipoEntity))
					End If
				Case "EmpresaCollectionViaAlarma"
					Me._alreadyFetchedEmpresaCollectionViaAlarma = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaAlarma.Add(DirectCast(entity, EmpresaEntity))
					End If
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="relatedEntity">Related entity.</param>
		''' <param name="fieldName">Name of the field mapped onto the related entity property.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Alarma"
					' Only Alarma can be set this way. The two m:n collections are read through
					' Alarma, so other names are ignored.
					Me._alarma.Add(DirectCast(relatedEntity, AlarmaEntity))
			End Select
		End Sub

		''' <summary>Unsets the related entity property to the entity specified and the extra information related to that relation, like FK field values.</summary>
		''' <param name="relatedEntity">Related entity.</param>
		''' <param name="fieldName">Name of the field mapped onto the related entity property.</param>	
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Alarma"
					' Only the Alarma relation has a removal path. Any other name leaves
					' everything unchanged.
					MyBase.PerformRelatedEntityRemoval(Me._alarma, relatedEntity, signalRelatedEntityManyToOne)
				Case Else
					' no action
			End Select
		End Sub	

		''' <summary>Gets a collection of related entities referenced by this entity which depend on this entity (this entity is the PK side of their FK fields).</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' Only single related entities are listed here. This entity holds none, so the list is
			' always empty; its Alarma collection is reported by GetMemberEntityCollections.
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a collection of related entities referenced by this entity which this entity depends on (this entity is the FK side of their PK fields).</summary>
		''' <returns>Collection with 0 or more IEntity objects, referenced by this entity</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' This entity references no other entity through a field of its own, so this list is
			' always empty.
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a list of all entity collections stored as member variables in this entity.</summary>
		''' <returns>Collection with 0 or more IEntityCollection objects, referenced by this entity</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()
			' Only the direct Alarma collection is returned. The two m:n collections are not
			' included.
			toReturn.Add(Me._alarma)
			Return toReturn
		End Function

#Region "Custom Property Hashtable Setup"
		''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String,String)
			_fieldsCustomProperties = New Dictionary(Of String,Dictionary(Of String,String))
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			' Custom Property Hashtables per field
			fieldHashtable = New Dictionary(Of String, String)()
			' Each field gets its own empty dictionary. Keys must match the property names,
			' because FieldsCustomProperties is looked up by field name.
			_fieldsCustomProperties.Add("IdalarmaIcon", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreBajoAlarmaIcon", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreMedioAlarmaIcon", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreAltoAlarmaIcon", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreRibbonAlarmaIcon", fieldHashtable)
		End Sub
#End Region


		


		''' <summary>
		''' Retrieves the entity using a Primary Key Field as the criteria.
		''' </summary>
		''' <param name="idalarmaIcon">PK value for AlarmaIcon which data should be fetched into this AlarmaIcon object</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idalarmaIcon As System.Int32) As Boolean
			Return FetchUsingPK(idalarmaIcon, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Retrieves the entity using a Primary Key Field as the criteria.
		''' </summary>
		''' <param name="idalarmaIcon">PK value for AlarmaIcon which data should be fetched into this AlarmaIcon object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling any set prefetch path</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idalarmaIcon As System.Int32, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idalarmaIcon, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>
		''' Retrieves the entity using a Primary Key Field as the criteria.
		''' </summary>
		''' <param name="idalarmaIcon">PK value for AlarmaIcon which data should be fetched into this AlarmaIcon object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling any set prefetch path</param>
		''' <param name="contextToUse">The context to use for fetching, for example when used inside a transaction</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idalarmaIcon As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idalarmaIcon, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>
		''' Retrieves the entity using a Primary Key Field as the criteria.
		''' </summary>
		''' <param name="idalarmaIcon">PK value for AlarmaIcon which data should be fetched into this AlarmaIcon object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling any set prefetch path</param>
		''' <param name="contextToUse">The context to use for fetching, for example when used inside a transaction</param>
		''' <param name="excludedIncludedFields">The list of fields to exclude or include from the loaded entity (ExcludeIncludeFieldsList instance)</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idalarmaIcon As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idalarmaIcon, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>
		''' Refetches this entity from the persistent storage
		''' </summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' This refetches by the key currently held in memory. If IdalarmaIcon was changed and
			' not saved, a different row is loaded.
			Return Fetch(Me.IdalarmaIcon, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Tests if the original field value is NULL.
		''' </summary>
		''' <param name="fieldIndex">Index of the field to test if that field's OriginalValue is NULL</param>
		''' <returns></returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As AlarmaIconFieldIndex) As Boolean
			Return MyBase.Fields(fieldIndex).IsNull
		End Function
		
		''' <summary>
		''' Tests if the current field value is NULL.
		''' </summary>
		''' <param name="fieldIndex">Index of the field to test if that field's CurrentValue is NULL</param>
		''' <returns></returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As AlarmaIconFieldIndex) As Boolean
			Return Me.CheckIfCurrentFieldValueIsNull(fieldIndex)
		End Function
		
		''' <summary>
		''' Gets all the RelationCollection instances, used by the IDataAccessAdapter to navigate to related entities and persist them.
		''' </summary>
		''' <returns>The 1:n and m:1 relations the AlarmaIcon can have with other entities, in the form of RelationCollection instances.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New AlarmaIconRelations().GetAllRelations()
		End Function
		
	
		''' <summary> Retrieves in an in-memory collection all the related Alarma objects. Uses the relation from AlarmaIcon to Alarma for this retrieval</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the in-memory collection and will refetch the collection from the persistent storage</param>
		''' <returns>Collection object containing all relate Alarma objects, filled with related objects if prefetch path is set.</returns>
		Public Function GetMultiAlarma(ByVal forceFetch As System.Boolean) As CysaTo.CollectionClasses.AlarmaCollection
			' This passes the collection's current factory. A factory set by an earlier call
			' therefore stays in effect.
			Return GetMultiAlarma( forceFetch, _alarma.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in an in-memory collection all the related Alarma objects. Uses the relation from AlarmaIcon to Alarma for this retrieval</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the in-memory collection and will refetch the collection from the persistent storage</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the creation of the entity instance collection to load. If not specified, the factory is tried to be retrieved through code.</param>
		''' <returns>Collection object containing all relate Alarma objects, filled with related objects if prefetch path is set.</returns>
		Public Function GetMultiAlarma(ByVal forceFetch As System.Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.AlarmaCollection
			Return GetMultiAlarma( forceFetch, entityFactoryToUse, Nothing)
		End Function


		''' <summary> Retrieves in an in-memory collection all the related Alarma objects. Uses the relation from AlarmaIcon to Alarma for this retrieval</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the in-memory collection and will refetch the collection from the persistent storage</param>
		''' <param name="Filter">Extra filter to limit the number of Alarma objects to retrieve</param>
		''' <returns>Collection object containing all relate Alarma objects, filled with related objects if prefetch path is set.</returns>
		Public Function GetMultiAlarma(ByVal forceFetch As System.Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.AlarmaCollection
			Return GetMultiAlarma( forceFetch, _alarma.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in an in-memory collection all the related Alarma objects. Uses the relation from AlarmaIcon to Alarma for this retrieval</summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the in-memory collection and will refetch the collection from the persistent storage</param>
		''' <param name="Filter">Extra filter to limit the number of Alarma objects to retrieve</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the creation of the entity instance collection to load. If not specified, the factory is tried to be retrieved through code.</param>
		''' <returns>Collection object containing all relate Alarma objects, filled with related objects if prefetch path is set.</returns>
		Public Overridable Function GetMultiAlarma(ByVal forceFetch As System.Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.AlarmaCollection
			' Lazy-load guard. The query runs when the collection has not been loaded yet, when
			' forceFetch is True, or when AlwaysFetchAlarma is set. It never runs while the entity
			' is being serialized, deserialized or used in design mode; in those cases the
			' collection is returned exactly as it is in memory.
			If ( Not _alreadyFetchedAlarma Or forceFetch Or _alwaysFetchAlarma) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' If this entity supports Transactions and actually participates in it then add the Related entity collection object to the transaction.
				If (Me.ParticipatesInTransaction AndAlso Not Me._alarma.ParticipatesInTransaction) Then
					' The collection joins the entity's transaction only once. The check keeps it
					' from being added a second time when the method is called again.
					Me.Transaction.Add(Me._alarma)
				End If
				' will the collection be refetched entirely? If so, clear. 
				' (Setting this to true makes no sense in this situation, but we'll leave it in for consistency with the non-fetchexisting get methods) 
				Me._alarma.SuppressClearInGetMulti = Not forceFetch

				' if an entity factory is set, set this one to this object. If nothing is set, we'll use the default.
				If Not entityFactoryToUse Is Nothing Then
					' A factory given here stays on the collection. Later overloads that pass
					' _alarma.EntityFactoryToUse keep using it.
					Me._alarma.EntityFactoryToUse = entityFactoryToUse
				End If
		
				' This loads the Alarma rows whose key points at this entity, narrowed further by
				' Filter when one is given. With forceFetch False the suppress flag set above
				' keeps the items already in the collection; with forceFetch True they are
				' discarded first.
				Me._alarma.GetMultiManyToOne(Me, Nothing, Nothing, Filter)

				' The suppress flag is reset straight away. Otherwise a later GetMulti call made
				' directly on the collection would still skip its clear.
				Me._alarma.SuppressClearInGetMulti=False
				' The collection is marked loaded even when no rows matched. Later reads of Alarma
				' therefore do not query again unless forceFetch or AlwaysFetchAlarma asks for it.
				Me._alreadyFetchedAlarma = True
			End If			
			Return Me._alarma
		End Function
		''' <summary>
		''' These settings take effect on the next fetch of the collection. They do not reload it,
		''' and they stay in place for every later fetch.
		''' </summary>
		Public Overridable Sub SetCollectionParametersAlarma(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set some properties of the collection object on which this call is executed.
			Me._alarma.SortClauses=sortClauses
			Me._alarma.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in an in-memory collection all the related AlarmaTipo objects using a relation of the type 'm:n'. </summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the in-memory collection and will refetch the collection from the persistent storage</param>
		''' <returns>Collection object containing all relate AlarmaTipo objects, filled with related objects if prefetch path is set.</returns>
		Public Function GetMultiAlarmaTipoCollectionViaAlarma(ByVal forceFetch As System.Boolean) As CysaTo.CollectionClasses.AlarmaTipoCollection
			Return GetMultiAlarmaTipoCollectionViaAlarma( forceFetch, _alarmaTipoCollectionViaAlarma.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves in an in-memory collection all the related AlarmaTipo objects using a relation of the type 'm:n'. </summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the in-memory collection and will refetch the collection from the persistent storage</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the creation of the entity instance collection to load. If not specified, the factory is tried to be retrieved through code.</param>
		''' <returns>Collection object containing all relate AlarmaTipo objects, filled with related objects if prefetch path is set.</returns>
		Public Overridable Function GetMultiAlarmaTipoCollectionViaAlarma(ByVal forceFetch As System.Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.AlarmaTipoCollection
			' This is the same lazy-load guard as GetMultiAlarma. Nothing is queried while
			' serializing, while deserializing or in design mode.
			If ( Not _alreadyFetchedAlarmaTipoCollectionViaAlarma Or forceFetch Or _alwaysFetchAlarmaTipoCollectionViaAlarma) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' If this entity supports Transactions and actually participates in it then add the Related entity collection object to the transaction.
				If (Me.ParticipatesInTransaction AndAlso Not Me._alarmaTipoCollectionViaAlarma.ParticipatesInTransaction) Then
					Me.Transaction.Add(Me._alarmaTipoCollectionViaAlarma)
				End If
				' will the collection be refetched entirely? If so, clear. 
				' (Setting this to true makes no sense in this situation, but we'll leave it in for consistency with the non-fetchexisting get methods) 
				Me._alarmaTipoCollectionViaAlarma.SuppressClearInGetMulti = Not forceFetch

				' if an entity factory is set, set this one to this object. If nothing is set, we'll use the default.
				If Not entityFactoryToUse Is Nothing Then
					Me._alarmaTipoCollectionViaAlarma.EntityFactoryToUse = entityFactoryToUse
				End If
		
				' create a predicateexpression which will filter this result if the filter has a predicate element
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias "AlarmaIconEntity__" must match the alias that GetRelationsForField
				' gives the AlarmaIcon side of the join. If either one changes alone, the
				' predicate no longer refers to a table in the query.
				filter.Add(New FieldCompareValuePredicate(AlarmaIconFields.IdalarmaIcon, ComparisonOperator.Equal, Me.IdalarmaIcon, "AlarmaIconEntity__"))		
				Dim relationsToUse as IRelationCollection = GetRelationsForField("AlarmaTipoCollectionViaAlarma")
				Me._alarmaTipoCollectionViaAlarma.GetMulti(filter, relationsToUse)				
				Me._alarmaTipoCollectionViaAlarma.SuppressClearInGetMulti = False
				Me._alreadyFetchedAlarmaTipoCollectionViaAlarma = True
			End If
			Return Me._alarmaTipoCollectionViaAlarma
		End Function
		''' <summary>
		''' These settings take effect on the next fetch of the collection and stay in place until
		''' changed.
		''' </summary>
		Public Overridable Sub SetCollectionParametersAlarmaTipoCollectionViaAlarma(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set some properties of the collection object on which this call is executed.
			Me._alarmaTipoCollectionViaAlarma.SortClauses=sortClauses
			Me._alarmaTipoCollectionViaAlarma.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in an in-memory collection all the related Empresa objects using a relation of the type 'm:n'. </summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the in-memory collection and will refetch the collection from the persistent storage</param>
		''' <returns>Collection object containing all relate Empresa objects, filled with related objects if prefetch path is set.</returns>
		Public Function GetMultiEmpresaCollectionViaAlarma(ByVal forceFetch As System.Boolean) As CysaTo.CollectionClasses.EmpresaCollection
			Return GetMultiEmpresaCollectionViaAlarma( forceFetch, _empresaCollectionViaAlarma.EntityFactoryToUse)
		End Function

		''' <summary> Retrieves in an in-memory collection all the related Empresa objects using a relation of the type 'm:n'. </summary>
		''' <param name="forceFetch">When set to true, it will discard any changes currently in the in-memory collection and will refetch the collection from the persistent storage</param>
		''' <param name="entityFactoryToUse">The entity factory to use for the creation of the entity instance collection to load. If not specified, the factory is tried to be retrieved through code.</param>
		''' <returns>Collection object containing all relate Empresa objects, filled with related objects if prefetch path is set.</returns>
		Public Overridable Function GetMultiEmpresaCollectionViaAlarma(ByVal forceFetch As System.Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EmpresaCollection
			' This is the same lazy-load guard as GetMultiAlarma. Nothing is queried while
			' serializing, while deserializing or in design mode.
			If ( Not _alreadyFetchedEmpresaCollectionViaAlarma Or forceFetch Or _alwaysFetchEmpresaCollectionViaAlarma) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' If this entity supports Transactions and actually participates in it then add the Related entity collection object to the transaction.
				If (Me.ParticipatesInTransaction AndAlso Not Me._empresaCollectionViaAlarma.ParticipatesInTransaction) Then
					Me.Transaction.Add(Me._empresaCollectionViaAlarma)
				End If
				' will the collection be refetched entirely? If so, clear. 
				' (Setting this to true makes no sense in this situation, but we'll leave it in for consistency with the non-fetchexisting get methods) 
				Me._empresaCollectionViaAlarma.SuppressClearInGetMulti = Not forceFetch

				' if an entity factory is set, set this one to this object. If nothing is set, we'll use the default.
				If Not entityFactoryToUse Is Nothing Then
					Me._empresaCollectionViaAlarma.EntityFactoryToUse = entityFactoryToUse
				End If
		
				' create a predicateexpression which will filter this result if the filter has a predicate element
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias must match the AlarmaIcon alias in
				' GetRelationsForField("EmpresaCollectionViaAlarma").
				filter.Add(New FieldCompareValuePredicate(AlarmaIconFields.IdalarmaIcon, ComparisonOperator.Equal, Me.IdalarmaIcon, "AlarmaIconEntity__"))		
				Dim relationsToUse as IRelationCollection = GetRelationsForField("EmpresaCollectionViaAlarma")
				Me._empresaCollectionViaAlarma.GetMulti(filter, relationsToUse)				
				Me._empresaCollectionViaAlarma.SuppressClearInGetMulti = False
				Me._alreadyFetchedEmpresaCollectionViaAlarma = True
			End If
			Return Me._empresaCollectionViaAlarma
		End Function
		''' <summary>
		''' These settings take effect on the next fetch of the collection and stay in place until
		''' changed.
		''' </summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaAlarma(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set some properties of the collection object on which this call is executed.
			Me._empresaCollectionViaAlarma.SortClauses=sortClauses
			Me._empresaCollectionViaAlarma.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub


		Protected Overrides Function InsertEntity() As Boolean
			' A new DAO instance is created for each insert, so no DAO state carries over between
			' saves.
			Dim dao As AlarmaIconDAO = DirectCast(CreateDAOInstance(), AlarmaIconDAO)
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As AlarmaIconDAO = DirectCast(CreateDAOInstance(), AlarmaIconDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction) 
		End Function

		''' <summary>
		''' updateRestriction is an extra predicate on the update. The call returns whatever
		''' UpdateExisting reports.
		''' </summary>
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			Dim dao As AlarmaIconDAO = DirectCast(CreateDAOInstance(), AlarmaIconDAO)
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction) 
		End Function

		''' <summary> Initializes this instance with default values and the validator specified.</summary>
		''' <param name="validatorToUse">The validator instance used to validate the entity before save actions and/or field setting.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			' set fields object
			Me.Fields = CreateFields()
			' Fields are created before IsNew is set, so the new flag applies to the fresh field
			' set.
			Me.IsNew = True

			' set the validator, to use for validating this entity
			Me.Validator = validatorToUse

			' The collections are created after the fields and the validator are in place.
			' PerformDependencyInjection inside that call then sees a fully set-up entity.
			InitClassMembers()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END	

			OnInitialized()
		End Sub

		''' <summary> Creates a new IEntityFields object (or a descendant class instance) and returns it.</summary>
		''' <returns>A new IEntityFields (or descendant class) instance, ready for use by this entity class.</returns>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.AlarmaIconEntity)
		End Function

		''' <summary> Creates a transaction instance which can be used to rollback data actions on an with this entity type equal or related entity when something goes wrong.</summary>
		''' <param name="levelOfIsolation">The IsolationLevel enum value which will be used as the isolation level of the transaction.</param>
		''' <param name="name">The name to give to the transaction, to discern multiple transactions from each other so it is debugging friendlier</param>
		''' <returns>A new transaction object.</returns>
		Protected Overrides Function CreateTransaction( levelOfIsolation As IsolationLevel, name As String ) As ITransaction
			Return New CysaTo.HelperClasses.Transaction( levelOfIsolation, name )
		End Function

		''' <summary>Creates a new Dao instance so we can open a Dao without a 
		''' using structure. Dao is returned as ITypeDefaultValue instance so the Null values can be set.</summary>
		''' <returns>Empty Dao instance as a ITypeDefaultValue instance</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>
		''' Gets the current entity's related data as a dictionary, with as Key the fieldname mapping onto the related data
		''' (also known as the role name) and as value the related data itself, which can be a single entity or a collection of entities.
		''' </summary>
		''' <returns>Empty dictionary if the current entity doesn't have any related data loaded, otherwise a dictionary filled with the related data.</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			' This reads the backing fields, not the properties, so it never starts a lazy fetch.
			' Collections that were never loaded are returned empty.
			toReturn.Add("Alarma", Me._alarma)
			toReturn.Add("AlarmaTipoCollectionViaAlarma", Me._alarmaTipoCollectionViaAlarma)
			toReturn.Add("EmpresaCollectionViaAlarma", Me._empresaCollectionViaAlarma)
			Return toReturn
		End Function


		''' <summary> Initializes this instance with the data of the entity which is mapped to the PK specified. If the PK isn't found,
		''' the fields are defaulted and IsNew will be set to true.</summary>
		''' <param name="idalarmaIcon">PK value for AlarmaIcon which data should be fetched into this AlarmaIcon object</param>
		''' <param name="validator">The validator object that will be used for validating the entity.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling any set prefetch path</param>
		Protected Overridable Sub InitClassFetch(ByVal idalarmaIcon As System.Int32, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validator
			' The collections must exist before Fetch. A prefetch path fills them through
			' SetRelatedEntityProperty, which adds items to them.
			InitClassMembers()
			' set fields object
			Me.Fields = CreateFields()			
			' attempt to fetch entity 
			Dim wasSuccesful As Boolean = Fetch(idalarmaIcon, prefetchPathToUse, Nothing, Nothing)
			' When no row was found the entity stays marked as new, so it is treated as not yet
			' stored.
			Me.IsNew = (wasSuccesful=False)

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub

		''' <summary> Initializes the class members</summary>
		Private Sub InitClassMembers()
			' Only the Alarma collection is linked back to this entity by name. The m:n
			' collections get no containing-entity info.
			Me._alarma = New CysaTo.CollectionClasses.AlarmaCollection(CType(New CysaTo.FactoryClasses.AlarmaEntityFactory(), IEntityFactory))
			Me._alarma.SetContainingEntityInfo(Me, "AlarmaIcon")
			Me._alwaysFetchAlarma = False
			Me._alreadyFetchedAlarma = False
			Me._alarmaTipoCollectionViaAlarma = New CysaTo.CollectionClasses.AlarmaTipoCollection(CType(New CysaTo.FactoryClasses.AlarmaTipoEntityFactory(), IEntityFactory))
			Me._alwaysFetchAlarmaTipoCollectionViaAlarma = False
			Me._alreadyFetchedAlarmaTipoCollectionViaAlarma = False
			Me._empresaCollectionViaAlarma = New CysaTo.CollectionClasses.EmpresaCollection(CType(New CysaTo.FactoryClasses.EmpresaEntityFactory(), IEntityFactory))
			Me._alwaysFetchEmpresaCollectionViaAlarma = False
			Me._alreadyFetchedEmpresaCollectionViaAlarma = False
			' Injection runs after every collection exists, so anything injected can reach them.
			PerformDependencyInjection()


			OnInitClassMembersComplete()
		End Sub

		''' <summary>Fetches the entity from the persistant storage using the PK as the PK value specified</summary>
		''' <param name="idalarmaIcon">the PK value to use for the fetch</param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling any set prefetch path</param>
		''' <param name="contextToUse">The Context instance to use. The fetch action will examine the Transaction property of this Context instance so it can participate in an ongoing Transaction.</param>
		''' <param name="excludedIncludedFields">The list of fields to exclude or include from the loaded entity (ExcludeIncludeFieldsList instance)</param>
		''' <returns>True if Fetch succeeded, false otherwise</returns>
		Private Function Fetch(ByVal idalarmaIcon As System.Int32,  ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context,  ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' The requested key goes into the first field before the fetch below, which is
				' given this entity as Me. Any key already held in memory is overwritten.
				Me.Fields(0).ForcedCurrentValueWrite(idalarmaIcon)
				dao.FetchExisting(Me,MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success means the fields ended up in the Fetched state. A key that matches no
				' row returns False and does not throw.
				Return (Me.Fields.State = EntityState.Fetched)
			Finally
				' OnFetchComplete runs even when the fetch throws, but the exception still reaches
				' the caller.
				OnFetchComplete()
			End Try
		End Function
		''' <summary> Creates a new instance of the DAO class for this entity class and returns it as the IDao interface.</summary>
		''' <returns>A new instance of the DAO class for this entity class as an IDao interface instance.</returns>
		''' <remarks>Used for Dependency Injection in the generated code</remarks>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateAlarmaIconDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New AlarmaIconEntityFactory()
		End Function
	
		#Region "Class Property Declarations"
		''' <summary>
		''' Each access returns a new AlarmaIconRelations instance.
		''' </summary>
		Public Shared ReadOnly Property Relations() as AlarmaIconRelations
			Get
				Return New AlarmaIconRelations()
			End Get
		End Property

		''' <summary>
		''' Returns a new IPrefetchPathElement object which contains in it the information necessary to prefetch the related entities, referenced by the entity property specified
		''' containing the full life cycle of the prefetch. 
		''' </summary>
		''' <returns>IPrefetchPathElement value which points to the property specified</returns>
		Public Shared ReadOnly Property PrefetchPathAlarma() As IPrefetchPathElement
			Get
				' The first number, 2, equals LLBLGenProEntityTypeValue of this entity. Keep them
				' in step if the type value ever changes.
				Return New PrefetchPathElement(New AlarmaCollection, CType(AlarmaIconEntity.GetRelationsForField("Alarma")(0), IEntityRelation), CType(2, Int32), CType(0, Int32), 0, Nothing, Nothing, Nothing, "Alarma", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>
		''' Returns a new IPrefetchPathElement object which contains in it the information necessary to prefetch the related entities, referenced by the entity property specified
		''' containing the full life cycle of the prefetch. 
		''' </summary>
		''' <returns>IPrefetchPathElement value which points to the property specified</returns>
		Public Shared ReadOnly Property PrefetchPathAlarmaTipoCollectionViaAlarma() As IPrefetchPathElement
			Get
				Dim relationAlarmaIconEntityUsingIdalarmaIcon As IEntityRelation = Relations.AlarmaEntityUsingIdalarmaIcon
				' The Alarma side is aliased "Alarma_" so this start relation joins onto the
				' relations from GetRelationsForField, which use that same alias for Alarma.
				relationAlarmaIconEntityUsingIdalarmaIcon.SetAliases(String.Empty, "Alarma_")
				' This uses the same entity type value, 2, as PrefetchPathAlarma. The m:n
				' relations passed here come from GetRelationsForField, so the two alias sets must
				' agree.
				Return New PrefetchPathElement(New AlarmaTipoCollection, relationAlarmaIconEntityUsingIdalarmaIcon, CType(2, Int32), CType(3, Int32), 0, Nothing, Nothing, GetRelationsForField("AlarmaTipoCollectionViaAlarma"), "AlarmaTipoCollectionViaAlarma", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>
		''' Returns a new IPrefetchPathElement object which contains in it the information necessary to prefetch the related entities, referenced by the entity property specified
		''' containing the full life cycle of the prefetch. 
		''' </summary>
		''' <returns>IPrefetchPathElement value which points to the property specified</returns>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaAlarma() As IPrefetchPathElement
			Get
				Dim relationAlarmaIconEntityUsingIdalarmaIcon As IEntityRelation = Relations.AlarmaEntityUsingIdalarmaIcon
				relationAlarmaIconEntityUsingIdalarmaIcon.SetAliases(String.Empty, "Alarma_")
				Return New PrefetchPathElement(New EmpresaCollection, relationAlarmaIconEntityUsingIdalarmaIcon, CType(2, Int32), CType(17, Int32), 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaAlarma"), "EmpresaCollectionViaAlarma", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>The name of this entity type.</summary>
		<System.Xml.Serialization.XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				return "AlarmaIconEntity"
			End Get
		End Property
	
		''' <summary>The custom properties for this entity type.</summary>
		<Browsable(False), System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return AlarmaIconEntity.CustomProperties
			End Get
		End Property

		
		''' <summary>The custom properties for the type of this entity instance.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return AlarmaIconEntity._customProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of this entity type. The returned Dictionary contains per field name (key) a dictionary of per property name (value) the custom property value (value).</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return AlarmaIconEntity._fieldsCustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of the type of this entity instance. The returned Dictionary contains per field name (key) a dictionary of per property name (value) the custom property value (value).</summary>
		<System.Xml.Serialization.XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return AlarmaIconEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary>The IdalarmaIcon property of the Entity AlarmaIcon<br/><br/></summary>
		Public Overridable Property IdalarmaIcon() As System.Int32
			Get
				Return CType(GetValue(AlarmaIconFieldIndex.IdalarmaIcon, True), System.Int32)
			End Get
			Set(ByVal value As System.Int32)
				SetValue(AlarmaIconFieldIndex.IdalarmaIcon, value, True)
			End Set
		End Property
		
		''' <summary>The NombreBajoAlarmaIcon property of the Entity AlarmaIcon<br/><br/></summary>
		Public Overridable Property NombreBajoAlarmaIcon() As System.String
			Get
				Return CType(GetValue(AlarmaIconFieldIndex.NombreBajoAlarmaIcon, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(AlarmaIconFieldIndex.NombreBajoAlarmaIcon, value, True)
			End Set
		End Property
		
		''' <summary>The NombreMedioAlarmaIcon property of the Entity AlarmaIcon<br/><br/></summary>
		Public Overridable Property NombreMedioAlarmaIcon() As System.String
			Get
				Return CType(GetValue(AlarmaIconFieldIndex.NombreMedioAlarmaIcon, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(AlarmaIconFieldIndex.NombreMedioAlarmaIcon, value, True)
			End Set
		End Property
		
		''' <summary>The NombreAltoAlarmaIcon property of the Entity AlarmaIcon<br/><br/></summary>
		Public Overridable Property NombreAltoAlarmaIcon() As System.String
			Get
				Return CType(GetValue(AlarmaIconFieldIndex.NombreAltoAlarmaIcon, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(AlarmaIconFieldIndex.NombreAltoAlarmaIcon, value, True)
			End Set
		End Property
		
		''' <summary>The NombreRibbonAlarmaIcon property of the Entity AlarmaIcon<br/><br/></summary>
		Public Overridable Property NombreRibbonAlarmaIcon() As System.String
			Get
				Return CType(GetValue(AlarmaIconFieldIndex.NombreRibbonAlarmaIcon, True), System.String)
			End Get
			Set(ByVal value As System.String)
				SetValue(AlarmaIconFieldIndex.NombreRibbonAlarmaIcon, value, True)
			End Set
		End Property
		

		''' <summary>Gets the CysaTo.CollectionClasses.AlarmaCollection collection the related entities refer to.</summary>
		Public Overridable ReadOnly Property Alarma() As CysaTo.CollectionClasses.AlarmaCollection
			Get
				' The first read fetches from storage. Later reads return the same in-memory
				' collection until it is forced or marked not loaded.
				Return GetMultiAlarma(False)
			End Get
		End Property
		
		''' <summary>Gets / sets whether related entities should be eagerly fetched. If you set this to true, the entity will always be fetched, even when it's already in memory. Use with care.</summary>
		<Browsable(False)>
		Public Property AlwaysFetchAlarma() As Boolean
			Get
				Return _alwaysFetchAlarma
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchAlarma = value
			End Set
		End Property
		
		''' <summary>Gets / sets whether the related entities are already loaded. You can use this property to set that related entities are already loaded in memory, when you've manually assigned them to this entity. Do only use this flag if you have full control over the related entities, for example if you have a fully self-contained object graph in memory.</summary>
		<Browsable(False)>
		Public Property AlreadyFetchedAlarma() As Boolean
			Get
				Return _alreadyFetchedAlarma
			End Get
			Set(ByVal value As Boolean)
				' Changing the flag from True to False empties the collection, so the next read of
				' Alarma refetches it. Setting it to True loads nothing; it only stops the next
				' lazy fetch.
				If _alreadyFetchedAlarma AndAlso Not value AndAlso (Not _alarma Is Nothing) Then
					_alarma.Clear()
				End If
				_alreadyFetchedAlarma = value
			End Set
		End Property
		
		''' <summary>Gets the CysaTo.CollectionClasses.AlarmaTipoCollection collection the related entities refer to.</summary>
		Public Overridable ReadOnly Property AlarmaTipoCollectionViaAlarma() As CysaTo.CollectionClasses.AlarmaTipoCollection
			Get
				Return GetMultiAlarmaTipoCollectionViaAlarma(False)
			End Get
		End Property

		''' <summary>Gets / sets whether related entities should be eagerly fetched. If you set this to true, the entity will always be fetched, even when it's already in memory. Use with care.</summary>
		<Browsable(False)>
		Public Property AlwaysFetchAlarmaTipoCollectionViaAlarma() As Boolean
			Get
				Return _alwaysFetchAlarmaTipoCollectionViaAlarma
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchAlarmaTipoCollectionViaAlarma = value
			End Set
		End Property

		''' <summary>Gets / sets whether the related entities are already loaded. You can use this property to set that related entities are already loaded in memory, when you've manually assigned them to this entity. Do only use this flag if you have full control over the related entities, for example if you have a fully self-contained object graph in memory.</summary>
		<Browsable(False)>
		Public Property AlreadyFetchedAlarmaTipoCollectionViaAlarma() As Boolean
			Get
				Return _alreadyFetchedAlarmaTipoCollectionViaAlarma
			End Get
			Set(ByVal value As Boolean)
				' This behaves like AlreadyFetchedAlarma: going from True to False clears the
				' collection, and setting True loads nothing.
				If _alreadyFetchedAlarmaTipoCollectionViaAlarma AndAlso Not value AndAlso (Not _alarmaTipoCollectionViaAlarma Is Nothing) Then
					_alarmaTipoCollectionViaAlarma.Clear()
				End If
				_alreadyFetchedAlarmaTipoCollectionViaAlarma = value
			End Set
		End Property

		''' <summary>Gets the CysaTo.CollectionClasses.EmpresaCollection collection the related entities refer to.</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaAlarma() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaAlarma(False)
			End Get
		End Property

		''' <summary>Gets / sets whether related entities should be eagerly fetched. If you set this to true, the entity will always be fetched, even when it's already in memory. Use with care.</summary>
		<Browsable(False)>
		Public Property AlwaysFetchEmpresaCollectionViaAlarma() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaAlarma
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresaCollectionViaAlarma = value
			End Set
		End Property

		''' <summary>Gets / sets whether the related entities are already loaded. You can use this property to set that related entities are already loaded in memory, when you've manually assigned them to this entity. Do only use this flag if you have full control over the related entities, for example if you have a fully self-contained object graph in memory.</summary>
		<Browsable(False)>
		Public Property AlreadyFetchedEmpresaCollectionViaAlarma() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaAlarma
			End Get
			Set(ByVal value As Boolean)
				' This behaves like AlreadyFetchedAlarma: going from True to False clears the
				' collection, and setting True loads nothing.
				If _alreadyFetchedEmpresaCollectionViaAlarma AndAlso Not value AndAlso (Not _empresaCollectionViaAlarma Is Nothing) Then
					_empresaCollectionViaAlarma.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaAlarma = value
			End Set
		End Property


		<System.Xml.Serialization.XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		<System.Xml.Serialization.XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property
	
		<Browsable(false)> _
		<System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' Prefetch path elements pass this same value as the type of this entity.
				Return CInt(2)
			End Get
		End Property

	#End Region
	
	#Region "Custom Entity code"
	
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityCode
		' __LLBLGENPRO_USER_CODE_REGION_END
		
	#End Region

		''' <summary>The names of the related entity members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must match the names used in GetRelationsForField,
			''' SetRelatedEntityProperty and the prefetch paths.
			''' </summary>
			Public Shared ReadOnly Alarma As String = "Alarma"
			Public Shared ReadOnly AlarmaTipoCollectionViaAlarma As String = "AlarmaTipoCollectionViaAlarma"
			Public Shared ReadOnly EmpresaCollectionViaAlarma As String = "EmpresaCollectionViaAlarma"

			''' <summary>
			''' A private constructor makes MemberNames a holder of constants that cannot be
			''' instantiated.
			''' </summary>
			Private Sub New()
			End Sub
		End Class
	
	End Class
End Namespace
