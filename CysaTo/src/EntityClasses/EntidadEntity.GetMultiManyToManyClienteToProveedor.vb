' Loads, on demand, several collections of entities related to this entity, each fetched along the
' relation path that GetRelationsForField returns for a field name and filtered on this entity's
' current Identidad. Each collection has a backing collection object, an already-fetched flag and
' an always-fetch flag. The getter queries the database only when the collection has not been
' fetched yet, forceFetch is True or always-fetch is set, and never while the entity is
' serializing, deserializing or in design mode. One-argument getters forward to the two-argument
' form using the collection's current factory. The SetCollectionParameters methods put sort and
' row limit on the same collection object, which the next fetch reads.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Namespace EntityClasses
Partial Public Class EntidadEntity
	Inherits CommonEntityBase

	''' <summary>
	''' Returns the cached collection untouched when it is already fetched, forceFetch is False and
	''' always-fetch is off; for example, a second call with forceFetch False after a successful
	''' first call skips the database and returns the same object.
	''' </summary>
	Public Overridable Overloads Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As Global.CysaTo.CollectionClasses.ClienteCollection
		' During serialization, deserialization or design mode the whole block is skipped and the
		' already-fetched flag stays as it was, so the first ordinary call afterwards still loads
		' the collection.
		If (Not _alreadyFetchedClienteCollectionViaApunte Or forceFetch Or _alwaysFetchClienteCollectionViaApunte) AndAlso Not (MyBase.IsSerializing OrElse MyBase.IsDeserializing OrElse MyBase.InDesignMode) Then
			' Enlisting the collection in the entity's transaction makes its read run inside that
			' same transaction; the check stops it from being added again on later calls once it
			' is already enlisted.
			If MyBase.ParticipatesInTransaction AndAlso Not Me._clienteCollectionViaApunte.ParticipatesInTransaction Then MyBase.Transaction.Add(Me._clienteCollectionViaApunte)
			Dim filter As IPredicateExpression = New PredicateExpression()
			' The only filter is equality on Identidad with the value this entity holds at call
			' time; the alias ties the predicate to the aliased EntidadEntity element of the
			' relation path passed to GetMulti.
			filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Me.Identidad, "EntidadEntity__"))
			' With forceFetch False the collection is not cleared before fetching, so items
			' already in it stay and fetched ones are added; with forceFetch True it is cleared
			' first and holds only the new result.
			Me._clienteCollectionViaApunte.SuppressClearInGetMulti = (Not forceFetch)
			' A Nothing factory leaves the collection's existing factory in place rather than
			' clearing it.
			If entityFactoryToUse IsNot Nothing Then
				Me._clienteCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
			End If
			' The string key picks the join path from this entity to the target rows; it has to
			' name this same collection's field, since the filter alone only constrains
			' EntidadEntity columns.
			Me._clienteCollectionViaApunte.GetMulti(filter, GetRelationsForField("ClienteCollectionViaApunte"))
			' Reset after the fetch so that later direct GetMulti calls on this collection object
			' clear it as usual.
			Me._clienteCollectionViaApunte.SuppressClearInGetMulti = False
			' Set only once GetMulti has returned; if GetMulti throws, the flag stays False and
			' the next call tries the fetch again.
			Me._alreadyFetchedClienteCollectionViaApunte = True
		End If
		' The same collection instance is returned on every call, so a reference a caller kept
		' earlier also reflects any later refetch.
		Return _clienteCollectionViaApunte
	End Function

	''' <summary>
	''' Sort and limit are stored on the collection and only read by its next GetMulti; because
	''' results are cached, call this before the first getter call or follow it with a getter call
	''' using forceFetch True.
	''' </summary>
	Public Overridable Sub SetCollectionParametersClienteCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		Me._clienteCollectionViaApunte.SortClauses = sortClauses
		Me._clienteCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
	End Sub

	''' <summary>
	''' Passes the collection's own current factory, which the two-argument overload then assigns
	''' back to it, so the factory in use does not change.
	''' </summary>
	Public Overloads Function GetMultiClienteCollectionViaPlan(ByVal forceFetch As Boolean) As CollectionClasses.ClienteCollection
		Return Me.GetMultiClienteCollectionViaPlan(forceFetch, _clienteCollectionViaPlan.EntityFactoryToUse)
	End Function

	Public Overridable Overloads Function GetMultiClienteCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As Global.CysaTo.CollectionClasses.ClienteCollection
		' Worked case: already fetched True, forceFetch False, always-fetch True gives (False Or
		' False Or True) = True, so it refetches, and since forceFetch is False the new rows are
		' added to the items already present.
		If (Not _alreadyFetchedClienteCollectionViaPlan Or forceFetch Or _alwaysFetchClienteCollectionViaPlan) AndAlso Not (MyBase.IsSerializing OrElse MyBase.IsDeserializing OrElse MyBase.InDesignMode) Then
			' Only the collection is enlisted here; if the entity is not in a transaction, the
			' read runs outside one.
			If MyBase.ParticipatesInTransaction AndAlso Not Me._clienteCollectionViaPlan.ParticipatesInTransaction Then MyBase.Transaction.Add(Me._clienteCollectionViaPlan)
			Dim filter As IPredicateExpression = New PredicateExpression()
			' Identidad is read now, not stored; if it later changes, the cached collection keeps
			' rows for the old value until a refetch.
			filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Me.Identidad, "EntidadEntity__"))
			Me._clienteCollectionViaPlan.SuppressClearInGetMulti = (Not forceFetch)
			If entityFactoryToUse IsNot Nothing Then
				Me._clienteCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
			End If
			' Sort clauses and row limit set through
			' SetCollectionParametersClienteCollectionViaPlan apply to this query.
			Me._clienteCollectionViaPlan.GetMulti(filter, GetRelationsForField("ClienteCollectionViaPlan"))
			Me._clienteCollectionViaPlan.SuppressClearInGetMulti = False
			' Marks the collection fetched even when the query returned no rows, so an empty
			' result is cached like any other.
			Me._alreadyFetchedClienteCollectionViaPlan = True
		End If
		Return _clienteCollectionViaPlan
	End Function

	''' <summary>
	''' Setting these does not refetch; the new values only matter to the next fetch that actually
	''' runs.
	''' </summary>
	Public Overridable Sub SetCollectionParametersClienteCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		Me._clienteCollectionViaPlan.SortClauses = sortClauses
		Me._clienteCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
	End Sub

	''' <summary>
	''' Forwards with the collection's current factory, so behaviour matches calling the
	''' two-argument overload with that same factory.
	''' </summary>
	Public Overloads Function GetMultiClienteCollectionViaApunte_(ByVal forceFetch As Boolean) As CollectionClasses.ClienteCollection
		Return Me.GetMultiClienteCollectionViaApunte_(forceFetch, _clienteCollectionViaApunte_.EntityFactoryToUse)
	End Function

	Public Overridable Overloads Function GetMultiClienteCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As Global.CysaTo.CollectionClasses.ClienteCollection
		' VB Or does not short-circuit, but every operand is a plain field read, so evaluating all
		' of them has no side effects.
		If (Not _alreadyFetchedClienteCollectionViaApunte_ Or forceFetch Or _alwaysFetchClienteCollectionViaApunte_) AndAlso Not (MyBase.IsSerializing OrElse MyBase.IsDeserializing OrElse MyBase.InDesignMode) Then
			If MyBase.ParticipatesInTransaction AndAlso Not Me._clienteCollectionViaApunte_.ParticipatesInTransaction Then MyBase.Transaction.Add(Me._clienteCollectionViaApunte_)
			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Me.Identidad, "EntidadEntity__"))
			' Requesting a forced fetch clears the collection first; an always-fetch reload
			' without forceFetch keeps earlier items and adds the newly fetched ones.
			Me._clienteCollectionViaApunte_.SuppressClearInGetMulti = (Not forceFetch)
			If entityFactoryToUse IsNot Nothing Then
				Me._clienteCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
			End If
			' The key carries the trailing underscore, which selects a relation path distinct from
			' the one used for ClienteCollectionViaApunte.
			Me._clienteCollectionViaApunte_.GetMulti(filter, GetRelationsForField("ClienteCollectionViaApunte_"))
			Me._clienteCollectionViaApunte_.SuppressClearInGetMulti = False
			' From here on, calls without forceFetch or always-fetch return this result without
			' querying.
			Me._alreadyFetchedClienteCollectionViaApunte_ = True
		End If
		Return _clienteCollectionViaApunte_
	End Function

	''' <summary>
	''' Sort and limit persist on the collection object across fetches until set again.
	''' </summary>
	Public Overridable Sub SetCollectionParametersClienteCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		Me._clienteCollectionViaApunte_.SortClauses = sortClauses
		Me._clienteCollectionViaApunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
	End Sub

	''' <summary>
	''' Uses the factory already on the collection, keeping whatever a previous two-argument call
	''' installed.
	''' </summary>
	Public Overloads Function GetMultiEmpresaCollectionViaPlan(ByVal forceFetch As Boolean) As CollectionClasses.EmpresaCollection
		Return Me.GetMultiEmpresaCollectionViaPlan(forceFetch, _empresaCollectionViaPlan.EntityFactoryToUse)
	End Function

	Public Overridable Overloads Function GetMultiEmpresaCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As Global.CysaTo.CollectionClasses.EmpresaCollection
		' Same gate as the other getters: the fetch and its flags are skipped entirely while
		' serializing, deserializing or in design mode.
		If (Not _alreadyFetchedEmpresaCollectionViaPlan Or forceFetch Or _alwaysFetchEmpresaCollectionViaPlan) AndAlso Not (MyBase.IsSerializing OrElse MyBase.IsDeserializing OrElse MyBase.InDesignMode) Then
			If MyBase.ParticipatesInTransaction AndAlso Not Me._empresaCollectionViaPlan.ParticipatesInTransaction Then MyBase.Transaction.Add(Me._empresaCollectionViaPlan)
			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Me.Identidad, "EntidadEntity__"))
			' Cleared first only on a forced fetch; otherwise fetched rows join the items already
			' held.
			Me._empresaCollectionViaPlan.SuppressClearInGetMulti = (Not forceFetch)
			If entityFactoryToUse IsNot Nothing Then
				Me._empresaCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
			End If
			' Fetches through the relation path registered under this key, filtered by this
			' entity's Identidad.
			Me._empresaCollectionViaPlan.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaPlan"))
			Me._empresaCollectionViaPlan.SuppressClearInGetMulti = False
			Me._alreadyFetchedEmpresaCollectionViaPlan = True
		End If
		Return _empresaCollectionViaPlan
	End Function

	''' <summary>
	''' Takes effect on the first fetch or on a later call with forceFetch True.
	''' </summary>
	Public Overridable Sub SetCollectionParametersEmpresaCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		Me._empresaCollectionViaPlan.SortClauses = sortClauses
		Me._empresaCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
	End Sub

	''' <summary>
	''' Delegates with the collection's current factory, so the factory stays unchanged.
	''' </summary>
	Public Overloads Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean) As CollectionClasses.EmpresaCollection
		Return Me.GetMultiEmpresaCollectionViaApunte(forceFetch, _empresaCollectionViaApunte.EntityFactoryToUse)
	End Function

	Public Overridable Overloads Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As Global.CysaTo.CollectionClasses.EmpresaCollection
		' Fetches when not yet fetched, when forced or when always-fetch is set; otherwise the
		' cached collection is returned.
		If (Not _alreadyFetchedEmpresaCollectionViaApunte Or forceFetch Or _alwaysFetchEmpresaCollectionViaApunte) AndAlso Not (MyBase.IsSerializing OrElse MyBase.IsDeserializing OrElse MyBase.InDesignMode) Then
			If MyBase.ParticipatesInTransaction AndAlso Not Me._empresaCollectionViaApunte.ParticipatesInTransaction Then MyBase.Transaction.Add(Me._empresaCollectionViaApunte)
			Dim filter As IPredicateExpression = New PredicateExpression()
			' The same aliased Identidad equality is used for every collection here, only the
			' relation path differs.
			filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Me.Identidad, "EntidadEntity__"))
			Me._empresaCollectionViaApunte.SuppressClearInGetMulti = (Not forceFetch)
			If entityFactoryToUse IsNot Nothing Then
				Me._empresaCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
			End If
			' The relation path comes from the key; the filter and its alias are shared with the
			' other getters.
			Me._empresaCollectionViaApunte.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaApunte"))
			Me._empresaCollectionViaApunte.SuppressClearInGetMulti = False
			' Not reached if GetMulti throws, so a failed fetch is retried on the next call.
			Me._alreadyFetchedEmpresaCollectionViaApunte = True
		End If
		Return _empresaCollectionViaApunte
	End Function

	''' <summary>
	''' Values are read by the collection's next GetMulti call, not immediately.
	''' </summary>
	Public Overridable Sub SetCollectionParametersEmpresaCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		Me._empresaCollectionViaApunte.SortClauses = sortClauses
		Me._empresaCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
	End Sub

	''' <summary>
	''' Forwards with the factory currently set on the collection.
	''' </summary>
	Public Overloads Function GetMultiEmpresaCollectionViaApunte_(ByVal forceFetch As Boolean) As CollectionClasses.EmpresaCollection
		Return Me.GetMultiEmpresaCollectionViaApunte_(forceFetch, _empresaCollectionViaApunte_.EntityFactoryToUse)
	End Function

	Public Overridable Overloads Function GetMultiEmpresaCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As Global.CysaTo.CollectionClasses.EmpresaCollection
		' Skips the query when cached unless forced or always-fetch is on, and always during
		' serialization or design mode.
		If (Not _alreadyFetchedEmpresaCollectionViaApunte_ Or forceFetch Or _alwaysFetchEmpresaCollectionViaApunte_) AndAlso Not (MyBase.IsSerializing OrElse MyBase.IsDeserializing OrElse MyBase.InDesignMode) Then
			' Enlisted only if not already part of a transaction, so repeated calls do not add it
			' again.
			If MyBase.ParticipatesInTransaction AndAlso Not Me._empresaCollectionViaApunte_.ParticipatesInTransaction Then MyBase.Transaction.Add(Me._empresaCollectionViaApunte_)
			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Me.Identidad, "EntidadEntity__"))
			' On a forced fetch the collection is emptied before loading; otherwise new rows are
			' appended.
			Me._empresaCollectionViaApunte_.SuppressClearInGetMulti = (Not forceFetch)
			If entityFactoryToUse IsNot Nothing Then
				Me._empresaCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
			End If
			' The key with the trailing underscore selects its own relation path, separate from
			' EmpresaCollectionViaApunte.
			Me._empresaCollectionViaApunte_.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaApunte_"))
			Me._empresaCollectionViaApunte_.SuppressClearInGetMulti = False
			Me._alreadyFetchedEmpresaCollectionViaApunte_ = True
		End If
		Return _empresaCollectionViaApunte_
	End Function

	''' <summary>
	''' Affects only fetches that actually run after this call.
	''' </summary>
	Public Overridable Sub SetCollectionParametersEmpresaCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		Me._empresaCollectionViaApunte_.SortClauses = sortClauses
		Me._empresaCollectionViaApunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
	End Sub

	''' <summary>
	''' Uses the collection's own current factory, so no factory change happens.
	''' </summary>
	Public Overloads Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean) As CollectionClasses.ImportacionCollection
		Return Me.GetMultiImportacionCollectionViaApunte(forceFetch, _importacionCollectionViaApunte.EntityFactoryToUse)
	End Function

	Public Overridable Overloads Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As Global.CysaTo.CollectionClasses.ImportacionCollection
		' Returns the cached collection if already fetched and neither forceFetch nor always-fetch
		' applies.
		If (Not _alreadyFetchedImportacionCollectionViaApunte Or forceFetch Or _alwaysFetchImportacionCollectionViaApunte) AndAlso Not (MyBase.IsSerializing OrElse MyBase.IsDeserializing OrElse MyBase.InDesignMode) Then
			If MyBase.ParticipatesInTransaction AndAlso Not Me._importacionCollectionViaApunte.ParticipatesInTransaction Then MyBase.Transaction.Add(Me._importacionCollectionViaApunte)
			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Me.Identidad, "EntidadEntity__"))
			' With forceFetch False, an always-fetch reload adds rows to those already held
			' instead of replacing them.
			Me._importacionCollectionViaApunte.SuppressClearInGetMulti = (Not forceFetch)
			If entityFactoryToUse IsNot Nothing Then
				Me._importacionCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
			End If
			' The join path comes from the key, so the key and the collection must match.
			Me._importacionCollectionViaApunte.GetMulti(filter, GetRelationsForField("ImportacionCollectionViaApunte"))
			Me._importacionCollectionViaApunte.SuppressClearInGetMulti = False
			Me._alreadyFetchedImportacionCollectionViaApunte = True
		End If
		Return _importacionCollectionViaApunte
	End Function

	''' <summary>
	''' Set before fetching for the limit and ordering to apply to the returned rows.
	''' </summary>
	Public Overridable Sub SetCollectionParametersImportacionCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		Me._importacionCollectionViaApunte.SortClauses = sortClauses
		Me._importacionCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
	End Sub

	''' <summary>
	''' Delegates with the collection's current factory.
	''' </summary>
	Public Overloads Function GetMultiImportacionCollectionViaApunte_(ByVal forceFetch As Boolean) As CollectionClasses.ImportacionCollection
		Return Me.GetMultiImportacionCollectionViaApunte_(forceFetch, _importacionCollectionViaApunte_.EntityFactoryToUse)
	End Function

	Public Overridable Overloads Function GetMultiImportacionCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As Global.CysaTo.CollectionClasses.ImportacionCollection
		' The fetch is skipped during serialization, deserialization and design mode, leaving the
		' collection as it is.
		If (Not _alreadyFetchedImportacionCollectionViaApunte_ Or forceFetch Or _alwaysFetchImportacionCollectionViaApunte_) AndAlso Not (MyBase.IsSerializing OrElse MyBase.IsDeserializing OrElse MyBase.InDesignMode) Then
			If MyBase.ParticipatesInTransaction AndAlso Not Me._importacionCollectionViaApunte_.ParticipatesInTransaction Then MyBase.Transaction.Add(Me._importacionCollectionViaApunte_)
			Dim filter As IPredicateExpression = New PredicateExpression()
			' The filter uses this entity's Identidad as it stands at call time.
			filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Me.Identidad, "EntidadEntity__"))
			Me._importacionCollectionViaApunte_.SuppressClearInGetMulti = (Not forceFetch)
			If entityFactoryToUse IsNot Nothing Then
				Me._importacionCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
			End If
			' The relation path registered under this key drives the join.
			Me._importacionCollectionViaApunte_.GetMulti(filter, GetRelationsForField("ImportacionCollectionViaApunte_"))
			Me._importacionCollectionViaApunte_.SuppressClearInGetMulti = False
			' An empty result still counts as fetched and is cached.
			Me._alreadyFetchedImportacionCollectionViaApunte_ = True
		End If
		Return _importacionCollectionViaApunte_
	End Function

	''' <summary>
	''' Only the next fetch that actually runs uses these values.
	''' </summary>
	Public Overridable Sub SetCollectionParametersImportacionCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		Me._importacionCollectionViaApunte_.SortClauses = sortClauses
		Me._importacionCollectionViaApunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
	End Sub

	''' <summary>
	''' Forwards with the factory already on the collection.
	''' </summary>
	Public Overloads Function GetMultiPlanCollectionViaApunte_(ByVal forceFetch As Boolean) As CollectionClasses.PlanCollection
		Return Me.GetMultiPlanCollectionViaApunte_(forceFetch, _planCollectionViaApunte_.EntityFactoryToUse)
	End Function

	Public Overridable Overloads Function GetMultiPlanCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As Global.CysaTo.CollectionClasses.PlanCollection
		' Queries only when not fetched yet, forced, or always-fetch is on.
		If (Not _alreadyFetchedPlanCollectionViaApunte_ Or forceFetch Or _alwaysFetchPlanCollectionViaApunte_) AndAlso Not (MyBase.IsSerializing OrElse MyBase.IsDeserializing OrElse MyBase.InDesignMode) Then
			If MyBase.ParticipatesInTransaction AndAlso Not Me._planCollectionViaApunte_.ParticipatesInTransaction Then MyBase.Transaction.Add(Me._planCollectionViaApunte_)
			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Me.Identidad, "EntidadEntity__"))
			' A forced fetch empties the collection first; otherwise fetched rows are appended.
			Me._planCollectionViaApunte_.SuppressClearInGetMulti = (Not forceFetch)
			If entityFactoryToUse IsNot Nothing Then
				Me._planCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
			End If
			' The key with the trailing underscore chooses a relation path separate from
			' PlanCollectionViaApunte.
			Me._planCollectionViaApunte_.GetMulti(filter, GetRelationsForField("PlanCollectionViaApunte_"))
			Me._planCollectionViaApunte_.SuppressClearInGetMulti = False
			Me._alreadyFetchedPlanCollectionViaApunte_ = True
		End If
		Return _planCollectionViaApunte_
	End Function

	''' <summary>
	''' Takes effect only on the first fetch or a forced one, because results are cached.
	''' </summary>
	Public Overridable Sub SetCollectionParametersPlanCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		Me._planCollectionViaApunte_.SortClauses = sortClauses
		Me._planCollectionViaApunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
	End Sub

	''' <summary>
	''' Delegates with the collection's current factory.
	''' </summary>
	Public Overloads Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean) As CollectionClasses.PlanCollection
		Return Me.GetMultiPlanCollectionViaApunte(forceFetch, _planCollectionViaApunte.EntityFactoryToUse)
	End Function

	Public Overridable Overloads Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As Global.CysaTo.CollectionClasses.PlanCollection
		' Same gate: cached result unless forced or always-fetch, and never during serialization
		' or design mode.
		If (Not _alreadyFetchedPlanCollectionViaApunte Or forceFetch Or _alwaysFetchPlanCollectionViaApunte) AndAlso Not (MyBase.IsSerializing OrElse MyBase.IsDeserializing OrElse MyBase.InDesignMode) Then
			If MyBase.ParticipatesInTransaction AndAlso Not Me._planCollectionViaApunte.ParticipatesInTransaction Then MyBase.Transaction.Add(Me._planCollectionViaApunte)
			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Me.Identidad, "EntidadEntity__"))
			Me._planCollectionViaApunte.SuppressClearInGetMulti = (Not forceFetch)
			If entityFactoryToUse IsNot Nothing Then
				Me._planCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
			End If
			' Fetches the rows reached through the relation path registered under this key.
			Me._planCollectionViaApunte.GetMulti(filter, GetRelationsForField("PlanCollectionViaApunte"))
			Me._planCollectionViaApunte.SuppressClearInGetMulti = False
			Me._alreadyFetchedPlanCollectionViaApunte = True
		End If
		Return _planCollectionViaApunte
	End Function

	''' <summary>
	''' Stored on the collection; these values do not trigger a fetch.
	''' </summary>
	Public Overridable Sub SetCollectionParametersPlanCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		Me._planCollectionViaApunte.SortClauses = sortClauses
		Me._planCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
	End Sub

	''' <summary>
	''' Forwards with the collection's current factory, leaving it unchanged.
	''' </summary>
	Public Overloads Function GetMultiPlanFrecuenciaTipoCollectionViaPlan(ByVal forceFetch As Boolean) As CollectionClasses.PlanFrecuenciaTipoCollection
		Return Me.GetMultiPlanFrecuenciaTipoCollectionViaPlan(forceFetch, _planFrecuenciaTipoCollectionViaPlan.EntityFactoryToUse)
	End Function

	Public Overridable Overloads Function GetMultiPlanFrecuenciaTipoCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As Global.CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
		' The cached collection is returned unless it is unfetched, forced or always-fetch is set.
		If (Not _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan Or forceFetch Or _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan) AndAlso Not (MyBase.IsSerializing OrElse MyBase.IsDeserializing OrElse MyBase.InDesignMode) Then
			If MyBase.ParticipatesInTransaction AndAlso Not Me._planFrecuenciaTipoCollectionViaPlan.ParticipatesInTransaction Then MyBase.Transaction.Add(Me._planFrecuenciaTipoCollectionViaPlan)
			Dim filter As IPredicateExpression = New PredicateExpression()
			filter.Add(New FieldCompareValuePredicate(EntidadFields.Identidad, ComparisonOperator.Equal, Me.Identidad, "EntidadEntity__"))
			' Not cleared unless forced, so an always-fetch reload keeps earlier items.
			Me._planFrecuenciaTipoCollectionViaPlan.SuppressClearInGetMulti = (Not forceFetch)
			If entityFactoryToUse IsNot Nothing Then
				Me._planFrecuenciaTipoCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
			End If
			' Fetches through the relation path registered under this key, filtered by this
			' entity's Identidad.
			Me._planFrecuenciaTipoCollectionViaPlan.GetMulti(filter, GetRelationsForField("PlanFrecuenciaTipoCollectionViaPlan"))
			Me._planFrecuenciaTipoCollectionViaPlan.SuppressClearInGetMulti = False
			' Set only after a successful GetMulti.
			Me._alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = True
		End If
		Return _planFrecuenciaTipoCollectionViaPlan
	End Function

	''' <summary>
	''' Used by the collection's next fetch that actually queries.
	''' </summary>
	Public Overridable Sub SetCollectionParametersPlanFrecuenciaTipoCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
		Me._planFrecuenciaTipoCollectionViaPlan.SortClauses = sortClauses
		Me._planFrecuenciaTipoCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
	End Sub

	''' <summary>
	''' Forwards to the two-argument overload with the collection's current factory, so the fetch
	''' keeps that factory.
	''' </summary>
	Public Overloads Function GetMultiProveedorCollectionViaPlan(ByVal forceFetch As Boolean) As CollectionClasses.ProveedorCollection
		Return Me.GetMultiProveedorCollectionViaPlan(forceFetch, _proveedorCollectionViaPlan.EntityFactoryToUse)
	End Function

End Class
End Namespace
