Option Strict Off
Option Explicit On
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'ConfigSistema'.<br/><br/></summary>
	<Serializable()> _
	Public Class ConfigSistemaEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		''' <summary>
		''' Shared by all instances and filled only by the shared constructor.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
		Shared Sub New()
			' Runs once per application domain, before any instance exists. This means
			' CustomProperties and FieldsCustomProperties are never Nothing when read through an
			' instance.
			SetupCustomPropertyHashtables()
		End Sub 

		''' <summary>CTor</summary>
		Public Sub New()
			' Creates a new, unfetched entity with no validator.
			InitClassEmpty(Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idconfigSistema"></param>
		Public Sub New(idconfigSistema As Integer)
			' Fetches immediately. A missing row leaves the entity new rather than raising an
			' error.
			InitClassFetch(idconfigSistema, Nothing, Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idconfigSistema"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use for fetch</param>
		Public Sub New(idconfigSistema As Integer, prefetchPathToUse As IPrefetchPath)
			' The prefetch path is passed straight to the fetch; no validator is set.
			InitClassFetch(idconfigSistema, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idconfigSistema"></param>
		''' <param name="validator">The custom validator object for this ConfigSistemaEntity</param>
		Public Sub New(idconfigSistema As Integer, validator As IValidator)
			' The validator is assigned before the fetch runs.
			InitClassFetch(idconfigSistema, validator, Nothing)
		End Sub

		''' <summary>Protected CTor for deserialization</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
			' Field and persistence metadata are restored from the shared providers after base
			' deserialization has restored the field values.
			FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub

		''' <summary> Sets the fieldindex (enum value) of the foreign key field specified (as string) to Null. In code, using Convert.ToInt32() is advised.</summary>
		''' <param name="fieldIndex">Index of the field to set</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
			' There are no foreign key fields, so every index falls through to the base
			' implementation.
			Dim fieldIndexEnumValue As ConfigSistemaFieldIndex = CType(fieldIndex, ConfigSistemaFieldIndex)
			Select Case fieldIndexEnumValue
				Case Else
					' No properties with FK
			End Select 
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary>Returns an instance of the InheritanceInfoProvider object used to by this entity to recover inheritance information. Subclasses can override this method to supply their own provider</summary>
		''' <returns>Instance of the InheritanceInfoProvider object used to by this entity to recover inheritance information</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Performs post-read actions which have to be run in the constructor of this entity, after the read operation.</summary>
		Protected Overrides Sub PostReadXmlFixups()
		End Sub

		''' <summary>Returns an instance of the RelationCollection object which holds all the RelationInfo objects of this entity.</summary>
		''' <returns>An instance of the RelationCollection which holds all the RelationInfo objects of this entity.</returns>
		Public Overrides Function GetRelationsForFieldOfType(fieldName As String) As RelationCollection
			Return GetRelationsForField(fieldName)
		End Function

		''' <summary>
		''' Every field name, including an unknown one, yields an empty collection and never
		''' Nothing.
		''' </summary>
		Public Shared Function GetRelationsForField(fieldName As String) As RelationCollection
			Dim toReturn As New RelationCollection()
			Select Case fieldName
				Case Else
					' No relations
			End Select
			Return toReturn
		End Function


#Region "Custom Property Hashtable Setup"
		''' <summary> Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			' The keys must match the property names IdconfigSistema and ValorConfigSistema.
			' Adding the same key twice would throw and make the type unusable.
			_fieldsCustomProperties.Add("IdconfigSistema", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("ValorConfigSistema", fieldHashtable)
		End Sub
#End Region

#Region "Serialization logic"
		''' <summary>Populates the SerializationInfo instance with the data of this instance so it can be persisted. This method is called by the .NET framework</summary>
		''' <param name="info">Serialization information object</param>
		''' <param name="context">Streaming context object</param>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
			' No state is added beyond what the base class writes.
			MyBase.GetObjectData(info, context)
		End Sub
#End Region

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity.</param>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
			' There are no related entities, so any property name is silently ignored.
			Select Case propertyName
				Case Else
					' No related entities
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="relatedEntity">Entity to set as a related entity.</param>
		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
			' Any field name is silently ignored. The related entity is not stored.
			Select Case fieldName
				Case Else
					' No related entities
			End Select
		End Sub

		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
			' Any field name is silently ignored and the signal flag has no effect.
			Select Case fieldName
				Case Else
					' No related entities
			End Select
		End Sub

		''' <summary>Gets a list of all entities this entity depends on.</summary>
		''' <returns>A list of all related entities, or an empty list if there are no related entities</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' Always returns an empty list, never Nothing.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a list of all entities which depend on this entity.</summary>
		''' <returns>A list of all related entities, or an empty list if there are no related entities</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' Always returns an empty list, never Nothing.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets all related entity collections</summary>
		''' <returns>A list of all related entitycollections, or an empty list if there are no related entity collections</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' Always returns an empty list, never Nothing.
			Dim toReturn As New List(Of IEntityCollection)()
			Return toReturn
		End Function

		''' <summary>Fetches the entity from the persistent storage, using its PK. PK fields have to be defined. </summary>
		''' <param name="idconfigSistema">PK value for ConfigSistema which data should be fetched into this ConfigSistema object</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(idconfigSistema As Integer) As Boolean
			' All FetchUsingPK overloads end in Fetch, the only place the key is written before a
			' database read.
			Return FetchUsingPK(idconfigSistema, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the entity from the persistent storage, using its PK. PK fields have to be defined. </summary>
		''' <param name="idconfigSistema">PK value for ConfigSistema which data should be fetched into this ConfigSistema object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(idconfigSistema As Integer, prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idconfigSistema, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the entity from the persistent storage, using its PK. PK fields have to be defined. </summary>
		''' <param name="idconfigSistema">PK value for ConfigSistema which data should be fetched into this ConfigSistema object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context instance. Will be used instead of the default context, if specified.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(idconfigSistema As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context) As Boolean
			' Passes Nothing for the field list, the same as the shorter overloads.
			Return Fetch(idconfigSistema, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the entity from the persistent storage, using its PK. PK fields have to be defined. </summary>
		''' <param name="idconfigSistema">PK value for ConfigSistema which data should be fetched into this ConfigSistema object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">Context instance. Will be used instead of the default context, if specified.</param>
		''' <param name="excludedIncludedFields">The list of fields to exclude or include from the fetch</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(idconfigSistema As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idconfigSistema, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches the entity, using the key values currently present in the entity.</summary>
		''' <returns>true if refetch was successful, false otherwise.</returns>
		Public Overrides Function Refetch() As Boolean
			' Uses the key value currently in memory. If IdconfigSistema was changed since the
			' last fetch, this loads the row for the new value.
			Return Fetch(IdconfigSistema, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Determines whether a value for the field specified by the passed in index is considered to be NULL in the back-end or not.</summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		''' <returns>True if the field's value is NULL in the database table, otherwise false.</returns>
		Public Function TestOriginalFieldValueForNull(fieldIndex As ConfigSistemaFieldIndex) As Boolean
			' Tests the value as read from the database, while TestCurrentFieldValueForNull tests
			' the value as currently set in memory.
			Return (CType(Fields(CInt(fieldIndex)), IEntityFieldCore).IsNull)
		End Function

		''' <summary>Determines whether a value for the field specified by the passed in index is considered to be NULL in the back-end or not.</summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		''' <returns>True if the field's value is NULL in the database table, otherwise false.</returns>
		Public Function TestCurrentFieldValueForNull(fieldIndex As ConfigSistemaFieldIndex) As Boolean
			Return CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Returns all IEntityRelation objects of the relations this entity has defined with other entities.</summary>
		''' <returns>All relations of this entity, as IEntityRelation objects.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New CysaTo.RelationClasses.ConfigSistemaRelations().GetAllRelations()
		End Function

		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
		End Sub

		''' <summary>Performs a database insert action for an entity of this type. </summary>
		''' <returns>true if the insert succeeded, false otherwise.</returns>
		''' <exception cref="System.Data.SqlClient.SqlException">If the insert query causes a sql error</exception>
		''' <exception cref="System.Runtime.InteropServices.COMException">If a (nested) transaction error occurred</exception>
		''' <exception cref="ORMQueryConstructionException">If the query to execute couldn't be constructed.</exception>
		''' <exception cref="ORMQueryExecutionException">If a fatal error occured during the execution of the query</exception>
		''' <exception cref="ORMConcurrencyException">When using optimistic concurrency control and the save failed because the entity was modified by another user.</exception>
		''' <exception cref="System.InvalidOperationException">When the Save() was called in an erroneous or invalid state or configuration.</exception>
		Protected Overrides Function InsertEntity() As Boolean
			' The cast throws InvalidCastException if an override of CreateDAOInstance returns a
			' different DAO type.
			Dim dao As DaoClasses.ConfigSistemaDAO = CType(Me.CreateDAOInstance(), DaoClasses.ConfigSistemaDAO)
			' Runs inside the transaction the entity currently participates in, if there is one.
			Return dao.AddNew(Fields, Transaction)
		End Function

		''' <summary>Performs a database update action for an entity of this type. </summary>
		''' <returns>true if the update succeeded, false otherwise.</returns>
		''' <exception cref="System.Data.SqlClient.SqlException">If the update query causes a sql error</exception>
		''' <exception cref="System.Runtime.InteropServices.COMException">If a (nested) transaction error occurred</exception>
		''' <exception cref="ORMQueryConstructionException">If the query to execute couldn't be constructed.</exception>
		''' <exception cref="ORMQueryExecutionException">If a fatal error occured during the execution of the query</exception>
		''' <exception cref="ORMConcurrencyException">When using optimistic concurrency control and the save failed because the entity was modified by another user.</exception>
		''' <exception cref="System.InvalidOperationException">When the Save() was called in an erroneous or invalid state or configuration.</exception>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As DaoClasses.ConfigSistemaDAO = CType(Me.CreateDAOInstance(), DaoClasses.ConfigSistemaDAO)
			Return dao.UpdateExisting(Fields, Transaction)
		End Function

		''' <summary>Performs a database update action for an entity of this type, where-clause is passed in. </summary>
		''' <param name="updateRestriction">Predicate expression which holds the where-clauses for the update query</param>
		''' <returns>true if the update succeeded, false otherwise.</returns>
		''' <remarks>Uses updateRestriction for creating the where clause.</remarks>
		''' <exception cref="System.Data.SqlClient.SqlException">If the update query causes a sql error</exception>
		''' <exception cref="System.Runtime.InteropServices.COMException">If a (nested) transaction error occurred</exception>
		''' <exception cref="ORMQueryConstructionException">If the query to execute couldn't be constructed.</exception>
		''' <exception cref="ORMQueryExecutionException">If a fatal error occured during the execution of the query</exception>
		''' <exception cref="ORMConcurrencyException">When using optimistic concurrency control and the save failed because the entity was modified by another user.</exception>
		''' <exception cref="System.InvalidOperationException">When the Save() was called in an erroneous or invalid state or configuration.</exception>
		Protected Overrides Function UpdateEntity(updateRestriction As IPredicate) As Boolean
			Dim dao As DaoClasses.ConfigSistemaDAO = CType(Me.CreateDAOInstance(), DaoClasses.ConfigSistemaDAO)
			' The restriction is added to the where clause, so the update can affect no rows and
			' return False even when the key exists.
			Return dao.UpdateExisting(Fields, Transaction, updateRestriction)
		End Function

		''' <summary>Initializes this Entity Class. </summary>
		''' <param name="validatorToUse">If the entity supports validators then this will contain a reference to an IValidator implementing object. Otherwise it should be
		''' Nothing</param>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)
			' The empty path marks the entity as new with no fetch, so the first Save performs an
			' insert.
			Me.OnInitializing()
			Me.Fields = CreateFields()
			Me.IsNew = True
			Me.Validator=validatorToUse
	
			InitClassMembers() 
			OnInitialized()
		End Sub

		''' <summary>Creates the Field Collection and initializes all fields, which are defined in this entity and its potential supertypes.</summary>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConfigSistemaEntity)
		End Function
 
		''' <summary>Creates a new ITransaction instance, which will create a new transaction.</summary>
		''' <param name="levelOfIsolation">The level of isolation of the transaction.</param>
		''' <param name="name">The name of the transaction.</param>
		Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
			' Transactions started by this entity use the project's own Transaction helper.
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates a new instance of the ITypeDefaultValue type.</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return new CysaTo.HelperClasses.TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored by name. The name is the field name mapped onto the relation for that particular data element.</summary>
		''' <returns>Dictionary with per name the related referenced data element, which can be an entity collection or an entity or Nothing</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			' Always returns an empty dictionary, never Nothing.
			Dim toReturn As New Dictionary(Of String, Object)()
			Return toReturn
		End Function
	
		''' <summary>Initializes the current instance</summary>
		''' <remarks>Called from constructors.</remarks>
		''' <param name="idconfigSistema">PK value for ConfigSistema which data should be fetched into this ConfigSistema object</param>
		''' <param name="validator">The validator object for this ConfigSistemaEntity</param>
		Protected Overridable Sub InitClassFetch(idconfigSistema As Integer, validator As IValidator, prefetchPathToUse As IPrefetchPath)
			' The order differs from InitClassEmpty. Here the validator and class members are set
			' up first, then the fields are created. Fields must exist before Fetch because Fetch
			' writes Fields(0).
			Me.OnInitializing()
			Me.Validator=validator
			Me.InitClassMembers()
			Me.Fields = CreateFields()
			Dim wasSuccessful As Boolean = Fetch(idconfigSistema, prefetchPathToUse, Nothing, Nothing)
			' A failed fetch leaves the entity marked new, so a later Save inserts instead of
			' updating. Constructing with a missing key therefore never throws.
			Me.IsNew = Not(wasSuccessful)
			Me.OnInitialized()
		End Sub

		''' <summary>Initializes the class members</summary>
		Private Sub InitClassMembers()
			' Dependency injection completes before OnInitClassMembersComplete, so that hook can
			' rely on injected members.
			PerformDependencyInjection()
			OnInitClassMembersComplete()
		End Sub


		''' <summary> Performs a fetch of this entity. </summary>
		''' <param name="idconfigSistema">PK value for ConfigSistema which data should be fetched into this ConfigSistema object</param>
		Private Function Fetch(idconfigSistema As Integer, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				Me.OnFetch()
				Dim dao As IDao = Me.CreateDAOInstance()

				' Index 0 is the same field the IdconfigSistema property reads and writes. The key
				' is written into it before the DAO call because FetchExisting takes the whole
				' entity and reads the key from its fields rather than from a parameter.
				Fields(0).ForcedCurrentValueWrite(idconfigSistema)
				dao.FetchExisting(Me, Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged by the field state, not by an exception: a key with no
				' matching row returns False.
				Return (Fields.State = EntityState.Fetched)
			Finally
				' Runs even when OnFetch, DAO creation or the fetch throws. The exception still
				' propagates to the caller.
				Me.OnFetchComplete()
			End Try		
		End Function


		''' <summary>Creates a new instance of the DAO class for this entity.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Every insert, update and fetch in this class goes through a DAO created here.
			Return DAOFactory.CreateConfigSistemaDAO()
		End Function

		''' <summary> Creates a new instance of the factory related to this entity </summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ConfigSistemaEntityFactory()
		End Function

#Region "Class Property Declarations"
		''' <summary>Gets the singleton instance of the ConfigSistemaRelations relations object.</summary>
		Public Shared ReadOnly Property Relations() As CysaTo.RelationClasses.ConfigSistemaRelations
			Get
				' A new instance is created on every call.
				Return New CysaTo.RelationClasses.ConfigSistemaRelations()
			End Get
		End Property

		''' <summary>Gets an array of all custom properties which can be set on the entity. The array might be empty, but not null.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' The dictionary is shared by all instances, so any change made through it is seen
				' everywhere.
				Return ConfigSistemaEntity._customProperties
			End Get
		End Property

		''' <summary>Gets the general name of the Entity which the class represents.</summary>
		<System.Xml.Serialization.XmlIgnore, System.ComponentModel.Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				Return "ConfigSistemaEntity"
			End Get
		End Property

		''' <summary>Gets a hashtable of all custom properties about the type of the entity, which with the entity is associated with, e.g. this object.</summary>
		<System.Xml.Serialization.XmlIgnore, System.ComponentModel.Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				' Returns the same shared dictionary as the static property.
				Return ConfigSistemaEntity.CustomProperties
			End Get
		End Property

		''' <summary>Gets an array of all custom properties which can be set on an entity field. The array might be empty, but not null.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return ConfigSistemaEntity._fieldsCustomProperties
			End Get
		End Property

		''' <summary>Gets a hashtable of all custom properties about the fields of the entity, which with the entity is associated with, e.g. this object.</summary>
		<System.Xml.Serialization.XmlIgnore, System.ComponentModel.Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return ConfigSistemaEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary>Gets or sets the IdconfigSistema field.</summary>
		Public Overridable Property IdconfigSistema As Integer
			Get
				' Field index 0 is the primary key. A Nothing value converts to 0.
				Return CType(GetValue(0, True), Integer)
			End Get
			Set
				SetValue(0, value, True)
			End Set
		End Property

		''' <summary>Gets or sets the ValorConfigSistema field.</summary>
		Public Overridable Property ValorConfigSistema As String
			Get
				' Field index 1 holds the text value. It can come back as Nothing when the field
				' is unset.
				Return CType(GetValue(1, True), String)
			End Get
			Set
				SetValue(1, value, True)
			End Set
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in.</summary>
		<System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType
			Get
				' This entity takes part in no inheritance hierarchy. It agrees with
				' LLBLGenProIsSubType returning False.
				Return SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets whether this entity is a subtype.</summary>
		<System.Xml.Serialization.XmlIgnore, System.ComponentModel.Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>The enumeration value of the entity's type.</summary>
		<System.Xml.Serialization.XmlIgnore, System.ComponentModel.Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 14
			End Get
		End Property

#End Region

		''' <summary>Holds the names of the entity's members.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' The private constructor prevents instances. The class only groups names.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
