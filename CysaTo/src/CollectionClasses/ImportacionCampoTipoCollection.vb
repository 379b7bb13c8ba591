Imports System
Imports System.Collections
Imports System.Data
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.RelationClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses


Namespace CollectionClasses

	' __LLBLGENPRO_USER_CODE_REGION_START AdditionalNamespaces
    ' __LLBLGENPRO_USER_CODE_REGION_END

	<Serializable()> _
	Public Class ImportacionCampoTipoCollection 
		Inherits EntityCollectionBase(Of ImportacionCampoTipoEntity)

		' __LLBLGENPRO_USER_CODE_REGION_START CustomCollectionCode
        ' __LLBLGENPRO_USER_CODE_REGION_END

#Region "Class Member Declarations"
		#End Region

		#Region "Constructors"
		''' <summary>Creates a new instance of the ImportacionCampoTipoCollection class.</summary>
		Public Sub New()
			' Entities created by fetches into this collection come from this factory.
			MyBase.New(New ImportacionCampoTipoEntityFactory())
		End Sub
		
		''' <summary>Creates a new instance of the ImportacionCampoTipoCollection class.</summary>
		''' <param name="initialContents">The initial contents of this collection.</param>
		Public Sub New(ByVal initialContents As IList(Of ImportacionCampoTipoEntity))
			' The base must be built with the factory before AddRange, since the base call has to
			' come first in a VB constructor.
			MyBase.New(New ImportacionCampoTipoEntityFactory())
			Me.AddRange(initialContents)
		End Sub

		''' <summary>Creates a new instance of the ImportacionCampoTipoCollection class</summary>
		''' <param name="entityFactoryToUse">The factory to use.</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The supplied factory replaces the default one for every later fetch into this
			' instance.
			MyBase.New(entityFactoryToUse)
		End Sub
		
		''' <summary>Protected constructor, for binary deserialization</summary>
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			' Binary deserialization calls a constructor with exactly this signature. Removing it
			' breaks deserializing this Serializable type.
			MyBase.New(info, context)
		End Sub
		#End Region
		
		#Region "Custom Methods"
		''' <summary>
		''' Retrieves in this ImportacionCampoTipoCollection all ImportacionCampoTipoEntity objects which are related via a relation of type 'm:n' with the passed in ImportacionTipoEntity.</summary>
		''' <param name="importacionTipoInstance">ImportacionTipoEntity instance to be used as a filter in the m:n relation to ImportacionType</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingImportacionTipoCollectionViaImportacionCampo(ByVal importacionTipoInstance As IEntity) As Boolean
			' The collection's own limit and sort are used, with page number and size 0.
			Return GetMultiManyToManyUsingImportacionTipoCollectionViaImportacionCampo(importacionTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' <summary>
		''' Retrieves in this ImportacionCampoTipoCollection all ImportacionCampoTipoEntity objects which are related via a relation of type 'm:n' with the passed in ImportacionTipoEntity. Limits the number of entities returned to the passed limit and uses the specified sort clauses.</summary>
		''' <param name="importacionTipoInstance">ImportacionTipoEntity instance to be used as a filter in the m:n relation to ImportacionType</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingImportacionTipoCollectionViaImportacionCampo(ByVal importacionTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			' Page number and size are 0, as in the other overloads here that take no paging
			' values.
			Return GetMultiManyToManyUsingImportacionTipoCollectionViaImportacionCampo(importacionTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>
		''' Retrieves in this ImportacionCampoTipoCollection all ImportacionCampoTipoEntity objects which are related via a relation of type 'm:n' with the passed in ImportacionTipoEntity. Limits the number of entities returned to the passed limit and uses the specified sort clauses.</summary>
		''' <param name="importacionTipoInstance">ImportacionTipoEntity instance to be used as a filter in the m:n relation to ImportacionType</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingImportacionTipoCollectionViaImportacionCampo(ByVal importacionTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Unlike ImportacionCampoCollection.GetMultiManyToOne, this method has no branch for a
			' Nothing instance. It clears unless SuppressClearInGetMulti is set, then always calls
			' the m:n DAO method.
			If Not SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionCampoTipoDAO = DAOFactory.CreateImportacionCampoTipoDAO()
			Return dao.GetMultiUsingImportacionTipoCollectionViaImportacionCampo(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, importacionTipoInstance, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Retrieves in this ImportacionCampoTipoCollection all ImportacionCampoTipoEntity objects which are related via a relation of type 'm:n' with the passed in ImportacionTipoEntity.</summary>
		''' <param name="importacionTipoInstance">ImportacionTipoEntity instance to be used as a filter in the m:n relation to ImportacionType</param>
		''' <param name="prefetchPathToUse">The path to the elements which have to be eagerly fetched.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingImportacionTipoCollectionViaImportacionCampo(ByVal importacionTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The collection's limit and sort are used. This call resolves to the prefetch
			' overload by its IPrefetchPath argument, not to the paged one.
			Return GetMultiManyToManyUsingImportacionTipoCollectionViaImportacionCampo(importacionTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>
		''' Retrieves in this ImportacionCampoTipoCollection all ImportacionCampoTipoEntity objects which are related via a relation of type 'm:n' with the passed in ImportacionTipoEntity. Limits the number of entities returned to the passed limit and uses the specified sort clauses.</summary>
		''' <param name="importacionTipoInstance">ImportacionTipoEntity instance to be used as a filter in the m:n relation to ImportacionType</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="prefetchPathToUse">The path to the elements which have to be eagerly fetched.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Overridable Function GetMultiManyToManyUsingImportacionTipoCollectionViaImportacionCampo(ByVal importacionTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The same clear rule applies as in the paged overload. This variant carries a
			' prefetch path instead of page number and size, so it cannot be paged.
			If Not SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionCampoTipoDAO = DAOFactory.CreateImportacionCampoTipoDAO()
			Return dao.GetMultiUsingImportacionTipoCollectionViaImportacionCampo(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, importacionTipoInstance, prefetchPathToUse)
		End Function

		''' <summary>Retrieves the ImportacionCampoTipo entities which match the specified filter in a DataTable.</summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return.</param>
		''' <param name="sortClauses">The order by clauses.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' With no relations and page number and size 0, only the filter, limit and sort shape
			' the query.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Retrieves the ImportacionCampoTipo entities which match the specified filter in a DataTable.</summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return.</param>
		''' <param name="sortClauses">The order by clauses.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' Page number and size are 0, as in the other overloads here that take no paging
			' values.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Retrieves the ImportacionCampoTipo entities which match the specified filter in a DataTable.</summary>
		''' <param name="selectFilter">The select filter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return.</param>
		''' <param name="sortClauses">The order by clauses.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>DataTable with the rows requested.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' This method is Shared, so no collection Transaction exists to pass. The query always
			' runs outside any transaction opened on a collection instance.
			Dim dao As ImportacionCampoTipoDAO = DAOFactory.CreateImportacionCampoTipoDAO()
			' The DAO takes limit, sort and filter in a different order from this method's
			' parameters. Keep the mapping by name when editing.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Performs a scalar query, which selects only 1 value from the persistent storage. The value is returned as the scalar value (object).</summary>
		''' <param name="fieldIndex">Index of the field in the current fieldset to aggregate on and to return the value of.</param>
		''' <param name="aggregateToApply">the aggregate function to apply to the field specified.</param>
		''' <returns>The scalar value returned from the query.</returns>
		Public Function GetScalar(ByVal fieldIndex As ImportacionCampoTipoFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' Expression, filter, relations and grouping are all Nothing, so only the aggregate is
			' applied to the field.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Performs a scalar query, which selects only 1 value from the persistent storage. The value is returned as the scalar value (object).</summary>
		''' <param name="fieldIndex">Index of the field in the current fieldset to aggregate on and to return the value of.</param>
		''' <param name="expressionToExecute">An expression object to execute on the specified field.</param>
		''' <param name="aggregateToApply">the aggregate function to apply to the field specified.</param>
		''' <returns>The scalar value returned from the query.</returns>
		Public Function GetScalar(ByVal fieldIndex As ImportacionCampoTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Performs a scalar query, which selects only 1 value from the persistent storage. The value is returned as the scalar value (object).</summary>
		''' <param name="fieldIndex">Index of the field in the current fieldset to aggregate on and to return the value of.</param>
		''' <param name="expressionToExecute">An expression object to execute on the specified field.</param>
		''' <param name="aggregateToApply">the aggregate function to apply to the field specified.</param>
		''' <param name="Filter">The extra filter to use for the query.</param>
		''' <returns>The scalar value returned from the query.</returns>
		Public Function GetScalar(ByVal fieldIndex As ImportacionCampoTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Performs a scalar query, which selects only 1 value from the persistent storage. The value is returned as the scalar value (object).</summary>
		''' <param name="fieldIndex">Index of the field in the current fieldset to aggregate on and to return the value of.</param>
		''' <param name="expressionToExecute">An expression object to execute on the specified field.</param>
		''' <param name="aggregateToApply">the aggregate function to apply to the field specified.</param>
		''' <param name="Filter">The extra filter to use for the query.</param>
		''' <param name="groupByClause">The elements to group the selection by. If left to nothing, no group by will be used.</param>
		''' <returns>The scalar value returned from the query.</returns>
		Public Function GetScalar(ByVal fieldIndex As ImportacionCampoTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' The fifth argument is relations and the sixth is groupByClause. Nothing fills the
			' relations slot here.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Performs a scalar query, which selects only 1 value from the persistent storage. The value is returned as the scalar value (object).</summary>
		''' <param name="fieldIndex">Index of the field in the current fieldset to aggregate on and to return the value of.</param>
		''' <param name="expressionToExecute">An expression object to execute on the specified field.</param>
		''' <param name="aggregateToApply">the aggregate function to apply to the field specified.</param>
		''' <param name="Filter">The extra filter to use for the query.</param>
		''' <param name="relations">The relations to walk.</param>
		''' <param name="groupByClause">The elements to group the selection by. If left to nothing, no group by will be used.</param>
		''' <returns>The scalar value returned from the query.</returns>
		Public Overridable Function GetScalar(ByVal fieldIndex As ImportacionCampoTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' The field set holds exactly one field, so the scalar query selects one value built
			' from fieldIndex.
			Dim fields As EntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' The factory may return a field that already carries an expression, so it is replaced
			' only when it has none or the caller passes one. A Nothing argument never erases a
			' preset expression.
			If CType(fields(0), IEntityFieldCore).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				CType(fields(0), IEntityFieldCore).ExpressionToApply = expressionToExecute
			End If
			' The same rule applies to the aggregate. A field preset with Max keeps Max when
			' AggregateFunction.None is passed, and becomes Count when Count is passed.
			If CType(fields(0), IEntityFieldCore).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				CType(fields(0), IEntityFieldCore).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As ImportacionCampoTipoDAO = DAOFactory.CreateImportacionCampoTipoDAO()
			' The scalar query runs in this collection's Transaction when one is set. It does not
			' change the collection's contents.
			Return dao.GetScalar(fields, Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates a new DAO instance for this collection.</summary>
		''' <returns>The new DAO instance.</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class calls this to obtain its DAO. It must return the DAO for this entity
			' type, or base fetches and saves would target another table.
			Return DAOFactory.CreateImportacionCampoTipoDAO()
		End Function

		''' <summary>Creates a new transaction object.</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns>The new transaction.</returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			' The type is qualified because inside this class the bare name Transaction resolves
			' to the inherited property used by the other methods.
			Return New HelperClasses.Transaction(levelOfIsolation, name)
		End Function
		#End Region

	End Class
End Namespace
