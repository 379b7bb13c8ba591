Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses

Namespace EntityClasses
	Partial Public Class EntidadEntity
		Inherits CommonEntityBase

#Region "Private Methods"
		''' <summary>Method which will set the property with the name specified to the entity specified, which will be related to this entity through the relation indicated</summary>
		''' <param name="propertyName">Name of the property to set the related entity to</param>
		''' <param name="entity">Entity to set as an related entity</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			' Names must match the property names exactly, including the trailing underscore on
			' Apunte_. A name that is not listed is ignored without an error.
			Select Case propertyName
				Case "Empresa"
					' Marking the relation as loaded makes later reads of the property return the
					' value set here and skip the database. This also applies when entity is
					' Nothing.
					Me._alreadyFetchedEmpresa = True
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "EntidadTipo"
					Me._alreadyFetchedEntidadTipo = True
					Me.EntidadTipo = CType(entity, EntidadTipoEntity)
				Case "AlarmaEntidad"
					Me._alreadyFetchedAlarmaEntidad = True
					' A Nothing entity still marks the collection as loaded but adds nothing. The
					' collection then counts as loaded even if it is empty.
					If Not entity Is Nothing Then
						' Added through the property, unlike SetRelatedEntity, which adds to the
						' backing field directly.
						Me.AlarmaEntidad.Add(CType(entity, AlarmaEntidadEntity))
					End If
				Case "Apunte_"
					Me._alreadyFetchedApunte_ = True
					If Not entity Is Nothing Then
						Me.Apunte_.Add(CType(entity, ApunteEntity))
					End If
				Case "Apunte"
					Me._alreadyFetchedApunte = True
					If Not entity Is Nothing Then
						Me.Apunte.Add(CType(entity, ApunteEntity))
					End If
				Case "Plan"
					Me._alreadyFetchedPlan = True
					If Not entity Is Nothing Then
						Me.Plan.Add(CType(entity, PlanEntity))
					End If
				Case "UsuarioCamposEntidadBancoMasterEntidad"
					Me._alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad = True
					If Not entity Is Nothing Then
						Me.UsuarioCamposEntidadBancoMasterEntidad.Add(CType(entity, UsuarioCamposEntidadBancoMasterEntidadEntity))
					End If
				Case "UsuarioCamposEntidadCajaMasterEntidad"
					Me._alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad = True
					If Not entity Is Nothing Then
						Me.UsuarioCamposEntidadCajaMasterEntidad.Add(CType(entity, UsuarioCamposEntidadCajaMasterEntidadEntity))
					End If
				Case "AlarmaCollectionViaAlarmaEntidad"
					Me._alreadyFetchedAlarmaCollectionViaAlarmaEntidad = True
					If Not entity Is Nothing Then
						Me.AlarmaCollectionViaAlarmaEntidad.Add(CType(entity, AlarmaEntity))
					End If
				Case "ApunteEstatusCollectionViaApunte"
					Me._alreadyFetchedApunteEstatusCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ApunteEstatusCollectionViaApunte.Add(CType(entity, ApunteEstatusEntity))
					End If
				Case "ApunteEstatusCollectionViaApunte_"
					Me._alreadyFetchedApunteEstatusCollectionViaApunte_ = True
					If Not entity Is Nothing Then
						Me.ApunteEstatusCollectionViaApunte_.Add(CType(entity, ApunteEstatusEntity))
					End If
				Case "ApunteTipoCollectionViaApunte_"
					Me._alreadyFetchedApunteTipoCollectionViaApunte_ = True
					If Not entity Is Nothing Then
						Me.ApunteTipoCollectionViaApunte_.Add(CType(entity, ApunteTipoEntity))
					End If
				Case "ApunteTipoCollectionViaPlan"
					Me._alreadyFetchedApunteTipoCollectionViaPlan = True
					If Not entity Is Nothing Then
						Me.ApunteTipoCollectionViaPlan.Add(CType(entity, ApunteTipoEntity))
					End If
				Case "ApunteTipoCollectionViaApunte"
					Me._alreadyFetchedApunteTipoCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ApunteTipoCollectionViaApunte.Add(CType(entity, ApunteTipoEntity))
					End If
				Case "ClienteCollectionViaApunte"
					Me._alreadyFetchedClienteCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ClienteCollectionViaApunte.Add(CType(entity, ClienteEntity))
					End If
				Case "ClienteCollectionViaPlan"
					Me._alreadyFetchedClienteCollectionViaPlan = True
					If Not entity Is Nothing Then
						Me.ClienteCollectionViaPlan.Add(CType(entity, ClienteEntity))
					End If
				Case "ClienteCollectionViaApunte_"
					Me._alreadyFetchedClienteCollectionViaApunte_ = True
					If Not entity Is Nothing Then
						Me.ClienteCollectionViaApunte_.Add(CType(entity, ClienteEntity))
					End If
				Case "EmpresaCollectionViaPlan"
					Me._alreadyFetchedEmpresaCollectionViaPlan = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaPlan.Add(CType(entity, EmpresaEntity))
					End If
				Case "EmpresaCollectionViaApunte"
					Me._alreadyFetchedEmpresaCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaApunte.Add(CType(entity, EmpresaEntity))
					End If
				Case "EmpresaCollectionViaApunte_"
					Me._alreadyFetchedEmpresaCollectionViaApunte_ = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaApunte_.Add(CType(entity, EmpresaEntity))
					End If
				Case "ImportacionCollectionViaApunte"
					Me._alreadyFetchedImportacionCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ImportacionCollectionViaApunte.Add(CType(entity, ImportacionEntity))
					End If
				Case "ImportacionCollectionViaApunte_"
					Me._alreadyFetchedImportacionCollectionViaApunte_ = True
					If Not entity Is Nothing Then
						Me.ImportacionCollectionViaApunte_.Add(CType(entity, ImportacionEntity))
					End If
				Case "PlanCollectionViaApunte_"
					Me._alreadyFetchedPlanCollectionViaApunte_ = True
					If Not entity Is Nothing Then
						Me.PlanCollectionViaApunte_.Add(CType(entity, PlanEntity))
					End If
				Case "PlanCollectionViaApunte"
					Me._alreadyFetchedPlanCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.PlanCollectionViaApunte.Add(CType(entity, PlanEntity))
					End If
				Case "PlanFrecuenciaTipoCollectionViaPlan"
					Me._alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = True
					If Not entity Is Nothing Then
						Me.PlanFrecuenciaTipoCollectionViaPlan.Add(CType(entity, PlanFrecuenciaTipoEntity))
					End If
				Case "ProveedorCollectionViaPlan"
					Me._alreadyFetchedProveedorCollectionViaPlan = True
					If Not entity Is Nothing Then
						Me.ProveedorCollectionViaPlan.Add(CType(entity, ProveedorEntity))
					End If
				Case "ProveedorCollectionViaApunte"
					Me._alreadyFetchedProveedorCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ProveedorCollectionViaApunte.Add(CType(entity, ProveedorEntity))
					End If
				Case "ProveedorCollectionViaApunte_"
					Me._alreadyFetchedProveedorCollectionViaApunte_ = True
					If Not entity Is Nothing Then
						Me.ProveedorCollectionViaApunte_.Add(CType(entity, ProveedorEntity))
					End If
				Case "UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad"
					Me._alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad = True
					If Not entity Is Nothing Then
						Me.UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad.Add(CType(entity, UsuarioCamposEntidadBancoMasterEntity))
					End If
				Case "UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad"
					Me._alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad = True
					If Not entity Is Nothing Then
						Me.UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad.Add(CType(entity, UsuarioCamposEntidadCajaMasterEntity))
					End If
			End Select
		End Sub

		''' <summary>Method which will set the related entity based on the entityName specified, to this object. </summary>
		''' <param name="relatedEntity">Entity to set as a related entity</param>
		''' <param name="fieldName">Name of the fieldname in the relation to set the object to</param>
		''' <remarks>Called from SetRelatedEntity of IEntity</remarks>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' Many-to-one ends go through SetupSync so the link and this entity's foreign key are
			' handled together. One-to-many items are added straight to the backing field rather
			' than through the property. An unknown field name does nothing.
			Select Case fieldName
				Case "Empresa"
					Me.SetupSyncEmpresa(relatedEntity)
				Case "EntidadTipo"
					Me.SetupSyncEntidadTipo(relatedEntity)
				Case "AlarmaEntidad"
					' The cast fails at run time if the entity is of a different type than the
					' relation named by fieldName.
					Me._alarmaEntidad.Add(CType(relatedEntity, AlarmaEntidadEntity))
				Case "Apunte_"
					Me._apunte_.Add(CType(relatedEntity, ApunteEntity))
				Case "Apunte"
					Me._apunte.Add(CType(relatedEntity, ApunteEntity))
				Case "Plan"
					Me._plan.Add(CType(relatedEntity, PlanEntity))
				Case "UsuarioCamposEntidadBancoMasterEntidad"
					Me._usuarioCamposEntidadBancoMasterEntidad.Add(CType(relatedEntity, UsuarioCamposEntidadBancoMasterEntidadEntity))
				Case "UsuarioCamposEntidadCajaMasterEntidad"
					Me._usuarioCamposEntidadCajaMasterEntidad.Add(CType(relatedEntity, UsuarioCamposEntidadCajaMasterEntidadEntity))
			End Select
		End Sub

		''' <summary>Method which will unset the related entity based on the entityName specified, to this object</summary>
		''' <param name="relatedEntity">Entity to set as a related entity</param>
		''' <param name="fieldName">Name of the fieldname in the relation to unset the object from</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will notify the manytoone side, if applicable.</param>
		''' <remarks>Called from UnsetRelatedEntity of IEntity</remarks>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			' For Empresa and EntidadTipo, relatedEntity and signalRelatedEntityManyToOne are not
			' used. Whatever entity is currently linked is detached. The collection relations
			' remove only the given entity.
			Select Case fieldName
				Case "Empresa"
					Me.DesetupSyncEmpresa(False, True)
				Case "EntidadTipo"
					Me.DesetupSyncEntidadTipo(False, True)
				Case "AlarmaEntidad"
					Me.PerformRelatedEntityRemoval(Me._alarmaEntidad, relatedEntity, signalRelatedEntityManyToOne)
				Case "Apunte_"
					Me.PerformRelatedEntityRemoval(Me._apunte_, relatedEntity, signalRelatedEntityManyToOne)
				Case "Apunte"
					Me.PerformRelatedEntityRemoval(Me._apunte, relatedEntity, signalRelatedEntityManyToOne)
				Case "Plan"
					Me.PerformRelatedEntityRemoval(Me._plan, relatedEntity, signalRelatedEntityManyToOne)
				Case "UsuarioCamposEntidadBancoMasterEntidad"
					Me.PerformRelatedEntityRemoval(Me._usuarioCamposEntidadBancoMasterEntidad, relatedEntity, signalRelatedEntityManyToOne)
				Case "UsuarioCamposEntidadCajaMasterEntidad"
					Me.PerformRelatedEntityRemoval(Me._usuarioCamposEntidadCajaMasterEntidad, relatedEntity, signalRelatedEntityManyToOne)
			End Select
		End Sub

		''' <summary>Gets a list of all entities where the PK fields of those entities are contained in the FK fields of the current entity. Can be used for recursive delete operations, however these values should be locked before retrieval. </summary>
		''' <returns>A list of IEntity instances which this entity depends on, otherwise empty list</returns>
		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			' Empresa and EntidadTipo hold the primary keys that this entity's foreign keys refer
			' to. A recursive save must save them first. Unset references are skipped, so the list
			' holds zero, one or two items.
			Dim toReturn As New List(Of IEntity)()
			' A reference that was never set or was detached is left out rather than added as
			' Nothing.
			If Not Me._empresa Is Nothing Then
				toReturn.Add(Me._empresa)
			End If
			If Not Me._entidadTipo Is Nothing Then
				toReturn.Add(Me._entidadTipo)
			End If
			Return toReturn
		End Function

		''' <summary>Gets a list of all entities where the FK fields of those entities are contained in the PK of this entity. Can be used for recursive save operations. </summary>
		''' <returns>A list of IEntity instances which are dependent of this entity for saving.</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' Always a new, empty list. No 1:1 entity is reported as depending on this entity's
			' primary key fields.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a list of all the EntityCollections already fetched with this entity. The list is used to persist the collections during self servicing.</summary>
		''' <returns>List with IEntityCollection objects which were already fetched and are related to this entity instance.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' All six one-to-many collections are always listed, fetched or not. The many-to-many
			' collections whose names end in Via... are not in the list, so they are not persisted
			' through it.
			Dim toReturn As New List(Of IEntityCollection)()
			toReturn.Add(Me._alarmaEntidad)
			toReturn.Add(Me._apunte_)
			toReturn.Add(Me._apunte)
			toReturn.Add(Me._plan)
			toReturn.Add(Me._usuarioCamposEntidadBancoMasterEntidad)
			toReturn.Add(Me._usuarioCamposEntidadCajaMasterEntidad)
			Return toReturn
		End Function

#End Region

#Region "Custom Entity code"
		''' <summary>Retrieves a single entity of this type using its PK fields</summary>
		''' <param name="identidad">Value for field: Identidad</param>
		''' <returns>True if the PK fields value point to an existing entity in the persistent storage and it could be fetched successfully, false otherwise</returns>
		''' <remarks>The value for any field can also be null if the underlying field in the database is nullable. If any PK field has a null value, the method call will be ignored.</remarks>
		Public Function FetchUsingPK(ByVal identidad As Integer) As Boolean
			' Nothing for the prefetch path, context and field list gives a plain full load of
			' this row only.
			Return FetchUsingPK(identidad, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a single entity of this type using its PK fields</summary>
		''' <param name="identidad">Value for field: Identidad</param>
		''' <param name="prefetchPathToUse">The fields to include in the path to prefetch. Use PrefetchPathToUse enum to set. If left to nothing, the default related entities are fetched.</param>
		''' <returns>True if the PK fields value point to an existing entity in the persistent storage and it could be fetched successfully, false otherwise</returns>
		''' <remarks>The value for any field can also be null if the underlying field in the database is nullable. If any PK field has a null value, the method call will be ignored.</remarks>
		Public Function FetchUsingPK(ByVal identidad As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Nothing for the context means the entity is fetched outside any context.
			Return FetchUsingPK(identidad, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a single entity of this type using its PK fields</summary>
		''' <param name="identidad">Value for field: Identidad</param>
		''' <param name="prefetchPathToUse">The fields to include in the path to prefetch. Use PrefetchPathToUse enum to set. If left to nothing, the default related entities are fetched.</param>
		''' <param name="contextToUse">the context to fetch in, or empty string if no context required</param>
		''' <returns>True if the PK fields value point to an existing entity in the persistent storage and it could be fetched successfully, false otherwise</returns>
		''' <remarks>The value for any field can also be null if the underlying field in the database is nullable. If any PK field has a null value, the method call will be ignored.</remarks>
		Public Function FetchUsingPK(ByVal identidad As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			' Nothing for excludedIncludedFields loads every field.
			Return Me.Fetch(identidad, prefetchPathToUse, contextToUse, Nothing)
		End Function
		''' <summary>Retrieves a single entity of this type using its PK fields</summary>
		''' <param name="identidad">Value for field: Identidad</param>
		''' <param name="prefetchPathToUse">The fields to include in the path to prefetch. Use PrefetchPathToUse enum to set. If left to nothing, the default related entities are fetched.</param>
		''' <param name="contextToUse">the context to fetch in, or empty string if no context required</param>
		''' <param name="excludedIncludedFields">The list of include/exclude information for this fetch. If null, an entity will be loaded in full.</param>
		''' <returns>True if the PK fields value point to an existing entity in the persistent storage and it could be fetched successfully, false otherwise</returns>
		''' <remarks>The value for any field can also be null if the underlying field in the database is nullable. If any PK field has a null value, the method call will be ignored.</remarks>
		Public Function FetchUsingPK(ByVal identidad As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			' Same as the three-argument overload but passes the include/exclude list through.
			Return Me.Fetch(identidad, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches this entity from the persistent storage</summary>
		''' <returns>True if refetch was successful, false otherwise.</returns>
		''' <remarks>if the entity is new, the refetch will always return false</remarks>
		Public Overrides Function Refetch() As Boolean
			' Reloads by the current Identidad with no prefetch path, so related collections are
			' not reloaded by this call.
			Return Me.Fetch(Me.Identidad, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Directly tests the original field value in the datastore against the value specified for that field.</summary>
		''' <param name="fieldIndex">The index of the field to test the original value of.</param>
		''' <returns>True if the value read in the persistent storage for the specified field contains a NULL value.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As EntidadFieldIndex) As Boolean
			' Reports whether the value as held in the field object is null, not whether the
			' current value is null. The enum value is used as the position in Fields, so the enum
			' order must follow the field order.
			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Directly tests the current field value in the entity against the value specified.</summary>
		''' <param name="fieldIndex">The index of the field to test the value of</param>
		''' <returns>True if the value specified is NULL (Nothing in VB), false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As EntidadFieldIndex) As Boolean
			' Checks the current in-memory value, which may differ from what was read from
			' storage.
			Return Me.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Gets all relations of the EntidadEntity.</summary>
		''' <returns>A list of all relations of this entity.</returns>
		Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			' Builds a new relations object and list on every call. Callers can change the
			' returned list without affecting other callers.
			Return New RelationClasses.EntidadRelations().GetAllRelations()
		End Function


		' __LLBLGENPRO_USER_CODE_REGION_START CustomEntityCode
		' __LLBLGENPRO_USER_CODE_REGION_END
#End Region

#Region "Included code"
		''' <summary>Retrieves in a multi-shot manner the related entities having a one-on-many relation with the current entity, using a relation of type '1:n'</summary>
		''' <param name="forceFetch">Optional value to discard the already retrieved graph in memory and fetch a fresh version from the database.</param>
		''' <returns>A collection of AlarmaEntidadEntity objects</returns>
		Public Function GetMultiAlarmaEntidad(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.AlarmaEntidadCollection
			' Passes the collection's own factory, so the factory in use stays the same.
			Return Me.GetMultiAlarmaEntidad(forceFetch, Me._alarmaEntidad.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in a multi-shot manner the related entities having a one-on-many relation with the current entity, using a relation of type '1:n'</summary>
		''' <param name="forceFetch">Optional value to discard the already retrieved graph in memory and fetch a fresh version from the database.</param>
		''' <param name="entityFactoryToUse">The factory instance to use to produce the related entities when fetching the entire graph. If set to nothing the default factory of the related entities will be used.</param>
		''' <returns>A collection of AlarmaEntidadEntity objects</returns>
		Public Function GetMultiAlarmaEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.AlarmaEntidadCollection
			Return Me.GetMultiAlarmaEntidad(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in a multi-shot manner the related entities having a one-on-many relation with the current entity, using a relation of type '1:n'</summary>
		''' <param name="forceFetch">Optional value to discard the already retrieved graph in memory and fetch a fresh version from the database.</param>
		''' <param name="Filter">unique filter object which will be used to sort and/or filter the relations in the resultset. </param>
		''' <returns>A collection of AlarmaEntidadEntity objects</returns>
		Public Function GetMultiAlarmaEntidad(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.AlarmaEntidadCollection
			' Keeps the current factory and only adds the filter. The filter applies only if a
			' fetch actually happens under the rules of the full overload.
			Return Me.GetMultiAlarmaEntidad(forceFetch, Me._alarmaEntidad.EntityFactoryToUse, Filter)
		End Function


		''' <summary>Retrieves in a multi-shot manner the related entities having a one-on-many relation with the current entity, using a relation of type '1:n'</summary>
		''' <param name="forceFetch">Optional value to discard the already retrieved graph in memory and fetch a fresh version from the database.</param>
		''' <param name="entityFactoryToUse">The factory instance to use to produce the related entities when fetching the entire graph. If set to nothing the default factory of the related entities will be used.</param>
		''' <param name="Filter">unique filter object which will be used to sort and/or filter the relations in the resultset. </param>
		''' <returns>A collection of AlarmaEntidadEntity objects</returns>
		Public Overridable Function GetMultiAlarmaEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.AlarmaEntidadCollection
			' Loads from the database only when the collection has not been loaded yet, a reload
			' is forced, or the always-fetch flag is on. While the entity is being serialized or
			' deserialized, or in design mode, no query runs and the collection is returned as it
			' is in memory.
			If ((Not Me._alreadyFetchedAlarmaEntidad) Or forceFetch Or Me._alwaysFetchAlarmaEntidad) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' Adds the collection to the entity's transaction before fetching, so the query
				' runs inside that transaction. The check keeps the collection from being added a
				' second time.
				If Me.ParticipatesInTransaction AndAlso Not Me._alarmaEntidad.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._alarmaEntidad)
				End If
				' When the fetch is not forced, the items already in memory are kept and the
				' fetched rows are added to them. A forced fetch clears the collection first, so
				' any unsaved items added to it are dropped.
				Me._alarmaEntidad.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					' A factory passed in replaces the collection's factory for this and all later
					' fetches, not just this call.
					Me._alarmaEntidad.EntityFactoryToUse = entityFactoryToUse
				End If
				' This entity goes in the second argument position, so only alarm-link rows
				' pointing to this record are loaded. The first position is left Nothing, so rows
				' are not also restricted to one alarm. The filter is applied on top of that.
				Me._alarmaEntidad.GetMultiManyToOne(Nothing, Me, Filter)
				' Restores the default so that later GetMulti calls made directly on this shared
				' collection clear it as usual.
				Me._alarmaEntidad.SuppressClearInGetMulti = False
				' Set only after a real fetch, so later calls return the cached collection without
				' querying, unless forceFetch or the always-fetch flag is used.
				Me._alreadyFetchedAlarmaEntidad = True
			End If
			Return Me._alarmaEntidad
		End Function

		''' <summary>Sets the collection parameters for the collection for 'AlarmaEntidad'. These settings will be taken into account
		''' when the property AlarmaEntidad is requested or GetMultiAlarmaEntidad is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifics for this retrieval query.</param>
		Public Overridable Sub SetCollectionParametersAlarmaEntidad(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetParametersAlarmaEntidad1
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me._alarmaEntidad.SortClauses = sortClauses
			' These settings stay on the collection and apply to every later fetch of
			' AlarmaEntidad until they are set again. No fetch happens here.
			Me._alarmaEntidad.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetParametersAlarmaEntidad2
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Retrieves in a multi-shot manner the related entities having a one-on-many relation with the current entity, using a relation of type '1:n'</summary>
		''' <param name="forceFetch">Optional value to discard the already retrieved graph in memory and fetch a fresh version from the database.</param>
		''' <returns>A collection of ApunteEntity objects</returns>
		Public Function GetMultiApunte_(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteCollection
			Return Me.GetMultiApunte_(forceFetch, Me._apunte_.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in a multi-shot manner the related entities having a one-on-many relation with the current entity, using a relation of type '1:n'</summary>
		''' <param name="forceFetch">Optional value to discard the already retrieved graph in memory and fetch a fresh version from the database.</param>
		''' <param name="entityFactoryToUse">The factory instance to use to produce the related entities when fetching the entire graph. If set to nothing the default factory of the related entities will be used.</param>
		''' <returns>A collection of ApunteEntity objects</returns>
		Public Function GetMultiApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteCollection
			Return Me.GetMultiApunte_(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in a multi-shot manner the related entities having a one-on-many relation with the current entity, using a relation of type '1:n'</summary>
		''' <param name="forceFetch">Optional value to discard the already retrieved graph in memory and fetch a fresh version from the database.</param>
		''' <param name="Filter">unique filter object which will be used to sort and/or filter the relations in the resultset. </param>
		''' <returns>A collection of ApunteEntity objects</returns>
		Public Function GetMultiApunte_(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ApunteCollection
			' A filter passed here narrows the rows only when a fetch takes place. If the
			' collection is already loaded and neither forceFetch nor always-fetch is set, the
			' filter is ignored and the cached items come back.
			Return Me.GetMultiApunte_(forceFetch, Me._apunte_.EntityFactoryToUse, Filter)
		End Function


		''' <summary>Retrieves in a multi-shot manner the related entities having a one-on-many relation with the current entity, using a relation of type '1:n'</summary>
		''' <param name="forceFetch">Optional value to discard the already retrieved graph in memory and fetch a fresh version from the database.</param>
		''' <param name="entityFactoryToUse">The factory instance to use to produce the related entities when fetching the entire graph. If set to nothing the default factory of the related entities will be used.</param>
		''' <param name="Filter">unique filter object which will be used to sort and/or filter the relations in the resultset. </param>
		''' <returns>A collection of ApunteEntity objects</returns>
		Public Overridable Function GetMultiApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ApunteCollection
			' Same loading rules as the AlarmaEntidad collection. The Apunte_ loaded flag and
			' always-fetch flag are separate from those of Apunte.
			If ((Not Me._alreadyFetchedApunte_) Or forceFetch Or Me._alwaysFetchApunte_) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not Me._apunte_.ParticipatesInTransaction Then
					Me.Transaction.Add(Me._apunte_)
				End If
				' A forced reload clears the Apunte_ collection before loading. Otherwise the
				' loaded rows are added to the items already in memory.
				Me._apunte_.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse Is Nothing Then
					Me._apunte_.EntityFactoryToUse = entityFactoryToUse
				End If
				' Only the fifth related-entity position is set to this entity. Apunte_ and Apunte
				' share the same collection type, and the argument position decides which relation
				' to this record is used. Moving Me to another slot would load a different set of
				' ledger entries.
				Me._apunte_.GetMultiManyToOne(Nothing, Nothing, Nothing, Nothing, Me, Nothing, Nothing, Nothing, Nothing, Filter)
				Me._apunte_.SuppressClearInGetMulti = False
				Me._alreadyFetchedApunte_ = True
			End If
			Return Me._apunte_
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Apunte_'. These settings will be taken into account
		''' when the property Apunte_ is requested or GetMultiApunte_ is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifics for this retrieval query.</param>
		Public Overridable Sub SetCollectionParametersApunte_(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetParametersApunte_1
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me._apunte_.SortClauses = sortClauses
			' Like the AlarmaEntidad settings, these stay on the Apunte_ collection for all later
			' fetches and do not start one.
			Me._apunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetParametersApunte_2
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Retrieves in a multi-shot manner the related entities having a one-on-many relation with the current entity, using a relation of type '1:n'</summary>
		''' <param name="forceFetch">Optional value to discard the already retrieved graph in memory and fetch a fresh version from the database.</param>
		''' <returns>A collection of ApunteEntity objects</returns>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteCollection
			Return Me.GetMultiApunte(forceFetch, Me._apunte.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in a multi-shot manner the related entities having a one-on-many relation with the current entity, using a relation of type '1:n'</summary>
		''' <param name="forceFetch">Optional value to discard the already retrieved graph in memory and fetch a fresh version from the database.</param>
		''' <param name="entityFactoryToUse">The factory instance to use to produce the related entities when fetching the entire graph. If set to nothing the default factory of the related entities will be used.</param>
		''' <returns>A collection of ApunteEntity objects</returns>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteCollection
			Return Me.GetMultiApunte(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in a multi-shot manner the related entities having a one-on-many relation with the current entity, using a relation of type '1:n'</summary>
		''' <param name="forceFetch">Optional value to discard the already retrieved graph in memory and fetch a fresh version from the database.</param>
		''' <param name="Filter">unique filter object which will be used to sort and/or filter the relations in the resultset. </param>
		''' <returns>A collection of ApunteEntity objects</returns>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ApunteCollection
			' As with Apunte_, the filter takes effect only when the full overload decides to
			' query the database.
			Return Me.GetMultiApunte(forceFetch, Me._apunte.EntityFactoryToUse, Filter)
		End Function

#End Region

	End Class
End Namespace
