Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Collections


Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.EntityClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace DaoClasses
	''' <summary>Generic DAO class for the Entity: EmpresaUsuario</summary>
	Public Class EmpresaUsuarioDAO
		Inherits DaoBase
	
		''' <summary> Creates a new EmpresaUsuarioDAO</summary>
		Public Sub New()
			' Default wiring targets SQL Server, with no inheritance hierarchy for this entity.
			MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "EmpresaUsuarioEntity", CType(New EmpresaUsuarioEntityFactory(), IEntityFactory))
		End Sub
		
		''' <summary>Constructor for injection of the objects to use.</summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory As IEntityFactory)
			MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

		''' <summary> Fetches the entities of type EmpresaUsuarioEntity which have related to them the entities of type EmpresaEntity and UsuarioEntity 
		''' . The entities are returned in the collection specified.</summary>
		Public overloads Function GetMulti(ByVal containingTransaction as ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression, ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This is stored on the DAO, not passed per fetch, so it stays set for later calls on
			' the same instance.
			Me.EntityFactoryToUse = entityFactoryToUse

			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaUsuarioEntity)
			' No relations are needed because every predicate here uses a field of EmpresaUsuario
			' itself.
			Dim relations As IRelationCollection = Nothing
			Dim selectFilter As IPredicateExpression = Me.CreateFilterUsingForeignKeys(empresaInstance, usuarioInstance, fieldsToReturn)
			' The caller's filter is ANDed after the foreign key predicates, so it can only narrow
			' the result, never widen it past the given company or user.
			If Filter IsNot Nothing Then
				selectFilter.AddWithAnd(Filter)
			End If
			return PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, Nothing, Nothing, pageNumber, pageSize)
		End Function


		''' <summary> Fetches the entities in the database matching the criteria specified in the parameters into a DataTable</summary>
		Public Overridable Overloads Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber as Integer, ByVal pageSize as Integer) As DataTable
			return PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary> Deletes entities of type EmpresaUsuarioEntity using a predicate expression.</summary>
		Public Overloads Function DeleteMulti(ByVal containingTransaction as ITransaction, ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaUsuarioEntity)
			Dim selectFilter As IPredicateExpression = Me.CreateFilterUsingForeignKeys(empresaInstance, usuarioInstance, fieldsToReturn)

			return MyBase.DeleteMulti(containingTransaction, selectFilter)
		End Function


		''' <summary> Updates entitycollection with field updates specified in the entityWithNewValues object of type EmpresaUsuarioEntity using a predicate expression.</summary>
		Public Overloads Function UpdateMulti(ByVal entityWithNewValues As IEntity, ByVal containingTransaction as ITransaction, ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity) As Integer
			Dim fieldsToReturn As IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EmpresaUsuarioEntity)
			Dim selectFilter As IPredicateExpression = Me.CreateFilterUsingForeignKeys(empresaInstance, usuarioInstance, fieldsToReturn)

			return MyBase.UpdateMulti(entityWithNewValues, containingTransaction, selectFilter)
		End Function
		
        Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
            Return DbUtils.DetermineConnectionToUse(transactionToUse)
        End Function
        
        Protected Overrides Function CreateDataAdapter() As System.Data.Common.DbDataAdapter
            return DbUtils.CreateDataAdapter()
        End Function

		''' <summary> Creates a new predicate expression using the fields in fieldstoreturn and the foreign keys of the entity instances</summary>
		Private Function CreateFilterUsingForeignKeys(ByVal empresaInstance As IEntity, ByVal usuarioInstance As IEntity, ByVal fieldsToReturn As IEntityFields) As IPredicateExpression
			Dim toReturn As IPredicateExpression = New PredicateExpression()
			If empresaInstance IsNot Nothing Then
				' The cast throws InvalidCastException if empresaInstance is not an EmpresaEntity.
				' Only its Idempresa is read; other fields play no part in the filter.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(EmpresaUsuarioFieldIndex.Idempresa), ComparisonOperator.Equal, CType(empresaInstance, EmpresaEntity).Idempresa))
			End If
			If usuarioInstance IsNot Nothing Then
				' When both instances are given, Add joins this predicate to the first with AND,
				' so a row must match both ids.
				toReturn.Add(New FieldCompareValuePredicate(fieldsToReturn(EmpresaUsuarioFieldIndex.Idusuario), ComparisonOperator.Equal, CType(usuarioInstance, UsuarioEntity).Idusuario))
			End If
			Return toReturn
		End Function

	End Class
End Namespace
