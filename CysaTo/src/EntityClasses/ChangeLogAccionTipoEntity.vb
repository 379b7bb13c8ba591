Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Runtime.Serialization
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses
Imports CysaTo.CollectionClasses
Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'ChangeLogAccionTipo'.</summary>
    <Serializable()> _
    Public Class ChangeLogAccionTipoEntity
        Inherits CommonEntityBase

#Region "Class Member Declarations"
            Private WithEvents _changeLog As ChangeLogCollection
			Private _alwaysFetchChangeLog, _alreadyFetchedChangeLog As Boolean
            Private WithEvents _changeLogAreaCollectionViaChangeLog As ChangeLogAreaCollection
			Private _alwaysFetchChangeLogAreaCollectionViaChangeLog, _alreadyFetchedChangeLogAreaCollectionViaChangeLog As Boolean
            Private WithEvents _empresaCollectionViaChangeLog As EmpresaCollection
			Private _alwaysFetchEmpresaCollectionViaChangeLog, _alreadyFetchedEmpresaCollectionViaChangeLog As Boolean
            Private WithEvents _usuarioCollectionViaChangeLog As UsuarioCollection
			Private _alwaysFetchUsuarioCollectionViaChangeLog, _alreadyFetchedUsuarioCollectionViaChangeLog As Boolean
            'custom property hashtable
			Private Shared _customProperties As Dictionary(Of String, String)
			Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

        ''' <summary>Static CTor for setting up custom property hashtables.</summary>
		Shared Sub New()
            ' Runs once per type before first use. The dictionaries are shared by all instances.
            SetupCustomPropertyHashtables()
        End Sub

		''' <summary>CTor</summary>
        Public Sub New() 
            ' No validator is set, and the entity starts new with empty fields.
            InitClassEmpty(nothing)
        End Sub

        ''' <summary>CTor</summary>
		Public Sub New(idchangeLogAccionTipo As Integer)			
            ' Fetches on construction. Check IsNew afterwards to know whether the row existed.
            InitClassFetch(idchangeLogAccionTipo, Nothing, Nothing)
		End Sub
		
		''' <summary>CTor</summary>
		Public Sub New(idchangeLogAccionTipo As Integer, prefetchPathToUse As IPrefetchPath)
            InitClassFetch(idchangeLogAccionTipo, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(idchangeLogAccionTipo As Integer, validator As IValidator)			
            InitClassFetch(idchangeLogAccionTipo, validator, Nothing)
		End Sub

		''' <summary>Protected CTor for deserialization</summary>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			MyBase.New(info, context)
			' The collections may come back as Nothing when the entity was serialized while marked
			' for deletion.
			_changeLog = CType(info.GetValue("_changeLog", GetType(ChangeLogCollection)), ChangeLogCollection)
			_alwaysFetchChangeLog = info.GetBoolean("_alwaysFetchChangeLog")
			_alreadyFetchedChangeLog = info.GetBoolean("_alreadyFetchedChangeLog")
			_changeLogAreaCollectionViaChangeLog = CType(info.GetValue("_changeLogAreaCollectionViaChangeLog", GetType(ChangeLogAreaCollection)), ChangeLogAreaCollection)
			_alwaysFetchChangeLogAreaCollectionViaChangeLog = info.GetBoolean("_alwaysFetchChangeLogAreaCollectionViaChangeLog")
			_alreadyFetchedChangeLogAreaCollectionViaChangeLog = info.GetBoolean("_alreadyFetchedChangeLogAreaCollectionViaChangeLog")
			_empresaCollectionViaChangeLog = CType(info.GetValue("_empresaCollectionViaChangeLog", GetType(EmpresaCollection)), EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaChangeLog = info.GetBoolean("_alwaysFetchEmpresaCollectionViaChangeLog")
			_alreadyFetchedEmpresaCollectionViaChangeLog = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaChangeLog")
			_usuarioCollectionViaChangeLog = CType(info.GetValue("_usuarioCollectionViaChangeLog", GetType(UsuarioCollection)), UsuarioCollection)
			_alwaysFetchUsuarioCollectionViaChangeLog = info.GetBoolean("_alwaysFetchUsuarioCollectionViaChangeLog")
			_alreadyFetchedUsuarioCollectionViaChangeLog = info.GetBoolean("_alreadyFetchedUsuarioCollectionViaChangeLog")

			' Runs after all members are restored, so the base class can rewire fields and
			' persistence info against the loaded state.
			FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub
        
		''' <summary>Gets fired when a fk field is changed. It takes the original Pk value of the related entity it points to,
		''' if available. If not, the CTOR of the fk field and the PK of the related entity are compared and if different,
		''' the original PK value of that related entity is saved. This is done to enable the proper persistence of the 
		''' current PK value when the Pk of the related entity has been changed (which is called PK Fixup).</summary>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
			Dim field = CType(fieldIndex, ChangeLogAccionTipoFieldIndex)
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

        ''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		''' <returns>Inheritance information provider instance of the project this entity instance is located in.</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function
		
		''' <summary>Marks the related collections as already fetched when they were filled while reading XML.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' A collection read empty from XML is not marked fetched, so the first access will
			' query the database. A non-empty one is treated as loaded.
			Me._alreadyFetchedChangeLog = (Me._changeLog.Count > 0)
			Me._alreadyFetchedChangeLogAreaCollectionViaChangeLog = (Me._changeLogAreaCollectionViaChangeLog.Count > 0)
			Me._alreadyFetchedEmpresaCollectionViaChangeLog = (Me._empresaCollectionViaChangeLog.Count > 0)
			Me._alreadyFetchedUsuarioCollectionViaChangeLog = (Me._usuarioCollectionViaChangeLog.Count > 0)

		End Sub

        ''' <summary>Gets the relations of this entity with a particular fieldname. Used by DAO classes.</summary>
		''' <param name="fieldName">Name of the field of which the relations are requested.</param>
		''' <returns>RelationCollection instance holding the relations of this entity with a particular fieldname.</returns>
		Public Overrides Function GetRelationsForFieldOfType(fieldName As String) As RelationCollection
			Return ChangeLogAccionTipoEntity.GetRelationsForField(fieldName)
		End Function
		
		''' <summary>Gets the relations of this entity with a particular fieldname (static). Used by DAO classes.</summary>
		''' <param name="fieldName">Name of the field of which the relations are requested.</param>
		''' <returns>RelationCollection instance holding the relations of this entity with a particular fieldname.</returns>
		Public Overloads Shared Function GetRelationsForField(fieldName As String) As RelationCollection

			Dim toReturn As RelationCollection = New RelationCollection()
			Select Case fieldName					
				' These strings must match MemberNames and the property names exactly. Select Case
				' on strings compares case-sensitively under the default Option Compare Binary,
				' and any unknown name yields an empty collection.
				Case "ChangeLog"
					toReturn.Add(Relations.ChangeLogEntityUsingIdchangeLogAccionTipo)
				Case "ChangeLogAreaCollectionViaChangeLog"
					' The start entity is aliased "ChangeLogAccionTipoEntity__" and the ChangeLog
					' link "ChangeLog_". The target entity is left unaliased. The m:n fetches and
					' prefetch paths rely on these exact strings.
					toReturn.Add(Relations.ChangeLogEntityUsingIdchangeLogAccionTipo, "ChangeLogAccionTipoEntity__", "ChangeLog_", JoinHint.None)
					toReturn.Add(ChangeLogEntity.Relations.ChangeLogAreaEntityUsingIdchangeLogArea, "ChangeLog_", String.Empty, JoinHint.None)
				Case "EmpresaCollectionViaChangeLog"
					toReturn.Add(Relations.ChangeLogEntityUsingIdchangeLogAccionTipo, "ChangeLogAccionTipoEntity__", "ChangeLog_", JoinHint.None)
					toReturn.Add(ChangeLogEntity.Relations.EmpresaEntityUsingIdempresa, "ChangeLog_", String.Empty, JoinHint.None)
				Case "UsuarioCollectionViaChangeLog"
					toReturn.Add(Relations.ChangeLogEntityUsingIdchangeLogAccionTipo, "ChangeLogAccionTipoEntity__", "ChangeLog_", JoinHint.None)
					toReturn.Add(ChangeLogEntity.Relations.UsuarioEntityUsingIdusuario, "ChangeLog_", String.Empty, JoinHint.None)
				Case Else
					' do nothing, empty relation collection 
			End Select
			return toReturn
		End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)>           _
		Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
			Dim collectionToAdd As IEntityCollection = Nothing
			collectionToAdd = Nothing
			' An entity marked for deletion sends Nothing for each related collection, so it
			' deserializes without them. The fetch flags are still written.
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _changeLog
			End If
			' These keys must match those read in the deserialization constructor, one for one.
			info.AddValue("_changeLog", collectionToAdd)
			info.AddValue("_alwaysFetchChangeLog", _alwaysFetchChangeLog)
			info.AddValue("_alreadyFetchedChangeLog", _alreadyFetchedChangeLog)
			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _changeLogAreaCollectionViaChangeLog
			End If
			info.AddValue("_changeLogAreaCollectionViaChangeLog", collectionToAdd)
			info.AddValue("_alwaysFetchChangeLogAreaCollectionViaChangeLog", _alwaysFetchChangeLogAreaCollectionViaChangeLog)
			info.AddValue("_alreadyFetchedChangeLogAreaCollectionViaChangeLog", _alreadyFetchedChangeLogAreaCollectionViaChangeLog)
			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _empresaCollectionViaChangeLog
			End If
			info.AddValue("_empresaCollectionViaChangeLog", collectionToAdd)
			info.AddValue("_alwaysFetchEmpresaCollectionViaChangeLog", _alwaysFetchEmpresaCollectionViaChangeLog)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaChangeLog", _alreadyFetchedEmpresaCollectionViaChangeLog)
			collectionToAdd = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToAdd = _usuarioCollectionViaChangeLog
			End If
			info.AddValue("_usuarioCollectionViaChangeLog", collectionToAdd)
			info.AddValue("_alwaysFetchUsuarioCollectionViaChangeLog", _alwaysFetchUsuarioCollectionViaChangeLog)
			info.AddValue("_alreadyFetchedUsuarioCollectionViaChangeLog", _alreadyFetchedUsuarioCollectionViaChangeLog)
			' Base data is written last. The deserialization constructor reads the base first,
			' which is fine because lookups are by name, not position.
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets a related entity property. Used by deserialization logic.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)>           _
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity) 
			Select Case propertyName
				Case "ChangeLog"
					' The flag is set even when entity is Nothing, so a null related value still
					' marks the relation as loaded and stops a lazy fetch.
					_alreadyFetchedChangeLog = True
					If Not entity Is Nothing Then
						Me.ChangeLog.Add(CType(entity, ChangeLogEntity))
					End If
				Case "ChangeLogAreaCollectionViaChangeLog"
					_alreadyFetchedChangeLogAreaCollectionViaChangeLog = True
					If Not entity Is Nothing Then
						Me.ChangeLogAreaCollectionViaChangeLog.Add(CType(entity, ChangeLogAreaEntity))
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
			End Select
		End Sub
		
		''' <summary>Sets the related entity property to the entity specified. </summary>
		<EditorBrowsable(EditorBrowsableState.Never)>           _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String) 
			Select Case fieldName
				Case "ChangeLog"
					' Only ChangeLog can be attached here. The m:n collections are derived through
					' ChangeLog, and any other name is ignored.
					Me._changeLog.Add(CType(relatedEntity, ChangeLogEntity))
				Case Else
			End Select
		End Sub
		
		''' <summary>Unsets the related entity of the property specified.</summary>
		<EditorBrowsable(EditorBrowsableState.Never)>           _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean) 
			Select Case fieldName
				Case "ChangeLog"
					' Only ChangeLog entries are detached. Other names do nothing.
					MyBase.PerformRelatedEntityRemoval(_changeLog, relatedEntity, signalRelatedEntityManyToOne)
				Case Else
			End Select
		End Sub

        ''' <summary>Gets a list of all entities depending on (fk's in this entity) pointing to this entity on the relations passed. Doesn't recurse.</summary>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity) 
			' This entity holds no foreign keys in the relations shown, so the list is always
			' empty.
			Dim toReturn As New List(Of IEntity)
			Return toReturn
		End Function
		
		''' <summary>Gets a list of all entities depended on (pk's in related entities) per fk in this entity. Doesn't recurse.</summary>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity) 
			' Always empty, for the same reason: nothing here points to another entity's key.
			Dim toReturn As New List(Of IEntity)
			Return toReturn
		End Function
		
        ''' <summary>Gets a list with the IEntityCollections this entity instance is related with.</summary>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection) 
			Dim toReturn As New List(Of IEntityCollection)									
			' Only the 1:n collection is listed. The m:n collections are views through ChangeLog
			' and are not handed out as member collections.
			toReturn.Add(Me._changeLog)
			Return toReturn
		End Function


#If Not CF  Then
		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		Public Function FetchUsingPK(idchangeLogAccionTipo As Integer) As Boolean
			Return FetchUsingPK(idchangeLogAccionTipo, Nothing, Nothing, Nothing)
		End Function
		
		
		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		Public Function FetchUsingPK(idchangeLogAccionTipo As Integer, prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idchangeLogAccionTipo, prefetchPathToUse, Nothing, Nothing)
		End Function
		

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		Public Function FetchUsingPK(idchangeLogAccionTipo As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			' With no row for the key this returns False and leaves the fields in a state other
			' than Fetched.
			Return Fetch(idchangeLogAccionTipo, prefetchPathToUse, contextToUse, Nothing)
		End Function
		

		''' <summary> Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		Public Function FetchUsingPK(idchangeLogAccionTipo As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idchangeLogAccionTipo, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function


        ''' <summary>Refetches this entity from the persistent storage</summary>
		Public Overrides Function Refetch() As Boolean
			' Fetches by whatever key is in memory now. If the key was changed, a different row is
			' read.
			Return Fetch(Me.IdchangeLogAccionTipo, Nothing, Nothing, Nothing)
		End Function

#End If
		
		''' <summary>
		''' Tests if the original value of a field is NULL
		''' </summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>true if the original value of the field points to an instance of System.DBNull, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(fieldIndex As ChangeLogAccionTipoFieldIndex) As Boolean
 			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>
		''' Tests if a particular field's current value is NULL
		''' </summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>true if the field is set to NULL, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(fieldIndex As ChangeLogAccionTipoFieldIndex) As Boolean
 			Return CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function
			
#Region "Custom Entity code"
		
		' __LLBLGENPRO_USER_CODE_REGION_START CustomCode
		
		' __LLBLGENPRO_USER_CODE_REGION_END
#End Region
		
        #Region "Generic relation accesses"

		
#If Not CF  Then
        ''' <summary>Returns a complete collection of all related entities and their related entities, 
		''' over a given relation.</summary>
		''' <returns>RelationCollection containing the relations to walk</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return (New ChangeLogAccionTipoRelations).GetAllRelations()
		End Function

   		''' <summary>Retrieves all related entities having a 1:n relation with the current entity, using the relation specified. </summary>
		Public Function GetMultiChangeLog(forceFetch As Boolean) As ChangeLogCollection
			Return GetMultiChangeLog(forceFetch, _changeLog.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities having a 1:n relation with the current entity, using the relation specified. </summary>
		Public Function GetMultiChangeLog(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As ChangeLogCollection
			Return GetMultiChangeLog(forceFetch, entityFactoryToUse, Nothing)
		End Function
			
		''' <summary>Retrieves all related entities having a 1:n relation with the current entity, using the relation specified. </summary>
		Public Function GetMultiChangeLog(forceFetch As Boolean, Filter As IPredicateExpression) As ChangeLogCollection
			Return GetMultiChangeLog(forceFetch, _changeLog.EntityFactoryToUse,  Filter )
		End Function

		''' <summary>Retrieves all related entities having a 1:n relation with the current entity, using the relation specified. </summary>
		Public Overridable Function GetMultiChangeLog(forceFetch As Boolean, entityFactoryToUse As IEntityFactory,  Filter As IPredicateExpression ) As ChangeLogCollection
			' The parentheses make this read as ((Not fetched) Or forceFetch Or alwaysFetch)
			' AndAlso not serializing, deserializing or in design mode. The serializing and
			' design-mode checks hold back every case; no collection is loaded while
			' serializing, deserializing or in design mode. Or does not short-circuit, so
			' every operand inside the parentheses is evaluated.
			If (Not _alreadyFetchedChangeLog Or forceFetch Or _alwaysFetchChangeLog) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
			
				' Enlists the collection in this entity's transaction so the read runs on the same
				' connection as any pending writes.
				If Me.ParticipatesInTransaction AndAlso Not _changeLog.ParticipatesInTransaction Then
					Transaction.Add(_changeLog)
				End If
				' When the fetch is not forced, the collection is not cleared before loading. A
				' forced fetch clears and reloads it.
				_changeLog.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_changeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				' This instance is passed as the ChangeLogAccionTipo side, so only entries
				' pointing at it are loaded. The caller's Filter, which may be Nothing, is passed
				' along with it.
				_changeLog.GetMultiManyToOne(Me, Nothing, Nothing, Nothing,  Filter )
				' Reset at once so that later GetMulti calls on the same collection clear as
				' usual.
				_changeLog.SuppressClearInGetMulti=False
				_alreadyFetchedChangeLog = True
			End If
			Return _changeLog
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ChangeLog'. These settings will be taken into account
		''' when the property ChangeLog is requested or GetMultiChangeLog is called.</summary>
		Public Overridable Sub SetCollectionParametersChangeLog(maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression)
			' These settings apply on the next fetch. They do not reload a collection already
			' marked as fetched.
			_changeLog.SortClauses=sortClauses
			_changeLog.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Retrieves all related entities of type 'ChangeLogAreaEntity' using a relation of type 'm:n'.</summary>
		''' <returns>A collection of 'ChangeLogAreaEntity'</returns>
		Public Function GetMultiChangeLogAreaCollectionViaChangeLog(forceFetch As Boolean) As ChangeLogAreaCollection
			Return GetMultiChangeLogAreaCollectionViaChangeLog(forceFetch, _changeLogAreaCollectionViaChangeLog.EntityFactoryToUse)
		End Function 
		
		''' <summary>Retrieves all related entities of type 'ChangeLogAreaEntity' using a relation of type 'm:n'.</summary>
		''' <returns>A collection of 'ChangeLogAreaEntity'</returns>
		Public Overridable Function GetMultiChangeLogAreaCollectionViaChangeLog(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As ChangeLogAreaCollection
			If (Not _alreadyFetchedChangeLogAreaCollectionViaChangeLog Or forceFetch Or _alwaysFetchChangeLogAreaCollectionViaChangeLog) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _changeLogAreaCollectionViaChangeLog.ParticipatesInTransaction Then
					Transaction.Add(_changeLogAreaCollectionViaChangeLog)
				End If
				Dim filter As IPredicateExpression = new PredicateExpression()
				' The alias "ChangeLogAccionTipoEntity__" must match the one GetRelationsForField
				' gives the start entity, or the filter will not bind to the joined table.
				filter.Add(New FieldCompareValuePredicate(ChangeLogAccionTipoFields.IdchangeLogAccionTipo, ComparisonOperator.Equal, IdchangeLogAccionTipo, "ChangeLogAccionTipoEntity__"))
				_changeLogAreaCollectionViaChangeLog.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_changeLogAreaCollectionViaChangeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				_changeLogAreaCollectionViaChangeLog.GetMulti(filter, GetRelationsForField("ChangeLogAreaCollectionViaChangeLog"))
				_changeLogAreaCollectionViaChangeLog.SuppressClearInGetMulti=False
				_alreadyFetchedChangeLogAreaCollectionViaChangeLog = True
			End If
			Return _changeLogAreaCollectionViaChangeLog
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ChangeLogAreaCollectionViaChangeLog'. These settings will be taken into account
		''' when the property ChangeLogAreaCollectionViaChangeLog is requested or GetMultiChangeLogAreaCollectionViaChangeLog is called.</summary>
		Public Overridable Sub SetCollectionParametersChangeLogAreaCollectionViaChangeLog(maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression)
			_changeLogAreaCollectionViaChangeLog.SortClauses=sortClauses
			_changeLogAreaCollectionViaChangeLog.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		''' <returns>A collection of 'EmpresaEntity'</returns>
		Public Function GetMultiEmpresaCollectionViaChangeLog(forceFetch As Boolean) As EmpresaCollection
			Return GetMultiEmpresaCollectionViaChangeLog(forceFetch, _empresaCollectionViaChangeLog.EntityFactoryToUse)
		End Function 
		
		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		''' <returns>A collection of 'EmpresaEntity'</returns>
		Public Overridable Function GetMultiEmpresaCollectionViaChangeLog(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As EmpresaCollection
			If (Not _alreadyFetchedEmpresaCollectionViaChangeLog Or forceFetch Or _alwaysFetchEmpresaCollectionViaChangeLog) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaChangeLog.ParticipatesInTransaction Then
					Transaction.Add(_empresaCollectionViaChangeLog)
				End If
				Dim filter As IPredicateExpression = new PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ChangeLogAccionTipoFields.IdchangeLogAccionTipo, ComparisonOperator.Equal, IdchangeLogAccionTipo, "ChangeLogAccionTipoEntity__"))
				_empresaCollectionViaChangeLog.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_empresaCollectionViaChangeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				_empresaCollectionViaChangeLog.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaChangeLog"))
				_empresaCollectionViaChangeLog.SuppressClearInGetMulti=False
				_alreadyFetchedEmpresaCollectionViaChangeLog = True
			End If
			Return _empresaCollectionViaChangeLog
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EmpresaCollectionViaChangeLog'. These settings will be taken into account
		''' when the property EmpresaCollectionViaChangeLog is requested or GetMultiEmpresaCollectionViaChangeLog is called.</summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaChangeLog(maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression)
			_empresaCollectionViaChangeLog.SortClauses=sortClauses
			_empresaCollectionViaChangeLog.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Retrieves all related entities of type 'UsuarioEntity' using a relation of type 'm:n'.</summary>
		''' <returns>A collection of 'UsuarioEntity'</returns>
		Public Function GetMultiUsuarioCollectionViaChangeLog(forceFetch As Boolean) As UsuarioCollection
			Return GetMultiUsuarioCollectionViaChangeLog(forceFetch, _usuarioCollectionViaChangeLog.EntityFactoryToUse)
		End Function 
		
		''' <summary>Retrieves all related entities of type 'UsuarioEntity' using a relation of type 'm:n'.</summary>
		''' <returns>A collection of 'UsuarioEntity'</returns>
		Public Overridable Function GetMultiUsuarioCollectionViaChangeLog(forceFetch As Boolean, entityFactoryToUse As IEntityFactory) As UsuarioCollection
			If (Not _alreadyFetchedUsuarioCollectionViaChangeLog Or forceFetch Or _alwaysFetchUsuarioCollectionViaChangeLog) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCollectionViaChangeLog.ParticipatesInTransaction Then
					Transaction.Add(_usuarioCollectionViaChangeLog)
				End If
				Dim filter As IPredicateExpression = new PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ChangeLogAccionTipoFields.IdchangeLogAccionTipo, ComparisonOperator.Equal, IdchangeLogAccionTipo, "ChangeLogAccionTipoEntity__"))
				_usuarioCollectionViaChangeLog.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					_usuarioCollectionViaChangeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				_usuarioCollectionViaChangeLog.GetMulti(filter, GetRelationsForField("UsuarioCollectionViaChangeLog"))
				_usuarioCollectionViaChangeLog.SuppressClearInGetMulti=False
				_alreadyFetchedUsuarioCollectionViaChangeLog = True
			End If
			Return _usuarioCollectionViaChangeLog
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCollectionViaChangeLog'. These settings will be taken into account
		''' when the property UsuarioCollectionViaChangeLog is requested or GetMultiUsuarioCollectionViaChangeLog is called.</summary>
		Public Overridable Sub SetCollectionParametersUsuarioCollectionViaChangeLog(maxNumberOfItemsToReturn As Int64, sortClauses As ISortExpression)
			_usuarioCollectionViaChangeLog.SortClauses=sortClauses
			_usuarioCollectionViaChangeLog.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
#End If
#End Region	
	
		Protected Overrides Sub AddInternalsToContext()
			' Keeps the related collections in the same context as this entity so fetched related
			' rows resolve to the instances already held there.
			Me._changeLog.ActiveContext = Me.ActiveContext
			Me._changeLogAreaCollectionViaChangeLog.ActiveContext = Me.ActiveContext
			Me._empresaCollectionViaChangeLog.ActiveContext = Me.ActiveContext
			Me._usuarioCollectionViaChangeLog.ActiveContext = Me.ActiveContext
		End Sub
		
		Protected Overrides Function InsertEntity() As Boolean
			' DirectCast fails at run time unless CreateDAOInstance returns a
			' ChangeLogAccionTipoDAO.
			Dim dao As ChangeLogAccionTipoDAO = DirectCast(CreateDAOInstance(), ChangeLogAccionTipoDAO)
			Return dao.AddNew(Fields, Me.Transaction)
		End Function

		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ChangeLogAccionTipoDAO = DirectCast(CreateDAOInstance(), ChangeLogAccionTipoDAO)
			Return dao.UpdateExisting(Fields, Me.Transaction)
		End Function
		
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			Dim dao As ChangeLogAccionTipoDAO = DirectCast(CreateDAOInstance(), ChangeLogAccionTipoDAO)
			' The extra predicate limits which stored row may be updated. A False result means
			' nothing was written.
			Return dao.UpdateExisting(Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary>
		''' Fields come first here. With no fetch to run, the order against InitClassMembers only
		''' matters to the initialization hooks.
		''' </summary>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			OnInitializing()
			Fields = CreateFields()
			IsNew=True
			Validator = validatorToUse			
			InitClassMembers()
			OnInitialized()
		End Sub

		''' <summary>Initializes the fields collection of this entity.</summary>
		''' <returns>IEntityFields object ready to use in this entity.</returns>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ChangeLogAccionTipoEntity)
		End Function
	
		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The requested isolation level.</param>
		''' <param name="name">The requested name for the transaction.</param>
		''' <returns>A new transaction object.</returns>
		Protected Overrides Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates a new, empty type default value provider.</summary>
		''' <returns>A new, empty type default value provider</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary> Retrieves the related entities using a relation of type 'n:1'. Should not be called directly.</summary>
		''' <returns>A Dictionary with as key the name of the member to contain the related entity, and as value the SelfServicing related entity.</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			' The keys must match the names handled in SetRelatedEntityProperty so the related
			' data can be restored after deserialization.
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			toReturn.Add("ChangeLog", _changeLog)
			toReturn.Add("ChangeLogAreaCollectionViaChangeLog", _changeLogAreaCollectionViaChangeLog)
			toReturn.Add("EmpresaCollectionViaChangeLog", _empresaCollectionViaChangeLog)
			toReturn.Add("UsuarioCollectionViaChangeLog", _usuarioCollectionViaChangeLog)
			return toReturn
		End Function
		
		''' <summary>Initializes the class with the passed in data.</summary>
		Protected Overridable Sub InitClassFetch(idchangeLogAccionTipo As Integer, validator As IValidator, prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			MyBase.Validator = validator
			InitClassMembers()
			' The collections are created first because the fetch below may fill them through a
			' prefetch path.
			Fields = CreateFields()
			Dim success As Boolean = Fetch(idchangeLogAccionTipo, prefetchPathToUse, Nothing, Nothing)
			' A key that finds no row leaves the instance marked new, holding the key that was
			' asked for.
			IsNew = Not(success)			
			OnInitialized()
		End Sub
	
		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' Only this collection records its containing entity, which lets added entries point
			' back here. The m:n collections are not tied to this entity.
			_changeLog = New ChangeLogCollection(New ChangeLogEntityFactory())
			_changeLog.SetContainingEntityInfo(Me, "ChangeLogAccionTipo")
			_alwaysFetchChangeLog = False
			_alreadyFetchedChangeLog = False
			_changeLogAreaCollectionViaChangeLog = New ChangeLogAreaCollection(New ChangeLogAreaEntityFactory())
			_alwaysFetchChangeLogAreaCollectionViaChangeLog = False
			_alreadyFetchedChangeLogAreaCollectionViaChangeLog = False
			_empresaCollectionViaChangeLog = New EmpresaCollection(New EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaChangeLog = False
			_alreadyFetchedEmpresaCollectionViaChangeLog = False
			_usuarioCollectionViaChangeLog = New UsuarioCollection(New UsuarioEntityFactory())
			_alwaysFetchUsuarioCollectionViaChangeLog = False
			_alreadyFetchedUsuarioCollectionViaChangeLog = False
			
			' Runs after all four collections exist, so injected code can see them.
			PerformDependencyInjection()

			OnInitClassMembersComplete()
		End Sub

		
		''' <summary>Sets up the custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Both dictionaries are shared and mutable. Anything added at run time is seen by
			' every instance.
			_customProperties = New Dictionary(Of String, String)
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)
			' One empty dictionary per field. The keys must match the field names used by the
			' field index.
			_fieldsCustomProperties.Add("IdchangeLogAccionTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)
			_fieldsCustomProperties.Add("IdidiomaChangeLogAccionTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)
			_fieldsCustomProperties.Add("NombreChangeLogAccionTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)
			_fieldsCustomProperties.Add("NotasChangeLogAccionTipo", fieldHashtable)
		End Sub
	
		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key specified.</summary>
		Private Function Fetch(idchangeLogAccionTipo As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' The key is written straight into field 0 before the DAO reads the row, so field
				' 0 must stay the primary key.
				Me.Fields(0).ForcedCurrentValueWrite(idchangeLogAccionTipo)
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success means only that the fields ended in the Fetched state. A key with no row
				' returns False here.
				Return (Me.Fields.State = EntityState.Fetched)
			Finally
				' Runs even when the DAO call throws, so OnFetch and OnFetchComplete always come
				' in pairs.
				OnFetchComplete()
			End Try
		End Function
	
		''' <summary>Creates a new instance of the DAO class associated with this entity class.</summary>
		''' <returns>A fresh, empty DAO instance.</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateChangeLogAccionTipoDAO()
		End Function

		''' <summary>Creates a new instance of the EntityFactory related to this entity</summary>
		''' <returns>A fresh, empty EntityFactory instance.</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ChangeLogAccionTipoEntityFactory()
		End Function

#Region "Class Property Declarations"
		''' <summary>Gets the custom properties hashtable per field of this entity type</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As ChangeLogAccionTipoRelations
			Get	
				' A new relations object on each access, so callers may alias or change what they
				' get without sharing state.
				Return New ChangeLogAccionTipoRelations()
			End Get
		End Property
	
		''' <summary>Represents the navigator which is mapped onto the association 'ChangeLogAccionTipo.ChangeLog - ChangeLog.ChangeLogAccionTipo (1:n)'</summary>
		Public Shared ReadOnly Property PrefetchPathChangeLog() as IPrefetchPathElement
			Get
				' The "ChangeLog" case adds exactly one relation, so index 0 is always present.
				Return new PrefetchPathElement(New ChangeLogCollection(), CType(GetRelationsForField("ChangeLog")(0), IEntityRelation),  _
					CInt(CysaTo.EntityType.ChangeLogAccionTipoEntity), CInt(CysaTo.EntityType.ChangeLogEntity), 0, Nothing, Nothing, Nothing, "ChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

				
		''' <summary>Represents the navigator which is mapped onto the association 'ChangeLogAccionTipo.ChangeLogAreaCollectionViaChangeLog - ChangeLogArea (m:n)'</summary>
		Public Shared ReadOnly Property PrefetchPathChangeLogAreaCollectionViaChangeLog() as IPrefetchPathElement
			Get
				' Relations returns a fresh object on every access, so setting aliases on this
				' relation does not touch relations held elsewhere.
				Dim relation As IEntityRelation = Relations.ChangeLogEntityUsingIdchangeLogAccionTipo
				' The link alias "ChangeLog_" matches the one used in GetRelationsForField for the
				' hop to the target entity.
				relation.SetAliases(String.Empty, "ChangeLog_")
				Return new PrefetchPathElement(New ChangeLogAreaCollection(), relation,  _
					CInt(CysaTo.EntityType.ChangeLogAccionTipoEntity), CInt(CysaTo.EntityType.ChangeLogAreaEntity), 0, Nothing, Nothing, GetRelationsForField("ChangeLogAreaCollectionViaChangeLog"), "ChangeLogAreaCollectionViaChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

				
		''' <summary>Represents the navigator which is mapped onto the association 'ChangeLogAccionTipo.EmpresaCollectionViaChangeLog - Empresa (m:n)'</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaChangeLog() as IPrefetchPathElement
			Get
				Dim relation As IEntityRelation = Relations.ChangeLogEntityUsingIdchangeLogAccionTipo
				relation.SetAliases(String.Empty, "ChangeLog_")
				Return new PrefetchPathElement(New EmpresaCollection(), relation,  _
					CInt(CysaTo.EntityType.ChangeLogAccionTipoEntity), CInt(CysaTo.EntityType.EmpresaEntity), 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaChangeLog"), "EmpresaCollectionViaChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

				
		''' <summary>Represents the navigator which is mapped onto the association 'ChangeLogAccionTipo.UsuarioCollectionViaChangeLog - Usuario (m:n)'</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCollectionViaChangeLog() as IPrefetchPathElement
			Get
				Dim relation As IEntityRelation = Relations.ChangeLogEntityUsingIdchangeLogAccionTipo
				relation.SetAliases(String.Empty, "ChangeLog_")
				Return new PrefetchPathElement(New UsuarioCollection(), relation,  _
					CInt(CysaTo.EntityType.ChangeLogAccionTipoEntity), CInt(CysaTo.EntityType.UsuarioEntity), 0, Nothing, Nothing, GetRelationsForField("UsuarioCollectionViaChangeLog"), "UsuarioCollectionViaChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		<Xml.Serialization.XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName As String
			Get
				' This string names the entity to the framework and must match
				' EntityType.ChangeLogAccionTipoEntity.
				Return "ChangeLogAccionTipoEntity"
			End Get
		End Property
	
		<Browsable(False)> _
		<Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType As Dictionary(Of String, String)
			Get
				return ChangeLogAccionTipoEntity.CustomProperties
			End Get
		End Property
		
		<XmlIgnore, Browsable(false)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType As Dictionary(Of String, Dictionary(Of String, String))
			Get 
				Return ChangeLogAccionTipoEntity.FieldsCustomProperties
			End Get
		End Property
						
#Region "Custom Properties"
		''' <summary>Gets the custom properties hashtable for this entity type. Custom properties are user defined and are meant for extra information provided with the entity,
		''' which isn't mapped onto a physical field in the persistent storage.</summary>
		''' <remarks>Mainly meant for databinding purposes.</remarks>
		Public Shared ReadOnly Property CustomProperties As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property
#End Region

		''' <summary>The Idchange log accion tipo property of the Entity ChangeLogAccionTipo<br/><br/></summary>		''' <remarks>Mapped on database field: ChangeLogAccionTipo.IdchangeLogAccionTipo</remarks>
		Public Overridable Property IdchangeLogAccionTipo() As Integer
			Get
				Return CType(GetValue(ChangeLogAccionTipoFieldIndex.IdchangeLogAccionTipo, True), Integer)
			End Get
			Set(value As Integer)
				SetValue(ChangeLogAccionTipoFieldIndex.IdchangeLogAccionTipo, value, True)
			End Set
		End Property
	
		''' <summary>The Ididioma change log accion tipo property of the Entity ChangeLogAccionTipo<br/><br/></summary>		''' <remarks>Mapped on database field: ChangeLogAccionTipo.IdidiomaChangeLogAccionTipo</remarks>
		Public Overridable Property IdidiomaChangeLogAccionTipo() As Integer
			Get
				Return CType(GetValue(ChangeLogAccionTipoFieldIndex.IdidiomaChangeLogAccionTipo, True), Integer)
			End Get
			Set(value As Integer)
				SetValue(ChangeLogAccionTipoFieldIndex.IdidiomaChangeLogAccionTipo, value, True)
			End Set
		End Property
	
		''' <summary>The Nombre change log accion tipo property of the Entity ChangeLogAccionTipo<br/><br/></summary>		''' <remarks>Mapped on database field: ChangeLogAccionTipo.NombreChangeLogAccionTipo</remarks>
		Public Overridable Property NombreChangeLogAccionTipo() As String
			Get
				Return CType(GetValue(ChangeLogAccionTipoFieldIndex.NombreChangeLogAccionTipo, True), String)
			End Get
			Set(value As String)
				SetValue(ChangeLogAccionTipoFieldIndex.NombreChangeLogAccionTipo, value, True)
			End Set
		End Property
	
		''' <summary>The Notas change log accion tipo property of the Entity ChangeLogAccionTipo<br/><br/></summary>		''' <remarks>Mapped on database field: ChangeLogAccionTipo.NotasChangeLogAccionTipo</remarks>
		Public Overridable Property NotasChangeLogAccionTipo() As String
			Get
				Return CType(GetValue(ChangeLogAccionTipoFieldIndex.NotasChangeLogAccionTipo, True), String)
			End Get
			Set(value As String)
				SetValue(ChangeLogAccionTipoFieldIndex.NotasChangeLogAccionTipo, value, True)
			End Set
		End Property
	

		''' <summary>Represents the navigator to the related entity of type 'ChangeLog'</summary>
		Public Overridable ReadOnly Property ChangeLog() As ChangeLogCollection
			Get
				' The first access runs a query unless the data is already marked as fetched.
				' Later accesses return the cached collection.
				Return GetMultiChangeLog(False)
			End Get
		End Property
			
		''' <summary>Property which indicates if this entity should always fetch checkType ChangeLog</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchChangeLog() As Boolean
			Get
				Return _alwaysFetchChangeLog
			End Get
			Set(value As Boolean)
				_alwaysFetchChangeLog = value
			End Set
		End Property			
		
		''' <summary>Property to get/set whether data was already fetched for relation with type ChangeLog</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedChangeLog() As Boolean
			Get
				Return _alreadyFetchedChangeLog
			End Get
			Set(value As Boolean)
				' Turning the flag from True to False empties the collection, so the next access
				' reloads into an empty list instead of mixing old and new rows.
				If _alreadyFetchedChangeLog AndAlso Not value AndAlso (Not _changeLog Is Nothing) Then
					_changeLog.Clear()
				End If
				_alreadyFetchedChangeLog = value
			End Set
		End Property
		
			
		''' <summary>Represents the navigator to the related entity of type 'ChangeLogAreaEntity'</summary>
		Public Overridable ReadOnly Property ChangeLogAreaCollectionViaChangeLog() As ChangeLogAreaCollection
			Get
				' Lazily loads the areas through the ChangeLog link on first access.
				Return GetMultiChangeLogAreaCollectionViaChangeLog(False)
			End Get
		End Property
			
		''' <summary>Property which indicates if this entity should always fetch checkType ChangeLogAreaCollectionViaChangeLog</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchChangeLogAreaCollectionViaChangeLog() As Boolean
			Get
				Return _alwaysFetchChangeLogAreaCollectionViaChangeLog
			End Get
			Set(value As Boolean)
				_alwaysFetchChangeLogAreaCollectionViaChangeLog = value
			End Set
		End Property			
		
		''' <summary>Property to get/set whether data was already fetched for relation with type ChangeLogAreaCollectionViaChangeLog</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedChangeLogAreaCollectionViaChangeLog() As Boolean
			Get
				Return _alreadyFetchedChangeLogAreaCollectionViaChangeLog
			End Get
			Set(value As Boolean)
				' Same rule: un-marking the fetch clears the area collection.
				If _alreadyFetchedChangeLogAreaCollectionViaChangeLog AndAlso Not value AndAlso (Not _changeLogAreaCollectionViaChangeLog Is Nothing) Then
					_changeLogAreaCollectionViaChangeLog.Clear()
				End If
				_alreadyFetchedChangeLogAreaCollectionViaChangeLog = value
			End Set
		End Property
		
			
		''' <summary>Represents the navigator to the related entity of type 'EmpresaEntity'</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaChangeLog() As EmpresaCollection
			Get
				' Lazily loads the companies through the ChangeLog link on first access.
				Return GetMultiEmpresaCollectionViaChangeLog(False)
			End Get
		End Property
			
		''' <summary>Property which indicates if this entity should always fetch checkType EmpresaCollectionViaChangeLog</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaChangeLog() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaChangeLog
			End Get
			Set(value As Boolean)
				_alwaysFetchEmpresaCollectionViaChangeLog = value
			End Set
		End Property			
		
		''' <summary>Property to get/set whether data was already fetched for relation with type EmpresaCollectionViaChangeLog</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaChangeLog() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaChangeLog
			End Get
			Set(value As Boolean)
				' Same rule: un-marking the fetch clears the company collection.
				If _alreadyFetchedEmpresaCollectionViaChangeLog AndAlso Not value AndAlso (Not _empresaCollectionViaChangeLog Is Nothing) Then
					_empresaCollectionViaChangeLog.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaChangeLog = value
			End Set
		End Property
		
			
		''' <summary>Represents the navigator to the related entity of type 'UsuarioEntity'</summary>
		Public Overridable ReadOnly Property UsuarioCollectionViaChangeLog() As UsuarioCollection
			Get
				' Lazily loads the users through the ChangeLog link on first access.
				Return GetMultiUsuarioCollectionViaChangeLog(False)
			End Get
		End Property
			
		''' <summary>Property which indicates if this entity should always fetch checkType UsuarioCollectionViaChangeLog</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCollectionViaChangeLog() As Boolean
			Get
				Return _alwaysFetchUsuarioCollectionViaChangeLog
			End Get
			Set(value As Boolean)
				_alwaysFetchUsuarioCollectionViaChangeLog = value
			End Set
		End Property			
		
		''' <summary>Property to get/set whether data was already fetched for relation with type UsuarioCollectionViaChangeLog</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCollectionViaChangeLog() As Boolean
			Get
				Return _alreadyFetchedUsuarioCollectionViaChangeLog
			End Get
			Set(value As Boolean)
				' Same rule: un-marking the fetch clears the user collection.
				If _alreadyFetchedUsuarioCollectionViaChangeLog AndAlso Not value AndAlso (Not _usuarioCollectionViaChangeLog Is Nothing) Then
					_usuarioCollectionViaChangeLog.Clear()
				End If
				_alreadyFetchedUsuarioCollectionViaChangeLog = value
			End Set
		End Property						

		<Browsable(false), XmlIgnore> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property
		
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType As Boolean
			Get
				Return False
			End Get
		End Property

		<XmlIgnore()> _
		<Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue As Integer
			Get
				Return CInt(CysaTo.EntityType.ChangeLogAccionTipoEntity)
			End Get
		End Property		
#End Region
#Region "Included code"

#End Region

		''' <summary>Names of the related members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These names are the keys used in GetRelationsForField, SetRelatedEntityProperty and
			''' GetRelatedData, and they must stay in step with them.
			''' </summary>
			Public Shared ReadOnly ChangeLog As String = "ChangeLog"
			Public Shared ReadOnly ChangeLogAreaCollectionViaChangeLog As String = "ChangeLogAreaCollectionViaChangeLog"
			Public Shared ReadOnly EmpresaCollectionViaChangeLog As String = "EmpresaCollectionViaChangeLog"
			Public Shared ReadOnly UsuarioCollectionViaChangeLog As String = "UsuarioCollectionViaChangeLog"

			''' <summary>
			''' A private constructor, so the class only holds constants.
			''' </summary>
			Private Sub New()
			End Sub
		End Class
	End Class
End Namespace
