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

	''' <summary>Entity collection for the <see cref="UsuarioCamposEntidadBancoMasterEntity"/> Entity Type.</summary>
	<Serializable()> _
	Public Class UsuarioCamposEntidadBancoMasterCollection
		Inherits EntityCollectionBase(Of UsuarioCamposEntidadBancoMasterEntity)


		''' <summary>CTor</summary>
		Public Sub New()
			' Every fetch in this class passes EntityFactoryToUse to the DAO, so this factory
			' decides that the collection is filled with UsuarioCamposEntidadBancoMasterEntity
			' instances.
			MyBase.New(New UsuarioCamposEntidadBancoMasterEntityFactory())
		End Sub

		''' <summary>CTor</summary>
		''' <param name="initialContents">The contents to initially insert into this collection.</param>
		Public Sub New(ByVal initialContents As IList(Of UsuarioCamposEntidadBancoMasterEntity))
			MyBase.New(New UsuarioCamposEntidadBancoMasterEntityFactory())

			' AddRange runs only after the base constructor has set the factory, so the initial
			' items go into a fully built collection.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>CTor. Needs an entity factory to base the collection on.</summary>
		''' <param name="entityFactoryToUse">the entity factory to use for this collection</param>
		Public Sub New(entityFactoryToUse As IEntityFactory)
			' Lets a caller supply a different factory, which then creates every entity that a
			' fetch into this collection produces.
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>CTor, deserialization</summary>
		''' <param name="info">The info object to deserialize from.</param>
		''' <param name="context">The context to deserialize from.</param>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			' The runtime calls this when it reads a serialized collection back, so the signature
			' must stay as it is.
			MyBase.New(info, context)
		End Sub


#Region "Special UsuarioCamposEntidadBancoMaster functions"


		''' <summary>
		''' Does a 'GetMulti' for multiple objects based on its relation(s) with the passed in related entity - specifically 'RelEmpresaUsuarioCamposBanco'.
		''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.
		''' </summary>
		''' <param name="empresaInstance">Instance of an 'empresaEntity' to use in the relation with this collection's contained objects, to retrieve'</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity) As Boolean
			' Uses the collection's own MaxNumberOfItemsToReturn and SortClauses, with no extra
			' filter, and 0 for page number and page size so paging stays off.
			Return GetMultiManyToOne(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Nothing, 0, 0)
		End Function


		''' <summary>
		''' Does a 'GetMulti' for multiple objects based on its relation(s) with the passed in related entity - specifically 'RelEmpresaUsuarioCamposBanco'.
		''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.
		''' </summary>
		''' <param name="empresaInstance">Instance of an 'empresaEntity' to use in the relation with this collection's contained objects, to retrieve'</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, Filter As IPredicateExpression) As Boolean
			' Same defaults as the overload above, with the caller's Filter added.
			Return GetMultiManyToOne(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Filter, 0, 0)
		End Function

		''' <summary>
		''' Does a 'GetMulti' for multiple objects based on its relation(s) with the passed in related entity - specifically 'RelEmpresaUsuarioCamposBanco'.
		''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.
		''' </summary>
		''' <param name="empresaInstance">Instance of an 'empresaEntity' to use in the relation with this collection's contained objects, to retrieve'</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return</param>
		''' <param name="sortClauses">Optional sort clauses.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, Filter As IPredicateExpression) As Boolean
			' Page number and page size are both 0, so the whole result is returned, capped only
			' by maxNumberOfItemsToReturn.
			Return GetMultiManyToOne(empresaInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary>
		''' Does a 'GetMulti' for multiple objects based on its relation(s) with the passed in related entity - specifically 'RelEmpresaUsuarioCamposBanco'.
		''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.
		''' </summary>
		''' <param name="empresaInstance">Instance of an 'empresaEntity' to use in the relation with this collection's contained objects, to retrieve'</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <param name="sortClauses">Optional sort clauses.</param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Overridable Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim dao As UsuarioCamposEntidadBancoMasterDAO
			Dim toReturn As Boolean = False
			' toReturn is True only when an empresa instance was given; despite its name, it is
			' never returned.
			toReturn = toReturn Or Not (empresaInstance Is Nothing)
			If toReturn = False Then
				' With no empresa instance the relation is dropped and only Filter applies.
				' Passing Nothing therefore fetches every row that matches Filter, not an empty
				' set.
				Return Me.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			Else
				' Unless SuppressClearInGetMulti is set, earlier contents are removed so that the
				' fetch replaces them. With it set, the items already in the collection stay.
				If Not Me.SuppressClearInGetMulti Then
					Me.Clear()
				End If
				dao = DAOFactory.CreateUsuarioCamposEntidadBancoMasterDAO()
				' The DAO fills this collection directly on the collection's Transaction and
				' creates entities with EntityFactoryToUse. The Boolean is only its success flag.
				Return dao.GetMulti(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, Filter, empresaInstance, pageNumber, pageSize)
			End If
		End Function

		''' <summary>
		''' Deletes all entities directly related to the passed in related entity - specifically 'empresaEntity', using relation 'RelEmpresaUsuarioCamposBanco'.
		''' </summary>
		''' <returns>Amount of deleted rows, 0 if no rows are deleted.</returns>
		Public Function DeleteMultiManyToOne(ByVal empresaInstance As IEntity) As Integer
			' This deletes in the database only. Items already in this collection are neither
			' removed nor changed.
			Dim dao As UsuarioCamposEntidadBancoMasterDAO = DAOFactory.CreateUsuarioCamposEntidadBancoMasterDAO()
			Return dao.DeleteMulti(Me.Transaction, empresaInstance)
		End Function

		''' <summary>
		''' Updates in the persistent storage all entities which are directly related to related entity - specifically 'empresaEntity', using relation 'RelEmpresaUsuarioCamposBanco'.
		''' The fields in the entities which should be updated should be set to their new value already.
		''' </summary>
		''' <returns>Amount of updated rows.</returns>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As UsuarioCamposEntidadBancoMasterEntity, ByVal empresaInstance As IEntity) As Integer
			' entityWithNewValues only supplies the new field values. Which rows change is decided
			' by empresaInstance, not by the items in this collection.
			Dim dao As UsuarioCamposEntidadBancoMasterDAO = DAOFactory.CreateUsuarioCamposEntidadBancoMasterDAO()
			Return dao.UpdateMulti(entityWithNewValues, Me.Transaction, empresaInstance)
		End Function
#Region "Custom UsuarioCamposEntidadBancoMaster functions"
        ''' <summary> Retrieves in this collection all UsuarioCamposEntidadBancoMasterEntity entities which are related via a relation of type 'm:n' with the passed in EntidadEntity.
        ''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.</summary>
        ''' <param name="entidadInstance">EntidadEntity instance which should be used for retrieving UsuarioCamposEntidadBancoMasterEntity entities to put in this collection.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(ByVal entidadInstance As IEntity) As Boolean
            ' Unlike the many-to-one fetch, there is no fallback for a Nothing entity here; every
            ' overload goes straight to the m:n DAO method.
            Return GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        ''' <summary> Retrieves in this collection all UsuarioCamposEntidadBancoMasterEntity entities which are related via a relation of type 'm:n' with the passed in EntidadEntity.
        ''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.</summary>
        ''' <param name="entidadInstance">EntidadEntity instance which should be used for retrieving UsuarioCamposEntidadBancoMasterEntity entities to put in this collection.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return</param>
        ''' <param name="sortClauses">Sort clauses to sort the resultset, specified in an SortExpression object</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            Return GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary> Retrieves in this collection all UsuarioCamposEntidadBancoMasterEntity entities which are related via a relation of type 'm:n' with the passed in EntidadEntity.
        ''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.</summary>
        ''' <param name="entidadInstance">EntidadEntity instance which should be used for retrieving UsuarioCamposEntidadBancoMasterEntity entities to put in this collection.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return</param>
        ''' <param name="sortClauses">Sort clauses to sort the resultset, specified in an SortExpression object</param>
        ''' <param name="pageNumber">The page number to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Same clearing rule as the many-to-one fetch: the results replace the contents unless
            ' SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As UsuarioCamposEntidadBancoMasterDAO = DAOFactory.CreateUsuarioCamposEntidadBancoMasterDAO()
            Return dao.GetMultiUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
        End Function

        ''' <summary> Retrieves in this collection all UsuarioCamposEntidadBancoMasterEntity entities which are related via a relation of type 'm:n' with the passed in EntidadEntity using the relation between the UsuarioCamposEntidadBancoMasterEntity and the EntidadEntity.
        ''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.</summary>
        ''' <param name="entidadInstance">EntidadEntity instance which should be used for retrieving UsuarioCamposEntidadBancoMasterEntity entities to put in this collection.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' These prefetch overloads take no page number or page size, so a prefetch path cannot
            ' be combined with paging through these methods.
            Return GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary> Retrieves in this collection all UsuarioCamposEntidadBancoMasterEntity entities which are related via a relation of type 'm:n' with the passed in EntidadEntity using the relation between the UsuarioCamposEntidadBancoMasterEntity and the EntidadEntity.
        ''' If the collection needs to be queried on a different Transaction, set the Transaction property to the Transaction to use prior to calling this method.</summary>
        ''' <param name="entidadInstance">EntidadEntity instance which should be used for retrieving UsuarioCamposEntidadBancoMasterEntity entities to put in this collection.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of objects to return</param>
        ''' <param name="sortClauses">Sort clauses to sort the resultset, specified in an SortExpression object</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Same clearing rule; the prefetch path is handed to the DAO together with the fetch.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As UsuarioCamposEntidadBancoMasterDAO = DAOFactory.CreateUsuarioCamposEntidadBancoMasterDAO()
            Return dao.GetMultiUsingEntidadCollectionViaUsuarioCamposEntidadBancoMasterEntidad(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
        End Function

#End Region


#End Region

#Region "Class Property Declarations"
	''' <summary>
	''' Shared, so it cannot see any collection's Transaction. The query runs outside any
	''' transaction a collection has open.
	''' </summary>
	Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
		Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
	End Function
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Dim dao As UsuarioCamposEntidadBancoMasterDAO = DAOFactory.CreateUsuarioCamposEntidadBancoMasterDAO()
			' The DAO takes the cap and the sort before the filter, which differs from this
			' method's parameter order. Keep the mapping in step if either signature changes.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		Public Overloads Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' Nothing is passed for the expression, filter, relations and group by, so the
			' aggregate covers the whole table.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		Public Overloads Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		Public Overloads Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		Public Overloads Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' The Nothing in fifth position is relations. groupByClause goes last.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		Public Overridable Overloads Function GetScalar(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' A single field is requested, so the query selects exactly one column.
			Dim fields As EntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' The field from the factory may already carry an expression. A passed expression
			' always replaces it, while Nothing replaces it only when the field has none, so a
			' preset expression survives calls that pass Nothing.
			If fields(0).ExpressionToApply Is Nothing OrElse (Not expressionToExecute Is Nothing) Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' Same rule for the aggregate. For example, a field preset to Sum keeps Sum when the
			' caller passes None, but a caller passing Count gets Count.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As UsuarioCamposEntidadBancoMasterDAO = DAOFactory.CreateUsuarioCamposEntidadBancoMasterDAO()
			' Runs on the collection's Transaction, unlike the Shared GetMultiAsDataTable.
			Return dao.GetScalar(fields, Me.Transaction, Filter, relations, groupByClause)
		End Function

#End Region

#Region "Custom Property Declarations and Methods"

		''' <summary>CreateDAOInstance override. Creates the DAO instance to use for a UsuarioCamposEntidadBancoMasterEntity collection.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Returns a new DAO on every call; nothing here keeps or reuses it.
			Return DAOFactory.CreateUsuarioCamposEntidadBancoMasterDAO()
		End Function

		''' <summary>CreateTransaction override. Creates the transaction instance to use for this collection.</summary>
        Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
            ' Transactions started for this collection are of the HelperClasses.Transaction type,
            ' with the isolation level and name given by the caller.
            Return New HelperClasses.Transaction(levelOfIsolation, name)
        End Function

#End Region

	End Class
End Namespace
