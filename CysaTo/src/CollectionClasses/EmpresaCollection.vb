' EmpresaCollection is a typed LLBLGen collection of EmpresaEntity objects that fills itself from
' the database through EmpresaDAO. Each related entity type and linking path has its own set of
' five GetMultiManyToMany overloads. The short overloads supply the collection's
' MaxNumberOfItemsToReturn and SortClauses, or zeros for paging, and funnel into either a paging
' form or an Overridable prefetch form. Those two forms clear the collection unless
' SuppressClearInGetMulti is set, create a fresh EmpresaDAO, and hand it the collection's
' Transaction, the collection itself and EntityFactoryToUse. GetScalar builds a one-field
' projection and asks the DAO for an aggregate inside the same Transaction, while the Shared
' GetMultiAsDataTable reads rows into a DataTable using no collection state at all.
' CreateDAOInstance and CreateTransaction are the hooks through which the base class obtains its
' DAO and its transactions.
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace CollectionClasses
	'''<summary>
	''' Collection class for EmpresaEntity instances
	'''</summary>
	<Serializable()> _
	Public Class EmpresaCollection
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.EntityCollectionBase(Of EmpresaEntity)

#Region "Class Member Declarations"
		' none
#End Region

#Region "Class Constants"
		' none
#End Region

#Region "Class Methods"

#Region "Creation and construction"

		''' <summary>Creates a new instance of the EmpresaCollection class.</summary>
		Public Sub New()
			' Entities created by fetches on this collection come from a new EmpresaEntityFactory.
			MyBase.New(New EmpresaEntityFactory())
		End Sub

		''' <summary>Creates a new instance of the EmpresaCollection class.</summary>
		Public Sub New(ByVal initialContents As System.Collections.Generic.IList(Of EmpresaEntity))
			' VB requires the base constructor to run first, so the factory is already in place
			' before AddRange adds the initial items.
			MyBase.New(New EmpresaEntityFactory())
			' initialContents is not checked for Nothing here.
			AddRange(initialContents)
		End Sub

		''' <summary>Creates a new instance of the EmpresaCollection class.</summary>
		''' <param name="entityFactoryToUse">The factory to use when instantiating new Entity objects.</param>
		Public Sub New(ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			' The given factory is handed to the base class, which returns it as
			' EntityFactoryToUse in every fetch below. It therefore decides the class of each
			' entity this collection loads.
			MyBase.New(entityFactoryToUse)
		End Sub

		''' <summary> CTor</summary>
		''' <remarks>Used for Serializaiton.</remarks>
		Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
			' This is the deserialization constructor that goes with the Serializable attribute,
			' and the base class restores the contents from info. It has to keep this exact
			' signature, or deserializing an EmpresaCollection fails.
			MyBase.New(info, context)
		End Sub
#End Region

#Region "M:M GetMulti Routines"

		''' <summary>
		''' Loads the companies related to alarmaIconInstance through the Alarma relation. The
		''' parameter is typed IEntity, so nothing in this class checks which entity type is passed;
		''' the check, if any, is left to the DAO method.
		''' </summary>
		Public Function GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(ByVal alarmaIconInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' Uses the collection's own MaxNumberOfItemsToReturn and SortClauses and passes 0 for
			' page number and page size. LLBLGen treats those zeros as no paging, so the whole
			' result is fetched up to the limit.
			Return GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(alarmaIconInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' <summary>
		''' A caller can override the limit and sort order for one fetch without changing the
		''' collection's own MaxNumberOfItemsToReturn and SortClauses, because the values travel
		''' only as arguments. For example, passing 10 and Nothing asks for at most 10 Empresa
		''' entities linked to the AlarmaIcon instance, with no sort clauses passed, whatever the
		''' properties hold.
		''' </summary>
		Public Function GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(ByVal alarmaIconInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' Takes the caller's limit and sort clauses and passes both paging values as 0, so no
			' paging is applied.
			Return GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(alarmaIconInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		''' <summary>
		''' This is the paging form. It takes no prefetch path and is not Overridable. The
		''' one-argument and three-argument overloads above end here, so they never reach an
		''' override of the prefetch form below.
		''' </summary>
		Public Function GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(ByVal alarmaIconInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Unless SuppressClearInGetMulti is set, the current contents are dropped before the
			' fetch. The clear happens first, so a fetch that fails or returns False still leaves
			' the collection empty. With suppression on, fetched entities are added to whatever
			' the collection already holds.
			If (Not MyBase.SuppressClearInGetMulti) Then
				' Clear only removes entities from this in-memory collection. It does not touch
				' any database row, so clearing here cannot lose stored data, only the caller's
				' loaded copies.
				Me.Clear()
			End If
			' A new DAO is created on every call; nothing in this class keeps one between fetches.
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' Me is the collection the DAO fills. EntityFactoryToUse decides the class created for
			' each fetched row, so a factory given to the constructor also applies here.
			' Transaction is the collection's own, which lets the fetch join an open transaction.
			Return dao.GetMultiUsingAlarmaIconCollectionViaAlarma(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, alarmaIconInstance, pageNumber, pageSize)
		End Function

		''' <summary>
		''' No check is made on prefetchPathToUse here. A Nothing path is passed on like any other
		''' value, and whatever the DAO does with it happens there.
		''' </summary>
		Public Function GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(ByVal alarmaIconInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' Forwards the collection's own limit and sort clauses to the Overridable prefetch
			' form.
			Return GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(alarmaIconInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>
		''' This is the prefetch form and the only Overridable entry for this relation. The
		''' two-argument overload above lands here, so an override changes both. It takes no paging
		''' arguments, so a prefetch fetch always returns the unpaged result, bounded only by
		''' maxNumberOfItemsToReturn.
		''' </summary>
		Public Overridable Function GetMultiManyToManyUsingAlarmaIconCollectionViaAlarma(ByVal alarmaIconInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The clear runs before the DAO is even created. If DAOFactory or the DAO call throws,
			' the caller is still left with an emptied collection rather than the old contents.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			' A new EmpresaDAO is created on every call, exactly as in the paging form, so the two
			' forms never share DAO state.
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The argument list matches the paging call except at the end, where the prefetch path
			' replaces pageNumber and pageSize. The DAO's Boolean is returned without any further
			' check on how many entities arrived.
			Return dao.GetMultiUsingAlarmaIconCollectionViaAlarma(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, alarmaIconInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Follows the same pattern through the Alarma relation, but filters on an AlarmaTipo
		''' instance and calls GetMultiUsingAlarmaTipoCollectionViaAlarma. The clear, paging and
		''' Overridable rules of the AlarmaIcon set apply unchanged.
		''' </summary>
		Public Function GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(ByVal alarmaTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' MaxNumberOfItemsToReturn and SortClauses are read at the moment of the call, so
			' setting those properties beforehand is how a caller shapes this short form. A later
			' change to them does not affect a fetch that has already run.
			Return GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(alarmaTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		''' <summary>
		''' This form lets the caller replace the collection's limit and sort clauses for this one
		''' AlarmaTipo fetch, while paging stays off.
		''' </summary>
		Public Function GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(ByVal alarmaTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' Both paging values are fixed at 0 here, so this overload always asks for the unpaged
			' result. A caller who wants a single page must use the five-argument form.
			Return GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(alarmaTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(ByVal alarmaTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' With SuppressClearInGetMulti set, calling this set twice for two different
			' AlarmaTipo instances keeps the first call's entities in the collection while the
			' second fetch runs.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' pageNumber and pageSize are forwarded untouched. For example, pageNumber 3 with
			' pageSize 25 asks the DAO for the third block of 25 related Empresa rows, not the
			' first 75.
			Return dao.GetMultiUsingAlarmaTipoCollectionViaAlarma(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, alarmaTipoInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(ByVal alarmaTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This call is dispatched to the Overridable four-argument form, so a subclass
			' override of that form also governs this two-argument call.
			Return GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(alarmaTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingAlarmaTipoCollectionViaAlarma(ByVal alarmaTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The prefetch form repeats the clear itself because it can be called directly, not
			' only through the two-argument overload.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The same DAO method name as the paging form is used. The call is told apart by the
			' prefetch path, which takes the place of the two paging integers.
			Return dao.GetMultiUsingAlarmaTipoCollectionViaAlarma(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, alarmaTipoInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Companies reached from an ApunteEstatus instance through Apunte. Only the four-argument
		''' prefetch form at 131 can be overridden.
		''' </summary>
		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The one-argument call funnels into the paging form, not the prefetch form, so
			' nothing related is prefetched for the ApunteEstatus fetch.
			Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' For example, passing 50 and a sort expression asks for at most 50 Empresa entities
			' linked to the ApunteEstatus instance, in that order, with both paging values at 0.
			Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The clear sits in this form rather than in the short overloads, so every route
			' through the one- and three-argument overloads applies it exactly once.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			' These fetch methods call DAOFactory directly and never consult CreateDAOInstance.
			' Overriding that hook therefore does not change which DAO serves this fetch.
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The collection passes itself as the target, so the DAO's results land in Me rather
			' than in a new collection that the caller would have to collect.
			Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, apunteEstatusInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The collection's current limit and sort clauses are combined with the caller's
			' prefetch path and sent to the Overridable form.
			Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' If a subclass overrides this form without calling the base method, this clear is
			' skipped as well. Any override must repeat it to keep replace-on-fetch behaviour.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The prefetch variant of the ApunteEstatus DAO call receives the same Transaction,
			' target and factory as the paging variant.
			Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, apunteEstatusInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from an ApunteTipo instance through Apunte. The set at 167 takes the
		''' same instance type through Plan, so one instance can yield a different list of companies
		''' depending on which set is called.
		''' </summary>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' An ApunteTipo instance passed here is matched through Apunte. The same instance
			' given to the ViaPlan set runs a different DAO query and can yield a different set of
			' Empresa entities.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' This overload keeps paging off but takes the caller's limit. A limit of 0 passes
			' through unchanged, and the DAO interprets it.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This Clear decides whether the ApunteTipo results replace or add to the current
			' contents, driven only by SuppressClearInGetMulti.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			' The DAO is local to this call and falls out of scope when the method returns.
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The DAO method named after Apunte is the only thing that separates this set from the
			' ViaPlan set below. Every other argument is identical.
			Return dao.GetMultiUsingApunteTipoCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This two-argument form goes to the Overridable version and does not clear anything
			' itself; the clear happens one step further in.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The collection is cleared first, then the DAO is created and the prefetch fetch for
			' ApunteTipo through Apunte runs.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' Transaction is the collection's own, so if it is part of an open transaction the
			' prefetch fetch runs inside it too.
			Return dao.GetMultiUsingApunteTipoCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Takes an ApunteTipo instance like the set at 139 but goes through Plan and calls a
		''' separate DAO method.
		''' </summary>
		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The ApunteTipo instance here travels through Plan. The fetch uses the collection's
			' limit and sort clauses with paging off.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' This has the same shape as the ViaApunte three-argument form, with only the target
			' method name changed.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' A failed or False-returning fetch still leaves the collection empty, because the
			' clear has already happened.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' GetMultiUsingApunteTipoCollectionViaPlan is a separate DAO entry. Changing the
			' Apunte-based query does not affect this one.
			Return dao.GetMultiUsingApunteTipoCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The prefetch path is the caller's, while limit and sort order come from the
			' collection's properties at call time.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaPlan(apunteTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingApunteTipoCollectionViaPlan(ByVal apunteTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The clear in the prefetch form behaves exactly like the paging form's, so both entry
			' points leave the collection in the same state before the fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The Plan-based prefetch call hands the DAO the same Transaction and
			' EntityFactoryToUse as its paging twin.
			Return dao.GetMultiUsingApunteTipoCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from a ChangeLogAccionTipo instance through ChangeLog. The paging form
		''' does not accept a prefetch path, and the prefetch form does not accept paging values.
		''' </summary>
		Public Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal changeLogAccionTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' With default properties this loads every Empresa entity reachable from the
			' ChangeLogAccionTipo instance through ChangeLog, bounded only by
			' MaxNumberOfItemsToReturn.
			Return GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal changeLogAccionTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' The caller's sortClauses replace the collection's SortClauses for this call only.
			' The property itself is not written.
			Return GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal changeLogAccionTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' SuppressClearInGetMulti is read at fetch time, so toggling it between two calls
			' changes whether the second call replaces or keeps the first call's entities.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' Passing pageSize 0 with a nonzero pageNumber still means no paging in LLBLGen, so
			' both values must be set for a page to be returned.
			Return dao.GetMultiUsingChangeLogAccionTipoCollectionViaChangeLog(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, changeLogAccionTipoInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal changeLogAccionTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' Because paging values cannot be given together with a prefetch path, this route
			' always fetches the full ChangeLogAccionTipo result up to the limit.
			Return GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(ByVal changeLogAccionTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The clear is guarded by the same flag as every other fetch in this class, so all of
			' them behave alike.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The prefetch DAO call for ChangeLogAccionTipo. Its Boolean result is returned
			' straight to the caller.
			Return dao.GetMultiUsingChangeLogAccionTipoCollectionViaChangeLog(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, changeLogAccionTipoInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from a ChangeLogArea instance through ChangeLog. It has the same
		''' clear-then-fetch order, so a failed fetch leaves the collection empty.
		''' </summary>
		Public Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(ByVal changeLogAreaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The ChangeLogArea instance reaches Empresa through ChangeLog, like
			' ChangeLogAccionTipo, but the filter comes from a different entity type and a
			' different DAO method.
			Return GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(ByVal changeLogAreaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' Paging is switched off here, so a large ChangeLogArea result is bounded only by
			' maxNumberOfItemsToReturn.
			Return GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(ByVal changeLogAreaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This is the one clear for every short ChangeLogArea call that ends in the paging
			' form.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The collection's Transaction, target, limit, sort, factory, instance and paging
			' values are passed in that order, matching every other paging DAO call in this class.
			Return dao.GetMultiUsingChangeLogAreaCollectionViaChangeLog(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, changeLogAreaInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(ByVal changeLogAreaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This two-argument prefetch route picks up any subclass override of the four-argument
			' ChangeLogArea form.
			Return GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(ByVal changeLogAreaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' Clearing first means an override that calls the base method gets a collection that
			' is already emptied when the DAO runs.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' Entities fetched here are built by EntityFactoryToUse, so a custom factory passed to
			' the constructor applies to the ChangeLogArea prefetch too.
			Return dao.GetMultiUsingChangeLogAreaCollectionViaChangeLog(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, changeLogAreaInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from a Cliente instance through Plan. The set at 279 takes the same
		''' instance type through Apunte and calls a different DAO method.
		''' </summary>
		Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The Cliente instance is matched through Plan. The ViaApunte set below takes the same
			' instance type but calls a different DAO method.
			Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' For example, passing a limit of 5 returns at most five Empresa entities linked to
			' the Cliente through Plan, with both paging values at 0.
			Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The Cliente-through-Plan paging fetch replaces the current contents unless clearing
			' is suppressed.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' Only the DAO method distinguishes this from the Cliente-through-Apunte paging fetch.
			' The arguments are the same.
			Return dao.GetMultiUsingClienteCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The collection's limit and sort clauses are sent along with the prefetch path to the
			' Overridable Cliente-through-Plan form.
			Return GetMultiManyToManyUsingClienteCollectionViaPlan(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingClienteCollectionViaPlan(ByVal clienteInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The prefetch form clears for itself, since a caller can reach it directly with all
			' four arguments.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for Cliente through Plan.
			Return dao.GetMultiUsingClienteCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, clienteInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Takes a Cliente instance like the set at 251 but goes through Apunte. Overriding the
		''' prefetch form at 299 does not affect the paging form at 287.
		''' </summary>
		Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The Cliente instance is matched through Apunte. With SuppressClearInGetMulti set,
			' calling this after the ViaPlan set keeps the ViaPlan results in the collection as
			' well.
			Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' The caller's limit and sort clauses are used, with paging fixed off.
			Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This clear applies only to the Cliente-through-Apunte fetch that follows. It has no
			' link to the ViaPlan set's state.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The Cliente-through-Apunte paging query; pageNumber and pageSize reach the DAO
			' unchanged.
			Return dao.GetMultiUsingClienteCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The collection's current limit and sort clauses go to the Overridable
			' Cliente-through-Apunte prefetch form.
			Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' An override of the prefetch form that skips the base call also skips this clear.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' Prefetch DAO call for Cliente through Apunte, run under the collection's
			' Transaction.
			Return dao.GetMultiUsingClienteCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, clienteInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from an Entidad instance through Apunte. The sets at 335 and 363 also
		''' take Entidad instances, and each of the three calls its own DAO method.
		''' </summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' This is the first of three sets that take an Entidad instance. Each of them calls
			' its own DAO method, so the results of the three must not be treated as the same
			' list.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' This form keeps paging off while taking the caller's limit and sort for the
			' Entidad-through-Apunte fetch.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Whether previously loaded entities survive this Entidad fetch depends only on
			' SuppressClearInGetMulti.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' GetMultiUsingEntidadCollectionViaApunte is the DAO entry for this set. The
			' underscore variant further down uses a separate entry.
			Return dao.GetMultiUsingEntidadCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The collection's limit and sort clauses are forwarded with the caller's prefetch
			' path.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The clear comes first, then the DAO, then the Entidad-through-Apunte prefetch fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The prefetch DAO call for Entidad through Apunte returns its Boolean unchanged.
			Return dao.GetMultiUsingEntidadCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, entidadInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Takes an Entidad instance but goes through Plan rather than Apunte, so the result may
		''' differ from the sets at 307 and 363.
		''' </summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The Entidad instance here travels through Plan, with the collection's own limit and
			' sort clauses and no paging.
			Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' The caller's limit and sort clauses are used, and both paging values are 0.
			Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' With clearing on, a call to this set after one of the Apunte-based Entidad sets
			' discards their results before the Plan-based fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' GetMultiUsingEntidadCollectionViaPlan is the Plan-based DAO entry for Entidad.
			Return dao.GetMultiUsingEntidadCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This goes to the Overridable Entidad-through-Plan form, so an override covers this
			' call too.
			Return GetMultiManyToManyUsingEntidadCollectionViaPlan(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaPlan(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This clear guards the Entidad-through-Plan prefetch fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for Entidad through Plan.
			Return dao.GetMultiUsingEntidadCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, entidadInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' The trailing underscore keeps this set apart from the EntidadViaApunte set that starts
		''' at 307. Both take an Entidad instance and both end in ViaApunte, yet each calls its own
		''' DAO method, so the two sets are not interchangeable.
		''' </summary>
		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The underscore name must be used exactly. Dropping it compiles against the other
			' Entidad-through-Apunte set and silently runs a different DAO query.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' Paging is fixed at 0, so the whole underscore-variant result is fetched up to the
			' given limit.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The clear applies before the underscore-variant fetch, as in every other set.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' GetMultiUsingEntidadCollectionViaApunte_ on the DAO, with its own trailing
			' underscore, is the query this set depends on.
			Return dao.GetMultiUsingEntidadCollectionViaApunte_(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The collection's limit and sort clauses go to the Overridable underscore-variant
			' prefetch form.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' An override of this form is separate from an override of the non-underscore
			' Entidad-through-Apunte form. Each must be overridden on its own.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for the underscore variant.
			Return dao.GetMultiUsingEntidadCollectionViaApunte_(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, entidadInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from an EntidadTipo instance through Entidad, with the same defaults
		''' of collection limit and sort clauses and no paging.
		''' </summary>
		Public Function GetMultiManyToManyUsingEntidadTipoCollectionViaEntidad(ByVal entidadTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The EntidadTipo instance reaches Empresa through Entidad. The collection's limit and
			' sort clauses are read at call time.
			Return GetMultiManyToManyUsingEntidadTipoCollectionViaEntidad(entidadTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingEntidadTipoCollectionViaEntidad(ByVal entidadTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' For example, passing 100 and Nothing asks for up to 100 Empresa entities linked to
			' the EntidadTipo, with no sort clauses and no paging.
			Return GetMultiManyToManyUsingEntidadTipoCollectionViaEntidad(entidadTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingEntidadTipoCollectionViaEntidad(ByVal entidadTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The EntidadTipo fetch replaces the contents unless suppression is on.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the EntidadTipo-through-Entidad paging query.
			Return dao.GetMultiUsingEntidadTipoCollectionViaEntidad(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, entidadTipoInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingEntidadTipoCollectionViaEntidad(ByVal entidadTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This forwards to the Overridable EntidadTipo prefetch form with the collection's
			' current limit and sort clauses.
			Return GetMultiManyToManyUsingEntidadTipoCollectionViaEntidad(entidadTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingEntidadTipoCollectionViaEntidad(ByVal entidadTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The collection is cleared before the EntidadTipo prefetch fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for EntidadTipo through Entidad.
			Return dao.GetMultiUsingEntidadTipoCollectionViaEntidad(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, entidadTipoInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from a GrupoEmpresa instance through GrupoEmpresaEmpresa. Entities are
		''' created by the collection's EntityFactoryToUse, as in every set here.
		''' </summary>
		Public Function GetMultiManyToManyUsingGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal grupoEmpresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The GrupoEmpresa instance reaches Empresa through GrupoEmpresaEmpresa. Paging is off
			' and the collection's limit and sort clauses are used.
			Return GetMultiManyToManyUsingGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(grupoEmpresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal grupoEmpresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' The caller's limit and sort clauses are used, and the paging values are fixed at 0.
			Return GetMultiManyToManyUsingGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(grupoEmpresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal grupoEmpresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The GrupoEmpresa fetch starts from an empty collection unless clearing is
			' suppressed.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The paging DAO call for GrupoEmpresa runs with the collection itself as the target.
			Return dao.GetMultiUsingGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, grupoEmpresaInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal grupoEmpresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The two-argument prefetch call reaches the Overridable GrupoEmpresa form.
			Return GetMultiManyToManyUsingGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(grupoEmpresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(ByVal grupoEmpresaInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The clear is repeated in the prefetch form, which can also be called directly.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for GrupoEmpresa through GrupoEmpresaEmpresa.
			Return dao.GetMultiUsingGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, grupoEmpresaInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from an Importacion instance through Apunte. The sets at 475 and 503
		''' take the same instance type through Proveedor and Cliente, so each calls a different DAO
		''' method.
		''' </summary>
		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The first of three sets taking an Importacion instance. This one goes through
			' Apunte; the others go through Proveedor and Cliente and call their own DAO methods.
			Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' This form keeps paging off and applies the caller's limit and sort to the
			' Importacion-through-Apunte fetch.
			Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This clear belongs to the Importacion-through-Apunte fetch only.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the Importacion-through-Apunte paging query.
			Return dao.GetMultiUsingImportacionCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, importacionInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The collection's limit and sort clauses are forwarded together with the caller's
			' prefetch path.
			Return GetMultiManyToManyUsingImportacionCollectionViaApunte(importacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingImportacionCollectionViaApunte(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This clear guards the Importacion-through-Apunte prefetch fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for Importacion through Apunte.
			Return dao.GetMultiUsingImportacionCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, importacionInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Takes an Importacion instance but goes through Proveedor. Only the prefetch form at 495
		''' is Overridable.
		''' </summary>
		Public Function GetMultiManyToManyUsingImportacionCollectionViaProveedor(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The Importacion instance is matched through Proveedor. The collection's limit and
			' sort clauses are read when the call is made.
			Return GetMultiManyToManyUsingImportacionCollectionViaProveedor(importacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingImportacionCollectionViaProveedor(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' The caller's limit and sort are used, and paging stays off.
			Return GetMultiManyToManyUsingImportacionCollectionViaProveedor(importacionInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingImportacionCollectionViaProveedor(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The clear runs before the Importacion-through-Proveedor fetch, and a failed fetch
			' leaves the collection empty.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' GetMultiUsingImportacionCollectionViaProveedor is the DAO entry for this set.
			Return dao.GetMultiUsingImportacionCollectionViaProveedor(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, importacionInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingImportacionCollectionViaProveedor(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This forwards to the Overridable Importacion-through-Proveedor prefetch form.
			Return GetMultiManyToManyUsingImportacionCollectionViaProveedor(importacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingImportacionCollectionViaProveedor(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The clear is repeated here for direct four-argument callers.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for Importacion through Proveedor.
			Return dao.GetMultiUsingImportacionCollectionViaProveedor(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, importacionInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Takes an Importacion instance but goes through Cliente. Paging values of 0 mean the
		''' whole result is returned.
		''' </summary>
		Public Function GetMultiManyToManyUsingImportacionCollectionViaCliente(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The Importacion instance is matched through Cliente, with the collection's limit and
			' sort clauses.
			Return GetMultiManyToManyUsingImportacionCollectionViaCliente(importacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingImportacionCollectionViaCliente(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' For example, a limit of 20 caps the Importacion-through-Cliente result at 20 Empresa
			' entities, with paging off.
			Return GetMultiManyToManyUsingImportacionCollectionViaCliente(importacionInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingImportacionCollectionViaCliente(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The Importacion-through-Cliente fetch replaces the contents unless suppression is
			' on.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the Importacion-through-Cliente paging query.
			Return dao.GetMultiUsingImportacionCollectionViaCliente(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, importacionInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingImportacionCollectionViaCliente(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This reaches the Overridable Importacion-through-Cliente form with the caller's
			' prefetch path.
			Return GetMultiManyToManyUsingImportacionCollectionViaCliente(importacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingImportacionCollectionViaCliente(ByVal importacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This clear guards the Importacion-through-Cliente prefetch fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for Importacion through Cliente.
			Return dao.GetMultiUsingImportacionCollectionViaCliente(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, importacionInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from an ImportacionAplicacion instance through Importacion, following
		''' the same five-overload pattern.
		''' </summary>
		Public Function GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(ByVal importacionAplicacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The ImportacionAplicacion instance reaches Empresa through Importacion, using the
			' collection's limit and sort clauses.
			Return GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(importacionAplicacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(ByVal importacionAplicacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' The caller's limit and sort clauses are used, and both paging values are 0.
			Return GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(importacionAplicacionInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(ByVal importacionAplicacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The ImportacionAplicacion fetch starts from an empty collection unless clearing is
			' suppressed.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the ImportacionAplicacion paging query, with pageNumber and pageSize passed
			' unchanged.
			Return dao.GetMultiUsingImportacionAplicacionCollectionViaImportacion(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, importacionAplicacionInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(ByVal importacionAplicacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This forwards to the Overridable ImportacionAplicacion prefetch form.
			Return GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(importacionAplicacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(ByVal importacionAplicacionInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The clear comes before the ImportacionAplicacion prefetch fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for ImportacionAplicacion through Importacion.
			Return dao.GetMultiUsingImportacionAplicacionCollectionViaImportacion(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, importacionAplicacionInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from a Plan instance through Apunte. The collection's Transaction is
		''' passed in both the paging and the prefetch forms.
		''' </summary>
		Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The Plan instance reaches Empresa through Apunte. The collection's limit and sort
			' clauses apply.
			Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' This form keeps paging off while taking the caller's limit and sort for the Plan
			' fetch.
			Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This clear belongs to the Plan-through-Apunte fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the Plan-through-Apunte paging query, under the collection's Transaction.
			Return dao.GetMultiUsingPlanCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, planInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This goes to the Overridable Plan-through-Apunte prefetch form.
			Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This clear guards the Plan prefetch fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for Plan through Apunte.
			Return dao.GetMultiUsingPlanCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, planInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from a PlanFrecuenciaTipo instance through Plan. Unless clearing is
		''' suppressed, contents are replaced on every call.
		''' </summary>
		Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The PlanFrecuenciaTipo instance reaches Empresa through Plan, using the collection's
			' current limit and sort clauses.
			Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' For example, passing 0 and Nothing leaves the limit at 0 and passes no sort clauses,
			' so the DAO decides both.
			Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This clear belongs to the PlanFrecuenciaTipo fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the PlanFrecuenciaTipo-through-Plan paging query.
			Return dao.GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, planFrecuenciaTipoInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This forwards to the Overridable PlanFrecuenciaTipo prefetch form.
			Return GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(planFrecuenciaTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingPlanFrecuenciaTipoCollectionViaPlan(ByVal planFrecuenciaTipoInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The clear is repeated for direct four-argument callers.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for PlanFrecuenciaTipo through Plan.
			Return dao.GetMultiUsingPlanFrecuenciaTipoCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, planFrecuenciaTipoInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from a Proveedor instance through Plan. The set at 643 takes the same
		''' instance type through Apunte.
		''' </summary>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The Proveedor instance is matched through Plan. The ViaApunte set below uses the
			' same instance type with a different DAO method.
			Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' The caller's limit and sort clauses are used, and paging stays off.
			Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The Proveedor-through-Plan fetch replaces the contents unless clearing is
			' suppressed.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the Proveedor-through-Plan paging query.
			Return dao.GetMultiUsingProveedorCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This reaches the Overridable Proveedor-through-Plan prefetch form.
			Return GetMultiManyToManyUsingProveedorCollectionViaPlan(proveedorInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingProveedorCollectionViaPlan(ByVal proveedorInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This clear guards the Proveedor-through-Plan prefetch fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for Proveedor through Plan.
			Return dao.GetMultiUsingProveedorCollectionViaPlan(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, proveedorInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Takes a Proveedor instance like the set at 615 but goes through Apunte and calls a
		''' separate DAO method.
		''' </summary>
		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The Proveedor instance is matched through Apunte. With suppression on, results of
			' the ViaPlan set stay in the collection alongside these.
			Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' This form keeps paging off and takes the caller's limit and sort.
			Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This clear belongs to the Proveedor-through-Apunte fetch only.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the Proveedor-through-Apunte paging query.
			Return dao.GetMultiUsingProveedorCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The collection's limit and sort clauses go to the Overridable
			' Proveedor-through-Apunte form.
			Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This clear guards the Proveedor-through-Apunte prefetch fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for Proveedor through Apunte.
			Return dao.GetMultiUsingProveedorCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, proveedorInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from a Usuario instance through ChangeLog. The sets at 699 and 727
		''' take the same instance type through EmpresaUsuario and Importacion, and each calls its
		''' own DAO method.
		''' </summary>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' This is the first of three sets taking a Usuario instance, here through ChangeLog.
			' The collection's limit and sort clauses apply.
			Return GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' The caller's limit and sort clauses are used, with both paging values fixed at 0.
			Return GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(usuarioInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The Usuario-through-ChangeLog fetch starts from an empty collection unless clearing
			' is suppressed.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the Usuario-through-ChangeLog paging query.
			Return dao.GetMultiUsingUsuarioCollectionViaChangeLog(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, usuarioInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This forwards to the Overridable Usuario-through-ChangeLog prefetch form.
			Return GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingUsuarioCollectionViaChangeLog(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This clear guards the Usuario-through-ChangeLog prefetch fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for Usuario through ChangeLog.
			Return dao.GetMultiUsingUsuarioCollectionViaChangeLog(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, usuarioInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Takes a Usuario instance but goes through EmpresaUsuario, so the companies returned can
		''' differ from those of the ChangeLog and Importacion sets.
		''' </summary>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaEmpresaUsuario(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The Usuario instance is matched through EmpresaUsuario, with the collection's limit
			' and sort clauses.
			Return GetMultiManyToManyUsingUsuarioCollectionViaEmpresaUsuario(usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingUsuarioCollectionViaEmpresaUsuario(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' For example, a limit of 1 returns at most one Empresa entity linked through
			' EmpresaUsuario, with paging off.
			Return GetMultiManyToManyUsingUsuarioCollectionViaEmpresaUsuario(usuarioInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingUsuarioCollectionViaEmpresaUsuario(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This clear belongs to the Usuario-through-EmpresaUsuario fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the Usuario-through-EmpresaUsuario paging query.
			Return dao.GetMultiUsingUsuarioCollectionViaEmpresaUsuario(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, usuarioInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingUsuarioCollectionViaEmpresaUsuario(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This reaches the Overridable Usuario-through-EmpresaUsuario prefetch form.
			Return GetMultiManyToManyUsingUsuarioCollectionViaEmpresaUsuario(usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingUsuarioCollectionViaEmpresaUsuario(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' The clear is repeated here for direct four-argument callers.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for Usuario through EmpresaUsuario.
			Return dao.GetMultiUsingUsuarioCollectionViaEmpresaUsuario(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, usuarioInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Takes a Usuario instance but goes through Importacion. Only the prefetch form at 747 can
		''' be overridden.
		''' </summary>
		Public Function GetMultiManyToManyUsingUsuarioCollectionViaImportacion(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The Usuario instance is matched through Importacion, using the collection's current
			' limit and sort clauses.
			Return GetMultiManyToManyUsingUsuarioCollectionViaImportacion(usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingUsuarioCollectionViaImportacion(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' This form keeps paging off while taking the caller's limit and sort.
			Return GetMultiManyToManyUsingUsuarioCollectionViaImportacion(usuarioInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingUsuarioCollectionViaImportacion(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The Usuario-through-Importacion fetch replaces the contents unless suppression is
			' on.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the Usuario-through-Importacion paging query.
			Return dao.GetMultiUsingUsuarioCollectionViaImportacion(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, usuarioInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingUsuarioCollectionViaImportacion(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This forwards to the Overridable Usuario-through-Importacion prefetch form.
			Return GetMultiManyToManyUsingUsuarioCollectionViaImportacion(usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingUsuarioCollectionViaImportacion(ByVal usuarioInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This clear guards the Usuario-through-Importacion prefetch fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for Usuario through Importacion.
			Return dao.GetMultiUsingUsuarioCollectionViaImportacion(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, usuarioInstance, prefetchPathToUse)
		End Function

		''' <summary>
		''' Reaches companies from a UsuarioCamposEmpresaMaster instance through
		''' UsuarioCamposEmpresaMasterEmpresa, with the same clear, paging and prefetch rules as the
		''' sets above.
		''' </summary>
		Public Function GetMultiManyToManyUsingUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal usuarioCamposEmpresaMasterInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity) As Boolean
			' The UsuarioCamposEmpresaMaster instance reaches Empresa through its linking entity.
			' The collection's limit and sort clauses apply.
			Return GetMultiManyToManyUsingUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(usuarioCamposEmpresaMasterInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal usuarioCamposEmpresaMasterInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean
			' The caller's limit and sort clauses are used, and both paging values are 0.
			Return GetMultiManyToManyUsingUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(usuarioCamposEmpresaMasterInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		Public Function GetMultiManyToManyUsingUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal usuarioCamposEmpresaMasterInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' This is the clear for the last relation set, gated by the same
			' SuppressClearInGetMulti flag as all the others.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the UsuarioCamposEmpresaMaster paging query, with the collection as the
			' target.
			Return dao.GetMultiUsingUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, usuarioCamposEmpresaMasterInstance, pageNumber, pageSize)
		End Function

		Public Function GetMultiManyToManyUsingUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal usuarioCamposEmpresaMasterInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This goes to the Overridable UsuarioCamposEmpresaMaster prefetch form.
			Return GetMultiManyToManyUsingUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(usuarioCamposEmpresaMasterInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		Public Overridable Function GetMultiManyToManyUsingUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(ByVal usuarioCamposEmpresaMasterInstance As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			' This clear guards the UsuarioCamposEmpresaMaster prefetch fetch.
			If (Not MyBase.SuppressClearInGetMulti) Then
				Me.Clear()
			End If
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' This is the prefetch DAO call for UsuarioCamposEmpresaMaster through its linking
			' entity.
			Return dao.GetMultiUsingUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, EntityFactoryToUse, usuarioCamposEmpresaMasterInstance, prefetchPathToUse)
		End Function

#End Region

#End Region

#Region "Custom Methods"
		''' <summary>
		''' Because this method is Shared, it uses no instance state: no Transaction, no entity
		''' factory, no MaxNumberOfItemsToReturn and no SortClauses of a collection. Rows come back
		''' in a DataTable and are never added to any EmpresaCollection.
		''' </summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As System.Data.DataTable
			' Passes no relations and 0 for both page number and page size. A selectFilter that
			' names fields of other entities needs the overload that takes relations.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary>
		''' Supplying relations lets selectFilter and sortClauses name fields of joined entities.
		''' Paging still stays at 0 from this overload.
		''' </summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection) As System.Data.DataTable
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function

		''' <summary>
		''' With no instance, there is no Transaction to pass, so this read always runs outside any
		''' transaction a collection has open.
		''' </summary>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As System.Data.DataTable
			' Being Shared, this method cannot reach CreateDAOInstance, so it takes its DAO
			' straight from DAOFactory like the instance fetch methods do.
			Dim dao As CysaTo.DaoClasses.EmpresaDAO = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The DAO takes selectFilter after sortClauses, which differs from the parameter order
			' of this method.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function


		''' <summary>
		''' This is the shortest form, with no expression, filter, relations or grouping, so the
		''' aggregate covers every Empresa row the DAO reads.
		''' </summary>
		Public Function GetScalar(ByVal fieldIndex As EmpresaFieldIndex, ByVal aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction) As Object
			' For example, calling this with a field index and Count yields a single Object with
			' the count over all Empresa rows the DAO reads, because expression, filter, relations
			' and grouping are all Nothing.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' The expression is applied to the field, while filter, relations and grouping stay
		''' Nothing, so the aggregate spans every row.
		''' </summary>
		Public Function GetScalar(ByVal fieldIndex As EmpresaFieldIndex, ByVal expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, ByVal aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' This adds a row filter to the three-argument form. The entities held in Me play no part
		''' in which rows are counted.
		''' </summary>
		Public Function GetScalar(ByVal fieldIndex As EmpresaFieldIndex, ByVal expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, ByVal aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate) As Object
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		Public Function GetScalar(ByVal fieldIndex As EmpresaFieldIndex, ByVal expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, ByVal aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal groupByClause As SD.LLBLGen.Pro.ORMSupportClasses.IGroupByCollection) As Object
			' relations stays Nothing here. A Filter or groupByClause that refers to fields of
			' other entities needs the six-argument overload.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>
		''' Computes one value over a single Empresa field in the database. The entities held in
		''' this collection are neither passed to the DAO nor changed by it; only Filter decides
		''' which rows count.
		''' </summary>
		Public Overridable Function GetScalar(ByVal fieldIndex As EmpresaFieldIndex, ByVal expressionToExecute As SD.LLBLGen.Pro.ORMSupportClasses.IExpression, ByVal aggregateToApply As SD.LLBLGen.Pro.ORMSupportClasses.AggregateFunction, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal relations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection, ByVal groupByClause As SD.LLBLGen.Pro.ORMSupportClasses.IGroupByCollection) As Object
			' The DAO is only declared here and is not created until the field is fully set up.
			Dim dao As CysaTo.DaoClasses.EmpresaDAO
			' This field set has one slot, so the scalar query projects exactly one column and
			' index 0 is the only valid index.
			Dim fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields = New SD.LLBLGen.Pro.ORMSupportClasses.EntityFields(1)
			' EntityFieldFactory.Create gives the field for fieldIndex, and that field may already
			' carry an expression or an aggregate. The two checks below decide whether those
			' survive.
			fields(0) = CysaTo.FactoryClasses.EntityFieldFactory.Create(fieldIndex)
			' The field's own expression is kept only when the factory gave it one and the caller
			' passes Nothing. Any expressionToExecute that is not Nothing replaces it. Passing
			' Nothing to a field that has no expression leaves it with none.
			If fields(0).ExpressionToApply Is Nothing OrElse expressionToExecute IsNot Nothing Then
				' When the field already had an expression and the caller passes one too, the
				' caller's wins. Since fields is built afresh on each call, the change never
				' carries into a later GetScalar.
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' The aggregate follows the same rule. A preset aggregate on the field survives when
			' aggregateToApply is None, and any other value overrides it. For example, a field
			' preset with Count and a caller passing None gives Count, while a caller passing Sum
			' gives Sum. With neither set, no aggregate is applied.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				' Passing None is the only way to keep a preset aggregate. Any other value
				' replaces it, for this call only.
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If
			' The same DAOFactory call as the fetch methods is used here, not CreateDAOInstance,
			' so overriding that hook does not change the DAO used for scalars.
			dao = CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
			' The collection's own Transaction is passed, so when the collection takes part in a
			' transaction the scalar read runs inside it. The shorter overloads pass Nothing for
			' Filter, relations and groupByClause, so each of them may arrive here as Nothing.
			Return dao.GetScalar(fields, Transaction, Filter, relations, groupByClause)
		End Function


		''' <summary>
		''' The base class gets its DAO through this method. It returns the same EmpresaDAO type
		''' that the explicit fetch and scalar methods create.
		''' </summary>
		Protected Overrides Function CreateDAOInstance() As SD.LLBLGen.Pro.ORMSupportClasses.IDao
			' This method keeps no reference to the DAO it returns, so every request from the base
			' class receives whatever DAOFactory hands back at that moment.
			Return CysaTo.FactoryClasses.DAOFactory.CreateEmpresaDAO()
		End Function

		''' <summary>
		''' The base class calls this when it needs a transaction of its own. The isolation level
		''' and name are passed through unchanged to the project's Transaction class.
		''' </summary>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As SD.LLBLGen.Pro.ORMSupportClasses.ITransaction
			' A new Transaction object is built for each request, with the isolation level and
			' name the base class chose. This method keeps no reference to it.
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

#End Region

	End Class
End Namespace
