Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports System
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.Collections
Imports System.Collections.Generic

Imports System.Data
Imports System.Data.SqlTypes


Namespace CollectionClasses
	'''<summary>
	''' Collection class for InfoSistemaEntity instances
	'''</summary>
    <Serializable()> _
	Public Class InfoSistemaCollection
		Inherits EntityCollectionBase(Of CysaTo.EntityClasses.InfoSistemaEntity)
		''' <summary>
		''' Uses the entity factory for this entity type; every load through this collection creates
		''' entities with the factory held here.
		''' </summary>
		Public Sub New()
			MyBase.New(New CysaTo.FactoryClasses.InfoSistemaEntityFactory)
		End Sub
		''' <summary>
		''' Starts with the given entities already in the collection, without touching the database.
		''' </summary>
		Public Sub New(ByVal initialContents As IList(Of CysaTo.EntityClasses.InfoSistemaEntity))
			MyBase.New(New CysaTo.FactoryClasses.InfoSistemaEntityFactory)
			MyBase.AddRange(initialContents)
		End Sub
        ''' <summary>
        ''' A custom factory replaces the default one for the entities this collection creates.
        ''' </summary>
        Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
            MyBase.New(entityFactoryToUse)
        End Sub
		''' <summary>
		''' Deserialization constructor required by the Serializable attribute; removing it breaks
		''' deserializing this collection.
		''' </summary>
		Protected Sub New(info As SerializationInfo, _
		    context As StreamingContext)
			MyBase.New(info, context)
		End Sub		


	
		''' <summary>See <see cref="CysaTo.DaoClasses.InfoSistemaDAO.GetMultiAsDataTable"/> for more information.</summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' No relations and page values of 0, so the whole result up to
			' maxNumberOfItemsToReturn is returned.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function


	
		''' <summary>See <see cref="CysaTo.DaoClasses.InfoSistemaDAO.GetMultiAsDataTable"/> for more information.</summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function


	
		''' <summary>See <see cref="CysaTo.DaoClasses.InfoSistemaDAO.GetMultiAsDataTable"/> for more information.</summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' Shared, so no collection transaction exists to pass; the DAO takes the limit and
			' sort before the filter.
			Dim dao As InfoSistemaDAO = FactoryClasses.DAOFactory.CreateInfoSistemaDAO()
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function
	
		''' <summary>
		''' Will calculate a scalar value for the given aggregate function specified based on the non-null values in the collection field indicated by the fieldindex 
		''' </summary>
        Public Function GetScalar(ByVal fieldIndex As InfoSistemaFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
            ' Plain aggregate over the whole table: no expression, filter, relations or grouping.
            Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function 
	
		''' <summary>
		''' Will calculate a scalar value for the given aggregate function specified based on the non-null values in the collection field indicated by the fieldindex 
		''' </summary>
        Public Function GetScalar(ByVal fieldIndex As InfoSistemaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
        End Function
	
		''' <summary>
		''' Will calculate a scalar value for the given aggregate function specified based on the non-null values in the collection field indicated by the fieldindex 
		''' </summary>
        Public Function GetScalar(ByVal fieldIndex As InfoSistemaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
        End Function
	
		''' <summary>
		''' Will calculate a scalar value for the given aggregate function specified based on the non-null values in the collection field indicated by the fieldindex 
		''' </summary>
		''' <param name="fieldIndex">The field of the entity to use to calculate the aggregate function</param>
		''' <param name="aggregateToApply">The aggregate function to apply</param>
		''' <param name="expressionToExecute">The expression to apply to the target field of fieldIndex</param>
		''' <param name="Filter">The filter to add to the query. Aggregates will be calculated on the subset of Entities found by the filter.</param>
        ''' <param name="groupByClause">Group By Clause, to create groups of entities, can be left nothing.</param>
        Public Function GetScalar(ByVal fieldIndex As InfoSistemaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
        End Function
	
		''' <summary>
		''' Will calculate a scalar value for the given aggregate function specified based on the non-null values in the collection field indicated by the fieldindex 
		''' </summary>
		''' <param name="fieldIndex">The field of the entity to use to calculate the aggregate function</param>
		''' <param name="aggregateToApply">The aggregate function to apply</param>
		''' <param name="expressionToExecute">The expression to apply to the target field of fieldIndex</param>
		''' <param name="Filter">The filter to add to the query. Aggregates will be calculated on the subset of Entities found by the filter.</param>
		''' <param name="relations">Extra relations to apply in the where clause</param>
        ''' <param name="groupByClause">Group By Clause, to create groups of entities, can be left nothing.</param>
        Public Overridable Function GetScalar(ByVal fieldIndex As InfoSistemaFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
            ' A single field is fetched, so the query yields one aggregated value, or one per
            ' group when groupByClause is given.
            Dim fields As New EntityFields(1)
            fields(0) = EntityFieldFactory.Create(fieldIndex)
            ' A caller's expression always wins; passing Nothing never clears an expression the
            ' field already carries.
            If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
                fields(0).ExpressionToApply = expressionToExecute
            End If
            ' AggregateFunction.None from the caller never removes an aggregate the field already
            ' has.
            If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
                fields(0).AggregateFunctionToApply = aggregateToApply
            End If
            ' Runs in the collection's transaction, so the aggregate includes its uncommitted
            ' changes.
            Dim dao As InfoSistemaDAO = FactoryClasses.DAOFactory.CreateInfoSistemaDAO()
            Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
        End Function

        Protected Overrides Function CreateDAOInstance() As IDao
            Return FactoryClasses.DAOFactory.CreateInfoSistemaDAO()
        End Function

        ''' <summary>
        ''' Transactions begun by this collection use this project's Transaction type with the
        ''' requested isolation level and name.
        ''' </summary>
        Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
            Return New Transaction(levelOfIsolation, name)
        End Function
    End Class
End Namespace
