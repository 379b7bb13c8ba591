Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.DaoClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'UsuarioGrupo'.<br/><br/>
	''' </summary>
	<Serializable()>
	Public Class UsuarioGrupoEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		Private WithEvents _usuarioGrupoUsuarioPermiso As CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection
		Private _alwaysFetchUsuarioGrupoUsuarioPermiso As Boolean
		Private _alreadyFetchedUsuarioGrupoUsuarioPermiso As Boolean
		Private WithEvents _usuarioUsuarioGrupo As CysaTo.CollectionClasses.UsuarioUsuarioGrupoCollection
		Private _alwaysFetchUsuarioUsuarioGrupo As Boolean
		Private _alreadyFetchedUsuarioUsuarioGrupo As Boolean
		Private WithEvents _usuarioCollectionViaUsuarioUsuarioGrupo As CysaTo.CollectionClasses.UsuarioCollection
		Private _alwaysFetchUsuarioCollectionViaUsuarioUsuarioGrupo As Boolean
		Private _alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo As Boolean
		Private WithEvents _usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso As CysaTo.CollectionClasses.UsuarioPermisoCollection
		Private _alwaysFetchUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso As Boolean
		Private _alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
		Shared Sub New()
			' The dictionaries are shared by all instances and are filled once, before the first
			' instance is built.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			MyBase.New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupo which data should be fetched into this UsuarioGrupo object</param>
		Public Sub New(ByVal idusuarioGrupo As System.Int32)
			MyBase.New()
			Me.InitClassFetch(idusuarioGrupo, Nothing, Nothing)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupo which data should be fetched into this UsuarioGrupo object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal idusuarioGrupo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath)
			MyBase.New()
			Me.InitClassFetch(idusuarioGrupo, Nothing, prefetchPathToUse)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupo which data should be fetched into this UsuarioGrupo object</param>
		''' <param name="validator">The custom validator object for this UsuarioGrupoEntity</param>
		Public Sub New(ByVal idusuarioGrupo As System.Int32, ByVal validator As IValidator)
			MyBase.New()
			Me.InitClassFetch(idusuarioGrupo, validator, Nothing)
		End Sub

        ''' <summary>Protected constructor for deserialization.</summary>
        ''' <param name="info">The serialization info.</param>
        ''' <param name="context">The streaming context.</param>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			' The keys must match those written in GetObjectData. A collection written as Nothing
			' comes back as Nothing.
			_usuarioGrupoUsuarioPermiso = DirectCast(info.GetValue("_usuarioGrupoUsuarioPermiso", GetType(CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection)), CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection)
			_alwaysFetchUsuarioGrupoUsuarioPermiso = info.GetBoolean("_alwaysFetchUsuarioGrupoUsuarioPermiso")
			_alreadyFetchedUsuarioGrupoUsuarioPermiso = info.GetBoolean("_alreadyFetchedUsuarioGrupoUsuarioPermiso")

			_usuarioUsuarioGrupo = DirectCast(info.GetValue("_usuarioUsuarioGrupo", GetType(CysaTo.CollectionClasses.UsuarioUsuarioGrupoCollection)), CysaTo.CollectionClasses.UsuarioUsuarioGrupoCollection)
			_alwaysFetchUsuarioUsuarioGrupo = info.GetBoolean("_alwaysFetchUsuarioUsuarioGrupo")
			_alreadyFetchedUsuarioUsuarioGrupo = info.GetBoolean("_alreadyFetchedUsuarioUsuarioGrupo")
			_usuarioCollectionViaUsuarioUsuarioGrupo = DirectCast(info.GetValue("_usuarioCollectionViaUsuarioUsuarioGrupo", GetType(CysaTo.CollectionClasses.UsuarioCollection)), CysaTo.CollectionClasses.UsuarioCollection)
			_alwaysFetchUsuarioCollectionViaUsuarioUsuarioGrupo = info.GetBoolean("_alwaysFetchUsuarioCollectionViaUsuarioUsuarioGrupo")
			_alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo = info.GetBoolean("_alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo")
			_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso = DirectCast(info.GetValue("_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso", GetType(CysaTo.CollectionClasses.UsuarioPermisoCollection)), CysaTo.CollectionClasses.UsuarioPermisoCollection)
			_alwaysFetchUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso = info.GetBoolean("_alwaysFetchUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso")
			_alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso = info.GetBoolean("_alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso")

			' This runs after all members are restored, so the fixup sees the deserialized
			' collections.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub
		''' <summary>Performs the desync setup when a FK field has been changed. The related entity is retrieved and desynchronized. In case of a 1:1 relation, the related
		''' entity will be disassociated with its currently associated entity.</summary>
		''' <param name="fieldIndex">The index of the FK field which has been changed.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			Dim ___fieldIndex As UsuarioGrupoFieldIndex = CType(fieldIndex, UsuarioGrupoFieldIndex)
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary>Returns the InheritanceInfoProvider singleton</summary>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Initializes the internal member variables of this entity instance to their value, according to their dependency state post-Xml-Read</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After an XML read, the fetched flags come from the contents. For example, three
			' permission links read from XML set the flag True; zero links leave it False, so the
			' next property read queries the database.
			_alreadyFetchedUsuarioGrupoUsuarioPermiso = (_usuarioGrupoUsuarioPermiso.Count > 0)
			_alreadyFetchedUsuarioUsuarioGrupo = (_usuarioUsuarioGrupo.Count > 0)
			_alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo = (_usuarioCollectionViaUsuarioUsuarioGrupo.Count > 0)
			_alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso = (_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso.Count > 0)
		End Sub

        ''' <summary>Gets the relations collection for the field with the field name specified.</summary>
        ''' <param name="fieldName">Name of the field to retrieve the related relations collection for</param>
        ''' <returns>a relation collection with the relations which are needed to fetch the related entity for the field specified, or an empty collection 
        ''' in case the field specified isn't a relation to a related entity</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return UsuarioGrupoEntity.GetRelationsForField(fieldName)
		End Function

        ''' <summary>Gets the relations collection for the field with the field name specified.</summary>
        ''' <param name="fieldName">Name of the field to retrieve the related relations collection for</param>
        ''' <returns>a relation collection with the relations which are needed to fetch the related entity for the field specified, or an empty collection 
        ''' in case the field specified isn't a relation to a related entity</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' An unknown field name returns an empty collection, never Nothing.
			Dim toReturn As RelationCollection = New RelationCollection()
			Select Case fieldName
				Case "UsuarioGrupoUsuarioPermiso"
					toReturn.Add(Relations.UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioGrupo)
				Case "UsuarioUsuarioGrupo"
					toReturn.Add(Relations.UsuarioUsuarioGrupoEntityUsingIdusuarioGrupo)
				Case "UsuarioCollectionViaUsuarioUsuarioGrupo"
					' This is a two-step join: the aliased UsuarioGrupo goes to the aliased link
					' table, then the link table goes to the unaliased Usuario being fetched. The
					' start alias is the one the filter in
					' GetMultiUsuarioCollectionViaUsuarioUsuarioGrupo refers to.
					toReturn.Add(Relations.UsuarioUsuarioGrupoEntityUsingIdusuarioGrupo, "UsuarioGrupoEntity__", "UsuarioUsuarioGrupo_", JoinHint.None)
					toReturn.Add(UsuarioUsuarioGrupoEntity.Relations.UsuarioEntityUsingIdusuario, "UsuarioUsuarioGrupo_", String.Empty, JoinHint.None)
				Case "UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso"
					' These follow the same two-step alias chain as the Usuario case. The filter
					' in GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso relies on
					' the start alias.
					toReturn.Add(Relations.UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioGrupo, "UsuarioGrupoEntity__", "UsuarioGrupoUsuarioPermiso_", JoinHint.None)
					toReturn.Add(UsuarioGrupoUsuarioPermisoEntity.Relations.UsuarioPermisoEntityUsingIdusuarioPermiso, "UsuarioGrupoUsuarioPermiso_", String.Empty, JoinHint.None)
			End Select
			Return toReturn
		End Function

#Region "Custom Property Hashtable Setup"
		''' <summary>Initializes the hashtables for the entity type and entity field custom properties. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			' Each key is a field name, and every field gets its own empty dictionary.
			_fieldsCustomProperties.Add("IdusuarioGrupo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreUsuarioGrupo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasUsuarioGrupo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsBorradoUsuarioGrupo", fieldHashtable)
		End Sub
#End Region

#Region "Class Property Declarations"
		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As UsuarioGrupoRelations
			Get
				' Each read builds a new relations object.
				Return New UsuarioGrupoRelations()
			End Get
		End Property

		''' <summary> The custom properties for this entity type.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary> Returns a prefetch path element which can be used for eager loading of the related entities to this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioGrupoUsuarioPermiso() As IPrefetchPathElement
			Get
				' Element 0 exists only if the name matches a Case in GetRelationsForField. The
				' first number, 43, equals the value returned by LLBLGenProEntityTypeValue.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection(), DirectCast(UsuarioGrupoEntity.GetRelationsForField("UsuarioGrupoUsuarioPermiso")(0), IEntityRelation), 43, 44, 0, Nothing, Nothing, Nothing, "UsuarioGrupoUsuarioPermiso", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Returns a prefetch path element which can be used for eager loading of the related entities to this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioUsuarioGrupo() As IPrefetchPathElement
			Get
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioUsuarioGrupoCollection(), DirectCast(UsuarioGrupoEntity.GetRelationsForField("UsuarioUsuarioGrupo")(0), IEntityRelation), 43, 46, 0, Nothing, Nothing, Nothing, "UsuarioUsuarioGrupo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Returns a prefetch path element which can be used for eager loading of the related entities to this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCollectionViaUsuarioUsuarioGrupo() As IPrefetchPathElement
			Get
				Dim relationForField As IEntityRelation = UsuarioGrupoEntity.Relations.UsuarioUsuarioGrupoEntityUsingIdusuarioGrupo
				' The end alias matches the link-table alias used in the relation chain passed as
				' the eighth argument below.
				relationForField.SetAliases(String.Empty, "UsuarioUsuarioGrupo_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCollection(), relationForField, 43, 32, 0, Nothing, Nothing, UsuarioGrupoEntity.GetRelationsForField("UsuarioCollectionViaUsuarioUsuarioGrupo"), "UsuarioCollectionViaUsuarioUsuarioGrupo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Returns a prefetch path element which can be used for eager loading of the related entities to this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso() As IPrefetchPathElement
			Get
				Dim relationForField As IEntityRelation = UsuarioGrupoEntity.Relations.UsuarioGrupoUsuarioPermisoEntityUsingIdusuarioGrupo
				' The end alias matches the link-table alias in the relation chain for this field.
				relationForField.SetAliases(String.Empty, "UsuarioGrupoUsuarioPermiso_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioPermisoCollection(), relationForField, 43, 45, 0, Nothing, Nothing, UsuarioGrupoEntity.GetRelationsForField("UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso"), "UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Returns the full name for this entity.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get	
				Return "UsuarioGrupoEntity"
			End Get
		End Property

		''' <summary>The custom properties for this entity type.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return UsuarioGrupoEntity.CustomProperties
			End Get
		End Property

		''' <summary> The custom properties for the fields of this entity type.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get	
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of this entity type. The returned Hashtable contains per fieldname (the key), a collection of custom field property values (formatted as: [key]=[value]). </summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return UsuarioGrupoEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary>Gets or sets the value of the IdusuarioGrupo field.</summary>
		Public Overridable Property IdusuarioGrupo() As System.Int32
			Get
				Return CInt(GetValue(CInt(UsuarioGrupoFieldIndex.IdusuarioGrupo), True))
			End Get
			Set(value As System.Int32)
				SetValue(CInt(UsuarioGrupoFieldIndex.IdusuarioGrupo), value, True)
			End Set
		End Property

		''' <summary>Gets or sets the value of the NombreUsuarioGrupo field.</summary>
		Public Overridable Property NombreUsuarioGrupo() As System.String
			Get
				Return CStr(GetValue(CInt(UsuarioGrupoFieldIndex.NombreUsuarioGrupo), True))
			End Get
			Set(value As System.String)
				SetValue(CInt(UsuarioGrupoFieldIndex.NombreUsuarioGrupo), value, True)
			End Set
		End Property

		''' <summary>Gets or sets the value of the NotasUsuarioGrupo field.</summary>
		Public Overridable Property NotasUsuarioGrupo() As System.String
			Get
				Return CStr(GetValue(CInt(UsuarioGrupoFieldIndex.NotasUsuarioGrupo), True))
			End Get
			Set(value As System.String)
				SetValue(CInt(UsuarioGrupoFieldIndex.NotasUsuarioGrupo), value, True)
			End Set
		End Property

		''' <summary>Gets or sets the value of the EsBorradoUsuarioGrupo field.</summary>
		Public Overridable Property EsBorradoUsuarioGrupo() As System.Boolean
			Get
				Return CBool(GetValue(CInt(UsuarioGrupoFieldIndex.EsBorradoUsuarioGrupo), True))
			End Get
			Set(value As System.Boolean)
				SetValue(CInt(UsuarioGrupoFieldIndex.EsBorradoUsuarioGrupo), value, True)
			End Set
		End Property

		''' <summary>Gets the collection of all the related UsuarioGrupoUsuarioPermisoEntity instances stored in this instance.</summary>
		Public Overridable ReadOnly Property UsuarioGrupoUsuarioPermiso() As CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection
			Get
				Return GetMultiUsuarioGrupoUsuarioPermiso(False)
			End Get
		End Property

		''' <summary>Gets or sets whether the related UsuarioGrupoUsuarioPermiso entities are fetched each time the property is read.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioGrupoUsuarioPermiso() As Boolean
			Get
				Return _alwaysFetchUsuarioGrupoUsuarioPermiso
			End Get
			Set(value As Boolean)
				' When this is True, every read of the UsuarioGrupoUsuarioPermiso property runs a
				' query.
				_alwaysFetchUsuarioGrupoUsuarioPermiso = Value
			End Set
		End Property

		''' <summary>Gets or sets whether the related UsuarioGrupoUsuarioPermiso entities are already fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioGrupoUsuarioPermiso() As Boolean
			Get
				Return _alreadyFetchedUsuarioGrupoUsuarioPermiso
			End Get
			Set(value As Boolean)
				' The collection is cleared only when the flag goes from True to False. Setting
				' True does not fetch anything; it only stops the next lazy load.
				IF _alreadyFetchedUsuarioGrupoUsuarioPermiso AndAlso Not value AndAlso (Not _usuarioGrupoUsuarioPermiso Is Nothing) Then
					_usuarioGrupoUsuarioPermiso.Clear()
				End IF
				_alreadyFetchedUsuarioGrupoUsuarioPermiso = Value
			End Set
		End Property

		''' <summary>Gets the collection of all the related UsuarioUsuarioGrupoEntity instances stored in this instance.</summary>
		Public Overridable ReadOnly Property UsuarioUsuarioGrupo() As CysaTo.CollectionClasses.UsuarioUsuarioGrupoCollection
			Get
				Return GetMultiUsuarioUsuarioGrupo(False)
			End Get
		End Property

		''' <summary>Gets or sets whether the related UsuarioUsuarioGrupo entities are fetched each time the property is read.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioUsuarioGrupo() As Boolean
			Get
				Return _alwaysFetchUsuarioUsuarioGrupo
			End Get
			Set(value As Boolean)
				_alwaysFetchUsuarioUsuarioGrupo = Value
			End Set
		End Property

		''' <summary>Gets or sets whether the related UsuarioUsuarioGrupo entities are already fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioUsuarioGrupo() As Boolean
			Get
				Return _alreadyFetchedUsuarioUsuarioGrupo
			End Get
			Set(value As Boolean)
				' Clearing happens only on a True to False change. Setting True only suppresses
				' lazy loading.
				IF _alreadyFetchedUsuarioUsuarioGrupo AndAlso Not value AndAlso (Not _usuarioUsuarioGrupo Is Nothing) Then
					_usuarioUsuarioGrupo.Clear()
				End IF
				_alreadyFetchedUsuarioUsuarioGrupo = Value
			End Set
		End Property

		''' <summary>Gets the collection of all the related UsuarioEntity instances stored in this instance.</summary>
		Public Overridable ReadOnly Property UsuarioCollectionViaUsuarioUsuarioGrupo() As CysaTo.CollectionClasses.UsuarioCollection
			Get
				Return GetMultiUsuarioCollectionViaUsuarioUsuarioGrupo(False)
			End Get
		End Property

		''' <summary>Gets or sets whether the related UsuarioEntity instances are fetched each time the property is read.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCollectionViaUsuarioUsuarioGrupo() As Boolean
			Get
				Return _alwaysFetchUsuarioCollectionViaUsuarioUsuarioGrupo
			End Get
			Set(value As Boolean)
				_alwaysFetchUsuarioCollectionViaUsuarioUsuarioGrupo = Value
			End Set
		End Property

		''' <summary>Gets or sets whether the related UsuarioEntity instances are already fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo() As Boolean
			Get
				Return _alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo
			End Get
			Set(value As Boolean)
				' Clearing happens only on a True to False change. Setting True only suppresses
				' lazy loading.
				IF _alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo AndAlso Not value AndAlso (Not _usuarioCollectionViaUsuarioUsuarioGrupo Is Nothing) Then
					_usuarioCollectionViaUsuarioUsuarioGrupo.Clear()
				End IF
				_alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo = Value
			End Set
		End Property

		''' <summary>Gets the collection of all the related UsuarioPermisoEntity instances stored in this instance.</summary>
		Public Overridable ReadOnly Property UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso() As CysaTo.CollectionClasses.UsuarioPermisoCollection
			Get
				Return GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(False)
			End Get
		End Property
		''' <summary>UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso con el nombre que usan los llamadores.</summary>
		Public Function MultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso() As CysaTo.CollectionClasses.UsuarioPermisoCollection
			Return Me.UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso
		End Function

		''' <summary>Gets or sets whether the related UsuarioPermisoEntity instances are fetched each time the property is read.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso() As Boolean
			Get
				Return _alwaysFetchUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso
			End Get
			Set(value As Boolean)
				_alwaysFetchUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso = Value
			End Set
		End Property

		''' <summary>Gets or sets whether the related UsuarioPermisoEntity instances are already fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso() As Boolean
			Get
				Return _alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso
			End Get
			Set(value As Boolean)
				' Clearing happens only on a True to False change. Setting True only suppresses
				' lazy loading.
				IF _alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso AndAlso Not value AndAlso (Not _usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso Is Nothing) Then
					_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso.Clear()
				End IF
				_alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso = Value
			End Set
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in.</summary>
		<XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets whether this entity is a subtype.</summary>
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the entity type value of this entity.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' The prefetch path elements above use this same value as their first number.
				Return 43
			End Get
		End Property

#End Region

#Region "Custom Properties"
		''' <summary>Serializes the related collections and fetch flags of this entity.</summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The streaming context.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim toAdd As IEntity
			Dim toAddCollection As IEntityCollection = Nothing
			toAdd = Nothing
			toAddCollection = Nothing
			' A related collection is written only when the entity is not marked for deletion;
			' otherwise the value stored is Nothing. The fetch flags are written in every case.
			If Not Me.MarkedForDeletion Then
				toAddCollection = _usuarioGrupoUsuarioPermiso
			End If
			' These keys must stay identical to the ones read in the deserialization constructor.
			info.AddValue("_usuarioGrupoUsuarioPermiso", toAddCollection)
			info.AddValue("_alwaysFetchUsuarioGrupoUsuarioPermiso", _alwaysFetchUsuarioGrupoUsuarioPermiso)
			info.AddValue("_alreadyFetchedUsuarioGrupoUsuarioPermiso", _alreadyFetchedUsuarioGrupoUsuarioPermiso)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _usuarioUsuarioGrupo
			End If
			info.AddValue("_usuarioUsuarioGrupo", toAddCollection)
			info.AddValue("_alwaysFetchUsuarioUsuarioGrupo", _alwaysFetchUsuarioUsuarioGrupo)
			info.AddValue("_alreadyFetchedUsuarioUsuarioGrupo", _alreadyFetchedUsuarioUsuarioGrupo)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _usuarioCollectionViaUsuarioUsuarioGrupo
			End If
			info.AddValue("_usuarioCollectionViaUsuarioUsuarioGrupo", toAddCollection)
			info.AddValue("_alwaysFetchUsuarioCollectionViaUsuarioUsuarioGrupo", _alwaysFetchUsuarioCollectionViaUsuarioUsuarioGrupo)
			info.AddValue("_alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo", _alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo)
			toAddCollection = Nothing
			If Not Me.MarkedForDeletion Then
				toAddCollection = _usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso
			End If
			info.AddValue("_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso", toAddCollection)
			info.AddValue("_alwaysFetchUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso", _alwaysFetchUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso)
			info.AddValue("_alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso", _alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso)
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary>Sets related entity property to a specific entity. It does nothing if the property name isn't recognized</summary>
		''' <remarks>It also sets the m_alreadyFetchedproperty to true, so the entity related won't be fetched anymore after this call until it is reset. </remarks>
		''' <param name="propertyName">Name of the property which has to be set.</param>
		''' <param name="entity">Entity to set</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			Select Case propertyName
				Case "UsuarioGrupoUsuarioPermiso"
					' The flag is set before the property read on the next line. That read goes
					' through GetMulti with forceFetch False, so it returns the collection without
					' a query unless AlwaysFetch is on. Passing Nothing still marks the relation
					' as fetched, and that stops later lazy loading.
					_alreadyFetchedUsuarioGrupoUsuarioPermiso = True
					If Not entity Is Nothing Then
						Me.UsuarioGrupoUsuarioPermiso.Add(CType(entity, UsuarioGrupoUsuarioPermisoEntity))
					End If
				Case "UsuarioUsuarioGrupo"
					_alreadyFetchedUsuarioUsuarioGrupo = True
					If Not entity Is Nothing Then
						Me.UsuarioUsuarioGrupo.Add(CType(entity, UsuarioUsuarioGrupoEntity))
					End If
				Case "UsuarioCollectionViaUsuarioUsuarioGrupo"
					_alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo = True
					If Not entity Is Nothing Then
						Me.UsuarioCollectionViaUsuarioUsuarioGrupo.Add(CType(entity, UsuarioEntity))
					End If
				Case "UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso"
					_alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso = True
					If Not entity Is Nothing Then
						Me.UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso.Add(CType(entity, UsuarioPermisoEntity))
					End If
			End Select
		End Sub

		''' <summary>connects the related entity to this entity. For many-to-many self-referencing relationships only (e.g. Employee-&gt;Manager(Employee))</summary>
		''' <param name="relatedEntity">Entity to set as a related entity</param>
		''' <param name="fieldName">Name of field mapped onto the related field</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' Only the two direct one-to-many collections are handled. The many-to-many
			' collections and unknown names are ignored.
			Select Case fieldName
				Case "UsuarioGrupoUsuarioPermiso"
					_usuarioGrupoUsuarioPermiso.Add(DirectCast(relatedEntity, UsuarioGrupoUsuarioPermisoEntity))
				Case "UsuarioUsuarioGrupo"
					_usuarioUsuarioGrupo.Add(DirectCast(relatedEntity, UsuarioUsuarioGrupoEntity))
			End Select
		End Sub

		''' <summary>disconnects the related entity from this entity.</summary>
		''' <param name="relatedEntity">Entity to remove as a related entity</param>
		''' <param name="fieldName">Name of field mapped onto the related field</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone relation of the opposite direction.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			' Only the two direct collections can be disconnected here; other names do nothing.
			Select Case fieldName
				Case "UsuarioGrupoUsuarioPermiso"
					MyBase.PerformRelatedEntityRemoval(_usuarioGrupoUsuarioPermiso, relatedEntity, signalRelatedEntityManyToOne)
				Case "UsuarioUsuarioGrupo"
					MyBase.PerformRelatedEntityRemoval(_usuarioUsuarioGrupo, relatedEntity, signalRelatedEntityManyToOne)
			End Select
		End Sub

		''' <summary>Gets the list of related entities to the entity containing the actual foreign key field.</summary>
		''' <returns>List with entities, empty list if no depending relations available.</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' This entity holds no foreign key to another entity in this class, so the list is
			' always empty.
			Dim toReturn As New List(Of IEntity)()

			Return toReturn
		End Function

		''' <summary>Gets the list of related entities to the entity not containing the actual foreign key field.</summary>
		''' <returns>List with entities, empty list if no dependent relations available.</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' The list is always empty because no single related entity is stored in this class.
			Dim toReturn As New List(Of IEntity)()

			Return toReturn
		End Function

		''' <summary>Gets a list of all entity collections stored as member variables in this entity.</summary>
		''' <returns>List with entity collections, empty list if no collections are available.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' Only the direct one-to-many collections are listed; the many-to-many collections are
			' left out.
			Dim toReturn As New List(Of IEntityCollection)()

			toReturn.Add(_usuarioGrupoUsuarioPermiso)
			toReturn.Add(_usuarioUsuarioGrupo)

			Return toReturn
		End Function
#End Region

#Region "Custom Methods"
		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupo which data should be fetched into this UsuarioGrupo object</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuarioGrupo As System.Int32) As Boolean
			Return FetchUsingPK(idusuarioGrupo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupo which data should be fetched into this UsuarioGrupo object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuarioGrupo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idusuarioGrupo, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupo which data should be fetched into this UsuarioGrupo object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was successful.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuarioGrupo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			Return Fetch(idusuarioGrupo, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupo which data should be fetched into this UsuarioGrupo object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was successful.</param>
		''' <param name="excludedIncludedFields">The fields to exclude from the fetch or the fields set here are the only ones fetched.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idusuarioGrupo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idusuarioGrupo, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Overrides IEntity.Refetch so entities with formulafields are updated correctly.</summary>
		''' <returns>true if entity was fetched successfully, false otherwise</returns>
		Public Overloads Overrides Function Refetch() As Boolean
			' This re-reads the row identified by the current IdusuarioGrupo value, with no
			' prefetch path, context or field list.
			Return Fetch(Me.IdusuarioGrupo, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Tests whether the original value of field fieldIndex is considered NULL.</summary>
		''' <param name="fieldIndex">Index of the field to test</param>
		''' <returns>true if the original value in the database is NULL.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As UsuarioGrupoFieldIndex) As Boolean
			' This reads the field's IsNull flag, not the current value.
			Return Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Tests whether the current value of field fieldIndex is considered NULL.</summary>
		''' <param name="fieldIndex">Index of the field to test</param>
		''' <returns>true if the current value is NULL.</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As UsuarioGrupoFieldIndex) As Boolean
			' This checks the current value, so an unsaved change to NULL is reported.
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets a collection of all entity relations this entity type has. Maps on the RelationCollection of the
		''' associated RelationFactory for this entity.</summary>
		''' <returns>RelationCollection with all relations</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New UsuarioGrupoRelations().GetAllRelations()
		End Function

		''' <summary>Retrieves in an offline manner all the related UsuarioGrupoUsuarioPermiso entities</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities </param>
		''' <returns>Collection with the related entities</returns>
		Public Function GetMultiUsuarioGrupoUsuarioPermiso(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection
			' Passing the collection's current factory keeps whatever factory a previous call
			' installed.
			Return GetMultiUsuarioGrupoUsuarioPermiso(forceFetch, _usuarioGrupoUsuarioPermiso.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in an offline manner all the related UsuarioGrupoUsuarioPermiso entities</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities </param>
		''' <returns>Collection with the related entities</returns>
		Public Function GetMultiUsuarioGrupoUsuarioPermiso(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection
			Return GetMultiUsuarioGrupoUsuarioPermiso(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in an offline manner all the related UsuarioGrupoUsuarioPermiso entities</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities </param>
		''' <param name="filter">Extra filter to limit the UsuarioGrupoUsuarioPermisoEntities to fetch</param>
		''' <returns>Collection with the related entities</returns>
		Public Function GetMultiUsuarioGrupoUsuarioPermiso(ByVal forceFetch As Boolean, ByVal filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection
			Return GetMultiUsuarioGrupoUsuarioPermiso(forceFetch, _usuarioGrupoUsuarioPermiso.EntityFactoryToUse, filter)
		End Function

		''' <summary>Retrieves in an offline manner all the related UsuarioGrupoUsuarioPermiso entities</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities </param>
		''' <param name="filter">Extra filter to limit the UsuarioGrupoUsuarioPermisoEntities to fetch</param>
		''' <returns>Collection with the related entities</returns>
		Public Overridable Function GetMultiUsuarioGrupoUsuarioPermiso(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection
			' A query runs only when the relation is not yet fetched, or is forced, or AlwaysFetch
			' is set. During serialization, deserialization or design mode the collection is
			' returned as it is, so those paths never touch the database.
			If (Not _alreadyFetchedUsuarioGrupoUsuarioPermiso Or forceFetch Or _alwaysFetchUsuarioGrupoUsuarioPermiso) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' This enlists the collection in the entity's transaction, so its query runs
				' inside that same transaction.
				If MyBase.ParticipatesInTransaction AndAlso Not _usuarioGrupoUsuarioPermiso.ParticipatesInTransaction Then 
					MyBase.Transaction.Add(_usuarioGrupoUsuarioPermiso)
				End If
				' Without forceFetch the current contents are not cleared before the fetch, so
				' unsaved changes stay in place. With forceFetch they are discarded.
				_usuarioGrupoUsuarioPermiso.SuppressClearInGetMulti = Not forceFetch
				' A Nothing factory keeps the factory the collection already has.
				If entityFactoryToUse IsNot Nothing Then 
					_usuarioGrupoUsuarioPermiso.EntityFactoryToUse = entityFactoryToUse
				End If 
				
				' This entity is passed in the first slot here. The UsuarioUsuarioGrupo call
				' passes it in the second slot, so the slot depends on the collection type and
				' must not be copied blindly between the two.
				_usuarioGrupoUsuarioPermiso.GetMultiManyToOne(Me, Nothing, filter)
				' This is reset right after the fetch, so later GetMulti calls made directly on
				' the collection clear it as usual.
				_usuarioGrupoUsuarioPermiso.SuppressClearInGetMulti=False
				_alreadyFetchedUsuarioGrupoUsuarioPermiso = True
			End If
			Return _usuarioGrupoUsuarioPermiso
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioGrupoUsuarioPermiso'. These settings will be taken into account
		''' when the property UsuarioGrupoUsuarioPermiso is requested or GetMultiUsuarioGrupoUsuarioPermiso is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return upon retrieval</param>
		''' <param name="sortClauses">Specification of the sort order</param>
		Public Overridable Sub SetCollectionParametersUsuarioGrupoUsuarioPermiso(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
		' These settings stay on the collection and apply to later fetches only. An already
		' fetched relation is not re-read until forceFetch is passed or AlreadyFetched is set to
		' False.
		_usuarioGrupoUsuarioPermiso.SortClauses=(sortClauses)
		_usuarioGrupoUsuarioPermiso.MaxNumberOfItemsToReturn=(maxNumberOfItemsToReturn)
		End Sub

		''' <summary>Retrieves in an offline manner all the related UsuarioUsuarioGrupo entities</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities </param>
		''' <returns>Collection with the related entities</returns>
		Public Function GetMultiUsuarioUsuarioGrupo(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioUsuarioGrupoCollection
			Return GetMultiUsuarioUsuarioGrupo(forceFetch, _usuarioUsuarioGrupo.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in an offline manner all the related UsuarioUsuarioGrupo entities</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities </param>
		''' <returns>Collection with the related entities</returns>
		Public Function GetMultiUsuarioUsuarioGrupo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioUsuarioGrupoCollection
			Return GetMultiUsuarioUsuarioGrupo(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in an offline manner all the related UsuarioUsuarioGrupo entities</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities </param>
		''' <param name="filter">Extra filter to limit the UsuarioUsuarioGrupoEntities to fetch</param>
		''' <returns>Collection with the related entities</returns>
		Public Function GetMultiUsuarioUsuarioGrupo(ByVal forceFetch As Boolean, ByVal filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioUsuarioGrupoCollection
			Return GetMultiUsuarioUsuarioGrupo(forceFetch, _usuarioUsuarioGrupo.EntityFactoryToUse, filter)
		End Function

		''' <summary>Retrieves in an offline manner all the related UsuarioUsuarioGrupo entities</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities </param>
		''' <param name="filter">Extra filter to limit the UsuarioUsuarioGrupoEntities to fetch</param>
		''' <returns>Collection with the related entities</returns>
		Public Overridable Function GetMultiUsuarioUsuarioGrupo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioUsuarioGrupoCollection
			If (Not _alreadyFetchedUsuarioUsuarioGrupo Or forceFetch Or _alwaysFetchUsuarioUsuarioGrupo) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _usuarioUsuarioGrupo.ParticipatesInTransaction Then 
					MyBase.Transaction.Add(_usuarioUsuarioGrupo)
				End If
				_usuarioUsuarioGrupo.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then 
					_usuarioUsuarioGrupo.EntityFactoryToUse = entityFactoryToUse
				End If 
				
				' This entity goes in the second slot; the permission-link collection uses the
				' first.
				_usuarioUsuarioGrupo.GetMultiManyToOne(Nothing, Me, filter)
				_usuarioUsuarioGrupo.SuppressClearInGetMulti=False
				_alreadyFetchedUsuarioUsuarioGrupo = True
			End If
			Return _usuarioUsuarioGrupo
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioUsuarioGrupo'. These settings will be taken into account
		''' when the property UsuarioUsuarioGrupo is requested or GetMultiUsuarioUsuarioGrupo is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return upon retrieval</param>
		''' <param name="sortClauses">Specification of the sort order</param>
		Public Overridable Sub SetCollectionParametersUsuarioUsuarioGrupo(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
		_usuarioUsuarioGrupo.SortClauses=(sortClauses)
		_usuarioUsuarioGrupo.MaxNumberOfItemsToReturn=(maxNumberOfItemsToReturn)
		End Sub

		''' <summary>Retrieves in an offline manner all the related UsuarioCollectionViaUsuarioUsuarioGrupo entities</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities </param>
		''' <returns>Collection with the related entities</returns>
		Public Function GetMultiUsuarioCollectionViaUsuarioUsuarioGrupo(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCollection
			Return GetMultiUsuarioCollectionViaUsuarioUsuarioGrupo(forceFetch, _usuarioCollectionViaUsuarioUsuarioGrupo.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in an offline manner all the related UsuarioCollectionViaUsuarioUsuarioGrupo entities</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities </param>
		''' <returns>Collection with the related entities</returns>
		Public Overridable Function GetMultiUsuarioCollectionViaUsuarioUsuarioGrupo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCollection
			If (Not _alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo Or forceFetch Or _alwaysFetchUsuarioCollectionViaUsuarioUsuarioGrupo) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _usuarioCollectionViaUsuarioUsuarioGrupo.ParticipatesInTransaction Then 
					MyBase.Transaction.Add(_usuarioCollectionViaUsuarioUsuarioGrupo)
				End If
				
				' The many-to-many overloads take no filter from the caller. The only filter is
				' this one, which matches on the current IdusuarioGrupo value.
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias "UsuarioGrupoEntity__" must equal the start alias given for this field
				' in GetRelationsForField. If either one changes alone, the predicate no longer
				' matches the joined entity.
				filter.Add(New FieldCompareValuePredicate(UsuarioGrupoFields.IdusuarioGrupo, ComparisonOperator.Equal, IdusuarioGrupo, "UsuarioGrupoEntity__"))
				_usuarioCollectionViaUsuarioUsuarioGrupo.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then 
					_usuarioCollectionViaUsuarioUsuarioGrupo.EntityFactoryToUse = entityFactoryToUse
				End If 
				
				_usuarioCollectionViaUsuarioUsuarioGrupo.GetMulti(filter, GetRelationsForField("UsuarioCollectionViaUsuarioUsuarioGrupo"))
				_usuarioCollectionViaUsuarioUsuarioGrupo.SuppressClearInGetMulti=False
				_alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo = True
			End If
			Return _usuarioCollectionViaUsuarioUsuarioGrupo
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCollectionViaUsuarioUsuarioGrupo'. These settings will be taken into account
		''' when the property UsuarioCollectionViaUsuarioUsuarioGrupo is requested or GetMultiUsuarioCollectionViaUsuarioUsuarioGrupo is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return upon retrieval</param>
		''' <param name="sortClauses">Specification of the sort order</param>
		Public Overridable Sub SetCollectionParametersUsuarioCollectionViaUsuarioUsuarioGrupo(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
		' These settings affect the next fetch only; an already fetched relation keeps its current
		' contents.
		_usuarioCollectionViaUsuarioUsuarioGrupo.SortClauses=(sortClauses)
		_usuarioCollectionViaUsuarioUsuarioGrupo.MaxNumberOfItemsToReturn=(maxNumberOfItemsToReturn)
		End Sub

		''' <summary>Retrieves in an offline manner all the related UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso entities</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities </param>
		''' <returns>Collection with the related entities</returns>
		Public Function GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioPermisoCollection
			Return GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(forceFetch, _usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in an offline manner all the related UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso entities</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related entities </param>
		''' <returns>Collection with the related entities</returns>
		Public Overridable Function GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioPermisoCollection
			If (Not _alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso Or forceFetch Or _alwaysFetchUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso.ParticipatesInTransaction Then 
					MyBase.Transaction.Add(_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso)
				End If
				
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The alias must equal the start alias set for this field in GetRelationsForField.
				filter.Add(New FieldCompareValuePredicate(UsuarioGrupoFields.IdusuarioGrupo, ComparisonOperator.Equal, IdusuarioGrupo, "UsuarioGrupoEntity__"))
				_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then 
					_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso.EntityFactoryToUse = entityFactoryToUse
				End If 
				
				_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso.GetMulti(filter, GetRelationsForField("UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso"))
				_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso.SuppressClearInGetMulti=False
				_alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso = True
			End If
			Return _usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso'. These settings will be taken into account
		''' when the property UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso is requested or GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return upon retrieval</param>
		''' <param name="sortClauses">Specification of the sort order</param>
		Public Overridable Sub SetCollectionParametersUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
		_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso.SortClauses=(sortClauses)
		_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso.MaxNumberOfItemsToReturn=(maxNumberOfItemsToReturn)
		End Sub

		''' <summary>Adds the internals to the active context.</summary>
		''' <remarks>Useful for inheritance hierarchies, to only call into the active context once per hierarchy and not for every entity in the hierarchy.</remarks>
		Protected Overrides Sub AddInternalsToContext()
			' All four collections share the entity's active context.
			_usuarioGrupoUsuarioPermiso.ActiveContext = MyBase.ActiveContext
			_usuarioUsuarioGrupo.ActiveContext = MyBase.ActiveContext
			_usuarioCollectionViaUsuarioUsuarioGrupo.ActiveContext = MyBase.ActiveContext
			_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso.ActiveContext = MyBase.ActiveContext
		End Sub

		''' <summary>Inserts a new entity in the persistent storage, and if applicable, all entities this entity has a reference to (depth 1 only)
		''' </summary>
		''' <exception cref="ORMQueryExecutionException">In case the action failed or was not allowed.</exception>
		Protected Overrides Function InsertEntity() As Boolean
			' The insert uses the entity's current Fields and Transaction.
			Dim dao As UsuarioGrupoDAO = CType(Me.CreateDAOInstance(), UsuarioGrupoDAO)
			Return dao.AddNew(Fields, Transaction)
		End Function

		''' <summary>Updates the current entity in the persistent storage</summary>
		''' <exception cref="ORMQueryExecutionException">In case the action failed or was not allowed.</exception>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As UsuarioGrupoDAO = CType(Me.CreateDAOInstance(), UsuarioGrupoDAO)
			Return dao.UpdateExisting(Fields, Transaction)
		End Function

		''' <summary>Updates the current entity in the persistent storage, using the specified updateRestriction. Only for ConcurrencyPredicateFactory</summary>
		''' <param name="updateRestriction">the predicate to apply to the action query</param>
		''' <exception cref="ORMQueryExecutionException">In case the action failed or was not allowed.</exception>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As UsuarioGrupoDAO = CType(Me.CreateDAOInstance(), UsuarioGrupoDAO)
			' The restriction is applied to the update query, so the update depends on that
			' predicate holding in the database.
			Return dao.UpdateExisting(Fields, Transaction, updateRestriction)
		End Function

		''' <summary> Initializes this object as new, all the fields will be set to their default value.</summary>
		''' <param name="validatorToUse">The custom validator object for this UsuarioGrupoEntity</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			Me.Fields = CreateFields()
			' No database access happens here, and the entity starts as new.
			Me.IsNew=True
			Me.Validator = validatorToUse
			InitClassMembers()
			OnInitialized()
		End Sub

		''' <summary> Creates entity fields object for this entity.</summary>
		''' <remarks> Used in constructors to setup this entity in a more coherent state.</remarks>
		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioGrupoEntity)
		End Function

		''' <summary> Creates a new transaction object.</summary>
		''' <param name="levelOfIsolation"> The level of isolation.</param>
		''' <param name="name"> The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates a new TypeDefaultValue object</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored in a Dictionary which contains per relation a queue. The ones which are set are contained in the set, the others in the 
		''' unset collection.</summary>
		''' <returns>the related data or an empty collection</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As New Dictionary(Of String, Object)()
			' The keys use the same member names as MemberNames.
			toReturn.Add("UsuarioGrupoUsuarioPermiso", _usuarioGrupoUsuarioPermiso)
			toReturn.Add("UsuarioUsuarioGrupo", _usuarioUsuarioGrupo)
			toReturn.Add("UsuarioCollectionViaUsuarioUsuarioGrupo", _usuarioCollectionViaUsuarioUsuarioGrupo)
			toReturn.Add("UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso", _usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso)

			Return toReturn
		End Function


		''' <summary> Initializes this object as existing, meaning the fields are set and the values of those passed in are passed into the fields</summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupo which data should be fetched into this UsuarioGrupo object</param>
		''' <param name="validator">The Validator responsible for validating the values of this object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Protected Overridable Sub InitClassFetch(ByVal idusuarioGrupo As System.Int32, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			' Unlike InitClassEmpty, members are built before Fields here. Either order works as
			' long as Fields exists before Fetch.
			OnInitializing()
			Me.Validator = validator
			InitClassMembers()
			Me.Fields = CreateFields()
			Dim fetchResult As Boolean = Fetch(idusuarioGrupo, prefetchPathToUse, Nothing, Nothing)
			' A missing row is not an error here. For example, New UsuarioGrupoEntity(7) with no
			' row 7 leaves IsNew True, so callers must check IsNew to know whether the fetch found
			' anything.
			Me.IsNew=Not(fetchResult)
			OnInitialized()
		End Sub


		''' <summary>Private Initialize class members.</summary>
		Private Sub InitClassMembers()
			' The two one-to-many collections are linked to this entity under "UsuarioGrupo"; the
			' many-to-many collections below are not.
			_usuarioGrupoUsuarioPermiso = New CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection(CType(New UsuarioGrupoUsuarioPermisoEntityFactory(), IEntityFactory))
			_usuarioGrupoUsuarioPermiso.SetContainingEntityInfo(Me, "UsuarioGrupo")
			_alwaysFetchUsuarioGrupoUsuarioPermiso = False
			_alreadyFetchedUsuarioGrupoUsuarioPermiso = False
			_usuarioUsuarioGrupo = New CysaTo.CollectionClasses.UsuarioUsuarioGrupoCollection(CType(New UsuarioUsuarioGrupoEntityFactory(), IEntityFactory))
			_usuarioUsuarioGrupo.SetContainingEntityInfo(Me, "UsuarioGrupo")
			_alwaysFetchUsuarioUsuarioGrupo = False
			_alreadyFetchedUsuarioUsuarioGrupo = False
			_usuarioCollectionViaUsuarioUsuarioGrupo = New CysaTo.CollectionClasses.UsuarioCollection(CType(New UsuarioEntityFactory(), IEntityFactory))
			_alwaysFetchUsuarioCollectionViaUsuarioUsuarioGrupo = False
			_alreadyFetchedUsuarioCollectionViaUsuarioUsuarioGrupo = False
			_usuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso = New CysaTo.CollectionClasses.UsuarioPermisoCollection(CType(New UsuarioPermisoEntityFactory(), IEntityFactory))
			_alwaysFetchUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso = False
			_alreadyFetchedUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso = False

			' This runs after all collections exist, so injected code can already see them.
			PerformDependencyInjection()

			OnInitClassMembersComplete()
		End Sub

		''' <summary>Fetches the entity's data from the persistent storage using the PK values in the PrimaryKey Value parameters, using the passed in prefetchPath and/or sectionOfPath</summary>
		''' <param name="idusuarioGrupo">PK value for UsuarioGrupo which data should be fetched into this UsuarioGrupo object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <param name="contextToUse">the context to use as the Transaction context and optionally as an EntityCache provider during the fetch.</param>
		''' <param name="excludedIncludedFields">The fields to exclude from the fetch or the fields set here are the only ones fetched.</param>
		''' <returns>True if Fetch succeeded, false otherwise</returns>
		Private Function Fetch(ByVal idusuarioGrupo As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()

				Dim dao As IDao = Me.CreateDAOInstance()
				
				' The key reaches the DAO only through this entity's Fields, because FetchExisting
				' is passed Me and not the id. The write must therefore come before the
				' FetchExisting call, and Fields must already exist, which is why both init
				' routines call CreateFields before fetching.
				Fields(CInt(UsuarioGrupoFieldIndex.IdusuarioGrupo)).ForcedCurrentValueWrite(idusuarioGrupo)
				dao.FetchExisting(Me, Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' Success is judged by the field state, not by an exception. When no row has this
				' id, the method returns False instead of throwing.
				Return (Fields.State = EntityState.Fetched)
			Finally
				' OnFetchComplete runs even when the DAO throws, so OnFetch and OnFetchComplete
				' always come in pairs.
				OnFetchComplete()
			End Try	
		End Function
		
		''' <summary>Creates the dao instance for this entity.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateUsuarioGrupoDAO()
		End Function
		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New UsuarioGrupoEntityFactory() 
		End Function


#End Region

		''' <summary>Names of the related members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must match the Case labels in GetRelationsForField,
			''' SetRelatedEntityProperty and the keys in GetRelatedData.
			''' </summary>
			Public Shared ReadOnly UsuarioGrupoUsuarioPermiso As String = "UsuarioGrupoUsuarioPermiso"
			Public Shared ReadOnly UsuarioUsuarioGrupo As String = "UsuarioUsuarioGrupo"
			Public Shared ReadOnly UsuarioCollectionViaUsuarioUsuarioGrupo As String = "UsuarioCollectionViaUsuarioUsuarioGrupo"
			Public Shared ReadOnly UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso As String = "UsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso"

			Private Sub New()
			End Sub
		End Class

	End Class
End Namespace
