Namespace EntityClasses
	Partial Public Class EmpresaEntity
		Inherits CommonEntityBase

		''' <summary>Retrieves in an 1:n relation the related entity of type 'EntidadEntity' using the relation of type '1:n'. If _entidadCollectionViaApunte_ is not yet fetched with this EmpresaEntity and forceFetch is false, the 
		''' collection is fetched from the persistent storage using an active database connection and its ITransaction instance.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <param name="entityFactoryToUse">The entity factory to use to create new entity instances of the sub-type this method creates when materializing data.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Overridable Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			' create a predicateexpression with the FK fields, pointing to this entity. 
			If ((Not _alreadyFetchedEntidadCollectionViaApunte_) Or forceFetch Or _alwaysFetchEntidadCollectionViaApunte_) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				' This enlists the collection in this entity's transaction, so the fetch runs on
				' the same connection and sees changes made but not yet committed in it. The
				' ParticipatesInTransaction check keeps it from being added a second time on later
				' fetches.
				If Me.ParticipatesInTransaction AndAlso (Not _entidadCollectionViaApunte_.ParticipatesInTransaction) Then
					Me.Transaction.Add(_entidadCollectionViaApunte_)
				End If
				' A new predicate is built on each fetch, so no condition carries over from an
				' earlier call.
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' The alias "EmpresaEntity__" has to match the alias that the relations from
				' GetRelationsForField("EntidadCollectionViaApunte_") give to the Empresa side of
				' the join. The predicate then filters on that joined Empresa row, not on the
				' fetched entity's own table. If only one of the two names is changed, the
				' predicate points to an alias the query does not contain.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EmpresaFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' When forceFetch is False, the collection is not cleared before GetMulti.
				' Entities it already holds, including ones added in memory and not yet saved,
				' stay in it, and the fetched rows are added alongside them. When forceFetch is
				' True, it is emptied and reloaded from the database.
				_entidadCollectionViaApunte_.SuppressClearInGetMulti = Not forceFetch
				' Passing Nothing keeps the factory the collection already has. The one-argument
				' overloads pass the collection's own EntityFactoryToUse, so through them this
				' assignment leaves the factory unchanged.
				If (Not entityFactoryToUse Is Nothing) Then
					_entidadCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
				End If
				' The relations named by the field string supply the joins from the related table
				' back to Empresa. The Idempresa filter above only resolves together with these
				' joins.
				_entidadCollectionViaApunte_.GetMulti(filter, GetRelationsForField("EntidadCollectionViaApunte_"))
				' This is set back to False right after the fetch, so any later GetMulti on this
				' collection from elsewhere clears it as usual. There is no Try/Finally, so if
				' GetMulti throws, this line is skipped and the value set above remains.
				_entidadCollectionViaApunte_.SuppressClearInGetMulti = False
				' The flag is set only after GetMulti returns, so a failed fetch leaves it False
				' and the next call tries again. Once it is True, calls return the held collection
				' without a query, unless forceFetch or the always-fetch flag is set.
				_alreadyFetchedEntidadCollectionViaApunte_ = True
			End If
			' The same collection instance is returned on every call, so all callers share it and
			' see each other's changes. During serialization, deserialization or design mode, no
			' fetch is done and it comes back with whatever it held before.
			Return _entidadCollectionViaApunte_
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaApunte_'. These settings will be taken into account
		''' when the property EntidadCollectionViaApunte_ is requested or GetMultiEntidadCollectionViaApunte_ is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set some parameters on the queryparameters object
			_entidadCollectionViaApunte_.SortClauses = sortClauses
			' This only stores settings for the next GetMulti, and items already loaded are
			' neither trimmed nor re-sorted. Because the already-fetched flag is left as it is,
			' the new limit and sort take effect only on a call with forceFetch or with
			' always-fetch set.
			_entidadCollectionViaApunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in an 1:n relation the related entity of type 'EntidadTipoEntity' using the relation of type '1:n'. This method will use this EmpresaEntity.ActiveContext to load the collection, which will participate in its transaction.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Function GetMultiEntidadTipoCollectionViaEntidad(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadTipoCollection
			' Will use Me.ActiveContext to load the collection and will therefore participate in its transaction.
			Return GetMultiEntidadTipoCollectionViaEntidad(forceFetch, Me._entidadTipoCollectionViaEntidad.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in an 1:n relation the related entity of type 'EntidadTipoEntity' using the relation of type '1:n'. If _entidadTipoCollectionViaEntidad is not yet fetched with this EmpresaEntity and forceFetch is false, the 
		''' collection is fetched from the persistent storage using an active database connection and its ITransaction instance.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <param name="entityFactoryToUse">The entity factory to use to create new entity instances of the sub-type this method creates when materializing data.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Overridable Function GetMultiEntidadTipoCollectionViaEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.EntidadTipoCollection
			' create a predicateexpression with the FK fields, pointing to this entity. 
			If ((Not _alreadyFetchedEntidadTipoCollectionViaEntidad) Or forceFetch Or _alwaysFetchEntidadTipoCollectionViaEntidad) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				' This joins the entity's open transaction so the read sees its uncommitted work.
				' The check keeps the collection from being enlisted twice.
				If Me.ParticipatesInTransaction AndAlso (Not _entidadTipoCollectionViaEntidad.ParticipatesInTransaction) Then
					Me.Transaction.Add(_entidadTipoCollectionViaEntidad)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' Same alias rule as in GetMultiEntidadCollectionViaApunte_. "EmpresaEntity__"
				' must match the Empresa alias inside the relations for
				' "EntidadTipoCollectionViaEntidad", or the filter points to an alias the query
				' does not have.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EmpresaFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' A fetch without forceFetch keeps the items already held and adds the fetched
				' rows to them. A forced fetch clears the collection first.
				_entidadTipoCollectionViaEntidad.SuppressClearInGetMulti = Not forceFetch
				If (Not entityFactoryToUse Is Nothing) Then
					_entidadTipoCollectionViaEntidad.EntityFactoryToUse = entityFactoryToUse
				End If
				_entidadTipoCollectionViaEntidad.GetMulti(filter, GetRelationsForField("EntidadTipoCollectionViaEntidad"))
				' Cleared again so that direct GetMulti calls on this collection behave normally.
				' This line is not reached when GetMulti throws.
				_entidadTipoCollectionViaEntidad.SuppressClearInGetMulti = False
				' This stays False if GetMulti throws, so the next call retries. After a success,
				' repeat calls skip the database unless forced or always-fetch is on.
				_alreadyFetchedEntidadTipoCollectionViaEntidad = True
			End If
			Return _entidadTipoCollectionViaEntidad
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadTipoCollectionViaEntidad'. These settings will be taken into account
		''' when the property EntidadTipoCollectionViaEntidad is requested or GetMultiEntidadTipoCollectionViaEntidad is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidadTipoCollectionViaEntidad(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set some parameters on the queryparameters object
			_entidadTipoCollectionViaEntidad.SortClauses = sortClauses
			' The new limit and sort apply on the next actual fetch, and that needs forceFetch or
			' always-fetch once this collection has been loaded.
			_entidadTipoCollectionViaEntidad.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in an m:n relation, the related entities of type 'GrupoEmpresaEntity' using the relation of type 'm:n'. This method will use this EmpresaEntity.ActiveContext to load the collection, which will participate in its transaction.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Function GetMultiGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.GrupoEmpresaCollection
			' Will use Me.ActiveContext to load the collection and will therefore participate in its transaction.
			Return GetMultiGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(forceFetch, Me._grupoEmpresaCollectionViaGrupoEmpresaEmpresa.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in an m:n relation, the related entities of type 'GrupoEmpresaEntity' using the relation of type 'm:n'. If _grupoEmpresaCollectionViaGrupoEmpresaEmpresa is not yet fetched with this EmpresaEntity and forceFetch is false, the 
		''' collection is fetched from the persistent storage using an active database connection and its ITransaction instance.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <param name="entityFactoryToUse">The entity factory to use to create new entity instances of the sub-type this method creates when materializing data.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Overridable Function GetMultiGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.GrupoEmpresaCollection
			' create a predicateexpression which filters on the intermediate table which will hold the related entities' PK fields
			If ((Not _alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa) Or forceFetch Or _alwaysFetchGrupoEmpresaCollectionViaGrupoEmpresaEmpresa) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				' The fetch is made to run inside the entity's transaction, and the collection is
				' enlisted only once.
				If Me.ParticipatesInTransaction AndAlso (Not _grupoEmpresaCollectionViaGrupoEmpresaEmpresa.ParticipatesInTransaction) Then
					Me.Transaction.Add(_grupoEmpresaCollectionViaGrupoEmpresaEmpresa)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' The filter is on Empresa's key through the intermediate table reached by the
				' "GrupoEmpresaCollectionViaGrupoEmpresaEmpresa" relations. The alias must equal
				' the one those relations give to Empresa.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EmpresaFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' Without forceFetch, current items stay and fetched rows are added to them. With
				' forceFetch, the collection is emptied and reloaded.
				_grupoEmpresaCollectionViaGrupoEmpresaEmpresa.SuppressClearInGetMulti = Not forceFetch
				If (Not entityFactoryToUse Is Nothing) Then
					_grupoEmpresaCollectionViaGrupoEmpresaEmpresa.EntityFactoryToUse = entityFactoryToUse
				End If
				_grupoEmpresaCollectionViaGrupoEmpresaEmpresa.GetMulti(filter, GetRelationsForField("GrupoEmpresaCollectionViaGrupoEmpresaEmpresa"))
				' This restores normal clearing for later GetMulti calls. It is skipped if the
				' fetch throws.
				_grupoEmpresaCollectionViaGrupoEmpresaEmpresa.SuppressClearInGetMulti = False
				' This marks the m:n set as loaded only after a successful fetch. Later calls
				' reuse it until forced.
				_alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa = True
			End If
			Return _grupoEmpresaCollectionViaGrupoEmpresaEmpresa
		End Function

		''' <summary>Sets the collection parameters for the collection for 'GrupoEmpresaCollectionViaGrupoEmpresaEmpresa'. These settings will be taken into account
		''' when the property GrupoEmpresaCollectionViaGrupoEmpresaEmpresa is requested or GetMultiGrupoEmpresaCollectionViaGrupoEmpresaEmpresa is called.</summary>
		Public Overridable Sub SetCollectionParametersGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set some parameters on the queryparameters object
			_grupoEmpresaCollectionViaGrupoEmpresaEmpresa.SortClauses = sortClauses
			' This takes effect on the next fetch only; an already loaded collection keeps its
			' rows until a forced or always-fetch call.
			_grupoEmpresaCollectionViaGrupoEmpresaEmpresa.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in an m:n relation, the related entities of type 'ImportacionEntity' using the relation of type 'm:n'. This method will use this EmpresaEntity.ActiveContext to load the collection, which will participate in its transaction.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ImportacionCollection
			' Will use Me.ActiveContext to load the collection and will therefore participate in its transaction.
			Return GetMultiImportacionCollectionViaApunte(forceFetch, Me._importacionCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in an m:n relation, the related entities of type 'ImportacionEntity' using the relation of type 'm:n'. If _importacionCollectionViaApunte is not yet fetched with this EmpresaEntity and forceFetch is false, the 
		''' collection is fetched from the persistent storage using an active database connection and its ITransaction instance.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <param name="entityFactoryToUse">The entity factory to use to create new entity instances of the sub-type this method creates when materializing data.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Overridable Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ImportacionCollection
			' create a predicateexpression which filters on the intermediate table which will hold the related entities' PK fields
			If ((Not _alreadyFetchedImportacionCollectionViaApunte) Or forceFetch Or _alwaysFetchImportacionCollectionViaApunte) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				' The collection is enlisted in the entity's transaction once, so the read shares
				' its connection.
				If Me.ParticipatesInTransaction AndAlso (Not _importacionCollectionViaApunte.ParticipatesInTransaction) Then
					Me.Transaction.Add(_importacionCollectionViaApunte)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' The alias must match the Empresa alias in the "ImportacionCollectionViaApunte"
				' relations for the filter to bind to the joined Empresa row.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EmpresaFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' Unforced fetches keep existing items and add fetched rows to them. Forced
				' fetches clear first.
				_importacionCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If (Not entityFactoryToUse Is Nothing) Then
					_importacionCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_importacionCollectionViaApunte.GetMulti(filter, GetRelationsForField("ImportacionCollectionViaApunte"))
				' Normal clearing is restored after a successful fetch only.
				_importacionCollectionViaApunte.SuppressClearInGetMulti = False
				' If the fetch throws, this stays False and the next call queries again.
				_alreadyFetchedImportacionCollectionViaApunte = True
			End If
			Return _importacionCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ImportacionCollectionViaApunte'. These settings will be taken into account
		''' when the property ImportacionCollectionViaApunte is requested or GetMultiImportacionCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersImportacionCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set some parameters on the queryparameters object
			_importacionCollectionViaApunte.SortClauses = sortClauses
			' The setting applies on the next real fetch; an already loaded collection is not
			' re-queried by this call.
			_importacionCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in an m:n relation, the related entities of type 'ImportacionEntity' using the relation of type 'm:n'. This method will use this EmpresaEntity.ActiveContext to load the collection, which will participate in its transaction.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Function GetMultiImportacionCollectionViaProveedor(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ImportacionCollection
			' Will use Me.ActiveContext to load the collection and will therefore participate in its transaction.
			Return GetMultiImportacionCollectionViaProveedor(forceFetch, Me._importacionCollectionViaProveedor.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in an m:n relation, the related entities of type 'ImportacionEntity' using the relation of type 'm:n'. If _importacionCollectionViaProveedor is not yet fetched with this EmpresaEntity and forceFetch is false, the 
		''' collection is fetched from the persistent storage using an active database connection and its ITransaction instance.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <param name="entityFactoryToUse">The entity factory to use to create new entity instances of the sub-type this method creates when materializing data.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Overridable Function GetMultiImportacionCollectionViaProveedor(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ImportacionCollection
			' create a predicateexpression which filters on the intermediate table which will hold the related entities' PK fields
			If ((Not _alreadyFetchedImportacionCollectionViaProveedor) Or forceFetch Or _alwaysFetchImportacionCollectionViaProveedor) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				' Enlisting joins the entity's transaction, and the check prevents a duplicate
				' enlistment.
				If Me.ParticipatesInTransaction AndAlso (Not _importacionCollectionViaProveedor.ParticipatesInTransaction) Then
					Me.Transaction.Add(_importacionCollectionViaProveedor)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' The alias has to match the Empresa alias in the
				' "ImportacionCollectionViaProveedor" relations. This is a separate collection
				' from the Apunte one, even though both hold ImportacionEntity.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EmpresaFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' Existing items are kept on an unforced fetch and cleared on a forced one.
				_importacionCollectionViaProveedor.SuppressClearInGetMulti = Not forceFetch
				If (Not entityFactoryToUse Is Nothing) Then
					_importacionCollectionViaProveedor.EntityFactoryToUse = entityFactoryToUse
				End If
				_importacionCollectionViaProveedor.GetMulti(filter, GetRelationsForField("ImportacionCollectionViaProveedor"))
				' Normal clearing is restored for later direct GetMulti calls.
				_importacionCollectionViaProveedor.SuppressClearInGetMulti = False
				' This is set only after GetMulti succeeds, so a failure is retried on the next
				' call.
				_alreadyFetchedImportacionCollectionViaProveedor = True
			End If
			Return _importacionCollectionViaProveedor
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ImportacionCollectionViaProveedor'. These settings will be taken into account
		''' when the property ImportacionCollectionViaProveedor is requested or GetMultiImportacionCollectionViaProveedor is called.</summary>
		Public Overridable Sub SetCollectionParametersImportacionCollectionViaProveedor(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set some parameters on the queryparameters object
			_importacionCollectionViaProveedor.SortClauses = sortClauses
			' The limit and sort wait for the next forced or always-fetch load once this
			' collection has been fetched.
			_importacionCollectionViaProveedor.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in an m:n relation, the related entities of type 'ImportacionEntity' using the relation of type 'm:n'. This method will use this EmpresaEntity.ActiveContext to load the collection, which will participate in its transaction.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Function GetMultiImportacionCollectionViaCliente(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ImportacionCollection
			' Will use Me.ActiveContext to load the collection and will therefore participate in its transaction.
			Return GetMultiImportacionCollectionViaCliente(forceFetch, Me._importacionCollectionViaCliente.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in an m:n relation, the related entities of type 'ImportacionEntity' using the relation of type 'm:n'. If _importacionCollectionViaCliente is not yet fetched with this EmpresaEntity and forceFetch is false, the 
		''' collection is fetched from the persistent storage using an active database connection and its ITransaction instance.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <param name="entityFactoryToUse">The entity factory to use to create new entity instances of the sub-type this method creates when materializing data.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Overridable Function GetMultiImportacionCollectionViaCliente(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ImportacionCollection
			' create a predicateexpression which filters on the intermediate table which will hold the related entities' PK fields
			If ((Not _alreadyFetchedImportacionCollectionViaCliente) Or forceFetch Or _alwaysFetchImportacionCollectionViaCliente) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				' The collection joins the entity's open transaction once, so the read sees its
				' uncommitted rows.
				If Me.ParticipatesInTransaction AndAlso (Not _importacionCollectionViaCliente.ParticipatesInTransaction) Then
					Me.Transaction.Add(_importacionCollectionViaCliente)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' The alias must match the Empresa alias in the "ImportacionCollectionViaCliente"
				' relations. This collection is kept apart from the Apunte and Proveedor
				' Importacion collections.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EmpresaFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' Without forceFetch, held items survive the fetch. With it, the collection is
				' reloaded from empty.
				_importacionCollectionViaCliente.SuppressClearInGetMulti = Not forceFetch
				If (Not entityFactoryToUse Is Nothing) Then
					_importacionCollectionViaCliente.EntityFactoryToUse = entityFactoryToUse
				End If
				_importacionCollectionViaCliente.GetMulti(filter, GetRelationsForField("ImportacionCollectionViaCliente"))
				' Clearing is restored after the fetch; this line is skipped when GetMulti throws.
				_importacionCollectionViaCliente.SuppressClearInGetMulti = False
				' Once True, calls return the cached items without a query until forced.
				_alreadyFetchedImportacionCollectionViaCliente = True
			End If
			Return _importacionCollectionViaCliente
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ImportacionCollectionViaCliente'. These settings will be taken into account
		''' when the property ImportacionCollectionViaCliente is requested or GetMultiImportacionCollectionViaCliente is called.</summary>
		Public Overridable Sub SetCollectionParametersImportacionCollectionViaCliente(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set some parameters on the queryparameters object
			_importacionCollectionViaCliente.SortClauses = sortClauses
			' This applies to the next actual fetch only.
			_importacionCollectionViaCliente.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in an m:n relation, the related entities of type 'ImportacionAplicacionEntity' using the relation of type 'm:n'. This method will use this EmpresaEntity.ActiveContext to load the collection, which will participate in its transaction.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Function GetMultiImportacionAplicacionCollectionViaImportacion(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ImportacionAplicacionCollection
			' Will use Me.ActiveContext to load the collection and will therefore participate in its transaction.
			Return GetMultiImportacionAplicacionCollectionViaImportacion(forceFetch, Me._importacionAplicacionCollectionViaImportacion.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in an m:n relation, the related entities of type 'ImportacionAplicacionEntity' using the relation of type 'm:n'. If _importacionAplicacionCollectionViaImportacion is not yet fetched with this EmpresaEntity and forceFetch is false, the 
		''' collection is fetched from the persistent storage using an active database connection and its ITransaction instance.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <param name="entityFactoryToUse">The entity factory to use to create new entity instances of the sub-type this method creates when materializing data.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Overridable Function GetMultiImportacionAplicacionCollectionViaImportacion(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ImportacionAplicacionCollection
			' create a predicateexpression which filters on the intermediate table which will hold the related entities' PK fields
			If ((Not _alreadyFetchedImportacionAplicacionCollectionViaImportacion) Or forceFetch Or _alwaysFetchImportacionAplicacionCollectionViaImportacion) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				' The transaction is shared with the entity, and the collection is enlisted only
				' once.
				If Me.ParticipatesInTransaction AndAlso (Not _importacionAplicacionCollectionViaImportacion.ParticipatesInTransaction) Then
					Me.Transaction.Add(_importacionAplicacionCollectionViaImportacion)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' The alias must match the Empresa alias in the
				' "ImportacionAplicacionCollectionViaImportacion" relations, or the filter cannot
				' resolve.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EmpresaFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' Unforced fetches add fetched rows to the items already held. Forced fetches
				' start from an empty collection.
				_importacionAplicacionCollectionViaImportacion.SuppressClearInGetMulti = Not forceFetch
				If (Not entityFactoryToUse Is Nothing) Then
					_importacionAplicacionCollectionViaImportacion.EntityFactoryToUse = entityFactoryToUse
				End If
				_importacionAplicacionCollectionViaImportacion.GetMulti(filter, GetRelationsForField("ImportacionAplicacionCollectionViaImportacion"))
				' Normal clearing is restored for any later GetMulti on this collection.
				_importacionAplicacionCollectionViaImportacion.SuppressClearInGetMulti = False
				' A failed fetch leaves this False, so the next call retries.
				_alreadyFetchedImportacionAplicacionCollectionViaImportacion = True
			End If
			Return _importacionAplicacionCollectionViaImportacion
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ImportacionAplicacionCollectionViaImportacion'. These settings will be taken into account
		''' when the property ImportacionAplicacionCollectionViaImportacion is requested or GetMultiImportacionAplicacionCollectionViaImportacion is called.</summary>
		Public Overridable Sub SetCollectionParametersImportacionAplicacionCollectionViaImportacion(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set some parameters on the queryparameters object
			_importacionAplicacionCollectionViaImportacion.SortClauses = sortClauses
			' The settings are used at the next real fetch; rows already loaded are not changed.
			_importacionAplicacionCollectionViaImportacion.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in an m:n relation, the related entities of type 'PlanEntity' using the relation of type 'm:n'. This method will use this EmpresaEntity.ActiveContext to load the collection, which will participate in its transaction.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.PlanCollection
			' Will use Me.ActiveContext to load the collection and will therefore participate in its transaction.
			Return GetMultiPlanCollectionViaApunte(forceFetch, Me._planCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in an m:n relation, the related entities of type 'PlanEntity' using the relation of type 'm:n'. If _planCollectionViaApunte is not yet fetched with this EmpresaEntity and forceFetch is false, the 
		''' collection is fetched from the persistent storage using an active database connection and its ITransaction instance.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <param name="entityFactoryToUse">The entity factory to use to create new entity instances of the sub-type this method creates when materializing data.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Overridable Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.PlanCollection
			' create a predicateexpression which filters on the intermediate table which will hold the related entities' PK fields
			If ((Not _alreadyFetchedPlanCollectionViaApunte) Or forceFetch Or _alwaysFetchPlanCollectionViaApunte) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				' The fetch joins the entity's transaction, and the collection is enlisted only
				' once.
				If Me.ParticipatesInTransaction AndAlso (Not _planCollectionViaApunte.ParticipatesInTransaction) Then
					Me.Transaction.Add(_planCollectionViaApunte)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' The alias must match the Empresa alias in the "PlanCollectionViaApunte"
				' relations.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EmpresaFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' Held items stay when the fetch is not forced and are cleared when it is.
				_planCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If (Not entityFactoryToUse Is Nothing) Then
					_planCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_planCollectionViaApunte.GetMulti(filter, GetRelationsForField("PlanCollectionViaApunte"))
				' Clearing is restored after a successful fetch.
				_planCollectionViaApunte.SuppressClearInGetMulti = False
				' Later calls reuse the loaded plans until forceFetch or always-fetch triggers a
				' new query.
				_alreadyFetchedPlanCollectionViaApunte = True
			End If
			Return _planCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'PlanCollectionViaApunte'. These settings will be taken into account
		''' when the property PlanCollectionViaApunte is requested or GetMultiPlanCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersPlanCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set some parameters on the queryparameters object
			_planCollectionViaApunte.SortClauses = sortClauses
			' This only affects the next fetch of this collection.
			_planCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in an m:n relation, the related entities of type 'PlanFrecuenciaTipoEntity' using the relation of type 'm:n'. This method will use this EmpresaEntity.ActiveContext to load the collection, which will participate in its transaction.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Function GetMultiPlanFrecuenciaTipoCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
			' Will use Me.ActiveContext to load the collection and will therefore participate in its transaction.
			Return GetMultiPlanFrecuenciaTipoCollectionViaPlan(forceFetch, Me._planFrecuenciaTipoCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in an m:n relation, the related entities of type 'PlanFrecuenciaTipoEntity' using the relation of type 'm:n'. If _planFrecuenciaTipoCollectionViaPlan is not yet fetched with this EmpresaEntity and forceFetch is false, the 
		''' collection is fetched from the persistent storage using an active database connection and its ITransaction instance.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <param name="entityFactoryToUse">The entity factory to use to create new entity instances of the sub-type this method creates when materializing data.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Overridable Function GetMultiPlanFrecuenciaTipoCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
			' create a predicateexpression which filters on the intermediate table which will hold the related entities' PK fields
			If ((Not _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan) Or forceFetch Or _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				' The collection is enlisted in the entity's transaction once.
				If Me.ParticipatesInTransaction AndAlso (Not _planFrecuenciaTipoCollectionViaPlan.ParticipatesInTransaction) Then
					Me.Transaction.Add(_planFrecuenciaTipoCollectionViaPlan)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' The alias must match the Empresa alias in the
				' "PlanFrecuenciaTipoCollectionViaPlan" relations.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EmpresaFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' Unforced fetches keep current items and add fetched rows to them.
				_planFrecuenciaTipoCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If (Not entityFactoryToUse Is Nothing) Then
					_planFrecuenciaTipoCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				_planFrecuenciaTipoCollectionViaPlan.GetMulti(filter, GetRelationsForField("PlanFrecuenciaTipoCollectionViaPlan"))
				' Clearing is restored for later GetMulti calls unless the fetch threw.
				_planFrecuenciaTipoCollectionViaPlan.SuppressClearInGetMulti = False
				' This is set only on success, so errors lead to a retry on the next call.
				_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = True
			End If
			Return _planFrecuenciaTipoCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'PlanFrecuenciaTipoCollectionViaPlan'. These settings will be taken into account
		''' when the property PlanFrecuenciaTipoCollectionViaPlan is requested or GetMultiPlanFrecuenciaTipoCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersPlanFrecuenciaTipoCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set some parameters on the queryparameters object
			_planFrecuenciaTipoCollectionViaPlan.SortClauses = sortClauses
			' The settings are used at the next actual fetch.
			_planFrecuenciaTipoCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in an m:n relation, the related entities of type 'ProveedorEntity' using the relation of type 'm:n'. This method will use this EmpresaEntity.ActiveContext to load the collection, which will participate in its transaction.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Function GetMultiProveedorCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ProveedorCollection
			' Will use Me.ActiveContext to load the collection and will therefore participate in its transaction.
			Return GetMultiProveedorCollectionViaPlan(forceFetch, Me._proveedorCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in an m:n relation, the related entities of type 'ProveedorEntity' using the relation of type 'm:n'. If _proveedorCollectionViaPlan is not yet fetched with this EmpresaEntity and forceFetch is false, the 
		''' collection is fetched from the persistent storage using an active database connection and its ITransaction instance.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <param name="entityFactoryToUse">The entity factory to use to create new entity instances of the sub-type this method creates when materializing data.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Overridable Function GetMultiProveedorCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ProveedorCollection
			' create a predicateexpression which filters on the intermediate table which will hold the related entities' PK fields
			If ((Not _alreadyFetchedProveedorCollectionViaPlan) Or forceFetch Or _alwaysFetchProveedorCollectionViaPlan) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				' The read shares the entity's transaction, and the collection is enlisted once.
				If Me.ParticipatesInTransaction AndAlso (Not _proveedorCollectionViaPlan.ParticipatesInTransaction) Then
					Me.Transaction.Add(_proveedorCollectionViaPlan)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' The alias must match the Empresa alias in the "ProveedorCollectionViaPlan"
				' relations. This is a separate collection from ProveedorCollectionViaApunte.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EmpresaFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' Existing items are kept unless forceFetch is True.
				_proveedorCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If (Not entityFactoryToUse Is Nothing) Then
					_proveedorCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				_proveedorCollectionViaPlan.GetMulti(filter, GetRelationsForField("ProveedorCollectionViaPlan"))
				' Normal clearing is restored after the fetch.
				_proveedorCollectionViaPlan.SuppressClearInGetMulti = False
				' The collection is marked as loaded only after GetMulti succeeds.
				_alreadyFetchedProveedorCollectionViaPlan = True
			End If
			Return _proveedorCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ProveedorCollectionViaPlan'. These settings will be taken into account
		''' when the property ProveedorCollectionViaPlan is requested or GetMultiProveedorCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersProveedorCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set some parameters on the queryparameters object
			_proveedorCollectionViaPlan.SortClauses = sortClauses
			' This takes effect on the next real fetch only.
			_proveedorCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in an m:n relation, the related entities of type 'ProveedorEntity' using the relation of type 'm:n'. This method will use this EmpresaEntity.ActiveContext to load the collection, which will participate in its transaction.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ProveedorCollection
			' Will use Me.ActiveContext to load the collection and will therefore participate in its transaction.
			Return GetMultiProveedorCollectionViaApunte(forceFetch, Me._proveedorCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in an m:n relation, the related entities of type 'ProveedorEntity' using the relation of type 'm:n'. If _proveedorCollectionViaApunte is not yet fetched with this EmpresaEntity and forceFetch is false, the 
		''' collection is fetched from the persistent storage using an active database connection and its ITransaction instance.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <param name="entityFactoryToUse">The entity factory to use to create new entity instances of the sub-type this method creates when materializing data.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Overridable Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ProveedorCollection
			' create a predicateexpression which filters on the intermediate table which will hold the related entities' PK fields
			If ((Not _alreadyFetchedProveedorCollectionViaApunte) Or forceFetch Or _alwaysFetchProveedorCollectionViaApunte) AndAlso (Not Me.IsSerializing) AndAlso (Not Me.IsDeserializing) AndAlso (Not Me.InDesignMode) Then
				' The collection joins the entity's transaction without being enlisted twice.
				If Me.ParticipatesInTransaction AndAlso (Not _proveedorCollectionViaApunte.ParticipatesInTransaction) Then
					Me.Transaction.Add(_proveedorCollectionViaApunte)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' The alias must match the Empresa alias in the "ProveedorCollectionViaApunte"
				' relations.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EmpresaFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' Unforced fetches keep held items and add fetched rows to them.
				_proveedorCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If (Not entityFactoryToUse Is Nothing) Then
					_proveedorCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_proveedorCollectionViaApunte.GetMulti(filter, GetRelationsForField("ProveedorCollectionViaApunte"))
				' Clearing is restored for later direct GetMulti calls.
				_proveedorCollectionViaApunte.SuppressClearInGetMulti = False
				' A failed fetch leaves this False so that the next call retries.
				_alreadyFetchedProveedorCollectionViaApunte = True
			End If
			Return _proveedorCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ProveedorCollectionViaApunte'. These settings will be taken into account
		''' when the property ProveedorCollectionViaApunte is requested or GetMultiProveedorCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersProveedorCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set some parameters on the queryparameters object
			_proveedorCollectionViaApunte.SortClauses = sortClauses
			' The new limit and sort are only seen by the next forced or always-fetch load.
			_proveedorCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in an m:n relation, the related entities of type 'UsuarioEntity' using the relation of type 'm:n'. This method will use this EmpresaEntity.ActiveContext to load the collection, which will participate in its transaction.</summary>
		''' <param name="forceFetch">When set to true, the implementation will always hit the persistent storage to refetch the collection.</param>
		''' <remarks>For more information about the relation in the database, see <see cref="RelationFactory.GetRelation(RelationEnum)">RelationFactory.GetRelation method</see>.</remarks>
		Public Function GetMultiUsuarioCollectionViaChangeLog(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCollection
			' Will use Me.ActiveContext to load the collection and will therefore participate in its transaction.
			Return GetMultiUsuarioCollectionViaChangeLog(forceFetch, Me._usuarioCollectionViaChangeLog.EntityFactoryToUse)
		End Function

	End Class
End Namespace
