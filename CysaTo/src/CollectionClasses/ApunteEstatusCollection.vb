' Holds ApunteEstatusEntity objects in an LLBLGen Pro self-servicing collection and fills it from
' the database through ApunteEstatusDAO. There are eight relation paths through Apunte, two of
' which end at Entidad. Each path has five overloads that lead into two workers; the short forms
' pass the collection's own MaxNumberOfItemsToReturn and SortClauses, and, where paging applies,
' zero page values. Each worker clears the collection unless SuppressClearInGetMulti is set,
' creates a fresh DAO from DAOFactory, and gives it this collection as the target along with its
' Transaction and EntityFactoryToUse. The shared GetMultiAsDataTable overloads return rows as a
' DataTable without any instance, while GetScalar builds a one-field set and asks the DAO for a
' single aggregated value.
Option Explicit On
Option Strict On
Imports System.Runtime.Serialization
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace CollectionClasses

    ''' <summary>
    ''' Polymorphic collection class for storing and retrieving Entity objects of type 'ApunteEstatusEntity'. <br/><br/>
    ''' All code for this class which is not in region 'Standard Collection Code' will be preserved.
    ''' </summary>
    <Serializable()> _
    Public Class ApunteEstatusCollection
        Inherits EntityCollectionBase(Of ApunteEstatusEntity)

        ''' <summary>
        ''' CTor. Initializes a new collection object.
        ''' </summary>
        Public Sub New()
            ' The default factory makes the collection build ApunteEstatusEntity objects; every
            ' fetch worker below passes EntityFactoryToUse on to the DAO, so this choice decides
            ' what fetched rows become.
            MyBase.New(New ApunteEstatusEntityFactory())
            ' __LLBLGENPRO_USER_CODE_REGION_START OverrideDefaultBehaviorOnCtor 
            ' __LLBLGENPRO_USER_CODE_REGION_END
        End Sub

        ''' <summary>
        ''' CTor. Initializes a new collection object, and adds the contents of the passed in list to this new collection.
        ''' </summary>
        ''' <param name="initialContents">Supplies the initial contents of this collection.</param>
        Public Sub New(ByVal initialContents As IList(Of ApunteEstatusEntity))
            ' The factory is set through the base constructor first, so the collection is fully
            ' set up before AddRange puts the initial entities into it.
            MyBase.New(New ApunteEstatusEntityFactory())
            ' Adds the given entities right after construction, so the caller gets a collection
            ' that starts with them and otherwise behaves like the parameterless form.
            Me.AddRange(initialContents)
            ' __LLBLGENPRO_USER_CODE_REGION_START OverrideDefaultBehaviorAddContents
            ' __LLBLGENPRO_USER_CODE_REGION_END
        End Sub

        ''' <summary>
        ''' CTor. Initializes a new collection object using the specified IEntityFactory object
        ''' </summary>
        ''' <param name="entityFactoryToUse">the factory to use</param>
        Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
            ' A caller-supplied factory takes the place of ApunteEstatusEntityFactory; since the
            ' fetch workers hand EntityFactoryToUse to the DAO, this factory decides which objects
            ' fetched rows are turned into.
            MyBase.New(entityFactoryToUse)
            ' __LLBLGENPRO_USER_CODE_REGION_START OverrideDefaultBehaviorAddContents
            ' __LLBLGENPRO_USER_CODE_REGION_END
        End Sub

        ''' <summary>CTor</summary>
        ''' <param name="info">Serialization info</param>
        ''' <param name="context">Serialization context</param>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            ' The class is marked Serializable, and this constructor lets the base restore the
            ' collection's state from info; removing it would break deserialization through the
            ' serialization-info path.
            MyBase.New(info, context)
            ' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor	

            ' __LLBLGENPRO_USER_CODE_REGION_END
        End Sub

#Region "Class Property Declarations"
#End Region

#Region "Standard Collection Code"
#Region "Get multi-entity collection code"
        ''============================================================================
        '' Many-to-many relation using a relation factory for the corresponding two entity
        '' collections. Entities mapped onto eachother in a m:n fashion.
        ''============================================================================
        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        ''
        '' Relation Path: ApunteEstatus<->ApunteTipo via Apunte
        ''
        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity) As Boolean

            ' Shortest form: fills this collection with ApunteEstatus entities related to
            ' apunteTipoInstance through Apunte. It uses the collection's current
            ' MaxNumberOfItemsToReturn and SortClauses with zero for page number and page size,
            ' and returns the paging worker's Boolean.
            Return Me.GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        ''' <summary>
        ''' Lets the caller choose the row limit and sort order while still taking the unpaged
        ''' route.
        ''' </summary>
        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean

            ' Adds only the two zero page values before handing over to the paging worker, so both
            ' short forms end in the same DAO call.
            Return Me.GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>
        ''' Paging worker for the ApunteTipo path, and the only ApunteTipo overload that takes page
        ''' arguments. For example, pageNumber 2 and pageSize 20 reach the DAO unchanged, together
        ''' with this collection's transaction and factory. Unlike the prefetch worker, it is not
        ''' Overridable.
        ''' </summary>
        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

            ' By default, entities already held are dropped first, so the collection reflects only
            ' this fetch. With SuppressClearInGetMulti set to True, a collection holding 3
            ' entities keeps them, and the fetched ones are added alongside.
            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            ' A new DAO is created on each call, so no DAO state is carried from one fetch to the
            ' next.
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Passing Me as the target makes the DAO fill this very collection. Passing
            ' Me.Transaction keeps the fetch inside whatever transaction the collection currently
            ' takes part in. The Boolean comes straight from the DAO.
            Return dao.GetMultiUsingApunteTipoCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)
        End Function

        ''' <summary>
        ''' Prefetch form: takes a prefetch path but no row limit, sort or page values, and fills
        ''' the first two from the collection's own properties.
        ''' </summary>
        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Goes to the four-argument prefetch worker, not the paging worker, so none of these
            ' overloads combines a prefetch path with paging.
            Return Me.GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Overridable, and the shorter prefetch overload reaches it through Me, so a subclass that
        ''' overrides it also changes what the two-argument prefetch call does.
        ''' </summary>
        Public Overridable Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

            ' Same clearing rule as the paging worker; both workers must keep it, or repeated
            ' calls would behave differently depending on which overload the caller picked.
            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Calls the DAO overload that takes prefetchPathToUse in place of page values, so
            ' entities reached by the path are fetched together with the ApunteEstatus rows,
            ' within Me.Transaction.
            Return dao.GetMultiUsingApunteTipoCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)
        End Function

        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        ''
        '' Relation Path: ApunteEstatus<->Cliente via Apunte
        ''
        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity) As Boolean

            ' Cliente path, built like the ApunteTipo one: it fetches ApunteEstatus entities
            ' linked to clienteInstance through Apunte, using the collection's limit and sort and
            ' zero page values.
            Return Me.GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean

            Return Me.GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>
        ''' Paging worker for Cliente; apart from the related entity, it differs from the other
        ''' paths only in the DAO method it calls.
        ''' </summary>
        Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' The related Cliente goes after the factory and before the page values, the same
            ' argument order every path's paging DAO call uses.
            Return dao.GetMultiUsingClienteCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return Me.GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Overridable prefetch worker for Cliente; overriding it also redirects the two-argument
        ''' Cliente prefetch overload above.
        ''' </summary>
        Public Overridable Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Clearing has already happened in this method, so the DAO receives either an empty
            ' collection or, when clearing is suppressed, the current contents to add to.
            Return dao.GetMultiUsingClienteCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, prefetchPathToUse)
        End Function

        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        ''
        '' Relation Path: ApunteEstatus<->Empresa via Apunte
        ''
        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity) As Boolean

            ' Empresa path: same defaults and forwarding, with empresaInstance as the related
            ' entity.
            Return Me.GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean

            Return Me.GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Each path calls its own pair of DAO methods, so a new relation path here needs
            ' matching paging and prefetch methods on ApunteEstatusDAO as well as its five
            ' overloads.
            Return dao.GetMultiUsingEmpresaCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return Me.GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>
        ''' Overridable prefetch worker for Empresa, kept in step with the paging worker's
        ''' clear-then-fetch order.
        ''' </summary>
        Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            Return dao.GetMultiUsingEmpresaCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
        End Function

        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        ''
        '' Relation Path: ApunteEstatus<->Entidad via Apunte_
        ''
        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity) As Boolean

            ' Entidad is reached by two separate paths. This set goes through Apunte_ and calls
            ' the DAO methods ending in ViaApunte_, so mixing it up with the set below would query
            ' the other relation.
            Return Me.GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean

            Return Me.GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Same argument order as the other paging calls, with entidadInstance as the related
            ' entity, but aimed at the Apunte_ relation.
            Return dao.GetMultiUsingEntidadCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return Me.GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Prefetch fetch over the Apunte_ relation; the path is passed through unchanged.
            Return dao.GetMultiUsingEntidadCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
        End Function

        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        ''
        '' Relation Path: ApunteEstatus<->Entidad via Apunte
        ''
        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity) As Boolean

            ' Second Entidad path, through Apunte. Its parameter types match the Apunte_ set
            ' exactly, so only the method name chooses the relation.
            Return Me.GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean

            Return Me.GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Paging fetch over the Apunte relation to Entidad, with the same transaction, factory
            ' and page handling as the other paths.
            Return dao.GetMultiUsingEntidadCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return Me.GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Prefetch counterpart for the Apunte relation to Entidad.
            Return dao.GetMultiUsingEntidadCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
        End Function

        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        ''
        '' Relation Path: ApunteEstatus<->Importacion via Apunte
        ''
        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity) As Boolean

            ' Importacion path, with the collection's own limit and sort and zero page values by
            ' default.
            Return Me.GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean

            Return Me.GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Paging call for Importacion; importacionInstance sits in the same slot the other
            ' paths use for their related entity.
            Return dao.GetMultiUsingImportacionCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, importacionInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return Me.GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        Public Overridable Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Prefetch call for Importacion, run within Me.Transaction like every other fetch
            ' here.
            Return dao.GetMultiUsingImportacionCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, importacionInstance, prefetchPathToUse)
        End Function

        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        ''
        '' Relation Path: ApunteEstatus<->Plan via Apunte
        ''
        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity) As Boolean

            ' Plan path, forwarding defaults the same way as the other paths.
            Return Me.GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean

            Return Me.GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Paging call for Plan; the result fills this collection, subject to the clearing rule
            ' above.
            Return dao.GetMultiUsingPlanCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, planInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return Me.GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        Public Overridable Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Prefetch call for Plan.
            Return dao.GetMultiUsingPlanCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, planInstance, prefetchPathToUse)
        End Function

        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        ''
        '' Relation Path: ApunteEstatus<->Proveedor via Apunte
        ''
        ''-----------------------------------------------------------------------------------------------------------------------------------------------
        Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity) As Boolean

            ' Proveedor path, the last of the eight, with the same defaults and zero page values.
            Return Me.GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean

            Return Me.GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Paging call for Proveedor.
            Return dao.GetMultiUsingProveedorCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)
        End Function

        Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            Return Me.GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
        End Function

        Public Overridable Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean

            If (Not SuppressClearInGetMulti) Then
                Me.Clear()
            End If
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Prefetch call for Proveedor; like every fetch here, it returns the DAO's Boolean
            ' without checking it.
            Return dao.GetMultiUsingProveedorCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, prefetchPathToUse)
        End Function

#End Region

#Region "Custom Collection Code"

        ''' <summary>Method used by DataBinding</summary>
        ''' <returns>A DataTable instance with the complete resultset of the passed in ResultsetFields instance, sorted and filtered according to the parameters</returns>
        Public Shared Shadows Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable

            ' Shared and declared Shadows, so it needs no collection instance and replaces any
            ' base member of that name for callers using this class; it passes Nothing for
            ' relations and zero page values to the full overload.
            Return ApunteEstatusCollection.GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
        End Function

        ''' <summary>Method used by DataBinding</summary>
        ''' <returns>A DataTable instance with the complete resultset of the passed in ResultsetFields instance, sorted and filtered according to the parameters</returns>
        Public Shared Shadows Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable

            ' Adds relations for filters that refer to fields of other entities, still without
            ' paging.
            Return ApunteEstatusCollection.GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
        End Function

        ''' <summary>Method used by DataBinding</summary>
        ''' <returns>A DataTable instance with the complete resultset of the passed in ResultsetFields instance, sorted and filtered according to the parameters</returns>
        Public Shared Shadows Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable

            ' As in the instance methods, a fresh DAO is created for the call.
            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' The DAO takes limit and sort before the filter, a different order from this method's
            ' parameters, so keep the order when editing. No transaction argument is passed, so
            ' this query isn't tied to any collection's transaction.
            Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)

        End Function

        ''' <summary>
        ''' Simplest scalar form, for example a Count over one field of ApunteEstatus with no
        ''' filter; every optional part goes as Nothing.
        ''' </summary>
        Public Overloads Function GetScalar(ByVal fieldIndex As ApunteEstatusFieldIndex, ByVal aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction) As Object
            Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>
        ''' Adds an expression to evaluate on the field before the aggregate is applied.
        ''' </summary>
        Public Overloads Function GetScalar(ByVal fieldIndex As ApunteEstatusFieldIndex, ByVal expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, ByVal aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction) As Object
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>
        ''' Adds a filter; relations and group-by stay Nothing.
        ''' </summary>
        Public Overloads Function GetScalar(ByVal fieldIndex As ApunteEstatusFieldIndex, ByVal expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, ByVal aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction, ByVal Filter As IPredicate) As Object
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
        End Function

        ''' <summary>
        ''' Adds grouping while still passing Nothing for relations, which sits before groupByClause
        ''' in the worker's parameter list.
        ''' </summary>
        Public Overloads Function GetScalar(ByVal fieldIndex As ApunteEstatusFieldIndex, ByVal expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, ByVal aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
        End Function

        ''' <summary>
        ''' Worker for all scalar forms: it runs one query and returns the single value as Object,
        ''' so callers must cast it to the field's type.
        ''' </summary>
        Public Overridable Overloads Function GetScalar(ByVal fieldIndex As ApunteEstatusFieldIndex, ByVal expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, ByVal aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
            ' A field set with room for exactly one field, since a scalar query reads a single
            ' column.
            Dim fields As IEntityFields = New EntityFields(1)
            ' Slot 0 gets the field chosen by the enum value; that column is what the expression
            ' and aggregate work on.
            fields(0) = EntityFieldFactory.Create(fieldIndex)
            ' Keeps an expression already on the field only when the caller passes none. A field
            ' with expression E and expressionToExecute Nothing keeps E; any non-Nothing argument
            ' replaces E; a field without an expression takes the argument, even Nothing.
            If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
                fields(0).ExpressionToApply = expressionToExecute
            End If
            ' Same rule for the aggregate. A field already set to an aggregate keeps it when
            ' aggregateToApply is None, while any other value, such as Sum, replaces it; a field
            ' set to None always takes the argument.
            If (fields(0).AggregateFunctionToApply = AggregateFunction.None) OrElse (aggregateToApply <> AggregateFunction.None) Then
                fields(0).AggregateFunctionToApply = aggregateToApply
            End If

            Dim dao As ApunteEstatusDAO = DAOFactory.CreateApunteEstatusDAO()
            ' Runs within Me.Transaction, the only part of the scalar query tied to this instance;
            ' filter, relations and grouping are passed exactly as the caller gave them.
            Return dao.GetScalar(fields, Me.Transaction, Filter, relations, groupByClause)
        End Function

#End Region

#Region "Included Code"

#End Region

#End Region


#Region "Custom Collection Code"
        ' __LLBLGENPRO_USER_CODE_REGION_START CustomCode
        ' __LLBLGENPRO_USER_CODE_REGION_END
#End Region


        ''' <summary>
        ''' Creates a new DAO instance so code which is in the base class can still use the proper DAO object.
        ''' This method is used instead of an override of the CreateDao() method, to using a C# 'new' keyword.
        ''' This DAO is created by the const'ed factory class (DAOFactory) inside GeneratedCode namespace, depending
        ''' on which DbSpecificCreator class was used during code generation.
        ''' </summary>
        ''' <returns></returns>
        Protected Overrides Function CreateDAOInstance() As IDao

            ' Returning ApunteEstatusDAO makes base-class code work against this entity's DAO; a
            ' new instance is created on each call.
            Return DAOFactory.CreateApunteEstatusDAO()
        End Function

        ''' <summary>
        '''  Creates a new Transaction object
        ''' </summary>
        ''' <param name="levelOfIsolation">The level of isolation.</param>
        ''' <param name="name">The name.</param>
        ''' <returns></returns>
        Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction

            ' An override of a protected member, used by the base class when it needs a
            ' transaction of its own; it returns a new Transaction with exactly the isolation
            ' level and name it was given.
            Return New Transaction(levelOfIsolation, name)
        End Function

    End Class
End Namespace
