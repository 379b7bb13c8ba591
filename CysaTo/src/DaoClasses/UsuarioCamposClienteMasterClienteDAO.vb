' Loads, deletes and updates rows of the UsuarioCamposClienteMasterCliente entity, which links a
' cliente to a UsuarioCamposClienteMaster record. The set-based methods each build a fresh fields
' object for the entity. They turn the optional parent instances into equality predicates on the
' link's two foreign-key fields through CreateFilterUsingForeignKeys, then pass that filter to the
' matching DaoBase action. Connection and data-adapter creation go through DbUtils, so every query
' issued here uses that helper's connection and transaction handling.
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
	''' <summary>Data-access class for entity collection UsuarioCamposClienteMasterCliente </summary>
	Public Class UsuarioCamposClienteMasterClienteDAO
	Inherits DaoBase
	
		#Region "Class Member Declarations"
		
		#End Region

        #Region "Constructor"
		''' <summary>CTor.</summary>
		Public Sub New()
			' The parameterless constructor fixes this DAO to the link entity's name and factory
			' with no inheritance hierarchy; the Friend overload lets code in the same assembly
			' supply those pieces itself.
			Mybase.New(InheritanceInfoProviderSingleton.GetInstance(), new DynamicQueryEngine(), InheritanceHierarchyType.None, "UsuarioCamposClienteMasterClienteEntity", new UsuarioCamposClienteMasterClienteEntityFactory())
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

		Public Overloads Function GetMulti(ByVal containingTransaction As ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal clienteInstance As IEntity, ByVal usuarioCamposClienteMasterInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The factory is stored on the DAO instance, so it stays in effect for later calls on
			' the same object, not just this fetch.
			Me.EntityFactoryToUse = entityFactoryToUse
			Dim fieldsToReturn As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposClienteMasterClienteEntity)
			' No relations are walked, so the query reads only this entity's own table.
			Dim relationsToWalk As IRelationCollection = Nothing 
			' Foreign-key predicates are built first and the caller's Filter is ANDed onto them,
			' so a row must satisfy both. For example, a clienteInstance with Idcliente 7 plus a
			' Filter on another field gives Idcliente = 7 AND that filter.
			Dim filterToUse As IPredicateExpression = CreateFilterUsingForeignKeys(clienteInstance, usuarioCamposClienteMasterInstance, fieldsToReturn)
			If Filter IsNot Nothing then
				filterToUse.AddWithAnd(Filter)
			end if
			Return MyBase.PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, filterToUse, relationsToWalk, Nothing, Nothing, pageNumber  , pageSize )
		End Function

		''' <summary>
		''' Unlike GetMulti, this uses the caller's predicate and relations exactly as passed and
		''' adds no foreign-key conditions.
		''' </summary>
		Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable 
			Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber  , pageSize )
		End Function

		Public Overloads Function DeleteMulti(ByVal containingTransaction As ITransaction, ByVal clienteInstance As IEntity, ByVal usuarioCamposClienteMasterInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposClienteMasterClienteEntity)
			' The delete is scoped only by the parent instances given; when both are Nothing, the
			' predicate expression handed to the base DeleteMulti holds no conditions.
			Dim filterForDeleteOn As IPredicateExpression =  CreateFilterUsingForeignKeys(clienteInstance, usuarioCamposClienteMasterInstance, fieldsToReturn)
			Return MyBase.DeleteMulti(containingTransaction, filterForDeleteOn)
		End Function
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction As ITransaction, ByVal clienteInstance As IEntity, ByVal usuarioCamposClienteMasterInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = CysaTo.FactoryClasses.EntityFieldsFactory.CreateEntityFieldsObject(EntityType.UsuarioCamposClienteMasterClienteEntity)
			' Uses the same foreign-key filter as DeleteMulti; entityWithNewValues supplies the
			' values written to each matching row.
			Dim filterForUpdateOn As IPredicateExpression =  CreateFilterUsingForeignKeys(clienteInstance, usuarioCamposClienteMasterInstance, fieldsToReturn)
			Return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, filterForUpdateOn)
		End Function

		#Region "Custom DAO code (not generated)"
		
        ''' <summary>
        ''' Adds one equality predicate for each parent that is not Nothing, reading the key from
        ''' the parent entity itself. With Idcliente 7 and master key 3, the result is Idcliente = 7
        ''' AND IdusuarioCamposClienteMaster = 3; with neither parent it returns an empty
        ''' expression.
        ''' </summary>
        Private Function CreateFilterUsingForeignKeys(ByVal clienteInstance As IEntity, ByVal usuarioCamposClienteMasterInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
           	Dim filterUsingForeignKeys As IPredicateExpression = New PredicateExpression()
            if clienteInstance IsNot Nothing then
                ' DirectCast requires clienteInstance to actually be a ClienteEntity; any other
                ' entity type throws InvalidCastException here.
                filterUsingForeignKeys.Add(New FieldCompareValuePredicate(fieldsToReturn(UsuarioCamposClienteMasterClienteFieldIndex.Idcliente), ComparisonOperator.Equal, DirectCast(clienteInstance, ClienteEntity).Idcliente))
            End If
            if usuarioCamposClienteMasterInstance IsNot Nothing then
                ' Likewise, this parent must be a UsuarioCamposClienteMasterEntity, or the cast
                ' throws.
                filterUsingForeignKeys.Add(New FieldCompareValuePredicate(fieldsToReturn(UsuarioCamposClienteMasterClienteFieldIndex.IdusuarioCamposClienteMaster), ComparisonOperator.Equal, DirectCast(usuarioCamposClienteMasterInstance, UsuarioCamposClienteMasterEntity).IdusuarioCamposClienteMaster))
            End If
			Return filterUsingForeignKeys
        End Function
        
		#End Region


		#Region "Connection and Transaction Creation Methods"
		''' <summary>Determines the connection to use within an Action based on the optional transaction passed.</summary>
		''' <param name="transactionToUse">Optional transaction to use.</param>
		''' <returns>Either the connection inside the transactionToUse or a new connection.</returns>
		Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As System.Data.IDbConnection
			' Delegated to DbUtils, so this DAO obtains connections the same way as the other DAOs
			' here.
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
