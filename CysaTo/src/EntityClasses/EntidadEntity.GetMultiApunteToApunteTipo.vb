Namespace EntityClasses
    Partial Public Class EntidadEntity
        Inherits CommonEntityBase


        ''' <summary> Retrieves in an efficient way all related entities of type 'ApunteEntity' using a relation of type 'n:1'. </summary>
        ''' <param name="forceFetch"> Boolean indicating if fetching the collection from the DB is needed, effectively discarding the already loaded collection, should be made (true) or not (false, default).</param>
        ''' <param name="entityFactoryToUse">If specified, this Factory will be used to create the collection</param>
        ''' <param name="Filter">Extra filter to limit the resultset.</param>
        ''' <returns>Collection with the entities found, or an empty collection if nothing was found. Will never return null.</returns>
        Public Overridable Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As CollectionClasses.ApunteCollection
            ' A fetch runs only when the collection was never loaded, when the caller forces it,
            ' or when the always-fetch flag is set. Otherwise the cached collection is returned
            ' untouched. It never runs while the entity is being serialized or deserialized or is
            ' in design mode, so in those states the collection comes back as it is, possibly
            ' empty.
            If (Not _alreadyFetchedApunte Or forceFetch Or _alwaysFetchApunte) AndAlso (Not MyBase.IsSerializing) AndAlso (Not MyBase.IsDeserializing) AndAlso (Not MyBase.InDesignMode) Then
                ' Enlists the collection in this entity's transaction so the fetch reads through
                ' that same transaction. The check stops it from being added a second time on
                ' repeated calls.
                If MyBase.ParticipatesInTransaction AndAlso Not _apunte.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(_apunte)
                End If
                ' When not forcing, the collection is told not to clear itself before loading.
                ' Entities already in it, including unsaved changes to them, stay in place and
                ' fetched rows are added to them. A forced fetch clears the collection and reloads
                ' it from the database.
                _apunte.SuppressClearInGetMulti = Not forceFetch
                ' A Nothing factory keeps whatever factory the collection already has. A factory
                ' passed here stays on the collection, so later fetches through any overload keep
                ' using it.
                If entityFactoryToUse IsNot Nothing Then
                    _apunte.EntityFactoryToUse = entityFactoryToUse
                End If
                ' The slot Me occupies picks which many-to-one relation of Apunte is matched
                ' against this entity, here the sixth. The Nothing slots add no condition. Filter,
                ' when given, restricts the rows further; Nothing means the relation to this
                ' entity is the only restriction.
                _apunte.GetMultiManyToOne(Nothing, Nothing, Nothing, Nothing, Nothing, Me, Nothing, Nothing, Nothing, Filter)
                ' The suppression is reset right after the fetch so that a later GetMulti call
                ' made directly on this collection clears it as usual. If the fetch throws, this
                ' line and the next are skipped: the flag stays as set above and the collection is
                ' not marked fetched.
                _apunte.SuppressClearInGetMulti=False
                ' Set only after the fetch returns, so a call that throws leaves the collection
                ' marked unfetched and the next call tries again.
                _alreadyFetchedApunte = True
            End If
            ' The same collection instance is returned on every call. Callers share it, and a
            ' later forced fetch changes the collection they already hold.
            Return _apunte
        End Function

        ''' <summary>Sets the collection parameters for the collection for 'Apunte'. These settings will be taken into account
        ''' when the property Apunte is requested or GetMultiApunte is called.</summary>
        Public Overridable Sub SetCollectionParametersApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
            ' The values are only stored on the collection; nothing is fetched here. They apply to
            ' the next fetch. Once the collection is loaded, they take effect only after a call
            ' with forceFetch True or with the always-fetch flag set.
            _apunte.SortClauses = sortClauses
            _apunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub


        ''' <summary> Retrieves in an efficient way all related entities of type 'PlanEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiPlan(ByVal forceFetch As Boolean) As CollectionClasses.PlanCollection
            ' Passing the collection's own factory leaves its factory unchanged. Nothing as filter
            ' means only the relation to this entity limits the rows.
            Return GetMultiPlan(forceFetch, _plan.EntityFactoryToUse, Nothing)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'PlanEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CollectionClasses.PlanCollection
            ' No extra filter; the relation to this entity is the only restriction.
            Return GetMultiPlan(forceFetch, entityFactoryToUse, Nothing)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'PlanEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As CollectionClasses.PlanCollection
            ' Reuses the collection's current factory, so only the filter differs from the plain
            ' overload.
            Return GetMultiPlan(forceFetch, _plan.EntityFactoryToUse, Filter)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'PlanEntity' using a relation of type 'n:1'. </summary>
        ''' <param name="forceFetch"> Boolean indicating if fetching the collection from the DB is needed, effectively discarding the already loaded collection, should be made (true) or not (false, default).</param>
        ''' <param name="entityFactoryToUse">If specified, this Factory will be used to create the collection</param>
        ''' <returns>Collection with the entities found, or an empty collection if nothing was found. Will never return null.</returns>
        Public Overridable Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As CollectionClasses.PlanCollection
            ' Same fetch rules as GetMultiApunte: load once and reuse, refetch on force or
            ' always-fetch, and skip during serialization, deserialization and design mode.
            If (Not _alreadyFetchedPlan Or forceFetch Or _alwaysFetchPlan) AndAlso (Not MyBase.IsSerializing) AndAlso (Not MyBase.IsDeserializing) AndAlso (Not MyBase.InDesignMode) Then
                If MyBase.ParticipatesInTransaction AndAlso Not _plan.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(_plan)
                End If
                ' As in GetMultiApunte, an unforced fetch keeps the loaded entities and a forced
                ' one clears them first.
                _plan.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _plan.EntityFactoryToUse = entityFactoryToUse
                End If
                ' Here Me sits in the fourth slot, which selects Plan's relation to this entity;
                ' the other slots add no condition.
                _plan.GetMultiManyToOne(Nothing, Nothing, Nothing, Me, Nothing, Nothing, Filter)
                _plan.SuppressClearInGetMulti=False
                ' Marked only after a successful fetch, so a failure leads to a retry on the next
                ' call.
                _alreadyFetchedPlan = True
            End If
            Return _plan
        End Function

        ''' <summary>Sets the collection parameters for the collection for 'Plan'. These settings will be taken into account
        ''' when the property Plan is requested or GetMultiPlan is called.</summary>
        Public Overridable Sub SetCollectionParametersPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
            ' Stored only. Takes effect on the next fetch of the Plan collection, which after the
            ' first load needs forceFetch or the always-fetch flag.
            _plan.SortClauses = sortClauses
            _plan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub

        ''' <summary> Retrieves in an efficient way all related entities of type 'UsuarioCamposEntidadBancoMasterEntidadEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiUsuarioCamposEntidadBancoMasterEntidad(ByVal forceFetch As Boolean) As CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection
            ' Keeps the collection's current factory and adds no filter.
            Return GetMultiUsuarioCamposEntidadBancoMasterEntidad(forceFetch, _usuarioCamposEntidadBancoMasterEntidad.EntityFactoryToUse, Nothing)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'UsuarioCamposEntidadBancoMasterEntidadEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiUsuarioCamposEntidadBancoMasterEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection
            ' No extra filter; only the relation to this entity restricts the rows.
            Return GetMultiUsuarioCamposEntidadBancoMasterEntidad(forceFetch, entityFactoryToUse, Nothing)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'UsuarioCamposEntidadBancoMasterEntidadEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiUsuarioCamposEntidadBancoMasterEntidad(ByVal forceFetch As Boolean, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection
            ' Reuses the collection's current factory; only the filter is supplied.
            Return GetMultiUsuarioCamposEntidadBancoMasterEntidad(forceFetch, _usuarioCamposEntidadBancoMasterEntidad.EntityFactoryToUse, Filter)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'UsuarioCamposEntidadBancoMasterEntidadEntity' using a relation of type 'n:1'. </summary>
        ''' <param name="forceFetch"> Boolean indicating if fetching the collection from the DB is needed, effectively discarding the already loaded collection, should be made (true) or not (false, default).</param>
        ''' <param name="entityFactoryToUse">If specified, this Factory will be used to create the collection</param>
        ''' <returns>Collection with the entities found, or an empty collection if nothing was found. Will never return null.</returns>
        Public Overridable Function GetMultiUsuarioCamposEntidadBancoMasterEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection
            ' Same fetch rules as GetMultiApunte, with this collection's own cache and
            ' always-fetch flags.
            If (Not _alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad Or forceFetch Or _alwaysFetchUsuarioCamposEntidadBancoMasterEntidad) AndAlso (Not MyBase.IsSerializing) AndAlso (Not MyBase.IsDeserializing) AndAlso (Not MyBase.InDesignMode) Then
                If MyBase.ParticipatesInTransaction AndAlso Not _usuarioCamposEntidadBancoMasterEntidad.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(_usuarioCamposEntidadBancoMasterEntidad)
                End If
                _usuarioCamposEntidadBancoMasterEntidad.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _usuarioCamposEntidadBancoMasterEntidad.EntityFactoryToUse = entityFactoryToUse
                End If
                ' Me in the first slot selects the relation of
                ' UsuarioCamposEntidadBancoMasterEntidad that points at this entity; the second
                ' slot adds no condition.
                _usuarioCamposEntidadBancoMasterEntidad.GetMultiManyToOne(Me, Nothing, Filter)
                _usuarioCamposEntidadBancoMasterEntidad.SuppressClearInGetMulti=False
                _alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad = True
            End If
            Return _usuarioCamposEntidadBancoMasterEntidad
        End Function

        ''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposEntidadBancoMasterEntidadEntity'. These settings will be taken into account
        ''' when the property UsuarioCamposEntidadBancoMasterEntidadEntity is requested or GetMultiUsuarioCamposEntidadBancoMasterEntidadEntity is called.</summary>
        Public Overridable Sub SetCollectionParametersUsuarioCamposEntidadBancoMasterEntidad(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
            ' Stored only; applied on the next fetch, which after the first load needs forceFetch
            ' or the always-fetch flag.
            _usuarioCamposEntidadBancoMasterEntidad.SortClauses = sortClauses
            _usuarioCamposEntidadBancoMasterEntidad.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub

        ''' <summary> Retrieves in an efficient way all related entities of type 'UsuarioCamposEntidadCajaMasterEntidadEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiUsuarioCamposEntidadCajaMasterEntidad(ByVal forceFetch As Boolean) As CollectionClasses.UsuarioCamposEntidadCajaMasterEntidadCollection
            ' Keeps the collection's current factory and adds no filter.
            Return GetMultiUsuarioCamposEntidadCajaMasterEntidad(forceFetch, _usuarioCamposEntidadCajaMasterEntidad.EntityFactoryToUse, Nothing)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'UsuarioCamposEntidadCajaMasterEntidadEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiUsuarioCamposEntidadCajaMasterEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CollectionClasses.UsuarioCamposEntidadCajaMasterEntidadCollection
            ' No extra filter; only the relation to this entity restricts the rows.
            Return GetMultiUsuarioCamposEntidadCajaMasterEntidad(forceFetch, entityFactoryToUse, Nothing)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'UsuarioCamposEntidadCajaMasterEntidadEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiUsuarioCamposEntidadCajaMasterEntidad(ByVal forceFetch As Boolean, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As CollectionClasses.UsuarioCamposEntidadCajaMasterEntidadCollection
            ' Reuses the collection's current factory; only the filter is supplied.
            Return GetMultiUsuarioCamposEntidadCajaMasterEntidad(forceFetch, _usuarioCamposEntidadCajaMasterEntidad.EntityFactoryToUse, Filter)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'UsuarioCamposEntidadCajaMasterEntidadEntity' using a relation of type 'n:1'. </summary>
        ''' <param name="forceFetch"> Boolean indicating if fetching the collection from the DB is needed, effectively discarding the already loaded collection, should be made (true) or not (false, default).</param>
        ''' <param name="entityFactoryToUse">If specified, this Factory will be used to create the collection</param>
        ''' <returns>Collection with the entities found, or an empty collection if nothing was found. Will never return null.</returns>
        Public Overridable Function GetMultiUsuarioCamposEntidadCajaMasterEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As CollectionClasses.UsuarioCamposEntidadCajaMasterEntidadCollection
            ' Same fetch rules as GetMultiApunte, with this collection's own cache and
            ' always-fetch flags.
            If (Not _alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad Or forceFetch Or _alwaysFetchUsuarioCamposEntidadCajaMasterEntidad) AndAlso (Not MyBase.IsSerializing) AndAlso (Not MyBase.IsDeserializing) AndAlso (Not MyBase.InDesignMode) Then
                If MyBase.ParticipatesInTransaction AndAlso Not _usuarioCamposEntidadCajaMasterEntidad.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(_usuarioCamposEntidadCajaMasterEntidad)
                End If
                _usuarioCamposEntidadCajaMasterEntidad.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _usuarioCamposEntidadCajaMasterEntidad.EntityFactoryToUse = entityFactoryToUse
                End If
                ' Me in the first slot selects the relation of
                ' UsuarioCamposEntidadCajaMasterEntidad that points at this entity; the second
                ' slot adds no condition.
                _usuarioCamposEntidadCajaMasterEntidad.GetMultiManyToOne(Me, Nothing, Filter)
                _usuarioCamposEntidadCajaMasterEntidad.SuppressClearInGetMulti=False
                _alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad = True
            End If
            Return _usuarioCamposEntidadCajaMasterEntidad
        End Function

        ''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposEntidadCajaMasterEntidadEntity'. These settings will be taken into account
        ''' when the property UsuarioCamposEntidadCajaMasterEntidadEntity is requested or GetMultiUsuarioCamposEntidadCajaMasterEntidadEntity is called.</summary>
        Public Overridable Sub SetCollectionParametersUsuarioCamposEntidadCajaMasterEntidad(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
            ' Stored only; applied on the next fetch, which after the first load needs forceFetch
            ' or the always-fetch flag.
            _usuarioCamposEntidadCajaMasterEntidad.SortClauses = sortClauses
            _usuarioCamposEntidadCajaMasterEntidad.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub


        ''' <summary> Retrieves in an efficient way all related entities of type 'AlarmaEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiAlarmaCollectionViaAlarmaEntidad(ByVal forceFetch As Boolean) As CollectionClasses.AlarmaCollection
            ' This collection has no filter overload. Passing its own factory leaves the factory
            ' unchanged.
            Return GetMultiAlarmaCollectionViaAlarmaEntidad(forceFetch, _alarmaCollectionViaAlarmaEntidad.EntityFactoryToUse)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'AlarmaEntity' using a relation of type 'm:1'. </summary>
        ''' <param name="forceFetch"> Boolean indicating if fetching the collection from the DB is needed, effectively discarding the already loaded collection, should be made (true) or not (false, default).</param>
        ''' <param name="entityFactoryToUse">If specified, this Factory will be used to create the collection</param>
        ''' <returns>Collection with the entities found, or an empty collection if nothing was found. Will never return null.</returns>
        Public Overridable Function GetMultiAlarmaCollectionViaAlarmaEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CollectionClasses.AlarmaCollection
            ' Same fetch rules as GetMultiApunte. Rows are found through the join path for
            ' "AlarmaCollectionViaAlarmaEntidad" rather than a direct relation.
            If (Not _alreadyFetchedAlarmaCollectionViaAlarmaEntidad Or forceFetch Or _alwaysFetchAlarmaCollectionViaAlarmaEntidad) AndAlso (Not MyBase.IsSerializing) AndAlso (Not MyBase.IsDeserializing) AndAlso (Not MyBase.InDesignMode) Then
                If MyBase.ParticipatesInTransaction AndAlso Not _alarmaCollectionViaAlarmaEntidad.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(_alarmaCollectionViaAlarmaEntidad)
                End If
                ' A new filter is built on every fetch from the current Identidad, so a forced
                ' fetch after Identidad changes uses the new value. These Via collections take no
                ' caller filter; this predicate is their only restriction.
                Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
                ' Limits the rows to those linked to this entity through its Identidad. The
                ' predicate targets Entidad under the alias "EntidadEntity__". It only applies if
                ' the relations returned by GetRelationsForField join Entidad under that same
                ' alias, so the two must stay in step.
                filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Identidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Identidad, "EntidadEntity__"))
                _alarmaCollectionViaAlarmaEntidad.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _alarmaCollectionViaAlarmaEntidad.EntityFactoryToUse = entityFactoryToUse
                End If
                ' The string names the field whose join path leads from these entities back to
                ' Entidad. It must match a field name GetRelationsForField knows, and it decides
                ' which path is used when a target type is reachable in more than one way.
                _alarmaCollectionViaAlarmaEntidad.GetMulti(filter, GetRelationsForField("AlarmaCollectionViaAlarmaEntidad"))
                _alarmaCollectionViaAlarmaEntidad.SuppressClearInGetMulti=False
                _alreadyFetchedAlarmaCollectionViaAlarmaEntidad = True
            End If
            Return _alarmaCollectionViaAlarmaEntidad
        End Function

        ''' <summary>Sets the collection parameters for the collection for 'AlarmaCollectionViaAlarmaEntidad'. These settings will be taken into account
        ''' when the property AlarmaCollectionViaAlarmaEntidad is requested or GetMultiAlarmaCollectionViaAlarmaEntidad is called.</summary>
        Public Overridable Sub SetCollectionParametersAlarmaCollectionViaAlarmaEntidad(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
            ' Stored only; applied on the next fetch, which after the first load needs forceFetch
            ' or the always-fetch flag.
            _alarmaCollectionViaAlarmaEntidad.SortClauses = sortClauses
            _alarmaCollectionViaAlarmaEntidad.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub


        ''' <summary> Retrieves in an efficient way all related entities of type 'ApunteEstatusEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean) As CollectionClasses.ApunteEstatusCollection
            ' No filter overload exists for this collection. Passing its own factory leaves the
            ' factory unchanged.
            Return GetMultiApunteEstatusCollectionViaApunte(forceFetch, _apunteEstatusCollectionViaApunte.EntityFactoryToUse)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'ApunteEstatusEntity' using a relation of type 'm:1'. </summary>
        ''' <param name="forceFetch"> Boolean indicating if fetching the collection from the DB is needed, effectively discarding the already loaded collection, should be made (true) or not (false, default).</param>
        ''' <param name="entityFactoryToUse">If specified, this Factory will be used to create the collection</param>
        ''' <returns>Collection with the entities found, or an empty collection if nothing was found. Will never return null.</returns>
        Public Overridable Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CollectionClasses.ApunteEstatusCollection
            ' Same fetch rules as GetMultiApunte, using the join path for
            ' "ApunteEstatusCollectionViaApunte".
            If (Not _alreadyFetchedApunteEstatusCollectionViaApunte Or forceFetch Or _alwaysFetchApunteEstatusCollectionViaApunte) AndAlso (Not MyBase.IsSerializing) AndAlso (Not MyBase.IsDeserializing) AndAlso (Not MyBase.InDesignMode) Then
                If MyBase.ParticipatesInTransaction AndAlso Not _apunteEstatusCollectionViaApunte.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(_apunteEstatusCollectionViaApunte)
                End If
                Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
                filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Identidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Identidad, "EntidadEntity__"))
                _apunteEstatusCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _apunteEstatusCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
                End If
                ' The field name passed here must match this collection's Via name. The underscore
                ' variant below uses a different name and so a different join path.
                _apunteEstatusCollectionViaApunte.GetMulti(filter, GetRelationsForField("ApunteEstatusCollectionViaApunte"))
                _apunteEstatusCollectionViaApunte.SuppressClearInGetMulti=False
                _alreadyFetchedApunteEstatusCollectionViaApunte = True
            End If
            Return _apunteEstatusCollectionViaApunte
        End Function

        ''' <summary>Sets the collection parameters for the collection for 'ApunteEstatusCollectionViaApunte'. These settings will be taken into account
        ''' when the property ApunteEstatusCollectionViaApunte is requested or GetMultiApunteEstatusCollectionViaApunte is called.</summary>
        Public Overridable Sub SetCollectionParametersApunteEstatusCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
            ' Stored only; applied on the next fetch, which after the first load needs forceFetch
            ' or the always-fetch flag.
            _apunteEstatusCollectionViaApunte.SortClauses = sortClauses
            _apunteEstatusCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub


        ''' <summary> Retrieves in an efficient way all related entities of type 'ApunteEstatusEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiApunteEstatusCollectionViaApunte_(ByVal forceFetch As Boolean) As CollectionClasses.ApunteEstatusCollection
            ' No filter overload exists; passing its own factory leaves the factory unchanged.
            Return GetMultiApunteEstatusCollectionViaApunte_(forceFetch, _apunteEstatusCollectionViaApunte_.EntityFactoryToUse)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'ApunteEstatusEntity' using a relation of type 'm:1'. </summary>
        ''' <param name="forceFetch"> Boolean indicating if fetching the collection from the DB is needed, effectively discarding the already loaded collection, should be made (true) or not (false, default).</param>
        ''' <param name="entityFactoryToUse">If specified, this Factory will be used to create the collection</param>
        ''' <returns>Collection with the entities found, or an empty collection if nothing was found. Will never return null.</returns>
        Public Overridable Function GetMultiApunteEstatusCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CollectionClasses.ApunteEstatusCollection
            ' Separate from ApunteEstatusCollectionViaApunte: it has its own collection, cache
            ' flags and settings, and it is loaded through its own join path. Fetching or forcing
            ' one never refreshes the other.
            If (Not _alreadyFetchedApunteEstatusCollectionViaApunte_ Or forceFetch Or _alwaysFetchApunteEstatusCollectionViaApunte_) AndAlso (Not MyBase.IsSerializing) AndAlso (Not MyBase.IsDeserializing) AndAlso (Not MyBase.InDesignMode) Then
                If MyBase.ParticipatesInTransaction AndAlso Not _apunteEstatusCollectionViaApunte_.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(_apunteEstatusCollectionViaApunte_)
                End If
                Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
                filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Identidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Identidad, "EntidadEntity__"))
                _apunteEstatusCollectionViaApunte_.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _apunteEstatusCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
                End If
                ' "ApunteEstatusCollectionViaApunte_" selects this variant's join path; swapping
                ' it for the name without the underscore would load the other path's rows into
                ' this collection.
                _apunteEstatusCollectionViaApunte_.GetMulti(filter, GetRelationsForField("ApunteEstatusCollectionViaApunte_"))
                _apunteEstatusCollectionViaApunte_.SuppressClearInGetMulti=False
                _alreadyFetchedApunteEstatusCollectionViaApunte_ = True
            End If
            Return _apunteEstatusCollectionViaApunte_
        End Function

        ''' <summary>Sets the collection parameters for the collection for 'ApunteEstatusCollectionViaApunte_'. These settings will be taken into account
        ''' when the property ApunteEstatusCollectionViaApunte_ is requested or GetMultiApunteEstatusCollectionViaApunte_ is called.</summary>
        Public Overridable Sub SetCollectionParametersApunteEstatusCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
            ' Affects only the underscore variant, never ApunteEstatusCollectionViaApunte.
            _apunteEstatusCollectionViaApunte_.SortClauses = sortClauses
            _apunteEstatusCollectionViaApunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub


        ''' <summary> Retrieves in an efficient way all related entities of type 'ApunteTipoEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiApunteTipoCollectionViaApunte_(ByVal forceFetch As Boolean) As CollectionClasses.ApunteTipoCollection
            ' No filter overload exists; passing its own factory leaves the factory unchanged.
            Return GetMultiApunteTipoCollectionViaApunte_(forceFetch, _apunteTipoCollectionViaApunte_.EntityFactoryToUse)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'ApunteTipoEntity' using a relation of type 'm:1'. </summary>
        ''' <param name="forceFetch"> Boolean indicating if fetching the collection from the DB is needed, effectively discarding the already loaded collection, should be made (true) or not (false, default).</param>
        ''' <param name="entityFactoryToUse">If specified, this Factory will be used to create the collection</param>
        ''' <returns>Collection with the entities found, or an empty collection if nothing was found. Will never return null.</returns>
        Public Overridable Function GetMultiApunteTipoCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CollectionClasses.ApunteTipoCollection
            ' Separate from ApunteTipoCollectionViaApunte and ApunteTipoCollectionViaPlan. Each
            ' holds ApunteTipo rows reached by a different join path and is cached and refreshed
            ' on its own.
            If (Not _alreadyFetchedApunteTipoCollectionViaApunte_ Or forceFetch Or _alwaysFetchApunteTipoCollectionViaApunte_) AndAlso (Not MyBase.IsSerializing) AndAlso (Not MyBase.IsDeserializing) AndAlso (Not MyBase.InDesignMode) Then
                If MyBase.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaApunte_.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(_apunteTipoCollectionViaApunte_)
                End If
                Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
                filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Identidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Identidad, "EntidadEntity__"))
                _apunteTipoCollectionViaApunte_.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _apunteTipoCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
                End If
                ' "ApunteTipoCollectionViaApunte_" must stay paired with this collection so its
                ' rows come from this variant's join path.
                _apunteTipoCollectionViaApunte_.GetMulti(filter, GetRelationsForField("ApunteTipoCollectionViaApunte_"))
                _apunteTipoCollectionViaApunte_.SuppressClearInGetMulti=False
                _alreadyFetchedApunteTipoCollectionViaApunte_ = True
            End If
            Return _apunteTipoCollectionViaApunte_
        End Function

        ''' <summary>Sets the collection parameters for the collection for 'ApunteTipoCollectionViaApunte_'. These settings will be taken into account
        ''' when the property ApunteTipoCollectionViaApunte_ is requested or GetMultiApunteTipoCollectionViaApunte_ is called.</summary>
        Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
            ' Affects only this variant; the other ApunteTipo collections keep their own settings.
            _apunteTipoCollectionViaApunte_.SortClauses = sortClauses
            _apunteTipoCollectionViaApunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub


        ''' <summary> Retrieves in an efficient way all related entities of type 'ApunteTipoEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiApunteTipoCollectionViaPlan(ByVal forceFetch As Boolean) As CollectionClasses.ApunteTipoCollection
            ' No filter overload exists; passing its own factory leaves the factory unchanged.
            Return GetMultiApunteTipoCollectionViaPlan(forceFetch, _apunteTipoCollectionViaPlan.EntityFactoryToUse)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'ApunteTipoEntity' using a relation of type 'm:1'. </summary>
        ''' <param name="forceFetch"> Boolean indicating if fetching the collection from the DB is needed, effectively discarding the already loaded collection, should be made (true) or not (false, default).</param>
        ''' <param name="entityFactoryToUse">If specified, this Factory will be used to create the collection</param>
        ''' <returns>Collection with the entities found, or an empty collection if nothing was found. Will never return null.</returns>
        Public Overridable Function GetMultiApunteTipoCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CollectionClasses.ApunteTipoCollection
            ' Same fetch rules as GetMultiApunte. These ApunteTipo rows are reached through the
            ' path for "ApunteTipoCollectionViaPlan" and cached apart from the other ApunteTipo
            ' collections.
            If (Not _alreadyFetchedApunteTipoCollectionViaPlan Or forceFetch Or _alwaysFetchApunteTipoCollectionViaPlan) AndAlso (Not MyBase.IsSerializing) AndAlso (Not MyBase.IsDeserializing) AndAlso (Not MyBase.InDesignMode) Then
                If MyBase.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaPlan.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(_apunteTipoCollectionViaPlan)
                End If
                Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
                filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Identidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Identidad, "EntidadEntity__"))
                _apunteTipoCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _apunteTipoCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
                End If
                ' The name selects the join path through Plan; it must match this collection's Via
                ' name.
                _apunteTipoCollectionViaPlan.GetMulti(filter, GetRelationsForField("ApunteTipoCollectionViaPlan"))
                _apunteTipoCollectionViaPlan.SuppressClearInGetMulti=False
                _alreadyFetchedApunteTipoCollectionViaPlan = True
            End If
            Return _apunteTipoCollectionViaPlan
        End Function

        ''' <summary>Sets the collection parameters for the collection for 'ApunteTipoCollectionViaPlan'. These settings will be taken into account
        ''' when the property ApunteTipoCollectionViaPlan is requested or GetMultiApunteTipoCollectionViaPlan is called.</summary>
        Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
            ' Affects only the collection reached through Plan.
            _apunteTipoCollectionViaPlan.SortClauses = sortClauses
            _apunteTipoCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub


        ''' <summary> Retrieves in an efficient way all related entities of type 'ApunteTipoEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean) As CollectionClasses.ApunteTipoCollection
            ' No filter overload exists; passing its own factory leaves the factory unchanged.
            Return GetMultiApunteTipoCollectionViaApunte(forceFetch, _apunteTipoCollectionViaApunte.EntityFactoryToUse)
        End Function

        ''' <summary> Retrieves in an efficient way all related entities of type 'ApunteTipoEntity' using a relation of type 'm:1'. </summary>
        ''' <param name="forceFetch"> Boolean indicating if fetching the collection from the DB is needed, effectively discarding the already loaded collection, should be made (true) or not (false, default).</param>
        ''' <param name="entityFactoryToUse">If specified, this Factory will be used to create the collection</param>
        ''' <returns>Collection with the entities found, or an empty collection if nothing was found. Will never return null.</returns>
        Public Overridable Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CollectionClasses.ApunteTipoCollection
            ' Same fetch rules as GetMultiApunte. This collection is cached apart from the
            ' underscore variant and from the one reached through Plan.
            If (Not _alreadyFetchedApunteTipoCollectionViaApunte Or forceFetch Or _alwaysFetchApunteTipoCollectionViaApunte) AndAlso (Not MyBase.IsSerializing) AndAlso (Not MyBase.IsDeserializing) AndAlso (Not MyBase.InDesignMode) Then
                If MyBase.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaApunte.ParticipatesInTransaction Then
                    MyBase.Transaction.Add(_apunteTipoCollectionViaApunte)
                End If
                Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
                filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Identidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Identidad, "EntidadEntity__"))
                _apunteTipoCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
                If entityFactoryToUse IsNot Nothing Then
                    _apunteTipoCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
                End If
                ' The name without the underscore selects this collection's join path; the
                ' underscore variant uses its own.
                _apunteTipoCollectionViaApunte.GetMulti(filter, GetRelationsForField("ApunteTipoCollectionViaApunte"))
                _apunteTipoCollectionViaApunte.SuppressClearInGetMulti=False
                _alreadyFetchedApunteTipoCollectionViaApunte = True
            End If
            Return _apunteTipoCollectionViaApunte
        End Function

        ''' <summary>Sets the collection parameters for the collection for 'ApunteTipoCollectionViaApunte'. These settings will be taken into account
        ''' when the property ApunteTipoCollectionViaApunte is requested or GetMultiApunteTipoCollectionViaApunte is called.</summary>
        Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
            ' Affects only this collection, not the underscore variant.
            _apunteTipoCollectionViaApunte.SortClauses = sortClauses
            _apunteTipoCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub


        ''' <summary> Retrieves in an efficient way all related entities of type 'ClienteEntity' in a collection.</summary>
        ''' <param name="forceFetch">if true it will discard any changes currently in the currently loaded related entities and will refetch the collection from the persistent storage.</param>
        ''' <returns>Filled collection if succeeded, false otherwise.</returns>
        Public Overloads Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean) As CollectionClasses.ClienteCollection
            ' No filter parameter is offered. Passing the collection's own factory leaves it
            ' unchanged, and the rows are limited only by this entity's relation.
            Return GetMultiClienteCollectionViaApunte(forceFetch, _clienteCollectionViaApunte.EntityFactoryToUse)
        End Function


    End Class
End Namespace
