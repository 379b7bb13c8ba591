' Stand-in for SD.LLBLGen.Pro.ORMSupportClasses: the enums and small interfaces that the generated code of CysaTo uses.
Imports System.Data

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    Public Enum ComparisonOperator
        Equal
        NotEqual
        LesserThan
        LessEqual
        GreaterThan
        GreaterEqual
    End Enum

    Public Enum SortOperator
        Ascending
        Descending
    End Enum

    Public Enum AggregateFunction
        None
        Avg
        AvgDistinct
        Count
        CountDistinct
        CountRow
        Max
        Min
        Sum
        SumDistinct
    End Enum

    Public Enum PredicateExpressionOperator
        [And]
        [Or]
    End Enum

    Public Enum JoinHint
        None
        Inner
        Left
        Right
    End Enum

    Public Enum RelationType
        OneToOne
        OneToMany
        ManyToOne
        ManyToMany
    End Enum

    Public Enum InheritanceHierarchyType
        None
        TargetPerEntityHierarchy
        TargetPerEntity
    End Enum

    Public Enum EntityState
        [New]
        Fetched
        OutOfSync
        Deleted
    End Enum

    ''' <summary>Supplies the default value of a .NET type for a field that holds NULL.</summary>
    Public Interface ITypeDefaultValue
        Function DefaultValue(defaultValueType As Type) As Object
    End Interface

    ''' <summary>An expression applied to a field in a select list (kept by the fields, not rendered).</summary>
    Public Interface IExpression
    End Interface

    ''' <summary>Validation hooks called by EntityBase.</summary>
    Public Interface IValidator
        Function ValidateFieldValue(involvedEntity As IEntity, fieldIndex As Integer, value As Object) As Boolean
        Sub ValidateEntity(involvedEntity As IEntity)
        Sub ValidateEntityBeforeSave(involvedEntity As IEntity)
        Sub ValidateEntityBeforeDelete(involvedEntity As IEntity)
    End Interface

    ''' <summary>Base validator: accepts every value; subclasses override what they check.</summary>
    <Serializable()>
    Public Class ValidatorBase
        Implements IValidator
        Public Overridable Function ValidateFieldValue(involvedEntity As IEntity, fieldIndex As Integer, value As Object) As Boolean Implements IValidator.ValidateFieldValue
            Return True
        End Function
        Public Overridable Sub ValidateEntity(involvedEntity As IEntity) Implements IValidator.ValidateEntity
        End Sub
        Public Overridable Sub ValidateEntityBeforeSave(involvedEntity As IEntity) Implements IValidator.ValidateEntityBeforeSave
        End Sub
        Public Overridable Sub ValidateEntityBeforeDelete(involvedEntity As IEntity) Implements IValidator.ValidateEntityBeforeDelete
        End Sub
    End Class

    ''' <summary>Raised when a query fails; carries the SQL that was run.</summary>
    <Serializable()>
    Public Class ORMQueryExecutionException
        Inherits Exception
        Public ReadOnly Property QueryExecuted As String
        Public Sub New(message As String, queryExecuted As String, innerException As Exception)
            MyBase.New(message & " Consulta: " & queryExecuted, innerException)
            Me.QueryExecuted = queryExecuted
        End Sub
    End Class

    ''' <summary>Raised when an entity fails its validation.</summary>
    <Serializable()>
    Public Class ORMEntityValidationException
        Inherits Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
