Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'ConceptoGrupo'.<br/><br/>
	''' </summary>
	<Serializable()> _
	Public Class ConceptoGrupoEntity
		Inherits CommonEntityBase

		Private WithEvents _concepto As ConceptoCollection
		Private _alwaysFetchConcepto As Boolean
		Private _alreadyFetchedConcepto As Boolean
		Private WithEvents _empresa As EmpresaEntity
		Private _alwaysFetchEmpresa As Boolean
		Private _alreadyFetchedEmpresa As Boolean
		Private _empresaReturnsNewIfNotFound As Boolean

#Region "Custom Property Hashtables for Serialization"
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#End Region

#Region "Enums"
		Public NotInheritable Class MemberNames
			Public Shared ReadOnly Empresa As String = "Empresa"
			Public Shared ReadOnly Concepto As String = "Concepto"
			Private Sub New()
			End Sub
		End Class
#End Region

#Region "Class Constructors"
		''' <summary>
		''' Static constructor, sets up the custom property hashtables.
		''' </summary>
		Shared Sub New()
			' The shared constructor runs once before first use, so the dictionaries exist before
			' any instance or shared property reads them.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>
		''' Initializes class with empty data
		''' </summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary>
		''' Initializes class using the passed in PK values.
		''' </summary>
		''' <param name="idconceptoGrupo"></param>
		Public Sub New(ByVal idconceptoGrupo As Integer)
			Me.InitClassFetch(idconceptoGrupo, Nothing, Nothing)
		End Sub

		''' <summary>
		''' Initializes class using the passed in PK values.
		''' </summary>
		''' <param name="idconceptoGrupo"></param>
		''' <param name="prefetchPathToUse"></param>
		Public Sub New(ByVal idconceptoGrupo As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idconceptoGrupo, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>
		''' Initializes class using the passed in PK values.
		''' Uses the IValidator instance for validation
		''' </summary>
		''' <param name="idconceptoGrupo"></param>
		''' <param name="validator"></param>
		Public Sub New(ByVal idconceptoGrupo As Integer, ByVal validator As IValidator)
			Me.InitClassFetch(idconceptoGrupo, validator, Nothing)
		End Sub

		''' <summary>
		''' protected Constructor for deserialization.
		''' </summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			' Keys read here must match those written in GetObjectData. Renaming one side alone
			' breaks deserialization.
			Me._concepto = CType(info.GetValue("_concepto", GetType(ConceptoCollection)), ConceptoCollection)
			Me._alwaysFetchConcepto = info.GetBoolean("_alwaysFetchConcepto")
			Me._alreadyFetchedConcepto = info.GetBoolean("_alreadyFetchedConcepto")
			Me._empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			' The AfterSave handler is attached only when a company was serialized.
			If Not (Me._empresa Is Nothing) Then
				AddHandler Me._empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			Me._alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			Me._alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")

			' This runs last, after all members of this class are restored.
			MyBase.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

#End Region

		''' <summary>	Performs the desync setup when an FK field is changed. The entity referenced based on the FK field will be unset and if it's in an Entity Collection, removed from it.</summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Select Case CType(fieldIndex, ConceptoGrupoFieldIndex)
				Case ConceptoGrupoFieldIndex.Idempresa
					' The old company is unlinked without resetting the FK field, which has just
					' been set. Clearing the fetched flag makes the next Empresa access load the
					' company for the new Idempresa.
					DesetupSyncEmpresa(True, False)
					Me._alreadyFetchedEmpresa = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function


		''' <summary>Called by Relations in XmlFetchPostProcessing, when xml data is being read.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' An empty collection from XML counts as not fetched, so the next access queries the
			' database.
			Me._alreadyFetchedConcepto = (Me._concepto.Count > 0)
			Me._alreadyFetchedEmpresa = (Not (Me._empresa Is Nothing))

		End Sub
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return ConceptoGrupoEntity.GetRelationsForField(fieldName)
		End Function

		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = New RelationCollection()
			' Matching is case-sensitive. Any other name yields an empty collection.
			Select Case fieldName
				Case "Empresa"
					toReturn.Add(ConceptoGrupoEntity.Relations.EmpresaEntityUsingIdempresa)
				Case "Concepto"
					toReturn.Add(ConceptoGrupoEntity.Relations.ConceptoEntityUsingIdconceptoGrupo)

				Case Else
					' No code available
			End Select
			Return toReturn
		End Function
#If Not CF Then
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim entityToSerialize As IEntity
			Dim collectionToSerialize As IEntityCollection = Nothing
			entityToSerialize = Nothing
			collectionToSerialize = Nothing
			' When this entity is marked for deletion, Nothing is written for the related concepts
			' and company, so they are not carried along.
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._concepto
			End If
			info.AddValue("_concepto", collectionToSerialize)

			info.AddValue("_alwaysFetchConcepto", Me._alwaysFetchConcepto)
			info.AddValue("_alreadyFetchedConcepto", Me._alreadyFetchedConcepto)
			entityToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				entityToSerialize = Me._empresa
			End If
			info.AddValue("_empresa", entityToSerialize)
			info.AddValue("_empresaReturnsNewIfNotFound", Me._empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", Me._alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", Me._alreadyFetchedEmpresa)

			MyBase.GetObjectData(info, context)
		End Sub
#End If
		''' <summary>Sets the related entity property to the entity specified. Used by Targeted Property fetchers</summary>
		''' <param name="propertyName">Name of the property for which the related entity was targeted.</param>
		''' <param name="entity">the entity to set as the related entity of this entity</param>
		''' <remarks>Don't use this function directly.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "Empresa"
					' The flag is set before assigning because SetupSyncEmpresa passes it on when
					' linking the company.
					Me._alreadyFetchedEmpresa = True
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "Concepto"
					' The flag is set first so that reading Concepto below does not trigger a lazy
					' fetch that would load the collection from the database.
					Me._alreadyFetchedConcepto = True
					If Not entity Is Nothing Then
						Me.Concepto.Add(CType(entity, ConceptoEntity))
					End If
				Case Else
					' No code available
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified. Used by Targeted Property fetchers</summary>
		''' <param name="relatedEntity">the entity to set as the related entity of this entity</param>
		''' <param name="fieldName">Name of the Field getting set</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "Empresa"
					Me.SetupSyncEmpresa(relatedEntity)
				Case "Concepto"
					' This adds to the field directly, so no lazy fetch of Concepto happens here.
					Me._concepto.Add(CType(relatedEntity, ConceptoEntity))
				Case Else
					' No code available
			End Select
		End Sub

		''' <summary> Unsets the related entity property to the entity specified. Used by Targeted Property fetchers.</summary>
		''' <param name="relatedEntity">the entity to set as the related entity of this entity</param>
		''' <param name="fieldName">Name of the Field getting unset</param>
		''' <param name="signalRelatedEntityManyToOne">when unsetting, signal manytoone related entity collections if applicable.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Empresa"
					' Unlinking here also resets Idempresa, unlike the FK-change path above.
					DesetupSyncEmpresa(False, True)
				Case "Concepto"
					MyBase.PerformRelatedEntityRemoval(_concepto, relatedEntity, signalRelatedEntityManyToOne)
				Case Else

			End Select
		End Sub

		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			Dim toReturn As New System.Collections.Generic.List(Of IEntity)()
			' Lists the company this entity references through Idempresa. When no company is set,
			' the list is empty.
			If Not _empresa Is Nothing Then
				toReturn.Add(_empresa)
			End If
			Return toReturn
		End Function

		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of IEntity)
			' This entity reports no related entities of this kind, so the list is always empty.
			Dim toReturn As New System.Collections.Generic.List(Of IEntity)()
			Return toReturn
		End Function

		Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of IEntityCollection)
			Dim toReturn As New System.Collections.Generic.List(Of IEntityCollection)()
			' Concepto is the only member collection. The list holds it even when it has not been
			' fetched.
			toReturn.Add(Me._concepto)
			Return toReturn
		End Function

#Region "Custom Methods"
		''' <summary>Retrieves the entity using its primary key.</summary>
		Public Function FetchUsingPK(ByVal idconceptoGrupo As Integer) As Boolean
			Return Me.FetchUsingPK(idconceptoGrupo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves the entity using its primary key.</summary>
		Public Function FetchUsingPK(ByVal idconceptoGrupo As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return Me.FetchUsingPK(idconceptoGrupo, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Retrieves the entity using its primary key.</summary>
		Public Function FetchUsingPK(ByVal idconceptoGrupo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Me.Fetch(idconceptoGrupo, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Retrieves the entity using its primary key.</summary>
		Public Function FetchUsingPK(ByVal idconceptoGrupo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Me.Fetch(idconceptoGrupo, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches this entity from the persistent storage</summary>
		Public Overrides Function Refetch() As Boolean
			' This reloads by the current IdconceptoGrupo without a prefetch path or context, and
			' resets the current contents.
			Return Me.Fetch(Me.IdconceptoGrupo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Tests the original value of the field with the Fieldindex specified for NULL</summary>
		''' <param name="fieldIndex">Index of the field, which is represented by an element in the Fields array.</param>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ConceptoGrupoFieldIndex) As Boolean
			' This checks the value as last read from storage, not any value set since.
			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Tests the current value of the field with the Fieldindex specified for NULL</summary>
		''' <param name="fieldIndex">Index of the field, which is represented by an element in the Fields array.</param>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ConceptoGrupoFieldIndex) As Boolean
			' This checks the value as it is now, including unsaved changes.
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary> Returns all the relations this entity has with other entities, excluding subtype relations (if any). This is the complete set of relations this entity
		''' has defined in the domain which are not part of the inheritance hierarchy. </summary>
		''' <returns>An ordered list of entity relations.</returns>
		Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of IEntityRelation)
			Return New ConceptoGrupoRelations().GetAllRelations()
		End Function


		''' <summary>Retrieves all the related entities to this instance which are related via a 1:n relation to this entity.</summary>
		''' <param name="forceFetch">A boolean flag determing if a refetch of the related entities is required</param>
		''' <returns>ConceptoCollection instance.</returns>
		Public Function GetMultiConcepto(ByVal forceFetch As Boolean) As ConceptoCollection
			' This reuses the factory the collection already has.
			Return GetMultiConcepto(forceFetch, _concepto.EntityFactoryToUse, Nothing)
		End Function


		''' <summary>Retrieves all the related entities to this instance which are related via a 1:n relation to this entity.</summary>
		''' <param name="forceFetch">A boolean flag determing if a refetch of the related entities is required</param>
		''' <param name="entityFactoryToUse">Factory to use when creating the instances of the related entities.</param>
		''' <returns>ConceptoCollection instance.</returns>
		Public Function GetMultiConcepto(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ConceptoCollection
			Return GetMultiConcepto(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all the related entities to this instance which are related via a 1:n relation to this entity.</summary>
		''' <param name="forceFetch">A boolean flag determing if a refetch of the related entities is required</param>
		''' <param name="Filter">Extra filter to limit the set of related entities to retrieve.</param>
		''' <returns>ConceptoCollection instance.</returns>
		Public Function GetMultiConcepto(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As ConceptoCollection
			Return GetMultiConcepto(forceFetch, _concepto.EntityFactoryToUse, Filter)
		End Function


		''' <summary>Retrieves all the related entities to this instance which are related via a 1:n relation to this entity.</summary>
		''' <param name="forceFetch">A boolean flag determing if a refetch of the related entities is required</param>
		''' <param name="entityFactoryToUse">Factory to use when creating the instances of the related entities.</param>
		''' <param name="Filter">Extra filter to limit the set of related entities to retrieve.</param>
		''' <returns>ConceptoCollection instance.</returns>
		Public Overridable Function GetMultiConcepto(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As ConceptoCollection
			' No lazy fetch runs while serializing, deserializing or in design mode, so reading
			' Concepto at those times returns the collection as it stands.
			If ((Not Me._alreadyFetchedConcepto) Or forceFetch Or Me._alwaysFetchConcepto) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The collection joins this entity's transaction before fetching, so the read uses
				' the same transaction.
				If Me.ParticipatesInTransaction AndAlso Not Me._concepto.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._concepto)
				End If

				' Without forceFetch, fetched rows are added to what the collection already holds.
				' With forceFetch, it is cleared first.
				Me._concepto.SuppressClearInGetMulti = Not forceFetch
				' Passing Nothing keeps the factory the collection already uses.
				If entityFactoryToUse IsNot Nothing Then
					Me._concepto.EntityFactoryToUse = entityFactoryToUse
				End If
				Me._concepto.GetMultiManyToOne(Me, Filter)
				' The suppress flag is turned off again so later GetMulti calls on the shared
				' collection clear as usual.
				Me._concepto.SuppressClearInGetMulti = False
				Me._alreadyFetchedConcepto = True
			End If
			Return Me._concepto
		End Function

		''' <summary> Sets the collection parameters for the collection for 'Concepto'. These settings will be taken into account
		''' when the property Concepto is requested or GetMultiConcepto is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order of the fetched items. Pass Nothing for no sorting, however with no sorting, the persistence storage is not obliged to return the items in a consistent manner.</param>
		Public Overridable Sub SetCollectionParametersConcepto(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' These settings only take effect on the next fetch. Nothing is refetched here.
			Me._concepto.SortClauses = sortClauses
			Me._concepto.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub


		''' <summary>Retrieves the related entity of this instance which is related via a m:1 relation to this entity.</summary>
		''' <returns>EmpresaEntity instance.</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return Me.GetSingleEmpresa(False)
		End Function

		''' <summary>Retrieves the related entity of this instance which is related via a m:1 relation to this entity.</summary>
		''' <param name="forceFetch">A boolean flag determing if a refetch of the related entity is required</param>
		''' <returns>EmpresaEntity instance.</returns>
		Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
			If ((Not Me._alreadyFetchedEmpresa) Or forceFetch Or Me._alwaysFetchEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim fetchSuccessful As Boolean
				Dim newEntity As EmpresaEntity
				' When lazy loading is not allowed for this relation, no query runs and
				' fetchSuccessful stays False, so the returns-new rules below decide the result.
				Dim isConditional As Boolean = Me.CheckIfLazyLoadingShouldOccur(ConceptoGrupoEntity.Relations.EmpresaEntityUsingIdempresa)
				newEntity = New EmpresaEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(newEntity)
				End If
				fetchSuccessful = False
				If isConditional Then
					fetchSuccessful = newEntity.FetchUsingPK(Me.Idempresa)
				End If
				If fetchSuccessful Then
					' Swaps in the instance the active context already tracks for this company, so
					' one row maps to one object within the context.
					If Not Me.ActiveContext Is Nothing Then
						newEntity = CType(Me.ActiveContext.Get(newEntity), EmpresaEntity)
					End If
					Me.Empresa = newEntity
				ElseIf Me._empresaReturnsNewIfNotFound Then
					' After a failed or skipped fetch, a lazy load replaces the company with the
					' empty new entity. A skipped load only fills the empty new entity in when no
					' company is set, so a company assigned in code is kept.
					If isConditional OrElse ((Not isConditional) AndAlso Me._empresa Is Nothing) Then
						Me.Empresa = newEntity
					End If
				Else
					Me.Empresa = Nothing
				End If
				' A failed fetch leaves the flag False, so the next access queries the database
				' again instead of caching the miss.
				Me._alreadyFetchedEmpresa = fetchSuccessful
				' The unused new entity leaves the transaction again, so the transaction only
				' holds a company that was actually read.
				If Me.ParticipatesInTransaction AndAlso Not fetchSuccessful Then
					Me.Transaction.Remove(newEntity)
				End If
			End If
			Return Me._empresa
		End Function


#End Region

		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' The collection always gets the context, but the company only gets it when one is
			' loaded.
			Me._concepto.ActiveContext = Me.ActiveContext
			If Not Me._empresa Is Nothing Then
				Me._empresa.ActiveContext = Me.ActiveContext
			End If
		End Sub

		''' <summary>Inserts this entity as a new row in the persistent storage.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			' A new DAO is created for each insert or update.
			Dim dao As ConceptoGrupoDAO = CType(CreateDAOInstance(), ConceptoGrupoDAO)
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Updates the row in the persistent storage which belongs to this entity.</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ConceptoGrupoDAO = CType(CreateDAOInstance(), ConceptoGrupoDAO)
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function

		''' <summary>Updates the row in the persistent storage which belongs to this entity, using the restriction specified.</summary>
		''' <param name="updateRestriction">Predicate expression, meant for concurrency checks in an Update query</param>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As ConceptoGrupoDAO = CType(CreateDAOInstance(), ConceptoGrupoDAO)
			' The restriction is added to the update, so it is meant for concurrency checks.
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">Validator to use.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			' Fields exist before InitClassMembers runs, unlike in InitClassFetch.
			MyBase.Fields = CreateFields()
			MyBase.IsNew = True
			MyBase.Validator = validatorToUse
			InitClassMembers()
			OnInitialized()
		End Sub

		''' <summary>Creates entity fields object for this entity.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConceptoGrupoEntity)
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

		''' <summary>Gets all related data objects, stored by name.</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			' The keys match the names in MemberNames.
			toReturn.Add("Empresa", _empresa)
			toReturn.Add("Concepto", _concepto)
			Return toReturn
		End Function

		''' <summary>Initializes the the entity and fetches the data related to the entity in this entity.</summary>
		''' <param name="idconceptoGrupo"></param>
		''' <param name="validator">The validator object for this ConceptoGrupoEntity</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		Protected Overridable Sub InitClassFetch(ByVal idconceptoGrupo As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			' The validator and members are set up before the fields are created and fetched.
			MyBase.Validator = validator
			InitClassMembers()
			MyBase.Fields = CreateFields()
			' When the key is not found, the entity stays new, so saving it inserts a row instead
			' of updating.
			Dim wasSuccessful As Boolean = Fetch(idconceptoGrupo, prefetchPathToUse, Nothing, Nothing)
			MyBase.IsNew = Not wasSuccessful
			OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' The collection is told its containing entity and property name, so concepts added to
			' it get linked back to this group.
			_concepto = New ConceptoCollection(New ConceptoEntityFactory())
			_concepto.SetContainingEntityInfo(Me, "ConceptoGrupo")
			_alwaysFetchConcepto = False
			_alreadyFetchedConcepto = False
			_empresa = Nothing
			' With this default, a company lookup that finds no row yields an empty new
			' EmpresaEntity rather than Nothing.
			_empresaReturnsNewIfNotFound = True
			_alwaysFetchEmpresa = False
			_alreadyFetchedEmpresa = False
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub

#Region "Custom Property Hashtable Setup"
		''' <summary>Initializes the hashtables for the entity type and entity field custom properties.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' The entity-level dictionary stays empty, and each of the four fields gets its own
			' empty dictionary keyed by field name.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdconceptoGrupo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreConceptoGrupo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasConceptoGrupo", fieldHashtable)
		End Sub
#End Region

		''' <summary>Removes the sync logic (to keep the related entity in sync with its related field or property) for the related entity referenced by the property: Empresa.</summary>
		''' <param name="signalRelatedEntity">if set to true it will call the UnsetRelatedEntity on the entity related. Otherwise it won't</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			Me.PerformDesetupSyncRelatedEntity(Me._empresa, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", ConceptoGrupoEntity.Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "ConceptoGrupo", resetFKFields, New Integer() {CInt(ConceptoGrupoFieldIndex.Idempresa)})
			' The field is cleared only after the base call, which needs the old company to detach
			' its handler.
			Me._empresa = Nothing
		End Sub

		''' <summary>setups the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type EmpresaEntity</param>
		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			' This is a reference comparison, so re-assigning the same company does not unlink it
			' and reset Idempresa.
			If Me._empresa IsNot relatedEntity Then
				' The previous company is unlinked and Idempresa reset before the new one is
				' attached.
				DesetupSyncEmpresa(True, True)
				Me._empresa = CType(relatedEntity, EmpresaEntity)
				Me.PerformSetupSyncRelatedEntity(Me._empresa, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", ConceptoGrupoEntity.Relations.EmpresaEntityUsingIdempresa, True, Me._alreadyFetchedEmpresa, New String() {})
			End If
		End Sub

		''' <summary>Handles property changed events of the related entity of type EmpresaEntity</summary>
		''' <param name="sender">The object which fired the event</param>
		''' <param name="e"><see cref="System.ComponentModel.PropertyChangedEventArgs"/> instance containing event data.</param>
		Private Sub OnEmpresaPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary>Fetches the entity from the persistent storage using the PK of the entity. Fetch will reset the current contents of this instance.</summary>
		''' <param name="idconceptoGrupo"></param>
		''' <param name="prefetchPathToUse">The path to prefetch</param>
		''' <param name="contextToUse">The context to register this element to, and use (if an entity is fetched) to reuse already fetched elements</param>
		''' <param name="excludedIncludedFields">include / exclude filter for deciding what fields to fetch and what not.</param>
		Private Function Fetch(ByVal idconceptoGrupo As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim wasSuccessful As Boolean
			Try
				Me.OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()
				' set the PK field value(s) to fetch
				Me.Fields(0).ForcedCurrentValueWrite(idconceptoGrupo)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' A missing row leaves the state other than Fetched, so this returns False rather
				' than throwing.
				wasSuccessful = (Me.Fields.State = EntityState.Fetched)
			Finally
				Me.OnFetchComplete()
			End Try
			Return wasSuccessful
		End Function

#Region "Custom Property Handling"
		''' <summary>Creates the DAO instance responsible for actions on the persistent storage of ConceptoGrupo instances</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateConceptoGrupoDAO()
		End Function

		''' <summary>Creates the entity factory for entities of type ConceptoGrupo</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ConceptoGrupoEntityFactory()
		End Function
#End Region

#Region "Class Property Declarations"
		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As ConceptoGrupoRelations
			Get
				' A new relations object is built on every call.
				Return New ConceptoGrupoRelations()
			End Get
		End Property

		''' <summary>The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Concepto'.</summary>
		Public Shared ReadOnly Property PrefetchPathConcepto() As IPrefetchPathElement
			Get
				' The (0) index relies on GetRelationsForField returning one relation for
				' "Concepto". Any other name would give an empty collection and fail here.
				Return New PrefetchPathElement(New ConceptoCollection(), GetRelationsForField("Concepto")(0), 13, 11, 0, Nothing, Nothing, Nothing, "Concepto", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Empresa'.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New EmpresaCollection(), GetRelationsForField("Empresa")(0), 13, 17, 0, Nothing, Nothing, Nothing, "Empresa", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns the full name for this entity.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ConceptoGrupoEntity"
			End Get
		End Property

		''' <summary>The custom properties for the type of this entity instance.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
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
		<Browsable(False)> _
		<XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>The IdconceptoGrupo property of the Entity ConceptoGrupo</summary>
		Public Overridable Property IdconceptoGrupo() As Integer
			Get
				' The index here is field 0, the same field Fetch writes the key into.
				Return CInt(GetValue(0, True))
			End Get
			Set(ByVal value As Integer)
				SetValue(0, value, True)
			End Set
		End Property

		''' <summary>The Idempresa property of the Entity ConceptoGrupo</summary>
		Public Overridable Property Idempresa() As Integer
			Get
				Return CInt(GetValue(1, True))
			End Get
			Set(ByVal value As Integer)
				SetValue(1, value, True)
			End Set
		End Property

		''' <summary>The NombreConceptoGrupo property of the Entity ConceptoGrupo</summary>
		Public Overridable Property NombreConceptoGrupo() As String
			Get
				Return CStr(GetValue(2, True))
			End Get
			Set(ByVal value As String)
				SetValue(2, value, True)
			End Set
		End Property

		''' <summary>The NotasConceptoGrupo property of the Entity ConceptoGrupo</summary>
		Public Overridable Property NotasConceptoGrupo() As String
			Get
				Return CStr(GetValue(3, True))
			End Get
			Set(ByVal value As String)
				SetValue(3, value, True)
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ConceptoEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property Concepto() As ConceptoCollection
			Get
				Return GetMultiConcepto(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for Concepto.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchConcepto() As Boolean
			Get
				Return _alwaysFetchConcepto
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchConcepto = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property Concepto already has been fetched.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedConcepto() As Boolean
			Get
				Return _alreadyFetchedConcepto
			End Get
			Set(ByVal value As Boolean)
				' Resetting the flag to False also empties the collection, so the next access
				' reloads it from scratch.
				If _alreadyFetchedConcepto AndAlso Not value AndAlso Not (_concepto Is Nothing) Then
					_concepto.Clear()
				End If
				_alreadyFetchedConcepto = value
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'EmpresaEntity'.</summary>
		<Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set(ByVal value As EmpresaEntity)
				' During deserialization the company is linked directly, without signalling it.
				' Otherwise the company is asked to set or unset this entity, and it calls back
				' into SetRelatedEntity or UnsetRelatedEntity. Assigning the current instance
				' again does nothing.
				If MyBase.IsDeserializing Then
					SetupSyncEmpresa(value)
				ElseIf value Is Nothing Then
					If Not _empresa Is Nothing Then
						_empresa.UnsetRelatedEntity(Me, "ConceptoGrupo")
					End If
				ElseIf _empresa IsNot value Then
					CType(value, IEntity).SetRelatedEntity(Me, "ConceptoGrupo")
				End If
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag for Empresa.</summary>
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
				' Resetting the flag to False drops the cached company, so the next access loads
				' it again.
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
#End Region

#Region "Inheritance Hierarchy properties"

		''' <summary>hidden property.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>hidden property.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

#End Region

		''' <summary>Returns the type value of this entity.</summary>
		<XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 13
			End Get
		End Property

	End Class
End Namespace
