Imports System.Data.Common
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.EntityClasses
Imports CysaTo.DaoClasses


Namespace DaoClasses
	Public Class PlanFrecuenciaTipoDAO
		Inherits DaoBase

#Region "Class Member Declarations"
#End Region

		''' <summary>CTor</summary>
		Public Sub New()
            ' Ties this DAO to the SQL Server query engine, to no inheritance hierarchy, and to
            ' the PlanFrecuenciaTipoEntity factory.
            MyBase.New(InheritanceInfoProviderSingleton.GetInstance(), New SD.LLBLGen.Pro.DQE.SqlServer.DynamicQueryEngine(), InheritanceHierarchyType.None, "PlanFrecuenciaTipoEntity", New PlanFrecuenciaTipoEntityFactory())

		End Sub

		''' <summary>CTor to enable inheriting classes to use another inheritanceinfo provider and another dynamic querying engine.</summary>
		Friend Sub New(ByVal inheritanceInfoProviderToUse As IInheritanceInfoProvider, ByVal dqeToUse As DynamicQueryEngineBase, ByVal typeOfInheritance As InheritanceHierarchyType, ByVal entityName As String, ByVal entityFactory as IEntityFactory)
            ' Lets derived classes in this assembly swap the inheritance provider, query engine,
            ' entity name or factory. The arguments go to DaoBase unchanged.
            MyBase.New(inheritanceInfoProviderToUse, dqeToUse, typeOfInheritance, entityName, entityFactory)
		End Sub

#Region "Get multi methods"
		''' <summary> Retrieves in a DataTable a resultset specified by the parameters. The resultset can be sorted. If a filter is specified and the filter filters out Entities, these will not be retrieved. If the maximum number of elements is defined, the resultset will never be larger than the specified amount.</summary>
        Public Overridable Function GetMultiAsDataTable(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal selectFilter As IPredicate, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
            ' Overridable so a derived DAO can change how the table is built. All limiting,
            ' sorting, filtering and paging is left to DaoBase.
            Return MyBase.PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
        End Function

		''' <summary>
		''' Fills collectionToFill with the frequency types of every plan whose entry type matches
		''' apunteTipoInstance. This overload limits the result with pageNumber and pageSize.
		''' </summary>
		Public Overloads Function GetMultiUsingApunteTipoCollectionViaPlan(ByVal containingTransaction as ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn as Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' Create a new relation object. 
			Dim entityFields as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanFrecuenciaTipoEntity)

            ' all collections are obtained through m:n relations, as they're all m:n or 1:m+m:1
            Dim relations As New RelationCollection()
			' Plan is aliased "Plan_" so the next relation can name it as its start. Renaming the
			' alias here needs the same change on the next line.
			relations.Add(PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo, "Plan_")
            ' The start alias "Plan_" must match the alias given to the Plan side of the previous
            ' relation, so this join hangs off that same Plan table. The empty end alias leaves
            ' ApunteTipo unaliased, which is the table the filter's field refers to.
            relations.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", string.Empty, JoinHint.None)

			' Create an extra filter: the extra field is used so multiple uses of this method in the same query can alias 
			' the tables correctly.
			Dim filter as IPredicateExpression = New PredicateExpression
			' Compares the first field of the passed instance, at its current value, for equality.
			' The instance must not be Nothing, or reading Fields throws a NullReferenceException.
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Get multi
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function


		''' <summary>
		''' Uses the same joins and filter as the paged overload, but loads related data through
		''' prefetchPathToUse and does no paging.
		''' </summary>
		Public Overloads Function GetMultiUsingApunteTipoCollectionViaPlan(ByVal containingTransaction as ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn as Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' Create a new relation object. 
			Dim entityFields as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanFrecuenciaTipoEntity)

            ' all collections are obtained through m:n relations, as they're all m:n or 1:m+m:1
            Dim relations As New RelationCollection()
			relations.Add(PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo, "Plan_")
            relations.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", string.Empty, JoinHint.None)

			' Create an extra filter: the extra field is used so multiple uses of this method in the same query can alias 
			' the tables correctly.
			Dim filter as IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(apunteTipoInstance.Fields(0), ComparisonOperator.Equal))

			' Get multi
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>
		''' Fills collectionToFill with the frequency types of every plan whose customer matches
		''' clienteInstance, one page at a time.
		''' </summary>
		Public Overloads Function GetMultiUsingClienteCollectionViaPlan(ByVal containingTransaction as ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn as Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' Create a new relation object. 
			Dim entityFields as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanFrecuenciaTipoEntity)

            ' all collections are obtained through m:n relations, as they're all m:n or 1:m+m:1
            Dim relations As New RelationCollection()
			relations.Add(PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo, "Plan_")
            ' Joins the plan to its customer through Idcliente. The alias pairing follows the same
            ' rule as the entry-type method.
            relations.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", string.Empty, JoinHint.None)

			' Create an extra filter: the extra field is used so multiple uses of this method in the same query can alias 
			' the tables correctly.
			Dim filter as IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' Get multi
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function


		''' <summary>
		''' Same customer join and filter as the paged overload, with a prefetch path instead of
		''' paging.
		''' </summary>
		Public Overloads Function GetMultiUsingClienteCollectionViaPlan(ByVal containingTransaction as ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn as Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' Create a new relation object. 
			Dim entityFields as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanFrecuenciaTipoEntity)

            ' all collections are obtained through m:n relations, as they're all m:n or 1:m+m:1
            Dim relations As New RelationCollection()
			relations.Add(PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo, "Plan_")
            relations.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", string.Empty, JoinHint.None)

			' Create an extra filter: the extra field is used so multiple uses of this method in the same query can alias 
			' the tables correctly.
			Dim filter as IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(clienteInstance.Fields(0), ComparisonOperator.Equal))

			' Get multi
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>
		''' Fills collectionToFill with the frequency types of every plan whose company matches
		''' empresaInstance, one page at a time.
		''' </summary>
		Public Overloads Function GetMultiUsingEmpresaCollectionViaPlan(ByVal containingTransaction as ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn as Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' Create a new relation object. 
			Dim entityFields as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanFrecuenciaTipoEntity)

            ' all collections are obtained through m:n relations, as they're all m:n or 1:m+m:1
            Dim relations As New RelationCollection()
			relations.Add(PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo, "Plan_")
            relations.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", string.Empty, JoinHint.None)

			' Create an extra filter: the extra field is used so multiple uses of this method in the same query can alias 
			' the tables correctly.
			Dim filter as IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' Get multi
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function


		''' <summary>
		''' Same company join and filter as the paged overload, with a prefetch path instead of
		''' paging.
		''' </summary>
		Public Overloads Function GetMultiUsingEmpresaCollectionViaPlan(ByVal containingTransaction as ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn as Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' Create a new relation object. 
			Dim entityFields as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanFrecuenciaTipoEntity)

            ' all collections are obtained through m:n relations, as they're all m:n or 1:m+m:1
            Dim relations As New RelationCollection()
			relations.Add(PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo, "Plan_")
            relations.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", string.Empty, JoinHint.None)

			' Create an extra filter: the extra field is used so multiple uses of this method in the same query can alias 
			' the tables correctly.
			Dim filter as IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(empresaInstance.Fields(0), ComparisonOperator.Equal))

			' Get multi
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>
		''' Fills collectionToFill with the frequency types of every plan whose destination entity
		''' matches entidadInstance, one page at a time.
		''' </summary>
		Public Overloads Function GetMultiUsingEntidadCollectionViaPlan(ByVal containingTransaction as ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn as Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' Create a new relation object. 
			Dim entityFields as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanFrecuenciaTipoEntity)

            ' all collections are obtained through m:n relations, as they're all m:n or 1:m+m:1
            Dim relations As New RelationCollection()
			relations.Add(PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo, "Plan_")
            ' Entidad is reached through the plan's IdentidadDestino column, so only plans whose
            ' destination is the given entity count. Other Entidad columns on Plan play no part.
            relations.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", string.Empty, JoinHint.None)

			' Create an extra filter: the extra field is used so multiple uses of this method in the same query can alias 
			' the tables correctly.
			Dim filter as IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Get multi
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function


		''' <summary>
		''' Same destination-entity join and filter as the paged overload, with a prefetch path
		''' instead of paging.
		''' </summary>
		Public Overloads Function GetMultiUsingEntidadCollectionViaPlan(ByVal containingTransaction as ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn as Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' Create a new relation object. 
			Dim entityFields as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanFrecuenciaTipoEntity)

            ' all collections are obtained through m:n relations, as they're all m:n or 1:m+m:1
            Dim relations As New RelationCollection()
			relations.Add(PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo, "Plan_")
            relations.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", string.Empty, JoinHint.None)

			' Create an extra filter: the extra field is used so multiple uses of this method in the same query can alias 
			' the tables correctly.
			Dim filter as IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(entidadInstance.Fields(0), ComparisonOperator.Equal))

			' Get multi
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function

		''' <summary>
		''' Fills collectionToFill with the frequency types of every plan whose supplier matches
		''' proveedorInstance, one page at a time.
		''' </summary>
		Public Overloads Function GetMultiUsingProveedorCollectionViaPlan(ByVal containingTransaction as ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn as Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' Create a new relation object. 
			Dim entityFields as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanFrecuenciaTipoEntity)

            ' all collections are obtained through m:n relations, as they're all m:n or 1:m+m:1
            Dim relations As New RelationCollection()
			relations.Add(PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo, "Plan_")
            relations.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", string.Empty, JoinHint.None)

			' Create an extra filter: the extra field is used so multiple uses of this method in the same query can alias 
			' the tables correctly.
			Dim filter as IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' Get multi
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, pageNumber, pageSize)
		End Function


		''' <summary>
		''' Same supplier join and filter as the paged overload, with a prefetch path instead of
		''' paging.
		''' </summary>
		Public Overloads Function GetMultiUsingProveedorCollectionViaPlan(ByVal containingTransaction as ITransaction, ByVal collectionToFill As IEntityCollection, ByVal maxNumberOfItemsToReturn as Long, ByVal sortClauses As ISortExpression, ByVal entityFactoryToUse As IEntityFactory, ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' Create a new relation object. 
			Dim entityFields as IEntityFields = EntityFieldsFactory.CreateEntityFieldsObject(EntityType.PlanFrecuenciaTipoEntity)

            ' all collections are obtained through m:n relations, as they're all m:n or 1:m+m:1
            Dim relations As New RelationCollection()
			relations.Add(PlanFrecuenciaTipoEntity.Relations.PlanEntityUsingIdplanFrecuenciaTipo, "Plan_")
            relations.Add(PlanEntity.Relations.ProveedorEntityUsingIdproveedor, "Plan_", string.Empty, JoinHint.None)

			' Create an extra filter: the extra field is used so multiple uses of this method in the same query can alias 
			' the tables correctly.
			Dim filter as IPredicateExpression = New PredicateExpression
			filter.Add(New FieldCompareValuePredicate(proveedorInstance.Fields(0), ComparisonOperator.Equal))

			' Get multi
			Return Me.GetMulti(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, entityFactoryToUse, filter, relations, prefetchPathToUse)
		End Function


#End Region

#Region "Custom DAO code"
        ''' <summary>
        ''' The connection comes from the shared DbUtils helper rather than from DaoBase. The
        ''' transaction is handed on to DbUtils to pick it.
        ''' </summary>
        Protected Overrides Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
            Return DbUtils.DetermineConnectionToUse(transactionToUse)
        End Function

        ''' <summary>
        ''' The adapter that fills the data tables also comes from DbUtils, so it matches the
        ''' connection returned above.
        ''' </summary>
        Protected Overrides Function CreateDataAdapter() As DbDataAdapter
            Return DbUtils.CreateDataAdapter()
        End Function
#End Region

	End Class
End Namespace
