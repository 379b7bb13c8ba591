' Stand-in for SD.LLBLGen.Pro.ORMSupportClasses: predicates, predicate expressions, sort clauses, group-by,
' relations (joins) and prefetch paths, each able to write itself as MariaDB SQL (sql_mode MSSQL) with parameters.
Imports System.Collections.Generic
Imports System.Text

Namespace SD.LLBLGen.Pro.ORMSupportClasses

#Region "Texto SQL"
    ''' <summary>Collects the parameters of one statement and writes names and field references.</summary>
    Public NotInheritable Class ConstructorSql
        Friend ReadOnly Parametros As New List(Of KeyValuePair(Of String, Object))

        Friend Function Parametro(valor As Object) As String
            Dim strNombre As String = "@p" & (Parametros.Count + 1).ToString()
            If TypeOf valor Is [Enum] Then valor = Convert.ChangeType(valor, [Enum].GetUnderlyingType(valor.GetType()))
            Parametros.Add(New KeyValuePair(Of String, Object)(strNombre, If(valor, DBNull.Value)))
            Return strNombre
        End Function

        Friend Shared Function Nombre(strNombre As String) As String
            Return "[" & strNombre.Replace("]", "]]") & "]"
        End Function

        ''' <summary>The table (or its alias) a field is read from.</summary>
        Friend Shared Function Tabla(f As IEntityFieldCore) As String
            If Not String.IsNullOrEmpty(f.ObjectAlias) Then Return Nombre(f.ObjectAlias)
            Return Nombre(f.PersistenceInfo.SourceObjectName)
        End Function

        Friend Shared Function Campo(f As IEntityFieldCore) As String
            Return Tabla(f) & "." & Nombre(f.PersistenceInfo.SourceColumnName)
        End Function

        ''' <summary>The field with its aggregate applied, as it goes in a select list.</summary>
        Friend Shared Function CampoConAgregado(f As IEntityFieldCore) As String
            Dim strCampo As String = Campo(f)
            Select Case f.AggregateFunctionToApply
                Case AggregateFunction.Avg : Return "AVG(" & strCampo & ")"
                Case AggregateFunction.AvgDistinct : Return "AVG(DISTINCT " & strCampo & ")"
                Case AggregateFunction.Count : Return "COUNT(" & strCampo & ")"
                Case AggregateFunction.CountDistinct : Return "COUNT(DISTINCT " & strCampo & ")"
                Case AggregateFunction.CountRow : Return "COUNT(*)"
                Case AggregateFunction.Max : Return "MAX(" & strCampo & ")"
                Case AggregateFunction.Min : Return "MIN(" & strCampo & ")"
                Case AggregateFunction.Sum : Return "SUM(" & strCampo & ")"
                Case AggregateFunction.SumDistinct : Return "SUM(DISTINCT " & strCampo & ")"
            End Select
            Return strCampo
        End Function

        Friend Function Predicado(p As IPredicate) As String
            Return DirectCast(p, Predicate).ToSql(Me)
        End Function
    End Class
#End Region

#Region "Predicados"
    Public Interface IPredicate
        Property Negate As Boolean
    End Interface

    ''' <summary>Base of every predicate: writes itself as SQL.</summary>
    <Serializable()>
    Public MustInherit Class Predicate
        Implements IPredicate
        Public Property Negate As Boolean Implements IPredicate.Negate
        Friend MustOverride Function ToSqlSinNegar(c As ConstructorSql) As String
        ''' <summary>The predicate applied to an entity in memory (FindMatches).</summary>
        Friend MustOverride Function CumpleSinNegar(e As IEntity) As Boolean
        Friend Function Cumple(e As IEntity) As Boolean
            Return CumpleSinNegar(e) Xor Negate
        End Function
        Friend Shared Function Valor(e As IEntity, f As IEntityFieldCore) As Object
            Dim campo As IEntityField = e.Fields(f.Name)
            Return If(campo Is Nothing, Nothing, campo.CurrentValue)
        End Function
        Friend Shared Function Comparar(a As Object, b As Object) As Integer
            If a Is Nothing OrElse b Is Nothing Then Return If(a Is Nothing, If(b Is Nothing, 0, -1), 1)
            If TypeOf a Is IComparable AndAlso a.GetType() IsNot b.GetType() AndAlso TypeOf b Is IConvertible Then
                Try
                    b = Convert.ChangeType(b, a.GetType(), Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                End Try
            End If
            Return Collections.Comparer.DefaultInvariant.Compare(a, b)
        End Function
        Friend Function ToSql(c As ConstructorSql) As String
            Dim strSql As String = ToSqlSinNegar(c)
            If Negate AndAlso strSql <> "" Then Return "NOT (" & strSql & ")"
            Return strSql
        End Function
    End Class

    Public Interface IPredicateExpression
        Inherits IPredicate
        Function Add(predicateToAdd As IPredicate) As IPredicateExpression
        Function AddWithAnd(predicateToAdd As IPredicate) As IPredicateExpression
        Function AddWithOr(predicateToAdd As IPredicate) As IPredicateExpression
        ReadOnly Property Count As Integer
        Sub Clear()
    End Interface

    ''' <summary>Predicates joined with AND / OR, nestable.</summary>
    <Serializable()>
    Public Class PredicateExpression
        Inherits Predicate
        Implements IPredicateExpression

        Private ReadOnly _partes As New List(Of KeyValuePair(Of PredicateExpressionOperator, IPredicate))

        Public Sub New()
        End Sub
        Public Sub New(predicateToAdd As IPredicate)
            Add(predicateToAdd)
        End Sub

        Public Function Add(predicateToAdd As IPredicate) As IPredicateExpression Implements IPredicateExpression.Add
            Return AddWithAnd(predicateToAdd)
        End Function
        Public Function AddWithAnd(predicateToAdd As IPredicate) As IPredicateExpression Implements IPredicateExpression.AddWithAnd
            If predicateToAdd IsNot Nothing Then _partes.Add(New KeyValuePair(Of PredicateExpressionOperator, IPredicate)(PredicateExpressionOperator.And, predicateToAdd))
            Return Me
        End Function
        Public Function AddWithOr(predicateToAdd As IPredicate) As IPredicateExpression Implements IPredicateExpression.AddWithOr
            If predicateToAdd IsNot Nothing Then _partes.Add(New KeyValuePair(Of PredicateExpressionOperator, IPredicate)(PredicateExpressionOperator.Or, predicateToAdd))
            Return Me
        End Function
        Public ReadOnly Property Count As Integer Implements IPredicateExpression.Count
            Get
                Return _partes.Count
            End Get
        End Property
        Public Sub Clear() Implements IPredicateExpression.Clear
            _partes.Clear()
        End Sub

        Friend Overrides Function ToSqlSinNegar(c As ConstructorSql) As String
            Dim sb As New StringBuilder()
            For Each parte As KeyValuePair(Of PredicateExpressionOperator, IPredicate) In _partes
                Dim strParte As String = c.Predicado(parte.Value)
                If strParte = "" Then Continue For
                If sb.Length > 0 Then sb.Append(If(parte.Key = PredicateExpressionOperator.Or, " OR ", " AND "))
                sb.Append("(").Append(strParte).Append(")")
            Next
            Return sb.ToString()
        End Function

        Friend Overrides Function CumpleSinNegar(e As IEntity) As Boolean
            Dim blnResultado As Boolean = True
            Dim blnPrimero As Boolean = True
            For Each parte As KeyValuePair(Of PredicateExpressionOperator, IPredicate) In _partes
                Dim blnParte As Boolean = DirectCast(parte.Value, Predicate).Cumple(e)
                If blnPrimero Then
                    blnResultado = blnParte
                    blnPrimero = False
                ElseIf parte.Key = PredicateExpressionOperator.Or Then
                    blnResultado = blnResultado OrElse blnParte
                Else
                    blnResultado = blnResultado AndAlso blnParte
                End If
            Next
            Return blnResultado
        End Function
    End Class

    ''' <summary>field op value; without a value the field's current value is used.</summary>
    <Serializable()>
    Public Class FieldCompareValuePredicate
        Inherits Predicate
        Private ReadOnly _campo As IEntityFieldCore
        Private ReadOnly _operador As ComparisonOperator
        Private ReadOnly _valor As Object

        Public Sub New(field As IEntityField, comparisonOperator As ComparisonOperator)
            Me.New(field, comparisonOperator, field.CurrentValue)
        End Sub
        Public Sub New(field As IEntityField, comparisonOperator As ComparisonOperator, value As Object)
            Me.New(field, comparisonOperator, value, String.Empty)
        End Sub
        Public Sub New(field As IEntityField, comparisonOperator As ComparisonOperator, value As Object, objectAlias As String)
            _campo = DirectCast(field.Clone(), IEntityFieldCore)
            If Not String.IsNullOrEmpty(objectAlias) Then _campo.ObjectAlias = objectAlias
            _operador = comparisonOperator
            _valor = value
        End Sub
        Public Sub New(field As IEntityField, comparisonOperator As ComparisonOperator, value As Object, objectAlias As String, negate As Boolean)
            Me.New(field, comparisonOperator, value, objectAlias)
            Me.Negate = negate
        End Sub

        Friend Overrides Function ToSqlSinNegar(c As ConstructorSql) As String
            Dim strOp As String = "="
            Select Case _operador
                Case ComparisonOperator.NotEqual : strOp = "<>"
                Case ComparisonOperator.LesserThan : strOp = "<"
                Case ComparisonOperator.LessEqual : strOp = "<="
                Case ComparisonOperator.GreaterThan : strOp = ">"
                Case ComparisonOperator.GreaterEqual : strOp = ">="
            End Select
            Return ConstructorSql.Campo(_campo) & " " & strOp & " " & c.Parametro(_valor)
        End Function

        Friend Overrides Function CumpleSinNegar(e As IEntity) As Boolean
            Dim actual As Object = Valor(e, _campo)
            If actual Is Nothing OrElse _valor Is Nothing Then Return False
            Dim intComp As Integer = Comparar(actual, _valor)
            Select Case _operador
                Case ComparisonOperator.NotEqual : Return intComp <> 0
                Case ComparisonOperator.LesserThan : Return intComp < 0
                Case ComparisonOperator.LessEqual : Return intComp <= 0
                Case ComparisonOperator.GreaterThan : Return intComp > 0
                Case ComparisonOperator.GreaterEqual : Return intComp >= 0
            End Select
            Return intComp = 0
        End Function
    End Class

    ''' <summary>field LIKE pattern.</summary>
    <Serializable()>
    Public Class FieldLikePredicate
        Inherits Predicate
        Private ReadOnly _campo As IEntityFieldCore
        Private ReadOnly _patron As String

        Public Sub New(field As IEntityField, pattern As String)
            Me.New(field, Nothing, pattern)
        End Sub
        ''' <summary>
        ''' The persistenceInfo argument is ignored here, and the SQL always names the column
        ''' through the field's own PersistenceInfo. LLBLGen's FieldLikePredicate keeps the
        ''' persistence info it is given and uses it to name the field.
        ''' </summary>
        Public Sub New(field As IEntityField, persistenceInfo As IFieldPersistenceInfo, pattern As String)
            _campo = field
            _patron = pattern
        End Sub
        Public Sub New(field As IEntityField, pattern As String, negate As Boolean)
            Me.New(field, Nothing, pattern)
            Me.Negate = negate
        End Sub

        Friend Overrides Function ToSqlSinNegar(c As ConstructorSql) As String
            Return ConstructorSql.Campo(_campo) & " LIKE " & c.Parametro(_patron)
        End Function

        Friend Overrides Function CumpleSinNegar(e As IEntity) As Boolean
            Dim actual As Object = Valor(e, _campo)
            If actual Is Nothing OrElse _patron Is Nothing Then Return False
            Dim strRegex As String = "^" & Text.RegularExpressions.Regex.Escape(_patron).Replace("%", ".*").Replace("_", ".") & "$"
            Return Text.RegularExpressions.Regex.IsMatch(actual.ToString(), strRegex, Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline)
        End Function
    End Class

    ''' <summary>field IS NULL (IS NOT NULL when negated).</summary>
    <Serializable()>
    Public Class FieldCompareNullPredicate
        Inherits Predicate
        Private ReadOnly _campo As IEntityFieldCore

        Public Sub New(field As IEntityField)
            Me.New(field, Nothing, False)
        End Sub
        Public Sub New(field As IEntityField, negate As Boolean)
            Me.New(field, Nothing, negate)
        End Sub
        ''' <summary>
        ''' As with FieldLikePredicate, persistenceInfo is dropped in this stub and the field's own
        ''' PersistenceInfo names the column, whereas LLBLGen's FieldCompareNullPredicate uses the
        ''' persistence info passed in.
        ''' </summary>
        Public Sub New(field As IEntityField, persistenceInfo As IFieldPersistenceInfo, negate As Boolean)
            _campo = field
            Me.Negate = negate
        End Sub

        Friend Overrides Function ToSqlSinNegar(c As ConstructorSql) As String
            Return ConstructorSql.Campo(_campo) & " IS NULL"
        End Function

        Friend Overrides Function CumpleSinNegar(e As IEntity) As Boolean
            Return Valor(e, _campo) Is Nothing
        End Function
    End Class

    ''' <summary>field BETWEEN begin AND end.</summary>
    <Serializable()>
    Public Class FieldBetweenPredicate
        Inherits Predicate
        Private ReadOnly _campo As IEntityFieldCore
        Private ReadOnly _desde, _hasta As Object

        Public Sub New(field As IEntityField, valueBegin As Object, valueEnd As Object)
            _campo = field
            _desde = valueBegin
            _hasta = valueEnd
        End Sub
        Public Sub New(field As IEntityField, valueBegin As Object, valueEnd As Object, negate As Boolean)
            Me.New(field, valueBegin, valueEnd)
            Me.Negate = negate
        End Sub

        Friend Overrides Function ToSqlSinNegar(c As ConstructorSql) As String
            Return ConstructorSql.Campo(_campo) & " BETWEEN " & c.Parametro(_desde) & " AND " & c.Parametro(_hasta)
        End Function

        Friend Overrides Function CumpleSinNegar(e As IEntity) As Boolean
            Dim actual As Object = Valor(e, _campo)
            Return actual IsNot Nothing AndAlso Comparar(actual, _desde) >= 0 AndAlso Comparar(actual, _hasta) <= 0
        End Function
    End Class

    ''' <summary>field IN (values).</summary>
    <Serializable()>
    Public Class FieldCompareRangePredicate
        Inherits Predicate
        Private ReadOnly _campo As IEntityFieldCore
        Private ReadOnly _valores As New List(Of Object)

        Public Sub New(field As IEntityField, ParamArray values As Object())
            _campo = field
            For Each v As Object In values
                If TypeOf v Is ICollection AndAlso Not TypeOf v Is String Then
                    For Each x As Object In DirectCast(v, ICollection)
                        _valores.Add(x)
                    Next
                Else
                    _valores.Add(v)
                End If
            Next
        End Sub

        Friend Overrides Function ToSqlSinNegar(c As ConstructorSql) As String
            If _valores.Count = 0 Then Return "1 = 0"
            Dim nombres As New List(Of String)
            For Each v As Object In _valores
                nombres.Add(c.Parametro(v))
            Next
            Return ConstructorSql.Campo(_campo) & " IN (" & String.Join(", ", nombres) & ")"
        End Function

        Friend Overrides Function CumpleSinNegar(e As IEntity) As Boolean
            Dim actual As Object = Valor(e, _campo)
            Return actual IsNot Nothing AndAlso _valores.Exists(Function(v) Comparar(actual, v) = 0)
        End Function
    End Class
#End Region

#Region "Orden y agrupacion"
    Public Interface ISortClause
        ReadOnly Property FieldToSortCore As IEntityFieldCore
        Property SortOperatorToUse As SortOperator
    End Interface

    <Serializable()>
    Public Class SortClause
        Implements ISortClause
        Private ReadOnly _campo As IEntityFieldCore
        Public Property SortOperatorToUse As SortOperator Implements ISortClause.SortOperatorToUse

        Public Sub New(fieldToSort As IEntityField, operatorToUse As SortOperator)
            Me.New(fieldToSort, operatorToUse, String.Empty)
        End Sub
        Public Sub New(fieldToSort As IEntityField, operatorToUse As SortOperator, objectAlias As String)
            _campo = DirectCast(fieldToSort.Clone(), IEntityFieldCore)
            If Not String.IsNullOrEmpty(objectAlias) Then _campo.ObjectAlias = objectAlias
            SortOperatorToUse = operatorToUse
        End Sub
        Public ReadOnly Property FieldToSortCore As IEntityFieldCore Implements ISortClause.FieldToSortCore
            Get
                Return _campo
            End Get
        End Property
    End Class

    Public Interface ISortExpression
        Inherits IEnumerable
        Function Add(clauseToAdd As ISortClause) As Integer
        ReadOnly Property Count As Integer
        Default ReadOnly Property Item(index As Integer) As ISortClause
    End Interface

    <Serializable()>
    Public Class SortExpression
        Implements ISortExpression
        Private ReadOnly _clausulas As New List(Of ISortClause)
        Public Sub New()
        End Sub
        Public Sub New(clauseToAdd As ISortClause)
            Add(clauseToAdd)
        End Sub
        Public Function Add(clauseToAdd As ISortClause) As Integer Implements ISortExpression.Add
            _clausulas.Add(clauseToAdd)
            Return _clausulas.Count - 1
        End Function
        Public ReadOnly Property Count As Integer Implements ISortExpression.Count
            Get
                Return _clausulas.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As ISortClause Implements ISortExpression.Item
            Get
                Return _clausulas(index)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _clausulas.GetEnumerator()
        End Function
    End Class

    Public Interface IGroupByCollection
        Inherits IEnumerable
        Function Add(fieldToAdd As IEntityFieldCore) As Integer
        ReadOnly Property Count As Integer
        Property HavingClause As IPredicateExpression
    End Interface

    <Serializable()>
    Public Class GroupByCollection
        Implements IGroupByCollection
        Private ReadOnly _campos As New List(Of IEntityFieldCore)
        Public Property HavingClause As IPredicateExpression Implements IGroupByCollection.HavingClause
        Public Function Add(fieldToAdd As IEntityFieldCore) As Integer Implements IGroupByCollection.Add
            _campos.Add(fieldToAdd)
            Return _campos.Count - 1
        End Function
        Public ReadOnly Property Count As Integer Implements IGroupByCollection.Count
            Get
                Return _campos.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _campos.GetEnumerator()
        End Function
    End Class
#End Region

#Region "Relaciones"
    Public Interface IRelation
        Property HintForJoins As JoinHint
        Property AliasStartEntity As String
        Property AliasEndEntity As String
    End Interface

    Public Interface IEntityRelation
        Inherits IRelation
        Sub AddEntityFieldPair(primaryKeyField As IEntityField, foreignKeyField As IEntityField)
        Sub AddEntityFieldPair(Of TField As IEntityField)(primaryKeyField As TField, foreignKeyField As TField)
        Sub SetAliases(startEntityAlias As String, endEntityAlias As String)
        ReadOnly Property AmountFields As Integer
        Function GetPKEntityFieldCore(index As Integer) As IEntityFieldCore
        Function GetFKEntityFieldCore(index As Integer) As IEntityFieldCore
        ReadOnly Property TypeOfRelation As RelationType
        ReadOnly Property MappedFieldName As String
        ReadOnly Property StartEntityIsPkSide As Boolean
        Property InheritanceInfoPkSideEntity As IInheritanceInfo
        Property InheritanceInfoFkSideEntity As IInheritanceInfo
        Function Clone() As IEntityRelation
    End Interface

    ''' <summary>A relation between two entities: pairs of PK/FK fields, the side it starts from and aliases.</summary>
    <Serializable()>
    Public Class EntityRelation
        Implements IEntityRelation

        Private _pk As New List(Of IEntityFieldCore)
        Private _fk As New List(Of IEntityFieldCore)
        Private ReadOnly _tipo As RelationType
        Private ReadOnly _nombre As String
        Private ReadOnly _inicioEsPK As Boolean

        Public Property HintForJoins As JoinHint Implements IRelation.HintForJoins
        Public Property AliasStartEntity As String = String.Empty Implements IRelation.AliasStartEntity
        Public Property AliasEndEntity As String = String.Empty Implements IRelation.AliasEndEntity
        Public Property InheritanceInfoPkSideEntity As IInheritanceInfo Implements IEntityRelation.InheritanceInfoPkSideEntity
        Public Property InheritanceInfoFkSideEntity As IInheritanceInfo Implements IEntityRelation.InheritanceInfoFkSideEntity

        Public Sub New(typeOfRelation As RelationType, mappedFieldName As String, startEntityIsPkSide As Boolean)
            _tipo = typeOfRelation
            _nombre = mappedFieldName
            _inicioEsPK = startEntityIsPkSide
        End Sub
        Public Sub New(typeOfRelation As RelationType)
            Me.New(typeOfRelation, String.Empty, typeOfRelation = RelationType.OneToMany)
        End Sub

        Public Sub AddEntityFieldPair(primaryKeyField As IEntityField, foreignKeyField As IEntityField) Implements IEntityRelation.AddEntityFieldPair
            _pk.Add(primaryKeyField)
            _fk.Add(foreignKeyField)
        End Sub
        Public Sub AddEntityFieldPair(Of TField As IEntityField)(primaryKeyField As TField, foreignKeyField As TField) Implements IEntityRelation.AddEntityFieldPair
            AddEntityFieldPair(DirectCast(primaryKeyField, IEntityField), DirectCast(foreignKeyField, IEntityField))
        End Sub
        Public Sub SetAliases(startEntityAlias As String, endEntityAlias As String) Implements IEntityRelation.SetAliases
            AliasStartEntity = If(startEntityAlias, String.Empty)
            AliasEndEntity = If(endEntityAlias, String.Empty)
        End Sub
        Public ReadOnly Property AmountFields As Integer Implements IEntityRelation.AmountFields
            Get
                Return _pk.Count
            End Get
        End Property
        Public Function GetPKEntityFieldCore(index As Integer) As IEntityFieldCore Implements IEntityRelation.GetPKEntityFieldCore
            Return _pk(index)
        End Function
        Public Function GetFKEntityFieldCore(index As Integer) As IEntityFieldCore Implements IEntityRelation.GetFKEntityFieldCore
            Return _fk(index)
        End Function
        Public ReadOnly Property TypeOfRelation As RelationType Implements IEntityRelation.TypeOfRelation
            Get
                Return _tipo
            End Get
        End Property
        Public ReadOnly Property MappedFieldName As String Implements IEntityRelation.MappedFieldName
            Get
                Return _nombre
            End Get
        End Property
        Public ReadOnly Property StartEntityIsPkSide As Boolean Implements IEntityRelation.StartEntityIsPkSide
            Get
                Return _inicioEsPK
            End Get
        End Property
        Public Function Clone() As IEntityRelation Implements IEntityRelation.Clone
            Dim copia As EntityRelation = DirectCast(MemberwiseClone(), EntityRelation)
            copia._pk = New List(Of IEntityFieldCore)(_pk)
            copia._fk = New List(Of IEntityFieldCore)(_fk)
            Return copia
        End Function

        ''' <summary>Start and end side as (table, alias, fields) for the join writer.</summary>
        Friend Sub Lados(ByRef camposInicio As List(Of IEntityFieldCore), ByRef camposFin As List(Of IEntityFieldCore))
            If _inicioEsPK Then
                camposInicio = _pk : camposFin = _fk
            Else
                camposInicio = _fk : camposFin = _pk
            End If
        End Sub
    End Class

    Public Interface IRelationCollection
        Inherits IEnumerable
        Function Add(relationToAdd As IRelation) As Integer
        Function Add(relationToAdd As IEntityRelation, hint As JoinHint) As Integer
        Function Add(relationToAdd As IEntityRelation, aliasRelationEndEntity As String) As Integer
        Function Add(relationToAdd As IEntityRelation, aliasRelationEndEntity As String, hint As JoinHint) As Integer
        Function Add(relationToAdd As IEntityRelation, aliasRelationStartEntity As String, aliasRelationEndEntity As String, hint As JoinHint) As Integer
        ReadOnly Property Count As Integer
        Default ReadOnly Property Item(index As Integer) As IRelation
    End Interface

    ''' <summary>The joins of a query, in order.</summary>
    <Serializable()>
    Public Class RelationCollection
        Implements IRelationCollection
        Private ReadOnly _relaciones As New List(Of IRelation)

        Public Sub New()
        End Sub

        Public Function Add(relationToAdd As IRelation) As Integer Implements IRelationCollection.Add
            _relaciones.Add(relationToAdd)
            Return _relaciones.Count - 1
        End Function
        Public Function Add(relationToAdd As IEntityRelation, hint As JoinHint) As Integer Implements IRelationCollection.Add
            Return Add(relationToAdd, String.Empty, String.Empty, hint)
        End Function
        Public Function Add(relationToAdd As IEntityRelation, aliasRelationEndEntity As String) As Integer Implements IRelationCollection.Add
            Return Add(relationToAdd, String.Empty, aliasRelationEndEntity, JoinHint.None)
        End Function
        Public Function Add(relationToAdd As IEntityRelation, aliasRelationEndEntity As String, hint As JoinHint) As Integer Implements IRelationCollection.Add
            Return Add(relationToAdd, String.Empty, aliasRelationEndEntity, hint)
        End Function
        Public Function Add(relationToAdd As IEntityRelation, aliasRelationStartEntity As String, aliasRelationEndEntity As String, hint As JoinHint) As Integer Implements IRelationCollection.Add
            Dim copia As IEntityRelation = relationToAdd.Clone()
            copia.SetAliases(aliasRelationStartEntity, aliasRelationEndEntity)
            copia.HintForJoins = hint
            Return Add(copia)
        End Function
        Public ReadOnly Property Count As Integer Implements IRelationCollection.Count
            Get
                Return _relaciones.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As IRelation Implements IRelationCollection.Item
            Get
                Return _relaciones(index)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _relaciones.GetEnumerator()
        End Function
    End Class

    ''' <summary>Derived tables are not used by this program; the type exists for the generated factory.</summary>
    <Serializable()>
    Public Class DerivedTableDefinition
    End Class

    Public Interface IDynamicRelation
        Inherits IRelation
    End Interface

    <Serializable()>
    Public MustInherit Class DynamicRelationBase
        Implements IDynamicRelation
        Public Property HintForJoins As JoinHint Implements IRelation.HintForJoins
        Public Property AliasStartEntity As String Implements IRelation.AliasStartEntity
        Public Property AliasEndEntity As String Implements IRelation.AliasEndEntity
        Protected Property OnClause As IPredicate
        Protected Property LeftOperand As Object
        Protected Property RightOperand As Object
        Protected Sub InitClass(joinType As JoinHint, aliasLeftOperand As String, aliasRightOperand As String, onClause As IPredicate, leftOperand As Object, rightOperand As Object)
            HintForJoins = joinType
            AliasStartEntity = aliasLeftOperand
            AliasEndEntity = aliasRightOperand
            Me.OnClause = onClause
            Me.LeftOperand = leftOperand
            Me.RightOperand = rightOperand
        End Sub
        Protected MustOverride Function GetInheritanceProvider() As IInheritanceInfoProvider
    End Class
#End Region

#Region "Rutas de precarga"
    Public Interface IPrefetchPathElement
        ReadOnly Property RetrievalCollection As IEntityCollection
        ReadOnly Property Relation As IEntityRelation
        ReadOnly Property PropertyName As String
        ReadOnly Property TypeOfRelation As RelationType
        ReadOnly Property SubPath As IPrefetchPath
        Property Filter As IPredicateExpression
        Property FilterRelations As IRelationCollection
        Property Sorter As ISortExpression
        Property MaxAmountOfItemsToReturn As Integer
    End Interface

    ''' <summary>One navigator to fetch along with the root entities.</summary>
    <Serializable()>
    Public Class PrefetchPathElement
        Implements IPrefetchPathElement
        Private ReadOnly _coleccion As IEntityCollection
        Private ReadOnly _relacion As IEntityRelation
        Private ReadOnly _nombre As String
        Private ReadOnly _tipo As RelationType
        Private ReadOnly _subRuta As IPrefetchPath
        Public Property Filter As IPredicateExpression Implements IPrefetchPathElement.Filter
        Public Property FilterRelations As IRelationCollection Implements IPrefetchPathElement.FilterRelations
        Public Property Sorter As ISortExpression Implements IPrefetchPathElement.Sorter
        Public Property MaxAmountOfItemsToReturn As Integer Implements IPrefetchPathElement.MaxAmountOfItemsToReturn

        Public Sub New(retrievalCollection As IEntityCollection, relation As IEntityRelation, parentEntityType As Integer, destinationEntityType As Integer, maxAmountOfItemsToReturn As Integer, sorter As ISortExpression, filter As IPredicateExpression, filterRelations As IRelationCollection, propertyName As String, typeOfRelation As RelationType)
            _coleccion = retrievalCollection
            _relacion = relation
            _nombre = propertyName
            _tipo = typeOfRelation
            Me.Sorter = sorter
            Me.Filter = filter
            Me.FilterRelations = filterRelations
            Me.MaxAmountOfItemsToReturn = maxAmountOfItemsToReturn
            _subRuta = New PrefetchPath(destinationEntityType)
        End Sub
        Public ReadOnly Property RetrievalCollection As IEntityCollection Implements IPrefetchPathElement.RetrievalCollection
            Get
                Return _coleccion
            End Get
        End Property
        Public ReadOnly Property Relation As IEntityRelation Implements IPrefetchPathElement.Relation
            Get
                Return _relacion
            End Get
        End Property
        Public ReadOnly Property PropertyName As String Implements IPrefetchPathElement.PropertyName
            Get
                Return _nombre
            End Get
        End Property
        Public ReadOnly Property TypeOfRelation As RelationType Implements IPrefetchPathElement.TypeOfRelation
            Get
                Return _tipo
            End Get
        End Property
        Public ReadOnly Property SubPath As IPrefetchPath Implements IPrefetchPathElement.SubPath
            Get
                Return _subRuta
            End Get
        End Property
    End Class

    Public Interface IPrefetchPath
        Inherits IEnumerable
        Function Add(elementToAdd As IPrefetchPathElement) As IPrefetchPathElement
        ReadOnly Property Count As Integer
    End Interface

    <Serializable()>
    Public Class PrefetchPath
        Implements IPrefetchPath
        Private ReadOnly _elementos As New List(Of IPrefetchPathElement)
        Public ReadOnly Property EntityType As Integer
        Public Sub New(entityType As Integer)
            Me.EntityType = entityType
        End Sub
        Public Function Add(elementToAdd As IPrefetchPathElement) As IPrefetchPathElement Implements IPrefetchPath.Add
            _elementos.Add(elementToAdd)
            Return elementToAdd
        End Function
        Public ReadOnly Property Count As Integer Implements IPrefetchPath.Count
            Get
                Return _elementos.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _elementos.GetEnumerator()
        End Function
    End Class
#End Region

End Namespace
