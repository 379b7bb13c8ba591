Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Collections
Imports System.Collections.Generic
Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses

Namespace CollectionClasses

	''' <summary>Collection class for storing and retrieving collections of PlanEntity objects.<br></br><br></br></summary>
	<Serializable()> _
	Public Class PlanCollection
		Inherits EntityCollectionBase(Of PlanEntity)

		''' <summary>CTor</summary>
		Public Sub New()
			' PlanEntityFactory turns each fetched row into a PlanEntity.
			MyBase.New(New PlanEntityFactory())
		End Sub

		''' <summary>CTor</summary>
		''' <param name="initialContents">Initial contents for the collection.</param>
		Public Sub New(ByVal initialContents As IList(Of PlanEntity))
			MyBase.New(New PlanEntityFactory())

			' initialContents is added in list order, with no database fetch.
			AddRange(initialContents)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="entityFactoryToUse">The factory to associate with this collection</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The given factory is what EntityFactoryToUse returns in the fetch methods below. It
			' decides the entity object built for each row.
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary>
		''' CTor
		''' </summary>
		''' <param name="info">The SerializationInfo of the prefetch path to deserialize with</param>
		''' <param name="context">The StreamingContext of the prefetch path to deserialize with</param>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			' This constructor is required for deserializing this Serializable class. Keep its
			' signature, because the deserializer calls it by that shape.
			MyBase.New(info, context)
		End Sub


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'N:1', using an ApunteTipoEntity object provided by the caller</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal planFrecuenciaTipoInstance As IEntity, ByVal proveedorInstance As IEntity) As Boolean

			' This uses the collection's own limit and sort clauses and no extra filter. Page
			' number and size 0 fetch without paging.
			Return GetMultiManyToOne(apunteTipoInstance, clienteInstance, empresaInstance, entidadDestinoInstance, planFrecuenciaTipoInstance, proveedorInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)

		End Function

		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'N:1', using an ApunteTipoEntity object provided by the caller</summary>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal planFrecuenciaTipoInstance As IEntity, ByVal proveedorInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean

			' The defaults are the same as the overload above, and the caller's Filter is passed
			' along with the related instances.
			Return GetMultiManyToOne(apunteTipoInstance, clienteInstance, empresaInstance, entidadDestinoInstance, planFrecuenciaTipoInstance, proveedorInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)

		End Function

		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'N:1', using an ApunteTipoEntity object provided by the caller</summary>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function GetMultiManyToOne(ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal planFrecuenciaTipoInstance As IEntity, ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean

			' Paging is fixed at 0 and 0 here. Use the overload with pageNumber and pageSize to
			' fetch a single page.
			Return GetMultiManyToOne(apunteTipoInstance, clienteInstance, empresaInstance, entidadDestinoInstance, planFrecuenciaTipoInstance, proveedorInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)

		End Function

		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'N:1', using an ApunteTipoEntity object provided by the caller</summary>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Overridable Function GetMultiManyToOne(ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal planFrecuenciaTipoInstance As IEntity, ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' The six related instances are checked together. A single instance that is not
			' Nothing is enough to take the relation-based fetch at the end of this method. Those
			' left Nothing are still passed along unchanged.
			Dim toReturn As Boolean = False
			toReturn = toReturn OrElse (apunteTipoInstance IsNot Nothing)
			toReturn = toReturn OrElse (clienteInstance IsNot Nothing)
			toReturn = toReturn OrElse (empresaInstance IsNot Nothing)
			toReturn = toReturn OrElse (entidadDestinoInstance IsNot Nothing)
			toReturn = toReturn OrElse (planFrecuenciaTipoInstance IsNot Nothing)
			toReturn = toReturn OrElse (proveedorInstance IsNot Nothing)
			' When all six instances are Nothing, the call goes to the base GetMulti with only
			' Filter, the limit, the sort and the paging, and with no prefetch path. So passing no
			' related instance returns the rows Filter matches, not an empty collection. If Filter
			' is also Nothing, no condition applies and only the limit and paging bound the
			' result.
			If Not toReturn Then
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If

			' Clearing first keeps a refetch from mixing old and new entities. With
			' SuppressClearInGetMulti set, what the collection already holds stays, and the DAO
			' fills this same instance, so repeated calls pile up entities, including duplicates
			' of rows fetched before.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' MyBase.Transaction makes the fetch run inside the collection's transaction when one
			' is active. EntityFactoryToUse decides which entity object is built for each row,
			' which matters for a collection created with the factory constructor.
			Return dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, apunteTipoInstance, clienteInstance, empresaInstance, entidadDestinoInstance, planFrecuenciaTipoInstance, proveedorInstance, pageNumber, pageSize)

		End Function


		''' <summary>Deletes all related objects to this object in the database with a relation of the type 'N:1'.</summary>
		''' <remarks>DOES NOT delete THIS objects from the persistent storage, but uses this' current field values.</remarks>
		''' <returns>Amount of deleted entities</returns>
		Public Function DeleteMultiManyToOne(ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal planFrecuenciaTipoInstance As IEntity, ByVal proveedorInstance As IEntity) As Integer
			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' Me is not passed, so the rows removed are picked only by the related instances. The
			' collection's current contents are neither used nor changed, and entities already
			' loaded here stay in memory after their rows are gone.
			Return dao.DeleteMulti(MyBase.Transaction, apunteTipoInstance, clienteInstance, empresaInstance, entidadDestinoInstance, planFrecuenciaTipoInstance, proveedorInstance)
		End Function

		''' <summary>Updates all objects referenced by this collection with a new value for a field.</summary>
		''' <returns>Amount of updated entities</returns>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As PlanEntity, ByVal apunteTipoInstance As IEntity, ByVal clienteInstance As IEntity, ByVal empresaInstance As IEntity, ByVal entidadDestinoInstance As IEntity, ByVal planFrecuenciaTipoInstance As IEntity, ByVal proveedorInstance As IEntity) As Integer
			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' Me is not passed here either, so the rows to update come only from the related
			' instances. Entities already in this collection keep their old values in memory until
			' they are fetched again.
			Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, apunteTipoInstance, clienteInstance, empresaInstance, entidadDestinoInstance, planFrecuenciaTipoInstance, proveedorInstance)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity) As Boolean
			' Like the other short overloads, this uses the collection's own limit and sort
			' clauses, with no paging.
			Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			' This routes to the paged overload with 0 and 0, not to the prefetch overload, so no
			' prefetch path is used.
			Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' Unlike GetMultiManyToOne, there is no check for a Nothing instance here. The clear
			' happens first and the DAO gets apunteEstatusInstance as given.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' In this family, paging and prefetch paths never come together. This overload takes
			' page number and size and passes no prefetch path.
			Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteEstatusInstance, pageNumber, pageSize)

		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' This uses the collection's limit and sort clauses. A prefetch fetch cannot be paged
			' in this family.
			Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="prefetchPathToUse">Prefetch path to be used, defining the related entities to prefetch during fetch</param>
		''' <returns>true if succeeded.</returns>
		Public Overridable Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' The clearing rule is the same as in the paged overload, so a prefetch fetch also
			' replaces the contents unless SuppressClearInGetMulti is set.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' The prefetch path goes with this one fetch, so the related entities it names are
			' loaded in the same call.
			Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteEstatusInstance, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity) As Boolean
			Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' There is no Nothing check on apunteTipoInstance. The clear runs before the DAO call
			' whatever the instance is.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' The paged form passes no prefetch path. Related entities are not loaded by this
			' call.
			Return dao.GetMultiUsingApunteTipoCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)

		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="prefetchPathToUse">Prefetch path to be used, defining the related entities to prefetch during fetch</param>
		''' <returns>true if succeeded.</returns>
		Public Overridable Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' The same clearing rule applies as in the paged overload above.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' The prefetch path is handed on, so its related entities arrive with this fetch. No
			' paging applies.
			Return dao.GetMultiUsingApunteTipoCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity) As Boolean
			Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' A Nothing clienteInstance still clears the collection before the DAO call.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' MyBase.Transaction keeps this fetch in the collection's transaction when one is
			' active.
			Return dao.GetMultiUsingClienteCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, clienteInstance, pageNumber, pageSize)

		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="prefetchPathToUse">Prefetch path to be used, defining the related entities to prefetch during fetch</param>
		''' <returns>true if succeeded.</returns>
		Public Overridable Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' The clearing rule is the same as in the paged overload.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' The prefetch path and paging are not combined in this family.
			Return dao.GetMultiUsingClienteCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, clienteInstance, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity) As Boolean
			Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' A Nothing empresaInstance still clears the collection before the DAO call.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' The page number and size given here go to the DAO unchanged, and 0 and 0 mean no
			' paging.
			Return dao.GetMultiUsingEmpresaCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)

		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="prefetchPathToUse">Prefetch path to be used, defining the related entities to prefetch during fetch</param>
		''' <returns>true if succeeded.</returns>
		Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' The clearing rule is the same as in the paged overload.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' EntityFactoryToUse builds the entities, so a collection made with a custom factory
			' gets its own entity type here too.
			Return dao.GetMultiUsingEmpresaCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity) As Boolean
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' A Nothing entidadInstance still clears the collection before the DAO call.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' The version with the trailing underscore below goes to a different DAO method. Keep
			' each caller on the overload set it was written for.
			Return dao.GetMultiUsingEntidadCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)

		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="prefetchPathToUse">Prefetch path to be used, defining the related entities to prefetch during fetch</param>
		''' <returns>true if succeeded.</returns>
		Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' The clearing rule is the same as in the paged overload.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			Return dao.GetMultiUsingEntidadCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity) As Boolean
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' The clear happens before the DAO call, as in every fetch of this class.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' This calls GetMultiUsingEntidadCollectionViaApunte_, a separate DAO method from the
			' one without the trailing underscore. The two overload sets are not interchangeable.
			Return dao.GetMultiUsingEntidadCollectionViaApunte_(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)

		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="prefetchPathToUse">Prefetch path to be used, defining the related entities to prefetch during fetch</param>
		''' <returns>true if succeeded.</returns>
		Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' The clearing rule is the same as in the paged overload.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' As in the paged overload above, this calls the underscore DAO method, not the one
			' used by GetMultiManyToManyUsingEntidadCollectionViaApunte.
			Return dao.GetMultiUsingEntidadCollectionViaApunte_(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity) As Boolean
			Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' A Nothing importacionInstance still clears the collection before the DAO call.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' The paged form passes no prefetch path.
			Return dao.GetMultiUsingImportacionCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, importacionInstance, pageNumber, pageSize)

		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="prefetchPathToUse">Prefetch path to be used, defining the related entities to prefetch during fetch</param>
		''' <returns>true if succeeded.</returns>
		Public Overridable Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' The clearing rule is the same as in the paged overload.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' The prefetch path is handed on, so its related entities arrive with this fetch.
			Return dao.GetMultiUsingImportacionCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, importacionInstance, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity) As Boolean
			Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

			' A Nothing proveedorInstance still clears the collection before the DAO call.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' MyBase.Transaction keeps this fetch in the collection's transaction when one is
			' active.
			Return dao.GetMultiUsingProveedorCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)

		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <returns>true if succeeded.</returns>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function


		''' <summary>Retrieves in this PlanCollection multiple PlanEntity objects using a relation of the type 'MN' with another related entity, using the relation between the entity and related entities.</summary>
		''' <param name="prefetchPathToUse">Prefetch path to be used, defining the related entities to prefetch during fetch</param>
		''' <returns>true if succeeded.</returns>
		Public Overridable Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

			' The clearing rule is the same as in the paged overload.
			If Not MyBase.SuppressClearInGetMulti Then
				Clear()
			End If

			Dim dao As PlanDAO = DAOFactory.CreatePlanDAO()

			' The prefetch path and paging are not combined in this family.
			Return dao.GetMultiUsingProveedorCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, proveedorInstance, prefetchPathToUse)
		End Function


		''' <summary>Creates a new DataTable with the rows requested by the filter supplied. It uses the selectfilter passed in as a filter, meaning that only entities which target table fields match the filter will be returned.</summary>
		''' <param name="selectFilter">Predicate expression which indicates what filter to use. </param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <returns>a new DataTable filled with the requested data</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
			' This is a Shared method with no collection instance, so no transaction is passed and
			' the query runs outside any transaction a PlanCollection may hold. Relations are
			' Nothing, so selectFilter can only use Plan fields, and 0 for page number and size
			' fetches without paging.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>Creates a new DataTable with the rows requested by the filter supplied. It uses the selectfilter passed in as a filter, meaning that only entities which target table fields match the filter will be returned. The relationcollection 'relations' is used to join related tables to the main target table of the query which is constructed.</summary>
		''' <param name="selectFilter">Predicate expression which indicates what filter to use. </param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <param name="relations">RelationCollection instance which contains the relations to walk to create the necessary joins.</param>
		''' <returns>a new DataTable filled with the requested data</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' Relations let selectFilter and sortClauses refer to fields of joined tables. Paging
			' stays at 0 and 0, which fetches without it.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>Creates a new DataTable with the rows requested by the filter supplied. It uses the selectfilter passed in as a filter, meaning that only entities which target table fields match the filter will be returned. The relationcollection 'relations' is used to join related tables to the main target table of the query which is constructed.</summary>
		''' <param name="selectFilter">Predicate expression which indicates what filter to use. </param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses to sort the resultset of the Entity of Type 'PlanEntity'. Use an instance of the PrefetchPath classes. You can also supply 0-n SortClause instances. Ex.: SortClauses sort = new SortClauses( new SortClause(PlanFields.Fieldname,SortOperator.Descending) );</param>
		''' <param name="relations">RelationCollection instance which contains the relations to walk to create the necessary joins.</param>
		''' <param name="pageNumber">The page number to retrieve</param>
		''' <param name="pageSize">The page size of the page to retrieve</param>
		''' <returns>a new DataTable filled with the requested data</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Dim dao As PlanDAO = CType(DAOFactory.CreatePlanDAO(), PlanDAO)
			' The DAO takes the limit and sort before the filter, unlike this method's own
			' parameter order. Keep the arguments matched by meaning when editing this call.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>Gets the value of the aggregate requested by the user. Only one aggregate can be specified.</summary>
		''' <param name="fieldIndex">Field index of field to use for the aggregate</param>
		''' <param name="aggregateToApply">The aggregate to apply to the field </param>
		''' <returns>the scalar value resulting from the aggregate query.</returns>
		Public Function GetScalar(ByVal fieldIndex As PlanFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' With no expression, filter, relations or group-by, the aggregate covers every Plan
			' row.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Gets the value of the aggregate requested by the user. Only one aggregate can be specified. The expression specified as 'expressionToExecute' will be executed instead of the aggregate function on the field specified (e.g., Sum fieldindex * expressionToExecute).</summary>
		''' <param name="fieldIndex">Field index of field to use for the aggregate</param>
		''' <param name="expressionToExecute">The expression to execute as value of the aggregate. This can be a nested aggregate function, any other expression as long as it returns exactly one value to aggregate over.</param>
		''' <param name="aggregateToApply">The aggregate to apply to the field </param>
		''' <returns>the scalar value resulting from the aggregate query.</returns>
		Public Function GetScalar(ByVal fieldIndex As PlanFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			' A Nothing expression here would leave whatever expression the field already has.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Gets the value of the aggregate requested by the user. Only one aggregate can be specified. The expression specified as 'expressionToExecute' will be executed instead of the aggregate function on the field specified (e.g., Sum fieldindex * expressionToExecute). Additionally a Filter can be specified, which will be used to filter the entities to aggregate over.</summary>
		''' <param name="fieldIndex">Field index of field to use for the aggregate</param>
		''' <param name="expressionToExecute">The expression to execute as value of the aggregate. This can be a nested aggregate function, any other expression as long as it returns exactly one value to aggregate over.</param>
		''' <param name="aggregateToApply">The aggregate to apply to the field </param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <returns>the scalar value resulting from the aggregate query.</returns>
		Public Function GetScalar(ByVal fieldIndex As PlanFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			' Filter limits the rows aggregated over. No relations are passed, so only Plan fields
			' are available to it.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Gets the value of the aggregate requested by the user. Only one aggregate can be specified. The expression specified as 'expressionToExecute' will be executed instead of the aggregate function on the field specified (e.g., Sum fieldindex * expressionToExecute). Additionally a Filter can be specified, which will be used to filter the entities to aggregate over.</summary>
		''' <param name="fieldIndex">Field index of field to use for the aggregate</param>
		''' <param name="expressionToExecute">The expression to execute as value of the aggregate. This can be a nested aggregate function, any other expression as long as it returns exactly one value to aggregate over.</param>
		''' <param name="aggregateToApply">The aggregate to apply to the field </param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="groupByClause">should contain the GroupByCollection instance with all the fields specified to group by. </param>
		''' <returns>the scalar value resulting from the aggregate query.</returns>
		Public Function GetScalar(ByVal fieldIndex As PlanFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' No relations are passed, so the group-by and filter have no joined tables to use.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Gets the value of the aggregate requested by the user. Only one aggregate can be specified. The expression specified as 'expressionToExecute' will be executed instead of the aggregate function on the field specified (e.g., Sum fieldindex * expressionToExecute). Additionally a Filter can be specified, which will be used to filter the entities to aggregate over.</summary>
		''' <param name="fieldIndex">Field index of field to use for the aggregate</param>
		''' <param name="expressionToExecute">The expression to execute as value of the aggregate. This can be a nested aggregate function, any other expression as long as it returns exactly one value to aggregate over.</param>
		''' <param name="aggregateToApply">The aggregate to apply to the field </param>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="relations">RelationCollection instance which contains the relations to walk to create the necessary joins.</param>
		''' <param name="groupByClause">should contain the GroupByCollection instance with all the fields specified to group by. </param>
		''' <returns>the scalar value resulting from the aggregate query.</returns>
		Public Overridable Function GetScalar(ByVal fieldIndex As PlanFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' Only one field is built, because the query returns a single aggregate value.
			Dim fields As New EntityFields(1)

			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' A caller's expression always wins, and Nothing keeps what the field already carries.
			' For example, a field holding expression E with a caller passing Nothing keeps E,
			' while a caller passing X replaces it with X.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then fields(0).ExpressionToApply = expressionToExecute
			' The aggregate follows the same rule. A caller passing Sum sets Sum whatever the
			' field had. A caller passing None leaves an aggregate already on the field, and a
			' field with None stays None.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then fields(0).AggregateFunctionToApply = aggregateToApply

			Dim dao As PlanDAO = CType(DAOFactory.CreatePlanDAO(), PlanDAO)
			' Unlike GetMultiAsDataTable, this passes MyBase.Transaction, so the aggregate runs
			' inside the collection's transaction when one is active.
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function


		''' <summary>Creates the DAO instance for this collection</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class runs its own database operations through the DAO returned here.
			' Changing this return changes all of them.
			Return DAOFactory.CreatePlanDAO()
		End Function


		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">A name for the transaction.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' The base class calls this when the collection needs a transaction object. The
			' isolation level and name are passed on unchanged.
			Return New Transaction(levelOfIsolation, name)
		End Function

	End Class
End Namespace
