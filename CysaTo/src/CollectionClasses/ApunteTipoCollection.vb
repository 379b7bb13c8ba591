Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Linq
Imports System.Runtime.Serialization
Imports System.Security.Permissions
Imports System.Xml.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses

Namespace CollectionClasses
    ''' <summary>
    ''' <para>General purpose collection class which holds a collection of ApunteTipoEntity objects.</para>
    ''' <remarks>Typed collection based on EntityCollectionBase, used to fetch more than 1 entity instance.</remarks>
    ''' <seealso cref="EntityCollectionBase"/>	
    ''' </summary>
    <Serializable()> _
    Public Class ApunteTipoCollection
        Inherits EntityCollectionBase(Of ApunteTipoEntity)

        ''' <summary>
        ''' CTor. Initializes a new instance of the <see cref="ApunteTipoCollection"/> class with no entities in it.
        ''' </summary>
        Public Sub New()
            ' The default factory is used for every fetch unless another factory is given to the
            ' constructor.
            MyBase.New(New ApunteTipoEntityFactory())
        End Sub

        ''' <summary>
        ''' CTor. Creates a new ApunteTipoEntity collection and adds the entities in the initialContents list to the collection.
        ''' </summary>
        ''' <param name="initialContents">The entities to add to the collection.</param>
        Public Sub New(byval initialContents As IList(Of ApunteTipoEntity))
            MyBase.New(New ApunteTipoEntityFactory())
            ' The entities are added only after the base is set up with its factory.
            Me.AddRange(initialContents)
        End Sub

        ''' <summary>
        ''' CTor. Initializes a new instance of the <see cref="ApunteTipoCollection"/> class which uses the entity factory passed.
        ''' </summary>
        ''' <param name="entityFactoryToUse">The entity factory to use.</param>
        Public Sub New ( entityFactoryToUse As IEntityFactory )
            ' The factory given here reaches every DAO fetch through EntityFactoryToUse, so it
            ' decides which entity objects are created.
            MyBase.New(entityFactoryToUse)
        End Sub

        ''' <summary>
        ''' Deserialization constructor
        ''' </summary>
        ''' <param name="info">Serialization info object</param>
        ''' <param name="context">Streaming context</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As StreamingContext)
            ' This constructor is required so a serialized collection can be rebuilt; the work is
            ' left to the base.
            MyBase.New(info, context)
        End Sub

        
#Region "MVC Methods for GetMulti"
        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="apunteEstatusInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(byval apunteEstatusInstance As IEntity) as Boolean 
            ' This uses the collection's MaxNumberOfItemsToReturn and SortClauses, so set those
            ' before calling. Page number and size 0, 0 mean no paging.
            Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="apunteEstatusInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(byval apunteEstatusInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    ' Page number and size 0, 0 return the whole result, limited only by
		    ' maxNumberOfItemsToReturn.
		    Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="apunteEstatusInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(byval apunteEstatusInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so the old contents are already gone if the fetch
            ' returns false or throws. With SuppressClearInGetMulti set, new results are loaded
            ' into Me on top of whatever it already holds.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            ' A DAO is created per call, and everything it needs is passed in the call below.
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' Me is the collection the DAO fills. Me.Transaction makes the fetch part of the
            ' collection's transaction, and Me.EntityFactoryToUse decides which entity objects get
            ' created.
            Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteEstatusInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="apunteEstatusInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(byval apunteEstatusInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' No overload takes both a prefetch path and paging, so this route always fetches
            ' unpaged.
            Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="apunteEstatusInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(byval apunteEstatusInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' Only this prefetch variant is Overridable. The unprefetched overloads go through the
            ' paged method, which is not Overridable, so an override here changes prefetch fetches
            ' only.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' The prefetch path travels with the same transaction and factory as the main fetch.
            Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteEstatusInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="clienteInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(byval clienteInstance As IEntity) as Boolean 
            ' This uses the collection's own limit and sort clauses, with 0, 0 for no paging.
            Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="clienteInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(byval clienteInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="clienteInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(byval clienteInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' Cliente is reached here through Apunte. The ViaPlan group below calls a different
            ' DAO method for the same cliente.
            Return dao.GetMultiUsingClienteCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="clienteInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(byval clienteInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' The prefetch route has no paging, and the limit and sort clauses come from the
            ' collection.
            Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="clienteInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingClienteCollectionViaApunte(byval clienteInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' This is the override point for prefetch fetches only, as in the ApunteEstatus group.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            Return dao.GetMultiUsingClienteCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="clienteInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(byval clienteInstance As IEntity) as Boolean 
            ' This uses the collection's own limit and sort clauses, with 0, 0 for no paging.
            Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="clienteInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(byval clienteInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="clienteInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(byval clienteInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' Cliente is reached here through Plan, using a different DAO method from the
            ' ViaApunte group above.
            Return dao.GetMultiUsingClienteCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="clienteInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(byval clienteInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' The prefetch route has no paging, and the limit and sort clauses come from the
            ' collection.
            Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="clienteInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingClienteCollectionViaPlan(byval clienteInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' This is the override point for prefetch fetches only, as in the ApunteEstatus group.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            Return dao.GetMultiUsingClienteCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="conceptoInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingConceptoCollectionViaConceptoApunteTipo(byval conceptoInstance As IEntity) as Boolean 
            ' This uses the collection's own limit and sort clauses, with 0, 0 for no paging.
            Return GetMultiManyToManyUsingConceptoCollectionViaConceptoApunteTipo(conceptoInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="conceptoInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingConceptoCollectionViaConceptoApunteTipo(byval conceptoInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingConceptoCollectionViaConceptoApunteTipo(conceptoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="conceptoInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingConceptoCollectionViaConceptoApunteTipo(byval conceptoInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' Concepto is reached through ConceptoApunteTipo rather than through Apunte or Plan.
            Return dao.GetMultiUsingConceptoCollectionViaConceptoApunteTipo(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, conceptoInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="conceptoInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingConceptoCollectionViaConceptoApunteTipo(byval conceptoInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' The prefetch route has no paging, and the limit and sort clauses come from the
            ' collection.
            Return GetMultiManyToManyUsingConceptoCollectionViaConceptoApunteTipo(conceptoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="conceptoInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingConceptoCollectionViaConceptoApunteTipo(byval conceptoInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' This is the override point for prefetch fetches only, as in the ApunteEstatus group.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            Return dao.GetMultiUsingConceptoCollectionViaConceptoApunteTipo(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, conceptoInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="empresaInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(byval empresaInstance As IEntity) as Boolean 
            ' This uses the collection's own limit and sort clauses, with 0, 0 for no paging.
            Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="empresaInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(byval empresaInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="empresaInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(byval empresaInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' Empresa is reached here through Plan. The ViaApunte group below uses a different DAO
            ' method.
            Return dao.GetMultiUsingEmpresaCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="empresaInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(byval empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' The prefetch route has no paging, and the limit and sort clauses come from the
            ' collection.
            Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="empresaInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(byval empresaInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' This is the override point for prefetch fetches only, as in the ApunteEstatus group.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            Return dao.GetMultiUsingEmpresaCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="empresaInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(byval empresaInstance As IEntity) as Boolean 
            ' This uses the collection's own limit and sort clauses, with 0, 0 for no paging.
            Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="empresaInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(byval empresaInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="empresaInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(byval empresaInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' Empresa is reached here through Apunte, not through Plan as in the group above.
            Return dao.GetMultiUsingEmpresaCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="empresaInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(byval empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' The prefetch route has no paging, and the limit and sort clauses come from the
            ' collection.
            Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="empresaInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(byval empresaInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' This is the override point for prefetch fetches only, as in the ApunteEstatus group.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            Return dao.GetMultiUsingEmpresaCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(byval entidadInstance As IEntity) as Boolean 
            ' This uses the collection's own limit and sort clauses, with 0, 0 for no paging.
            Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(byval entidadInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(byval entidadInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' Entidad is reached through Apunte. Two more Entidad groups follow: one with a
            ' trailing underscore and one through Plan.
            Return dao.GetMultiUsingEntidadCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(byval entidadInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' The prefetch route has no paging, and the limit and sort clauses come from the
            ' collection.
            Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte(byval entidadInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' This is the override point for prefetch fetches only, as in the ApunteEstatus group.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            Return dao.GetMultiUsingEntidadCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(byval entidadInstance As IEntity) as Boolean 
            ' This is separate from the method without the trailing underscore because it calls
            ' the DAO method with the underscore. The two must not be merged.
            Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(byval entidadInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(byval entidadInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' This calls the underscore DAO method, not the one used by the group above.
            Return dao.GetMultiUsingEntidadCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(byval entidadInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(byval entidadInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' Only this variant of the underscore group is Overridable, so an override affects
            ' prefetch fetches only.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' The prefetch fetch also goes through the underscore DAO method, matching the paged
            ' variant.
            Return dao.GetMultiUsingEntidadCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(byval entidadInstance As IEntity) as Boolean 
            ' This uses the collection's own limit and sort clauses, with 0, 0 for no paging.
            Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(byval entidadInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(byval entidadInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' Entidad is reached through Plan, which is a third DAO route alongside the two Apunte
            ' ones.
            Return dao.GetMultiUsingEntidadCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(byval entidadInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' The prefetch route has no paging, and the limit and sort clauses come from the
            ' collection.
            Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="entidadInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaPlan(byval entidadInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' This is the override point for prefetch fetches only, as in the ApunteEstatus group.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            Return dao.GetMultiUsingEntidadCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="importacionInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(byval importacionInstance As IEntity) as Boolean 
            ' This uses the collection's own limit and sort clauses, with 0, 0 for no paging.
            Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="importacionInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(byval importacionInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="importacionInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(byval importacionInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' Importacion is reached through Apunte.
            Return dao.GetMultiUsingImportacionCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, importacionInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="importacionInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(byval importacionInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' The prefetch route has no paging, and the limit and sort clauses come from the
            ' collection.
            Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="importacionInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingImportacionCollectionViaApunte(byval importacionInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' This is the override point for prefetch fetches only, as in the ApunteEstatus group.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            Return dao.GetMultiUsingImportacionCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, importacionInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="planInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(byval planInstance As IEntity) as Boolean 
            ' This uses the collection's own limit and sort clauses, with 0, 0 for no paging.
            Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="planInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(byval planInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="planInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(byval planInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' Plan is the other side here, reached through Apunte.
            Return dao.GetMultiUsingPlanCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, planInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="planInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(byval planInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' The prefetch route has no paging, and the limit and sort clauses come from the
            ' collection.
            Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="planInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingPlanCollectionViaApunte(byval planInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' This is the override point for prefetch fetches only, as in the ApunteEstatus group.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            Return dao.GetMultiUsingPlanCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, planInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="planFrecuenciaTipoInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(byval planFrecuenciaTipoInstance As IEntity) as Boolean 
            ' This uses the collection's own limit and sort clauses, with 0, 0 for no paging.
            Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="planFrecuenciaTipoInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(byval planFrecuenciaTipoInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="planFrecuenciaTipoInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(byval planFrecuenciaTipoInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' PlanFrecuenciaTipo is reached through Plan.
            Return dao.GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, planFrecuenciaTipoInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="planFrecuenciaTipoInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(byval planFrecuenciaTipoInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' The prefetch route has no paging, and the limit and sort clauses come from the
            ' collection.
            Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="planFrecuenciaTipoInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(byval planFrecuenciaTipoInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' This is the override point for prefetch fetches only, as in the ApunteEstatus group.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            Return dao.GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, planFrecuenciaTipoInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="proveedorInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(byval proveedorInstance As IEntity) as Boolean 
            ' This uses the collection's own limit and sort clauses, with 0, 0 for no paging.
            Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="proveedorInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(byval proveedorInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="proveedorInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(byval proveedorInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' Proveedor is reached through Plan. The ViaApunte group below uses a different DAO
            ' method.
            Return dao.GetMultiUsingProveedorCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="proveedorInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(byval proveedorInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' The prefetch route has no paging, and the limit and sort clauses come from the
            ' collection.
            Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="proveedorInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingProveedorCollectionViaPlan(byval proveedorInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' This is the override point for prefetch fetches only, as in the ApunteEstatus group.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            Return dao.GetMultiUsingProveedorCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, prefetchPathToUse)
        End Function


        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses.
        ''' </summary>
        ''' <param name="proveedorInstance">Entity on the other side of the m:n relation.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(byval proveedorInstance As IEntity) as Boolean 
            ' This uses the collection's own limit and sort clauses, with 0, 0 for no paging.
            Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, Me.MaxNumberOfItemsToReturn, me.SortClauses, 0, 0) 
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, without paging.
        ''' </summary>
        ''' <param name="proveedorInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(byval proveedorInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) as Boolean 
		    Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

        ''' <summary>
        ''' Fills this collection with a page of the ApunteTipoEntity objects related to the given entity through the m:n relation.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="proveedorInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="pageNumber">The page to retrieve.</param>
        ''' <param name="pageSize">The page size of the page to retrieve.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(byval proveedorInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) as Boolean 
            ' The clear comes before the query, so a failed fetch still leaves the collection
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' Proveedor is reached through Apunte, not through Plan as in the group above.
            Return dao.GetMultiUsingProveedorCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation,
        ''' using the collection's own maximum number of items and sort clauses and the prefetch path specified.
        ''' </summary>
        ''' <param name="proveedorInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="prefetchPathToUse">The prefetch path defining which related data to fetch with this query.</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(byval proveedorInstance As IEntity, prefetchPathToUse As IPrefetchPath) as Boolean
            ' The prefetch route has no paging, and the limit and sort clauses come from the
            ' collection.
            Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Fills this collection with the ApunteTipoEntity objects related to the given entity through the m:n relation, using the prefetch path specified.
        ''' The collection is cleared first unless SuppressClearInGetMulti is set.
        ''' </summary>
        ''' <param name="proveedorInstance">Entity on the other side of the m:n relation.</param>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
        ''' <param name="sortClauses">Sort clauses to specify sorting, or Nothing for an unsorted resultset.</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this query</param>
        ''' <returns>true if succeeded, false otherwise</returns>
        Public Overridable Function GetMultiManyToManyUsingProveedorCollectionViaApunte(byval proveedorInstance As IEntity, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) as Boolean 
            ' This is the override point for prefetch fetches only, as in the ApunteEstatus group.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            Return dao.GetMultiUsingProveedorCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, prefetchPathToUse)
        End Function


#End Region

#Region "MVC Methods for GetMultiAsDataTable"

        ''' <summary>
        ''' Retrieves in a DataTable which is not typed, all entities of type 'ApunteTipo' which match the filter specified. Use this method
        ''' to retrieve a set of entites in a DataTable read-only format, e.g. for use with reporting.
        ''' </summary>
        ''' <param name="selectFilter">Predicate to use as the filter for the elements to retrieve</param>
        ''' <param name="maxNumberOfItemsToReturn">Maximum number of items to retrieve or 0 for all items.</param>
        ''' <param name="sortClauses">SortClauses to sort the resultset with or null / Nothing if no sorting of the resultset is required.</param>
        ''' <returns>DataTable with loaded data.</returns>
        Public Shared Function GetMultiAsDataTable(byval selectFilter As IPredicate, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression) As DataTable
            ' No relations and no paging (0, 0) are passed, so a filter on related entities needs
            ' the overload that takes relations.
            Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
        End Function


        ''' <summary>
        ''' Retrieves in a DataTable which is not typed, all entities of type 'ApunteTipo' which match the filter specified. Use this method
        ''' to retrieve a set of entites in a DataTable read-only format, e.g. for use with reporting. Will sort the data in the DataTable
        ''' according to sort clauses specified. 
        ''' </summary>
        ''' <param name="selectFilter">Predicate to use as the filter for the elements to retrieve</param>
        ''' <param name="maxNumberOfItemsToReturn">Maximum number of items to retrieve or 0 for all items.</param>
        ''' <param name="sortClauses">SortClauses to sort the resultset with or null / Nothing if no sorting of the resultset is required.</param>
        ''' <param name="relations">the related entities to join with this entity directly</param>
        ''' <returns>DataTable with loaded data.</returns>
        Public Shared Function GetMultiAsDataTable(byval selectFilter As IPredicate, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, byval relations As IRelationCollection) As DataTable
            ' Page number and size 0, 0 turn paging off, so every matching row up to
            ' maxNumberOfItemsToReturn is returned.
            Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
        End Function


        ''' <summary>
        ''' Retrieves in a DataTable which is not typed, all entities of type 'ApunteTipo' which match the filter specified. Use this method
        ''' to retrieve a set of entites in a DataTable read-only format, e.g. for use with reporting. Allows paging of the resultset.
        ''' </summary>
        ''' <param name="selectFilter">Predicate to use as the filter for the elements to retrieve</param>
        ''' <param name="maxNumberOfItemsToReturn">Maximum number of items to retrieve or 0 for all items.</param>
        ''' <param name="sortClauses">SortClauses to sort the resultset with or null / Nothing if no sorting of the resultset is required.</param>
        ''' <param name="relations">the related entities to join with this entity directly</param>
        ''' <param name="pageNumber">The page number to retrieve.</param>
        ''' <param name="pageSize">The page size of a page, when paging is to be used.</param>
        ''' <returns>DataTable with loaded data.</returns>
        Public Shared Function GetMultiAsDataTable(byval selectFilter As IPredicate, byval maxNumberOfItemsToReturn As Long, byval sortClauses As ISortExpression, byval relations As IRelationCollection, byval pageNumber As Integer, byval pageSize As Integer) As DataTable
            ' These methods are Shared and have no collection instance, so no transaction is
            ' passed and the query runs outside any collection's transaction.
            Dim dao As ApunteTipoDAO = DAOFactory.CreateApunteTipoDAO()
            ' The DAO takes the filter after the sort clauses, not first as this method does, so
            ' keep that order when editing the call.
            Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
        End Function


#End Region


            
#Region "MVC Methods for GetScalar"
        ''' <summary>
        ''' Retrieves a single scalar value from the DB by applying the aggregate function specified on the field of an entity.
        ''' </summary>
        ''' <param name="fieldIndex">fieldIndex of the field of which will be aggregated in the resultset returned.</param>
        ''' <param name="aggregateToApply">aggregateFunction to apply to the entity field before returning the scalar primitive data.</param>
        ''' <returns>Scalar data as object.</returns>
        Public Overloads Function GetScalar(ByVal fieldIndex As ApunteTipoFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
            ' Expression, filter, relations and group-by are all Nothing. The aggregate therefore
            ' has no filter, and the field's own expression, if it has one, is kept.
            Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
        End Function


        ''' <summary>
        ''' Retrieves a single scalar value from the DB by executing the expression specified on the
        ''' field of an entity, using the aggregateFunction specified.
        ''' </summary>
        ''' <param name="fieldIndex">fieldIndex of a field of which will be used by the executeExpression in the resultset returned.</param>
        ''' <param name="expressionToExecute">Expression to execute on the entity field before returning the scalar value(s). </param>
        ''' <param name="aggregateToApply">aggregateFunction to apply to the result of the executeExpression  before returning the scalar primitive data.</param>
        ''' <returns>Scalar data as object.</returns>
        Public Overloads Function GetScalar(ByVal fieldIndex As ApunteTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
            ' No filter, relations or group-by are passed, so the aggregate is not limited to a
            ' subset of rows.
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
        End Function


        ''' <summary>
        ''' Retrieves a single scalar value from the DB by executing the expression specified on the
        ''' field of an entity, using the aggregateFunction specified. The filter specified is used to filter 
        ''' the resultset used by the aggregate.
        ''' </summary>
        ''' <param name="fieldIndex">fieldIndex of a field of which will be used in the resulting database query in aggregation.</param>
        ''' <param name="expressionToExecute">Expression to execute on the entity field before returning the scalar primitive data.</param>
        ''' <param name="aggregateToApply">aggregateFunction to apply to the entity field before returning the scalar primitive data.</param>
        ''' <param name="Filter">ExpressionFilter to use to filter the resultset the aggregate is calculated over.</param>
        ''' <returns>Scalar data as object.</returns>
        Public Overloads Function GetScalar(ByVal fieldIndex As ApunteTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
            ' Relations are Nothing, so a filter on fields of related entities needs the overload
            ' that takes relations.
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
        End Function
        

        ''' <summary>
        ''' Retrieves a single scalar value from the DB by executing the expression specified on the
        ''' field of an entity, using the aggregateFunction specified. The filter specified is 
        ''' used to filter the resultset used by the aggregate.
        ''' </summary>
        ''' <param name="fieldIndex">fieldIndex of a field of which will be used in the resulting database query in aggregation.</param>
        ''' <param name="expressionToExecute">Expression to execute on the entity field before returning the scalar primitive data.</param>
        ''' <param name="aggregateToApply">aggregateFunction to apply to the entity field before returning the scalar primitive data.</param>
        ''' <param name="Filter">ExpressionFilter to use to filter the resultset the aggregate is calculated over.</param>
        ''' <param name="groupByClause">GroupByCollection object which defines optional group by expressions.</param>
        ''' <returns>Scalar data as object.</returns>
        Public Overloads Function GetScalar(ByVal fieldIndex As ApunteTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
            ' Group-by is passed but relations are not, so grouping or filtering on related
            ' entities needs the full overload.
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
        End Function

        ''' <summary>
        ''' Retrieves a single scalar value from the DB by executing the expression specified on the
        ''' field of an entity, using the aggregateFunction specified. The filter specified is used to filter 
        ''' the resultset used by the aggregate.
        ''' </summary>
        ''' <param name="fieldIndex">fieldIndex of a field of which will be used in the resulting database query in aggregation.</param>
        ''' <param name="expressionToExecute">Expression to execute on the entity field before returning the scalar primitive data.</param>
        ''' <param name="aggregateToApply">aggregateFunction to apply to the entity field before returning the scalar primitive data.</param>
        ''' <param name="Filter">ExpressionFilter to use to filter the resultset the aggregate is calculated over.</param>
        ''' <param name="relations">RelationCollection which defines the required relations for the filters and potential sorting.</param>
        ''' <param name="groupByClause">GroupByCollection object which defines optional group by expressions.</param>
        ''' <returns>Scalar data as object.</returns>
        Public Overloads Overridable Function GetScalar(ByVal fieldIndex As ApunteTipoFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
            ' Every shorter GetScalar overload ends here, so overriding this method changes all of
            ' them.
            Dim dao As ApunteTipoDAO
            ' Exactly one field is built, and the checks below address it as fields(0), so the
            ' size must stay 1.
            Dim fields As EntityFields = New EntityFields(1)
            ' The field comes from the index passed in, and the expression and aggregate set below
            ' apply only to this field object.
            fields(0) = EntityFieldFactory.Create(fieldIndex)
            ' The caller's expression replaces the field's own only when one is given, or when the
            ' field has none. For example, a field that already carries expression E keeps E when
            ' expressionToExecute is Nothing, and gets X when X is passed. A field without an
            ' expression stays without one when Nothing is passed.
            If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
                fields(0).ExpressionToApply = expressionToExecute
            End If
            ' The aggregate follows the same rule: AggregateFunction.None from the caller keeps
            ' the field's own aggregate. For example, if the field is set to Sum and the caller
            ' passes None, Sum stays. If the caller passes Count, Count is used. If both are None,
            ' no aggregate is set on the field.
            If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
                fields(0).AggregateFunctionToApply = aggregateToApply
            End If
            ' A new DAO is made on each call, and the collection keeps no DAO between calls.
            dao=DAOFactory.CreateApunteTipoDAO()
            ' Me.Transaction is passed so the scalar query runs inside the collection's
            ' transaction when it has one. The relations must cover every entity that the filter
            ' or group-by refers to.
            Return dao.GetScalar(fields, Me.Transaction, Filter, relations, groupByClause)
        End Function
#End Region

        ''' <summary>
        ''' Creates a new DAO instance so code which is in the base class can still use the proper DAO object. 
        ''' </summary>
        ''' <returns>A new ApunteTipoDAO object</returns>
        Protected Overrides Function CreateDAOInstance() As IDao
            ' Base-class code gets its DAO here, so it works against the ApunteTipo DAO.
            Return DAOFactory.CreateApunteTipoDAO()
        End Function


        ''' <summary> Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		''' <returns>A new ITransaction instance.</returns>
        Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
            ' Transactions started by the base use the isolation level and name they are given.
            Return New Transaction(levelOfIsolation, name)
        End Function


    End Class
End Namespace
