Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Runtime.Serialization
Imports System
Imports System.Data
Imports System.Collections
Imports System.Collections.Generic

Namespace CollectionClasses
	''' <summary>
	''' Entity collection of UsuarioCamposEmpresaMasterEmpresaEntity, the rows that link an Empresa
	''' to a UsuarioCamposEmpresaMaster. Each fetch, delete, update or scalar query creates a fresh
	''' UsuarioCamposEmpresaMasterEmpresaDAO.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposEmpresaMasterEmpresaCollection
		Inherits EntityCollectionBase(Of UsuarioCamposEmpresaMasterEmpresaEntity)

#Region "Class Member Declarations"
#End Region

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' CTor
		''' </summary>
		''' <remarks></remarks>
		''' <history>
		''' 	[LLBGenPro]	Created
		''' </history>
		''' -----------------------------------------------------------------------------
		Public Sub New()
			MyBase.New(New UsuarioCamposEmpresaMasterEmpresaEntityFactory())
		End Sub

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' CTor
		''' </summary>
		''' <remarks></remarks>
		''' <history>
		''' 	[LLBGenPro]	Created
		''' </history>
		''' -----------------------------------------------------------------------------
		Public Sub New(ByVal initialContents As IList(Of UsuarioCamposEmpresaMasterEmpresaEntity))
			MyBase.New(New UsuarioCamposEmpresaMasterEmpresaEntityFactory())
			' The base constructor runs first so the factory is in place before AddRange. The
			' given entities are only added in memory; nothing is fetched or saved here.
			Me.AddRange(initialContents)
		End Sub

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' CTor
		''' </summary>
		''' <remarks></remarks>
		''' <history>
		''' 	[LLBGenPro]	Created
		''' </history>
		''' -----------------------------------------------------------------------------
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The supplied factory becomes MyBase.EntityFactoryToUse and is passed to the DAO for
			' each fetched link entity.
			MyBase.New(entityFactoryToUse)
		End Sub

		''' -----------------------------------------------------------------------------
		''' <summary>
		''' CTor for deserialization
		''' </summary>
		''' <remarks></remarks>
		''' <history>
		''' 	[LLBGenPro]	Created
		''' </history>
		''' -----------------------------------------------------------------------------
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' Needed for deserialization of a Serializable type that keeps its state in the base
			' class. Removing it makes deserializing this collection fail.
			MyBase.New(info, context)
		End Sub

#Region "Custom Methods"
		''' <summary>Retrieves in this collection all Entities of type 'UsuarioCamposEmpresaMasterEmpresaEntity' which have a many-to-one
		''' relation with an instance of type 'EmpresaEntity' 
		''' and with an instance of type 'UsuarioCamposEmpresaMasterEntity' 
		''' , using the relation between them. The EntityFactory with name 'UsuarioCamposEmpresaMasterEmpresa' 
		''' is used to create the entities which will be retrieved.
		''' </summary>
		''' <param name="empresaInstance">Instance of type Empresa which is on the 'one'-side of the relation with this entity</param>
		''' <param name="usuarioCamposEmpresaMasterInstance">Instance of type UsuarioCamposEmpresaMaster which is on the 'one'-side of the relation with this entity</param>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <remarks>The entities fetched in this Collection will have a relation to EmpresaEntity
		''' and a relation to UsuarioCamposEmpresaMasterEntity
		''' SQL code will be generated to perform the fetch. The SQL code will fetch the set on 'UsuarioCamposEmpresaMasterEmpresa' with 
		''' TableType.Fresh</remarks>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal usuarioCamposEmpresaMasterInstance As IEntity) As Boolean
			' No filter, the collection's own limit and sort, and 0 for both page arguments.
			Return GetMultiManyToOne(empresaInstance, usuarioCamposEmpresaMasterInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
		End Function
		''' <summary>Retrieves in this collection all Entities of type 'UsuarioCamposEmpresaMasterEmpresaEntity' which have a many-to-one
		''' relation with an instance of type 'EmpresaEntity' 
		''' and with an instance of type 'UsuarioCamposEmpresaMasterEntity' 
		''' , using the relation between them. The EntityFactory with name 'UsuarioCamposEmpresaMasterEmpresa' 
		''' is used to create the entities which will be retrieved.
		''' </summary>
		''' <param name="empresaInstance">Instance of type Empresa which is on the 'one'-side of the relation with this entity</param>
		''' <param name="usuarioCamposEmpresaMasterInstance">Instance of type UsuarioCamposEmpresaMaster which is on the 'one'-side of the relation with this entity</param>
		''' <param name="Filter">Filter to limit the resultset.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <remarks>The entities fetched in this Collection will have a relation to EmpresaEntity
		''' and a relation to UsuarioCamposEmpresaMasterEntity
		''' SQL code will be generated to perform the fetch. The SQL code will fetch the set on 'UsuarioCamposEmpresaMasterEmpresa' with 
		''' TableType.Fresh</remarks>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal usuarioCamposEmpresaMasterInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
			' Adds a filter and keeps the collection's own limit and sort, without paging.
			Return GetMultiManyToOne(empresaInstance, usuarioCamposEmpresaMasterInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
		End Function
		''' <summary>Retrieves in this collection all Entities of type 'UsuarioCamposEmpresaMasterEmpresaEntity' which have a many-to-one
		''' relation with an instance of type 'EmpresaEntity' 
		''' and with an instance of type 'UsuarioCamposEmpresaMasterEntity' 
		''' , using the relation between them. The EntityFactory with name 'UsuarioCamposEmpresaMasterEmpresa' 
		''' is used to create the entities which will be retrieved.
		''' </summary>
		''' <param name="empresaInstance">Instance of type Empresa which is on the 'one'-side of the relation with this entity</param>
		''' <param name="usuarioCamposEmpresaMasterInstance">Instance of type UsuarioCamposEmpresaMaster which is on the 'one'-side of the relation with this entity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items which should be returned</param>
		''' <param name="sortClauses">Sortspecifications</param>
		''' <param name="Filter">Filter to limit the resultset.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <remarks>The entities fetched in this Collection will have a relation to EmpresaEntity
		''' and a relation to UsuarioCamposEmpresaMasterEntity
		''' SQL code will be generated to perform the fetch. The SQL code will fetch the set on 'UsuarioCamposEmpresaMasterEmpresa' with 
		''' TableType.Fresh</remarks>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal usuarioCamposEmpresaMasterInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
			' Caller supplies the limit, sort and filter; both page arguments stay 0.
			Return GetMultiManyToOne(empresaInstance, usuarioCamposEmpresaMasterInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function
		''' <summary>Retrieves in this collection all Entities of type 'UsuarioCamposEmpresaMasterEmpresaEntity' which have a many-to-one
		''' relation with an instance of type 'EmpresaEntity' 
		''' and with an instance of type 'UsuarioCamposEmpresaMasterEntity' 
		''' , using the relation between them. The EntityFactory with name 'UsuarioCamposEmpresaMasterEmpresa' 
		''' is used to create the entities which will be retrieved.
		''' </summary>
		''' <param name="empresaInstance">Instance of type Empresa which is on the 'one'-side of the relation with this entity</param>
		''' <param name="usuarioCamposEmpresaMasterInstance">Instance of type UsuarioCamposEmpresaMaster which is on the 'one'-side of the relation with this entity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items which should be returned</param>
		''' <param name="sortClauses">Sortspecifications</param>
		''' <param name="Filter">Filter to limit the resultset.</param>
		''' <param name="pageNumber">The page to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <remarks>The entities fetched in this Collection will have a relation to EmpresaEntity
		''' and a relation to UsuarioCamposEmpresaMasterEntity
		''' SQL code will be generated to perform the fetch. The SQL code will fetch the set on 'UsuarioCamposEmpresaMasterEmpresa' with 
		''' TableType.Fresh</remarks>
		Public Overridable Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal usuarioCamposEmpresaMasterInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Tracks whether either related instance was supplied. The result decides between a
			' relation-based DAO fetch and a plain filtered fetch.
			Dim usedEntitiesInHierarchy As Boolean = False
			usedEntitiesInHierarchy = usedEntitiesInHierarchy OrElse (empresaInstance IsNot Nothing)
			usedEntitiesInHierarchy = usedEntitiesInHierarchy OrElse (usuarioCamposEmpresaMasterInstance IsNot Nothing)
			' With both instances Nothing there is no relation to follow. The call becomes an
			' ordinary GetMulti on Filter alone, with no relations and the same limit, sort and
			' paging.
			If Not usedEntitiesInHierarchy Then
				' This path returns before the explicit Clear below. Whether the contents are
				' cleared then rests on the base GetMulti.
				Return Me.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If
			' Unless SuppressClearInGetMulti is set, existing contents are dropped, so the
			' collection holds only the rows linked to the given Empresa and/or
			' UsuarioCamposEmpresaMaster instance.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As UsuarioCamposEmpresaMasterEmpresaDAO = DAOFactory.CreateUsuarioCamposEmpresaMasterEmpresaDAO()
			' The DAO argument order differs from this method's parameters: transaction and target
			' collection first, then Filter and the two instances after the entity factory. A
			' single supplied instance restricts the fetch on that side only.
			Return dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, empresaInstance, usuarioCamposEmpresaMasterInstance, pageNumber, pageSize)
		End Function

		''' <summary> Deletes a set of 'PersistenceInfo.EntityType of the type 'UsuarioCamposEmpresaMasterEmpresaEntity' in the database using a relation.</summary>
		''' <param name="empresaInstance">Instance of type 'Empresa' 
		''' which is required for the deletion of the related entities.</param>
		''' <param name="usuarioCamposEmpresaMasterInstance">Instance of type 'UsuarioCamposEmpresaMaster' 
		''' which is required for the deletion of the related entities.</param>
		''' <returns>Amount of affected rows. If negative, an error occured.</returns>
		''' <remarks>Constraint violations will be thrown as exceptions.</remarks>
		Public Function DeleteMultiManyToOne(ByVal empresaInstance As IEntity, ByVal usuarioCamposEmpresaMasterInstance As IEntity) As Integer
			' Deletes the matching rows straight in the database under the collection's current
			' transaction. Entities already held in this collection are not removed or marked. The
			' returned count is the number of affected rows.
			Dim dao As UsuarioCamposEmpresaMasterEmpresaDAO = DAOFactory.CreateUsuarioCamposEmpresaMasterEmpresaDAO()
			Return dao.DeleteMulti(MyBase.Transaction, empresaInstance, usuarioCamposEmpresaMasterInstance)
		End Function

		''' <summary>Updates a set of Entities of the type 'UsuarioCamposEmpresaMasterEmpresaEntity' in the database using a relation.</summary>
		''' <param name="entityWithNewValues">Entity which holds the new values for the entities to update.</param>
		''' <param name="empresaInstance">Instance of type 'Empresa' which is required for the update of the related entities.</param>
		''' <param name="usuarioCamposEmpresaMasterInstance">Instance of type 'UsuarioCamposEmpresaMaster' which is required for the update of the related entities.</param>
		''' <returns>Amount of affected rows. If negative, an error occured.</returns>
		''' <remarks>Constraint violations will be thrown as exceptions.</remarks>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As UsuarioCamposEmpresaMasterEmpresaEntity, ByVal empresaInstance As IEntity, ByVal usuarioCamposEmpresaMasterInstance As IEntity) As Integer
			' Updates all matching rows in the database with the values held by
			' entityWithNewValues, under the collection's current transaction. Entities already
			' held in this collection are not refreshed and keep their old values.
			Dim dao As UsuarioCamposEmpresaMasterEmpresaDAO = DAOFactory.CreateUsuarioCamposEmpresaMasterEmpresaDAO()
			Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, empresaInstance, usuarioCamposEmpresaMasterInstance)
		End Function

		''' <summary>Fetches all entities of type UsuarioCamposEmpresaMasterEmpresaEntity directly into a DataTable. It will act as a filtered query against the database, the resultset is filtered through <paramref name="selectFilter"/>.</summary>
		''' <param name="selectFilter">Predicate to use as filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return. If 0 or negative, the amount of rows is limited to 25 by default.</param>
		''' <param name="sortClauses">Sort clauses, if any. Can be Nothing.</param>
		''' <returns>Filled DataTable</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' Passes Nothing for relations and 0 for both page arguments.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' -----------------------------------------------------------------------------
		''' <summary>Fetches all entities of type UsuarioCamposEmpresaMasterEmpresaEntity directly into a DataTable. It will act as a filtered query against the database, the resultset is filtered through <paramref name="selectFilter"/>.</summary>
		''' <param name="selectFilter">Predicate to use as filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return. If 0 or negative, the amount of rows is limited to 25 by default.</param>
		''' <param name="sortClauses">Sort clauses, if any. Can be Nothing.</param>
		''' <param name="relations">Relations to walk</param>
		''' <returns>Filled DataTable</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' Relations are walked as given; page arguments stay 0.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function


		''' -----------------------------------------------------------------------------
		''' <summary>Fetches all entities of type UsuarioCamposEmpresaMasterEmpresaEntity directly into a DataTable. It will act as a filtered query against the database, the resultset is filtered through <paramref name="selectFilter"/>.</summary>
		''' <param name="selectFilter">Predicate to use as filter for the query</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return. If 0 or negative, the amount of rows is limited to 25 by default.</param>
		''' <param name="sortClauses">Sort clauses, if any. Can be Nothing.</param>
		''' <param name="relations">Relations to walk</param>
		''' <param name="pageNumber">The page to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>Filled DataTable</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' Shared, so no transaction, entity factory, clear setting or default sort of any
			' collection applies. Nothing is added to any collection.
			Dim dao As UsuarioCamposEmpresaMasterEmpresaDAO = DAOFactory.CreateUsuarioCamposEmpresaMasterEmpresaDAO()
			' The DAO expects limit and sort before selectFilter, the reverse of this method's
			' parameter order.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

#End Region

#Region "Custom Methods"
		''' <summary>Retrieves in the calling UsuarioCamposEmpresaMasterEmpresaCollection object an aggregate value, calculated by the aggregate function passed in
		''' , of a property mapped on the fieldIndex passed in. It will apply the aggregateFunction on the values of the property targetted by the fieldIndex
		''' .</summary>
		''' <param name="fieldIndex">Fieldindex of the field of which the data has to be retrieved</param>
		''' <param name="aggregateToApply">Aggregate function to apply on the values.</param>
		''' <returns>the calculated aggregate value</returns>
		Public Function GetScalar(  ByVal fieldIndex As UsuarioCamposEmpresaMasterEmpresaFieldIndex,  ByVal aggregateToApply As AggregateFunction) As Object
			' Only the aggregate is set; expression, filter, relations and group-by are Nothing,
			' so all link rows are aggregated.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing )
		End Function

		''' <summary>Retrieves in the calling UsuarioCamposEmpresaMasterEmpresaCollection object an aggregate value, calculated by the aggregate function passed in
		''' , of a property mapped on the fieldIndex passed in. It will apply the aggregateFunction on the values of the property targetted by the fieldIndex
		''' . It uses the expression passed in to perform the aggregate calculation with.</summary>
		''' <param name="fieldIndex">Fieldindex of the field of which the data has to be retrieved</param>
		''' <param name="expressionToExecute">The expression to execute on the server.</param>
		''' <returns>the calculated aggregate value</returns>
		Public Function GetScalar(  ByVal fieldIndex As UsuarioCamposEmpresaMasterEmpresaFieldIndex,  ByVal expressionToExecute As IExpression,  ByVal aggregateToApply As AggregateFunction) As Object
			' Adds an expression; filter, relations and group-by stay Nothing.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing )
		End Function

		''' <summary>Retrieves in the calling UsuarioCamposEmpresaMasterEmpresaCollection object an aggregate value, calculated by the aggregate function passed in
		''' , of a property mapped on the fieldIndex passed in. It will apply the aggregateFunction on the values of the property targetted by the fieldIndex
		''' .</summary>
		''' <param name="fieldIndex">Fieldindex of the field of which the data has to be retrieved</param>
		''' <param name="expressionToExecute">The expression to execute on the server.</param>
		''' <param name="aggregateToApply">Aggregate function to apply on the values.</param>
		''' <param name="Filter">Predicate expression which will be used as a filter for the aggregate query</param>
		''' <returns>the calculated aggregate value</returns>
		''' <remarks>Filter predicateExpression can contain FieldCompareValuePredicate elements targetting fields which aren't directly supported by the source 'Table' object,
		''' because of the inheritance scheme stated in that source object. All other predicates have to be directly supported. If not, an exception is thrown.</remarks>
		Public Function GetScalar(  ByVal fieldIndex As UsuarioCamposEmpresaMasterEmpresaFieldIndex,  ByVal expressionToExecute As IExpression,  ByVal aggregateToApply As AggregateFunction,  ByVal Filter As IPredicate) As Object
			' Filter only; relations and group-by stay Nothing.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing )
		End Function

		''' <summary>Retrieves in the calling UsuarioCamposEmpresaMasterEmpresaCollection object an aggregate value, calculated by the aggregate function passed in
		''' , of a property mapped on the fieldIndex passed in. It will apply the aggregateFunction on the values of the property targetted by the fieldIndex
		''' .</summary>
		''' <param name="fieldIndex">Fieldindex of the field of which the data has to be retrieved</param>
		''' <param name="expressionToExecute">The expression to execute on the server.</param>
		''' <param name="aggregateToApply">Aggregate function to apply on the values.</param>
		''' <param name="Filter">Predicate expression which will be used as a filter for the aggregate query</param>
		''' <param name="groupByClause">Group specifications</param>
		''' <returns>the calculated aggregate value</returns>
		''' <remarks>Filter predicateExpression can contain FieldCompareValuePredicate elements targetting fields which aren't directly supported by the source 'Table' object,
		''' because of the inheritance scheme stated in that source object. All other predicates have to be directly supported. If not, an exception is thrown.</remarks>
		Public Function GetScalar(  ByVal fieldIndex As UsuarioCamposEmpresaMasterEmpresaFieldIndex,  ByVal expressionToExecute As IExpression,  ByVal aggregateToApply As AggregateFunction,  ByVal Filter As IPredicate,  ByVal groupByClause As IGroupByCollection) As Object
			' Nothing goes in the fifth slot, relations, and groupByClause moves to the sixth.
			' Swapping them would misplace the group-by collection.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Retrieves in the calling UsuarioCamposEmpresaMasterEmpresaCollection object an aggregate value, calculated by the aggregate function passed in
		''' , of a property mapped on the fieldIndex passed in. It will apply the aggregateFunction on the values of the property targetted by the fieldIndex
		''' .</summary>
		''' <param name="fieldIndex">Fieldindex of the field of which the data has to be retrieved</param>
		''' <param name="expressionToExecute">The expression to execute on the server.</param>
		''' <param name="aggregateToApply">Aggregate function to apply on the values.</param>
		''' <param name="Filter">Predicate expression which will be used as a filter for the aggregate query</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <param name="groupByClause">Group specifications</param>
		''' <returns>the calculated aggregate value</returns>
		''' <remarks>Filter predicateExpression can contain FieldCompareValuePredicate elements targetting fields which aren't directly supported by the source 'Table' object,
		''' because of the inheritance scheme stated in that source object. All other predicates have to be directly supported. If not, an exception is thrown.</remarks>
		Public Overridable Function GetScalar(  ByVal fieldIndex As UsuarioCamposEmpresaMasterEmpresaFieldIndex,  ByVal expressionToExecute As IExpression,  ByVal aggregateToApply As AggregateFunction,  ByVal Filter As IPredicate,  ByVal relations As IRelationCollection,  ByVal groupByClause As IGroupByCollection) As Object
			' A one-entry field set, so the query returns a single value for that column.
			Dim fields As New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' Keeps any expression the field already has when expressionToExecute is Nothing; a
			' non-Nothing argument always replaces it.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' AggregateFunction.None keeps a preset aggregate; any other value overrides it. For
			' example, a preset Max with None passed stays Max, while Sum becomes Sum.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As UsuarioCamposEmpresaMasterEmpresaDAO = DAOFactory.CreateUsuarioCamposEmpresaMasterEmpresaDAO()
			' Runs under the collection's current transaction. The caller casts the returned
			' Object and must allow for a database null.
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function


#End Region

#Region "Custom DAO event handlers"
		''' <summary>
		''' CreateDAOInstance() override which creates DAO instances for the GetMulti###Using###() methods
		''' in this class. Is internally called, when the method is called
		''' </summary>
		''' <returns>DAO instance</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class calls this for its own GetMulti and related operations; it must
			' return the DAO for the link entity.
			Return DAOFactory.CreateUsuarioCamposEmpresaMasterEmpresaDAO()
		End Function

		''' <summary>
		''' CreateTransaction() override which creates a new Transaction object. Is internally called, when the method is called.
		''' </summary>
		''' <returns>Transaction object instance</returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' Transactions the base class opens on its own use this project's Transaction type
			' with the given isolation level and name.
			Return New Transaction(levelOfIsolation, name)
		End Function
		
#End Region

	End Class
End Namespace
