Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.EntityClasses

Namespace DaoClasses
	''' <summary>DAO class for table 'ConfigUsuario'. </summary>
    Public Class ConfigUsuarioDAO
        Inherits DaoBase

        #Region "Class Member Declarations"
        #End Region

		''' <summary>CTor</summary>
		Public Sub New ()
			' Fixes the SQL Server query engine, no inheritance hierarchy and the entity name; the
			' Friend overload lets code in this assembly supply other values.
			MyBase.New( InheritanceInfoProviderSingleton.GetInstance(), new SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "ConfigUsuarioEntity", New ConfigUsuarioEntityFactory())
        End Sub
		
		''' <summary>CTor</summary>
		Friend Sub New (byval inheritanceInfoProviderToUse As IInheritanceInfoProvider, byval dqeToUse As DynamicQueryEngineBase, byval typeOfInheritance As InheritanceHierarchyType, byval entityName As String, byval entityFactory As IEntityFactory) 
			MyBase.New( inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub


		''' <summary>Retrieves in the calling ConfigUsuarioCollection object all ConfigUsuarioEntity objects which have the UsuarioEntity related to them:
		''' usuario.Idusuario = instance.Idusuario</summary>
		''' <param name="containingTransaction">Transaction object which also will contain the fetch operation, pass Nothing if not applicable</param>
		''' <param name="collectionToFill">ConfigUsuarioCollection object to fill with the entities fetched</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query. If 0, all objects matching the filter will be retrieved</param>
		''' <param name="sortClauses">A predicate expression usable as a sort specification for the fetch operation. Passed in clauses take precedence over clauses found in the filter</param>
		''' <param name="entityFactoryToUse">The entity factory to use to produce new blank entity objects, if null the default factory ConfigUsuarioEntityFactory will be used.</param>
		''' <param name="Filter">Optional filter to further limit the objects retrieved. To be used in addition to usuarioInstance</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMulti(byval containingTransaction As ITransaction, byval collectionToFill As IEntityCollection, byval maxNumberOfItemsToReturn As Int64, byval sortClauses As ISortExpression, byval entityFactoryToUse As IEntityFactory, byval Filter As IPredicateExpression, byval usuarioInstance As IEntity, byVal pageNumber As Integer, byVal pageSize As Integer) As Boolean
			' Stored on the instance because the fetch call below takes no factory argument.
			Me.EntityFactoryToUse = entityFactoryToUse
			' The user predicate is built on a field taken from this field set of
			' ConfigUsuarioEntity.
			Dim fieldsInResultSet As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConfigUsuarioEntity)
			Dim filterToUse As IPredicateExpression = Me.CreateFilterUsingForeignKeys(usuarioInstance, fieldsInResultSet)
			' The caller's filter is joined with AND after the user condition, so it can only
			' narrow the result; with both absent the expression stays empty.
			if Filter isnot Nothing then
				filterToUse.AddWithAnd(Filter)
			End If
			' Paging values and maxNumberOfItemsToReturn reach the base unchanged; this method
			' does not check them.
			return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, filterToUse, Nothing, Nothing, Nothing, pageNumber, pageSize)
		End Function


		''' <summary>Retrieves in a DataTable the set of resultset fields which are mapped onto fields of the ConfigUsuarioEntity type. The set is specified through the filters which are embedded into the predicate expressions coming from the datasource, sorted by the sort expressions. Only the most restrictive set of predicates of every predicate expression is used, which are embedded in the relation objects in the relations collection, which are in turn embedded in the predicate expressions. 
		'''These embedded predicates are used to filter the elements from the persistent storage: they therefore form a logical whole, and therefore are considered to be part of a group.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to load with this retrieval query. If 0, all objects matching the filter will be retrieved</param>
		''' <param name="sortClauses">A predicate expression usable as a sort specification for the fetch operation.</param>
		''' <param name="selectFilter">The predicate to select the values to retrieve</param>
		''' <param name="relations">specifies the path to walk through the fields in the filter to get a most restrictive filter for the objects to retrieve.</param>
		''' <returns>a datatable holding the rows specified by the filter and limitations
		''' <remarks>Mainly useful for retrieving aggregate values or a set of specifically selected fields (so not necessarily an entire entity)</remarks></returns>
		Public Overridable Function GetMultiAsDataTable(byval maxNumberOfItemsToReturn as Int64, byval sortClauses As ISortExpression, byval selectFilter As IPredicate, byval relations As IRelationCollection, byval pageNumber As Integer, byval pageSize As Integer) as DataTable
			' No user condition is added here; selectFilter and relations alone decide which rows
			' come back.
			return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function

		''' <summary>Removes the set of objects related to the specified UsuarioEntity from the persistent storage.</summary>
		''' <param name="containingTransaction">Transaction object which also will contain the fetch operation, pass Nothing if not applicable</param>
		''' <returns>Amount of deleted objects</returns>
		Public Overloads Function DeleteMulti(byval containingTransaction As ITransaction, byval usuarioInstance As IEntity) As Integer
			Dim filterToUse As IPredicateExpression
			Dim fieldsInResultSet As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConfigUsuarioEntity)
			filterToUse = Me.CreateFilterUsingForeignKeys(usuarioInstance, fieldsInResultSet)
			' The filter holds only the user condition, so passing Nothing for usuarioInstance
			' hands the base an empty filter rather than one limited to a single user.
			return MyBase.DeleteMulti(containingTransaction, filterToUse)
		End Function


		''' <summary>Updates objects related to the specified UsuarioEntity in the persistent storage.</summary>
		''' <param name="entityWithNewValues">Entity with values to update in entities matching the filter, which are related to usuarioInstance</param>
		''' <param name="containingTransaction">Transaction object which also will contain the fetch operation, pass Nothing if not applicable</param>
		''' <returns>Amount of updated objects related to the specified entity in the parameters</returns>
		Public Overloads Function UpdateMulti(byval entityWithNewValues As IEntity, byval containingTransaction As ITransaction, byval usuarioInstance As IEntity) As Integer
			Dim fieldsInResultSet As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ConfigUsuarioEntity)
			Dim filterToUse As IPredicateExpression = Me.CreateFilterUsingForeignKeys(usuarioInstance, fieldsInResultSet)
			' Same rule as DeleteMulti: with usuarioInstance Nothing the filter carries no user
			' condition, and there is no parameter for a further filter to narrow the update.
			return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filterToUse)
		End Function

		''' <summary>Determines which connection to use based on whether a transaction object is passed.
		''' If the transactionToUse is Nothing, creates a new connection to the persistent storage. It will not open the new connection.
		''' </summary>
		''' <param name="transactionToUse">Transaction object which also will contain the fetch operation, pass Nothing if not applicable</param>
		''' <returns>A connection object which can be used to adapter.Connection</returns>
		Protected Overrides Function DetermineConnectionToUse(byval transactionToUse as ITransaction) As IDbConnection
			' Connection choice is left to DbUtils, which takes the transaction so the work can
			' run inside it when one is given.
			return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates a new DbDataAdapter object and returns it.</summary>
		''' <returns>ready to use DbDataAdapter</returns>
		Protected Overrides Function CreateDataAdapter() As DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function

		''' <summary>Creates a filter (a predicate expression) usable for the retrieval of entities of type
		''' ConfigUsuarioEntity which have a relation with the passed in UsuarioEntity instance.</summary>
		''' <param name="usuarioInstance">instance of UsuarioEntity to use when filtering the resultset</param>
		''' <returns>IPredicateExpression instance which can be used in a filter regarding the related usuarioInstance</returns>
		Private Function CreateFilterUsingForeignKeys(byval usuarioInstance As IEntity, fieldsToReturn As IEntityFields) As IPredicateExpression
			' A new expression is built on every call, so predicates added to it by a caller never
			' carry over into a later call.
			Dim toReturn As IPredicateExpression = New PredicateExpression()
			' Without a user instance the expression is returned empty, so the callers in this
			' class apply no user condition and act on every row their other arguments allow.
			if usuarioInstance IsNot Nothing then
				' The cast throws InvalidCastException if the instance is not a UsuarioEntity;
				' only its Idusuario is read, and it is compared for equality with
				' ConfigUsuario.Idusuario.
				toReturn.Add(new FieldCompareValuePredicate(fieldsToReturn(ConfigUsuarioFieldIndex.Idusuario), ComparisonOperator.Equal, CType(usuarioInstance, UsuarioEntity).Idusuario))
			End If
			return toReturn
		End Function


    End Class

End Namespace
