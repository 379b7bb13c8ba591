Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Collections
Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports System.Xml

Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses

Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	''' <summary>
	''' Entiteitsklasse voor de entiteit 'ImportacionCampo'.
	''' </summary>
	<Serializable()> _
	Public Class ImportacionCampoEntity
		Inherits CommonEntityBase
		
		''' <summary>
		''' This holds the cached ImportacionCampoTipo. Nothing means it is not loaded, or no entity
		''' was found while ReturnsNewIfNotFound is off.
		''' </summary>
		Private WithEvents _importacionCampoTipo As ImportacionCampoTipoEntity
		Private _alwaysFetchImportacionCampoTipo As Boolean
		''' <summary>
		''' The already-fetched flag stops repeat loads. The always-fetch flag overrides it on every
		''' read.
		''' </summary>
		Private _alreadyFetchedImportacionCampoTipo As Boolean, _importacionCampoTipoReturnsNewIfNotFound As Boolean
		''' <summary>
		''' This holds the cached ImportacionTipo, with the same Nothing rules as above.
		''' </summary>
		Private WithEvents _importacionTipo As ImportacionTipoEntity
		Private _alwaysFetchImportacionTipo As Boolean
		Private _alreadyFetchedImportacionTipo As Boolean, _importacionTipoReturnsNewIfNotFound As Boolean

		''' <summary>
		''' These are shared by all instances and filled once by the shared constructor.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		''' <summary>
		''' The keys are field property names. Each maps to its own dictionary, and every one starts
		''' empty.
		''' </summary>
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#Region "Class Constructors"
		''' <summary> Statische CTor voor het instellen van de custom property hashtables. Is executed before the first instance of
		''' this entity class is referenced during application execution.</summary>
		Shared Sub New()
			' This runs once, before the first use of the class, so both dictionaries exist before
			' any instance reads them.
			SetupCustomPropertyHashtables()
		End Sub
		
		''' <summary>CTor</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub
		
		''' <summary>CTor</summary>
		Public Sub New(ByVal idImportacionCampo As Integer)
			' The row is fetched at once, with no validator and no prefetch path.
			Me.InitClassFetch(idImportacionCampo, Nothing, Nothing)
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal idImportacionCampo As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idImportacionCampo, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal idImportacionCampo As Integer, ByVal validator As IValidator)
			Me.InitClassFetch(idImportacionCampo, validator, Nothing)
		End Sub


		''' <summary>Protected CTor voor deserialisatie.</summary>
		''' <param name="info">De SerializationInfo-instantie.</param>
		''' <param name="context">Het StreamingContext-object.</param>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me._importacionCampoTipo = DirectCast(info.GetValue("_importacionCampoTipo", GetType(ImportacionCampoTipoEntity)), ImportacionCampoTipoEntity)
			If (Not Me._importacionCampoTipo Is Nothing) Then
				' OnEntityAfterSave is re-attached to the restored related entity. When the entity
				' is Nothing, no handler is added.
				AddHandler Me._importacionCampoTipo.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._importacionCampoTipoReturnsNewIfNotFound = info.GetBoolean("_importacionCampoTipoReturnsNewIfNotFound")

			Me._alwaysFetchImportacionCampoTipo = info.GetBoolean("_alwaysFetchImportacionCampoTipo")
			Me._alreadyFetchedImportacionCampoTipo = info.GetBoolean("_alreadyFetchedImportacionCampoTipo")
			Me._importacionTipo = DirectCast(info.GetValue("_importacionTipo", GetType(ImportacionTipoEntity)), ImportacionTipoEntity)
			If (Not Me._importacionTipo Is Nothing) Then
				AddHandler Me._importacionTipo.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._importacionTipoReturnsNewIfNotFound = info.GetBoolean("_importacionTipoReturnsNewIfNotFound")

			Me._alwaysFetchImportacionTipo = info.GetBoolean("_alwaysFetchImportacionTipo")
			Me._alreadyFetchedImportacionTipo = info.GetBoolean("_alreadyFetchedImportacionTipo")

			' This runs only after every relation member has been restored, because it works on
			' the completed instance.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor_AFTER_FixupDeserialization
			' __LLBLGENPRO_USER_CODE_REGION_END

		End Sub
#End Region


		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Select Case fieldIndex
				Case CInt(ImportacionCampoFieldIndex.IdImportacionTipo)
					' The foreign key now holds a new value, so the cached ImportacionTipo no
					' longer matches it. The old one is unlinked and signalled, but the FK fields
					' are not reset, because that would overwrite the value just set. Clearing the
					' flag makes the next read load by the new key.
					DesetupSyncImportacionTipo(True, False)
					Me._alreadyFetchedImportacionTipo = False
				Case CInt(ImportacionCampoFieldIndex.IdImportacionCampoTipo)
					' Same as above for the field-type relation. The FK is kept, the stale entity
					' is dropped and the next read reloads.
					DesetupSyncImportacionCampoTipo(True, False)
					Me._alreadyFetchedImportacionCampoTipo = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		Protected Overrides Sub PostReadXmlFixups()
			' After reading XML, a relation counts as loaded exactly when the XML carried it. A
			' carried entity is then not overwritten by lazy loading, and a missing one loads on
			' first access.
			Me._alreadyFetchedImportacionCampoTipo = (Not Me._importacionCampoTipo Is Nothing)
			Me._alreadyFetchedImportacionTipo = (Not Me._importacionTipo Is Nothing)

		End Sub
		
		' __LLBLGENPRO_USER_CODE_REGION_START PostReadXmlFixups
		' __LLBLGENPRO_USER_CODE_REGION_END

		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return ImportacionCampoEntity.GetRelationsForField(fieldName)
		End Function

		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			Dim toReturn As RelationCollection = New RelationCollection()
			' An unknown field name returns an empty collection, not an error.
			Select Case fieldName
				Case "ImportacionCampoTipo"
					toReturn.Add(ImportacionCampoEntity.Relations.ImportacionCampoTipoEntityUsingIdImportacionCampoTipo)
				Case "ImportacionTipo"
					toReturn.Add(ImportacionCampoEntity.Relations.ImportacionTipoEntityUsingIdImportacionTipo)
			End Select
			Return toReturn
		End Function


#If Not CF Then
		''' <summary>Stelt de entiteitsgegevens op in het meegegeven SerializationInfo-object.</summary>
		''' <param name="info">De SerializationInfo-instantie.</param>
		''' <param name="context">Het StreamingContext-object.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectInfo
			' __LLBLGENPRO_USER_CODE_REGION_END
			Dim entity As IEntity
			Dim collection As IEntityCollection = Nothing

			entity = Nothing
			entity = Nothing
			' An entity marked for deletion is serialized without its related entities, and
			' Nothing is stored under the key. The key names written here must match those read in
			' the deserialization constructor.
			If Not Me.MarkedForDeletion Then
				entity = Me._importacionCampoTipo
			End If
			info.AddValue("_importacionCampoTipo", entity)

			info.AddValue("_importacionCampoTipoReturnsNewIfNotFound", Me._importacionCampoTipoReturnsNewIfNotFound)

			info.AddValue("_alwaysFetchImportacionCampoTipo", Me._alwaysFetchImportacionCampoTipo)
			info.AddValue("_alreadyFetchedImportacionCampoTipo", Me._alreadyFetchedImportacionCampoTipo)
			entity = Nothing
			If Not Me.MarkedForDeletion Then
				entity = Me._importacionTipo
			End If
			info.AddValue("_importacionTipo", entity)

			info.AddValue("_importacionTipoReturnsNewIfNotFound", Me._importacionTipoReturnsNewIfNotFound)

			info.AddValue("_alwaysFetchImportacionTipo", Me._alwaysFetchImportacionTipo)
			info.AddValue("_alreadyFetchedImportacionTipo", Me._alreadyFetchedImportacionTipo)

			MyBase.GetObjectData(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectInfo_AFTER_SUPERCALL
			' __LLBLGENPRO_USER_CODE_REGION_END

		End Sub
#End If

		''' <summary> Zet alleen interne member vars. Er wordt NIET een onderliggende relatie gezet als de member var reeds een waarde bevat.</summary>
		''' <param name="propertyName">Naam van de property waarvoor het onderliggende object moet worden ingesteld.</param>
		''' <param name="entity">De entity waarnaar de relatie wordt gelegd.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "ImportacionCampoTipo"
					' The flag is set before the assignment, so a later read keeps the supplied
					' entity instead of lazy-loading over it. Unknown property names are ignored.
					Me._alreadyFetchedImportacionCampoTipo = True
					Me.ImportacionCampoTipo = DirectCast(entity, ImportacionCampoTipoEntity)
				Case "ImportacionTipo"
					Me._alreadyFetchedImportacionTipo = True
					Me.ImportacionTipo = DirectCast(entity, ImportacionTipoEntity)
				Case Else
			End Select
		End Sub

		''' <summary> Koppelt de opgegeven gerelateerde entiteit aan deze entiteit.</summary>
		''' <param name="relatedEntity">Te relateren entiteit.</param>
		''' <param name="fieldName">Naam van het veld dat verbonden is met de gerelateerde entiteit.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "ImportacionCampoTipo"
					Me.SetupSyncImportacionCampoTipo(relatedEntity)
					Exit Select
				Case "ImportacionTipo"
					Me.SetupSyncImportacionTipo(relatedEntity)
					Exit Select
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary>Ontkoppelt de opgegeven relatedEntity van deze entity. Indien nog nodig, worden de 1:1/M:1-zijde van de relatedEntity verwijderd.</summary>
		''' <param name="relatedEntity">De te ontkoppelen relatedEntity</param>
		''' <param name="fieldName">Naam van het veld dat verbonden is met de gerelateerde entiteit.</param>
		''' <param name="signalRelatedEntityManyToOne">Wanneer true, wordt ook de 1:m-zijde voor de te ontkoppelen entity ingesteld op null
		''' Als false, wordt alleen de referentie gewist van deze entity naar de gerelateerde entity.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "ImportacionCampoTipo"
					' The related side is not signalled again here, and IdImportacionCampoTipo is
					' reset to its default, so the row no longer points at the removed entity.
					Me.DesetupSyncImportacionCampoTipo(False, True)
					Exit Select
				Case "ImportacionTipo"
					' The related side is not signalled, and IdImportacionTipo is reset to its
					' default.
					Me.DesetupSyncImportacionTipo(False, True)
					Exit Select
				Case Else
					Exit Select
			End Select
		End Sub
		
		''' <summary> Retrieves the related entities of type 'ImportacionCampoTipoEntity' and 'ImportacionTipoEntity' on which this entity depends.</summary>
		''' <returns>A list with 0, 1 or 2 related entities.</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' These are the entities this row's foreign keys point to. A relation that is not
			' loaded is left out, so the list holds 0, 1 or 2 items.
			Dim toReturn As New List(Of IEntity)()
			If Not Me._importacionCampoTipo Is Nothing Then
				toReturn.Add(Me._importacionCampoTipo)
			End If
			If Not Me._importacionTipo Is Nothing Then
				toReturn.Add(Me._importacionTipo)
			End If
			Return toReturn
		End Function

		''' <summary> Retrieves the related entities which depend on this entity.</summary>
		''' <returns>An empty list.</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' Nothing depends on this entity, because it sits only on the foreign-key side of its
			' relations.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Retrieves all member entity collections of this entity.</summary>
		''' <returns>An empty list.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' This entity owns no collections of related entities.
			Dim toReturn As New List(Of IEntityCollection)()
			Return toReturn
		End Function
	
		' __LLBLGENPRO_USER_CODE_REGION_START CustomMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
#Region "Custom Entity specific code FetchUsingPK"


		''' <summary>
		''' Haalt de entiteit op met de opgegeven PK-waarde.
		''' </summary>

		''' <param name="idImportacionCampo"> The idImportacionCampo to use as the lookup value for the PK field.
		''' </param>

		Public Overloads Function FetchUsingPK(idImportacionCampo As Integer) As Boolean
			' Every FetchUsingPK overload ends in Fetch. Parameters left out are passed as
			' Nothing.
			Return FetchUsingPK(idImportacionCampo, DirectCast(Nothing, IPrefetchPath), DirectCast(Nothing, Context), DirectCast(Nothing, ExcludeIncludeFieldsList))
		End Function

		''' <summary>
		''' Haalt de entiteit op met de opgegeven PK-waarde.
		''' </summary>

		''' <param name="idImportacionCampo"> The idImportacionCampo to use as the lookup value for the PK field.
		''' </param>
		''' <param name="prefetchPathToUse">Prefetch path om mee op te halen.</param>
		Public Overloads Function FetchUsingPK(idImportacionCampo As Integer, prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idImportacionCampo, prefetchPathToUse, DirectCast(Nothing, Context), DirectCast(Nothing, ExcludeIncludeFieldsList))
		End Function

		''' <summary>
		''' Haalt de entiteit op met de opgegeven PK-waarde.
		''' </summary>

		''' <param name="idImportacionCampo"> The idImportacionCampo to use as the lookup value for the PK field.
		''' </param>
		''' <param name="prefetchPathToUse">Prefetch path om mee op te halen.</param>
		''' <param name="contextToUse">Contextobject om te gebruiken voor het ophalen. Indien niet opgegeven, wordt Nothing verondersteld.</param>
		Public Overloads Function FetchUsingPK(idImportacionCampo As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			Return Fetch(idImportacionCampo, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>
		''' Haalt de entiteit op met de opgegeven PK-waarde.
		''' </summary>

		''' <param name="idImportacionCampo"> The idImportacionCampo to use as the lookup value for the PK field.
		''' </param>
		''' <param name="prefetchPathToUse">Prefetch path om mee op te halen.</param>
		''' <param name="contextToUse">Contextobject om te gebruiken voor het ophalen. Indien niet opgegeven, wordt Nothing verondersteld.</param>
		''' <param name="excludedIncludedFields">BPF om te gebruiken voor uitgesloten/opgenomen velden. Indien niet opgegeven, worden geen velden uitgesloten of opgenomen.</param>
		Public Overloads Function FetchUsingPK(idImportacionCampo As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			' __LLBLGENPRO_USER_CODE_REGION_START FetchUsingPK
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return Fetch(idImportacionCampo, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

#End Region

		''' <summary> Herhaalt het ophalen van deze entiteit met de huidige PK-waarde.
		''' </summary>
		''' <returns>true als succesvol, anders false</returns>
		Public Overrides Function Refetch() As Boolean
			' __LLBLGENPRO_USER_CODE_REGION_START Refetch
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return Fetch(Me.IdImportacionCampo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Test of de waarde van een veld in de database NULL is.
		''' </summary>
		''' <param name="fieldIndex">De index van het ImportacionCampoFieldIndex-enumeratiepuntveld waarvan de waarde moet worden getest.</param>
		''' <returns>True als veld NULL is, anders false</returns>
		Public Function TestOriginalFieldValueForNull(fieldIndex As ImportacionCampoFieldIndex) As Boolean
			' IsNull reflects the value as read from the database. Unsaved changes are not
			' considered, unlike TestCurrentFieldValueForNull.
			Return Me.Fields(fieldIndex).IsNull
		End Function

		''' <summary>
		''' Test of de huidige waarde van een veld NULL is.
		''' </summary>
		''' <param name="fieldIndex">De index van het ImportacionCampoFieldIndex-enumeratiepuntveld en waarvan de waarde moet worden getest.</param>
		''' <returns>True als veld NULL is, anders false</returns>
		Public Function TestCurrentFieldValueForNull(fieldIndex As ImportacionCampoFieldIndex) As Boolean
			' This tests the current in-memory value, including unsaved changes.
			Return Me.CheckIfCurrentFieldValueIsNull(fieldIndex)
		End Function

		''' <summary>
		''' Retrieves all relations of this entity.
		''' </summary>
		''' <returns>List of all entity relations for which this entity is either a source or a target.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			' __LLBLGENPRO_USER_CODE_REGION_START GetAllRelations
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return New ImportacionCampoRelations().GetAllRelations()
		End Function
		
		''' <summary>Retrieves the related entity of type 'ImportacionCampoTipoEntity', using a relation of type '1:1'</summary>
		''' <returns>A fetched entity of type 'ImportacionCampoTipoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleImportacionCampoTipo() As ImportacionCampoTipoEntity
			Return Me.GetSingleImportacionCampoTipo(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ImportacionCampoTipoEntity', using a relation of type '1:1'</summary>
		''' <param name="forceFetch">Indien ingesteld, wordt de gerelateerde entiteit opgehaald, ook als deze al eerder is opgehaald.</param>
		''' <returns>A fetched entity of type 'ImportacionCampoTipoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleImportacionCampoTipo(forceFetch As Boolean) As ImportacionCampoTipoEntity
			' Lazy loading runs only when the entity is not yet loaded, or when forceFetch or
			' AlwaysFetchImportacionCampoTipo asks for it. It never runs while serializing,
			' deserializing or in design mode, so those paths get the cached reference, which may
			' be Nothing, and never read the database.
			If (Not Me._alreadyFetchedImportacionCampoTipo Or forceFetch Or Me._alwaysFetchImportacionCampoTipo) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' __LLBLGENPRO_USER_CODE_REGION_START GetSingleImportacionCampoTipo1
				' __LLBLGENPRO_USER_CODE_REGION_END
				Dim shouldProcess As Boolean
				Dim relatedEntity As ImportacionCampoTipoEntity
				Dim doFetch As Boolean

				doFetch = Me.CheckIfLazyLoadingShouldOccur(ImportacionCampoEntity.Relations.ImportacionCampoTipoEntityUsingIdImportacionCampoTipo)
				' This instance is both the fetch target and the fallback. When nothing is found
				' and ReturnsNewIfNotFound is set, it is what the caller gets back.
				relatedEntity = New ImportacionCampoTipoEntity()

				If Me.ParticipatesInTransaction Then Me.Transaction.Add(relatedEntity)
				shouldProcess = False
				If doFetch Then
					shouldProcess = relatedEntity.FetchUsingPK(Me.IdImportacionCampoTipo)
				End If
				If shouldProcess Then
					' __LLBLGENPRO_USER_CODE_REGION_START GetSingleImportacionCampoTipo2
					' __LLBLGENPRO_USER_CODE_REGION_END
					If Not (Me.ActiveContext Is Nothing) Then
						' When a context is active, the instance that context already tracks for
						' the same entity replaces the freshly fetched one. Callers within one
						' context then share a single object.
						relatedEntity = DirectCast(Me.ActiveContext.Get(relatedEntity), ImportacionCampoTipoEntity)
					End If
					' The assignment goes through the property, not the field, so the related
					' entity's SetRelatedEntity is called and the two-way link is set up.
					Me.ImportacionCampoTipo = relatedEntity
					' __LLBLGENPRO_USER_CODE_REGION_START GetSingleImportacionCampoTipo3
					' __LLBLGENPRO_USER_CODE_REGION_END
				Else
					If Me._importacionCampoTipoReturnsNewIfNotFound Then
						' AndAlso binds tighter than OrElse, so this means doFetch OrElse
						' _importacionCampoTipo Is Nothing. If a fetch was tried and found no row,
						' the reference becomes a new empty entity. If lazy loading was skipped,
						' an existing reference is kept and only an empty slot is filled.
						If doFetch OrElse Not doFetch AndAlso (Me._importacionCampoTipo Is Nothing) Then
							Me.ImportacionCampoTipo = relatedEntity
						End If
					Else
						' With ReturnsNewIfNotFound off, both a failed fetch and a skipped fetch
						' leave the reference as Nothing.
						Me.ImportacionCampoTipo = Nothing
					End If
				End If
				' The flag records only a successful fetch. After a miss, the next read tries the
				' database again, even though a new empty entity may now be cached.
				Me._alreadyFetchedImportacionCampoTipo = shouldProcess
				If Me.ParticipatesInTransaction AndAlso Not shouldProcess Then
					Me.Transaction.Remove(relatedEntity)
				End If
			End If
			Return Me._importacionCampoTipo
		End Function
		
		''' <summary>Retrieves the related entity of type 'ImportacionTipoEntity', using a relation of type '1:1'</summary>
		''' <returns>A fetched entity of type 'ImportacionTipoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleImportacionTipo() As ImportacionTipoEntity
			Return Me.GetSingleImportacionTipo(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ImportacionTipoEntity', using a relation of type '1:1'</summary>
		''' <param name="forceFetch">Indien ingesteld, wordt de gerelateerde entiteit opgehaald, ook als deze al eerder is opgehaald.</param>
		''' <returns>A fetched entity of type 'ImportacionTipoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleImportacionTipo(forceFetch As Boolean) As ImportacionTipoEntity
			If (Not Me._alreadyFetchedImportacionTipo Or forceFetch Or Me._alwaysFetchImportacionTipo) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' __LLBLGENPRO_USER_CODE_REGION_START GetSingleImportacionTipo1
				' __LLBLGENPRO_USER_CODE_REGION_END
				Dim shouldProcess As Boolean
				Dim relatedEntity As ImportacionTipoEntity
				Dim doFetch As Boolean

				doFetch = Me.CheckIfLazyLoadingShouldOccur(ImportacionCampoEntity.Relations.ImportacionTipoEntityUsingIdImportacionTipo)
				relatedEntity = New ImportacionTipoEntity()

				If Me.ParticipatesInTransaction Then Me.Transaction.Add(relatedEntity)
				shouldProcess = False
				If doFetch Then
					shouldProcess = relatedEntity.FetchUsingPK(Me.IdImportacionTipo)
				End If
				If shouldProcess Then
					' __LLBLGENPRO_USER_CODE_REGION_START GetSingleImportacionTipo2
					' __LLBLGENPRO_USER_CODE_REGION_END
					If Not (Me.ActiveContext Is Nothing) Then
						relatedEntity = DirectCast(Me.ActiveContext.Get(relatedEntity), ImportacionTipoEntity)
					End If
					Me.ImportacionTipo = relatedEntity
					' __LLBLGENPRO_USER_CODE_REGION_START GetSingleImportacionTipo3
					' __LLBLGENPRO_USER_CODE_REGION_END
				Else
					If Me._importacionTipoReturnsNewIfNotFound Then
						' AndAlso binds tighter than OrElse, so this means doFetch OrElse
						' _importacionTipo Is Nothing. A failed fetch installs a new empty entity.
						' A skipped fetch only fills an empty slot and leaves an existing
						' reference alone.
						If doFetch OrElse Not doFetch AndAlso (Me._importacionTipo Is Nothing) Then
							Me.ImportacionTipo = relatedEntity
						End If
					Else
						Me.ImportacionTipo = Nothing
					End If
				End If
				' Only a successful fetch counts as loaded, so after a miss the next read queries
				' again.
				Me._alreadyFetchedImportacionTipo = shouldProcess
				If Me.ParticipatesInTransaction AndAlso Not shouldProcess Then
					Me.Transaction.Remove(relatedEntity)
				End If
			End If
			Return Me._importacionTipo
		End Function

		''' <summary>
		''' Voegt de interne gerelateerde entiteiten toe aan de actieve context.
		''' </summary>
		Protected Overrides Sub AddInternalsToContext()
			If Not (Me._importacionCampoTipo Is Nothing) Then
				Me._importacionCampoTipo.ActiveContext = MyBase.ActiveContext
			End If
			If Not (Me._importacionTipo Is Nothing) Then
				Me._importacionTipo.ActiveContext = MyBase.ActiveContext
			End If
		End Sub

		''' <summary>
		''' Voegt deze nieuwe entiteit in de onderliggende opslag in.
		''' </summary>
		''' <returns>true als de invoegbewerking is geslaagd, anders false.</returns>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As ImportacionCampoDAO = DirectCast(Me.CreateDAOInstance(), ImportacionCampoDAO)
			' The insert runs in this entity's transaction, if it has one.
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		''' <summary>
		''' Werkt deze entiteit bij in het onderliggende opslagmechanisme.
		''' </summary>
		''' <returns>True als bijwerken is geslaagd, false als de entiteit niet is gewijzigd (er is niets te bewaren) of als bijwerken is mislukt.
		''' </returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ImportacionCampoDAO = DirectCast(Me.CreateDAOInstance(), ImportacionCampoDAO)
			' False also covers the case where no field changed and there was nothing to write.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		''' <summary>
		''' Werkt deze entiteit bij in het onderliggende opslagmechanisme, gebruikmakend van het opgegeven updateRestriction. Als de updateRestriction niet true oplevert, wordt deze entiteit niet bijgewerkt.
		''' </summary>
		''' <returns>True als bijwerken is geslaagd, false als de entiteit niet is gewijzigd (er is niets te bewaren) of als bijwerken is mislukt.
		''' </returns>
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			Dim dao As ImportacionCampoDAO = DirectCast(Me.CreateDAOInstance(), ImportacionCampoDAO)
			' The row is written only if updateRestriction holds. Otherwise the result is False
			' and nothing changes.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			Me.OnInitializing()
			Me.Fields = Me.CreateFields()
			' A new entity is inserted on save, not updated.
			Me.IsNew = True

			' The validator is set before InitClassMembers, so member setup already sees it.
			Validator = validatorToUse
			InitClassMembers()

            ' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
            ' __LLBLGENPRO_USER_CODE_REGION_END

			Me.OnInitialized()

		End Sub

		''' <summary> Creëert velden array</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionCampoEntity)
		End Function

		''' <summary> Creëert een nieuw transactieobject</summary>
		''' <param name="levelOfIsolation">Het mogelijke isolatieniveau.</param>
		''' <param name="name">De naam van de transactie.</param>
		Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
			Return New HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creëert een nieuw aanbieder-exemplaar van het ITypeDefaultValue dat voor deze entiteit wordt gebruikt. Kan in afgeleide klassen worden overschreven om een aangepaste implementatie te geven.</summary>
		''' <returns>aanbieder-exemplaar</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary> Retrieves all related entities which are directly related to this instance via a many-to-one or one-to-one relation in a dictionary, with as key
		''' the name of the property targeting the related entity.</summary>
		''' <returns>A Dictionary instance with PropertyName-Related entity mappings. This will only contain related entity references of type many-to-one or one-to-one,
		''' in other words, 1:1 or 1:M/M:1 related references.</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			' Both keys are always present, and a value is Nothing when the relation is not
			' loaded.
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			toReturn.Add("ImportacionCampoTipo", Me._importacionCampoTipo)
			toReturn.Add("ImportacionTipo", Me._importacionTipo)
			Return toReturn
		End Function

		''' <summary>Inits this entity with the passed in values, using the passed in validator instance</summary>
		''' <param name="validator">The validator object for this ImportacionCampoEntity</param>
		Protected Overridable Sub InitClassFetch(idImportacionCampo As Integer, validator As IValidator, prefetchPathToUse As IPrefetchPath)
			Me.OnInitializing()
			Me.Validator = validator
			' The relation members are reset before the fetch, so a prefetch path can fill them.
			InitClassMembers()
			Me.Fields = CreateFields()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END

						Dim isFound As Boolean
			' The constructor reads the database at once. If no row matches, the result is a new
			' entity rather than an exception. For example, New ImportacionCampoEntity(42) with no
			' such row gives IsNew = True, and saving it inserts.
			isFound = Me.Fetch(idImportacionCampo, prefetchPathToUse, Nothing, Nothing)
			Me.IsNew = Not isFound

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetchEnd
			' __LLBLGENPRO_USER_CODE_REGION_END


			Me.OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			Me._importacionCampoTipo = Nothing
			' By default a related entity that is not found comes back as a new empty entity, not
			' Nothing.
			Me._importacionCampoTipoReturnsNewIfNotFound = True
			Me._alwaysFetchImportacionCampoTipo = False
			Me._alreadyFetchedImportacionCampoTipo = False
			Me._importacionTipo = Nothing
			Me._importacionTipoReturnsNewIfNotFound = True
			Me._alwaysFetchImportacionTipo = False
			Me._alreadyFetchedImportacionTipo = False

			PerformDependencyInjection()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			' __LLBLGENPRO_USER_CODE_REGION_END

			Me.OnInitClassMembersComplete()
		End Sub

		''' <summary> Met de custom properties hashtable vullen.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Each field gets a separate empty dictionary, so adding to one does not affect the
			' others.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()

			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdImportacionCampo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdImportacionTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdImportacionCampoTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreImportacionCampo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsRequeridoImportacionCampo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FormatImportacionCampo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("LongitudMaximaImportacionCampo", fieldHashtable)
		End Sub

		''' <summary> Handles property change events of properties in related entities.</summary>
		''' <param name="sender">The sender of the event</param>
		''' <param name="e">The PropertyChangedEventArgs instance</param>
		Private Sub OnImportacionCampoTipoPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			' No property of the related entity is mirrored here, so every change is ignored.
			Select Case e.PropertyName
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary>Ontkoppelt de sync-logica voor lid-data rond de relatie 'ImportacionCampoTipo'</summary>
		''' <param name="signalRelatedEntity">Indien true, krijgt de gerelateerde entiteit een melding van de ontkoppeling.</param>
		''' <param name="resetFKFields">Indien ingesteld op true, worden de FK-velden van deze entiteit op hun standaard waarden ingesteld.</param>
		Private Sub DesetupSyncImportacionCampoTipo(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			Me.PerformDesetupSyncRelatedEntity(_importacionCampoTipo, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnImportacionCampoTipoPropertyChanged), "ImportacionCampoTipo", ImportacionCampoEntity.Relations.ImportacionCampoTipoEntityUsingIdImportacionCampoTipo, True, signalRelatedEntity, "ImportacionCampo", resetFKFields, New Integer() { CInt(ImportacionCampoFieldIndex.IdImportacionCampoTipo) } )
			' The field is cleared after the base call, so the reference is Nothing even when no
			' entity was linked.
			Me._importacionCampoTipo = Nothing
		End Sub

		''' <summary> Stelt de bidirectionele sync-logica in voor lid-data rond de relatie 'ImportacionCampoTipo'</summary>
		''' <param name="relatedEntity">De nieuwe gerelateerde entiteit waarvoor de relatie moet worden ingesteld.</param>
		Private Sub SetupSyncImportacionCampoTipo(ByVal relatedEntity As IEntity)
			' Assigning the same instance does nothing, so repeated assignment never resets the FK
			' or rewires handlers.
			If Me._importacionCampoTipo IsNot relatedEntity Then
				' The old link is torn down first, with its FK reset and the old entity signalled,
				' and only then is the new one wired. If relatedEntity is Nothing, this leaves the
				' relation empty.
				DesetupSyncImportacionCampoTipo(True, True)
				Me._importacionCampoTipo = DirectCast(relatedEntity, ImportacionCampoTipoEntity)
				Me.PerformSetupSyncRelatedEntity(Me._importacionCampoTipo, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnImportacionCampoTipoPropertyChanged), "ImportacionCampoTipo", ImportacionCampoEntity.Relations.ImportacionCampoTipoEntityUsingIdImportacionCampoTipo, True, Me._alreadyFetchedImportacionCampoTipo, New String(){ })
			End If
		End Sub
		
		''' <summary> Handles property change events of properties in related entities.</summary>
		''' <param name="sender">The sender of the event</param>
		''' <param name="e">The PropertyChangedEventArgs instance</param>
		Private Sub OnImportacionTipoPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			' No property of ImportacionTipo is mirrored, so changes are ignored.
			Select Case e.PropertyName
				Case Else
					Exit Select
			End Select
		End Sub

		''' <summary>Ontkoppelt de sync-logica voor lid-data rond de relatie 'ImportacionTipo'</summary>
		''' <param name="signalRelatedEntity">Indien true, krijgt de gerelateerde entiteit een melding van de ontkoppeling.</param>
		''' <param name="resetFKFields">Indien ingesteld op true, worden de FK-velden van deze entiteit op hun standaard waarden ingesteld.</param>
		Private Sub DesetupSyncImportacionTipo(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			Me.PerformDesetupSyncRelatedEntity(_importacionTipo, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnImportacionTipoPropertyChanged), "ImportacionTipo", ImportacionCampoEntity.Relations.ImportacionTipoEntityUsingIdImportacionTipo, True, signalRelatedEntity, "ImportacionCampo", resetFKFields, New Integer() { CInt(ImportacionCampoFieldIndex.IdImportacionTipo) } )
			' The reference is always cleared, linked or not.
			Me._importacionTipo = Nothing
		End Sub

		''' <summary> Stelt de bidirectionele sync-logica in voor lid-data rond de relatie 'ImportacionTipo'</summary>
		''' <param name="relatedEntity">De nieuwe gerelateerde entiteit waarvoor de relatie moet worden ingesteld.</param>
		Private Sub SetupSyncImportacionTipo(ByVal relatedEntity As IEntity)
			' The same instance does nothing. Otherwise the old link is removed with its FK reset
			' before the new one is wired.
			If Me._importacionTipo IsNot relatedEntity Then
				DesetupSyncImportacionTipo(True, True)
				Me._importacionTipo = DirectCast(relatedEntity, ImportacionTipoEntity)
				Me.PerformSetupSyncRelatedEntity(Me._importacionTipo, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnImportacionTipoPropertyChanged), "ImportacionTipo", ImportacionCampoEntity.Relations.ImportacionTipoEntityUsingIdImportacionTipo, True, Me._alreadyFetchedImportacionTipo, New String(){ })
			End If
		End Sub
		
		''' <summary> Haalt de entiteit op.</summary>
		''' <param name="idImportacionCampo">PK waarde van de entiteit die moet worden opgehaald</param>
		''' <param name="prefetchPathToUse">Prefetch path om mee op te halen.</param>
		''' <param name="contextToUse">Contextobject. Gebruik het opgegeven contextobject bij het ophalen van de entiteitsgegevens</param>
		''' <param name="excludedIncludedFields">BPF om te gebruiken voor uitgesloten/opgenomen velden. Indien niet opgegeven, worden geen velden uitgesloten of opgenomen.</param>
		''' <returns>true als de entiteit is opgehaald, anders false</returns>
		Private Function Fetch(ByVal idImportacionCampo As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				Me.OnFetch()

				Dim dao As IDao = CreateDAOInstance()
				' The key goes straight into the first field, and FetchExisting looks the row up
				' by it. Refetch passes the current IdImportacionCampo the same way.
				Me.Fields(0).ForcedCurrentValueWrite(idImportacionCampo)

				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)

				' A missing row does not raise an error here. It only leaves the state different
				' from Fetched, so the caller gets False.
				Return (Me.Fields.State = EntityState.Fetched)
			Finally
				' OnFetchComplete runs even when the DAO throws, so it always pairs with OnFetch.
				Me.OnFetchComplete()
			End Try
		End Function

		''' <summary>
		''' Creëert en retourneert een DaoClass-instantie voor deze entiteit.
		''' </summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateImportacionCampoDAO()
		End Function
		
		''' <summary>Creëert de EntityFactory van hetzelfde type als deze entiteit.</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ImportacionCampoEntityFactory()
		End Function
#If Not CF Then
		#Region "Class Property Declarations"
		''' <summary>Geeft een nieuw relatie-object terug met de relaties van deze entiteit.</summary>
		''' <value> De relaties van deze entiteit.</value>
		Public Shared ReadOnly Property Relations() As RelationClasses.ImportacionCampoRelations
			Get
				' Each call returns a new relations object, so nothing is shared between callers.
				Return New RelationClasses.ImportacionCampoRelations()
			End Get
		End Property
		
		''' <summary> Verkrijgt de custom properties voor deze entiteit.</summary>
		''' <value> De custom properties voor deze entiteit.</value>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		#Region "Related Entity accessors"
		Public Shared ReadOnly Property PrefetchPathImportacionCampoTipo() As IPrefetchPathElement
			Get
				' The (0) index relies on GetRelationsForField adding exactly one relation for
				' "ImportacionCampoTipo". 25 is the value LLBLGenProEntityTypeValue returns.
				Return New PrefetchPathElement(New ImportacionCampoTipoCollection(), CType(GetRelationsForField("ImportacionCampoTipo")(0), IEntityRelation), 25, 26, 0, Nothing, Nothing, Nothing, "ImportacionCampoTipo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathImportacionTipo() As IPrefetchPathElement
			Get
				' The (0) index relies on GetRelationsForField adding exactly one relation for
				' "ImportacionTipo".
				Return New PrefetchPathElement(New ImportacionTipoCollection(), CType(GetRelationsForField("ImportacionTipo")(0), IEntityRelation), 25, 27, 0, Nothing, Nothing, Nothing, "ImportacionTipo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		#End Region	

		''' <summary> Verkrijgt de naam van deze entiteit.</summary>
		<System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ImportacionCampoEntity"
			End Get
		End Property

		''' <summary> Verkrijgt de custom properties voor de huidige entiteit.</summary>
		''' <value> De custom properties van de entiteit.</value>
		<System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return ImportacionCampoEntity.CustomProperties
			End Get
		End Property

		''' <summary> Verkrijgt de custom properties voor de velden van deze entiteit.</summary>
		''' <value> De custom properties van de velden.</value>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary> Verkrijgt de custom properties voor een veld voor de huidige entiteit.</summary>
		''' <value> Het veld custom properties voor de huidige entiteit.</value>
		<System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return ImportacionCampoEntity.FieldsCustomProperties
			End Get
		End Property

		#End Region
#End If
		#Region "Custom Entity properties"
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityProperties
		' __LLBLGENPRO_USER_CODE_REGION_END

		''' <summary>
		''' Verkrijgt of zet de IdImportacionCampo-waarde van het veld.
		''' Veld behoort tot de PK.
		''' </summary>
		Public Overridable Property IdImportacionCampo() As Integer
			Get
				Return Me.GetValue(ImportacionCampoFieldIndex.IdImportacionCampo, True)
			End Get
			Set(Value As Integer)
				Me.SetValue(ImportacionCampoFieldIndex.IdImportacionCampo, Value, True)
			End Set
		End Property

		''' <summary>
		''' Verkrijgt of zet de IdImportacionTipo-waarde van het veld.
		''' </summary>
		Public Overridable Property IdImportacionTipo() As Integer
			Get
				Return Me.GetValue(ImportacionCampoFieldIndex.IdImportacionTipo, True)
			End Get
			Set(Value As Integer)
				Me.SetValue(ImportacionCampoFieldIndex.IdImportacionTipo, Value, True)
			End Set
		End Property

		''' <summary>
		''' Verkrijgt of zet de IdImportacionCampoTipo-waarde van het veld.
		''' </summary>
		Public Overridable Property IdImportacionCampoTipo() As Integer
			Get
				Return Me.GetValue(ImportacionCampoFieldIndex.IdImportacionCampoTipo, True)
			End Get
			Set(Value As Integer)
				Me.SetValue(ImportacionCampoFieldIndex.IdImportacionCampoTipo, Value, True)
			End Set
		End Property

		''' <summary>
		''' Verkrijgt of zet de NombreImportacionCampo-waarde van het veld.
		''' </summary>
		Public Overridable Property NombreImportacionCampo() As String
			Get
				Return Me.GetValue(ImportacionCampoFieldIndex.NombreImportacionCampo, True)
			End Get
			Set(Value As String)
				Me.SetValue(ImportacionCampoFieldIndex.NombreImportacionCampo, Value, True)
			End Set
		End Property

		''' <summary>
		''' Verkrijgt of zet de EsRequeridoImportacionCampo-waarde van het veld.
		''' </summary>
		Public Overridable Property EsRequeridoImportacionCampo() As Boolean
			Get
				Return Me.GetValue(ImportacionCampoFieldIndex.EsRequeridoImportacionCampo, True)
			End Get
			Set(Value As Boolean)
				Me.SetValue(ImportacionCampoFieldIndex.EsRequeridoImportacionCampo, Value, True)
			End Set
		End Property

		''' <summary>
		''' Verkrijgt of zet de FormatImportacionCampo-waarde van het veld.
		''' </summary>
		Public Overridable Property FormatImportacionCampo() As String
			Get
				Return Me.GetValue(ImportacionCampoFieldIndex.FormatImportacionCampo, True)
			End Get
			Set(Value As String)
				Me.SetValue(ImportacionCampoFieldIndex.FormatImportacionCampo, Value, True)
			End Set
		End Property

		''' <summary>
		''' Verkrijgt of zet de LongitudMaximaImportacionCampo-waarde van het veld.
		''' </summary>
		Public Overridable Property LongitudMaximaImportacionCampo() As Integer
			Get
				Return Me.GetValue(ImportacionCampoFieldIndex.LongitudMaximaImportacionCampo, True)
			End Get
			Set(Value As Integer)
				Me.SetValue(ImportacionCampoFieldIndex.LongitudMaximaImportacionCampo, Value, True)
			End Set
		End Property
		
		' __LLBLGENPRO_USER_CODE_REGION_START Additional_FieldProperties
		' __LLBLGENPRO_USER_CODE_REGION_END
		
		#End Region
		
		#Region "Related Entity Property accessors"
		
		#Region "OneToOne"

		'Met behulp van de 'Relation'-klasse 'ImportacionCampoEntity.Relations.ImportacionCampoTipoEntityUsingIdImportacionCampoTipo'
		<System.ComponentModel.Browsable(False)>  _
		Public Overridable Property ImportacionCampoTipo() As ImportacionCampoTipoEntity
			Get
				' Reading the property may query the database. See GetSingleImportacionCampoTipo.
				Return Me.GetSingleImportacionCampoTipo(False)
			End Get
			Set(value As ImportacionCampoTipoEntity)
				' During deserialization the link is wired directly. Otherwise the change is
				' handed to the related entity, with "ImportacionCampo" as the name of this side.
				' Setting Nothing when nothing is linked does nothing, and so does setting the
				' instance already linked.
				If Me.IsDeserializing Then	
					Me.SetupSyncImportacionCampoTipo(value)
				Else
					If value Is Nothing Then
						If Not Me._importacionCampoTipo Is Nothing Then
							Me._importacionCampoTipo.UnsetRelatedEntity(Me, "ImportacionCampo")
						End If
					Else
						If Me._importacionCampoTipo IsNot value Then
							value.SetRelatedEntity(Me, "ImportacionCampo")
						End If
					End If
				End If
			End Set
		End Property
		<System.ComponentModel.Browsable(False)>  _
		Public Property AlwaysFetchImportacionCampoTipo() As Boolean
			Get
				Return Me._alwaysFetchImportacionCampoTipo
			End Get
			Set(value As Boolean)
				Me._alwaysFetchImportacionCampoTipo = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)>  _
		Public Property AlreadyFetchedImportacionCampoTipo() As Boolean
			Get
				Return Me._alreadyFetchedImportacionCampoTipo
			End Get
			Set(value As Boolean)
				' Switching from True to False drops the cached reference, so the next read
				' lazy-loads. Setting True keeps whatever is cached, even Nothing, and stops
				' further lazy loads.
				If Me._alreadyFetchedImportacionCampoTipo AndAlso Not value Then
					Me.DesetupSyncImportacionCampoTipo(True, False)
				End If
				Me._alreadyFetchedImportacionCampoTipo = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)>  _
		Public Property ImportacionCampoTipoReturnsNewIfNotFound() As Boolean
			Get
				Return Me._importacionCampoTipoReturnsNewIfNotFound
			End Get
			Set(value As Boolean)
				Me._importacionCampoTipoReturnsNewIfNotFound = value
			End Set
		End Property
		
		#End Region
		#Region "Many-to-One"
		' __LLBLGENPRO_USER_CODE_REGION_START Many-to-One
		' __LLBLGENPRO_USER_CODE_REGION_END
		#End Region
		#Region "OneToOne"

		'Met behulp van de 'Relation'-klasse 'ImportacionCampoEntity.Relations.ImportacionTipoEntityUsingIdImportacionTipo'
		<System.ComponentModel.Browsable(False)>  _
		Public Overridable Property ImportacionTipo() As ImportacionTipoEntity
			Get
				' Reading the property may query the database through GetSingleImportacionTipo.
				Return Me.GetSingleImportacionTipo(False)
			End Get
			Set(value As ImportacionTipoEntity)
				' During deserialization the link is wired directly. Otherwise the related entity
				' receives the change under the name "ImportacionCampo".
				If Me.IsDeserializing Then	
					Me.SetupSyncImportacionTipo(value)
				Else
					If value Is Nothing Then
						If Not Me._importacionTipo Is Nothing Then
							Me._importacionTipo.UnsetRelatedEntity(Me, "ImportacionCampo")
						End If
					Else
						If Me._importacionTipo IsNot value Then
							value.SetRelatedEntity(Me, "ImportacionCampo")
						End If
					End If
				End If
			End Set
		End Property
		<System.ComponentModel.Browsable(False)>  _
		Public Property AlwaysFetchImportacionTipo() As Boolean
			Get
				Return Me._alwaysFetchImportacionTipo
			End Get
			Set(value As Boolean)
				Me._alwaysFetchImportacionTipo = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)>  _
		Public Property AlreadyFetchedImportacionTipo() As Boolean
			Get
				Return Me._alreadyFetchedImportacionTipo
			End Get
			Set(value As Boolean)
				' Switching from True to False clears the cached ImportacionTipo so the next read
				' reloads it. Setting True leaves the cache as is.
				If Me._alreadyFetchedImportacionTipo AndAlso Not value Then
					Me.DesetupSyncImportacionTipo(True, False)
				End If
				Me._alreadyFetchedImportacionTipo = value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)>  _
		Public Property ImportacionTipoReturnsNewIfNotFound() As Boolean
			Get
				Return Me._importacionTipoReturnsNewIfNotFound
			End Get
			Set(value As Boolean)
				Me._importacionTipoReturnsNewIfNotFound = value
			End Set
		End Property
		
		#End Region
		#Region "Many-to-One"
		' __LLBLGENPRO_USER_CODE_REGION_START Many-to-One
		' __LLBLGENPRO_USER_CODE_REGION_END
		#End Region
		#End Region

		''' <summary> Geeft aan in welk type overervingshiërarchie deze entiteit zich bevindt.</summary>
		<System.Xml.Serialization.XmlIgnore(), System.ComponentModel.Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary> Geeft aan of deze entiteit een subtype is.</summary>
		<System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary> Verkrijgt de typewaarde van deze entiteit.</summary>
		<System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' Prefetch paths built from this entity use the same value.
				Return 25
			End Get
		End Property

		''' <summary> Namen van de gerelateerde leden van deze entiteit.</summary>
		Public NotInheritable Class MemberNames
			Public Shared ReadOnly ImportacionCampoTipo As String = "ImportacionCampoTipo"
			Public Shared ReadOnly ImportacionTipo As String = "ImportacionTipo"

			''' <summary>
			''' The private constructor means the class only exposes its shared names.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
