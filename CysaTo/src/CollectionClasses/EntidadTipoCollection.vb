Imports System.Runtime.Serialization
Imports System.Security.Permissions
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.RelationClasses
Imports System.Data.SqlTypes
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace CollectionClasses
	' __LLBLGENPRO_USER_CODE_REGION_START AdditionalNamespaces
    ' __LLBLGENPRO_USER_CODE_REGION_END
	''' <summary>
	''' Collection for holding EntidadTipoEntity instances</summary>
	<Serializable()> _
	Public Class EntidadTipoCollection
		Inherits EntityCollectionBase(Of EntidadTipoEntity) 
		

		''' <summary> CTor</summary>
		Public Sub New()
			' The factory given to the base decides which entity type the fetch methods create.
			' Here it is the EntidadTipo factory, so fetched elements are EntidadTipoEntity
			' instances.
			MyBase.New(New EntidadTipoEntityFactory())

            ' __LLBLGENPRO_USER_CODE_REGION_START CollectionInitCode1
            ' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
        
		''' <summary> CTor</summary>
		''' <param name="initialContents">Initial contents of this collection.</param>
		Public Sub New(ByVal initialContents As IList(Of EntidadTipoEntity))
			MyBase.New(New EntidadTipoEntityFactory())
			' The given entities are added as they are, and nothing is read from the database.
			' Later fetches still use the EntidadTipo factory set just above.
			Me.AddRange(initialContents)

            ' __LLBLGENPRO_USER_CODE_REGION_START CollectionInitCode2
            ' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
        
		''' <summary> CTor</summary>
		''' <remarks>This overload of the CTor can be used to create a strongly typed wrapper of this class</remarks>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' A caller can supply another factory, for example for a typed wrapper. The fetch
			' methods pass EntityFactoryToUse to the DAO, so that factory then creates the loaded
			' entities.
			MyBase.New(entityFactoryToUse)

            ' __LLBLGENPRO_USER_CODE_REGION_START CollectionInitCode3
            ' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Protected CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' This is required to rebuild this Serializable collection from serialized data. The
			' base does the restoring, so keep the chain to MyBase.
			MyBase.New(info, context)

            ' __LLBLGENPRO_USER_CODE_REGION_START CollectionInitCode6
            ' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub


		''' <summary>Performs a GetMulti query, retrieving a set of related entities in this collection, which are related to a single entity of the type: Empresa</summary>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaEntidad(ByVal empresaInstance As IEntity) As Boolean
			' This overload uses the row limit and sort already set on this collection. It passes
			' 0 for both page number and page size, so no single page is requested.
			Return GetMultiManyToManyUsingEmpresaCollectionViaEntidad(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary>Performs a GetMulti query, retrieving a set of related entities in this collection, which are related to a single entity of the type: Empresa </summary>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaEntidad(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			' The limit and sort are explicit here. Paging stays off because page number and page
			' size are both 0.
			Return GetMultiManyToManyUsingEmpresaCollectionViaEntidad(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>Performs a GetMulti query, retrieving a set of related entities in this collection, which are related to a single entity of the type: Empresa </summary>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaEntidad(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' __LLBLGENPRO_USER_CODE_REGION_START GetMultiManyToManyUsingEmpresaCollectionViaEntidad1
			If (Not Me.SuppressClearInGetMulti) Then
				' Unless SuppressClearInGetMulti is set, the current contents are removed first,
				' so the collection then holds only what this fetch returns for empresaInstance.
				' With the flag set, nothing is removed before the DAO fills this collection.
				Me.Clear()
			End If
			Dim dao as DaoClasses.EntidadTipoDAO = DAOFactory.CreateEntidadTipoDAO()
			' Me is the collection the DAO fills, and Me.Transaction lets the fetch run inside a
			' transaction this collection takes part in. EntityFactoryToUse is passed so a factory
			' given at construction also applies here.
			Return dao.GetMultiUsingEmpresaCollectionViaEntidad(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary>Performs a GetMulti query, retrieving a set of related entities in this collection, which are related to a single entity of the type: Empresa</summary>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaEntidad(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Prefetch overloads take no page parameters. This one falls back to the collection's
			' own row limit and sort.
			Return GetMultiManyToManyUsingEmpresaCollectionViaEntidad(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Performs a GetMulti query, retrieving a set of related entities in this collection, which are related to a single entity of the type: Empresa </summary>
		Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaEntidad(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' __LLBLGENPRO_USER_CODE_REGION_START GetMultiManyToManyUsingEmpresaCollectionViaEntidad2
			If (Not Me.SuppressClearInGetMulti) Then
				' The clearing rule is the same as in the paged overload: contents are removed
				' unless SuppressClearInGetMulti is set.
				Me.Clear()
			End If
			Dim dao as DaoClasses.EntidadTipoDAO = DAOFactory.CreateEntidadTipoDAO()
			' The prefetch path goes to the DAO together with the same transaction and factory
			' used by the paged overload.
			Return dao.GetMultiUsingEmpresaCollectionViaEntidad(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Function

		''' <summary>Retrieves in a DataTable the set of resultset fields (mapped onto the database) as specified in the selectFilter parameter, projected onto a DataTable.</summary>
		''' <param name="selectFilter">Predicate to filter the entities to retrieve</param>
		''' <param name="maxNumberOfItemsToReturn">Specifies the maximum number of entities to return</param>
		''' <param name="sortClauses">'Dynamic' list of sort clauses. May be nothing</param>
		''' <returns>a datatable containing the results.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' No relations are given and paging is 0, 0, so this is a plain filtered query capped
			' only by maxNumberOfItemsToReturn.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function


		''' <summary>Retrieves in a DataTable the set of resultset fields (mapped onto the database) as specified in the selectFilter parameter, projected onto a DataTable.</summary>
		''' <param name="selectFilter">Predicate to filter the entities to retrieve</param>
		''' <param name="maxNumberOfItemsToReturn">Specifies the maximum number of entities to return</param>
		''' <param name="sortClauses">'Dynamic' list of sort clauses. May be nothing</param>
		''' <returns>a datatable containing the results.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' relations adds joins to the query, and paging stays off.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function


		''' <summary>Retrieves in a DataTable the set of resultset fields (mapped onto the database) as specified in the selectFilter parameter, projected onto a DataTable.</summary>
		''' <param name="selectFilter">Predicate to filter the entities to retrieve</param>
		''' <param name="maxNumberOfItemsToReturn">Specifies the maximum number of entities to return</param>
		''' <param name="sortClauses">'Dynamic' list of sort clauses. May be nothing</param>
		''' <param name="pageNumber">Page number to retrieve (when page size is specified)</param>
		''' <param name="pageSize">Page size of the result page (when page number is specified)</param>
		''' <returns>a datatable containing the results.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' This method is Shared, so there is no collection transaction, and the DAO is called
			' without one.
			Dim dao As DaoClasses.EntidadTipoDAO = DAOFactory.CreateEntidadTipoDAO()
			' The DAO takes the limit and sort before the filter, which differs from this method's
			' parameter order. Keep the arguments matched by position when editing.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


        ''' <summary>Retrieves a scalar value from the persistent storage, projected on SelectExpression, resulting from the filter specified in filter and/or relations. (empty relationcollection)</summary>
        ''' <param name="fieldIndex">Index of the field inside the SelectExpression. Means nothing in a Horizontical projection.</param>
        ''' <param name="aggregateToApply">Aggregate to apply</param>
        ''' <returns>the scalar value as an object.</returns>
        ''' <remarks>Scalar value is converted by the caller using the ConvertScalar Method in DaoBase if type conversion is needed.</remarks>
        Public Function [GetScalar](ByVal fieldIndex As EntidadTipoFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
            ' Expression, filter, relations and group by are all Nothing. The field keeps its own
            ' expression, if it has one, and the aggregate runs over all rows.
            Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
        End Function


        ''' <summary>Retrieves a scalar value from the persistent storage, projected on SelectExpression, resulting from the filter specified in filter and/or relations. (empty relationcollection)</summary>
        ''' <param name="fieldIndex">Index of the field inside the SelectExpression. Means nothing in a Horizontical projection.</param>
        ''' <param name="expressionToExecute">Expression to execute, can be the name of a field, can also be a real expression.</param>
        ''' <param name="aggregateToApply">Aggregate to apply</param>
        ''' <returns>the scalar value as an object.</returns>
        ''' <remarks>Scalar value is converted by the caller using the ConvertScalar Method in DaoBase if type conversion is needed.</remarks>
        Public Function [GetScalar](ByVal fieldIndex As EntidadTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
            ' No filter is applied here, so the aggregate covers every row.
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
        End Function


        ''' <summary>Retrieves a scalar value from the persistent storage, projected on SelectExpression, resulting from the filter specified in filter and/or relations. (empty relationcollection)</summary>
        ''' <param name="fieldIndex">Index of the field inside the SelectExpression. Means nothing in a Horizontical projection.</param>
        ''' <param name="expressionToExecute">Expression to execute, can be the name of a field, can also be a real expression.</param>
        ''' <param name="aggregateToApply">Aggregate to apply</param>
        ''' <param name="Filter">Optional filter predicate. If a filter is specified it will be used. If no filter is specified, no filter is used (all rows will be counted)</param>
        ''' <returns>the scalar value as an object.</returns>
        ''' <remarks>Scalar value is converted by the caller using the ConvertScalar Method in DaoBase if type conversion is needed.</remarks>
        Public Function [GetScalar](ByVal fieldIndex As EntidadTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
            ' There are no joins and no grouping, so the filter applies to the EntidadTipo rows
            ' alone.
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
        End Function


        ''' <summary>Retrieves a scalar value from the persistent storage, projected on SelectExpression, resulting from the filter specified in filter and/or relations. (empty relationcollection) with a having and/or group by clause specified.</summary>
        ''' <param name="fieldIndex">Index of the field inside the SelectExpression. Means nothing in a Horizontical projection.</param>
        ''' <param name="expressionToExecute">Expression to execute, can be the name of a field, can also be a real expression.</param>
        ''' <param name="aggregateToApply">Aggregate to apply</param>
        ''' <param name="Filter">Optional filter predicate. If a filter is specified it will be used. If no filter is specified, no filter is used (all rows will be counted)</param>
        ''' <param name="groupByClause">The group by clause which should be used. Pass Nothing if no Group By clause is needed.</param>
        ''' <returns>the scalar value as an object.</returns>
        ''' <remarks>Scalar value is converted by the caller using the ConvertScalar Method in DaoBase if type conversion is needed.</remarks>
        Public Function [GetScalar](ByVal fieldIndex As EntidadTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
            ' Relations stay Nothing, so the group by works on the EntidadTipo rows alone.
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
        End Function


        ''' <summary>Retrieves a scalar value from the persistent storage, projected on SelectExpression, resulting from the filter specified in filter and/or relations. with a having and/or group by clause specified.</summary>
        ''' <param name="fieldIndex">Index of the field inside the SelectExpression. Means nothing in a Horizontical projection.</param>
        ''' <param name="expressionToExecute">Expression to execute, can be the name of a field, can also be a real expression.</param>
        ''' <param name="aggregateToApply">Aggregate to apply</param>
        ''' <param name="Filter">Optional filter predicate. If a filter is specified it will be used. If no filter is specified, no filter is used (all rows will be counted)</param>
        ''' <param name="relations">RelationCollection which is used on the FROM clause to define joins.</param>
        ''' <param name="groupByClause">The group by clause which should be used. Pass Nothing if no Group By clause is needed.</param>
        ''' <returns>the scalar value as an object.</returns>
        ''' <remarks>Scalar value is converted by the caller using the ConvertScalar Method in DaoBase if type conversion is needed.</remarks>
        Public Overridable Function [GetScalar](ByVal fieldIndex As EntidadTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
            ' This is a single-field projection, so the query yields one column and the DAO
            ' returns one value.
            Dim entityFields As IEntityFields = New EntityFields(1)
            entityFields(0) = EntityFieldFactory.Create(fieldIndex)
            ' A caller's expression replaces the field's own. Passing Nothing leaves an existing
            ' expression in place rather than clearing it.
            If entityFields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
                entityFields(0).ExpressionToApply = expressionToExecute
            End If
            ' The same rule applies to the aggregate: None never clears one already on the field.
            ' Example: if the field came with Sum, passing None keeps Sum, while passing Count
            ' gives Count.
            If entityFields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
                entityFields(0).AggregateFunctionToApply = aggregateToApply
            End If

            Dim dao As DaoClasses.EntidadTipoDAO = DAOFactory.CreateEntidadTipoDAO()
            ' Me.Transaction is passed so the scalar query runs in the same transaction as this
            ' collection's fetches. The value comes back as Object, and per the remarks the caller
            ' converts it.
            Return dao.GetScalar(entityFields, Me.Transaction, Filter, relations, groupByClause)
        End Function
        
		#Region "Class Property Declarations"

		#End Region	'Class Property Declarations
	
		#Region "Custom Collection Code"
		' __LLBLGENPRO_USER_CODE_REGION_START CustomCollectionCode
		' __LLBLGENPRO_USER_CODE_REGION_END
		#End Region	'Custom Collection Code
		#Region "Included Code"
		' __LLBLGENPRO_USER_CODE_REGION_START CodeInclusions
		' __LLBLGENPRO_USER_CODE_REGION_END
		#End Region	'Included Code

		#Region "IEntityCollection Members"
		#Region "IEntityCollection.DAOInstance"

		''' <summary>
		''' This is the base hook for the collection's own DAO work, and it must return the DAO that
		''' matches EntidadTipoEntity.
		''' </summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateEntidadTipoDAO()
		End Function

		''' <summary>
		''' This is the base hook for transactions started from this collection. It builds
		''' HelperClasses.Transaction with the given isolation level and name.
		''' </summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New HelperClasses.Transaction(levelOfIsolation, name)
		End Function
		#End Region

		#End Region

	End Class
End Namespace
