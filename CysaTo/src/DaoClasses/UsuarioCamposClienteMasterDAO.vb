' Reads, deletes and updates UsuarioCamposClienteMaster rows in two ways: filtered directly by
' their owning empresa, or reached from a given cliente through the
' UsuarioCamposClienteMasterCliente link entity. The direct methods build an Idempresa equality
' filter through CreateFilterUsingForeignKeys and pass it to the matching DaoBase action. The two
' cliente-based overloads build the same two-step join and call the base GetMulti, one with paging
' and one with a prefetch path. Connections and data adapters come from DbUtils.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.FactoryClasses

Namespace DaoClasses
	''' <summary>Data-access class for entity collection UsuarioCamposClienteMaster </summary>
	Public Class UsuarioCamposClienteMasterDAO
	Inherits DaoBase
	
		#Region "Class Member Declarations"
		
		#End Region

        #Region "Constructor"
		''' <summary>CTor.</summary>
		Public Sub New()
			' Binds this DAO to the UsuarioCamposClienteMasterEntity name and factory with no
			' inheritance hierarchy.
			Mybase.New(InheritanceInfoProviderSingleton.GetInstance(), new DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioCamposClienteMasterEntity", new UsuarioCamposClienteMasterEntityFactory())
		End Sub
		
		''' <summary> CTor, using a custom Inheritance Info Provider and Entity factory
		''' <param name="inheritanceInfoProviderToUse">The inheritance info provider to use.</param>
		''' <param name="dqeToUse">The dqe to use.</param>
		''' <param name="typeOfInheritance">The type of inheritance for this DAO.</param>
		''' <param name="entityName">Name of the entity.</param>
		''' <param name="entityFactory">The entity factory.</param>
		''' </summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider,ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory )
			Mybase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub
        #End Region

		Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The factory is kept on the DAO instance and remains in effect for later calls on the
			' same object.
			Me.EntityFactoryToUse = entityFactoryToUse
			Dim fieldsToReturn As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposClienteMasterEntity)
			Dim relationsToWalk As IRelationCollection = Nothing 
			' The empresa predicate comes first and any caller Filter is ANDed onto it. For
			' example, an empresa with Idempresa 4 gives Idempresa = 4, narrowed further by Filter
			' when one is given.
			Dim filterToUse As IPredicateExpression = CreateFilterUsingForeignKeys(empresaInstance, fieldsToReturn)
			If Filter IsNot Nothing then
				filterToUse.AddWithAnd(Filter)
			end if
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, filterToUse, relationsToWalk, Nothing, Nothing, pageNumber  , pageSize )
		End Function

		''' <summary>
		''' Applies the caller's predicate and relations as passed; no empresa filter is added here.
		''' </summary>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable 
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber  , pageSize )
		End Function

		''' <summary>
		''' Returns master records linked to the given cliente, paged by pageNumber and pageSize.
		''' clienteInstance must not be Nothing, since its Fields collection is read directly.
		''' </summary>
		Public Function GetMultiUsingClienteCollectionViaUsuarioCamposClienteMasterCliente(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim fieldsToReturn As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposClienteMasterEntity)
			Dim relationsToWalk As RelationCollection = New RelationCollection()
			' The first join runs from this entity to the link entity and gives the link side the
			' alias. The second join starts from that same alias, so both joins pass through one
			' instance of the link table before reaching Cliente, which is left without an alias.
			relationsToWalk.Add(UsuarioCamposClienteMasterEntity.Relations.UsuarioCamposClienteMasterClienteEntityUsingIdusuarioCamposClienteMaster, "UsuarioCamposClienteMasterCliente_")
			relationsToWalk.Add(UsuarioCamposClienteMasterClienteEntity.Relations.ClienteEntityUsingIdcliente, "UsuarioCamposClienteMasterCliente_", String.Empty, JoinHint.None)
			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))
			return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relationsToWalk , pageNumber , pageSize) 
		End Function

		''' <summary>
		''' Uses the same joins and filter as the paged overload, but loads related entities along
		''' prefetchPathToUse and takes no page arguments.
		''' </summary>
		Public Function GetMultiUsingClienteCollectionViaUsuarioCamposClienteMasterCliente(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Dim fieldsToReturn As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposClienteMasterEntity)
			Dim relationsToWalk As RelationCollection = New RelationCollection()
			relationsToWalk.Add(UsuarioCamposClienteMasterEntity.Relations.UsuarioCamposClienteMasterClienteEntityUsingIdusuarioCamposClienteMaster, "UsuarioCamposClienteMasterCliente_")
			relationsToWalk.Add(UsuarioCamposClienteMasterClienteEntity.Relations.ClienteEntityUsingIdcliente, "UsuarioCamposClienteMasterCliente_", String.Empty, JoinHint.None)
			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))
			return MyBase.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relationsToWalk, prefetchPathToUse) 
		End Function

		Public Overloads Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposClienteMasterEntity)
			' Deletion is scoped to one empresa; when empresaInstance is Nothing, the predicate
			' expression given to the base DeleteMulti is empty.
			Dim filterForDeleteOn As IPredicateExpression =  CreateFilterUsingForeignKeys(empresaInstance, fieldsToReturn)
			Return MyBase.DeleteMulti(containingTransaction, filterForDeleteOn)
		End Function
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal empresaInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposClienteMasterEntity)
			' Uses the same empresa filter as DeleteMulti; entityWithNewValues provides the values
			' written to each matching row.
			Dim filterForUpdateOn As IPredicateExpression =  CreateFilterUsingForeignKeys(empresaInstance, fieldsToReturn)
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filterForUpdateOn)
		End Function

		#Region "Custom DAO code (not generated)"
		
        ''' <summary>
        ''' Returns an expression holding one Idempresa predicate when empresaInstance is given, and
        ''' an empty expression when it is Nothing. For example, an empresa whose Idempresa is 4
        ''' gives Idempresa = 4.
        ''' </summary>
        Private Function CreateFilterUsingForeignKeys(ByVal empresaInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
           	Dim filterUsingForeignKeys As IPredicateExpression = New PredicateExpression()
            if empresaInstance IsNot Nothing then
                ' DirectCast requires an EmpresaEntity; passing any other entity type throws
                ' InvalidCastException.
                filterUsingForeignKeys.Add(New FieldCompareValuePredicate(fieldsToReturn(UsuarioCamposClienteMasterFieldIndex.Idempresa), ComparisonOperator.Equal, DirectCast(empresaInstance, EmpresaEntity).Idempresa))
            End If
			Return filterUsingForeignKeys
        End Function
        
		#End Region


		#Region "Connection and Transaction Creation Methods"
		''' <summary>Determines the connection to use within an Action based on the optional transaction passed.</summary>
		''' <param name="transactionToUse">Optional transaction to use.</param>
		''' <returns>Either the connection inside the transactionToUse or a new connection.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As System.Data.IDbConnection
			' Connection choice is delegated to DbUtils, as in the other DAOs here.
			Return DbUtils.DetermineConnectionToUse(transactionToUse)
		End Function

		''' <summary>Creates the DbDataAdapter object needed by the Dynamic Query Engine to execute queries.</summary>
		''' <returns>a new DbDataAdapter object</returns>
		Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
			Return DbUtils.CreateDataAdapter()
		End Function
		#End Region

	End Class
End Namespace
