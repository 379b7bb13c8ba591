Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses.HelperClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses

Namespace CollectionClasses
	''' <summary>Collection of 'Cliente'. </summary>
	<Serializable()>  _
	Public Class ClienteCollection
		Inherits EntityCollectionBase(Of ClienteEntity)

		''' <summary>CTor</summary>
		Public Sub New ()
			' Every fetch in this class creates its entities through this factory, which it passes
			' on as EntityFactoryToUse. The other constructors set the factory the same way.
			MyBase.New(New ClienteEntityFactory())
		End Sub

		''' <summary> CTor which will create a collection, with the contents initialized to the data in <i>initialContents</i>. </summary>
		''' <param name="initialContents">initial elements for this collection.</param>
		Public Sub New(ByVal initialContents As IList(Of ClienteEntity))
			MyBase.New(New ClienteEntityFactory())
			' The entities are added as given, with no fetch from storage. The collection uses the
			' default Cliente factory for later fetches.
			Me.AddRange(initialContents)
		End Sub

		''' <summary> CTor</summary>
		''' <param name="entityFactoryToUse">The factory instance to use when creating a new entity. Not reset during e.g. a call to Clear().</param>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The factory passed here becomes EntityFactoryToUse for every fetch in this class.
			MyBase.New(entityFactoryToUse)
		End Sub

        ''' <summary>CTor</summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As StreamingContext)
            ' The Serializable attribute needs this constructor to rebuild the collection from
            ' serialized data. All state is restored by the base class.
            MyBase.New(info, context)
        End Sub

		''' <summary> Fills itself with Cliente entities, retrieved through the passed in entity instance <paramref name="empresaInstance"/>, which are related to the passed in entity instance <paramref name="importacionInstance"/> through the relation(s) specified by the navigator(s) associated with those two entity instance(s). 
		''' <br/>In projectpath this is: Empresa -&gt; Cliente (m:1) / Importacion -&gt; Cliente (m:1). Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity) As Boolean
			' Defaults are the collection's own MaxNumberOfItemsToReturn and SortClauses, no
			' filter, and 0 for both page number and page size, meaning no paging. All shorter
			' overloads route through the Overridable seven-argument version, so overriding that
			' one changes them all.
			Return GetMultiManyToOne(empresaInstance, importacionInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Nothing, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a filter. 
		''' See <see cref="GetMultiManyToOne(IEntity, IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
			' Same defaults as the two-instance overload, with the caller's Filter added to the
			' relation path.
			Return GetMultiManyToOne(empresaInstance, importacionInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Filter, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification and a filter 
		''' See <see cref="GetMultiManyToOne(IEntity, IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
			' Paging stays off with 0, 0. The caller's limit and sort replace the collection's own
			' settings for this call only.
			Return GetMultiManyToOne(empresaInstance, importacionInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification and a filter and a page number and page size to control how many elements a page is holding. 
		''' See <see cref="GetMultiManyToOne(IEntity, IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			Dim useFilteredFetch As Boolean = False
			' Either instance on its own is enough to take the relation path. An instance left
			' Nothing is still handed to the DAO as Nothing.
			useFilteredFetch = useFilteredFetch Or (Not empresaInstance Is Nothing)
			useFilteredFetch = useFilteredFetch Or (Not importacionInstance Is Nothing)

			' With both related instances Nothing there is nothing to navigate, so this falls back
			' to a plain GetMulti restricted only by Filter, with no relations. On that path this
			' method does not call Clear itself.
			If (Not useFilteredFetch) Then
				Return Me.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If
			' When SuppressClearInGetMulti is set, fetched entities are added to what the
			' collection already holds instead of replacing it. Clear runs before the fetch, so a
			' fetch that throws leaves the collection empty, not with its old contents.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO

			' The collection itself is passed as the target to fill. Entities come from
			' EntityFactoryToUse, and the fetch joins the collection's Transaction when one is
			' set.
			Return dao.GetMulti(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, empresaInstance, importacionInstance, pageNumber, pageSize)
		End Function

		''' <summary> Deletes from the persistent storage all Cliente entities which are related to the passed in entity instances.</summary>
		Public Function DeleteMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity) As Integer
			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()

			' Only rows in storage are affected. Entities already in this collection stay in it
			' unchanged, even after their rows are deleted. Runs in the collection's Transaction
			' when one is set.
			Return dao.DeleteMulti(Transaction, empresaInstance, importacionInstance)
		End Function

		''' <summary> Updates in the persistent storage all Cliente entities which are related to the passed in entity instances. Only fields with changed values will be updated. No concurrency check.</summary>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As ClienteEntity, ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity) As Integer
			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()

			' Entities already loaded here are not refreshed, so they keep their old values after
			' this update. The values to write come from entityWithNewValues, not from the
			' collection.
			Return dao.UpdateMulti(entityWithNewValues, Transaction, empresaInstance, importacionInstance)
		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="apunteEstatusInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N ApunteEstatusCollection VIA Apunte. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity) As Boolean
			' Routes to the paging overload with 0, 0, meaning no paging. That overload is not
			' Overridable, so an override of the prefetch version does not affect this chain.
			Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Clearing comes before the fetch unless SuppressClearInGetMulti is set, so an
			' exception from the DAO leaves the collection already emptied.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' A fresh DAO fills this collection through the M:N relation via Apunte, within the
            ' collection's Transaction when one is set.
            Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteEstatusInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Goes to the prefetch overload, which takes no page number or size. Through these
			' methods a prefetch path and paging cannot be combined.
			Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Same clear-before-fetch order as the paging overload. With SuppressClearInGetMulti
			' set, results are appended.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			' The prefetch path is handed to the DAO together with the limit and sort. No paging
			' arguments exist on this path.
			Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteEstatusInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="apunteTipoInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N ApunteTipoCollection VIA Plan. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity) As Boolean
			' Routes to the non-Overridable paging overload with paging off.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingApunteTipoCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingApunteTipoCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Cleared first unless suppressed, so a failed fetch leaves it empty.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' The rows come through the relation via Plan, not via Apunte as in the previous
            ' group.
            Return dao.GetMultiUsingApunteTipoCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingApunteTipoCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Leads to the prefetch overload, which has no paging.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingApunteTipoCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Cleared before the fetch unless SuppressClearInGetMulti is set.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			Return dao.GetMultiUsingApunteTipoCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="apunteTipoInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N ApunteTipoCollection VIA Apunte. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity) As Boolean
			' Paging is off through 0, 0. Note the path goes via Apunte here, not Plan.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingApunteTipoCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingApunteTipoCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Clear runs before the DAO call unless suppressed.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' The collection is filled in place through the M:N relation via Apunte.
            Return dao.GetMultiUsingApunteTipoCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingApunteTipoCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' This chain ends in the Overridable prefetch overload, not the paging one.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingApunteTipoCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Cleared before the fetch unless SuppressClearInGetMulti is set.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			Return dao.GetMultiUsingApunteTipoCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="empresaInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N EmpresaCollection VIA Apunte. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity) As Boolean
			' Defaults come from the collection's own limit and sort, with paging off.
			Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingEmpresaCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingEmpresaCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Cleared first unless suppressed; a fetch that throws leaves the collection empty.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' Cliente rows are reached from the Empresa instance through Apunte.
            Return dao.GetMultiUsingEmpresaCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingEmpresaCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Ends in the prefetch overload, so no page arguments apply.
			Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingEmpresaCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Same clear-before-fetch order as the paging overload.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			Return dao.GetMultiUsingEmpresaCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="empresaInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N EmpresaCollection VIA Plan. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity) As Boolean
			' Same entity as the via-Apunte group, but this path joins through Plan.
			Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingEmpresaCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingEmpresaCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Cleared first unless SuppressClearInGetMulti is set.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' Fetch via Plan, joined to the collection's Transaction when one is set.
            Return dao.GetMultiUsingEmpresaCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingEmpresaCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Leads to the prefetch overload, which takes no page arguments.
			Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingEmpresaCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Cleared before the fetch unless suppressed.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			Return dao.GetMultiUsingEmpresaCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="entidadInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N EntidadCollection VIA Plan. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity) As Boolean
			' Paging is off through 0, 0, and the chain stays on the non-Overridable paging
			' overload.
			Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingEntidadCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingEntidadCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Clear runs before the DAO call unless suppressed.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' Cliente rows are reached from the Entidad instance through Plan.
            Return dao.GetMultiUsingEntidadCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingEntidadCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The prefetch path and paging cannot be combined through this chain.
			Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingEntidadCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Cleared before the fetch unless SuppressClearInGetMulti is set.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			Return dao.GetMultiUsingEntidadCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="entidadInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N EntidadCollection VIA Apunte. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity) As Boolean
			' This path joins through Apunte. A separate underscore-suffixed set of overloads
			' below also goes via Apunte, over another relation.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingEntidadCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingEntidadCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Cleared first unless suppressed.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' The DAO method here lacks the trailing underscore. Mixing it up with the
            ' underscore-suffixed one silently switches relations.
            Return dao.GetMultiUsingEntidadCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingEntidadCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Leads to the prefetch overload, which has no paging.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingEntidadCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Same clear-before-fetch order as the paging overload.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			Return dao.GetMultiUsingEntidadCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="entidadInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N EntidadCollection_ VIA Apunte. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity) As Boolean
			' The trailing underscore selects a different relation from
			' GetMultiManyToManyUsingEntidadCollectionViaApunte, so keep the underscore on every
			' call in this group.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingEntidadCollectionViaApunte_(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingEntidadCollectionViaApunte_(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Cleared first unless SuppressClearInGetMulti is set.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' The DAO call must also keep the underscore to stay on the same relation.
            Return dao.GetMultiUsingEntidadCollectionViaApunte_(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingEntidadCollectionViaApunte_(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Still ends in the underscore-suffixed prefetch overload.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingEntidadCollectionViaApunte_(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Cleared before the fetch unless suppressed.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			' The prefetch call also keeps the underscore-suffixed DAO method.
			Return dao.GetMultiUsingEntidadCollectionViaApunte_(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="importacionInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N ImportacionCollection VIA Apunte. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity) As Boolean
			' Paging is off through 0, 0, with the collection's limit and sort.
			Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingImportacionCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingImportacionCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Cleared first unless suppressed; a failed fetch leaves the collection empty.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' Cliente rows are reached from the Importacion instance through Apunte.
            Return dao.GetMultiUsingImportacionCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, importacionInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingImportacionCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Ends in the prefetch overload, so no page arguments apply.
			Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingImportacionCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Cleared before the fetch unless SuppressClearInGetMulti is set.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			Return dao.GetMultiUsingImportacionCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, importacionInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="planInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N PlanCollection VIA Apunte. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity) As Boolean
			' Routes to the non-Overridable paging overload with paging off.
			Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingPlanCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingPlanCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Clear runs before the DAO call unless suppressed.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' Cliente rows are reached from the Plan instance through Apunte.
            Return dao.GetMultiUsingPlanCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, planInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingPlanCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Leads to the prefetch overload, which has no paging.
			Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingPlanCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Same clear-before-fetch order as the paging overload.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			Return dao.GetMultiUsingPlanCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, planInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="planFrecuenciaTipoInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N PlanFrecuenciaTipoCollection VIA Plan. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As IEntity) As Boolean
			' Paging is off through 0, 0.
			Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Cleared first unless SuppressClearInGetMulti is set.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' Cliente rows are reached from the PlanFrecuenciaTipo instance through Plan.
            Return dao.GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, planFrecuenciaTipoInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' The prefetch path and paging cannot be combined through this chain.
			Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Cleared before the fetch unless suppressed.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			Return dao.GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, planFrecuenciaTipoInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="proveedorInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N ProveedorCollection VIA Plan. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As IEntity) As Boolean
			' This path joins through Plan; the next group reaches Proveedor through Apunte.
			Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingProveedorCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingProveedorCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Cleared first unless suppressed.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' Fetch via Plan, within the collection's Transaction when one is set.
            Return dao.GetMultiUsingProveedorCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingProveedorCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Ends in the prefetch overload, which takes no page arguments.
			Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingProveedorCollectionViaPlan(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Cleared before the fetch unless SuppressClearInGetMulti is set.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			Return dao.GetMultiUsingProveedorCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, proveedorInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="proveedorInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N ProveedorCollection VIA Apunte. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity) As Boolean
			' Same entity as the previous group, but this path joins through Apunte.
			Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingProveedorCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingProveedorCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Clear runs before the DAO call unless suppressed.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' Cliente rows are reached from the Proveedor instance through Apunte.
            Return dao.GetMultiUsingProveedorCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingProveedorCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Leads to the prefetch overload, which has no paging.
			Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingProveedorCollectionViaApunte(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Same clear-before-fetch order as the paging overload.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			Return dao.GetMultiUsingProveedorCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, proveedorInstance, prefetchPathToUse)

		End Function

		''' <summary> Fills itself with Cliente entities, retrieved by navigating the relation (s) specified by the passed in entity instance <paramref name="usuarioCamposClienteMasterInstance"/>, using the lcn relation(s). 
		''' <br/>In projectpath this is: Cliente M:N UsuarioCamposClienteMasterCollection VIA UsuarioCamposClienteMasterCliente. Deletes all previous contents in the collection</summary>
		Public Function GetMultiManyToManyUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(ByVal usuarioCamposClienteMasterInstance As IEntity) As Boolean
			' Paging is off through 0, 0, with the collection's limit and sort.
			Return GetMultiManyToManyUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(usuarioCamposClienteMasterInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return and a sort specification. 
		''' See <see cref="GetMultiManyToManyUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(ByVal usuarioCamposClienteMasterInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return GetMultiManyToManyUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(usuarioCamposClienteMasterInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary> Overload which additionally takes a maximum amount of entities to return, a sort specification, and a page number and page size to control how many elements is returned in a page. 
		''' See <see cref="GetMultiManyToManyUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(ByVal usuarioCamposClienteMasterInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
			' Cleared first unless SuppressClearInGetMulti is set.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
            ' The relation runs through UsuarioCamposClienteMasterCliente, not through Apunte or
            ' Plan.
            Return dao.GetMultiUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, usuarioCamposClienteMasterInstance, pageNumber, pageSize)

		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used  
		''' See <see cref="GetMultiManyToManyUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(IEntity)"/> for more details.</summary>
		Public Function GetMultiManyToManyUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(ByVal usuarioCamposClienteMasterInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Ends in the prefetch overload, so no page arguments apply.
			Return GetMultiManyToManyUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(usuarioCamposClienteMasterInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
		End Function

		''' <summary> Overload which allows to specify a prefetch path to be used and a maximum amount of entities to return and a sort specification  
		''' See <see cref="GetMultiManyToManyUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(IEntity)"/> for more details.</summary>
		Public Overridable Function GetMultiManyToManyUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(ByVal usuarioCamposClienteMasterInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Cleared before the fetch unless suppressed.
			If (Not SuppressClearInGetMulti) Then
				Me.Clear()
			End If

			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			Return dao.GetMultiUsingUsuarioCamposClienteMasterCollectionViaUsuarioCamposClienteMasterCliente(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, usuarioCamposClienteMasterInstance, prefetchPathToUse)

		End Function

		''' <summary>
		''' This is Shared, so it has no collection state: no Transaction, MaxNumberOfItemsToReturn
		''' or SortClauses of an instance apply. Relations default to Nothing and paging to 0, 0.
		''' </summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>
		''' Passing relations lets selectFilter refer to fields of related entities. Paging stays
		''' off with 0, 0.
		''' </summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			' A new DAO is created per call because there is no instance to hold one.
			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			' The DAO takes the filter after the sort clauses, the reverse of this method's
			' parameter order. Keep the order when editing this call.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations,pageNumber,pageSize)
		End Function

		''' <summary> Gets the field identified by the field index value passed in.</summary>
		''' <param name="fieldIndex">Field index value identifying which field to get the value for.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <returns>Aggregate value.</returns>
		Public Function GetScalar(ByVal fieldIndex As ClienteFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' No expression, filter, relations or grouping is passed. The aggregate therefore
			' covers every Cliente row, unless the field itself carries an expression.
			Return GetScalar(fieldIndex , Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Gets the field identified by the field index value passed in.</summary>
		''' <param name="fieldIndex">Field index value identifying which field to get the value for.</param>
		''' <param name="expressionToExecute">The expression to execute to obtain the aggregate value.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <returns>Aggregate value.</returns>
		Public Function GetScalar(ByVal fieldIndex As ClienteFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			' The expression given here replaces any expression the field carries. No filter is
			' applied.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary> Gets the field identified by the field index value passed in.</summary>
		''' <param name="fieldIndex">Field index value identifying which field to get the value for.</param>
		''' <param name="expressionToExecute">The expression to execute to obtain the aggregate value.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <param name="Filter">Extra filter to limit the elements to select. </param>
		''' <returns>Aggregate value.</returns>
		Public Function GetScalar(ByVal fieldIndex As ClienteFieldIndex, 			 ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			' Filter limits the rows the aggregate covers. No relations are walked, so only
			' Cliente fields take part.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary> Gets the field identified by the field index value passed in.</summary>
		''' <param name="fieldIndex">Field index value identifying which field to get the value for.</param>
		''' <param name="expressionToExecute">The expression to execute to obtain the aggregate value.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <param name="Filter">Extra filter to limit the elements to select. </param>
		''' <param name="groupByClause">Optional group specification. Can be used when retrieving vectors of data. Directives which can be set in the group by clause are limited to Having and Rollup directives. Can be null.</param>
		''' <returns>Aggregate value.</returns>
		Public Function GetScalar(ByVal fieldIndex As ClienteFieldIndex,  ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, byval groupByClause As IGroupByCollection) As Object
			' Relations are passed as Nothing, so grouping and filtering work on the Cliente
			' entity alone.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary> Gets the field identified by the field index value passed in.</summary>
		''' <param name="fieldIndex">Field index value identifying which field to get the value for.</param>
		''' <param name="expressionToExecute">The expression to execute to obtain the aggregate value.</param>
		''' <param name="aggregateToApply">The aggregate function to apply to the field.</param>
		''' <param name="Filter">Extra filter to limit the elements to select. </param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <param name="groupByClause">Optional group specification. Can be used when retrieving vectors of data. Directives which can be set in the group by clause are limited to Having and Rollup directives. Can be null.</param>
		''' <returns>Aggregate value.</returns>
		Public Overridable Function GetScalar(ByVal fieldIndex As ClienteFieldIndex, 			 ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, byval groupByClause As IGroupByCollection) As Object
			' Only one field is put in the projection, so the query reads just the column named by
			' fieldIndex.
			Dim fields as EntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' A field that already carries an expression keeps it when expressionToExecute is
			' Nothing; any non-Nothing argument replaces it. The shorter overloads pass Nothing,
			' so they never strip an expression the field comes with.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' The aggregate follows the same rule: AggregateFunction.None from the caller leaves
			' the field's own aggregate in place, and any other value overrides it. A field with
			' no aggregate takes the caller's value, None included.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			Dim dao As ClienteDAO = DAOFactory.CreateClienteDAO()
			' This runs inside the collection's Transaction when one is set, so it can see
			' uncommitted changes made through that transaction. The Shared GetMultiAsDataTable
			' cannot do this.
			Return dao.GetScalar(fields, Me.Transaction, Filter, relations, groupByClause)
		End Function


		''' <summary> Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		''' <returns>A new DAO object of the right type for the entity targeted, ClienteDAO in this case.</returns>
		Protected Overrides Function CreateDAOInstance() As Global.SD.LLBLGen.Pro.ORMSupportClasses.IDao
			' The base class obtains its DAO through this method. A new ClienteDAO is returned on
			' each call, and none is cached.
			Return DAOFactory.CreateClienteDAO()
		End Function

		''' <summary>Creates a new transaction object.</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns></returns>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As Global.SD.LLBLGen.Pro.ORMSupportClasses.ITransaction
			' A new Transaction object is built on every call from the given isolation level and
			' name.
			Return New Transaction(levelOfIsolation, name)
		End Function

	End Class
End Namespace
