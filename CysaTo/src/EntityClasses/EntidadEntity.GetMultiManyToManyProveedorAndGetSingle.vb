Imports System
Imports System.Collections
Imports System.Collections.Generic

Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.CollectionClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
Partial Public Class EntidadEntity
    Inherits CommonEntityBase


    ''' <summary> Retrieves in an 1:n/m:n collection all related Entity objects from the database via a relation loop using the relations fields. </summary>
    Overloads Public Overridable Function GetMultiProveedorCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ProveedorCollection
        ' The fetch runs only on first use, when forceFetch is passed, or when the always-fetch
        ' flag is set. It is skipped while the entity is being serialized, deserialized or used in
        ' a designer. In those cases the current contents are returned, which may be empty.
        If ((Not _alreadyFetchedProveedorCollectionViaPlan) Or forceFetch Or _alwaysFetchProveedorCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
            ' Enlisting the collection lets GetMulti run in this entity's transaction. A
            ' collection that is already enlisted is not added a second time.
            If Me.ParticipatesInTransaction AndAlso (Not _proveedorCollectionViaPlan.ParticipatesInTransaction) Then
                Me.Transaction.Add(_proveedorCollectionViaPlan)
            End If
            Dim filter As IPredicateExpression = New PredicateExpression()
            ' The only condition is this entity's Identidad; the relations from
            ' GetRelationsForField lead from there to the related rows. Every relation-loop fetch
            ' in this class uses the same alias literal.
            filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Identidad, "EntidadEntity__"))


            ' When forceFetch is False, the clear is suppressed and the fetched rows go into the
            ' existing contents. When forceFetch is True, the collection is emptied first.
            _proveedorCollectionViaPlan.SuppressClearInGetMulti = (Not forceFetch)
            ' If the factory is Nothing, the collection keeps its current factory. The
            ' one-argument overload passes that same factory back in.
            If entityFactoryToUse IsNot Nothing Then
                _proveedorCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse

            End If
            _proveedorCollectionViaPlan.GetMulti(filter, GetRelationsForField("ProveedorCollectionViaPlan"))
            ' This resets the flag so that later GetMulti calls made directly on the collection
            ' clear it as usual.
            _proveedorCollectionViaPlan.SuppressClearInGetMulti = False
            ' The collection counts as fetched even when no rows came back. A second call returns
            ' the empty collection without querying again unless forced.
            _alreadyFetchedProveedorCollectionViaPlan = True
        End If
        Return _proveedorCollectionViaPlan
    End Function

    ''' <summary> Sets the collection parameters for the collection for 'ProveedorCollectionViaPlan'. These settings will be taken into account
    ''' when the property ProveedorCollectionViaPlan is requested or GetMultiProveedorCollectionViaPlan is called.</summary>
    Public Overridable Sub SetCollectionParametersProveedorCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
        ' These settings only take effect on the next GetMulti. Calling this does not refetch.
        ' Pass forceFetch afterwards to apply them to data already loaded.
        Me._proveedorCollectionViaPlan.SortClauses = sortClauses
        Me._proveedorCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
    End Sub

    ''' <summary> Retrieves in an 1:n/m:n collection all related Entity objects from the database via a relation loop using the relations fields. </summary>
    Overloads Public Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ProveedorCollection
        ' This passes the collection's current factory, so a factory set by an earlier call stays
        ' in use.
        Return GetMultiProveedorCollectionViaApunte(forceFetch, _proveedorCollectionViaApunte.EntityFactoryToUse)
    End Function

    ''' <summary> Retrieves in an 1:n/m:n collection all related Entity objects from the database via a relation loop using the relations fields. </summary>
    Overloads Public Overridable Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ProveedorCollection
        ' Same gating as the other relation-loop fetches: first use, forced, or always-fetch, and
        ' never during serialization, deserialization or design mode.
        If ((Not _alreadyFetchedProveedorCollectionViaApunte) Or forceFetch Or _alwaysFetchProveedorCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
            If Me.ParticipatesInTransaction AndAlso (Not _proveedorCollectionViaApunte.ParticipatesInTransaction) Then
                Me.Transaction.Add(_proveedorCollectionViaApunte)
            End If
            Dim filter As IPredicateExpression = New PredicateExpression()
            filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Identidad, "EntidadEntity__"))


            ' Without forceFetch, the rows are added to what the collection already holds instead
            ' of replacing it.
            _proveedorCollectionViaApunte.SuppressClearInGetMulti = (Not forceFetch)
            If entityFactoryToUse IsNot Nothing Then
                _proveedorCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse

            End If
            _proveedorCollectionViaApunte.GetMulti(filter, GetRelationsForField("ProveedorCollectionViaApunte"))
            _proveedorCollectionViaApunte.SuppressClearInGetMulti = False
            ' An empty result still marks the collection as fetched.
            _alreadyFetchedProveedorCollectionViaApunte = True
        End If
        Return _proveedorCollectionViaApunte
    End Function

    ''' <summary> Sets the collection parameters for the collection for 'ProveedorCollectionViaApunte'. These settings will be taken into account
    ''' when the property ProveedorCollectionViaApunte is requested or GetMultiProveedorCollectionViaApunte is called.</summary>
    Public Overridable Sub SetCollectionParametersProveedorCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
        Me._proveedorCollectionViaApunte.SortClauses = sortClauses
        Me._proveedorCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
    End Sub

    ''' <summary> Retrieves in an 1:n/m:n collection all related Entity objects from the database via a relation loop using the relations fields. </summary>
    Overloads Public Function GetMultiProveedorCollectionViaApunte_(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ProveedorCollection
        ' Reuses the collection's current factory, so an earlier override is kept.
        Return GetMultiProveedorCollectionViaApunte_(forceFetch, _proveedorCollectionViaApunte_.EntityFactoryToUse)
    End Function

    ''' <summary> Retrieves in an 1:n/m:n collection all related Entity objects from the database via a relation loop using the relations fields. </summary>
    Overloads Public Overridable Function GetMultiProveedorCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ProveedorCollection
        If ((Not _alreadyFetchedProveedorCollectionViaApunte_) Or forceFetch Or _alwaysFetchProveedorCollectionViaApunte_) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
            If Me.ParticipatesInTransaction AndAlso (Not _proveedorCollectionViaApunte_.ParticipatesInTransaction) Then
                Me.Transaction.Add(_proveedorCollectionViaApunte_)
            End If
            Dim filter As IPredicateExpression = New PredicateExpression()
            filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Identidad, "EntidadEntity__"))


            ' Without forceFetch, the rows are added to what the collection already holds instead
            ' of replacing it.
            _proveedorCollectionViaApunte_.SuppressClearInGetMulti = (Not forceFetch)
            If entityFactoryToUse IsNot Nothing Then
                _proveedorCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse

            End If
            _proveedorCollectionViaApunte_.GetMulti(filter, GetRelationsForField("ProveedorCollectionViaApunte_"))
            _proveedorCollectionViaApunte_.SuppressClearInGetMulti = False
            ' An empty result still marks the collection as fetched.
            _alreadyFetchedProveedorCollectionViaApunte_ = True
        End If
        Return _proveedorCollectionViaApunte_
    End Function

    ''' <summary> Sets the collection parameters for the collection for 'ProveedorCollectionViaApunte_'. These settings will be taken into account
    ''' when the property ProveedorCollectionViaApunte_ is requested or GetMultiProveedorCollectionViaApunte_ is called.</summary>
    Public Overridable Sub SetCollectionParametersProveedorCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
        Me._proveedorCollectionViaApunte_.SortClauses = sortClauses
        Me._proveedorCollectionViaApunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
    End Sub

    ''' <summary> Retrieves in an 1:n/m:n collection all related Entity objects from the database via a relation loop using the relations fields. </summary>
    Overloads Public Function GetMultiUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection
        ' Reuses the collection's current factory, so an earlier override is kept.
        Return GetMultiUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad(forceFetch, _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad.EntityFactoryToUse)
    End Function

    ''' <summary> Retrieves in an 1:n/m:n collection all related Entity objects from the database via a relation loop using the relations fields. </summary>
    Overloads Public Overridable Function GetMultiUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection
        If ((Not _alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad) Or forceFetch Or _alwaysFetchUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
            If Me.ParticipatesInTransaction AndAlso (Not _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad.ParticipatesInTransaction) Then
                Me.Transaction.Add(_usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad)
            End If
            Dim filter As IPredicateExpression = New PredicateExpression()
            filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Identidad, "EntidadEntity__"))


            ' Without forceFetch, the rows are added to what the collection already holds instead
            ' of replacing it.
            _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad.SuppressClearInGetMulti = (Not forceFetch)
            If entityFactoryToUse IsNot Nothing Then
                _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad.EntityFactoryToUse = entityFactoryToUse

            End If
            _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad.GetMulti(filter, GetRelationsForField("UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad"))
            _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad.SuppressClearInGetMulti = False
            ' An empty result still marks the collection as fetched.
            _alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad = True
        End If
        Return _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad
    End Function

    ''' <summary> Sets the collection parameters for the collection for 'UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad'. These settings will be taken into account
    ''' when the property UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad is requested or GetMultiUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad is called.</summary>
    Public Overridable Sub SetCollectionParametersUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
        Me._usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad.SortClauses = sortClauses
        Me._usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
    End Sub

    ''' <summary> Retrieves in an 1:n/m:n collection all related Entity objects from the database via a relation loop using the relations fields. </summary>
    Overloads Public Function GetMultiUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection
        ' Reuses the collection's current factory, so an earlier override is kept.
        Return GetMultiUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad(forceFetch, _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad.EntityFactoryToUse)
    End Function

    ''' <summary> Retrieves in an 1:n/m:n collection all related Entity objects from the database via a relation loop using the relations fields. </summary>
    Overloads Public Overridable Function GetMultiUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection
        If ((Not _alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad) Or forceFetch Or _alwaysFetchUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
            If Me.ParticipatesInTransaction AndAlso (Not _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad.ParticipatesInTransaction) Then
                Me.Transaction.Add(_usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad)
            End If
            Dim filter As IPredicateExpression = New PredicateExpression()
            filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Identidad, "EntidadEntity__"))


            ' Without forceFetch, the rows are added to what the collection already holds instead
            ' of replacing it.
            _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad.SuppressClearInGetMulti = (Not forceFetch)
            If entityFactoryToUse IsNot Nothing Then
                _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad.EntityFactoryToUse = entityFactoryToUse

            End If
            _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad.GetMulti(filter, GetRelationsForField("UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad"))
            _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad.SuppressClearInGetMulti = False
            ' An empty result still marks the collection as fetched.
            _alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad = True
        End If
        Return _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad
    End Function

    ''' <summary> Sets the collection parameters for the collection for 'UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad'. These settings will be taken into account
    ''' when the property UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad is requested or GetMultiUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad is called.</summary>
    Public Overridable Sub SetCollectionParametersUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
        Me._usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad.SortClauses = sortClauses
        Me._usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
    End Sub

    ''' <summary> Retrieves a single related entity of type 'EmpresaEntity' using a relation of type 'n:1'.</summary>
    Public Overridable Function GetSingleEmpresa() As EmpresaEntity
        ' Without forceFetch, a company already fetched is returned from memory unless
        ' always-fetch is set.
        Return GetSingleEmpresa(False)
    End Function

    ''' <summary> Retrieves a single related entity of type 'EmpresaEntity' using a relation of type 'n:1'.</summary>
    Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
        If ((Not _alreadyFetchedEmpresa) Or forceFetch Or _alwaysFetchEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
            Dim wasSuccesful As Boolean
            ' When this returns False, no query is made. Whether the result is Nothing or an empty
            ' entity then depends on the ReturnsNewIfNotFound setting.
            Dim shouldLazyLoad As Boolean = Me.CheckIfLazyLoadingShouldOccur(Relations.EmpresaEntityUsingIdempresa)
            Dim newEntity As EmpresaEntity = New EmpresaEntity()
            ' The temporary entity joins the transaction before FetchUsingPK, so the read runs on
            ' the transaction's connection.
            If Me.ParticipatesInTransaction Then
                Me.Transaction.Add(newEntity)
            End If
            wasSuccesful = False
            If shouldLazyLoad Then
                ' Idempresa is this entity's foreign key. A key with no matching row leaves
                ' wasSuccesful False.
                wasSuccesful = newEntity.FetchUsingPK(Me.Idempresa)
            End If
            If wasSuccesful Then
                ' If a context is active, the context's instance for that row is used instead of
                ' the one just loaded. This keeps a single object per row within the context.
                If Me.ActiveContext IsNot Nothing Then
                    newEntity = CType(Me.ActiveContext.[Get](newEntity), EmpresaEntity)
                End If
                Me.Empresa = newEntity
            Else
                ' When nothing was loaded, the relation gets an empty new entity instead of
                ' Nothing. If no load was attempted, a company that is already set is kept.
                If Me._empresaReturnsNewIfNotFound Then
                    If shouldLazyLoad OrElse ((Not shouldLazyLoad) AndAlso (Me._empresa Is Nothing)) Then
                        Me.Empresa = newEntity
                    End If
                Else
                    ' Without ReturnsNewIfNotFound, a failed or skipped load clears the reference,
                    ' even one set earlier.
                    Me.Empresa = Nothing
                End If
            End If
            ' Only a successful load marks the company as fetched. After a miss, the next call
            ' queries again.
            _alreadyFetchedEmpresa = wasSuccesful
            ' A temporary entity that found no row is taken back out of the transaction so it is
            ' not carried along with it.
            If Me.ParticipatesInTransaction AndAlso (Not wasSuccesful) Then
                Me.Transaction.Remove(newEntity)
            End If
        End If
        Return _empresa
    End Function

    ''' <summary> Retrieves a single related entity of type 'EntidadTipoEntity' using a relation of type 'n:1'.</summary>
    Public Overridable Function GetSingleEntidadTipo() As EntidadTipoEntity
        ' Without forceFetch, a type already fetched is returned from memory unless always-fetch
        ' is set.
        Return GetSingleEntidadTipo(False)
    End Function

    ''' <summary> Retrieves a single related entity of type 'EntidadTipoEntity' using a relation of type 'n:1'.</summary>
    Public Overridable Function GetSingleEntidadTipo(ByVal forceFetch As Boolean) As EntidadTipoEntity
        If ((Not _alreadyFetchedEntidadTipo) Or forceFetch Or _alwaysFetchEntidadTipo) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
            Dim wasSuccesful As Boolean
            ' When this returns False, no query is made. Whether the result is Nothing or an empty
            ' entity then depends on the ReturnsNewIfNotFound setting.
            Dim shouldLazyLoad As Boolean = Me.CheckIfLazyLoadingShouldOccur(Relations.EntidadTipoEntityUsingIdentidadTipo)
            Dim newEntity As EntidadTipoEntity = New EntidadTipoEntity()
            ' The temporary entity joins the transaction before FetchUsingPK, so the read runs on
            ' the transaction's connection.
            If Me.ParticipatesInTransaction Then
                Me.Transaction.Add(newEntity)
            End If
            wasSuccesful = False
            If shouldLazyLoad Then
                ' IdentidadTipo is this entity's foreign key. A key with no matching row leaves
                ' wasSuccesful False.
                wasSuccesful = newEntity.FetchUsingPK(Me.IdentidadTipo)
            End If
            If wasSuccesful Then
                ' If a context is active, the context's instance for that row is used instead of
                ' the one just loaded.
                If Me.ActiveContext IsNot Nothing Then
                    newEntity = CType(Me.ActiveContext.[Get](newEntity), EntidadTipoEntity)
                End If
                Me.EntidadTipo = newEntity
            Else
                ' When nothing was loaded, the relation gets an empty new entity instead of
                ' Nothing. If no load was attempted, a type that is already set is kept.
                If Me._entidadTipoReturnsNewIfNotFound Then
                    If shouldLazyLoad OrElse ((Not shouldLazyLoad) AndAlso (Me._entidadTipo Is Nothing)) Then
                        Me.EntidadTipo = newEntity
                    End If
                Else
                    ' Without ReturnsNewIfNotFound, a failed or skipped load clears the reference,
                    ' even one set earlier.
                    Me.EntidadTipo = Nothing
                End If
            End If
            ' Only a successful load marks the type as fetched. After a miss, the next call
            ' queries again.
            _alreadyFetchedEntidadTipo = wasSuccesful
            ' A temporary entity that found no row is taken back out of the transaction.
            If Me.ParticipatesInTransaction AndAlso (Not wasSuccesful) Then
                Me.Transaction.Remove(newEntity)
            End If
        End If
        Return _entidadTipo
    End Function

    ''' <summary> AddInternalsToContext implementation. Adds all internally present entity objects on this entity to the context, by calling AddToContext()
    ''' on the active context for that entity.
    ''' Will traverse internal collections too and will skip entity collection properties.</summary>
    Protected Overrides Sub AddInternalsToContext()
        ' The collections are used here without a Nothing check, so all of them must exist before
        ' this runs. A collection added to the class needs a line here as well.
        _alarmaEntidad.ActiveContext = Me.ActiveContext
        _apunte_.ActiveContext = Me.ActiveContext
        _apunte.ActiveContext = Me.ActiveContext
        _plan.ActiveContext = Me.ActiveContext
        _usuarioCamposEntidadBancoMasterEntidad.ActiveContext = Me.ActiveContext
        _usuarioCamposEntidadCajaMasterEntidad.ActiveContext = Me.ActiveContext
        _alarmaCollectionViaAlarmaEntidad.ActiveContext = Me.ActiveContext
        _apunteEstatusCollectionViaApunte.ActiveContext = Me.ActiveContext
        _apunteEstatusCollectionViaApunte_.ActiveContext = Me.ActiveContext
        _apunteTipoCollectionViaApunte_.ActiveContext = Me.ActiveContext
        _apunteTipoCollectionViaPlan.ActiveContext = Me.ActiveContext
        _apunteTipoCollectionViaApunte.ActiveContext = Me.ActiveContext
        _clienteCollectionViaApunte.ActiveContext = Me.ActiveContext
        _clienteCollectionViaPlan.ActiveContext = Me.ActiveContext
        _clienteCollectionViaApunte_.ActiveContext = Me.ActiveContext
        _empresaCollectionViaPlan.ActiveContext = Me.ActiveContext
        _empresaCollectionViaApunte.ActiveContext = Me.ActiveContext
        _empresaCollectionViaApunte_.ActiveContext = Me.ActiveContext
        _importacionCollectionViaApunte.ActiveContext = Me.ActiveContext
        _importacionCollectionViaApunte_.ActiveContext = Me.ActiveContext
        _planCollectionViaApunte_.ActiveContext = Me.ActiveContext
        _planCollectionViaApunte.ActiveContext = Me.ActiveContext
        _planFrecuenciaTipoCollectionViaPlan.ActiveContext = Me.ActiveContext
        _proveedorCollectionViaPlan.ActiveContext = Me.ActiveContext
        _proveedorCollectionViaApunte.ActiveContext = Me.ActiveContext
        _proveedorCollectionViaApunte_.ActiveContext = Me.ActiveContext
        _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad.ActiveContext = Me.ActiveContext
        _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad.ActiveContext = Me.ActiveContext
        ' The two n:1 references stay Nothing until they are fetched or assigned, so they are
        ' checked first.
        If Not _empresa Is Nothing Then
            _empresa.ActiveContext = Me.ActiveContext
        End If
        If Not _entidadTipo Is Nothing Then
            _entidadTipo.ActiveContext = Me.ActiveContext
        End If
    End Sub

    ''' <summary> Performs the insert action of a new Entity to the persistent storage, which is done through the DAO object which
    ''' is mapped onto this Entity object. </summary>
    ''' <returns> true if Insert succeeded or false otherwise </returns>
    Protected Overrides Function InsertEntity() As Boolean
        ' The DAO receives this entity's Transaction, so the insert takes part in it when one is
        ' set.
        Dim dao As DaoClasses.EntidadDAO = CType(Me.CreateDAOInstance(), DaoClasses.EntidadDAO)
        Return dao.AddNew(Me.Fields, Me.Transaction)
    End Function

    ''' <summary> Performs the update action on an entity in the persistent storage, which is done through the DAO object which
    ''' is mapped onto this Entity object. </summary>
    ''' <returns> true if Update succeeded or false otherwise </returns>
    Protected Overrides Function UpdateEntity() As Boolean
        ' The DAO receives this entity's Transaction, so the update takes part in it when one is
        ' set.
        Dim dao As DaoClasses.EntidadDAO = CType(Me.CreateDAOInstance(), DaoClasses.EntidadDAO)
        Return dao.UpdateExisting(Me.Fields, Me.Transaction)
    End Function

    ''' <summary> Performs the update action on an entity in the persistent storage, which is done through the DAO object which
    ''' is mapped onto this Entity object. The predicate expression piece will be used to narrow the scope of the update.</summary>
    ''' <returns> true if succeeded, false otherwise </returns>
    ''' <remarks>Be aware that when the query filter causes the removal of the related entity, the fields of the new related entity will
    ''' be reset! If you need these fields, be sure to save the current related entity to a buffer variable before actually setting the related
    ''' entity to Nothing. After setting the related entity, set the related entity again using the buffer variable.</remarks>
    Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
        Dim dao As DaoClasses.EntidadDAO = CType(Me.CreateDAOInstance(), DaoClasses.EntidadDAO)
        ' The restriction is passed to the DAO together with the fields, so the update applies
        ' only where it holds.
        Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
    End Function

    ''' <summary> Initializes the class members</summary>
    Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
        OnInitializing()
        ' Fields must exist before IsNew and the members are set up.
        Me.Fields = CreateFields()
        ' A freshly built entity has no stored row yet, so it starts out new.
        Me.IsNew = True

        Me.Validator = validatorToUse
        Me.InitClassMembers()

        OnInitialized()
    End Sub

    ''' <summary> Creates the Fields object and assigns it to the class wide accessible field 'Fields'</summary>
    Protected Overridable Function CreateFields() As IEntityFields
        ' The field set is built for EntityType.EntidadEntity. Any other value here would give the
        ' entity another table's fields.
        Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.EntidadEntity)
    End Function

    ''' <summary> Creates the <see cref="ITransaction">ITransaction</see> instance required for this entity.</summary>
    ''' <param name="levelOfIsolation">The level of isolation.</param>
    ''' <param name="name">The name.</param>
    Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
        ' The isolation level and name are passed through unchanged.
        Return New Transaction(levelOfIsolation, name)
    End Function

    ''' <summary> Creates a new instance of the TypedDefaultValue class, an ITypeDefaultValue implementation.</summary>
    Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
        Return New TypeDefaultValue()
    End Function

    ''' <summary> Creates a dictionary of all related entities of this entity and the relatedEntities. 
    ''' The relatedEntities dictionary is keyed on the PropertyDescriptor of the related entity and contains 
    ''' the reference to the entity related to this entity (1:1/n:1) or the collection of entities
    ''' (1:n/m:n) related to this entity.
    ''' </summary>
    Public Overrides Function GetRelatedData() As System.Collections.Generic.Dictionary(Of String, Object)
        ' Keys are the relation property names. Dictionary.Add throws on a repeated key, so each
        ' name may appear only once. Values for Empresa and EntidadTipo can be Nothing when they
        ' are not loaded.
        Dim dictionaryToAddTo As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
        dictionaryToAddTo.Add("Empresa", _empresa)
        dictionaryToAddTo.Add("EntidadTipo", _entidadTipo)
        dictionaryToAddTo.Add("AlarmaEntidad", _alarmaEntidad)
        dictionaryToAddTo.Add("Apunte_", _apunte_)
        dictionaryToAddTo.Add("Apunte", _apunte)
        dictionaryToAddTo.Add("Plan", _plan)
        dictionaryToAddTo.Add("UsuarioCamposEntidadBancoMasterEntidad", _usuarioCamposEntidadBancoMasterEntidad)
        dictionaryToAddTo.Add("UsuarioCamposEntidadCajaMasterEntidad", _usuarioCamposEntidadCajaMasterEntidad)
        dictionaryToAddTo.Add("AlarmaCollectionViaAlarmaEntidad", _alarmaCollectionViaAlarmaEntidad)
        dictionaryToAddTo.Add("ApunteEstatusCollectionViaApunte", _apunteEstatusCollectionViaApunte)
        dictionaryToAddTo.Add("ApunteEstatusCollectionViaApunte_", _apunteEstatusCollectionViaApunte_)
        dictionaryToAddTo.Add("ApunteTipoCollectionViaApunte_", _apunteTipoCollectionViaApunte_)
        dictionaryToAddTo.Add("ApunteTipoCollectionViaPlan", _apunteTipoCollectionViaPlan)
        dictionaryToAddTo.Add("ApunteTipoCollectionViaApunte", _apunteTipoCollectionViaApunte)
        dictionaryToAddTo.Add("ClienteCollectionViaApunte", _clienteCollectionViaApunte)
        dictionaryToAddTo.Add("ClienteCollectionViaPlan", _clienteCollectionViaPlan)
        dictionaryToAddTo.Add("ClienteCollectionViaApunte_", _clienteCollectionViaApunte_)
        dictionaryToAddTo.Add("EmpresaCollectionViaPlan", _empresaCollectionViaPlan)
        dictionaryToAddTo.Add("EmpresaCollectionViaApunte", _empresaCollectionViaApunte)
        dictionaryToAddTo.Add("EmpresaCollectionViaApunte_", _empresaCollectionViaApunte_)
        dictionaryToAddTo.Add("ImportacionCollectionViaApunte", _importacionCollectionViaApunte)
        dictionaryToAddTo.Add("ImportacionCollectionViaApunte_", _importacionCollectionViaApunte_)
        dictionaryToAddTo.Add("PlanCollectionViaApunte_", _planCollectionViaApunte_)
        dictionaryToAddTo.Add("PlanCollectionViaApunte", _planCollectionViaApunte)
        dictionaryToAddTo.Add("PlanFrecuenciaTipoCollectionViaPlan", _planFrecuenciaTipoCollectionViaPlan)
        dictionaryToAddTo.Add("ProveedorCollectionViaPlan", _proveedorCollectionViaPlan)
        dictionaryToAddTo.Add("ProveedorCollectionViaApunte", _proveedorCollectionViaApunte)
        dictionaryToAddTo.Add("ProveedorCollectionViaApunte_", _proveedorCollectionViaApunte_)
        dictionaryToAddTo.Add("UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad", _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad)
        dictionaryToAddTo.Add("UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad", _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad)
        Return dictionaryToAddTo
    End Function

    ''' <summary> Initializes the class and fetches the data of the entity with the given primary key into this entity.</summary>
    ''' <param name="identidad">PK value for the Entidad whose data should be fetched into this object</param>
    ''' <param name="prefetchPathToUse">The prefetch path to use while fetching</param>
    ''' <param name="validator">The validator object for this EntidadEntity</param>
    Protected Overridable Sub InitClassFetch(ByVal identidad As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
        OnInitializing()
        Me.Validator = validator
        ' In this path the members are initialized before Fields is created, which is the reverse
        ' of InitClassEmpty.
        Me.InitClassMembers()
        Me.Fields = CreateFields()

        ' The two Nothing arguments leave those Fetch options unset. Only the key and the prefetch
        ' path are used.
        Dim wasSuccess As Boolean = Fetch(identidad, prefetchPathToUse, Nothing, Nothing)
        ' If no row was found for identidad, the entity stays marked as new, i.e. not yet stored.
        Me.IsNew = (Not wasSuccess)

        OnInitialized()
    End Sub

End Class
End Namespace
