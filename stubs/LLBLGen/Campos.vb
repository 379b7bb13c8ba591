' Stand-in for SD.LLBLGen.Pro.ORMSupportClasses: field metadata (field info, persistence info), entity fields and
' the providers the generated FieldInfoProviderCore / PersistenceInfoProviderCore / InheritanceInfoProviderCore fill.
Imports System.Collections.Generic

Namespace SD.LLBLGen.Pro.ORMSupportClasses

#Region "Metadatos"
    ''' <summary>What a field is in the entity model.</summary>
    Public Interface IFieldInfo
        ReadOnly Property Name As String
        ReadOnly Property ContainingObjectName As String
        ReadOnly Property DataType As Type
        ReadOnly Property IsPrimaryKey As Boolean
        ReadOnly Property IsForeignKey As Boolean
        ReadOnly Property IsReadOnly As Boolean
        ReadOnly Property IsNullable As Boolean
        ReadOnly Property FieldIndex As Integer
        ReadOnly Property MaxLength As Integer
        ReadOnly Property Scale As Byte
        ReadOnly Property Precision As Byte
    End Interface

    ''' <summary>Where a field lives in the database.</summary>
    Public Interface IFieldPersistenceInfo
        ReadOnly Property SourceCatalogName As String
        ReadOnly Property SourceSchemaName As String
        ReadOnly Property SourceObjectName As String
        ReadOnly Property SourceColumnName As String
        ReadOnly Property SourceColumnIsNullable As Boolean
        ReadOnly Property SourceColumnDbType As Integer
        ReadOnly Property IsIdentity As Boolean
        ReadOnly Property IdentityValueSequenceName As String
        ReadOnly Property ActualDotNetType As Type
    End Interface

    <Serializable()>
    Friend Class InfoCampo
        Implements IFieldInfo
        Friend strNombre, strEntidad As String
        Friend tipo As Type
        Friend blnPK, blnFK, blnSoloLectura, blnNulable As Boolean
        Friend intIndice, intLongitud As Integer
        Friend bytEscala, bytPrecision As Byte
        Public ReadOnly Property Name As String Implements IFieldInfo.Name
            Get
                Return strNombre
            End Get
        End Property
        Public ReadOnly Property ContainingObjectName As String Implements IFieldInfo.ContainingObjectName
            Get
                Return strEntidad
            End Get
        End Property
        Public ReadOnly Property DataType As Type Implements IFieldInfo.DataType
            Get
                Return tipo
            End Get
        End Property
        Public ReadOnly Property IsPrimaryKey As Boolean Implements IFieldInfo.IsPrimaryKey
            Get
                Return blnPK
            End Get
        End Property
        Public ReadOnly Property IsForeignKey As Boolean Implements IFieldInfo.IsForeignKey
            Get
                Return blnFK
            End Get
        End Property
        Public ReadOnly Property IsReadOnly As Boolean Implements IFieldInfo.IsReadOnly
            Get
                Return blnSoloLectura
            End Get
        End Property
        Public ReadOnly Property IsNullable As Boolean Implements IFieldInfo.IsNullable
            Get
                Return blnNulable
            End Get
        End Property
        Public ReadOnly Property FieldIndex As Integer Implements IFieldInfo.FieldIndex
            Get
                Return intIndice
            End Get
        End Property
        Public ReadOnly Property MaxLength As Integer Implements IFieldInfo.MaxLength
            Get
                Return intLongitud
            End Get
        End Property
        Public ReadOnly Property Scale As Byte Implements IFieldInfo.Scale
            Get
                Return bytEscala
            End Get
        End Property
        Public ReadOnly Property Precision As Byte Implements IFieldInfo.Precision
            Get
                Return bytPrecision
            End Get
        End Property
    End Class

    <Serializable()>
    Friend Class InfoPersistencia
        Implements IFieldPersistenceInfo
        Friend strCatalogo, strEsquema, strObjeto, strColumna, strSecuencia As String
        Friend blnNulable, blnIdentidad As Boolean
        Friend intTipoDb As Integer
        Friend tipoReal As Type
        Public ReadOnly Property SourceCatalogName As String Implements IFieldPersistenceInfo.SourceCatalogName
            Get
                Return strCatalogo
            End Get
        End Property
        Public ReadOnly Property SourceSchemaName As String Implements IFieldPersistenceInfo.SourceSchemaName
            Get
                Return strEsquema
            End Get
        End Property
        Public ReadOnly Property SourceObjectName As String Implements IFieldPersistenceInfo.SourceObjectName
            Get
                Return strObjeto
            End Get
        End Property
        Public ReadOnly Property SourceColumnName As String Implements IFieldPersistenceInfo.SourceColumnName
            Get
                Return strColumna
            End Get
        End Property
        Public ReadOnly Property SourceColumnIsNullable As Boolean Implements IFieldPersistenceInfo.SourceColumnIsNullable
            Get
                Return blnNulable
            End Get
        End Property
        Public ReadOnly Property SourceColumnDbType As Integer Implements IFieldPersistenceInfo.SourceColumnDbType
            Get
                Return intTipoDb
            End Get
        End Property
        Public ReadOnly Property IsIdentity As Boolean Implements IFieldPersistenceInfo.IsIdentity
            Get
                Return blnIdentidad
            End Get
        End Property
        Public ReadOnly Property IdentityValueSequenceName As String Implements IFieldPersistenceInfo.IdentityValueSequenceName
            Get
                Return strSecuencia
            End Get
        End Property
        Public ReadOnly Property ActualDotNetType As Type Implements IFieldPersistenceInfo.ActualDotNetType
            Get
                Return tipoReal
            End Get
        End Property
    End Class
#End Region

#Region "Campos"
    ''' <summary>A field with its value, change state and the metadata of its column.</summary>
    Public Interface IEntityFieldCore
        Inherits IFieldInfo
        Property CurrentValue As Object
        Property DbValue As Object
        Property IsChanged As Boolean
        ReadOnly Property IsNull As Boolean
        Property ObjectAlias As String
        Property [Alias] As String
        Property AggregateFunctionToApply As AggregateFunction
        Property ExpressionToApply As IExpression
        ReadOnly Property PersistenceInfo As IFieldPersistenceInfo
        Sub ForcedCurrentValueWrite(value As Object)
        Sub ForcedCurrentValueWrite(value As Object, dbValue As Object)
        Sub AcceptChange()
        Function Clone() As Object
    End Interface

    Public Interface IEntityField
        Inherits IEntityFieldCore
    End Interface

    ''' <summary>Field of an entity or of a projection.</summary>
    <Serializable()>
    Public Class EntityField
        Implements IEntityField

        Private ReadOnly _info As IFieldInfo
        Private ReadOnly _persistencia As IFieldPersistenceInfo
        Private _valor, _valorDb As Object
        Private _cambiado, _nulo As Boolean
        Private _alias, _aliasObjeto As String
        Private _agregado As AggregateFunction
        Private _expresion As IExpression

        Public Sub New(info As IFieldInfo, persistenceInfo As IFieldPersistenceInfo)
            _info = info
            _persistencia = persistenceInfo
            _alias = info.Name
            _aliasObjeto = String.Empty
            _nulo = True
        End Sub

#Region "Metadatos"
        Public ReadOnly Property Name As String Implements IFieldInfo.Name
            Get
                Return _info.Name
            End Get
        End Property
        Public ReadOnly Property ContainingObjectName As String Implements IFieldInfo.ContainingObjectName
            Get
                Return _info.ContainingObjectName
            End Get
        End Property
        Public ReadOnly Property DataType As Type Implements IFieldInfo.DataType
            Get
                Return _info.DataType
            End Get
        End Property
        Public ReadOnly Property IsPrimaryKey As Boolean Implements IFieldInfo.IsPrimaryKey
            Get
                Return _info.IsPrimaryKey
            End Get
        End Property
        Public ReadOnly Property IsForeignKey As Boolean Implements IFieldInfo.IsForeignKey
            Get
                Return _info.IsForeignKey
            End Get
        End Property
        Public ReadOnly Property IsReadOnly As Boolean Implements IFieldInfo.IsReadOnly
            Get
                Return _info.IsReadOnly
            End Get
        End Property
        Public ReadOnly Property IsNullable As Boolean Implements IFieldInfo.IsNullable
            Get
                Return _info.IsNullable
            End Get
        End Property
        Public ReadOnly Property FieldIndex As Integer Implements IFieldInfo.FieldIndex
            Get
                Return _info.FieldIndex
            End Get
        End Property
        Public ReadOnly Property MaxLength As Integer Implements IFieldInfo.MaxLength
            Get
                Return _info.MaxLength
            End Get
        End Property
        Public ReadOnly Property Scale As Byte Implements IFieldInfo.Scale
            Get
                Return _info.Scale
            End Get
        End Property
        Public ReadOnly Property Precision As Byte Implements IFieldInfo.Precision
            Get
                Return _info.Precision
            End Get
        End Property
        Public ReadOnly Property PersistenceInfo As IFieldPersistenceInfo Implements IEntityFieldCore.PersistenceInfo
            Get
                Return _persistencia
            End Get
        End Property
#End Region

#Region "Valor"
        Public Property CurrentValue As Object Implements IEntityFieldCore.CurrentValue
            Get
                Return _valor
            End Get
            Set(value As Object)
                _valor = value
            End Set
        End Property
        Public Property DbValue As Object Implements IEntityFieldCore.DbValue
            Get
                Return _valorDb
            End Get
            Set(value As Object)
                _valorDb = value
            End Set
        End Property
        Public Property IsChanged As Boolean Implements IEntityFieldCore.IsChanged
            Get
                Return _cambiado
            End Get
            Set(value As Boolean)
                _cambiado = value
            End Set
        End Property
        ''' <summary>True when the value read from the database was NULL (or nothing was read yet).</summary>
        Public ReadOnly Property IsNull As Boolean Implements IEntityFieldCore.IsNull
            Get
                Return _nulo
            End Get
        End Property
        ''' <summary>Writes a value read from the database: current and database value, unchanged.</summary>
        Public Sub ForcedCurrentValueWrite(value As Object) Implements IEntityFieldCore.ForcedCurrentValueWrite
            ForcedCurrentValueWrite(value, value)
        End Sub
        Public Sub ForcedCurrentValueWrite(value As Object, dbValue As Object) Implements IEntityFieldCore.ForcedCurrentValueWrite
            If value Is DBNull.Value Then value = Nothing
            If dbValue Is DBNull.Value Then dbValue = Nothing
            _valor = value
            _valorDb = dbValue
            _nulo = (dbValue Is Nothing)
            _cambiado = False
        End Sub
        ''' <summary>After a save: the current value is what the database holds.</summary>
        Public Sub AcceptChange() Implements IEntityFieldCore.AcceptChange
            _valorDb = _valor
            _nulo = (_valor Is Nothing)
            _cambiado = False
        End Sub
#End Region

#Region "Proyeccion"
        Public Property ObjectAlias As String Implements IEntityFieldCore.ObjectAlias
            Get
                Return _aliasObjeto
            End Get
            Set(value As String)
                _aliasObjeto = If(value, String.Empty)
            End Set
        End Property
        Public Property [Alias] As String Implements IEntityFieldCore.Alias
            Get
                Return _alias
            End Get
            Set(value As String)
                _alias = If(String.IsNullOrEmpty(value), _info.Name, value)
            End Set
        End Property
        Public Property AggregateFunctionToApply As AggregateFunction Implements IEntityFieldCore.AggregateFunctionToApply
            Get
                Return _agregado
            End Get
            Set(value As AggregateFunction)
                _agregado = value
            End Set
        End Property
        Public Property ExpressionToApply As IExpression Implements IEntityFieldCore.ExpressionToApply
            Get
                Return _expresion
            End Get
            Set(value As IExpression)
                _expresion = value
            End Set
        End Property
        Public Function SetObjectAlias(objectAlias As String) As EntityField
            Me.ObjectAlias = objectAlias
            Return Me
        End Function
        Public Function Clone() As Object Implements IEntityFieldCore.Clone
            Return MemberwiseClone()
        End Function
#End Region

#Region "Operadores de predicado"
        Private Shared Function Comparar(f As EntityField, op As ComparisonOperator, valor As Object) As IPredicate
            If valor Is Nothing OrElse valor Is DBNull.Value Then
                Return New FieldCompareNullPredicate(f, Nothing, op = ComparisonOperator.NotEqual)
            End If
            Return New FieldCompareValuePredicate(f, op, valor)
        End Function
        Public Shared Operator =(f As EntityField, valor As Object) As IPredicate
            Return Comparar(f, ComparisonOperator.Equal, valor)
        End Operator
        Public Shared Operator <>(f As EntityField, valor As Object) As IPredicate
            Return Comparar(f, ComparisonOperator.NotEqual, valor)
        End Operator
        Public Shared Operator <(f As EntityField, valor As Object) As IPredicate
            Return Comparar(f, ComparisonOperator.LesserThan, valor)
        End Operator
        Public Shared Operator >(f As EntityField, valor As Object) As IPredicate
            Return Comparar(f, ComparisonOperator.GreaterThan, valor)
        End Operator
        Public Shared Operator <=(f As EntityField, valor As Object) As IPredicate
            Return Comparar(f, ComparisonOperator.LessEqual, valor)
        End Operator
        Public Shared Operator >=(f As EntityField, valor As Object) As IPredicate
            Return Comparar(f, ComparisonOperator.GreaterEqual, valor)
        End Operator
        ''' <summary>field Or SortOperator: a sort clause.</summary>
        Public Shared Operator Or(f As EntityField, operador As SortOperator) As SortClause
            Return New SortClause(f, operador)
        End Operator
        Public Function Ascending() As SortClause
            Return New SortClause(Me, SortOperator.Ascending)
        End Function
        Public Function Descending() As SortClause
            Return New SortClause(Me, SortOperator.Descending)
        End Function
        ''' <summary>field Mod "pattern": LIKE.</summary>
        Public Shared Operator Mod(f As EntityField, patron As Object) As IPredicate
            Return New FieldLikePredicate(f, Nothing, CStr(patron))
        End Operator
#End Region
    End Class

    ''' <summary>The fields of an entity or a projection, with the entity's state.</summary>
    Public Interface IEntityFields
        Inherits IEnumerable
        Default Property Item(index As Integer) As IEntityField
        Default ReadOnly Property Item(name As String) As IEntityField
        ReadOnly Property Count As Integer
        Property State As EntityState
        Property IsDirty As Boolean
        ReadOnly Property PrimaryKeyFields As List(Of IEntityField)
        Sub AcceptChanges()
        Function Clone() As IEntityFields
        Function GetAsEntityFieldCoreArray() As IEntityFieldCore()
    End Interface

    <Serializable()>
    Public Class EntityFields
        Implements IEntityFields

        Private ReadOnly _campos As IEntityField()
        Private _estado As EntityState = EntityState.New
        Private _sucio As Boolean

        Public Sub New(amountFields As Integer)
            ReDim _campos(amountFields - 1)
        End Sub

        ''' <summary>
        ''' Both extra arguments are ignored here, and this overload builds the same empty slot
        ''' array as the plain constructor. LLBLGen's EntityFields keeps the given fieldNameToIndex
        ''' map for lookups by name. In this stub, the string indexer instead scans every slot,
        ''' matching either Name or Alias and ignoring case.
        ''' </summary>
        Public Sub New(amountFields As Integer, inheritanceInfoProvider As IInheritanceInfoProvider, fieldNameToIndex As Dictionary(Of String, Integer))
            Me.New(amountFields)
        End Sub

        Default Public Property Item(index As Integer) As IEntityField Implements IEntityFields.Item
            Get
                Return _campos(index)
            End Get
            Set(value As IEntityField)
                _campos(index) = value
            End Set
        End Property

        Default Public ReadOnly Property Item(name As String) As IEntityField Implements IEntityFields.Item
            Get
                For Each f As IEntityField In _campos
                    If f IsNot Nothing AndAlso (String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(f.Alias, name, StringComparison.OrdinalIgnoreCase)) Then Return f
                Next
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Count As Integer Implements IEntityFields.Count
            Get
                Return _campos.Length
            End Get
        End Property

        Public Property State As EntityState Implements IEntityFields.State
            Get
                Return _estado
            End Get
            Set(value As EntityState)
                _estado = value
            End Set
        End Property

        Public Property IsDirty As Boolean Implements IEntityFields.IsDirty
            Get
                Return _sucio
            End Get
            Set(value As Boolean)
                _sucio = value
            End Set
        End Property

        Public ReadOnly Property PrimaryKeyFields As List(Of IEntityField) Implements IEntityFields.PrimaryKeyFields
            Get
                Dim lista As New List(Of IEntityField)
                For Each f As IEntityField In _campos
                    If f IsNot Nothing AndAlso f.IsPrimaryKey Then lista.Add(f)
                Next
                Return lista
            End Get
        End Property

        Public Sub AcceptChanges() Implements IEntityFields.AcceptChanges
            For Each f As IEntityField In _campos
                If f IsNot Nothing Then f.AcceptChange()
            Next
            _sucio = False
        End Sub

        Public Function Clone() As IEntityFields Implements IEntityFields.Clone
            Dim copia As New EntityFields(_campos.Length)
            For i As Integer = 0 To _campos.Length - 1
                If _campos(i) IsNot Nothing Then copia(i) = DirectCast(_campos(i).Clone(), IEntityField)
            Next
            copia._estado = _estado
            copia._sucio = _sucio
            Return copia
        End Function

        Public Function GetAsEntityFieldCoreArray() As IEntityFieldCore() Implements IEntityFields.GetAsEntityFieldCoreArray
            Dim arr(_campos.Length - 1) As IEntityFieldCore
            Array.Copy(_campos, arr, _campos.Length)
            Return arr
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _campos.GetEnumerator()
        End Function

        ''' <summary>Puts a field in a projection slot, with its column alias, entity alias and aggregate.</summary>
        Public Sub DefineField(fieldToDefine As IEntityField, indexInResultset As Integer, fieldAlias As String, entityAlias As String, aggregateFunctionToApply As AggregateFunction)
            fieldToDefine.Alias = fieldAlias
            fieldToDefine.ObjectAlias = entityAlias
            fieldToDefine.AggregateFunctionToApply = aggregateFunctionToApply
            _campos(indexInResultset) = fieldToDefine
        End Sub
        Public Sub DefineField(fieldToDefine As IEntityField, indexInResultset As Integer, fieldAlias As String, aggregateFunctionToApply As AggregateFunction)
            DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, aggregateFunctionToApply)
        End Sub
        Public Sub DefineField(fieldToDefine As IEntityField, indexInResultset As Integer, aggregateFunctionToApply As AggregateFunction)
            DefineField(fieldToDefine, indexInResultset, fieldToDefine.Name, String.Empty, aggregateFunctionToApply)
        End Sub
        Public Sub DefineField(fieldToDefine As IEntityField, indexInResultset As Integer, fieldAlias As String)
            DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
        End Sub
        Public Sub DefineField(fieldToDefine As IEntityField, indexInResultset As Integer)
            DefineField(fieldToDefine, indexInResultset, fieldToDefine.Name, String.Empty, AggregateFunction.None)
        End Sub
    End Class
#End Region

#Region "Proveedores"
    Public Interface IFieldInfoProvider
        Function GetFieldInfo(elementName As String, fieldIndex As Integer) As IFieldInfo
        Function GetFieldInfo(elementName As String, elementFieldName As String) As IFieldInfo
        Function GetFieldIndexes(elementName As String) As Dictionary(Of String, Integer)
        Function GetEntityFields(inheritanceInfoProvider As IInheritanceInfoProvider, persistenceInfoProvider As IPersistenceInfoProvider, elementName As String) As IEntityFields
        Function GetEntityFieldsArray(elementName As String, persistenceInfoProvider As IPersistenceInfoProvider) As IEntityFieldCore()
    End Interface

    ''' <summary>Holds the field infos per entity / typed view, filled by the generated FieldInfoProviderCore.</summary>
    Public MustInherit Class FieldInfoProviderBase
        Implements IFieldInfoProvider

        Private ReadOnly _infos As New Dictionary(Of String, List(Of IFieldInfo))

        Protected Sub InitClass(amountOfElements As Integer)
        End Sub

        Protected Sub AddElementFieldInfo(elementName As String, elementFieldName As String, dataType As Type, isPrimaryKey As Boolean, isForeignKey As Boolean, isReadOnly As Boolean, isNullable As Boolean, fieldIndex As Integer, maxLength As Integer, scale As Byte, precision As Byte)
            Dim lista As List(Of IFieldInfo) = Nothing
            If Not _infos.TryGetValue(elementName, lista) Then
                lista = New List(Of IFieldInfo)
                _infos.Add(elementName, lista)
            End If
            Dim info As New InfoCampo With {.strEntidad = elementName, .strNombre = elementFieldName, .tipo = dataType, .blnPK = isPrimaryKey, .blnFK = isForeignKey, .blnSoloLectura = isReadOnly, .blnNulable = isNullable, .intIndice = fieldIndex, .intLongitud = maxLength, .bytEscala = scale, .bytPrecision = precision}
            While lista.Count <= fieldIndex
                lista.Add(Nothing)
            End While
            lista(fieldIndex) = info
        End Sub

        ''' <summary>
        ''' This method has an empty body in this stub, unlike LLBLGen, where this step builds the
        ''' per-element field structures. Here nothing is prepared in advance. Each call to
        ''' GetEntityFieldsArray builds new EntityField objects from the stored infos, pairing each
        ''' one with the persistence info looked up by element and field name.
        ''' </summary>
        Protected Sub ConstructElementFieldStructures(inheritanceInfoProvider As IInheritanceInfoProvider)
        End Sub

        Public Function GetFieldInfo(elementName As String, fieldIndex As Integer) As IFieldInfo Implements IFieldInfoProvider.GetFieldInfo
            Return _infos(elementName)(fieldIndex)
        End Function

        Public Function GetFieldInfo(elementName As String, elementFieldName As String) As IFieldInfo Implements IFieldInfoProvider.GetFieldInfo
            Return _infos(elementName).Find(Function(i) i IsNot Nothing AndAlso i.Name = elementFieldName)
        End Function

        Public Function GetFieldIndexes(elementName As String) As Dictionary(Of String, Integer) Implements IFieldInfoProvider.GetFieldIndexes
            Dim indices As New Dictionary(Of String, Integer)
            Dim lista As List(Of IFieldInfo) = Nothing
            If _infos.TryGetValue(elementName, lista) Then
                For Each info As IFieldInfo In lista
                    indices(info.Name) = info.FieldIndex
                Next
            End If
            Return indices
        End Function

        Public Function GetEntityFields(inheritanceInfoProvider As IInheritanceInfoProvider, persistenceInfoProvider As IPersistenceInfoProvider, elementName As String) As IEntityFields Implements IFieldInfoProvider.GetEntityFields
            Dim arr As IEntityFieldCore() = GetEntityFieldsArray(elementName, persistenceInfoProvider)
            Dim campos As New EntityFields(arr.Length)
            For i As Integer = 0 To arr.Length - 1
                campos(i) = DirectCast(arr(i), IEntityField)
            Next
            Return campos
        End Function

        Public Function GetEntityFieldsArray(elementName As String, persistenceInfoProvider As IPersistenceInfoProvider) As IEntityFieldCore() Implements IFieldInfoProvider.GetEntityFieldsArray
            Dim lista As List(Of IFieldInfo) = _infos(elementName)
            Dim arr(lista.Count - 1) As IEntityFieldCore
            For i As Integer = 0 To lista.Count - 1
                arr(i) = New EntityField(lista(i), persistenceInfoProvider.GetFieldPersistenceInfo(elementName, lista(i).Name))
            Next
            Return arr
        End Function
    End Class

    Public Interface IPersistenceInfoProvider
        Function GetFieldPersistenceInfo(elementName As String, fieldName As String) As IFieldPersistenceInfo
    End Interface

    ''' <summary>Holds the table/column mapping per entity / typed view, filled by the generated PersistenceInfoProviderCore.</summary>
    Public MustInherit Class PersistenceInfoProviderBase
        Implements IPersistenceInfoProvider

        Private ReadOnly _objetos As New Dictionary(Of String, String())
        Private ReadOnly _campos As New Dictionary(Of String, IFieldPersistenceInfo)

        Protected Sub InitClass(amountOfElements As Integer)
        End Sub

        Protected Sub AddElementMapping(elementName As String, catalogName As String, schemaName As String, elementTargetName As String, amountOfFields As Integer)
            _objetos(elementName) = New String() {catalogName, schemaName, elementTargetName}
        End Sub

        ''' <summary>
        ''' The stub stores no type converter, length, scale, precision or field index in the
        ''' persistence info. LLBLGen keeps typeConverterToUse on the field's persistence info and
        ''' applies it when reading and writing values, so no conversion happens here.
        ''' AddElementMapping must run first for the same element, because the dictionary lookup on
        ''' _objetos throws KeyNotFoundException otherwise.
        ''' </summary>
        Protected Sub AddElementFieldMapping(elementName As String, elementFieldName As String, sourceColumnName As String, isSourceColumnNullable As Boolean, sourceColumnDbType As Integer, sourceColumnMaxLength As Integer, sourceColumnScale As Integer, sourceColumnPrecision As Integer, isIdentity As Boolean, identityValueSequenceName As String, typeConverterToUse As System.ComponentModel.TypeConverter, actualDotNetType As Type, fieldIndex As Integer)
            Dim objeto As String() = _objetos(elementName)
            _campos(elementName & "." & elementFieldName) = New InfoPersistencia With {.strCatalogo = objeto(0), .strEsquema = objeto(1), .strObjeto = objeto(2), .strColumna = sourceColumnName, .blnNulable = isSourceColumnNullable, .intTipoDb = sourceColumnDbType, .blnIdentidad = isIdentity, .strSecuencia = identityValueSequenceName, .tipoReal = actualDotNetType}
        End Sub

        Public Function GetFieldPersistenceInfo(elementName As String, fieldName As String) As IFieldPersistenceInfo Implements IPersistenceInfoProvider.GetFieldPersistenceInfo
            Dim info As IFieldPersistenceInfo = Nothing
            _campos.TryGetValue(elementName & "." & fieldName, info)
            Return info
        End Function
    End Class

    ''' <summary>Inheritance info of an entity (no hierarchies in this model).</summary>
    Public Interface IInheritanceInfo
        ReadOnly Property EntityName As String
    End Interface

    Public Interface IInheritanceInfoProvider
        Function GetInheritanceInfo(entityName As String, pkSide As Boolean) As IInheritanceInfo
        Function GetHierarchyRelations(entityName As String, objectAlias As String) As IRelationCollection
        Function GetEntityFactory(entityName As String, fieldValues As Object(), entityFieldStartIndexesPerEntity As Dictionary(Of String, Integer)) As IEntityFactoryCore
    End Interface

    ''' <summary>The model has no inheritance hierarchies: no hierarchy info, relations or sub-type factories.</summary>
    Public MustInherit Class InheritanceInfoProviderBase
        Implements IInheritanceInfoProvider

        ''' <summary>
        ''' This method has an empty body in this stub, unlike LLBLGen, where it builds the
        ''' hierarchy store for entities in inheritance hierarchies. Here no hierarchy data exists.
        ''' GetInheritanceInfo and GetEntityFactory return Nothing for every entity name, and
        ''' GetHierarchyRelations returns a new empty RelationCollection.
        ''' </summary>
        Protected Sub BuildHierarchyInfoStore()
        End Sub

        Public MustOverride Function GetEntityFields(entityName As String) As IEntityFieldCore()

        Public Function GetInheritanceInfo(entityName As String, pkSide As Boolean) As IInheritanceInfo Implements IInheritanceInfoProvider.GetInheritanceInfo
            Return Nothing
        End Function

        Public Function GetHierarchyRelations(entityName As String, objectAlias As String) As IRelationCollection Implements IInheritanceInfoProvider.GetHierarchyRelations
            Return New RelationCollection()
        End Function

        Public Function GetEntityFactory(entityName As String, fieldValues As Object(), entityFieldStartIndexesPerEntity As Dictionary(Of String, Integer)) As IEntityFactoryCore Implements IInheritanceInfoProvider.GetEntityFactory
            Return Nothing
        End Function
    End Class
#End Region

End Namespace
