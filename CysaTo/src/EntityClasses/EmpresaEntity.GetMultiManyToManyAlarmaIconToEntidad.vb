' Loads, on demand, the sets of related rows that one company record reaches through intermediate
' tables (alarms, entries, plans and change logs). Each set is cached in its own collection field,
' which also carries an already-fetched flag and an always-fetch flag. Each two-argument GetMulti
' method builds a filter on this entity's Idempresa, passes it with a named relation path to the
' collection's own GetMulti, and then marks the cache as filled. The one-argument overloads
' forward to the two-argument ones with the collection's current entity factory. Each
' SetCollectionParameters method stores sort clauses and a row cap, which only a later fetch uses.
' Collections of the same element type reached by different paths, such as via Plan and via
' Apunte, keep separate caches, so filling one leaves the other untouched.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses

Namespace EntityClasses
	Partial Public Class EmpresaEntity
		Inherits CommonEntityBase
		#Region "Methods managing the (existence of the) related entities in their non-generated form"
		#Region "AlarmaIconCollectionViaAlarma"
		''' <summary>
		''' Returns the icon rows linked to this company through its alarm rows, querying only when
		''' the cache rules below allow it. Passing Nothing as the factory keeps whatever factory
		''' the collection already has.
		''' </summary>
		Public Overridable Function GetMultiAlarmaIconCollectionViaAlarma(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CollectionClasses.AlarmaIconCollection
			' A query runs when the cache is empty, when forceFetch is True or when the
			' always-fetch flag is set. It never runs while the entity is being serialized,
			' deserialized or used in a designer, so those paths see only what is already loaded.
			' Example: already-fetched True, forceFetch False, always-fetch False gives False Or
			' False Or False, so the cached collection is returned with no query.
			If (Not _alreadyFetchedAlarmaIconCollectionViaAlarma Or forceFetch Or _alwaysFetchAlarmaIconCollectionViaAlarma) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The ParticipatesInTransaction check on the collection keeps it from being added
				' to the transaction a second time when the method is called again with forceFetch
				' or the always-fetch flag.
				If Me.ParticipatesInTransaction AndAlso Not _alarmaIconCollectionViaAlarma.ParticipatesInTransaction Then
					' Enrolling the collection before GetMulti makes the read part of the entity's
					' open transaction, so it can see rows written earlier in that same
					' transaction.
					Me.Transaction.Add(_alarmaIconCollectionViaAlarma)
				End If
				' A new predicate is built on every fetch, so conditions never pile up across
				' repeated calls.
				Dim filter As IPredicateExpression = New PredicateExpression()
				' The field belongs to the company, not the icon table, and carries the alias
				' EmpresaEntity__. The filter therefore constrains the company as it appears under
				' that alias in the relation path passed to GetMulti, which limits the result to
				' icons linked to this one company.
				filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' __LLBLGENPRO_USER_CODE_REGION_START GetMultiAlarmaIconCollectionViaAlarma
				' __LLBLGENPRO_USER_CODE_REGION_END
				_alarmaIconCollectionViaAlarma.SuppressClearInGetMulti = Not forceFetch
				' A Nothing factory leaves the collection's existing factory in place, so a caller
				' can change the factory for one call without having to look up the current one.
				If entityFactoryToUse IsNot Nothing Then
					_alarmaIconCollectionViaAlarma.EntityFactoryToUse = entityFactoryToUse
				End If
				' GetRelationsForField, given this name, supplies the joins from the company
				' through the alarm table to the icons. The name must stay in step with the field
				' and region it serves.
				_alarmaIconCollectionViaAlarma.GetMulti(filter, GetRelationsForField("AlarmaIconCollectionViaAlarma"))
				' With forceFetch False, the GetMulti above skipped clearing the collection, so
				' fetched rows were added to what it already held. Example: with the always-fetch
				' flag set and 3 rows already loaded, those 3 stay and the query's rows join them.
				' Resetting the flag to False makes any other GetMulti on this collection clear it
				' first as usual.
				_alarmaIconCollectionViaAlarma.SuppressClearInGetMulti = False
				' This is set only after GetMulti returns, so if the query throws, the flag stays
				' False and the next call tries again.
				_alreadyFetchedAlarmaIconCollectionViaAlarma = True
			End If
			' The same collection instance is returned every time, so a caller holding it sees
			' later fetches and changes to its sort or cap.
			Return _alarmaIconCollectionViaAlarma
		End Function

		''' <summary>
		''' Stores sorting and a row cap for the icon collection's next query. Because the getter
		''' caches its result, the new settings take effect only before the first fetch, on a call
		''' with forceFetch True, or while the always-fetch flag is set.
		''' </summary>
		Public Overridable Sub SetCollectionParametersAlarmaIconCollectionViaAlarma(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersAlarmaIconCollectionViaAlarma
			' __LLBLGENPRO_USER_CODE_REGION_END
			_alarmaIconCollectionViaAlarma.SortClauses = sortClauses
			' The cap is passed through unchanged as a Long; no range is checked here.
			_alarmaIconCollectionViaAlarma.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		#End Region

		#Region "AlarmaTipoCollectionViaAlarma"
		''' <summary>
		''' Passing the collection's own factory back in makes the factory assignment in the
		''' two-argument overload change nothing, so only forceFetch varies.
		''' </summary>
		Public Function GetMultiAlarmaTipoCollectionViaAlarma(ByVal forceFetch As Boolean) As CollectionClasses.AlarmaTipoCollection
			Return GetMultiAlarmaTipoCollectionViaAlarma(forceFetch, _alarmaTipoCollectionViaAlarma.EntityFactoryToUse)
		End Function

		''' <summary>
		''' Alarm types reached through this company's alarm rows. It follows the same flow as the
		''' icon fetch but keeps its own flags, so loading icons does not mark alarm types as
		''' loaded.
		''' </summary>
		Public Overridable Function GetMultiAlarmaTipoCollectionViaAlarma(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CollectionClasses.AlarmaTipoCollection
			If (Not _alreadyFetchedAlarmaTipoCollectionViaAlarma Or forceFetch Or _alwaysFetchAlarmaTipoCollectionViaAlarma) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _alarmaTipoCollectionViaAlarma.ParticipatesInTransaction Then
					Me.Transaction.Add(_alarmaTipoCollectionViaAlarma)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' __LLBLGENPRO_USER_CODE_REGION_START GetMultiAlarmaTipoCollectionViaAlarma
				' __LLBLGENPRO_USER_CODE_REGION_END
				_alarmaTipoCollectionViaAlarma.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_alarmaTipoCollectionViaAlarma.EntityFactoryToUse = entityFactoryToUse
				End If
				' The name AlarmaTipoCollectionViaAlarma selects the alarm-to-type path. If a name
				' were copied from another region, the query would still filter on this company
				' but would join through that other path.
				_alarmaTipoCollectionViaAlarma.GetMulti(filter, GetRelationsForField("AlarmaTipoCollectionViaAlarma"))
				_alarmaTipoCollectionViaAlarma.SuppressClearInGetMulti = False
				_alreadyFetchedAlarmaTipoCollectionViaAlarma = True
			End If
			Return _alarmaTipoCollectionViaAlarma
		End Function

		''' <summary>
		''' Sort clauses and cap apply only to the alarm-type collection; every other collection
		''' here keeps its own settings.
		''' </summary>
		Public Overridable Sub SetCollectionParametersAlarmaTipoCollectionViaAlarma(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersAlarmaTipoCollectionViaAlarma
			' __LLBLGENPRO_USER_CODE_REGION_END
			_alarmaTipoCollectionViaAlarma.SortClauses = sortClauses
			_alarmaTipoCollectionViaAlarma.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		#End Region

		#Region "ApunteEstatusCollectionViaApunte"
		''' <summary>
		''' Entry statuses reached through this company's entry (Apunte) rows, forwarded with the
		''' collection's current factory.
		''' </summary>
		Public Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean) As CollectionClasses.ApunteEstatusCollection
			Return GetMultiApunteEstatusCollectionViaApunte(forceFetch, _apunteEstatusCollectionViaApunte.EntityFactoryToUse)
		End Function

		Public Overridable Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CollectionClasses.ApunteEstatusCollection
			If (Not _alreadyFetchedApunteEstatusCollectionViaApunte Or forceFetch Or _alwaysFetchApunteEstatusCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _apunteEstatusCollectionViaApunte.ParticipatesInTransaction Then
					' When the entity is not in a transaction, this step is skipped and the
					' collection reads on its own.
					Me.Transaction.Add(_apunteEstatusCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' __LLBLGENPRO_USER_CODE_REGION_START GetMultiApunteEstatusCollectionViaApunte
				' __LLBLGENPRO_USER_CODE_REGION_END
				_apunteEstatusCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_apunteEstatusCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The relation set for this name runs from the company through the entry table to
				' the status rows. The Idempresa filter stays on the company end of that path.
				_apunteEstatusCollectionViaApunte.GetMulti(filter, GetRelationsForField("ApunteEstatusCollectionViaApunte"))
				_apunteEstatusCollectionViaApunte.SuppressClearInGetMulti = False
				' Once this flag is True, later plain calls return the loaded statuses without a
				' query, even if entry rows have changed in the database since then.
				_alreadyFetchedApunteEstatusCollectionViaApunte = True
			End If
			Return _apunteEstatusCollectionViaApunte
		End Function

		''' <summary>
		''' Settings stored here wait for the next fetch of the status collection and are not
		''' applied to rows already loaded.
		''' </summary>
		Public Overridable Sub SetCollectionParametersApunteEstatusCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersApunteEstatusCollectionViaApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
			_apunteEstatusCollectionViaApunte.SortClauses = sortClauses
			_apunteEstatusCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		#End Region

		#Region "ApunteTipoCollectionViaApunte"
		''' <summary>
		''' Entry types reached through the entry rows. This cache is separate from the entry types
		''' reached through plans further down.
		''' </summary>
		Public Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean) As CollectionClasses.ApunteTipoCollection
			Return GetMultiApunteTipoCollectionViaApunte(forceFetch, _apunteTipoCollectionViaApunte.EntityFactoryToUse)
		End Function

		Public Overridable Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CollectionClasses.ApunteTipoCollection
			If (Not _alreadyFetchedApunteTipoCollectionViaApunte Or forceFetch Or _alwaysFetchApunteTipoCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_apunteTipoCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' __LLBLGENPRO_USER_CODE_REGION_START GetMultiApunteTipoCollectionViaApunte
				' __LLBLGENPRO_USER_CODE_REGION_END
				_apunteTipoCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_apunteTipoCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joining through the entry table means each type appears here when some entry of
				' this company uses it. The collection, not this method, decides how repeated
				' matches are held.
				_apunteTipoCollectionViaApunte.GetMulti(filter, GetRelationsForField("ApunteTipoCollectionViaApunte"))
				_apunteTipoCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedApunteTipoCollectionViaApunte = True
			End If
			Return _apunteTipoCollectionViaApunte
		End Function

		''' <summary>
		''' Sorting and the cap apply to the via-entry entry-type collection only, not to the
		''' via-plan one.
		''' </summary>
		Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersApunteTipoCollectionViaApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
			_apunteTipoCollectionViaApunte.SortClauses = sortClauses
			_apunteTipoCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		#End Region

		#Region "ApunteTipoCollectionViaPlan"
		''' <summary>
		''' Entry types reached through plan rows instead of entry rows. It returns a different
		''' collection object from the via-entry overload, even though both hold the same element
		''' type.
		''' </summary>
		Public Function GetMultiApunteTipoCollectionViaPlan(ByVal forceFetch As Boolean) As CollectionClasses.ApunteTipoCollection
			Return GetMultiApunteTipoCollectionViaPlan(forceFetch, _apunteTipoCollectionViaPlan.EntityFactoryToUse)
		End Function

		Public Overridable Function GetMultiApunteTipoCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CollectionClasses.ApunteTipoCollection
			' Its own fetched flag means a forced fetch of the via-entry collection does not
			' refresh this one, and the reverse holds too.
			If (Not _alreadyFetchedApunteTipoCollectionViaPlan Or forceFetch Or _alwaysFetchApunteTipoCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_apunteTipoCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' __LLBLGENPRO_USER_CODE_REGION_START GetMultiApunteTipoCollectionViaPlan
				' __LLBLGENPRO_USER_CODE_REGION_END
				_apunteTipoCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_apunteTipoCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' The name ApunteTipoCollectionViaPlan selects the path through the plan table.
				' That path is the only difference from the via-entry fetch.
				_apunteTipoCollectionViaPlan.GetMulti(filter, GetRelationsForField("ApunteTipoCollectionViaPlan"))
				_apunteTipoCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedApunteTipoCollectionViaPlan = True
			End If
			Return _apunteTipoCollectionViaPlan
		End Function

		''' <summary>
		''' Plan-path entry types keep their own sort clauses and cap.
		''' </summary>
		Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersApunteTipoCollectionViaPlan
			' __LLBLGENPRO_USER_CODE_REGION_END
			_apunteTipoCollectionViaPlan.SortClauses = sortClauses
			_apunteTipoCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		#End Region

		#Region "ChangeLogAccionTipoCollectionViaChangeLog"
		''' <summary>
		''' Action types reached through this company's change-log rows.
		''' </summary>
		Public Function GetMultiChangeLogAccionTipoCollectionViaChangeLog(ByVal forceFetch As Boolean) As CollectionClasses.ChangeLogAccionTipoCollection
			Return GetMultiChangeLogAccionTipoCollectionViaChangeLog(forceFetch, _changeLogAccionTipoCollectionViaChangeLog.EntityFactoryToUse)
		End Function

		Public Overridable Function GetMultiChangeLogAccionTipoCollectionViaChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CollectionClasses.ChangeLogAccionTipoCollection
			If (Not _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog Or forceFetch Or _alwaysFetchChangeLogAccionTipoCollectionViaChangeLog) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _changeLogAccionTipoCollectionViaChangeLog.ParticipatesInTransaction Then
					' The enrolment step is needed on every fetch, because the entity can join a
					' transaction after an earlier fetch ran without one.
					Me.Transaction.Add(_changeLogAccionTipoCollectionViaChangeLog)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' __LLBLGENPRO_USER_CODE_REGION_START GetMultiChangeLogAccionTipoCollectionViaChangeLog
				' __LLBLGENPRO_USER_CODE_REGION_END
				_changeLogAccionTipoCollectionViaChangeLog.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_changeLogAccionTipoCollectionViaChangeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join path through the change-log table ties each action type to this company
				' through the log rows. A type used by no log row of this company is not returned.
				_changeLogAccionTipoCollectionViaChangeLog.GetMulti(filter, GetRelationsForField("ChangeLogAccionTipoCollectionViaChangeLog"))
				_changeLogAccionTipoCollectionViaChangeLog.SuppressClearInGetMulti = False
				' The flag is set even when the query returns no rows, so an empty result is
				' cached like any other.
				_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = True
			End If
			Return _changeLogAccionTipoCollectionViaChangeLog
		End Function

		''' <summary>
		''' Stored settings take effect on the next fetch of the action-type collection only.
		''' </summary>
		Public Overridable Sub SetCollectionParametersChangeLogAccionTipoCollectionViaChangeLog(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersChangeLogAccionTipoCollectionViaChangeLog
			' __LLBLGENPRO_USER_CODE_REGION_END
			_changeLogAccionTipoCollectionViaChangeLog.SortClauses = sortClauses
			_changeLogAccionTipoCollectionViaChangeLog.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		#End Region

		#Region "ChangeLogAreaCollectionViaChangeLog"
		''' <summary>
		''' Areas reached through this company's change-log rows. They share the change-log join
		''' table with the action types, but the cache and flags are separate.
		''' </summary>
		Public Function GetMultiChangeLogAreaCollectionViaChangeLog(ByVal forceFetch As Boolean) As CollectionClasses.ChangeLogAreaCollection
			Return GetMultiChangeLogAreaCollectionViaChangeLog(forceFetch, _changeLogAreaCollectionViaChangeLog.EntityFactoryToUse)
		End Function

		Public Overridable Function GetMultiChangeLogAreaCollectionViaChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CollectionClasses.ChangeLogAreaCollection
			If (Not _alreadyFetchedChangeLogAreaCollectionViaChangeLog Or forceFetch Or _alwaysFetchChangeLogAreaCollectionViaChangeLog) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _changeLogAreaCollectionViaChangeLog.ParticipatesInTransaction Then
					Me.Transaction.Add(_changeLogAreaCollectionViaChangeLog)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' __LLBLGENPRO_USER_CODE_REGION_START GetMultiChangeLogAreaCollectionViaChangeLog
				' __LLBLGENPRO_USER_CODE_REGION_END
				_changeLogAreaCollectionViaChangeLog.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_changeLogAreaCollectionViaChangeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				' The relation name ChangeLogAreaCollectionViaChangeLog picks the path from change
				' log to area.
				_changeLogAreaCollectionViaChangeLog.GetMulti(filter, GetRelationsForField("ChangeLogAreaCollectionViaChangeLog"))
				_changeLogAreaCollectionViaChangeLog.SuppressClearInGetMulti = False
				_alreadyFetchedChangeLogAreaCollectionViaChangeLog = True
			End If
			Return _changeLogAreaCollectionViaChangeLog
		End Function

		''' <summary>
		''' Sort and cap here leave the action-type collection above unaffected.
		''' </summary>
		Public Overridable Sub SetCollectionParametersChangeLogAreaCollectionViaChangeLog(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersChangeLogAreaCollectionViaChangeLog
			' __LLBLGENPRO_USER_CODE_REGION_END
			_changeLogAreaCollectionViaChangeLog.SortClauses = sortClauses
			_changeLogAreaCollectionViaChangeLog.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		#End Region

		#Region "ClienteCollectionViaPlan"
		''' <summary>
		''' Clients reached through plan rows. A separate cache, via entry rows, follows below.
		''' </summary>
		Public Function GetMultiClienteCollectionViaPlan(ByVal forceFetch As Boolean) As CollectionClasses.ClienteCollection
			Return GetMultiClienteCollectionViaPlan(forceFetch, _clienteCollectionViaPlan.EntityFactoryToUse)
		End Function

		Public Overridable Function GetMultiClienteCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CollectionClasses.ClienteCollection
			If (Not _alreadyFetchedClienteCollectionViaPlan Or forceFetch Or _alwaysFetchClienteCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _clienteCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_clienteCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' __LLBLGENPRO_USER_CODE_REGION_START GetMultiClienteCollectionViaPlan
				' __LLBLGENPRO_USER_CODE_REGION_END
				_clienteCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_clienteCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' The relation set joins company, plan and client, so only clients with a plan row
				' for this company are returned.
				_clienteCollectionViaPlan.GetMulti(filter, GetRelationsForField("ClienteCollectionViaPlan"))
				_clienteCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedClienteCollectionViaPlan = True
			End If
			Return _clienteCollectionViaPlan
		End Function

		''' <summary>
		''' Applies only to the plan-path client collection.
		''' </summary>
		Public Overridable Sub SetCollectionParametersClienteCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersClienteCollectionViaPlan
			' __LLBLGENPRO_USER_CODE_REGION_END
			_clienteCollectionViaPlan.SortClauses = sortClauses
			_clienteCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		#End Region

		#Region "ClienteCollectionViaApunte"
		''' <summary>
		''' Clients reached through entry rows. A client linked both ways appears in this collection
		''' and in the plan-path one.
		''' </summary>
		Public Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean) As CollectionClasses.ClienteCollection
			Return GetMultiClienteCollectionViaApunte(forceFetch, _clienteCollectionViaApunte.EntityFactoryToUse)
		End Function

		Public Overridable Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CollectionClasses.ClienteCollection
			If (Not _alreadyFetchedClienteCollectionViaApunte Or forceFetch Or _alwaysFetchClienteCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _clienteCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_clienteCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' __LLBLGENPRO_USER_CODE_REGION_START GetMultiClienteCollectionViaApunte
				' __LLBLGENPRO_USER_CODE_REGION_END
				_clienteCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_clienteCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The join path goes through the entry table. Its results are independent of the
				' plan-path client fetch.
				_clienteCollectionViaApunte.GetMulti(filter, GetRelationsForField("ClienteCollectionViaApunte"))
				_clienteCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedClienteCollectionViaApunte = True
			End If
			Return _clienteCollectionViaApunte
		End Function

		''' <summary>
		''' Sorting and capping for the entry-path client collection.
		''' </summary>
		Public Overridable Sub SetCollectionParametersClienteCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersClienteCollectionViaApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
			_clienteCollectionViaApunte.SortClauses = sortClauses
			_clienteCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		#End Region

		#Region "EntidadCollectionViaApunte"
		''' <summary>
		''' Entities (Entidad) reached through entry rows, one of three Entidad collections in this
		''' class, each with its own path name.
		''' </summary>
		Public Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean) As CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaApunte(forceFetch, _entidadCollectionViaApunte.EntityFactoryToUse)
		End Function

		Public Overridable Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CollectionClasses.EntidadCollection
			If (Not _alreadyFetchedEntidadCollectionViaApunte Or forceFetch Or _alwaysFetchEntidadCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_entidadCollectionViaApunte)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' __LLBLGENPRO_USER_CODE_REGION_START GetMultiEntidadCollectionViaApunte
				' __LLBLGENPRO_USER_CODE_REGION_END
				_entidadCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_entidadCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The name EntidadCollectionViaApunte is distinct from EntidadCollectionViaApunte_
				' further down, and each selects its own relation set.
				_entidadCollectionViaApunte.GetMulti(filter, GetRelationsForField("EntidadCollectionViaApunte"))
				_entidadCollectionViaApunte.SuppressClearInGetMulti = False
				_alreadyFetchedEntidadCollectionViaApunte = True
			End If
			Return _entidadCollectionViaApunte
		End Function

		''' <summary>
		''' Settings apply only to this Entidad collection, not the plan or underscore variants.
		''' </summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersEntidadCollectionViaApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
			_entidadCollectionViaApunte.SortClauses = sortClauses
			_entidadCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		#End Region

		#Region "EntidadCollectionViaPlan"
		''' <summary>
		''' Entidad rows reached through plan rows, cached apart from the entry-path collections.
		''' </summary>
		Public Function GetMultiEntidadCollectionViaPlan(ByVal forceFetch As Boolean) As CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaPlan(forceFetch, _entidadCollectionViaPlan.EntityFactoryToUse)
		End Function

		Public Overridable Function GetMultiEntidadCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CollectionClasses.EntidadCollection
			If (Not _alreadyFetchedEntidadCollectionViaPlan Or forceFetch Or _alwaysFetchEntidadCollectionViaPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaPlan.ParticipatesInTransaction Then
					Me.Transaction.Add(_entidadCollectionViaPlan)
				End If
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(EmpresaFields.Idempresa, ComparisonOperator.Equal, Me.Idempresa, "EmpresaEntity__"))
				' __LLBLGENPRO_USER_CODE_REGION_START GetMultiEntidadCollectionViaPlan
				' __LLBLGENPRO_USER_CODE_REGION_END
				_entidadCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_entidadCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' The plan-based join path is the only thing separating this result from the
				' entry-path Entidad collection.
				_entidadCollectionViaPlan.GetMulti(filter, GetRelationsForField("EntidadCollectionViaPlan"))
				_entidadCollectionViaPlan.SuppressClearInGetMulti = False
				_alreadyFetchedEntidadCollectionViaPlan = True
			End If
			Return _entidadCollectionViaPlan
		End Function

		''' <summary>
		''' Sort and cap for the plan-path Entidad collection.
		''' </summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersEntidadCollectionViaPlan
			' __LLBLGENPRO_USER_CODE_REGION_END
			_entidadCollectionViaPlan.SortClauses = sortClauses
			_entidadCollectionViaPlan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		#End Region

		#Region "EntidadCollectionViaApunte_"
		''' <summary>
		''' This uses the underscore-suffixed field, a cache separate from the other entry-path
		''' Entidad collection. It forwards to the two-argument overload with that field's current
		''' factory.
		''' </summary>
		Public Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean) As CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaApunte_(forceFetch, _entidadCollectionViaApunte_.EntityFactoryToUse)
		End Function

		#End Region

		#End Region
	End Class
End Namespace
