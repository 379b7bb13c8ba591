' Stand-in for SD.LLBLGen.Pro.ORMSupportClasses: the SelfServicing entity runtime (EntityBase, EntityCollectionBase,
' entity factories, Context): field values and change tracking, fetch, save (insert/update), delete, related-entity
' synchronisation of foreign keys, transactions participation and validation hooks.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Runtime.Serialization

Namespace SD.LLBLGen.Pro.ORMSupportClasses

#Region "Interfaces"
    ''' <summary>An element that can take part in a transaction (entity or collection).</summary>
    Public Interface ITransactionalElement
        Property Transaction As ITransaction
        ReadOnly Property ParticipatesInTransaction As Boolean
        Sub TransactionCommit()
        Sub TransactionRollback()
    End Interface

    Public Interface IEntityCore
        Inherits INotifyPropertyChanged
    End Interface

    Public Interface IEntity
        Inherits IEntityCore, ITransactionalElement
        Property Fields As IEntityFields
        Property IsNew As Boolean
        Property IsDirty As Boolean
        ReadOnly Property LLBLGenProEntityName As String
        Function GetEntityFactory() As IEntityFactory
        Function Save() As Boolean
        Function Save(recurse As Boolean) As Boolean
        Function Delete() As Boolean
        Function Refetch() As Boolean
        Function GetCurrentFieldValue(fieldIndex As Integer) As Object
        Function SetNewFieldValue(fieldName As String, value As Object) As Boolean
        Function SetNewFieldValue(fieldIndex As Integer, value As Object) As Boolean
        Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String)
        Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean)
        Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity)
        Function GetMemberEntityCollections() As List(Of IEntityCollection)
        Function GetRelationsForFieldOfType(fieldName As String) As RelationCollection
        Property ActiveContext As Context
    End Interface

    Public Interface IEntityCollection
        Inherits IList, ITransactionalElement
        Property EntityFactoryToUse As IEntityFactory
        Property SuppressClearInGetMulti As Boolean
        Property MaxNumberOfItemsToReturn As Long
        Property SortClauses As ISortExpression
        Property ActiveContext As Context
        Sub SetContainingEntityInfo(containingEntity As IEntity, containingEntityMappedField As String)
        Function SaveMulti() As Integer
        Function SaveMulti(recurse As Boolean) As Integer
        Function ContainsDirtyContents() As Boolean
    End Interface

    Public Interface IEntityFactoryCore
        ReadOnly Property ForEntityName As String
    End Interface

    Public Interface IEntityFactory
        Inherits IEntityFactoryCore
        Function Create() As IEntity
        Function Create(fields As IEntityFields) As IEntity
        Function CreateFields() As IEntityFields
        Function CreateEntityCollection() As IEntityCollection
    End Interface

    ''' <summary>Base of the generated entity factories.</summary>
    <Serializable()>
    Public MustInherit Class EntityFactoryCore
        Implements IEntityFactory
        Public MustOverride Function Create() As IEntity Implements IEntityFactory.Create
        Public MustOverride Function Create(fields As IEntityFields) As IEntity Implements IEntityFactory.Create
        Public MustOverride Function CreateFields() As IEntityFields Implements IEntityFactory.CreateFields
        Public MustOverride Function CreateEntityCollection() As IEntityCollection Implements IEntityFactory.CreateEntityCollection
        Public MustOverride ReadOnly Property ForEntityName As String Implements IEntityFactoryCore.ForEntityName
        Public MustOverride Function CreateEntityFromEntityTypeValue(entityTypeValue As Integer) As IEntity
        Public MustOverride Function CreateHierarchyRelations(objectAlias As String) As IRelationCollection
        Public MustOverride Function GetEntityFactory(fieldValues As Object(), entityFieldStartIndexesPerEntity As Dictionary(Of String, Integer)) As IEntityFactory
    End Class

    ''' <summary>Fields to leave out of (or to limit) a fetch.</summary>
    <Serializable()>
    Public Class ExcludeIncludeFieldsList
        Inherits List(Of IEntityFieldCore)
        Public Property ExcludeContainedFields As Boolean = True
        ''' <summary>True when the field must not be read.</summary>
        Friend Function Excluye(f As IEntityFieldCore) As Boolean
            Dim blnEsta As Boolean = Exists(Function(x) x.Name = f.Name)
            Return If(ExcludeContainedFields, blnEsta, Not blnEsta) AndAlso Not f.IsPrimaryKey
        End Function
    End Class

    ''' <summary>Keeps one instance per entity and primary key.</summary>
    <Serializable()>
    Public Class Context
        Private ReadOnly _entidades As New Dictionary(Of String, IEntity)
        Friend Shared Function Clave(e As IEntity) As String
            Dim partes As New List(Of String) From {e.LLBLGenProEntityName}
            For Each f As IEntityField In e.Fields.PrimaryKeyFields
                partes.Add(Convert.ToString(f.CurrentValue, Globalization.CultureInfo.InvariantCulture))
            Next
            Return String.Join("|", partes)
        End Function
        Public Sub Add(entityToAdd As IEntity)
            If entityToAdd Is Nothing OrElse entityToAdd.IsNew Then Return
            Dim strClave As String = Clave(entityToAdd)
            If Not _entidades.ContainsKey(strClave) Then _entidades.Add(strClave, entityToAdd)
            entityToAdd.ActiveContext = Me
        End Sub
        ''' <summary>The instance already in the context with the same key, or the one passed (then added).</summary>
        Public Function [Get](entity As IEntity) As IEntity
            If entity Is Nothing OrElse entity.IsNew Then Return entity
            Dim existente As IEntity = Nothing
            If _entidades.TryGetValue(Clave(entity), existente) Then Return existente
            Add(entity)
            Return entity
        End Function
        Public Sub Clear()
            _entidades.Clear()
        End Sub
    End Class
#End Region

#Region "EntityBase"
    ''' <summary>Base of every generated entity: fields, state, change tracking, fetch/save/delete.</summary>
    <Serializable()>
    Public MustInherit Class EntityBase
        Implements IEntity, ISerializable

        Private _campos As IEntityFields
        Private _esNuevo As Boolean = True
        Private _validador As IValidator
        Private _transaccion As ITransaction
        Private _contexto As Context
        Private _copiaCampos As IEntityFields
        Private _eraNuevo As Boolean
        Private _valoresPorDefecto As ITypeDefaultValue
        ''' <summary>Related entities on the PK side of a m:1 / 1:1 relation, by navigator name.</summary>
        Private ReadOnly _sincronias As New Dictionary(Of String, KeyValuePair(Of IEntity, IEntityRelation))

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        ''' <summary>Raised after the entity was saved.</summary>
        Public Event AfterSave As EventHandler

        Protected Sub New()
        End Sub

        ''' <summary>
        ''' This constructor restores nothing in this stub, so a deserialized entity has no fields
        ''' and keeps IsNew True from its initializer; the real runtime rebuilds the entity's fields
        ''' and state from the serialized data.
        ''' </summary>
        Protected Sub New(info As SerializationInfo, context As StreamingContext)
        End Sub

#Region "Estado"
        <Browsable(False), Xml.Serialization.XmlIgnore()>
        Public Overridable Property Fields As IEntityFields Implements IEntity.Fields
            Get
                Return _campos
            End Get
            Set(value As IEntityFields)
                _campos = value
            End Set
        End Property

        <Browsable(False), Xml.Serialization.XmlIgnore()>
        Public Property IsNew As Boolean Implements IEntity.IsNew
            Get
                Return _esNuevo
            End Get
            Set(value As Boolean)
                _esNuevo = value
            End Set
        End Property

        <Browsable(False), Xml.Serialization.XmlIgnore()>
        Public Property IsDirty As Boolean Implements IEntity.IsDirty
            Get
                Return _campos IsNot Nothing AndAlso _campos.IsDirty
            End Get
            Set(value As Boolean)
                If _campos IsNot Nothing Then _campos.IsDirty = value
            End Set
        End Property

        <Browsable(False), Xml.Serialization.XmlIgnore()>
        Public Property Validator As IValidator
            Get
                Return _validador
            End Get
            Set(value As IValidator)
                _validador = value
            End Set
        End Property

        <Browsable(False), Xml.Serialization.XmlIgnore()>
        Public Property MarkedForDeletion As Boolean

        <Browsable(False), Xml.Serialization.XmlIgnore()>
        Public Property ActiveContext As Context Implements IEntity.ActiveContext
            Get
                Return _contexto
            End Get
            Set(value As Context)
                If _contexto IsNot value Then
                    _contexto = value
                    If value IsNot Nothing Then value.Add(Me)
                    AddInternalsToContext()
                End If
            End Set
        End Property

        ''' <summary>
        ''' This property and the next two give a fixed False in this stub, whereas the real runtime
        ''' reports whether the entity is being serialized or deserialized, or is in the designer.
        ''' </summary>
        Protected ReadOnly Property IsSerializing As Boolean
            Get
                Return False
            End Get
        End Property
        Protected ReadOnly Property IsDeserializing As Boolean
            Get
                Return False
            End Get
        End Property
        Protected ReadOnly Property InDesignMode As Boolean
            Get
                Return False
            End Get
        End Property
#End Region

#Region "Miembros que el codigo generado sobrescribe"
        Public Overridable ReadOnly Property LLBLGenProEntityName As String Implements IEntity.LLBLGenProEntityName
            Get
                Return [GetType]().Name
            End Get
        End Property
        Public Overridable ReadOnly Property LLBLGenProEntityTypeValue As Integer
            Get
                Return 0
            End Get
        End Property
        Protected Overridable ReadOnly Property LLBLGenProIsInHierarchyOfType As InheritanceHierarchyType
            Get
                Return InheritanceHierarchyType.None
            End Get
        End Property
        Protected Overridable ReadOnly Property LLBLGenProIsSubType As Boolean
            Get
                Return False
            End Get
        End Property
        <Browsable(False), Xml.Serialization.XmlIgnore()>
        Public Overridable ReadOnly Property CustomPropertiesOfType As Dictionary(Of String, String)
            Get
                Return New Dictionary(Of String, String)
            End Get
        End Property
        <Browsable(False), Xml.Serialization.XmlIgnore()>
        Public Overridable ReadOnly Property FieldsCustomPropertiesOfType As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return New Dictionary(Of String, Dictionary(Of String, String))
            End Get
        End Property

        Protected MustOverride Function CreateDAOInstance() As IDao
        Protected MustOverride Function CreateEntityFactory() As IEntityFactory
        Protected Overridable Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
            Return Nothing
        End Function
        Protected Overridable Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
            Return Nothing
        End Function
        Protected Overridable Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
            Return Nothing
        End Function
        Protected Overridable Function InsertEntity() As Boolean
            Return CreateDAOInstance().AddNew(Fields, Transaction)
        End Function
        Protected Overridable Function UpdateEntity() As Boolean
            Return CreateDAOInstance().UpdateExisting(Fields, Transaction)
        End Function
        Protected Overridable Function UpdateEntity(updateRestriction As IPredicate) As Boolean
            Return CreateDAOInstance().UpdateExisting(Fields, Transaction, updateRestriction)
        End Function
        Protected Overridable Sub PerformDesyncSetupFKFieldChange(fieldIndex As Integer)
        End Sub
        Protected Overridable Sub PostReadXmlFixups()
        End Sub
        Protected Overridable Sub AddInternalsToContext()
        End Sub
        Public Overridable Function GetRelationsForFieldOfType(fieldName As String) As RelationCollection Implements IEntity.GetRelationsForFieldOfType
            Return New RelationCollection()
        End Function
        Public Overridable Sub SetRelatedEntityProperty(propertyName As String, entity As IEntity) Implements IEntity.SetRelatedEntityProperty
        End Sub
        Public Overridable Sub SetRelatedEntity(relatedEntity As IEntity, fieldName As String) Implements IEntity.SetRelatedEntity
        End Sub
        Public Overridable Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String, signalRelatedEntityManyToOne As Boolean) Implements IEntity.UnsetRelatedEntity
        End Sub
        Public Overridable Function GetDependingRelatedEntities() As List(Of IEntity)
            Return New List(Of IEntity)
        End Function
        Public Overridable Function GetDependentRelatedEntities() As List(Of IEntity)
            Return New List(Of IEntity)
        End Function
        Public Overridable Function GetMemberEntityCollections() As List(Of IEntityCollection) Implements IEntity.GetMemberEntityCollections
            Return New List(Of IEntityCollection)
        End Function
        Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
            Return New List(Of IEntityRelation)
        End Function
        Public Overridable Function GetRelatedData() As Dictionary(Of String, Object)
            Return New Dictionary(Of String, Object)
        End Function
        ''' <summary>
        ''' Writes nothing to the serialization info in this stub; the real runtime stores the
        ''' entity's fields and state here, which the deserialization constructor reads back.
        ''' </summary>
        <EditorBrowsable(EditorBrowsableState.Never)>
        Public Overridable Sub GetObjectData(info As SerializationInfo, context As StreamingContext) Implements ISerializable.GetObjectData
        End Sub

        ''' <summary>Reads the entity again by its primary key.</summary>
        Public Overridable Function Refetch() As Boolean Implements IEntity.Refetch
            CreateDAOInstance().FetchExisting(Me, Transaction, Nothing, Nothing, Nothing)
            Return Fields.State = EntityState.Fetched
        End Function

        Protected Overridable Sub OnInitializing()
        End Sub
        Protected Overridable Sub OnInitialized()
        End Sub
        Protected Overridable Sub OnInitClassMembersComplete()
        End Sub
        Protected Overridable Sub PerformDependencyInjection()
        End Sub
        Protected Overridable Sub OnFetch()
        End Sub
        Protected Overridable Sub OnFetchComplete()
        End Sub
        Protected Sub FixupDeserialization(fieldInfoProvider As IFieldInfoProvider, persistenceInfoProvider As IPersistenceInfoProvider)
        End Sub
#End Region

#Region "Igualdad"
        ''' <summary>Two entities of one type are equal when their primary keys are; an entity with no key yet (new) equals only itself.</summary>
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim otra As EntityBase = TryCast(obj, EntityBase)
            If otra Is Me Then Return True
            If otra Is Nothing OrElse _esNuevo OrElse otra._esNuevo OrElse otra.GetType() IsNot [GetType]() Then Return False
            Return Context.Clave(Me) = Context.Clave(otra)
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return If(_esNuevo, MyBase.GetHashCode(), Context.Clave(Me).GetHashCode())
        End Function
#End Region

#Region "Valores de campos"
        Private Function ValoresPorDefecto() As ITypeDefaultValue
            If _valoresPorDefecto Is Nothing Then _valoresPorDefecto = CreateTypeDefaultValueProvider()
            Return _valoresPorDefecto
        End Function

        ''' <summary>The current value; when it is NULL and returnDefaultIfNull, the default of the field's type.</summary>
        Protected Function GetValue(fieldIndex As Integer, returnDefaultIfNull As Boolean) As Object
            Dim campo As IEntityField = _campos(fieldIndex)
            Dim valor As Object = campo.CurrentValue
            If valor Is Nothing AndAlso returnDefaultIfNull AndAlso ValoresPorDefecto() IsNot Nothing Then
                valor = ValoresPorDefecto().DefaultValue(campo.DataType)
            End If
            Return valor
        End Function

        ''' <summary>Sets a field; marks it changed when the value differs, and always on a new entity. False when the validator refuses it.</summary>
        Protected Function SetValue(fieldIndex As Integer, value As Object, performDesyncForFKFields As Boolean) As Boolean
            Dim campo As IEntityField = _campos(fieldIndex)
            If value Is DBNull.Value Then value = Nothing
            If _validador IsNot Nothing AndAlso Not _validador.ValidateFieldValue(Me, fieldIndex, value) Then Return False
            If Object.Equals(campo.CurrentValue, value) AndAlso (campo.IsChanged OrElse Not _esNuevo) Then Return True
            campo.CurrentValue = value
            campo.IsChanged = True
            _campos.IsDirty = True
            If performDesyncForFKFields AndAlso campo.IsForeignKey Then PerformDesyncSetupFKFieldChange(fieldIndex)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(campo.Name))
            Return True
        End Function

        Public Function GetCurrentFieldValue(fieldIndex As Integer) As Object Implements IEntity.GetCurrentFieldValue
            Return _campos(fieldIndex).CurrentValue
        End Function

        Public Function SetNewFieldValue(fieldIndex As Integer, value As Object) As Boolean Implements IEntity.SetNewFieldValue
            Return SetValue(fieldIndex, value, True)
        End Function

        Public Function SetNewFieldValue(fieldName As String, value As Object) As Boolean Implements IEntity.SetNewFieldValue
            Dim campo As IEntityField = _campos(fieldName)
            If campo Is Nothing Then Return False
            Return SetValue(campo.FieldIndex, value, True)
        End Function

        ''' <summary>True when the current value is NULL or, for a new entity, never set.</summary>
        Protected Function CheckIfCurrentFieldValueIsNull(fieldIndex As Integer) As Boolean
            ' Only the current value is tested in this stub, so a field of a new entity that holds
            ' a value but was never set gives False; the real runtime also treats a field that was
            ' never set on a new entity as null.
            Dim campo As IEntityField = _campos(fieldIndex)
            Return campo.CurrentValue Is Nothing
        End Function
#End Region

#Region "Entidades relacionadas"
        ''' <summary>Lazy loading of a m:1 / 1:1 entity makes sense only when the foreign key holds a value.</summary>
        Protected Function CheckIfLazyLoadingShouldOccur(relation As IEntityRelation) As Boolean
            For i As Integer = 0 To relation.AmountFields - 1
                Dim campo As IEntityField = _campos(relation.GetFKEntityFieldCore(i).Name)
                If campo Is Nothing OrElse relation.StartEntityIsPkSide Then campo = _campos(relation.GetPKEntityFieldCore(i).Name)
                If campo Is Nothing OrElse campo.CurrentValue Is Nothing Then Return False
            Next
            Return True
        End Function

        ''' <summary>Links a related entity: when this entity holds the foreign key, copies the related key into it (now or at save).</summary>
        Protected Sub PerformSetupSyncRelatedEntity(relatedEntity As IEntity, handler As PropertyChangedEventHandler, fieldName As String, relation As IEntityRelation, signalRelatedEntity As Boolean, forceSet As Boolean, fkFieldNames As String())
            ' This stub ignores signalRelatedEntity, forceSet and fkFieldNames; in the real
            ' runtime signalRelatedEntity makes the related entity link back to this one.
            If relatedEntity Is Nothing Then Return
            If handler IsNot Nothing Then AddHandler relatedEntity.PropertyChanged, handler
            If Not relation.StartEntityIsPkSide Then
                _sincronias(fieldName) = New KeyValuePair(Of IEntity, IEntityRelation)(relatedEntity, relation)
                CopiarClaveRelacionada(relatedEntity, relation)
            End If
        End Sub

        ''' <summary>Unlinks a related entity; optionally tells it and resets the foreign key fields.</summary>
        Protected Sub PerformDesetupSyncRelatedEntity(relatedEntity As IEntity, handler As PropertyChangedEventHandler, fieldName As String, relation As IEntityRelation, isPkSide As Boolean, signalRelatedEntity As Boolean, relatedEntityFieldName As String, resetFKFields As Boolean, fkFieldIndexes As Integer())
            _sincronias.Remove(fieldName)
            If relatedEntity Is Nothing Then Return
            If handler IsNot Nothing Then RemoveHandler relatedEntity.PropertyChanged, handler
            If signalRelatedEntity Then relatedEntity.UnsetRelatedEntity(Me, relatedEntityFieldName, False)
            If resetFKFields AndAlso fkFieldIndexes IsNot Nothing Then
                For Each i As Integer In fkFieldIndexes
                    SetValue(i, Nothing, False)
                Next
            End If
        End Sub

        ''' <summary>A related entity that this one points to was saved: its key goes into the foreign key fields.</summary>
        Protected Overridable Sub OnEntityAfterSave(sender As Object, e As EventArgs)
            For Each sinc As KeyValuePair(Of IEntity, IEntityRelation) In New List(Of KeyValuePair(Of IEntity, IEntityRelation))(_sincronias.Values)
                If sinc.Key Is sender Then CopiarClaveRelacionada(sinc.Key, sinc.Value)
            Next
        End Sub

        Public Sub UnsetRelatedEntity(relatedEntity As IEntity, fieldName As String)
            UnsetRelatedEntity(relatedEntity, fieldName, True)
        End Sub

        Protected Sub PerformRelatedEntityRemoval(collectionToRemoveFrom As IEntityCollection, entityToRemove As IEntity, signalRelatedEntityManyToOne As Boolean)
            If collectionToRemoveFrom IsNot Nothing AndAlso collectionToRemoveFrom.Contains(entityToRemove) Then collectionToRemoveFrom.Remove(entityToRemove)
        End Sub

        Private Sub CopiarClaveRelacionada(relacionada As IEntity, relacion As IEntityRelation)
            If relacionada.IsNew Then Return
            For i As Integer = 0 To relacion.AmountFields - 1
                Dim fk As IEntityField = _campos(relacion.GetFKEntityFieldCore(i).Name)
                Dim pk As IEntityField = relacionada.Fields(relacion.GetPKEntityFieldCore(i).Name)
                If fk IsNot Nothing AndAlso pk IsNot Nothing Then SetValue(fk.FieldIndex, pk.CurrentValue, False)
            Next
        End Sub

        Public Function GetEntityFactory() As IEntityFactory Implements IEntity.GetEntityFactory
            Return CreateEntityFactory()
        End Function
#End Region

#Region "Guardar y eliminar"
        Public Function Save() As Boolean Implements IEntity.Save
            Return Save(Nothing, False)
        End Function
        Public Function Save(recurse As Boolean) As Boolean Implements IEntity.Save
            Return Save(Nothing, recurse)
        End Function
        Public Function Save(updateRestriction As IPredicate) As Boolean
            Return Save(updateRestriction, False)
        End Function

        ''' <summary>Inserts a new entity (the identity read back) or updates the changed fields; with recurse, related entities too, inside one transaction.</summary>
        Public Overridable Function Save(updateRestriction As IPredicate, recurse As Boolean) As Boolean
            Dim transPropia As ITransaction = Nothing
            If recurse AndAlso Not ParticipatesInTransaction Then
                transPropia = CreateTransaction(IsolationLevel.ReadCommitted, "GuardarRecursivo")
                If transPropia IsNot Nothing Then transPropia.Add(Me)
            End If
            Try
                Dim blnResultado As Boolean = Guardar(updateRestriction, recurse, New List(Of IEntity))
                If transPropia IsNot Nothing Then transPropia.Commit()
                Return blnResultado
            Catch
                If transPropia IsNot Nothing Then transPropia.Rollback()
                Throw
            Finally
                If transPropia IsNot Nothing Then transPropia.Dispose()
            End Try
        End Function

        Private Function Guardar(restriccion As IPredicate, recursivo As Boolean, vistas As List(Of IEntity)) As Boolean
            ' Instances, not keys: two instances of one row are both saved.
            If vistas.Exists(Function(v) v Is Me) Then Return True
            vistas.Add(Me)
            ' The entities this one points to go first, so their keys exist.
            For Each sinc As KeyValuePair(Of IEntity, IEntityRelation) In New List(Of KeyValuePair(Of IEntity, IEntityRelation))(_sincronias.Values)
                Dim relacionada As EntityBase = TryCast(sinc.Key, EntityBase)
                If relacionada IsNot Nothing AndAlso recursivo AndAlso (relacionada.IsNew OrElse relacionada.IsDirty) Then
                    Enlistar(relacionada)
                    relacionada.Guardar(Nothing, True, vistas)
                End If
                CopiarClaveRelacionada(sinc.Key, sinc.Value)
            Next
            If recursivo Then
                For Each relacionada As IEntity In GetDependingRelatedEntities()
                    Dim eb As EntityBase = TryCast(relacionada, EntityBase)
                    If eb IsNot Nothing AndAlso (eb.IsNew OrElse eb.IsDirty) Then
                        Enlistar(eb)
                        eb.Guardar(Nothing, True, vistas)
                    End If
                Next
            End If
            If _validador IsNot Nothing Then _validador.ValidateEntityBeforeSave(Me)
            Dim blnOk As Boolean = True
            If _esNuevo Then
                blnOk = InsertEntity()
                If blnOk Then
                    _esNuevo = False
                    _campos.AcceptChanges()
                    _campos.State = EntityState.Fetched
                    RaiseEvent AfterSave(Me, EventArgs.Empty)
                End If
            ElseIf IsDirty Then
                blnOk = If(restriccion Is Nothing, UpdateEntity(), UpdateEntity(restriccion))
                If blnOk Then
                    _campos.AcceptChanges()
                    RaiseEvent AfterSave(Me, EventArgs.Empty)
                End If
            End If
            ' The entities that point to this one follow, with this key copied in.
            If blnOk AndAlso recursivo Then
                For Each coleccion As IEntityCollection In GetMemberEntityCollections()
                    If coleccion Is Nothing Then Continue For
                    For Each hijo As Object In New ArrayList(coleccion)
                        Dim eb As EntityBase = TryCast(hijo, EntityBase)
                        If eb IsNot Nothing AndAlso (eb.IsNew OrElse eb.IsDirty) Then
                            Enlistar(eb)
                            eb.Guardar(Nothing, True, vistas)
                        End If
                    Next
                Next
                For Each relacionada As IEntity In GetDependentRelatedEntities()
                    Dim eb As EntityBase = TryCast(relacionada, EntityBase)
                    If eb IsNot Nothing AndAlso (eb.IsNew OrElse eb.IsDirty) Then
                        Enlistar(eb)
                        eb.Guardar(Nothing, True, vistas)
                    End If
                Next
            End If
            Return blnOk
        End Function

        Private Sub Enlistar(otra As EntityBase)
            If _transaccion IsNot Nothing AndAlso otra._transaccion Is Nothing Then _transaccion.Add(otra)
        End Sub

        Public Function Delete() As Boolean Implements IEntity.Delete
            Return Delete(Nothing)
        End Function

        ''' <summary>Deletes the row of this entity (by primary key, plus the restriction if given).</summary>
        Public Overridable Function Delete(deleteRestriction As IPredicate) As Boolean
            If _validador IsNot Nothing Then _validador.ValidateEntityBeforeDelete(Me)
            Dim blnOk As Boolean = CreateDAOInstance().DeleteExisting(Fields, Transaction, deleteRestriction)
            If blnOk Then
                MarkedForDeletion = True
                _campos.State = EntityState.Deleted
            End If
            Return blnOk
        End Function
#End Region

#Region "Transaccion"
        <Browsable(False), Xml.Serialization.XmlIgnore()>
        Public Property Transaction As ITransaction Implements ITransactionalElement.Transaction
            Get
                Return _transaccion
            End Get
            Set(value As ITransaction)
                If value IsNot Nothing AndAlso _transaccion Is Nothing AndAlso _campos IsNot Nothing Then
                    _copiaCampos = _campos.Clone()
                    _eraNuevo = _esNuevo
                End If
                _transaccion = value
            End Set
        End Property

        <Browsable(False), Xml.Serialization.XmlIgnore()>
        Public ReadOnly Property ParticipatesInTransaction As Boolean Implements ITransactionalElement.ParticipatesInTransaction
            Get
                Return _transaccion IsNot Nothing
            End Get
        End Property

        Public Sub TransactionCommit() Implements ITransactionalElement.TransactionCommit
            _copiaCampos = Nothing
            _transaccion = Nothing
        End Sub

        ''' <summary>After a rollback the entity is again as it was when it joined the transaction.</summary>
        Public Sub TransactionRollback() Implements ITransactionalElement.TransactionRollback
            If _copiaCampos IsNot Nothing Then
                For i As Integer = 0 To _campos.Count - 1
                    Dim f As IEntityField = _campos(i), copia As IEntityField = _copiaCampos(i)
                    f.ForcedCurrentValueWrite(copia.CurrentValue, copia.DbValue)
                    f.IsChanged = copia.IsChanged
                Next
                _campos.IsDirty = _copiaCampos.IsDirty
                _campos.State = _copiaCampos.State
                _esNuevo = _eraNuevo
            End If
            _copiaCampos = Nothing
            _transaccion = Nothing
        End Sub
#End Region

    End Class
#End Region

#Region "EntityCollectionBase"
    ''' <summary>Bindable list base of the entity collections.</summary>
    <Serializable()>
    Public MustInherit Class CollectionCore(Of T)
        Inherits BindingList(Of T)
    End Class

    ''' <summary>Base of every generated entity collection: a bindable list that fetches, saves and deletes its entities.</summary>
    <Serializable()>
    Public MustInherit Class EntityCollectionBase(Of TEntity As EntityBase)
        Inherits CollectionCore(Of TEntity)
        Implements IEntityCollection

        Private _fabrica As IEntityFactory
        Private _transaccion As ITransaction
        Private _contenedora As IEntity
        Private _campoContenedora As String
        Private _contexto As Context

        Protected Sub New(entityFactoryToUse As IEntityFactory)
            _fabrica = entityFactoryToUse
        End Sub

        ''' <summary>
        ''' This constructor restores nothing in this stub, so the collection has no entity factory
        ''' and AddNewCore fails on the null factory; the real runtime restores the factory and the
        ''' contained entities.
        ''' </summary>
        Protected Sub New(info As SerializationInfo, context As StreamingContext)
        End Sub

#Region "Propiedades"
        Public Property EntityFactoryToUse As IEntityFactory Implements IEntityCollection.EntityFactoryToUse
            Get
                Return _fabrica
            End Get
            Set(value As IEntityFactory)
                _fabrica = value
            End Set
        End Property
        Public Property SuppressClearInGetMulti As Boolean Implements IEntityCollection.SuppressClearInGetMulti
        Public Property MaxNumberOfItemsToReturn As Long Implements IEntityCollection.MaxNumberOfItemsToReturn
        Public Property SortClauses As ISortExpression Implements IEntityCollection.SortClauses
        Public Property ActiveContext As Context Implements IEntityCollection.ActiveContext
            Get
                Return _contexto
            End Get
            Set(value As Context)
                _contexto = value
                If value IsNot Nothing Then
                    For Each e As TEntity In Me
                        value.Add(e)
                    Next
                End If
            End Set
        End Property
        Public Property Transaction As ITransaction Implements ITransactionalElement.Transaction
            Get
                Return _transaccion
            End Get
            Set(value As ITransaction)
                _transaccion = value
            End Set
        End Property
        Public ReadOnly Property ParticipatesInTransaction As Boolean Implements ITransactionalElement.ParticipatesInTransaction
            Get
                Return _transaccion IsNot Nothing
            End Get
        End Property
        Public Sub TransactionCommit() Implements ITransactionalElement.TransactionCommit
            _transaccion = Nothing
        End Sub
        Public Sub TransactionRollback() Implements ITransactionalElement.TransactionRollback
            _transaccion = Nothing
        End Sub
        Public Sub SetContainingEntityInfo(containingEntity As IEntity, containingEntityMappedField As String) Implements IEntityCollection.SetContainingEntityInfo
            _contenedora = containingEntity
            _campoContenedora = containingEntityMappedField
        End Sub
#End Region

#Region "Miembros que el codigo generado sobrescribe"
        Protected MustOverride Function CreateDAOInstance() As IDao
        Protected Overridable Function CreateTransaction(levelOfIsolation As IsolationLevel, name As String) As ITransaction
            Return Nothing
        End Function
#End Region

#Region "Lista"
        ''' <summary>An added entity of a collection that belongs to an entity gets that entity as its related entity (foreign key).</summary>
        Protected Overrides Sub InsertItem(index As Integer, item As TEntity)
            MyBase.InsertItem(index, item)
            If _contenedora IsNot Nothing AndAlso item IsNot Nothing Then item.SetRelatedEntity(_contenedora, _campoContenedora)
            If _contexto IsNot Nothing AndAlso item IsNot Nothing Then _contexto.Add(item)
        End Sub

        Protected Overrides Function AddNewCore() As Object
            Dim nueva As TEntity = DirectCast(_fabrica.Create(), TEntity)
            Add(nueva)
            Return nueva
        End Function

        Public Sub AddRange(entitiesToAdd As IEnumerable(Of TEntity))
            If entitiesToAdd Is Nothing Then Return
            For Each e As TEntity In entitiesToAdd
                Add(e)
            Next
        End Sub

        ''' <summary>Indexes of the entities of the collection that satisfy the predicate, evaluated in memory.</summary>
        Public Function FindMatches(filter As IPredicate) As List(Of Integer)
            Dim indices As New List(Of Integer)
            For i As Integer = 0 To Count - 1
                If filter Is Nothing OrElse DirectCast(filter, Predicate).Cumple(Me(i)) Then indices.Add(i)
            Next
            Return indices
        End Function

        ''' <summary>Sorts the entities in memory on a field's value (stable), with the comparer given or the default one.</summary>
        Public Sub Sort(fieldIndex As Integer, direction As ListSortDirection, comparer As IComparer(Of Object))
            Dim lista As New List(Of KeyValuePair(Of Integer, TEntity))
            For i As Integer = 0 To Count - 1
                lista.Add(New KeyValuePair(Of Integer, TEntity)(i, Me(i)))
            Next
            Dim intSigno As Integer = If(direction = ListSortDirection.Descending, -1, 1)
            lista.Sort(Function(x, y)
                           Dim intComp As Integer = If(comparer IsNot Nothing, comparer.Compare(x.Value.Fields(fieldIndex).CurrentValue, y.Value.Fields(fieldIndex).CurrentValue), Predicate.Comparar(x.Value.Fields(fieldIndex).CurrentValue, y.Value.Fields(fieldIndex).CurrentValue))
                           If intComp = 0 Then Return x.Key.CompareTo(y.Key)
                           Return intComp * intSigno
                       End Function)
            For i As Integer = 0 To lista.Count - 1
                Items(i) = lista(i).Value
            Next
            ResetBindings()
        End Sub
        Public Sub Sort(fieldIndex As Integer, direction As ListSortDirection)
            Sort(fieldIndex, direction, Nothing)
        End Sub

        Public Function ContainsDirtyContents() As Boolean Implements IEntityCollection.ContainsDirtyContents
            For Each e As TEntity In Me
                If e.IsDirty OrElse e.IsNew Then Return True
            Next
            Return False
        End Function
#End Region

#Region "Lectura"
        Public Function GetMulti(selectFilter As IPredicate) As Boolean
            Return GetMulti(selectFilter, MaxNumberOfItemsToReturn, SortClauses, Nothing, Nothing, 0, 0)
        End Function
        Public Function GetMulti(selectFilter As IPredicate, relations As IRelationCollection) As Boolean
            Return GetMulti(selectFilter, MaxNumberOfItemsToReturn, SortClauses, relations, Nothing, 0, 0)
        End Function
        Public Function GetMulti(selectFilter As IPredicate, prefetchPathToUse As IPrefetchPath) As Boolean
            Return GetMulti(selectFilter, MaxNumberOfItemsToReturn, SortClauses, Nothing, prefetchPathToUse, 0, 0)
        End Function
        Public Function GetMulti(selectFilter As IPredicate, maxNumberOfItemsToReturn As Long) As Boolean
            Return GetMulti(selectFilter, maxNumberOfItemsToReturn, SortClauses, Nothing, Nothing, 0, 0)
        End Function
        Public Function GetMulti(selectFilter As IPredicate, Optional maxNumberOfItemsToReturn As Long = 0, Optional sortClauses As ISortExpression = Nothing) As Boolean
            Return GetMulti(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, Nothing, 0, 0)
        End Function
        Public Function GetMulti(selectFilter As IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, relations As IRelationCollection) As Boolean
            Return GetMulti(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, Nothing, 0, 0)
        End Function
        Public Function GetMulti(selectFilter As IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As Boolean
            Return GetMulti(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, Nothing, pageNumber, pageSize)
        End Function
        Public Function GetMulti(selectFilter As IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, relations As IRelationCollection, prefetchPathToUse As IPrefetchPath) As Boolean
            Return GetMulti(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, prefetchPathToUse, 0, 0)
        End Function
        ''' <summary>Fills the collection with the entities matching the filter (joins, sort, limit, page, prefetch).</summary>
        Public Overridable Function GetMulti(selectFilter As IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, relations As IRelationCollection, prefetchPathToUse As IPrefetchPath, pageNumber As Integer, pageSize As Integer) As Boolean
            If Not SuppressClearInGetMulti Then Clear()
            Return DirectCast(CreateDAOInstance(), DaoBase).PerformGetMultiAction(_transaccion, Me, maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, prefetchPathToUse, Nothing, pageNumber, pageSize)
        End Function

        Public Function GetDbCount() As Integer
            Return GetDbCount(Nothing, Nothing)
        End Function
        Public Function GetDbCount(filter As IPredicate) As Integer
            Return GetDbCount(filter, Nothing)
        End Function
        Public Overridable Function GetDbCount(filter As IPredicate, relations As IRelationCollection) As Integer
            Return DirectCast(CreateDAOInstance(), DaoBase).GetDbCount(Nothing, _transaccion, filter, relations, Nothing, True)
        End Function
#End Region

#Region "Escritura"
        Public Function SaveMulti() As Integer Implements IEntityCollection.SaveMulti
            Return SaveMulti(False)
        End Function
        ''' <summary>Saves every new or changed entity of the collection; returns how many were saved.</summary>
        Public Function SaveMulti(recurse As Boolean) As Integer Implements IEntityCollection.SaveMulti
            Dim intGuardadas As Integer = 0
            For Each e As TEntity In New List(Of TEntity)(Me)
                If e.IsNew OrElse e.IsDirty Then
                    If _transaccion IsNot Nothing AndAlso e.Transaction Is Nothing Then _transaccion.Add(e)
                    If e.Save(recurse) Then intGuardadas += 1
                End If
            Next
            Return intGuardadas
        End Function

        ''' <summary>Deletes every entity of the collection from the database.</summary>
        Public Function DeleteMulti() As Integer
            Dim intBorradas As Integer = 0
            For Each e As TEntity In New List(Of TEntity)(Me)
                If e.IsNew Then Continue For
                If _transaccion IsNot Nothing AndAlso e.Transaction Is Nothing Then _transaccion.Add(e)
                If e.Delete() Then intBorradas += 1
            Next
            Return intBorradas
        End Function
        Public Function DeleteMulti(deleteFilter As IPredicate) As Integer
            Return DeleteMulti(deleteFilter, Nothing)
        End Function
        ''' <summary>Deletes the rows matching the filter, directly in the database.</summary>
        Public Function DeleteMulti(deleteFilter As IPredicate, relations As IRelationCollection) As Integer
            Return DirectCast(CreateDAOInstance(), DaoBase).DeleteMulti(_transaccion, deleteFilter, relations)
        End Function
        Public Function UpdateMulti(entityWithNewValues As TEntity, updateFilter As IPredicate) As Integer
            Return UpdateMulti(entityWithNewValues, updateFilter, Nothing)
        End Function
        ''' <summary>Sets the changed fields of entityWithNewValues on every row matching the filter.</summary>
        Public Function UpdateMulti(entityWithNewValues As TEntity, updateFilter As IPredicate, relations As IRelationCollection) As Integer
            Return DirectCast(CreateDAOInstance(), DaoBase).UpdateMulti(entityWithNewValues, _transaccion, updateFilter, relations)
        End Function
#End Region

    End Class
#End Region

End Namespace
