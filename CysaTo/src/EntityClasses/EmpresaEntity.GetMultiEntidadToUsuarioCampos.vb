Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses

Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	Partial Public Class EmpresaEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
#End Region


#Region "Custom Methods"
		''' <summary> Retrieves in this EmpresaEntity all EntidadEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of EntidadEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="Filter">Optional filter to limit the EntidadEntity objects to retrieve. Project EntidadFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved EntidadEntity objects. This is the same collection as set in the Multi property EntidadCollection, but might be a subset depending on the specified Filter</returns>
		Public Function GetMultiEntidad(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.EntidadCollection
			' This passes the collection's current factory, so the filtered overload keeps
			' whichever factory was last assigned.
			Return Me.GetMultiEntidad(forceFetch, _entidad.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all EntidadEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of EntidadEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <param name="Filter">Optional filter to limit the EntidadEntity objects to retrieve. Project EntidadFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved EntidadEntity objects. This is the same collection as set in the Multi property EntidadCollection, but might be a subset depending on the specified Filter</returns>
		Public Overridable Function GetMultiEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.EntidadCollection
			' A fetch runs only when the collection has never been loaded, when forceFetch is
			' passed, or when the always-fetch flag is set. While the entity is being serialized,
			' deserialized or used in a designer, the cached collection is returned untouched.
			' Serialization therefore never reaches the database and carries only what is already
			' loaded.
			If ( Not _alreadyFetchedEntidad Or forceFetch Or _alwaysFetchEntidad) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' Joining this entity's transaction makes the read use the same connection and see
				' its uncommitted changes. The second test stops the collection being added to the
				' transaction twice.
				If Me.ParticipatesInTransaction AndAlso Not _entidad.ParticipatesInTransaction Then
					Me.Transaction.Add(_entidad)
				End If
				' Set the intended SuppressClearInGetMulti property value, as the collection can be re-used in a new context.
				_entidad.SuppressClearInGetMulti=Not forceFetch
				' A Nothing factory keeps the one already on the collection. The shorter overloads
				' pass that same factory back, which changes nothing.
				If entityFactoryToUse IsNot Nothing Then
					_entidad.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me goes in the slot for the Empresa relation, and Nothing leaves the other
				' relation unconstrained. A Nothing Filter loads every related row, subject to the
				' sort and limit from SetCollectionParametersEntidad. Without forceFetch the clear
				' is suppressed, so an always-fetch reload goes into the existing contents. Only
				' forceFetch clears the collection and reloads it.
				_entidad.GetMultiManyToOne(Me, Nothing, Filter)
				' This reset lets later direct fetches on this reused collection clear it as
				' usual. If the fetch above throws, this line and the already-fetched marker are
				' both skipped, so the next call fetches again.
				_entidad.SuppressClearInGetMulti=False

				' This is set for filtered fetches too. A later call without forceFetch returns
				' this same subset and does not apply a new filter. To switch filters, pass
				' forceFetch or set the always-fetch flag.
				_alreadyFetchedEntidad = True
			End If
			' Every call returns the same instance, so a reference taken earlier shows the
			' contents of the latest fetch.
			Return _entidad
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Entidad'. These settings will be taken into account
		''' when the property Entidad is requested or GetMultiEntidad is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with the next GetMultiEntidad() or property get_Entidad call</param>
		''' <param name="sortClauses">The order by specifications for the next GetMultiEntidad() or property get_Entidad call</param>
		Public Overridable Sub SetCollectionParametersEntidad(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' Sort and limit are stored on the collection and apply to every later fetch until
			' changed. Setting them loads nothing. Once the collection has been fetched, they take
			' effect only with forceFetch or the always-fetch flag.
			_entidad.SortClauses=sortClauses
			_entidad.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in this EmpresaEntity all GrupoEmpresaEmpresaEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of GrupoEmpresaEmpresaEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <returns>Collection with GrupoEmpresaEmpresaEntity objects</returns>
		Public Function GetMultiGrupoEmpresaEmpresa(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.GrupoEmpresaEmpresaCollection
			' A Nothing filter loads every related row, and passing the collection's own factory
			' leaves the factory unchanged.
			Return GetMultiGrupoEmpresaEmpresa(forceFetch, _grupoEmpresaEmpresa.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all GrupoEmpresaEmpresaEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of GrupoEmpresaEmpresaEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <returns>Collection with GrupoEmpresaEmpresaEntity objects</returns>
		Public Function GetMultiGrupoEmpresaEmpresa(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.GrupoEmpresaEmpresaCollection
			' A Nothing filter loads all related rows. A Nothing factory is accepted and keeps the
			' current one.
			Return GetMultiGrupoEmpresaEmpresa(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all GrupoEmpresaEmpresaEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of GrupoEmpresaEmpresaEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="Filter">Optional filter to limit the GrupoEmpresaEmpresaEntity objects to retrieve. Project GrupoEmpresaEmpresaFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved GrupoEmpresaEmpresaEntity objects. This is the same collection as set in the Multi property GrupoEmpresaEmpresaCollection, but might be a subset depending on the specified Filter</returns>
		Public Function GetMultiGrupoEmpresaEmpresa(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.GrupoEmpresaEmpresaCollection
			' The current factory is kept and only the filter varies.
			Return GetMultiGrupoEmpresaEmpresa(forceFetch, _grupoEmpresaEmpresa.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all GrupoEmpresaEmpresaEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of GrupoEmpresaEmpresaEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <param name="Filter">Optional filter to limit the GrupoEmpresaEmpresaEntity objects to retrieve. Project GrupoEmpresaEmpresaFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved GrupoEmpresaEmpresaEntity objects. This is the same collection as set in the Multi property GrupoEmpresaEmpresaCollection, but might be a subset depending on the specified Filter</returns>
		Public Overridable Function GetMultiGrupoEmpresaEmpresa(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.GrupoEmpresaEmpresaCollection
			' Same rule as for Entidad: load on first use, on forceFetch or with always-fetch, and
			' never during serialization, deserialization or design mode.
			If ( Not _alreadyFetchedGrupoEmpresaEmpresa Or forceFetch Or _alwaysFetchGrupoEmpresaEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The collection joins the entity's transaction only once, so the read runs on the
				' same connection as pending changes.
				If Me.ParticipatesInTransaction AndAlso Not _grupoEmpresaEmpresa.ParticipatesInTransaction Then
					Me.Transaction.Add(_grupoEmpresaEmpresa)
				End If
				' Set the intended SuppressClearInGetMulti property value, as the collection can be re-used in a new context.
				_grupoEmpresaEmpresa.SuppressClearInGetMulti=Not forceFetch
				' A Nothing factory keeps the one already set on the collection.
				If entityFactoryToUse IsNot Nothing Then
					_grupoEmpresaEmpresa.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me fills the first of two relation slots, and the Nothing slot adds no
				' restriction for the other relation.
				_grupoEmpresaEmpresa.GetMultiManyToOne(Me, Nothing, Filter)
				' Reset so later direct fetches on this collection clear it first. An exception
				' above skips this and the marker below.
				_grupoEmpresaEmpresa.SuppressClearInGetMulti=False

				' After a filtered fetch, plain calls keep returning that subset until forceFetch
				' or always-fetch is used.
				_alreadyFetchedGrupoEmpresaEmpresa = True
			End If
			Return _grupoEmpresaEmpresa
		End Function

		''' <summary>Sets the collection parameters for the collection for 'GrupoEmpresaEmpresa'. These settings will be taken into account
		''' when the property GrupoEmpresaEmpresa is requested or GetMultiGrupoEmpresaEmpresa is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with the next GetMultiGrupoEmpresaEmpresa() or property get_GrupoEmpresaEmpresa call</param>
		''' <param name="sortClauses">The order by specifications for the next GetMultiGrupoEmpresaEmpresa() or property get_GrupoEmpresaEmpresa call</param>
		Public Overridable Sub SetCollectionParametersGrupoEmpresaEmpresa(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' Applies to the next and every later fetch, but a collection that is already loaded
			' is refetched only with forceFetch or always-fetch.
			_grupoEmpresaEmpresa.SortClauses=sortClauses
			_grupoEmpresaEmpresa.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in this EmpresaEntity all ImportacionEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of ImportacionEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <returns>Collection with ImportacionEntity objects</returns>
		Public Function GetMultiImportacion(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ImportacionCollection
			' Loads every related import row with the factory already on the collection.
			Return GetMultiImportacion(forceFetch, _importacion.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all ImportacionEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of ImportacionEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <returns>Collection with ImportacionEntity objects</returns>
		Public Function GetMultiImportacion(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ImportacionCollection
			' No filter, so all related rows are loaded. A Nothing factory keeps the current one.
			Return GetMultiImportacion(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all ImportacionEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of ImportacionEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="Filter">Optional filter to limit the ImportacionEntity objects to retrieve. Project ImportacionFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved ImportacionEntity objects. This is the same collection as set in the Multi property ImportacionCollection, but might be a subset depending on the specified Filter</returns>
		Public Function GetMultiImportacion(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ImportacionCollection
			' Keeps the collection's factory and applies only the filter.
			Return GetMultiImportacion(forceFetch, _importacion.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all ImportacionEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of ImportacionEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <param name="Filter">Optional filter to limit the ImportacionEntity objects to retrieve. Project ImportacionFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved ImportacionEntity objects. This is the same collection as set in the Multi property ImportacionCollection, but might be a subset depending on the specified Filter</returns>
		Public Overridable Function GetMultiImportacion(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ImportacionCollection
			' Fetches on first use, on forceFetch or with always-fetch, and skips the database
			' during serialization, deserialization and design mode.
			If ( Not _alreadyFetchedImportacion Or forceFetch Or _alwaysFetchImportacion) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The transaction check keeps the collection from joining the same transaction
				' twice.
				If Me.ParticipatesInTransaction AndAlso Not _importacion.ParticipatesInTransaction Then
					Me.Transaction.Add(_importacion)
				End If
				' Set the intended SuppressClearInGetMulti property value, as the collection can be re-used in a new context.
				_importacion.SuppressClearInGetMulti=Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_importacion.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me fills the first of three relation slots, and the two Nothing slots leave the
				' other relations unconstrained. The argument order must match the collection's
				' signature.
				_importacion.GetMultiManyToOne(Me, Nothing, Nothing, Filter)
				' Reset so later direct fetches clear the collection. A failed fetch leaves the
				' marker False, so the next call retries.
				_importacion.SuppressClearInGetMulti=False

				' A filtered result stays cached until forceFetch or the always-fetch flag forces
				' a reload.
				_alreadyFetchedImportacion = True
			End If
			Return _importacion
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Importacion'. These settings will be taken into account
		''' when the property Importacion is requested or GetMultiImportacion is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with the next GetMultiImportacion() or property get_Importacion call</param>
		''' <param name="sortClauses">The order by specifications for the next GetMultiImportacion() or property get_Importacion call</param>
		Public Overridable Sub SetCollectionParametersImportacion(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' These settings persist for later fetches and take effect on an already loaded list
			' only when it is refetched.
			_importacion.SortClauses=sortClauses
			_importacion.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in this EmpresaEntity all PlanEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of PlanEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <returns>Collection with PlanEntity objects</returns>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.PlanCollection
			' Loads every plan of this company with the collection's current factory.
			Return GetMultiPlan(forceFetch, _plan.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all PlanEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of PlanEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <returns>Collection with PlanEntity objects</returns>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.PlanCollection
			' There is no filter. A Nothing factory leaves the existing factory in place.
			Return GetMultiPlan(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all PlanEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of PlanEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="Filter">Optional filter to limit the PlanEntity objects to retrieve. Project PlanFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved PlanEntity objects. This is the same collection as set in the Multi property PlanCollection, but might be a subset depending on the specified Filter</returns>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.PlanCollection
			' Passes the current factory so only the filter changes.
			Return GetMultiPlan(forceFetch, _plan.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all PlanEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of PlanEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <param name="Filter">Optional filter to limit the PlanEntity objects to retrieve. Project PlanFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved PlanEntity objects. This is the same collection as set in the Multi property PlanCollection, but might be a subset depending on the specified Filter</returns>
		Public Overridable Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.PlanCollection
			' Same fetch condition as the other lists: first use, forceFetch or always-fetch,
			' never while serializing or in design mode.
			If ( Not _alreadyFetchedPlan Or forceFetch Or _alwaysFetchPlan) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The collection joins the running transaction at most once.
				If Me.ParticipatesInTransaction AndAlso Not _plan.ParticipatesInTransaction Then
					Me.Transaction.Add(_plan)
				End If
				' Set the intended SuppressClearInGetMulti property value, as the collection can be re-used in a new context.
				_plan.SuppressClearInGetMulti=Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_plan.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me fills the third of six relation slots, the one typed for the company. The
				' other five are Nothing, so those relations do not narrow the result. Putting Me
				' in another slot would filter on a different foreign key.
				_plan.GetMultiManyToOne(Nothing, Nothing, Me, Nothing, Nothing, Nothing, Filter)
				' Reset so later direct fetches on this collection clear it. A failed fetch skips
				' it and the marker.
				_plan.SuppressClearInGetMulti=False

				' Later calls return this result, filtered or not, until a forced or always-fetch
				' reload.
				_alreadyFetchedPlan = True
			End If
			Return _plan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Plan'. These settings will be taken into account
		''' when the property Plan is requested or GetMultiPlan is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with the next GetMultiPlan() or property get_Plan call</param>
		''' <param name="sortClauses">The order by specifications for the next GetMultiPlan() or property get_Plan call</param>
		Public Overridable Sub SetCollectionParametersPlan(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' This has no effect on an already loaded list until it is refetched with forceFetch
			' or always-fetch.
			_plan.SortClauses=sortClauses
			_plan.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in this EmpresaEntity all ProveedorEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of ProveedorEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <returns>Collection with ProveedorEntity objects</returns>
		Public Function GetMultiProveedor(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ProveedorCollection
			' Loads all suppliers of this company with the current factory.
			Return GetMultiProveedor(forceFetch, _proveedor.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all ProveedorEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of ProveedorEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <returns>Collection with ProveedorEntity objects</returns>
		Public Function GetMultiProveedor(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ProveedorCollection
			' No filter. A Nothing factory keeps the current one.
			Return GetMultiProveedor(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all ProveedorEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of ProveedorEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="Filter">Optional filter to limit the ProveedorEntity objects to retrieve. Project ProveedorFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved ProveedorEntity objects. This is the same collection as set in the Multi property ProveedorCollection, but might be a subset depending on the specified Filter</returns>
		Public Function GetMultiProveedor(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ProveedorCollection
			' Keeps the current factory and applies the filter.
			Return GetMultiProveedor(forceFetch, _proveedor.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all ProveedorEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of ProveedorEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <param name="Filter">Optional filter to limit the ProveedorEntity objects to retrieve. Project ProveedorFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved ProveedorEntity objects. This is the same collection as set in the Multi property ProveedorCollection, but might be a subset depending on the specified Filter</returns>
		Public Overridable Function GetMultiProveedor(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ProveedorCollection
			' Suppliers load on first use, on forceFetch or with always-fetch, and never during
			' serialization, deserialization or design mode.
			If ( Not _alreadyFetchedProveedor Or forceFetch Or _alwaysFetchProveedor) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The check keeps the collection from being added to the transaction a second
				' time.
				If Me.ParticipatesInTransaction AndAlso Not _proveedor.ParticipatesInTransaction Then
					Me.Transaction.Add(_proveedor)
				End If
				' Set the intended SuppressClearInGetMulti property value, as the collection can be re-used in a new context.
				_proveedor.SuppressClearInGetMulti=Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_proveedor.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me fills the first of two relation slots. The second is Nothing, so only the
				' company relation and Filter restrict the suppliers.
				_proveedor.GetMultiManyToOne(Me, Nothing, Filter)
				' Reset so later direct fetches clear the collection. This is skipped when the
				' fetch throws.
				_proveedor.SuppressClearInGetMulti=False

				' A filtered fetch also marks the list as loaded, so the filter is kept on plain
				' calls that follow.
				_alreadyFetchedProveedor = True
			End If
			Return _proveedor
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Proveedor'. These settings will be taken into account
		''' when the property Proveedor is requested or GetMultiProveedor is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with the next GetMultiProveedor() or property get_Proveedor call</param>
		''' <param name="sortClauses">The order by specifications for the next GetMultiProveedor() or property get_Proveedor call</param>
		Public Overridable Sub SetCollectionParametersProveedor(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' Kept for every later fetch until changed. A loaded list needs forceFetch to reflect
			' it.
			_proveedor.SortClauses=sortClauses
			_proveedor.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposClienteMasterEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposClienteMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <returns>Collection with UsuarioCamposClienteMasterEntity objects</returns>
		Public Function GetMultiUsuarioCamposClienteMaster(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection
			' No filter and the current factory, so all related rows are loaded.
			Return GetMultiUsuarioCamposClienteMaster(forceFetch, _usuarioCamposClienteMaster.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposClienteMasterEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposClienteMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <returns>Collection with UsuarioCamposClienteMasterEntity objects</returns>
		Public Function GetMultiUsuarioCamposClienteMaster(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection
			Return GetMultiUsuarioCamposClienteMaster(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposClienteMasterEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposClienteMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="Filter">Optional filter to limit the UsuarioCamposClienteMasterEntity objects to retrieve. Project UsuarioCamposClienteMasterFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved UsuarioCamposClienteMasterEntity objects. This is the same collection as set in the Multi property UsuarioCamposClienteMasterCollection, but might be a subset depending on the specified Filter</returns>
		Public Function GetMultiUsuarioCamposClienteMaster(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection
			Return GetMultiUsuarioCamposClienteMaster(forceFetch, _usuarioCamposClienteMaster.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposClienteMasterEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposClienteMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <param name="Filter">Optional filter to limit the UsuarioCamposClienteMasterEntity objects to retrieve. Project UsuarioCamposClienteMasterFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved UsuarioCamposClienteMasterEntity objects. This is the same collection as set in the Multi property UsuarioCamposClienteMasterCollection, but might be a subset depending on the specified Filter</returns>
		Public Overridable Function GetMultiUsuarioCamposClienteMaster(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection
			' The fetch condition matches the other lists and skips serialization, deserialization
			' and design mode.
			If ( Not _alreadyFetchedUsuarioCamposClienteMaster Or forceFetch Or _alwaysFetchUsuarioCamposClienteMaster) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The collection joins the entity's transaction at most once.
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCamposClienteMaster.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioCamposClienteMaster)
				End If
				' Set the intended SuppressClearInGetMulti property value, as the collection can be re-used in a new context.
				_usuarioCamposClienteMaster.SuppressClearInGetMulti=Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_usuarioCamposClienteMaster.EntityFactoryToUse = entityFactoryToUse
				End If
				' Only one relation slot precedes the filter, so Me alone limits the rows to this
				' company.
				_usuarioCamposClienteMaster.GetMultiManyToOne(Me, Filter)
				' Reset so later direct fetches clear the collection. It is skipped if the fetch
				' throws.
				_usuarioCamposClienteMaster.SuppressClearInGetMulti=False

				' The cached result, filtered or not, is returned until forceFetch or
				' always-fetch.
				_alreadyFetchedUsuarioCamposClienteMaster = True
			End If
			Return _usuarioCamposClienteMaster
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposClienteMaster'. These settings will be taken into account
		''' when the property UsuarioCamposClienteMaster is requested or GetMultiUsuarioCamposClienteMaster is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with the next GetMultiUsuarioCamposClienteMaster() or property get_UsuarioCamposClienteMaster call</param>
		''' <param name="sortClauses">The order by specifications for the next GetMultiUsuarioCamposClienteMaster() or property get_UsuarioCamposClienteMaster call</param>
		Public Overridable Sub SetCollectionParametersUsuarioCamposClienteMaster(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' Applies from the next fetch on, and an already loaded list needs forceFetch.
			_usuarioCamposClienteMaster.SortClauses=sortClauses
			_usuarioCamposClienteMaster.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposEmpresaMasterEmpresaEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposEmpresaMasterEmpresaEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <returns>Collection with UsuarioCamposEmpresaMasterEmpresaEntity objects</returns>
		Public Function GetMultiUsuarioCamposEmpresaMasterEmpresa(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection
			' No filter and the existing factory, so all related rows are loaded.
			Return GetMultiUsuarioCamposEmpresaMasterEmpresa(forceFetch, _usuarioCamposEmpresaMasterEmpresa.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposEmpresaMasterEmpresaEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposEmpresaMasterEmpresaEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <returns>Collection with UsuarioCamposEmpresaMasterEmpresaEntity objects</returns>
		Public Function GetMultiUsuarioCamposEmpresaMasterEmpresa(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection
			Return GetMultiUsuarioCamposEmpresaMasterEmpresa(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposEmpresaMasterEmpresaEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposEmpresaMasterEmpresaEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="Filter">Optional filter to limit the UsuarioCamposEmpresaMasterEmpresaEntity objects to retrieve. Project UsuarioCamposEmpresaMasterEmpresaFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved UsuarioCamposEmpresaMasterEmpresaEntity objects. This is the same collection as set in the Multi property UsuarioCamposEmpresaMasterEmpresaCollection, but might be a subset depending on the specified Filter</returns>
		Public Function GetMultiUsuarioCamposEmpresaMasterEmpresa(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection
			Return GetMultiUsuarioCamposEmpresaMasterEmpresa(forceFetch, _usuarioCamposEmpresaMasterEmpresa.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposEmpresaMasterEmpresaEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposEmpresaMasterEmpresaEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <param name="Filter">Optional filter to limit the UsuarioCamposEmpresaMasterEmpresaEntity objects to retrieve. Project UsuarioCamposEmpresaMasterEmpresaFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved UsuarioCamposEmpresaMasterEmpresaEntity objects. This is the same collection as set in the Multi property UsuarioCamposEmpresaMasterEmpresaCollection, but might be a subset depending on the specified Filter</returns>
		Public Overridable Function GetMultiUsuarioCamposEmpresaMasterEmpresa(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection
			' Loads on first use, forceFetch or always-fetch, and never while serializing,
			' deserializing or in design mode.
			If ( Not _alreadyFetchedUsuarioCamposEmpresaMasterEmpresa Or forceFetch Or _alwaysFetchUsuarioCamposEmpresaMasterEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The collection is added to the transaction only if it is not already in it.
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCamposEmpresaMasterEmpresa.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioCamposEmpresaMasterEmpresa)
				End If
				' Set the intended SuppressClearInGetMulti property value, as the collection can be re-used in a new context.
				_usuarioCamposEmpresaMasterEmpresa.SuppressClearInGetMulti=Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_usuarioCamposEmpresaMasterEmpresa.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me fills the first of two relation slots, and Nothing leaves the second relation
				' unconstrained.
				_usuarioCamposEmpresaMasterEmpresa.GetMultiManyToOne(Me, Nothing, Filter)
				' Reset for later direct fetches. A thrown fetch skips both this and the marker.
				_usuarioCamposEmpresaMasterEmpresa.SuppressClearInGetMulti=False

				' A filtered result stays cached for plain calls until a forced reload.
				_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa = True
			End If
			Return _usuarioCamposEmpresaMasterEmpresa
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposEmpresaMasterEmpresa'. These settings will be taken into account
		''' when the property UsuarioCamposEmpresaMasterEmpresa is requested or GetMultiUsuarioCamposEmpresaMasterEmpresa is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with the next GetMultiUsuarioCamposEmpresaMasterEmpresa() or property get_UsuarioCamposEmpresaMasterEmpresa call</param>
		''' <param name="sortClauses">The order by specifications for the next GetMultiUsuarioCamposEmpresaMasterEmpresa() or property get_UsuarioCamposEmpresaMasterEmpresa call</param>
		Public Overridable Sub SetCollectionParametersUsuarioCamposEmpresaMasterEmpresa(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' Persists for later fetches. A loaded list reflects it only after forceFetch or
			' always-fetch.
			_usuarioCamposEmpresaMasterEmpresa.SortClauses=sortClauses
			_usuarioCamposEmpresaMasterEmpresa.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposEntidadBancoMasterEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposEntidadBancoMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <returns>Collection with UsuarioCamposEntidadBancoMasterEntity objects</returns>
		Public Function GetMultiUsuarioCamposEntidadBancoMaster(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection
			' All related rows are loaded with the collection's current factory.
			Return GetMultiUsuarioCamposEntidadBancoMaster(forceFetch, _usuarioCamposEntidadBancoMaster.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposEntidadBancoMasterEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposEntidadBancoMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <returns>Collection with UsuarioCamposEntidadBancoMasterEntity objects</returns>
		Public Function GetMultiUsuarioCamposEntidadBancoMaster(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection
			Return GetMultiUsuarioCamposEntidadBancoMaster(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposEntidadBancoMasterEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposEntidadBancoMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="Filter">Optional filter to limit the UsuarioCamposEntidadBancoMasterEntity objects to retrieve. Project UsuarioCamposEntidadBancoMasterFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved UsuarioCamposEntidadBancoMasterEntity objects. This is the same collection as set in the Multi property UsuarioCamposEntidadBancoMasterCollection, but might be a subset depending on the specified Filter</returns>
		Public Function GetMultiUsuarioCamposEntidadBancoMaster(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection
			Return GetMultiUsuarioCamposEntidadBancoMaster(forceFetch, _usuarioCamposEntidadBancoMaster.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposEntidadBancoMasterEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposEntidadBancoMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <param name="Filter">Optional filter to limit the UsuarioCamposEntidadBancoMasterEntity objects to retrieve. Project UsuarioCamposEntidadBancoMasterFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved UsuarioCamposEntidadBancoMasterEntity objects. This is the same collection as set in the Multi property UsuarioCamposEntidadBancoMasterCollection, but might be a subset depending on the specified Filter</returns>
		Public Overridable Function GetMultiUsuarioCamposEntidadBancoMaster(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection
			' Same fetch rule: first use, forceFetch or always-fetch, never during serialization
			' or design mode.
			If ( Not _alreadyFetchedUsuarioCamposEntidadBancoMaster Or forceFetch Or _alwaysFetchUsuarioCamposEntidadBancoMaster) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The collection joins the transaction once, not on every fetch.
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCamposEntidadBancoMaster.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioCamposEntidadBancoMaster)
				End If
				' Set the intended SuppressClearInGetMulti property value, as the collection can be re-used in a new context.
				_usuarioCamposEntidadBancoMaster.SuppressClearInGetMulti=Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_usuarioCamposEntidadBancoMaster.EntityFactoryToUse = entityFactoryToUse
				End If
				' As for the client-field list, one relation slot comes before the filter, and Me
				' restricts the rows to this company.
				_usuarioCamposEntidadBancoMaster.GetMultiManyToOne(Me, Filter)
				' Reset so later direct fetches clear the collection. It is skipped on failure.
				_usuarioCamposEntidadBancoMaster.SuppressClearInGetMulti=False

				' Later plain calls return this cached result, even when it was filtered.
				_alreadyFetchedUsuarioCamposEntidadBancoMaster = True
			End If
			Return _usuarioCamposEntidadBancoMaster
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposEntidadBancoMaster'. These settings will be taken into account
		''' when the property UsuarioCamposEntidadBancoMaster is requested or GetMultiUsuarioCamposEntidadBancoMaster is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with the next GetMultiUsuarioCamposEntidadBancoMaster() or property get_UsuarioCamposEntidadBancoMaster call</param>
		''' <param name="sortClauses">The order by specifications for the next GetMultiUsuarioCamposEntidadBancoMaster() or property get_UsuarioCamposEntidadBancoMaster call</param>
		Public Overridable Sub SetCollectionParametersUsuarioCamposEntidadBancoMaster(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' Applies from the next fetch. An already loaded list needs forceFetch to use it.
			_usuarioCamposEntidadBancoMaster.SortClauses=sortClauses
			_usuarioCamposEntidadBancoMaster.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposEntidadCajaMasterEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposEntidadCajaMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <returns>Collection with UsuarioCamposEntidadCajaMasterEntity objects</returns>
		Public Function GetMultiUsuarioCamposEntidadCajaMaster(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection
			' No filter. The factory already set on the collection is kept.
			Return GetMultiUsuarioCamposEntidadCajaMaster(forceFetch, _usuarioCamposEntidadCajaMaster.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposEntidadCajaMasterEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposEntidadCajaMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <returns>Collection with UsuarioCamposEntidadCajaMasterEntity objects</returns>
		Public Function GetMultiUsuarioCamposEntidadCajaMaster(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection
			Return GetMultiUsuarioCamposEntidadCajaMaster(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposEntidadCajaMasterEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposEntidadCajaMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="Filter">Optional filter to limit the UsuarioCamposEntidadCajaMasterEntity objects to retrieve. Project UsuarioCamposEntidadCajaMasterFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved UsuarioCamposEntidadCajaMasterEntity objects. This is the same collection as set in the Multi property UsuarioCamposEntidadCajaMasterCollection, but might be a subset depending on the specified Filter</returns>
		Public Function GetMultiUsuarioCamposEntidadCajaMaster(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection
			Return GetMultiUsuarioCamposEntidadCajaMaster(forceFetch, _usuarioCamposEntidadCajaMaster.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposEntidadCajaMasterEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposEntidadCajaMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <param name="Filter">Optional filter to limit the UsuarioCamposEntidadCajaMasterEntity objects to retrieve. Project UsuarioCamposEntidadCajaMasterFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved UsuarioCamposEntidadCajaMasterEntity objects. This is the same collection as set in the Multi property UsuarioCamposEntidadCajaMasterCollection, but might be a subset depending on the specified Filter</returns>
		Public Overridable Function GetMultiUsuarioCamposEntidadCajaMaster(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection
			' Fetches on first use, forceFetch or always-fetch, and skips the database while
			' serializing or in design mode.
			If ( Not _alreadyFetchedUsuarioCamposEntidadCajaMaster Or forceFetch Or _alwaysFetchUsuarioCamposEntidadCajaMaster) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The test prevents adding the collection to the transaction twice.
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCamposEntidadCajaMaster.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioCamposEntidadCajaMaster)
				End If
				' Set the intended SuppressClearInGetMulti property value, as the collection can be re-used in a new context.
				_usuarioCamposEntidadCajaMaster.SuppressClearInGetMulti=Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_usuarioCamposEntidadCajaMaster.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me is the single relation argument, so only rows linked to this company are
				' loaded, further narrowed by Filter when it is not Nothing.
				_usuarioCamposEntidadCajaMaster.GetMultiManyToOne(Me, Filter)
				' Reset for later direct fetches. A thrown fetch leaves the marker False, so the
				' next call retries.
				_usuarioCamposEntidadCajaMaster.SuppressClearInGetMulti=False

				' A filtered fetch stays cached until forceFetch or always-fetch.
				_alreadyFetchedUsuarioCamposEntidadCajaMaster = True
			End If
			Return _usuarioCamposEntidadCajaMaster
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposEntidadCajaMaster'. These settings will be taken into account
		''' when the property UsuarioCamposEntidadCajaMaster is requested or GetMultiUsuarioCamposEntidadCajaMaster is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with the next GetMultiUsuarioCamposEntidadCajaMaster() or property get_UsuarioCamposEntidadCajaMaster call</param>
		''' <param name="sortClauses">The order by specifications for the next GetMultiUsuarioCamposEntidadCajaMaster() or property get_UsuarioCamposEntidadCajaMaster call</param>
		Public Overridable Sub SetCollectionParametersUsuarioCamposEntidadCajaMaster(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' Kept for later fetches and applied to a loaded list only when it is refetched.
			_usuarioCamposEntidadCajaMaster.SortClauses=sortClauses
			_usuarioCamposEntidadCajaMaster.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposProveedorMasterEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposProveedorMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <returns>Collection with UsuarioCamposProveedorMasterEntity objects</returns>
		Public Function GetMultiUsuarioCamposProveedorMaster(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection
			' Loads every related row with the existing factory.
			Return GetMultiUsuarioCamposProveedorMaster(forceFetch, _usuarioCamposProveedorMaster.EntityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposProveedorMasterEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposProveedorMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <returns>Collection with UsuarioCamposProveedorMasterEntity objects</returns>
		Public Function GetMultiUsuarioCamposProveedorMaster(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection
			Return GetMultiUsuarioCamposProveedorMaster(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposProveedorMasterEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposProveedorMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="Filter">Optional filter to limit the UsuarioCamposProveedorMasterEntity objects to retrieve. Project UsuarioCamposProveedorMasterFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved UsuarioCamposProveedorMasterEntity objects. This is the same collection as set in the Multi property UsuarioCamposProveedorMasterCollection, but might be a subset depending on the specified Filter</returns>
		Public Function GetMultiUsuarioCamposProveedorMaster(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection
			Return GetMultiUsuarioCamposProveedorMaster(forceFetch, _usuarioCamposProveedorMaster.EntityFactoryToUse, Filter)
		End Function

		''' <summary> Retrieves in this EmpresaEntity all UsuarioCamposProveedorMasterEntity objects, using the passed in filter.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of UsuarioCamposProveedorMasterEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <param name="entityFactoryToUse">Factory to use when instantiating the entities for this collection</param>
		''' <param name="Filter">Optional filter to limit the UsuarioCamposProveedorMasterEntity objects to retrieve. Project UsuarioCamposProveedorMasterFields.EntityLimitedX to create a limited subset by specifying a field list in that enum.</param>
		''' <returns>Collection with the retrieved UsuarioCamposProveedorMasterEntity objects. This is the same collection as set in the Multi property UsuarioCamposProveedorMasterCollection, but might be a subset depending on the specified Filter</returns>
		Public Overridable Function GetMultiUsuarioCamposProveedorMaster(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection
			' Same fetch condition as the other lists, with no database access during
			' serialization, deserialization or design mode.
			If ( Not _alreadyFetchedUsuarioCamposProveedorMaster Or forceFetch Or _alwaysFetchUsuarioCamposProveedorMaster) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The collection joins the running transaction only once.
				If Me.ParticipatesInTransaction AndAlso Not _usuarioCamposProveedorMaster.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioCamposProveedorMaster)
				End If
				' Set the intended SuppressClearInGetMulti property value, as the collection can be re-used in a new context.
				_usuarioCamposProveedorMaster.SuppressClearInGetMulti=Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_usuarioCamposProveedorMaster.EntityFactoryToUse = entityFactoryToUse
				End If
				' The single relation slot takes Me, so the query is limited to this company's
				' rows plus any Filter.
				_usuarioCamposProveedorMaster.GetMultiManyToOne(Me, Filter)
				' Reset so later direct fetches clear the collection. Skipped on failure.
				_usuarioCamposProveedorMaster.SuppressClearInGetMulti=False

				' The result, filtered or not, is reused until forceFetch or always-fetch.
				_alreadyFetchedUsuarioCamposProveedorMaster = True
			End If
			Return _usuarioCamposProveedorMaster
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposProveedorMaster'. These settings will be taken into account
		''' when the property UsuarioCamposProveedorMaster is requested or GetMultiUsuarioCamposProveedorMaster is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with the next GetMultiUsuarioCamposProveedorMaster() or property get_UsuarioCamposProveedorMaster call</param>
		''' <param name="sortClauses">The order by specifications for the next GetMultiUsuarioCamposProveedorMaster() or property get_UsuarioCamposProveedorMaster call</param>
		Public Overridable Sub SetCollectionParametersUsuarioCamposProveedorMaster(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' Persists for every later fetch. A loaded list needs forceFetch to reflect it.
			_usuarioCamposProveedorMaster.SortClauses=sortClauses
			_usuarioCamposProveedorMaster.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary> Retrieves in this EmpresaEntity all AlarmaIconEntity objects.</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded collection of AlarmaIconEntity objects in this EmpresaEntity and refetch the collection again from the persistent storage.</param>
		''' <returns>Collection with AlarmaIconEntity objects</returns>
		Public Function GetMultiAlarmaIconCollectionViaAlarma(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.AlarmaIconCollection
			' Forwarding the collection's current factory means this overload never changes the
			' factory in use.
			Return GetMultiAlarmaIconCollectionViaAlarma(forceFetch, _alarmaIconCollectionViaAlarma.EntityFactoryToUse)
		End Function

#End Region


	End Class
End Namespace
