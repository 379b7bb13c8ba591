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
	''' Collection class for ImportacionTipoEntity instances
	'''</summary>
    <Serializable()> _
	Public Class ImportacionTipoCollection
		Inherits EntityCollectionBase(Of CysaTo.EntityClasses.ImportacionTipoEntity)
		''' <summary>
		''' Uses the entity factory for this entity type; every load through this collection creates
		''' entities with the factory held here.
		''' </summary>
		Public Sub New()
			MyBase.New(New CysaTo.FactoryClasses.ImportacionTipoEntityFactory)
		End Sub
		''' <summary>
		''' Starts with the given entities already in the collection, without touching the database.
		''' </summary>
		Public Sub New(ByVal initialContents As IList(Of CysaTo.EntityClasses.ImportacionTipoEntity))
			MyBase.New(New CysaTo.FactoryClasses.ImportacionTipoEntityFactory)
			MyBase.AddRange(initialContents)
		End Sub
        ''' <summary>
        ''' A custom factory is passed on to every DAO fetch through EntityFactoryToUse, so it
        ''' decides what entity instances are built.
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


		''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.GetMulti"/> for more information.</summary>
        Public Function GetMultiManyToOne(ByVal importacionAplicacionInstance As IEntity) As Boolean
            ' Falls back to the collection's own MaxNumberOfItemsToReturn and SortClauses, with no
            ' extra filter and page values of 0, meaning no paging.
            Return GetMultiManyToOne(importacionAplicacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, CType(Nothing,IPredicateExpression), 0, 0)
		End Function


	
		''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.GetMulti"/> for more information.</summary>
        Public Function GetMultiManyToOne(ByVal importacionAplicacionInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
            ' Same defaults as the one-argument overload, but the caller's filter is combined with
            ' the related-instance restriction.
            Return GetMultiManyToOne(importacionAplicacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
		End Function


	
		''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.GetMulti"/> for more information.</summary>
        Public Function GetMultiManyToOne(ByVal importacionAplicacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
            ' Page number and size of 0 request the full result, limited only by
            ' maxNumberOfItemsToReturn.
            Return GetMultiManyToOne(importacionAplicacionInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function


	
		''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.GetMulti"/> for more information.</summary>
        Public Overridable Function GetMultiManyToOne(ByVal importacionAplicacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Loads the entities related to the given application instance, restricted further by
            ' Filter.
            Dim dao As ImportacionTipoDAO
            Dim containsEntities As Boolean = False
            ' With no related instance there is nothing to restrict on, so the load runs on Filter
            ' alone with no prefetch path.
            containsEntities = containsEntities Or (Not importacionAplicacionInstance Is Nothing)
            If Not containsEntities Then
                ' there are no entities!
                Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
            End If
            ' Unless clearing is suppressed, earlier contents are dropped so the fetched rows
            ' replace rather than add to them; suppressing it makes repeated loads accumulate.
            If Not MyBase.SuppressClearInGetMulti Then Me.Clear()
            dao = FactoryClasses.DAOFactory.CreateImportacionTipoDAO()
            ' The collection's own transaction and factory are handed to the DAO, so the read sees
            ' uncommitted changes made in that transaction.
            Return dao.GetMulti(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, Filter, importacionAplicacionInstance, pageNumber, pageSize)
        End Function

        ''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.DeleteMulti"/> for more information.</summary>
        Public Function DeleteMultiManyToOne(ByVal importacionAplicacionInstance As IEntity) As Integer
            ' Deletes rows in the database directly, inside the collection's transaction; the
            ' integer returned comes from the DAO.
            Dim dao As ImportacionTipoDAO = FactoryClasses.DAOFactory.CreateImportacionTipoDAO()
            Return dao.DeleteMulti(Me.Transaction, importacionAplicacionInstance)
        End Function
        ''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.UpdateMulti(EntityClasses.ImportacionTipoEntity,ITransaction,IEntity)"/> for more information.
        ''' <remarks>Uses the transaction which is contained in this collection. If you want to reuse the fields set in entityWithNewValues
        ''' in a transaction you'll have to supply that transaction yourself.</remarks></summary>
        Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As EntityClasses.ImportacionTipoEntity, ByVal importacionAplicacionInstance As IEntity) As Integer
            ' Rows linked to the given instance get the values set in entityWithNewValues, inside
            ' the collection's transaction.
            Dim dao As ImportacionTipoDAO = FactoryClasses.DAOFactory.CreateImportacionTipoDAO()
            Return dao.UpdateMulti(entityWithNewValues, Me.Transaction, importacionAplicacionInstance)
        End Function


        ''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.GetMultiUsingImportacionCampoTipoCollectionViaImportacionCampo"/> for more information.</summary>
		Public Function GetMultiManyToManyUsingImportacionCampoTipoCollectionViaImportacionCampo(ByVal importacionCampoTipoInstance As IEntity) As Boolean
			' Loads entities reached through the field-type instance, using the collection's
			' default limit and sort and no paging.
			Return GetMultiManyToManyUsingImportacionCampoTipoCollectionViaImportacionCampo(importacionCampoTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function


	
		''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.GetMultiUsingImportacionCampoTipoCollectionViaImportacionCampo"/> for more information.</summary>
		Public Function GetMultiManyToManyUsingImportacionCampoTipoCollectionViaImportacionCampo(ByVal importacionCampoTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingImportacionCampoTipoCollectionViaImportacionCampo(importacionCampoTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


	
		''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.GetMultiUsingImportacionCampoTipoCollectionViaImportacionCampo"/> for more information.</summary>
		Public Function GetMultiManyToManyUsingImportacionCampoTipoCollectionViaImportacionCampo(ByVal importacionCampoTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Paged variant; it cannot take a prefetch path, while the prefetch variant cannot
			' page.
			If Not MyBase.SuppressClearInGetMulti Then Me.Clear()
			Dim dao As ImportacionTipoDAO = FactoryClasses.DAOFactory.CreateImportacionTipoDAO()
            Return dao.GetMultiUsingImportacionCampoTipoCollectionViaImportacionCampo(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, importacionCampoTipoInstance, pageNumber, pageSize)
		End Function
	
		''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.GetMultiUsingImportacionCampoTipoCollectionViaImportacionCampo"/> for more information.</summary>
		Public Function GetMultiManyToManyUsingImportacionCampoTipoCollectionViaImportacionCampo(ByVal importacionCampoTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return GetMultiManyToManyUsingImportacionCampoTipoCollectionViaImportacionCampo(importacionCampoTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function


	
		''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.GetMultiUsingImportacionCampoTipoCollectionViaImportacionCampo"/> for more information.</summary>
		Public Overridable Function GetMultiManyToManyUsingImportacionCampoTipoCollectionViaImportacionCampo(ByVal importacionCampoTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Clears first unless suppressed, as the other loads do, so results replace previous
			' contents.
			If Not MyBase.SuppressClearInGetMulti Then Me.Clear()
			Dim dao As ImportacionTipoDAO = FactoryClasses.DAOFactory.CreateImportacionTipoDAO()
            Return dao.GetMultiUsingImportacionCampoTipoCollectionViaImportacionCampo(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, importacionCampoTipoInstance, prefetchPathToUse)
		End Function
	
		''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.GetMultiAsDataTable"/> for more information.</summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' Shared, so there is no collection and no transaction to pass; the query runs without
			' one.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function


	
		''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.GetMultiAsDataTable"/> for more information.</summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function


	
		''' <summary>See <see cref="CysaTo.DaoClasses.ImportacionTipoDAO.GetMultiAsDataTable"/> for more information.</summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' The DAO expects the limit and sort before the filter, unlike this method's parameter
			' order.
			Dim dao As ImportacionTipoDAO = FactoryClasses.DAOFactory.CreateImportacionTipoDAO()
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function
	
		''' <summary>
		''' Will calculate a scalar value for the given aggregate function specified based on the non-null values in the collection field indicated by the fieldindex 
		''' </summary>
        Public Function GetScalar(ByVal fieldIndex As ImportacionTipoFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
            Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function 
	
		''' <summary>
		''' Will calculate a scalar value for the given aggregate function specified based on the non-null values in the collection field indicated by the fieldindex 
		''' </summary>
        Public Function GetScalar(ByVal fieldIndex As ImportacionTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
        End Function
	
		''' <summary>
		''' Will calculate a scalar value for the given aggregate function specified based on the non-null values in the collection field indicated by the fieldindex 
		''' </summary>
        Public Function GetScalar(ByVal fieldIndex As ImportacionTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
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
        Public Function GetScalar(ByVal fieldIndex As ImportacionTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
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
        Public Overridable Function GetScalar(ByVal fieldIndex As ImportacionTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
            ' A single field is fetched, so the query yields one aggregated value, or one per
            ' group when groupByClause is given.
            Dim fields As New EntityFields(1)
            fields(0) = EntityFieldFactory.Create(fieldIndex)
            ' A caller's expression always wins; passing Nothing never clears an expression the
            ' field already carries.
            If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
                fields(0).ExpressionToApply = expressionToExecute
            End If
            ' Likewise AggregateFunction.None from the caller never removes an aggregate the field
            ' already has.
            If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
                fields(0).AggregateFunctionToApply = aggregateToApply
            End If
            Dim dao As ImportacionTipoDAO = FactoryClasses.DAOFactory.CreateImportacionTipoDAO()
            ' Runs in the collection's transaction, so the aggregate includes its uncommitted
            ' changes.
            Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
        End Function

        ''' <summary>
        ''' Supplies the DAO the base class uses for its own fetch and save work.
        ''' </summary>
        Protected Overrides Function CreateDAOInstance() As IDao
            Return FactoryClasses.DAOFactory.CreateImportacionTipoDAO()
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
