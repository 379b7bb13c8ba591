' Loads the Usuario and UsuarioCamposEmpresaMaster collections that reach an Empresa through a
' linking table. It also supplies the Empresa-specific overrides used by CommonEntityBase for
' persistence, context handling and initialization. Each GetMulti method fills a collection field
' on demand: it filters on this entity's Idempresa, joins through the relations registered under
' the collection's own name, and then sets a per-collection fetched flag so later calls return the
' cached instance. The SetCollectionParameters methods change the sort and row limit used by the
' next load. InitClassEmpty and InitClassFetch are the two construction paths, and they differ in
' whether Fields is created before or after InitClassMembers.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	Partial Public Class EmpresaEntity
        Inherits CommonEntityBase


        ''' <summary>
        ''' Returns the Usuario entities linked to this Empresa through ChangeLog rows. It always
        ''' returns the same collection instance, so a reference obtained earlier sees the contents
        ''' of any later reload rather than a new object.
        ''' </summary>
        Public Overridable Function GetMultiUsuarioCollectionViaChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As UsuarioCollection
            ' A load happens when the collection was never loaded, when forceFetch is True, or
            ' when the always-fetch flag is set. It is skipped during serialization, during
            ' deserialization and in design mode, and then the current contents are returned
            ' unchanged. Example: a second call with forceFetch False and always-fetch False sends
            ' no query and returns the cached collection.
            If ((Not _alreadyFetchedUsuarioCollectionViaChangeLog) Or forceFetch Or _alwaysFetchUsuarioCollectionViaChangeLog) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
                ' When this entity is inside a transaction, the collection is enlisted in it
                ' before querying so the read runs within that transaction. The
                ' ParticipatesInTransaction check keeps the collection from being added a second
                ' time on repeated loads.
                If ParticipatesInTransaction AndAlso Not _usuarioCollectionViaChangeLog.ParticipatesInTransaction Then
                    Transaction.Add(CType(_usuarioCollectionViaChangeLog, ITransactionalElement))
                End If
                Dim filter As IPredicateExpression = New PredicateExpression()
                ' The predicate compares the Empresa primary key to this entity's Idempresa. It is
                ' tagged with the alias EmpresaEntity__, so it targets the aliased Empresa table
                ' in the join instead of the Usuario rows being returned.
                filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Idempresa, "EmpresaEntity__"))
                ' Gets the join path registered under the property name: from Usuario, through
                ' ChangeLog, to Empresa. The string must match the registered name exactly, or no
                ' relations are found for this collection.
                Dim relations As IRelationCollection = GetRelationsForField("UsuarioCollectionViaChangeLog")
                ' With forceFetch False the collection is not cleared before loading, so an
                ' always-fetch reload adds rows to the existing contents. With forceFetch True the
                ' collection is cleared first and its contents are replaced.
                _usuarioCollectionViaChangeLog.SuppressClearInGetMulti = Not forceFetch
                ' A Nothing factory leaves the collection's existing factory in place and does not
                ' clear it.
                If entityFactoryToUse IsNot Nothing Then
                    _usuarioCollectionViaChangeLog.EntityFactoryToUse = entityFactoryToUse
                End If
                _usuarioCollectionViaChangeLog.GetMulti(filter, relations)
                ' Restored right after the load so that direct GetMulti calls on the collection
                ' clear it as usual. If GetMulti throws, this reset and the fetched flag below are
                ' both skipped, and the next call tries the load again.
                _usuarioCollectionViaChangeLog.SuppressClearInGetMulti=False
                ' Set only after a completed load. From here on, calls without forceFetch or
                ' always-fetch return the cached collection.
                _alreadyFetchedUsuarioCollectionViaChangeLog = True
            End If
            Return _usuarioCollectionViaChangeLog
        End Function

        ''' <summary>
        ''' Stores the sort order and the maximum row count on the collection, where the
        ''' collection's fetch reads them. They only affect a load that happens after this call, so
        ''' when the collection is already loaded a forced fetch is needed before they show.
        ''' </summary>
        Public Overridable Sub SetCollectionParametersUsuarioCollectionViaChangeLog(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
            _usuarioCollectionViaChangeLog.SortClauses=sortClauses
            _usuarioCollectionViaChangeLog.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
        End Sub

        ''' <summary>
        ''' Passes the collection's current factory. As a result the factory stays as it is, and
        ''' when that factory is Nothing the check in the two-argument overload skips the assignment
        ''' entirely.
        ''' </summary>
        Public Function GetMultiUsuarioCollectionViaEmpresaUsuario(ByVal forceFetch As Boolean) As UsuarioCollection
            Return GetMultiUsuarioCollectionViaEmpresaUsuario(forceFetch, _usuarioCollectionViaEmpresaUsuario.EntityFactoryToUse)
        End Function

        ''' <summary>
        ''' Follows the same on-demand pattern as the ChangeLog method but joins Usuario to Empresa
        ''' through EmpresaUsuario. Its own fetched and always-fetch flags keep its cache separate
        ''' from the other Usuario collections.
        ''' </summary>
        Public Overridable Function GetMultiUsuarioCollectionViaEmpresaUsuario(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As UsuarioCollection
            If ((Not _alreadyFetchedUsuarioCollectionViaEmpresaUsuario) Or forceFetch Or _alwaysFetchUsuarioCollectionViaEmpresaUsuario) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
                If ParticipatesInTransaction AndAlso Not _usuarioCollectionViaEmpresaUsuario.ParticipatesInTransaction Then
                    Transaction.Add(CType(_usuarioCollectionViaEmpresaUsuario, ITransactionalElement))
                End If
                Dim filter As IPredicateExpression = New PredicateExpression()
                filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Idempresa, "EmpresaEntity__"))
                ' The relation set for EmpresaUsuario is looked up by this collection's property
                ' name, not by the name of the linking table.
                Dim relations As IRelationCollection = GetRelationsForField("UsuarioCollectionViaEmpresaUsuario")
                ' As with the other collections, the contents are kept unless forceFetch is True.
                ' An always-fetch reload without forceFetch therefore adds rows to what is already
                ' loaded.
                _usuarioCollectionViaEmpresaUsuario.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _usuarioCollectionViaEmpresaUsuario.EntityFactoryToUse = entityFactoryToUse
                End If
                _usuarioCollectionViaEmpresaUsuario.GetMulti(filter, relations)
                _usuarioCollectionViaEmpresaUsuario.SuppressClearInGetMulti=False
                _alreadyFetchedUsuarioCollectionViaEmpresaUsuario = True
            End If
            Return _usuarioCollectionViaEmpresaUsuario
        End Function

        Public Overridable Sub SetCollectionParametersUsuarioCollectionViaEmpresaUsuario(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
            _usuarioCollectionViaEmpresaUsuario.SortClauses=sortClauses
            _usuarioCollectionViaEmpresaUsuario.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
        End Sub

        ''' <summary>
        ''' Uses the collection's present factory, which leaves the factory unchanged and keeps it
        ''' out of the hands of the caller.
        ''' </summary>
        Public Function GetMultiUsuarioCollectionViaImportacion(ByVal forceFetch As Boolean) As UsuarioCollection
            Return GetMultiUsuarioCollectionViaImportacion(forceFetch, _usuarioCollectionViaImportacion.EntityFactoryToUse)
        End Function

        ''' <summary>
        ''' Loads the Usuario entities linked to this Empresa through Importacion rows. The cache,
        ''' transaction enlistment and clear-suppression rules are the same as for the other Usuario
        ''' collections.
        ''' </summary>
        Public Overridable Function GetMultiUsuarioCollectionViaImportacion(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As UsuarioCollection
            If ((Not _alreadyFetchedUsuarioCollectionViaImportacion) Or forceFetch Or _alwaysFetchUsuarioCollectionViaImportacion) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
                If ParticipatesInTransaction AndAlso Not _usuarioCollectionViaImportacion.ParticipatesInTransaction Then
                    Transaction.Add(CType(_usuarioCollectionViaImportacion, ITransactionalElement))
                End If
                Dim filter As IPredicateExpression = New PredicateExpression()
                filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Idempresa, "EmpresaEntity__"))
                ' The name selects the Usuario to Importacion to Empresa join path, so the filter
                ' on Idempresa reaches Usuario rows through the import records.
                Dim relations As IRelationCollection = GetRelationsForField("UsuarioCollectionViaImportacion")
                _usuarioCollectionViaImportacion.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _usuarioCollectionViaImportacion.EntityFactoryToUse = entityFactoryToUse
                End If
                _usuarioCollectionViaImportacion.GetMulti(filter, relations)
                _usuarioCollectionViaImportacion.SuppressClearInGetMulti=False
                _alreadyFetchedUsuarioCollectionViaImportacion = True
            End If
            Return _usuarioCollectionViaImportacion
        End Function

        ''' <summary>
        ''' Takes effect on the next load of the Importacion-based collection only. The other
        ''' Usuario collections keep their own sort and limit settings.
        ''' </summary>
        Public Overridable Sub SetCollectionParametersUsuarioCollectionViaImportacion(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
            _usuarioCollectionViaImportacion.SortClauses=sortClauses
            _usuarioCollectionViaImportacion.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
        End Sub

        ''' <summary>
        ''' Forwards to the two-argument overload with the collection's current factory, so calling
        ''' this version never changes the factory.
        ''' </summary>
        Public Function GetMultiUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal forceFetch As Boolean) As UsuarioCamposEmpresaMasterCollection
            Return GetMultiUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(forceFetch, _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa.EntityFactoryToUse)
        End Function

        ''' <summary>
        ''' Loads UsuarioCamposEmpresaMaster entities through the UsuarioCamposEmpresaMasterEmpresa
        ''' linking table. The flow is identical to the Usuario collections, with the Idempresa
        ''' filter on the Empresa end of the join.
        ''' </summary>
        Public Overridable Function GetMultiUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As UsuarioCamposEmpresaMasterCollection
            If ((Not _alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa) Or forceFetch Or _alwaysFetchUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa) AndAlso Not IsSerializing AndAlso Not IsDeserializing AndAlso Not InDesignMode Then
                If ParticipatesInTransaction AndAlso Not _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa.ParticipatesInTransaction Then
                    Transaction.Add(CType(_usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa, ITransactionalElement))
                End If
                Dim filter As IPredicateExpression = New PredicateExpression()
                filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Idempresa, "EmpresaEntity__"))
                ' The relation key is the full property name, including the linking entity,
                ' because that is the name under which this join path is registered.
                Dim relations As IRelationCollection = GetRelationsForField("UsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa")
                _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa.EntityFactoryToUse = entityFactoryToUse
                End If
                _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa.GetMulti(filter, relations)
                _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa.SuppressClearInGetMulti=False
                _alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa = True
            End If
            Return _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa
        End Function

        ''' <summary>
        ''' Sets the sort and row limit used for the next load of this collection, which happens
        ''' through its GetMulti method or through a forced fetch.
        ''' </summary>
        Public Overridable Sub SetCollectionParametersUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
            _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa.SortClauses=sortClauses
            _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
        End Sub

        ''' <summary>
        ''' Gives every related collection and every many-to-many collection field this entity's
        ''' context. Entities those collections fetch later are then handled in the same context as
        ''' this entity. A collection field added to the class needs a matching line here and an
        ''' entry in GetRelatedData.
        ''' </summary>
        Protected Overrides Sub AddInternalsToContext()
            _alarma.ActiveContext = MyBase.ActiveContext
            _apunte.ActiveContext = MyBase.ActiveContext
            _changeLog.ActiveContext = MyBase.ActiveContext
            _cliente.ActiveContext = MyBase.ActiveContext
            _conceptoGrupo.ActiveContext = MyBase.ActiveContext
            _diaNoLaborableMaster.ActiveContext = MyBase.ActiveContext
            _empresaUsuario.ActiveContext = MyBase.ActiveContext
            _entidad.ActiveContext = MyBase.ActiveContext
            _grupoEmpresaEmpresa.ActiveContext = MyBase.ActiveContext
            _importacion.ActiveContext = MyBase.ActiveContext
            _plan.ActiveContext = MyBase.ActiveContext
            _proveedor.ActiveContext = MyBase.ActiveContext
            _usuarioCamposClienteMaster.ActiveContext = MyBase.ActiveContext
            _usuarioCamposEmpresaMasterEmpresa.ActiveContext = MyBase.ActiveContext
            _usuarioCamposEntidadBancoMaster.ActiveContext = MyBase.ActiveContext
            _usuarioCamposEntidadCajaMaster.ActiveContext = MyBase.ActiveContext
            _usuarioCamposProveedorMaster.ActiveContext = MyBase.ActiveContext
            _alarmaIconCollectionViaAlarma.ActiveContext = MyBase.ActiveContext
            _alarmaTipoCollectionViaAlarma.ActiveContext = MyBase.ActiveContext
            _apunteEstatusCollectionViaApunte.ActiveContext = MyBase.ActiveContext
            _apunteTipoCollectionViaApunte.ActiveContext = MyBase.ActiveContext
            _apunteTipoCollectionViaPlan.ActiveContext = MyBase.ActiveContext
            _changeLogAccionTipoCollectionViaChangeLog.ActiveContext = MyBase.ActiveContext
            _changeLogAreaCollectionViaChangeLog.ActiveContext = MyBase.ActiveContext
            _clienteCollectionViaPlan.ActiveContext = MyBase.ActiveContext
            _clienteCollectionViaApunte.ActiveContext = MyBase.ActiveContext
            _entidadCollectionViaApunte.ActiveContext = MyBase.ActiveContext
            _entidadCollectionViaPlan.ActiveContext = MyBase.ActiveContext
            _entidadCollectionViaApunte_.ActiveContext = MyBase.ActiveContext
            _entidadTipoCollectionViaEntidad.ActiveContext = MyBase.ActiveContext
            _grupoEmpresaCollectionViaGrupoEmpresaEmpresa.ActiveContext = MyBase.ActiveContext
            _importacionCollectionViaApunte.ActiveContext = MyBase.ActiveContext
            _importacionCollectionViaProveedor.ActiveContext = MyBase.ActiveContext
            _importacionCollectionViaCliente.ActiveContext = MyBase.ActiveContext
            _importacionAplicacionCollectionViaImportacion.ActiveContext = MyBase.ActiveContext
            _planCollectionViaApunte.ActiveContext = MyBase.ActiveContext
            _planFrecuenciaTipoCollectionViaPlan.ActiveContext = MyBase.ActiveContext
            _proveedorCollectionViaPlan.ActiveContext = MyBase.ActiveContext
            _proveedorCollectionViaApunte.ActiveContext = MyBase.ActiveContext
            _usuarioCollectionViaChangeLog.ActiveContext = MyBase.ActiveContext
            _usuarioCollectionViaEmpresaUsuario.ActiveContext = MyBase.ActiveContext
            _usuarioCollectionViaImportacion.ActiveContext = MyBase.ActiveContext
            _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa.ActiveContext = MyBase.ActiveContext
        End Sub

        ''' <summary>
        ''' Creates a DAO on each call and casts it to EmpresaDAO. The cast throws
        ''' InvalidCastException if CreateDAOInstance returns another DAO type. The current Fields
        ''' are inserted within the entity's Transaction.
        ''' </summary>
        Protected Overrides Function InsertEntity() As Boolean
            Dim dao As EmpresaDAO = CType(CreateDAOInstance(), EmpresaDAO)
            Return dao.AddNew(Fields, Transaction)
        End Function

        ''' <summary>
        ''' Updates the row matching this entity from its current Fields, within the same
        ''' transaction as an insert would use.
        ''' </summary>
        Protected Overrides Function UpdateEntity() As Boolean
            Dim dao As EmpresaDAO = CType(CreateDAOInstance(), EmpresaDAO)
            Return dao.UpdateExisting(Fields, Transaction)
        End Function

        ''' <summary>
        ''' The extra predicate restricts which row the update applies to, so the update can depend
        ''' on the stored column values as well as on the key.
        ''' </summary>
        Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
            Dim dao As EmpresaDAO = CType(CreateDAOInstance(), EmpresaDAO)
            Return dao.UpdateExisting(Fields, Transaction, updateRestriction)
        End Function


        ''' <summary>
        ''' Builds a new, unsaved entity. Fields is created and IsNew is set before InitClassMembers
        ''' runs, which means the member setup already sees a complete field set. OnInitializing and
        ''' OnInitialized bracket the whole setup.
        ''' </summary>
        Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
            OnInitializing
            Fields = CreateFields()
            IsNew = True
            Validator = validatorToUse

            InitClassMembers

            OnInitialized
        End Sub

        ''' <summary>
        ''' Creates the field set for the EmpresaEntity type from the shared factory. Both
        ''' construction paths call this method, so overriding it changes the fields of new and
        ''' fetched entities alike.
        ''' </summary>
        Protected Overridable Function CreateFields() As IEntityFields
            Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.EmpresaEntity)
        End Function

        ''' <summary>
        ''' Gives the base class a Transaction with the requested isolation level and name whenever
        ''' it needs to create one for this entity.
        ''' </summary>
        Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As IsolationLevel, ByVal name As String) As ITransaction
            Return new Transaction(levelOfIsolation, name)
        End Function

        ''' <summary>
        ''' Supplies the provider that the base class uses for per-type default values.
        ''' </summary>
        Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
            Return new TypeDefaultValue()
        End Function

        ''' <summary>
        ''' Builds a new dictionary on every call, keyed by relation or collection name. The values
        ''' are the entity's own field objects, not snapshots, so changes made through them affect
        ''' this entity. Dictionary.Add throws on a repeated key, which is why each name appears
        ''' once.
        ''' </summary>
        Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
            Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
            toReturn.Add("Alarma", _alarma)
            toReturn.Add("Apunte", _apunte)
            toReturn.Add("ChangeLog", _changeLog)
            toReturn.Add("Cliente", _cliente)
            toReturn.Add("ConceptoGrupo", _conceptoGrupo)
            toReturn.Add("DiaNoLaborableMaster", _diaNoLaborableMaster)
            toReturn.Add("EmpresaUsuario", _empresaUsuario)
            toReturn.Add("Entidad", _entidad)
            toReturn.Add("GrupoEmpresaEmpresa", _grupoEmpresaEmpresa)
            toReturn.Add("Importacion", _importacion)
            toReturn.Add("Plan", _plan)
            toReturn.Add("Proveedor", _proveedor)
            toReturn.Add("UsuarioCamposClienteMaster", _usuarioCamposClienteMaster)
            toReturn.Add("UsuarioCamposEmpresaMasterEmpresa", _usuarioCamposEmpresaMasterEmpresa)
            toReturn.Add("UsuarioCamposEntidadBancoMaster", _usuarioCamposEntidadBancoMaster)
            toReturn.Add("UsuarioCamposEntidadCajaMaster", _usuarioCamposEntidadCajaMaster)
            toReturn.Add("UsuarioCamposProveedorMaster", _usuarioCamposProveedorMaster)
            toReturn.Add("AlarmaIconCollectionViaAlarma", _alarmaIconCollectionViaAlarma)
            toReturn.Add("AlarmaTipoCollectionViaAlarma", _alarmaTipoCollectionViaAlarma)
            toReturn.Add("ApunteEstatusCollectionViaApunte", _apunteEstatusCollectionViaApunte)
            toReturn.Add("ApunteTipoCollectionViaApunte", _apunteTipoCollectionViaApunte)
            toReturn.Add("ApunteTipoCollectionViaPlan", _apunteTipoCollectionViaPlan)
            toReturn.Add("ChangeLogAccionTipoCollectionViaChangeLog", _changeLogAccionTipoCollectionViaChangeLog)
            toReturn.Add("ChangeLogAreaCollectionViaChangeLog", _changeLogAreaCollectionViaChangeLog)
            toReturn.Add("ClienteCollectionViaPlan", _clienteCollectionViaPlan)
            toReturn.Add("ClienteCollectionViaApunte", _clienteCollectionViaApunte)
            toReturn.Add("EntidadCollectionViaApunte", _entidadCollectionViaApunte)
            toReturn.Add("EntidadCollectionViaPlan", _entidadCollectionViaPlan)
            ' The trailing underscore keeps this key distinct from EntidadCollectionViaApunte,
            ' since two separate collections both join Entidad through Apunte.
            toReturn.Add("EntidadCollectionViaApunte_", _entidadCollectionViaApunte_)
            toReturn.Add("EntidadTipoCollectionViaEntidad", _entidadTipoCollectionViaEntidad)
            toReturn.Add("GrupoEmpresaCollectionViaGrupoEmpresaEmpresa", _grupoEmpresaCollectionViaGrupoEmpresaEmpresa)
            toReturn.Add("ImportacionCollectionViaApunte", _importacionCollectionViaApunte)
            toReturn.Add("ImportacionCollectionViaProveedor", _importacionCollectionViaProveedor)
            toReturn.Add("ImportacionCollectionViaCliente", _importacionCollectionViaCliente)
            toReturn.Add("ImportacionAplicacionCollectionViaImportacion", _importacionAplicacionCollectionViaImportacion)
            toReturn.Add("PlanCollectionViaApunte", _planCollectionViaApunte)
            toReturn.Add("PlanFrecuenciaTipoCollectionViaPlan", _planFrecuenciaTipoCollectionViaPlan)
            toReturn.Add("ProveedorCollectionViaPlan", _proveedorCollectionViaPlan)
            toReturn.Add("ProveedorCollectionViaApunte", _proveedorCollectionViaApunte)
            toReturn.Add("UsuarioCollectionViaChangeLog", _usuarioCollectionViaChangeLog)
            toReturn.Add("UsuarioCollectionViaEmpresaUsuario", _usuarioCollectionViaEmpresaUsuario)
            toReturn.Add("UsuarioCollectionViaImportacion", _usuarioCollectionViaImportacion)
            toReturn.Add("UsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa", _usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa)
            Return toReturn
        End Function

        ''' <summary> Initializes the class and fetches the data of the given Empresa into this entity.</summary>
        ''' <param name="idempresaToFetch">PK value for Empresa which data should be fetched into this Empresa object</param>
        ''' <param name="validatorToUse">The validator object for this EmpresaEntity</param>
        ''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
        Protected Overridable Sub InitClassFetch(ByVal idempresaToFetch As Integer, ByVal validatorToUse As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
            ' Unlike InitClassEmpty, Fields is created here after InitClassMembers. Fetch then
            ' fills it by primary key and applies the prefetch path.
            OnInitializing
            Validator = validatorToUse
            InitClassMembers
            Fields = CreateFields()

            Dim wasSuccesful As Boolean = Fetch(idempresaToFetch, prefetchPathToUse, Nothing, Nothing)
            ' IsNew is the inverse of the fetch result, so a key with no matching row leaves an
            ' entity still marked new. Example: fetching 42 when no such Empresa exists gives
            ' wasSuccesful False and IsNew True.
            IsNew = Not wasSuccesful

            OnInitialized
        End Sub


	End Class
End Namespace
