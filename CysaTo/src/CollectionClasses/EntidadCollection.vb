' Loads, deletes and updates Entidad rows through LLBLGen Pro's self-servicing collection base,
' sending each database call to a fresh EntidadDAO from DAOFactory and passing along this
' collection's Transaction. Queries that fill the collection are filtered either by up to two
' related entities (empresa, entidadTipo) or by one entity reached through a linking table
' (AlarmaEntidad, Apunte, Plan and the two UsuarioCampos masters). Each query family is a set of
' overloads that fill in defaults and funnel into one worker, which clears the current contents
' unless SuppressClearInGetMulti is set and then hands the collection itself to the DAO. Shared
' DataTable queries and scalar aggregates go through the same DAO type without changing the
' collection's contents.
Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.RelationClasses
Imports CysaTo.EntityClasses

Namespace CollectionClasses

	''' <summary>
	''' Marked serializable so the collection and its entities can be written and read by .NET's
	''' formatter-based serialization; the protected constructor further down is the matching
	''' deserialization entry point.
	''' </summary>
	<Serializable()> _
	Public Class EntidadCollection
		Inherits EntityCollectionBase(Of EntidadEntity)
		
		''' <summary>
		''' Default constructor that builds a new EntidadEntityFactory, so entities the base class
		''' creates while loading come out as EntidadEntity instances.
		''' </summary>
		Public Sub New()
			MyBase.New(New EntidadEntityFactory)
		End Sub
		
		''' <summary>
		''' Seeds the collection from an existing list, using the same EntidadEntityFactory as the
		''' default constructor.
		''' </summary>
		Public Sub New(ByVal initialContents As Generic.IList(Of EntidadEntity))
			MyBase.New(New EntidadEntityFactory)
			' Runs only after the base constructor has returned, so the items go into a collection
			' that already has its factory in place.
			Me.AddRange(initialContents)
		End Sub
		
		''' <summary>
		''' Accepts any IEntityFactory, for callers that want the base class to create a different
		''' entity type, for example a subclass of EntidadEntity, while loading.
		''' </summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			MyBase.New(entityFactoryToUse)
		End Sub
		
		''' <summary>
		''' Serialization constructor that hands the stored SerializationInfo straight to the base
		''' class, which rebuilds the contents; it is protected because only the serializer and
		''' subclasses should call it.
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
''' <summary>
''' Shortest many-to-one form: it uses the collection's own MaxNumberOfItemsToReturn and
''' SortClauses, applies no extra filter, and sets page number and page size to 0 so no page is
''' selected.
''' </summary>
Public Overloads Function [GetMultiManyToOne](empresaInstance As IEntity, entidadTipoInstance As IEntity) As Boolean
   Return GetMultiManyToOne(empresaInstance, entidadTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Nothing, 0, 0)
End Function
''' <summary>
''' Same as the two-argument form, but it passes the caller's predicate as an extra filter that is
''' combined with the two related entities.
''' </summary>
Public Overloads Function [GetMultiManyToOne](empresaInstance As IEntity, entidadTipoInstance As IEntity, Filter As IPredicateExpression) As Boolean
   Return GetMultiManyToOne(empresaInstance, entidadTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, Filter, 0, 0)
End Function
''' <summary>
''' Lets the caller set the row limit and sort order while keeping paging off (page number and size
''' both 0).
''' </summary>
Public Overloads Function [GetMultiManyToOne](empresaInstance As IEntity, entidadTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, Filter As IPredicateExpression) As Boolean
   Return GetMultiManyToOne(empresaInstance, entidadTipoInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)

End Function
''' <summary>
''' Worker for all many-to-one loads and the only overload of that family a subclass can override.
''' Either related entity may be Nothing; the query is narrowed only by the ones that are supplied.
''' Example: empresaInstance set and entidadTipoInstance Nothing takes the DAO path below with
''' Nothing in the second slot, while both Nothing takes the plain GetMulti branch.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToOne](empresaInstance As IEntity, entidadTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, Filter As IPredicateExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    ' Captured as flags so the both-missing test below reads as a single check.
    Dim useEmpresaInstance As Boolean = Not (empresaInstance Is Nothing)
    Dim useEntidadTipoInstance As Boolean = Not (entidadTipoInstance Is Nothing)
    ' With no related entity there is nothing to join on, so the call becomes an ordinary
    ' filtered, sorted and paged GetMulti without relations.
    If Not useEmpresaInstance AndAlso Not useEntidadTipoInstance Then
        ' Returns before the clear step below, so on this path any clearing of the existing
        ' contents is left to the inherited GetMulti.
        Return Me.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
    End If
	' By default a load replaces the current contents; setting SuppressClearInGetMulti lets
	' repeated loads add to what is already held.
	If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	' A new DAO is created for each call, so no DAO state carries over between calls on the same
	' collection.
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	' Passes Me as the target collection and EntityFactoryToUse so the DAO creates entities of the
	' configured type; the Boolean result is returned to the caller unchanged.
	Return dao.GetMulti(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, Filter, empresaInstance, entidadTipoInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Deletes the Entidad rows that match the given related entities directly through the DAO, inside
''' this collection's transaction; it neither reads nor changes the collection's in-memory contents.
''' </summary>
Public Overloads Function [DeleteMultiManyToOne](empresaInstance As IEntity, entidadTipoInstance As IEntity) As Integer
   Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   ' Unlike the GetMulti worker there is no both-Nothing branch here: both instances are passed to
   ' the DAO exactly as given, and the DAO's Integer result is returned.
   Return dao.DeleteMulti(Me.Transaction, empresaInstance, entidadTipoInstance)
End Function
''' <summary>
''' Applies the field values of entityWithNewValues to the rows that match the related entities,
''' through the DAO and not through the entities already loaded in this collection.
''' </summary>
Public Overloads Function [UpdateMultiManyToOne](entityWithNewValues As EntidadEntity, empresaInstance As IEntity, entidadTipoInstance As IEntity) As Integer
   Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   ' Note the argument order: the DAO takes the entity with the new values first and the
   ' transaction second, the reverse of the order DeleteMulti uses.
   Return dao.UpdateMulti(entityWithNewValues, Me.Transaction, empresaInstance, entidadTipoInstance)
End Function
''' <summary>
''' Loads the Entidad rows linked through AlarmaEntidad to the given alarma entity, using the
''' collection's default limit and sort order with paging off.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingAlarmaCollectionViaAlarmaEntidad](alarmaInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingAlarmaCollectionViaAlarmaEntidad(alarmaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
''' <summary>
''' Caller chooses limit and sort; page number and size are set to 0, so this goes to the paged
''' worker with no page selected.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingAlarmaCollectionViaAlarmaEntidad](alarmaInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
	Return GetMultiManyToManyUsingAlarmaCollectionViaAlarmaEntidad(alarmaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for the AlarmaEntidad link. It is not Overridable, unlike the prefetch worker of
''' the same name, so a subclass can change only the prefetch path of this family.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingAlarmaCollectionViaAlarmaEntidad](alarmaInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    ' Clears before loading so the result holds only Entidad rows for this alarma, unless the
    ' caller has turned clearing off to gather results from several loads.
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	' A fresh DAO for this call only, matching every other query method in the class.
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	' The collection, its transaction and its entity factory go to the DAO together with the
	' alarma entity and the paging values, and the DAO's Boolean result is returned as is.
	Return dao.GetMultiUsingAlarmaCollectionViaAlarmaEntidad(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, alarmaInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch form using the collection's defaults; this family has no paging parameters on the
''' prefetch side, so paging cannot be combined with a prefetch path here.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingAlarmaCollectionViaAlarmaEntidad](alarmaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Return GetMultiManyToManyUsingAlarmaCollectionViaAlarmaEntidad(alarmaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker: it loads the same alarma-linked rows as the paged worker, and the
''' prefetch path lets related entities be fetched in the same operation.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingAlarmaCollectionViaAlarmaEntidad](alarmaInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    ' Same clear-unless-suppressed rule as the paged worker, so both routes leave the collection
    ' in the same starting state before loading.
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	' Calls the prefetch overload of the DAO method, which takes the prefetch path in place of the
	' page number and size.
	Return dao.GetMultiUsingAlarmaCollectionViaAlarmaEntidad(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, alarmaInstance, prefetchPathToUse)
End Function
''' <summary>
''' Entry point for loading Entidad rows linked through Apunte to an apunteEstatus entity; it fills
''' in the collection's limit and sort order and turns paging off.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteEstatusCollectionViaApunte](apunteEstatusInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingApunteEstatusCollectionViaApunte](apunteEstatusInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for the apunteEstatus-via-Apunte query; the wrappers above reach it with page
''' number and size both 0.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteEstatusCollectionViaApunte](apunteEstatusInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteEstatusInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch variant with default limit and sort order, forwarding to the four-argument worker
''' below.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteEstatusCollectionViaApunte](apunteEstatusInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for the apunteEstatus-via-Apunte join; clearing follows
''' SuppressClearInGetMulti exactly as in the paged worker.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingApunteEstatusCollectionViaApunte](apunteEstatusInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteEstatusInstance, prefetchPathToUse)
End Function
''' <summary>
''' Same shape as the ViaApunte family above but bound to
''' GetMultiUsingApunteEstatusCollectionViaApunte_ on the DAO, which is a separate DAO method from
''' the one without the trailing underscore.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteEstatusCollectionViaApunte_](apunteEstatusInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte_(apunteEstatusInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingApunteEstatusCollectionViaApunte_](apunteEstatusInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte_(apunteEstatusInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker; its only difference from the ViaApunte worker is which DAO method it calls, so the
''' two must not be swapped when editing.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteEstatusCollectionViaApunte_](apunteEstatusInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	' Forwards to the underscore-suffixed DAO method with the same argument order as the other
	' paged workers.
	Return dao.GetMultiUsingApunteEstatusCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteEstatusInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Defaults-only prefetch entry for the underscore-suffixed apunteEstatus query.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteEstatusCollectionViaApunte_](apunteEstatusInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte_(apunteEstatusInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for the underscore-suffixed apunteEstatus join.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingApunteEstatusCollectionViaApunte_](apunteEstatusInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingApunteEstatusCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteEstatusInstance, prefetchPathToUse)
End Function
''' <summary>
''' Loads Entidad rows related to an apunteTipo entity through the underscore-suffixed Apunte path,
''' with default limit and sort order and no paging.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaApunte_](apunteTipoInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte_(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaApunte_](apunteTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte_(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for apunteTipo via Apunte_; the contents are cleared, unless suppressed, before the
''' DAO fills the collection.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaApunte_](apunteTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingApunteTipoCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry that takes the collection's MaxNumberOfItemsToReturn and SortClauses as its
''' defaults.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaApunte_](apunteTipoInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte_(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for apunteTipo via Apunte_.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaApunte_](apunteTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingApunteTipoCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)
End Function
''' <summary>
''' apunteTipo query that joins through Plan and not through Apunte, so for the same apunteTipo
''' entity it can return different Entidad rows from the two Apunte-based families.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaPlan](apunteTipoInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaPlan](apunteTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for apunteTipo via Plan.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaPlan](apunteTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	' Calls GetMultiUsingApunteTipoCollectionViaPlan with the usual eight arguments: transaction,
	' target collection, limit, sort, factory, related entity, page number and page size.
	Return dao.GetMultiUsingApunteTipoCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for apunteTipo via Plan, using the collection's defaults.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaPlan](apunteTipoInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for apunteTipo via Plan.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaPlan](apunteTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingApunteTipoCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)
End Function
''' <summary>
''' apunteTipo query through Apunte without the underscore, bound to its own DAO method apart from
''' the Apunte_ family above.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaApunte](apunteTipoInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaApunte](apunteTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for apunteTipo via Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaApunte](apunteTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingApunteTipoCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for apunteTipo via Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaApunte](apunteTipoInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for apunteTipo via Apunte.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingApunteTipoCollectionViaApunte](apunteTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingApunteTipoCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)
End Function
''' <summary>
''' Loads Entidad rows linked through Apunte to a cliente entity, with defaults for limit and sort
''' order and paging off.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingClienteCollectionViaApunte](clienteInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingClienteCollectionViaApunte](clienteInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for cliente via Apunte. To fetch, say, the second page of 20 rows a caller passes
''' pageNumber 2 and pageSize 20; the wrappers pass 0 and 0.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingClienteCollectionViaApunte](clienteInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingClienteCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for cliente via Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingClienteCollectionViaApunte](clienteInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for cliente via Apunte.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingClienteCollectionViaApunte](clienteInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingClienteCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, prefetchPathToUse)
End Function
''' <summary>
''' cliente query joined through Plan.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingClienteCollectionViaPlan](clienteInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingClienteCollectionViaPlan](clienteInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for cliente via Plan.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingClienteCollectionViaPlan](clienteInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingClienteCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for cliente via Plan.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingClienteCollectionViaPlan](clienteInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for cliente via Plan.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingClienteCollectionViaPlan](clienteInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingClienteCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, prefetchPathToUse)
End Function
''' <summary>
''' cliente query bound to the underscore-suffixed Apunte DAO method.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingClienteCollectionViaApunte_](clienteInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingClienteCollectionViaApunte_(clienteInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingClienteCollectionViaApunte_](clienteInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingClienteCollectionViaApunte_(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for cliente via Apunte_.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingClienteCollectionViaApunte_](clienteInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingClienteCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for cliente via Apunte_.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingClienteCollectionViaApunte_](clienteInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingClienteCollectionViaApunte_(clienteInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for cliente via Apunte_.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingClienteCollectionViaApunte_](clienteInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingClienteCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, clienteInstance, prefetchPathToUse)
End Function
''' <summary>
''' Loads Entidad rows related to an empresa entity through Plan; this is separate from
''' GetMultiManyToOne, which takes empresa as a direct many-to-one filter.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaPlan](empresaInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaPlan](empresaInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for empresa via Plan.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaPlan](empresaInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingEmpresaCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for empresa via Plan.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaPlan](empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for empresa via Plan.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaPlan](empresaInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingEmpresaCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
End Function
''' <summary>
''' empresa query joined through Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaApunte](empresaInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaApunte](empresaInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for empresa via Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaApunte](empresaInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingEmpresaCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for empresa via Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaApunte](empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for empresa via Apunte.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaApunte](empresaInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingEmpresaCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
End Function
''' <summary>
''' empresa query bound to the underscore-suffixed Apunte DAO method.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaApunte_](empresaInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingEmpresaCollectionViaApunte_(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaApunte_](empresaInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingEmpresaCollectionViaApunte_(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for empresa via Apunte_.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaApunte_](empresaInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingEmpresaCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for empresa via Apunte_.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaApunte_](empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingEmpresaCollectionViaApunte_(empresaInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for empresa via Apunte_.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingEmpresaCollectionViaApunte_](empresaInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingEmpresaCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
End Function
''' <summary>
''' Loads Entidad rows linked through Apunte to an importacion entity, using the collection's
''' defaults.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingImportacionCollectionViaApunte](importacionInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingImportacionCollectionViaApunte](importacionInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for importacion via Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingImportacionCollectionViaApunte](importacionInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingImportacionCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, importacionInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for importacion via Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingImportacionCollectionViaApunte](importacionInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for importacion via Apunte.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingImportacionCollectionViaApunte](importacionInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingImportacionCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, importacionInstance, prefetchPathToUse)
End Function
''' <summary>
''' importacion query bound to the underscore-suffixed Apunte DAO method.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingImportacionCollectionViaApunte_](importacionInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingImportacionCollectionViaApunte_(importacionInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingImportacionCollectionViaApunte_](importacionInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingImportacionCollectionViaApunte_(importacionInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for importacion via Apunte_.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingImportacionCollectionViaApunte_](importacionInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingImportacionCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, importacionInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for importacion via Apunte_.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingImportacionCollectionViaApunte_](importacionInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingImportacionCollectionViaApunte_(importacionInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for importacion via Apunte_.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingImportacionCollectionViaApunte_](importacionInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingImportacionCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, importacionInstance, prefetchPathToUse)
End Function
''' <summary>
''' Loads Entidad rows related to a plan entity through the underscore-suffixed Apunte path; in this
''' family the underscore variant appears before the plain one.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingPlanCollectionViaApunte_](planInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingPlanCollectionViaApunte_(planInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingPlanCollectionViaApunte_](planInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingPlanCollectionViaApunte_(planInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for plan via Apunte_.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingPlanCollectionViaApunte_](planInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingPlanCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, planInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for plan via Apunte_.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingPlanCollectionViaApunte_](planInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingPlanCollectionViaApunte_(planInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for plan via Apunte_.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingPlanCollectionViaApunte_](planInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingPlanCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, planInstance, prefetchPathToUse)
End Function
''' <summary>
''' plan query through Apunte without the underscore.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingPlanCollectionViaApunte](planInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingPlanCollectionViaApunte](planInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for plan via Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingPlanCollectionViaApunte](planInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingPlanCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, planInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for plan via Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingPlanCollectionViaApunte](planInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for plan via Apunte.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingPlanCollectionViaApunte](planInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingPlanCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, planInstance, prefetchPathToUse)
End Function
''' <summary>
''' Loads Entidad rows related to a planFrecuenciaTipo entity through Plan, with the collection's
''' defaults and paging off.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan](planFrecuenciaTipoInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan](planFrecuenciaTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for planFrecuenciaTipo via Plan.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan](planFrecuenciaTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, planFrecuenciaTipoInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for planFrecuenciaTipo via Plan.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan](planFrecuenciaTipoInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for planFrecuenciaTipo via Plan.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan](planFrecuenciaTipoInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, planFrecuenciaTipoInstance, prefetchPathToUse)
End Function
''' <summary>
''' Loads Entidad rows related to a proveedor entity through Plan.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaPlan](proveedorInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaPlan](proveedorInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for proveedor via Plan.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaPlan](proveedorInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingProveedorCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for proveedor via Plan.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaPlan](proveedorInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for proveedor via Plan.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaPlan](proveedorInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingProveedorCollectionViaPlan(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, prefetchPathToUse)
End Function
''' <summary>
''' proveedor query joined through Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaApunte](proveedorInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaApunte](proveedorInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for proveedor via Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaApunte](proveedorInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingProveedorCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for proveedor via Apunte.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaApunte](proveedorInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for proveedor via Apunte.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaApunte](proveedorInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingProveedorCollectionViaApunte(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, prefetchPathToUse)
End Function
''' <summary>
''' proveedor query bound to the underscore-suffixed Apunte DAO method.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaApunte_](proveedorInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingProveedorCollectionViaApunte_(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaApunte_](proveedorInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
   Return GetMultiManyToManyUsingProveedorCollectionViaApunte_(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function
''' <summary>
''' Paged worker for proveedor via Apunte_.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaApunte_](proveedorInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingProveedorCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for proveedor via Apunte_.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaApunte_](proveedorInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
   Return GetMultiManyToManyUsingProveedorCollectionViaApunte_(proveedorInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for proveedor via Apunte_.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingProveedorCollectionViaApunte_](proveedorInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
   Return dao.GetMultiUsingProveedorCollectionViaApunte_(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, proveedorInstance, prefetchPathToUse)
End Function
''' <summary>
''' Loads Entidad rows linked to a usuarioCamposEntidadBancoMaster entity through its own linking
''' entity, with the collection's default limit and sort order.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad](usuarioCamposEntidadBancoMasterInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad(usuarioCamposEntidadBancoMasterInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
''' <summary>
''' Caller-chosen limit and sort order, with page number and size set to 0.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad](usuarioCamposEntidadBancoMasterInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
	Return GetMultiManyToManyUsingUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad(usuarioCamposEntidadBancoMasterInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function

''' <summary>
''' Paged worker for the usuarioCamposEntidadBancoMaster link; like the other paged workers it
''' clears first unless suppressed.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad](usuarioCamposEntidadBancoMasterInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioCamposEntidadBancoMasterInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for the usuarioCamposEntidadBancoMaster link.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad](usuarioCamposEntidadBancoMasterInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Return GetMultiManyToManyUsingUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad(usuarioCamposEntidadBancoMasterInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for the usuarioCamposEntidadBancoMaster link.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad](usuarioCamposEntidadBancoMasterInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
    Return dao.GetMultiUsingUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioCamposEntidadBancoMasterInstance, prefetchPathToUse)
End Function
''' <summary>
''' Loads Entidad rows linked to a usuarioCamposEntidadCajaMaster entity, the counterpart of the
''' banco family above, joined through its own linking entity.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad](usuarioCamposEntidadCajaMasterInstance As IEntity) As Boolean
   Return GetMultiManyToManyUsingUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad(usuarioCamposEntidadCajaMasterInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, 0, 0)
End Function
Public Overloads Function [GetMultiManyToManyUsingUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad](usuarioCamposEntidadCajaMasterInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
	Return GetMultiManyToManyUsingUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad(usuarioCamposEntidadCajaMasterInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
End Function

''' <summary>
''' Paged worker for the usuarioCamposEntidadCajaMaster link.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad](usuarioCamposEntidadCajaMasterInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	Return dao.GetMultiUsingUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioCamposEntidadCajaMasterInstance, pageNumber, pageSize)
End Function
''' <summary>
''' Prefetch entry for the usuarioCamposEntidadCajaMaster link.
''' </summary>
Public Overloads Function [GetMultiManyToManyUsingUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad](usuarioCamposEntidadCajaMasterInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean
	Return GetMultiManyToManyUsingUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad(usuarioCamposEntidadCajaMasterInstance, Me.MaxNumberOfItemsToReturn, Me.SortClauses, prefetchPathToUse)
End Function
''' <summary>
''' Overridable prefetch worker for the usuarioCamposEntidadCajaMaster link.
''' </summary>
Public Overridable Overloads Function [GetMultiManyToManyUsingUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad](usuarioCamposEntidadCajaMasterInstance As IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, prefetchPathToUse As IPrefetchPath) As Boolean
    If Not Me.SuppressClearInGetMulti Then
        Me.Clear()
    End If
    Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
    Return dao.GetMultiUsingUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad(Me.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, Me.EntityFactoryToUse, usuarioCamposEntidadCajaMasterInstance, prefetchPathToUse)
End Function
''' <summary>
''' Base-class hook for inherited operations that need a DAO; it returns the same EntidadDAO type
''' the methods above create, so inherited and local calls go to the same data access code.
''' </summary>
Protected Overrides Function CreateDAOInstance() As IDao
	Return DAOFactory.CreateEntidadDAO()
End Function
''' <summary>
''' Base-class hook that builds a Transaction from the requested isolation level and name, so
''' transactions the base class starts use this project's Transaction type.
''' </summary>
Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
	Return New Transaction(levelOfIsolation, name)
End Function
''' <summary>
''' Shared, so it needs no collection instance; it passes no relations and sets page number and size
''' to 0.
''' </summary>
Public Overloads Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
	Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
End Function
''' <summary>
''' Adds relations, which let selectFilter refer to fields of joined entities, and keeps paging off.
''' </summary>
Public Overloads Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
	Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
End Function
''' <summary>
''' Worker for the DataTable queries. Because it is Shared there is no Me.Transaction to pass, so
''' the query never joins a transaction of a collection instance.
''' </summary>
Public Overloads Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	' The DAO takes the limit and sort clauses before the filter, which is a different order from
	' this method's own parameter list.
	Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
End Function
''' <summary>
''' Returns a single aggregated value for one Entidad field, with no expression, filter, relations
''' or grouping.
''' </summary>
Public Overloads Function GetScalar(ByVal fieldIndex As EntidadFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
	Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
End Function
''' <summary>
''' Adds an expression to evaluate on the field before the aggregate is applied.
''' </summary>
Public Overloads Function GetScalar(ByVal fieldIndex As EntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
	Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
End Function
''' <summary>
''' Adds a filter predicate; relations and group-by stay Nothing.
''' </summary>
Public Overloads Function GetScalar(ByVal fieldIndex As EntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
	Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
End Function
''' <summary>
''' Adds a group-by collection. In the call below, the fifth argument is relations and is set to
''' Nothing, while groupByClause moves to sixth place.
''' </summary>
Public Overloads Function GetScalar(ByVal fieldIndex As EntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
	' The argument order must match the six-parameter worker, because relations and groupByClause
	' take different types and cannot be swapped.
	Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
End Function
''' <summary>
''' Builds a one-field EntityFields, merges the caller's expression and aggregate into that field,
''' then asks the DAO for the scalar inside this collection's transaction. The collection's contents
''' are not changed.
''' </summary>
Public Overridable Overloads Function GetScalar(ByVal fieldIndex As EntidadFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
	' One field, so the select returns one column and its value is the scalar the caller asked
	' for.
	Dim fields As EntityFields = New EntityFields(1)
	' The field comes from the factory, so it may already have an expression or aggregate set
	' before the caller's values are merged in below.
	fields(0) = EntityFieldFactory.Create(fieldIndex)
	' The caller's expression replaces the field's only when the caller supplies one; passing
	' Nothing keeps any expression the field already has and never clears it.
	If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
		fields(0).ExpressionToApply = expressionToExecute
	End If
	' The same rule applies to aggregates. Example: if the field arrives with Sum set and the
	' caller passes AggregateFunction.None, Sum stays; if the caller passes Count, Count is used.
	If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
		fields(0).AggregateFunctionToApply = aggregateToApply
	End If
	' A fresh DAO runs the query, as in the load methods above.
	Dim dao As EntidadDAO = DAOFactory.CreateEntidadDAO()
	' The DAO's result is returned as Object; the caller casts it to the type the aggregate
	' produces.
	Return dao.GetScalar(fields, Me.Transaction, Filter, relations, groupByClause)
End Function
	End Class
End Namespace
