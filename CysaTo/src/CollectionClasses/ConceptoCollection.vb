Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses


Namespace CollectionClasses
	''' <summary>
	''' Collection class for holding typed ConceptoEntity objects
	''' </summary>
	<Serializable()> _
	Public Class ConceptoCollection
		Inherits EntityCollectionBase(Of ConceptoEntity)

		''' <summary>
		''' CTor
		''' </summary>
		Public Sub New()
			' The generated entity factory is handed to the base class, so new entities are
			' ConceptoEntity instances unless another constructor supplies a different factory.
			MyBase.New(New ConceptoEntityFactory())
		End Sub

		''' <summary>
		''' CTor
		''' </summary>
		Public Sub New(ByVal initialContents As IList(Of ConceptoEntity))
			' The factory must be set by the base constructor before AddRange adds the initial
			' entities.
			MyBase.New(New ConceptoEntityFactory())
			' The supplied entities are added as they are and are not saved. A later fetch clears
			' them unless SuppressClearInGetMulti is set.
			Me.AddRange(initialContents)
		End Sub

		''' <summary>
		''' CTor
		''' </summary>
		''' <param name="entityFactoryToUse">The factory to use to produce new entity objects for this collection class. </param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The factory given here is used through EntityFactoryToUse by every fetch below,
			' including the many-to-many ones.
			MyBase.New(entityFactoryToUse)
		End Sub
		
		''' <summary>
		''' CTor for deserialization
		''' </summary>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			' A Serializable class that takes part in custom serialization needs this constructor.
			' All state is restored by the base class.
			MyBase.New(info, context)
		End Sub


		#Region "Custom Collection code"

		''' <summary>
		''' 'M:1' version of GetMulti. Retrieves entities which are related to each other using a relation that is defined to be a 1:m or a 1:1 relation. It will construct
		''' the given filter into a predicate expression when it is not null or empty. To make use of related entity filtering, specifiy Filter with a RelatedEntityFilter. 
		''' </summary>
		''' <param name="conceptoGrupoInstance">Instance to which all returned entities are related to via a 1:m or 1:1 relation, with their foreign key pointed at conceptoGrupoInstance.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToOne(ByVal conceptoGrupoInstance As IEntity) As Boolean

			' Uses the collection's own MaxNumberOfItemsToReturn and SortClauses with no extra
			' filter. Zero page number and page size mean no paging.
			Return GetMultiManyToOne(conceptoGrupoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Nothing, 0, 0)

		End Function

		''' <summary>
		''' 'M:1' version of GetMulti. Retrieves entities which are related to each other using a relation that is defined to be a 1:m or a 1:1 relation. It will construct
		''' the given filter into a predicate expression when it is not null or empty. To make use of related entity filtering, specifiy Filter with a RelatedEntityFilter. 
		''' </summary>
		''' <param name="conceptoGrupoInstance">Instance to which all returned entities are related to via a 1:m or 1:1 relation, with their foreign key pointed at conceptoGrupoInstance.</param>
		''' <param name="Filter">Optional filter object. Can contain a PredicateExpression object or a property RelatedEntityFilter with PredicateExpression object.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToOne(ByVal conceptoGrupoInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean

			' Same defaults as above, with the caller's filter added to the conceptoGrupo
			' condition.
			Return GetMultiManyToOne(conceptoGrupoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Filter, 0, 0)

		End Function

		''' <summary>
		''' 'M:1' version of GetMulti. Retrieves entities which are related to each other using a relation that is defined to be a 1:m or a 1:1 relation. It will construct
		''' the given filter into a predicate expression when it is not null or empty. To make use of related entity filtering, specifiy Filter with a RelatedEntityFilter. 
		''' </summary>
		''' <param name="conceptoGrupoInstance">Instance to which all returned entities are related to via a 1:m or 1:1 relation, with their foreign key pointed at conceptoGrupoInstance.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. If multiple sort clauses are specified, the first
		'''							sort clause is evaluated first, then the second and so on. </param>
		''' <param name="Filter">Optional filter object. Can contain a PredicateExpression object or a property RelatedEntityFilter with PredicateExpression object.</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <remarks>The 1:1 relations are treated as 1:m relations. If this isn't desired, use the version of GetMulti with prefetchPath and select the 1:1 related 
		''' entity to prefetch, or use a predicate to filter on the 1:1 related entity.</remarks>
		Public Function GetMultiManyToOne(ByVal conceptoGrupoInstance As IEntity, _
				ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, _
				ByVal Filter As IPredicateExpression) As Boolean

			' Zero for both page arguments turns paging off, so only maxNumberOfItemsToReturn
			' limits the result.
			Return GetMultiManyToOne(conceptoGrupoInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)

		End Function
		
		''' <summary>
		''' 'M:1' version of GetMulti. Retrieves entities which are related to each other using a relation that is defined to be a 1:m or a 1:1 relation. It will construct
		''' the given filter into a predicate expression when it is not null or empty. To make use of related entity filtering, specifiy Filter with a RelatedEntityFilter. 
		''' </summary>
		''' <param name="conceptoGrupoInstance">Instance to which all returned entities are related to via a 1:m or 1:1 relation, with their foreign key pointed at conceptoGrupoInstance.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. If multiple sort clauses are specified, the first
		'''							sort clause is evaluated first, then the second and so on. </param>
		''' <param name="Filter">Optional filter object. Can contain a PredicateExpression object or a property RelatedEntityFilter with PredicateExpression object.</param>
		''' <param name="pageNumber">Page number to retrieve. If null, the page size specifies a limit. If not null pageSize cannot be null.</param>
		''' <param name="pageSize">The page size of the page to retrieve. If null pageNumber cannot be set as well</param>
		''' <returns>true if succeeded, false otherwise.</returns>
		''' <remarks>The 1:1 relations are treated as 1:m relations. If this isn't desired, use the version of GetMulti with prefetchPath and select the 1:1 related 
		''' entity to prefetch, or use a predicate to filter on the 1:1 related entity.</remarks>
		''' <exception cref="NotSupportedException">When pageSize or pageNumber is smaller than 0. 
		''' Also thrown when the specified page size and page number can result in &gt; Int32.MaxValue rows.
		''' When using the FillEmptyEntities dao option, don't supply a page limit.
		''' When using paging and prefetch are combined: if the root table is not unique in the query results, paging will not work as expected. </exception>
		Public Overridable Function GetMultiManyToOne(ByVal conceptoGrupoInstance As IEntity, _
				ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, _
				ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			Dim _Dao As DaoClasses.ConceptoDAO = Nothing

			Dim hasValue As Boolean = False
			' There is only one related instance in this class, so hasValue is simply whether
			' conceptoGrupoInstance is set.
			hasValue = hasValue Or (Not (conceptoGrupoInstance) Is Nothing)

			' With no related instance this becomes an ordinary filtered GetMulti with no prefetch
			' path, and the Clear below is not reached on this path.
			If (Not hasValue) Then
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If

			' The DAO adds rows into this collection, so skipping the Clear would leave earlier
			' contents mixed with the new results. SuppressClearInGetMulti exists for callers who
			' want to add results together.
			If (Not Me.SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			' A new DAO is created for each call, so no DAO state carries over between calls.
			_Dao = DAOFactory.CreateConceptoDAO()
			' Runs in Me.Transaction when one is set. Entities are built with EntityFactoryToUse,
			' and only rows pointing at conceptoGrupoInstance come back.
			Return _Dao.GetMulti(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, Filter, conceptoGrupoInstance, pageNumber, pageSize)

		End Function

		''' <summary>Deletes a set of entities from the persistent storage, based on the filter supplied. The entities affected are of the type related to the other entity
		''' as supplied, using a relation which is defined to be a 1:m or 1:1 relation. Therefore, it will only delete the set of entities which are related to the other
		''' entity (pointing at the other entity). </summary>
		''' <param name="conceptoGrupoInstance">Instance to which all deleted entities are related to via a 1:m or 1:1 relation, with their foreign key pointed at conceptoGrupoInstance.</param>
		''' <returns>amount of deleted entities. If 0, no entities were deleted</returns>
		Public Function DeleteMultiManyToOne(ByVal conceptoGrupoInstance As IEntity) As Integer

			' This deletes rows straight from the database. Entities already in this collection
			' stay in memory and may now refer to rows that no longer exist.
			Dim _Dao As DaoClasses.ConceptoDAO = DAOFactory.CreateConceptoDAO()
			' There is no check for conceptoGrupoInstance being Nothing here, unlike
			' GetMultiManyToOne, and the call goes to the DAO as given.
			Return _Dao.DeleteMulti(Me.Transaction, conceptoGrupoInstance)

		End Function

		''' <summary>Updates in the persistent storage a set of entities, in this collection, based on the filter supplied, however only the fields in the collection which are changed will
		''' be updated in the database. Fields which aren't changed or which hold a null value are not updated. If you want to set a 
		''' field of entities of this collection to null, use a separate datagroup (new FieldCompareValuePredicate(..., null)) passed in the Update method of the DAO class, or
		''' set the field to DBNull.value/Nothing.<br/><br/>The entities affected are of the type related to the other entity
		''' as supplied, using a relation which is defined to be a 1:m or 1:1 relation. Therefore, it will only update the set of entities which are related to the other
		''' entity (pointing at the other entity). </summary>
		''' <param name="entityWithNewValues">entity to use new values from for update. </param>
		''' <param name="conceptoGrupoInstance">Instance to which all updated entities are related to via a 1:m or 1:1 relation, with their foreign key pointed at conceptoGrupoInstance.</param>
		''' <returns>amount of updated entities. If 0, no entities were updated</returns>
		''' <remarks>If entityWithNewValues.FieldName is changed and FieldName is part of an index in the database, the so called VarianceOptimistic concurrency check
		''' which is conducted could find the entity is already updated and won't update it.</remarks>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As ConceptoEntity, ByVal conceptoGrupoInstance As IEntity) As Integer

			' Only changed, non-null fields of entityWithNewValues are written. The rows to update
			' are chosen by conceptoGrupoInstance, not by the entities in this collection.
			Dim _Dao As DaoClasses.ConceptoDAO = DAOFactory.CreateConceptoDAO()
			' Uses the collection's transaction, so the update commits or rolls back with any
			' other work done in it.
			Return _Dao.UpdateMulti(entityWithNewValues, Me.Transaction, conceptoGrupoInstance)

		End Function

		''' <summary>
		''' 'M:N' version of GetMulti. Retrieves entities which are related to each other using a many-to-many relation, defined between entities which have their 
		''' relationship defined as m:n.
		''' </summary>
		''' <param name="apunteTipoInstance">Instance to which all returned entities are related to via the ConceptoApunteTipo assocation using the ApunteTipoCollectionViaConceptoApunteTipo collection.</param>
		''' <remarks>The additional parameters are specified to enable prefetch of related entities in a hierarchical way.</remarks>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaConceptoApunteTipo(ByVal apunteTipoInstance As IEntity) As Boolean

			' Uses the collection's own limit and sort order, with zero page number and page size
			' so paging stays off.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaConceptoApunteTipo(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)

		End Function

		''' <summary>
		''' 'M:N' version of GetMulti. Retrieves entities which are related to each other using a many-to-many relation, defined between entities which have their 
		''' relationship defined as m:n.
		''' </summary>
		''' <param name="apunteTipoInstance">Instance to which all returned entities are related to via the ConceptoApunteTipo assocation using the ApunteTipoCollectionViaConceptoApunteTipo collection.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. If multiple sort clauses are specified, the first
		'''							sort clause is evaluated first, then the second and so on. </param>
		''' <remarks>The additional parameters are specified to enable prefetch of related entities in a hierarchical way.</remarks>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaConceptoApunteTipo(ByVal apunteTipoInstance As IEntity, _
				ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean

			' Zero for both page arguments turns paging off, so only maxNumberOfItemsToReturn
			' limits the result.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaConceptoApunteTipo(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)

		End Function

		''' <summary>
		''' 'M:N' version of GetMulti. Retrieves entities which are related to each other using a many-to-many relation, defined between entities which have their 
		''' relationship defined as m:n.
		''' </summary>
		''' <param name="apunteTipoInstance">Instance to which all returned entities are related to via the ConceptoApunteTipo assocation using the ApunteTipoCollectionViaConceptoApunteTipo collection.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. If multiple sort clauses are specified, the first
		'''							sort clause is evaluated first, then the second and so on. </param>
		''' <param name="pageNumber">Page number to retrieve. If null, the page size specifies a limit. If not null pageSize cannot be null.</param>
		''' <param name="pageSize">The page size of the page to retrieve. If null pageNumber cannot be set as well</param>
		''' <remarks>The additional parameters are specified to enable prefetch of related entities in a hierarchical way.</remarks>
		''' <exception cref="NotSupportedException">When pageSize or pageNumber is smaller than 0. 
		''' Also thrown when the specified page size and page number can result in &gt; Int32.MaxValue rows.
		''' When using the FillEmptyEntities dao option, don't supply a page limit.
		''' When using paging and prefetch are combined: if the root table is not unique in the query results, paging will not work as expected. </exception>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaConceptoApunteTipo(ByVal apunteTipoInstance As IEntity, _
				ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' Unlike the M:1 path, there is no check on apunteTipoInstance. The collection is
			' cleared and the DAO is called even when it is Nothing.
			If (Not Me.SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			' A new DAO is created for each call, so no DAO state carries over between calls.
			Dim _Dao As DaoClasses.ConceptoDAO = DAOFactory.CreateConceptoDAO()
			' The join goes through the ConceptoApunteTipo link table. A Concepto linked to the
			' same ApunteTipo through several link rows may therefore affect the row count and
			' paging, as the exception note warns for non-unique root rows.
			Return _Dao.GetMultiUsingApunteTipoCollectionViaConceptoApunteTipo(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)

		End Function

		''' <summary>
		''' 'M:N' version of GetMulti. Retrieves entities which are related to each other using a many-to-many relation, defined between entities which have their 
		''' relationship defined as m:n.
		''' </summary>
		''' <param name="apunteTipoInstance">Instance to which all returned entities are related to via the ConceptoApunteTipo assocation using the ApunteTipoCollectionViaConceptoApunteTipo collection.</param>
		''' <param name="prefetchPathToUse">The path to prefetch, hierarchically build, which will be fetched from the persistent storage as well.</param>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaConceptoApunteTipo(ByVal apunteTipoInstance As IEntity, _
				ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' The prefetch overloads have no paging arguments. Callers that need both paging and
			' prefetch have no overload here that takes both.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaConceptoApunteTipo(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)

		End Function

		''' <summary>
		''' 'M:N' version of GetMulti. Retrieves entities which are related to each other using a many-to-many relation, defined between entities which have their 
		''' relationship defined as m:n.
		''' </summary>
		''' <param name="apunteTipoInstance">Instance to which all returned entities are related to via the ConceptoApunteTipo assocation using the ApunteTipoCollectionViaConceptoApunteTipo collection.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Specifies the order in which the items are returned from the persistent storage. If multiple sort clauses are specified, the first
		'''							sort clause is evaluated first, then the second and so on. </param>
		''' <param name="prefetchPathToUse">The path to prefetch, hierarchically build, which will be fetched from the persistent storage as well.</param>
		Public Overridable Function GetMultiManyToManyUsingApunteTipoCollectionViaConceptoApunteTipo(ByVal apunteTipoInstance As IEntity, _
				ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' The collection is cleared before the DAO fills it, unless SuppressClearInGetMulti is
			' set, and there is no check for apunteTipoInstance being Nothing.
			If (Not Me.SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			' A new DAO is created for each call, so no DAO state carries over between calls.
			Dim _Dao As DaoClasses.ConceptoDAO = DAOFactory.CreateConceptoDAO()
			' The prefetch path is passed to the DAO together with the M:N filter. Entities are
			' built with EntityFactoryToUse, and the fetch runs in Me.Transaction when one is set.
			Return _Dao.GetMultiUsingApunteTipoCollectionViaConceptoApunteTipo(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)

		End Function


		''' <summary>Uses the optimized TargetPerEntity Multi-entity fetch mechanism to produce a DataTable containing the multiple entities in this collection. The filter is defined in selectFilter,
		''' and the requested number of entities is defined by the maxNumberOfItemsToReturn parameter. The requested number of entities is defined by the maxNumberOfItemsToReturn 
		''' parameter. .</summary>
		''' <param name="selectFilter">Predicate to determine which entities should be returned. Set to Nothing to have no filtering. Supports RelatedEntityFilter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to request within the datatable. </param>
		''' <param name="sortClauses">New sort clauses to set when loading this collection or when creating the datatable.</param>
		''' <returns>Filled DataTable with the information for this collection. Uses the TargetPerEntity algorithm.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable

			' No relations and no paging: zero page number and page size leave only
			' maxNumberOfItemsToReturn as the limit.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)

		End Function

		''' <summary>Uses the optimized TargetPerEntity Multi-entity fetch mechanism to produce a DataTable containing the multiple entities in this collection. The filter is defined in selectFilter,
		''' and the requested number of entities is defined by the maxNumberOfItemsToReturn parameter. The requested number of entities is defined by the maxNumberOfItemsToReturn 
		''' parameter. Related entities are supplied using the relations parameter. Specified as the first parameter in the filter it will be used in that manner.</summary>
		''' <param name="selectFilter">Predicate to determine which entities should be returned. Set to Nothing to have no filtering. Also holds the possible RelatedEntityFilter. Supports RelatedEntityFilter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to request within the datatable. </param>
		''' <param name="sortClauses">New sort clauses to set when loading this collection or when creating the datatable.</param>
		''' <param name="relations">Relations object to parse. Determines which tables to paste together on what condition. Put in a prefetch path object in the first slot (it will be ignored) or a RelationPredicateBucket object.</param>
		''' <returns>Filled DataTable with the information for this collection. Uses the TargetPerEntity algorithm.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable

			' Same as above, with joins taken from relations so selectFilter can refer to fields
			' of related tables.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)

		End Function

		''' <summary>Uses the optimized TargetPerEntity Multi-entity fetch mechanism to produce a DataTable containing the multiple entities in this collection. The filter is defined in selectFilter,
		''' and the requested number of entities is defined by the maxNumberOfItemsToReturn parameter. The requested number of entities is defined by the maxNumberOfItemsToReturn 
		''' parameter. .</summary>
		''' <param name="selectFilter">Predicate to determine which entities should be returned. Set to Nothing to have no filtering. Supports RelatedEntityFilter.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to request within the datatable. </param>
		''' <param name="sortClauses">New sort clauses to set when loading this collection or when creating the datatable.</param>
		''' <param name="relations">Relations object to parse. Determines which tables to paste together on what condition. Put in a prefetch path object in the first slot (it will be ignored) or a RelationPredicateBucket object. When null or empty, this parameter is ignored.</param>
		''' <param name="pageNumber">Page number to retrieve. If null, the page size specifies a limit. If not null pageSize cannot be null.</param>
		''' <param name="pageSize">The page size of the page to retrieve. If null pageNumber cannot be set as well</param>
		''' <returns>Filled DataTable with the information for this collection. Uses the TargetPerEntity algorithm.</returns>
		''' <exception cref="NotSupportedException">When pageSize or pageNumber is smaller than 0. 
		''' Also thrown when the specified page size and page number can result in &gt; Int32.MaxValue rows.
		''' When using the FillEmptyEntities dao option, don't supply a page limit.
		''' When prefetch paths are used paging will not work as expected.</exception>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable

			' This method is Shared, so there is no collection instance and no transaction to
			' pass. The query always runs outside any collection's transaction.
			Dim _Dao As DaoClasses.ConceptoDAO = DAOFactory.CreateConceptoDAO()
			' The DAO takes the arguments in a different order from this method's signature: limit
			' and sort come first, then filter and relations.
			Return _Dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)

		End Function

#End Region

#Region "Custom Collection GetScalar code"

		''' <summary>Retrieves a scalar value using an aggregate function over the field of Fieldindex. Which aggregate function to apply is specified using the AggregateFunctionToApply
		''' property in the PredicateExpression.</summary>
		''' <param name="fieldIndex">Index of the field to apply the aggregate function on</param>
		''' <param name="aggregateToApply">The aggregate function to apply passed on manually from the caller</param>
		Public Function GetScalar(ByVal fieldIndex As ConceptoFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object

			' No expression, filter, relations or grouping, so the aggregate runs over the whole
			' table.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)

		End Function

		''' <summary>Retrieves a scalar value using an aggregate function over the field of Fieldindex. Which aggregate function to apply is specified using the AggregateFunctionToApply
		''' property in the PredicateExpression.</summary>
		''' <param name="fieldIndex">Index of the field to apply the aggregate function on</param>
		''' <param name="expressionToExecute">The expression to execute to produce the scalar value</param>
		''' <param name="aggregateToApply">The aggregate function to apply passed on manually from the caller</param>
		Public Function GetScalar(ByVal fieldIndex As ConceptoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object

			' Without a filter the expression is evaluated over every row.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)

		End Function

		''' <summary>Retrieves a scalar value using an aggregate function over the field of Fieldindex. Which aggregate function to apply is specified using the AggregateFunctionToApply
		''' property in the PredicateExpression.</summary>
		''' <param name="fieldIndex">Index of the field to apply the aggregate function on</param>
		''' <param name="expressionToExecute">The expression to execute to produce the scalar value</param>
		''' <param name="aggregateToApply">The aggregate function to apply passed on manually from the caller</param>
		''' <param name="Filter">PredicateExpression to use as Where clause. Can be null </param>
		Public Function GetScalar(ByVal fieldIndex As ConceptoFieldIndex, ByVal expressionToExecute As IExpression, _
				ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object

			' Relations are passed as Nothing, so the filter can refer only to this entity's own
			' fields.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)

		End Function


		''' <summary>Retrieves a scalar value using an aggregate function over the field of Fieldindex. Which aggregate function to apply is specified using the AggregateFunctionToApply
		''' property in the PredicateExpression.</summary>
		''' <param name="fieldIndex">Index of the field to apply the aggregate function on</param>
		''' <param name="expressionToExecute">The expression to execute to produce the scalar value</param>
		''' <param name="aggregateToApply">The aggregate function to apply passed on manually from the caller</param>
		''' <param name="Filter">PredicateExpression to use as Where clause. Can be null</param>
		''' <param name="groupByClause">Optional parameter. GroupByClause to group results by. Can be Nothing</param>
		Public Function GetScalar(ByVal fieldIndex As ConceptoFieldIndex, ByVal expressionToExecute As IExpression, _
				ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object

			' Relations are Nothing here as well, so grouping or filtering on joined tables needs
			' the full overload.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)

		End Function

		''' <summary>Retrieves a scalar value using an aggregate function over the field of Fieldindex. Which aggregate function to apply is specified using the AggregateFunctionToApply
		''' property in the PredicateExpression.</summary>
		''' <param name="fieldIndex">Index of the field to apply the aggregate function on. </param>
		''' <param name="expressionToExecute">The expression to execute to produce the scalar value</param>
		''' <param name="aggregateToApply">The aggregate function to apply passed on manually from the caller</param>
		''' <param name="Filter">PredicateExpression to use as Where clause. Can be null</param>
		''' <param name="relations">The RelationCollection object which represent the JOIN clauses which have to be included in the query.</param>
		''' <param name="groupByClause">Optional parameter. GroupByClause to group results by. Can be Nothing</param>
		Public Overridable Function GetScalar(ByVal fieldIndex As ConceptoFieldIndex, ByVal expressionToExecute As IExpression, _
				ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object

			Dim _dao As DaoClasses.ConceptoDAO
			' A one-column field set: the scalar query selects exactly one field, at index 0.
			Dim selectAggregateFields As New EntityFields(1)
			selectAggregateFields(0) = EntityFieldFactory.Create(fieldIndex)

			' A field's own expression is replaced only when it has none or the caller gives one.
			' A Nothing argument therefore never wipes an expression the field already carries.
			If (selectAggregateFields(0).ExpressionToApply Is Nothing) OrElse (Not expressionToExecute Is Nothing) Then
				selectAggregateFields(0).ExpressionToApply = expressionToExecute
			End If
			' Same rule for the aggregate. For example, a field created with None and a call with
			' Max gives Max, while a field that already has Count and a call with None keeps
			' Count.
			If (selectAggregateFields(0).AggregateFunctionToApply = AggregateFunction.None) OrElse (Not aggregateToApply = AggregateFunction.None) Then
				selectAggregateFields(0).AggregateFunctionToApply = aggregateToApply
			End If

			_dao = DAOFactory.CreateConceptoDAO()
			' The result is whatever the DAO returns for the single selected column. The query
			' runs in the collection's transaction when one is set.
			Return _dao.GetScalar(selectAggregateFields, Me.Transaction, Filter, relations, groupByClause)

		End Function

#End Region

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Base-class operations that are not overridden here reach the database through this
			' DAO, so it must be the one for Concepto.
			Return DAOFactory.CreateConceptoDAO()
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
			' Transactions begun through the base class use this project's Transaction helper with
			' the requested isolation level and name.
			Return New HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		#Region "Included Code"

		#End Region
		
	End Class
End Namespace
