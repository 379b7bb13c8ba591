Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

Namespace CollectionClasses
	''' <summary>A strongly typed collection of <see cref="ProveedorEntity"/> instances.<br/><br/></summary>
	<Serializable()> _
	Public Class ProveedorCollection
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.EntityCollectionBase(Of ProveedorEntity)

		''' <summary>CTor. Constructs an empty collection which uses a ProveedorEntityFactory.</summary>
		Public Sub New()
			' Fetches create their entities through this factory, because the DAO calls receive it
			' as EntityFactoryToUse.
			MyBase.New(New ProveedorEntityFactory())
			' __LLBLGENPRO_USER_CODE_REGION_START Constructor
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>CTor</summary>
		Public Sub New(ByVal initialContents As IList(Of ProveedorEntity))
			MyBase.New(New ProveedorEntityFactory())
			' The initial contents are kept only until the next GetMulti call, which clears them
			' unless SuppressClearInGetMulti is set.
			Me.AddRange(initialContents)
			' __LLBLGENPRO_USER_CODE_REGION_START Constructor2
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
	
		''' <summary>CTor</summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' The given factory decides which entity instances the fetch methods create, since
			' MyBase.EntityFactoryToUse is what they pass to the DAO.
			MyBase.New(entityFactoryToUse)
			' __LLBLGENPRO_USER_CODE_REGION_START Constructor3
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

        ''' <summary>Protected Constructor for deserialization.</summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            ' This constructor is required for the Serializable attribute to restore the
            ' collection. The base constructor reads the stored state.
            MyBase.New(info, context)
            ' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
            ' __LLBLGENPRO_USER_CODE_REGION_END
        End Sub

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to the many-to-one related entity of type 'EmpresaEntity' and a relation to the many-to-one related entity of type 'ImportacionEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method.</summary>
        Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity) As Boolean
            ' The short overloads use the collection's own MaxNumberOfItemsToReturn and
            ' SortClauses. They pass 0 for page number and page size, which the summary describes
            ' as an unpaged fetch.
            Return GetMultiManyToOne(empresaInstance, importacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to the many-to-one related entity of type 'EmpresaEntity' and a relation to the many-to-one related entity of type 'ImportacionEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method.</summary>
        Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
            ' Same defaults as the overload above, with the caller's filter applied alongside the
            ' related-entity restriction.
            Return GetMultiManyToOne(empresaInstance, importacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to the many-to-one related entity of type 'EmpresaEntity' and a relation to the many-to-one related entity of type 'ImportacionEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method.</summary>
        Public Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
            ' The caller supplies the limit and sort, and paging stays off with 0 and 0.
            Return GetMultiManyToOne(empresaInstance, importacionInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to the many-to-one related entity of type 'EmpresaEntity' and a relation to the many-to-one related entity of type 'ImportacionEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Overridable Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' A non-null value for either related instance is enough to take the DAO path. Both
            ' are passed on even when only one is set, so the DAO receives Nothing for the missing
            ' side.
            Dim someFieldIsUnique As Boolean = False
            someFieldIsUnique = someFieldIsUnique OrElse (empresaInstance IsNot Nothing)
            someFieldIsUnique = someFieldIsUnique OrElse (importacionInstance IsNot Nothing)

            ' When both instances are Nothing, this falls back to the base GetMulti with no
            ' relations. The Clear step in the other branch does not run on this path.
            If Not someFieldIsUnique Then
                ' no related entity given, so fetch with the filter only
                Return Me.GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
            Else
                ' With SuppressClearInGetMulti set, fetched entities are added to whatever the
                ' collection already holds, so repeated calls can accumulate results.
                If Not Me.SuppressClearInGetMulti Then
                    Me.Clear()
                End If
                Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
                ' The collection itself is handed to the DAO as the target to fill, along with its
                ' entity factory and transaction. The Boolean result is whatever the DAO returns.
                Return dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, empresaInstance, importacionInstance, pageNumber, pageSize)
            End If
        End Function

        ''' <summary>Deletes entities of matching type 'ProveedorEntity' using a relation to the many-to-one related entity of type 'EmpresaEntity' and a relation to the many-to-one related entity of type 'ImportacionEntity' </summary>
        Public Function DeleteMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity) As Integer
            ' Deletes run directly against the database through a new DAO. This collection is not
            ' passed in, so entities already loaded here remain in it after the delete.
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This method has no branch for both instances being Nothing, unlike
            ' GetMultiManyToOne. The DAO receives them exactly as given, and the Integer it
            ' returns is passed back unchanged.
            Return dao.DeleteMulti(MyBase.Transaction, empresaInstance, importacionInstance)
        End Function

        ''' <summary>Updates entities of type 'ProveedorEntity' related to the given many-to-one related entities of type 'EmpresaEntity' and 'ImportacionEntity' with the values set in entityWithNewValues.</summary>
        Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As ProveedorEntity, ByVal empresaInstance As IEntity, ByVal importacionInstance As IEntity) As Integer
            ' The two related instances select the rows, and entityWithNewValues supplies the
            ' values written. This collection is not passed to the DAO, so entities it holds are
            ' not updated by this call.
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' The update runs in the collection's transaction, so it commits or rolls back with
            ' the other work done through that transaction.
            Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, empresaInstance, importacionInstance)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteEstatusEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity) As Boolean
            ' The defaults are the collection's MaxNumberOfItemsToReturn and SortClauses, with
            ' page number and page size 0 for an unpaged fetch.
            Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteEstatusEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards to the paged form with paging turned off by 0 and 0.
            Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteEstatusEntity' over an intermediate table of type 'ApunteEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clearing happens before the DAO call. If the fetch throws, the collection is already
            ' empty unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' Paging and prefetching are separate overload families, and this paged form takes no
            ' prefetch path. It is not Overridable, so an override of the prefetch form does not
            ' change it.
            Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteEstatusInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteEstatusEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes to the Overridable prefetch form, so an override there also covers this
            ' shorter call.
            Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteEstatusEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Follows the same clear-before-fetch rule as the paged form, so a failed fetch leaves
            ' the collection already cleared.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' The prefetch path goes to the DAO together with the collection that is to be filled.
            Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteEstatusInstance, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteTipoEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity) As Boolean
            ' Uses the collection's own limit and sort, with paging off.
            Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteTipoEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with page number and page size 0, so no paging is applied.
            Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteTipoEntity' over an intermediate table of type 'PlanEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Existing contents are dropped before the fetch unless SuppressClearInGetMulti is
            ' set. A failed fetch still leaves them dropped.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This paged form is not Overridable, and only the prefetch form below can be
            ' overridden.
            Return dao.GetMultiUsingApunteTipoCollectionViaPlan(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteTipoEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Goes through the Overridable prefetch form, so an override there changes this call
            ' as well.
            Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteTipoEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Clears before the DAO call, the same way the paged form does.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' Passes the collection as the fill target, plus the caller's prefetch path.
            Return dao.GetMultiUsingApunteTipoCollectionViaPlan(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)
        End Function


        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteTipoEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity) As Boolean
            ' This variant goes through ApunteEntity rather than PlanEntity, so it can return a
            ' different set of suppliers than the ViaPlan variant for the same instance.
            Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteTipoEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with paging off by 0 and 0.
            Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteTipoEntity' over an intermediate table of type 'ApunteEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clears first unless SuppressClearInGetMulti is set. Any exception from the DAO
            ' leaves the collection cleared.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This paged form is not Overridable, unlike the prefetch form below.
            Return dao.GetMultiUsingApunteTipoCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteTipoEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes through the Overridable prefetch form, so an override there covers this
            ' overload too.
            Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ApunteTipoEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Applies the same clear-before-fetch rule as the paged form.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            Return dao.GetMultiUsingApunteTipoCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ClienteEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As IEntity) As Boolean
            ' Defaults to the collection's limit and sort, with paging off.
            Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ClienteEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with page number and page size 0.
            Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ClienteEntity' over an intermediate table of type 'PlanEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clears before the fetch unless SuppressClearInGetMulti is set, and stays cleared if
            ' the DAO call fails.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' There is no overload that takes both paging and a prefetch path. This paged form is
            ' not Overridable.
            Return dao.GetMultiUsingClienteCollectionViaPlan(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ClienteEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes through the Overridable prefetch form.
            Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ClienteEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Applies the same clear-before-fetch rule as the paged form.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            Return dao.GetMultiUsingClienteCollectionViaPlan(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, clienteInstance, prefetchPathToUse)
        End Function


        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ClienteEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity) As Boolean
            ' Reaches ClienteEntity through ApunteEntity rather than PlanEntity, using a separate
            ' DAO method.
            Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ClienteEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with paging off.
            Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ClienteEntity' over an intermediate table of type 'ApunteEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clears first unless SuppressClearInGetMulti is set, and stays cleared if the DAO
            ' throws.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This paged form is not Overridable.
            Return dao.GetMultiUsingClienteCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ClienteEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes through the Overridable prefetch form, so an override there covers this call.
            Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ClienteEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Applies the same clear-before-fetch rule as the paged form.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            Return dao.GetMultiUsingClienteCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, clienteInstance, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EmpresaEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity) As Boolean
            ' Defaults to the collection's limit and sort, with paging off. This many-to-many
            ' fetch through PlanEntity is separate from GetMultiManyToOne, which restricts on the
            ' supplier's own reference to EmpresaEntity.
            Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EmpresaEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with page number and page size 0.
            Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EmpresaEntity' over an intermediate table of type 'PlanEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clears before the fetch unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This paged form is not Overridable.
            Return dao.GetMultiUsingEmpresaCollectionViaPlan(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EmpresaEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes through the Overridable prefetch form.
            Return GetMultiManyToManyUsingEmpresaCollectionViaPlan(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EmpresaEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaPlan(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Applies the same clear-before-fetch rule as the paged form.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            Return dao.GetMultiUsingEmpresaCollectionViaPlan(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
        End Function


        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EmpresaEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity) As Boolean
            ' Reaches EmpresaEntity through ApunteEntity, using a separate DAO method from the
            ' ViaPlan variant.
            Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EmpresaEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with paging off.
            Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EmpresaEntity' over an intermediate table of type 'ApunteEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clears first unless SuppressClearInGetMulti is set, and stays cleared if the DAO
            ' throws.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This paged form is not Overridable.
            Return dao.GetMultiUsingEmpresaCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EmpresaEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes through the Overridable prefetch form.
            Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EmpresaEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Applies the same clear-before-fetch rule as the paged form.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            Return dao.GetMultiUsingEmpresaCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
        End Function


        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity) As Boolean
            ' Defaults to the collection's limit and sort, with paging off.
            Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with page number and page size 0.
            Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'ApunteEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clears before the fetch unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This paged form is not Overridable.
            Return dao.GetMultiUsingEntidadCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes through the Overridable prefetch form.
            Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Applies the same clear-before-fetch rule as the paged form.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            Return dao.GetMultiUsingEntidadCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity) As Boolean
            ' Reaches EntidadEntity through PlanEntity, using a separate DAO method from the two
            ' ApunteEntity-based variants.
            Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with paging off.
            Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'PlanEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clears first unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This paged form is not Overridable.
            Return dao.GetMultiUsingEntidadCollectionViaPlan(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes through the Overridable prefetch form.
            Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Applies the same clear-before-fetch rule as the paged form.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            Return dao.GetMultiUsingEntidadCollectionViaPlan(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
        End Function


        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'Apunte_Entity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity) As Boolean
            ' Goes through Apunte_Entity and calls GetMultiUsingEntidadCollectionViaApunte_ on the
            ' DAO. It is a different relation from
            ' GetMultiManyToManyUsingEntidadCollectionViaApunte, and the two are not
            ' interchangeable.
            Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'Apunte_Entity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with paging off.
            Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'Apunte_Entity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clears before the fetch unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This paged form is not Overridable.
            Return dao.GetMultiUsingEntidadCollectionViaApunte_(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'Apunte_Entity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes through the Overridable prefetch form.
            Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'EntidadEntity' over an intermediate table of type 'Apunte_Entity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Applies the same clear-before-fetch rule as the paged form.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            Return dao.GetMultiUsingEntidadCollectionViaApunte_(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ImportacionEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity) As Boolean
            ' This fetch through ApunteEntity is separate from GetMultiManyToOne, which restricts
            ' on the supplier's own reference to ImportacionEntity.
            Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ImportacionEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with paging off.
            Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ImportacionEntity' over an intermediate table of type 'ApunteEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clears first unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This paged form is not Overridable.
            Return dao.GetMultiUsingImportacionCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, importacionInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ImportacionEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes through the Overridable prefetch form.
            Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'ImportacionEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Applies the same clear-before-fetch rule as the paged form.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            Return dao.GetMultiUsingImportacionCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, importacionInstance, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'PlanEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity) As Boolean
            ' Defaults to the collection's limit and sort, with paging off.
            Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'PlanEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with page number and page size 0.
            Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'PlanEntity' over an intermediate table of type 'ApunteEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clears before the fetch unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This paged form is not Overridable.
            Return dao.GetMultiUsingPlanCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, planInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'PlanEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes through the Overridable prefetch form.
            Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'PlanEntity' over an intermediate table of type 'ApunteEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Applies the same clear-before-fetch rule as the paged form.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            Return dao.GetMultiUsingPlanCollectionViaApunte(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, planInstance, prefetchPathToUse)
        End Function


        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'PlanFrecuenciaTipoEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As IEntity) As Boolean
            ' Defaults to the collection's limit and sort, with paging off.
            Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'PlanFrecuenciaTipoEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with paging off.
            Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'PlanFrecuenciaTipoEntity' over an intermediate table of type 'PlanEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clears first unless SuppressClearInGetMulti is set.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This paged form is not Overridable.
            Return dao.GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, planFrecuenciaTipoInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'PlanFrecuenciaTipoEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes through the Overridable prefetch form.
            Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'PlanFrecuenciaTipoEntity' over an intermediate table of type 'PlanEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Applies the same clear-before-fetch rule as the paged form.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            Return dao.GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, planFrecuenciaTipoInstance, prefetchPathToUse)
        End Function


        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'UsuarioCamposProveedorMasterEntity' over an intermediate table of type 'UsuarioCamposProveedorMasterProveedorEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal usuarioCamposProveedorMasterInstance As IEntity) As Boolean
            ' Defaults to the collection's limit and sort, with paging off.
            Return GetMultiManyToManyUsingUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(usuarioCamposProveedorMasterInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'UsuarioCamposProveedorMasterEntity' over an intermediate table of type 'UsuarioCamposProveedorMasterProveedorEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. </summary>
        Public Function GetMultiManyToManyUsingUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal usuarioCamposProveedorMasterInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As Boolean
            ' Forwards with page number and page size 0.
            Return GetMultiManyToManyUsingUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(usuarioCamposProveedorMasterInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'UsuarioCamposProveedorMasterEntity' over an intermediate table of type 'UsuarioCamposProveedorMasterProveedorEntity'. It uses the pageNumber and the pageSize parameter to perform a paged fetch.</summary>
        Public Function GetMultiManyToManyUsingUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal usuarioCamposProveedorMasterInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
            ' Clears before the fetch unless SuppressClearInGetMulti is set, and stays cleared if
            ' the DAO throws.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' This paged form is not Overridable.
            Return dao.GetMultiUsingUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, usuarioCamposProveedorMasterInstance, pageNumber, pageSize)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'UsuarioCamposProveedorMasterEntity' over an intermediate table of type 'UsuarioCamposProveedorMasterProveedorEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Function GetMultiManyToManyUsingUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal usuarioCamposProveedorMasterInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Routes through the Overridable prefetch form.
            Return GetMultiManyToManyUsingUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(usuarioCamposProveedorMasterInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
        End Function

        ''' <summary>Gets multiple entities of type 'ProveedorEntity' by using a relation to entity of type 'UsuarioCamposProveedorMasterEntity' over an intermediate table of type 'UsuarioCamposProveedorMasterProveedorEntity'. It uses no paged fetch. For paged fetch, use the GetMulti() method. It uses the prefetch path specified. </summary>
        Public Overridable Function GetMultiManyToManyUsingUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal usuarioCamposProveedorMasterInstance As IEntity, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Applies the same clear-before-fetch rule as the paged form.
            If Not Me.SuppressClearInGetMulti Then
                Me.Clear()
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            Return dao.GetMultiUsingUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, usuarioCamposProveedorMasterInstance, prefetchPathToUse)
        End Function


        ''' <summary>Retrieves entities of type 'ProveedorEntity' as a DataTable, using the predicate 'selectFilter' and the sort clauses specified.</summary>
        ''' <remarks>If maxNumberOfItemsToReturn is bigger than 0, only the amount specified will be returned.</remarks>
        Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression) As DataTable
            ' This method is Shared, so no collection instance is involved and the result is a new
            ' DataTable, not entities. Relations default to Nothing and paging to 0 and 0.
            Return ProveedorCollection.GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
        End Function

        ''' <summary>Retrieves entities of type 'ProveedorEntity' as a DataTable, using the predicate 'selectFilter', the sort clauses and the relations specified.</summary>
        ''' <remarks>If maxNumberOfItemsToReturn is bigger than 0, only the amount specified will be returned.</remarks>
        Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
            ' Adds relations for filters that reach other entities, with paging still off.
            Return ProveedorCollection.GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
        End Function

        ''' <summary>Retrieves entities of type 'ProveedorEntity' as a DataTable, using the predicate 'selectFilter', the sort clauses and the relations specified, with a paged fetch.</summary>
        ''' <remarks>If maxNumberOfItemsToReturn is bigger than 0, only the amount specified will be returned.</remarks>
        Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
            ' No transaction is passed here, because a Shared method has no MyBase.Transaction.
            ' The read therefore runs outside any transaction a collection belongs to.
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' The DAO takes these arguments in a different order from this method: limit, sort,
            ' filter, relations, page number, page size.
            Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
        End Function

        ''' <summary>Gets the scalar value of the aggregate specified (using aggregateToApply) which applies on the field indicated by the FieldIndex specified. It uses no predicate. </summary>
        Public Function GetScalar(ByVal fieldIndex As ProveedorFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
            ' Passes no expression, filter, relations or group-by, so the aggregate covers every
            ' row.
            Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Gets the scalar value of the aggregate specified (using aggregateToApply) which applies on the field indicated by the FieldIndex specified. It uses no predicate. </summary>
        Public Function GetScalar(ByVal fieldIndex As ProveedorFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
            ' A non-null expression here replaces any expression the field already carries, as
            ' decided in the full overload.
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Gets the scalar value of the aggregate specified (using aggregateToApply) which applies on the field indicated by the FieldIndex specified. It uses a predicate 'Filter'.</summary>
        Public Function GetScalar(ByVal fieldIndex As ProveedorFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
            ' No relations are passed, so the filter has no joins to other entities to rely on.
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
        End Function

        ''' <summary>Gets the scalar value of the aggregate specified (using aggregateToApply) which applies on the field indicated by the FieldIndex specified. It uses a predicate 'Filter' and the group by clause specified.</summary>
        Public Function GetScalar(ByVal fieldIndex As ProveedorFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
            ' Relations are passed as Nothing here, even when a group-by clause is given.
            Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
        End Function

        ''' <summary>Gets the scalar value of the aggregate specified (using aggregateToApply) which applies on the field indicated by the FieldIndex specified, with the filter specified by Filter and optionally the relations collection specified. </summary>
        Public Overridable Function GetScalar(ByVal fieldIndex As ProveedorFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
            ' Exactly one field is aggregated, so the result is a single value. It comes back as
            ' Object, and the caller casts it to the type the aggregate yields.
            Dim fieldsToAggregateOn As New EntityFields(1)
            fieldsToAggregateOn(0) = EntityFieldFactory.Create(fieldIndex)
            ' The caller's expression replaces the field's own only when the field has none or the
            ' caller supplied one. Passing Nothing keeps any expression already on the field, and
            ' a non-null argument always wins.
            If fieldsToAggregateOn(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
                fieldsToAggregateOn(0).ExpressionToApply = expressionToExecute
            End If
            ' The aggregate follows the same rule: AggregateFunction.None from the caller leaves
            ' the field's own aggregate in place. For example, a field with no aggregate and a
            ' caller passing Sum ends up with Sum, while a field already set to Count and a caller
            ' passing None stays Count.
            If fieldsToAggregateOn(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
                fieldsToAggregateOn(0).AggregateFunctionToApply = aggregateToApply
            End If
            Dim dao As ProveedorDAO = DAOFactory.CreateProveedorDAO()
            ' The filter, relations and group-by collection reach the DAO unchanged. The shorter
            ' overloads pass Nothing for any of them the caller did not give.
            Return dao.GetScalar(fieldsToAggregateOn, MyBase.Transaction, Filter, relations, groupByClause)
        End Function

#Region "Custom Collection Code"
        ' __LLBLGENPRO_USER_CODE_REGION_START CustomCollectionCode
		' __LLBLGENPRO_USER_CODE_REGION_END
#End Region

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' Code in the base class gets its DAO through this method, so it uses the same DAO
			' type as the methods here.
			Return DAOFactory.CreateProveedorDAO()
		End Function
		
		''' <summary>Creates a new Transaction object</summary>
		''' <param name="levelOfIsolation">IsolationLevel to use for the transaction</param>
		''' <param name="name">Name for the transaction</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			' The isolation level and name are passed to the new Transaction as given.
			Return New Transaction(levelOfIsolation, name)
		End Function
	End Class
End Namespace
