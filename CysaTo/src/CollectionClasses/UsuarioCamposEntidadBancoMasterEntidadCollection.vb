Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses.HelperClasses

Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses

Namespace CollectionClasses

	''' <summary>Entity collection for the <see cref="UsuarioCamposEntidadBancoMasterEntidadEntity"/> Entity Type.</summary>
	<Serializable()> _
	Public Class UsuarioCamposEntidadBancoMasterEntidadCollection
		Inherits EntityCollectionBase(Of UsuarioCamposEntidadBancoMasterEntidadEntity)


		''' <summary>CTor</summary>
		Public Sub New()
			' Fetches pass EntityFactoryToUse to the DAO, so this factory makes the collection
			' hold UsuarioCamposEntidadBancoMasterEntidadEntity instances.
			MyBase.New(New UsuarioCamposEntidadBancoMasterEntidadEntityFactory())
		End Sub

		''' <summary>CTor</summary>
		''' <param name="initialContents">The contents to initially insert into this collection.</param>
		Public Sub New(ByVal initialContents As IList(Of UsuarioCamposEntidadBancoMasterEntidadEntity))
			MyBase.New(New UsuarioCamposEntidadBancoMasterEntidadEntityFactory())

			' AddRange runs after the base constructor has set the factory.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>CTor. Needs an entity factory to base the collection on.</summary>
		''' <param name="entityFactoryToUse">the entity factory to use for this collection</param>
		Public Sub New(entityFactoryToUse As IEntityFactory)
			' A supplied factory creates every entity that a fetch into this collection produces.
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>CTor, deserialization</summary>
		''' <param name="info">The info object to deserialize from.</param>
		''' <param name="context">The context to deserialize from.</param>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			' The runtime calls this when it reads a serialized collection back; keep the
			' signature.
			MyBase.New(info, context)
		End Sub


#Region "Special UsuarioCamposEntidadBancoMasterEntidad functions"


		''' <summary>
		''' Does a 'GetMulti' for multiple objects based on its relation(s) with the passed in related entity - specifically 'RelEntidadUsuarioCamposBancoEntidad' 'RelUsuarioCamposEntidadBancoMasterUsuarioCamposBancoEntidad'.
		''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.
		''' </summary>
		''' <param name="entidadInstance">Instance of an 'entidadEntity' to use in the relation with this collection's contained objects, to retrieve'</param>
		''' <param name="usuarioCamposEntidadBancoMasterInstance">Instance of an 'usuarioCamposEntidadBancoMasterEntity' to use in the relation with this collection's contained objects, to retrieve'</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadBancoMasterInstance As IEntity) As Boolean
			' Both related entities may be given. The collection's MaxNumberOfItemsToReturn and
			' SortClauses apply, with no extra filter and paging off.
			Return GetMultiManyToOne(entidadInstance, usuarioCamposEntidadBancoMasterInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Nothing, 0, 0)
		End Function


		''' <summary>
		''' Does a 'GetMulti' for multiple objects based on its relation(s) with the passed in related entity - specifically 'RelEntidadUsuarioCamposBancoEntidad' 'RelUsuarioCamposEntidadBancoMasterUsuarioCamposBancoEntidad'.
		''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.
		''' </summary>
		''' <param name="entidadInstance">Instance of an 'entidadEntity' to use in the relation with this collection's contained objects, to retrieve'</param>
		''' <param name="usuarioCamposEntidadBancoMasterInstance">Instance of an 'usuarioCamposEntidadBancoMasterEntity' to use in the relation with this collection's contained objects, to retrieve'</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadBancoMasterInstance As IEntity, Filter As IPredicateExpression) As Boolean
			' Same defaults, with the caller's Filter added.
			Return GetMultiManyToOne(entidadInstance, usuarioCamposEntidadBancoMasterInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Filter, 0, 0)
		End Function

		''' <summary>
		''' Does a 'GetMulti' for multiple objects based on its relation(s) with the passed in related entity - specifically 'RelEntidadUsuarioCamposBancoEntidad' 'RelUsuarioCamposEntidadBancoMasterUsuarioCamposBancoEntidad'.
		''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.
		''' </summary>
		''' <param name="entidadInstance">Instance of an 'entidadEntity' to use in the relation with this collection's contained objects, to retrieve'</param>
		''' <param name="usuarioCamposEntidadBancoMasterInstance">Instance of an 'usuarioCamposEntidadBancoMasterEntity' to use in the relation with this collection's contained objects, to retrieve'</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return</param>
		''' <param name="sortClauses">Optional sort clauses.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadBancoMasterInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, Filter As IPredicateExpression) As Boolean
			Return GetMultiManyToOne(entidadInstance, usuarioCamposEntidadBancoMasterInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary>
		''' Does a 'GetMulti' for multiple objects based on its relation(s) with the passed in related entity - specifically 'RelEntidadUsuarioCamposBancoEntidad' 'RelUsuarioCamposEntidadBancoMasterUsuarioCamposBancoEntidad'.
		''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.
		''' </summary>
		''' <param name="entidadInstance">Instance of an 'entidadEntity' to use in the relation with this collection's contained objects, to retrieve'</param>
		''' <param name="usuarioCamposEntidadBancoMasterInstance">Instance of an 'usuarioCamposEntidadBancoMasterEntity' to use in the relation with this collection's contained objects, to retrieve'</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <param name="sortClauses">Optional sort clauses.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Overridable Function GetMultiManyToOne(ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadBancoMasterInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim dao As UsuarioCamposEntidadBancoMasterEntidadDAO
			Dim toReturn As Boolean = False
			' toReturn turns True when at least one related entity is given. Either one may be
			' Nothing while the other is set.
			toReturn = toReturn Or Not (entidadInstance Is Nothing)
			toReturn = toReturn Or Not (usuarioCamposEntidadBancoMasterInstance Is Nothing)
			If toReturn = False Then
				' Only when both are Nothing is the relation dropped. Then every row matching
				' Filter is fetched, not an empty set.
				Return Me.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			Else
				' The results replace the earlier contents unless SuppressClearInGetMulti is set,
				' in which case the existing items stay.
				If Not Me.SuppressClearInGetMulti Then
					Me.Clear()
				End If
				dao = DAOFactory.CreateUsuarioCamposEntidadBancoMasterEntidadDAO()
				' Both instances go to the DAO exactly as given, including one that is Nothing, on
				' the collection's Transaction.
				Return dao.GetMulti(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, Filter, entidadInstance, usuarioCamposEntidadBancoMasterInstance, pageNumber, pageSize)
			End If
		End Function

		''' <summary>
		''' Deletes all entities directly related to the passed in related entity - specifically 'entidadEntity', using relation 'RelEntidadUsuarioCamposBancoEntidad' 'usuarioCamposEntidadBancoMasterEntity', using relation 'RelUsuarioCamposEntidadBancoMasterUsuarioCamposBancoEntidad'.
		''' </summary>
		''' <returns>Amount of deleted rows, 0 if no rows are deleted.</returns>
		Public Function DeleteMultiManyToOne(ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadBancoMasterInstance As IEntity) As Integer
			Dim dao As UsuarioCamposEntidadBancoMasterEntidadDAO = DAOFactory.CreateUsuarioCamposEntidadBancoMasterEntidadDAO()
			' Deletes in the database only; the items in this collection are left as they are.
			' Both related instances are passed through unchanged.
			Return dao.DeleteMulti(Me.Transaction, entidadInstance, usuarioCamposEntidadBancoMasterInstance)
		End Function

		''' <summary>
		''' Updates in the persistent storage all entities which are directly related to related entity - specifically 'entidadEntity', using relation 'RelEntidadUsuarioCamposBancoEntidad' 'usuarioCamposEntidadBancoMasterEntity', using relation 'RelUsuarioCamposEntidadBancoMasterUsuarioCamposBancoEntidad'.
		''' The fields in the entities which should be updated should be set to their new value already.
		''' </summary>
		''' <returns>Amount of updated rows.</returns>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As UsuarioCamposEntidadBancoMasterEntidadEntity, ByVal entidadInstance As IEntity, ByVal usuarioCamposEntidadBancoMasterInstance As IEntity) As Integer
			Dim dao As UsuarioCamposEntidadBancoMasterEntidadDAO = DAOFactory.CreateUsuarioCamposEntidadBancoMasterEntidadDAO()
			' entityWithNewValues only supplies the new field values. The rows affected are chosen
			' by the two related instances, not by this collection's items.
			Return dao.UpdateMulti(entityWithNewValues, Me.Transaction, entidadInstance, usuarioCamposEntidadBancoMasterInstance)
		End Function
#Region "Custom UsuarioCamposEntidadBancoMasterEntidad functions"

#End Region


#End Region

#Region "Class Property Declarations"
	''' <summary>
	''' Shared, so it cannot use any collection's Transaction; the query runs outside it.
	''' </summary>
	Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
		Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
	End Function
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Dim dao As UsuarioCamposEntidadBancoMasterEntidadDAO = DAOFactory.CreateUsuarioCamposEntidadBancoMasterEntidadDAO()
			' The DAO takes the cap and the sort before the filter, which differs from this
			' method's order.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		Public Overloads Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterEntidadFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' With no expression, filter, relations or group by, the aggregate covers the whole
			' table.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		Public Overloads Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterEntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		Public Overloads Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterEntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		Public Overloads Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterEntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' The Nothing in fifth position is relations; groupByClause goes last.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		Public Overridable Overloads Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterEntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			Dim fields As EntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' A preset expression on the field is kept when Nothing is passed, and replaced by any
			' expression that is passed.
			If fields(0).ExpressionToApply Is Nothing OrElse (Not expressionToExecute Is Nothing) Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' A preset aggregate survives None. For example, a field preset to Max stays Max,
			' while a caller passing Count gets Count.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As UsuarioCamposEntidadBancoMasterEntidadDAO = DAOFactory.CreateUsuarioCamposEntidadBancoMasterEntidadDAO()
			' Runs on the collection's Transaction, unlike the Shared data table fetch.
			Return dao.GetScalar(fields, Me.Transaction, Filter, relations, groupByClause)
		End Function

#End Region

#Region "Custom Property Declarations and Methods"

		''' <summary>CreateDAOInstance override. Creates the DAO instance to use for a UsuarioCamposEntidadBancoMasterEntidadEntity collection.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' A new DAO is returned on every call.
			Return DAOFactory.CreateUsuarioCamposEntidadBancoMasterEntidadDAO()
		End Function

		''' <summary>CreateTransaction override. Creates the transaction instance to use for this collection.</summary>
        Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
            Return New HelperClasses.Transaction(levelOfIsolation, name)
        End Function

#End Region

	End Class
End Namespace
