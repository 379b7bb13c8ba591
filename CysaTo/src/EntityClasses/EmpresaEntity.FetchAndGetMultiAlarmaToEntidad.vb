Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
    Partial Public Class EmpresaEntity
        Inherits CommonEntityBase

        ''' <summary>Removes the sync logic for member which lives in a list.</summary>
        ''' <param name="relatedEntity">Entity to remove from the list</param>
        ''' <param name="fieldName">Name of the field in the entity mapping to the relation to remove the member for</param>
        ''' <param name="signalRelatedEntityManyToOne">If set to true then the opposite direction for 1:N relations or the inverse for 1:1 will be alo unset</param>
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
            ' fieldName must exactly match one of the relation names below. There is no Case Else,
            ' so an unknown name is silently ignored, and the related entity stays in its
            ' collection without any error. A new 1:n collection field needs a Case here as well
            ' as an entry in GetMemberEntityCollections.
            Select Case fieldName
                Case "Alarma"
                    Me.PerformRelatedEntityRemoval(Me._alarma, relatedEntity, signalRelatedEntityManyToOne)
                Case "Apunte"
                    Me.PerformRelatedEntityRemoval(Me._apunte, relatedEntity, signalRelatedEntityManyToOne)
                Case "ChangeLog"
                    Me.PerformRelatedEntityRemoval(Me._changeLog, relatedEntity, signalRelatedEntityManyToOne)
                Case "Cliente"
                    Me.PerformRelatedEntityRemoval(Me._cliente, relatedEntity, signalRelatedEntityManyToOne)
                Case "ConceptoGrupo"
                    Me.PerformRelatedEntityRemoval(Me._conceptoGrupo, relatedEntity, signalRelatedEntityManyToOne)
                Case "DiaNoLaborableMaster"
                    Me.PerformRelatedEntityRemoval(Me._diaNoLaborableMaster, relatedEntity, signalRelatedEntityManyToOne)
                Case "EmpresaUsuario"
                    Me.PerformRelatedEntityRemoval(Me._empresaUsuario, relatedEntity, signalRelatedEntityManyToOne)
                Case "Entidad"
                    Me.PerformRelatedEntityRemoval(Me._entidad, relatedEntity, signalRelatedEntityManyToOne)
                Case "GrupoEmpresaEmpresa"
                    Me.PerformRelatedEntityRemoval(Me._grupoEmpresaEmpresa, relatedEntity, signalRelatedEntityManyToOne)
                Case "Importacion"
                    Me.PerformRelatedEntityRemoval(Me._importacion, relatedEntity, signalRelatedEntityManyToOne)
                Case "Plan"
                    Me.PerformRelatedEntityRemoval(Me._plan, relatedEntity, signalRelatedEntityManyToOne)
                Case "Proveedor"
                    Me.PerformRelatedEntityRemoval(Me._proveedor, relatedEntity, signalRelatedEntityManyToOne)
                Case "UsuarioCamposClienteMaster"
                    Me.PerformRelatedEntityRemoval(Me._usuarioCamposClienteMaster, relatedEntity, signalRelatedEntityManyToOne)
                Case "UsuarioCamposEmpresaMasterEmpresa"
                    Me.PerformRelatedEntityRemoval(Me._usuarioCamposEmpresaMasterEmpresa, relatedEntity, signalRelatedEntityManyToOne)
                Case "UsuarioCamposEntidadBancoMaster"
                    Me.PerformRelatedEntityRemoval(Me._usuarioCamposEntidadBancoMaster, relatedEntity, signalRelatedEntityManyToOne)
                Case "UsuarioCamposEntidadCajaMaster"
                    Me.PerformRelatedEntityRemoval(Me._usuarioCamposEntidadCajaMaster, relatedEntity, signalRelatedEntityManyToOne)
                Case "UsuarioCamposProveedorMaster"
                    Me.PerformRelatedEntityRemoval(Me._usuarioCamposProveedorMaster, relatedEntity, signalRelatedEntityManyToOne)
            End Select
        End Sub

        ''' <summary>Gets a list of all entities this entity the <i>active context</i> is instructed to delete, if it is deleted. Deleting this entity can result in </summary>
        ''' <returns>List for cascaded deletes which will occur when this entity is deleted</returns>
        Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of IEntity)
            ' This always returns an empty list, so deleting this entity through the active
            ' context schedules no related entity for deletion along with it.
            Dim toReturn As New System.Collections.Generic.List(Of IEntity)()
            Return toReturn
        End Function

        ''' <summary>Gets a list of all entities which will be saved when save is called on this entity in the <i>active context</i></summary>
        ''' <returns>list of entities which will be saved too when this entity is saved</returns>
        Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of IEntity)
            ' This always returns an empty list, so saving this entity through the active context
            ' saves none of its related entities along with it.
            Dim toReturn As New System.Collections.Generic.List(Of IEntity)()
            Return toReturn
        End Function

        ''' <summary>Gets all the controlled entity collections, which are collections where the members are controlled by this entity instance</summary>
        ''' <returns>List of EntityCollections, containing all collections which are controlled by our member entities.</returns>
        Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of IEntityCollection)
            ' This lists the same seventeen collection fields that UnsetRelatedEntity handles.
            ' Keep the two in step when a relation is added or removed.
            Dim toReturn As New System.Collections.Generic.List(Of IEntityCollection)()
            toReturn.Add(Me._alarma)
            toReturn.Add(Me._apunte)
            toReturn.Add(Me._changeLog)
            toReturn.Add(Me._cliente)
            toReturn.Add(Me._conceptoGrupo)
            toReturn.Add(Me._diaNoLaborableMaster)
            toReturn.Add(Me._empresaUsuario)
            toReturn.Add(Me._entidad)
            toReturn.Add(Me._grupoEmpresaEmpresa)
            toReturn.Add(Me._importacion)
            toReturn.Add(Me._plan)
            toReturn.Add(Me._proveedor)
            toReturn.Add(Me._usuarioCamposClienteMaster)
            toReturn.Add(Me._usuarioCamposEmpresaMasterEmpresa)
            toReturn.Add(Me._usuarioCamposEntidadBancoMaster)
            toReturn.Add(Me._usuarioCamposEntidadCajaMaster)
            toReturn.Add(Me._usuarioCamposProveedorMaster)
            Return toReturn
        End Function

        ''' <summary> Fetches the contents of this entity using the passed in PrimaryKey referenced values. Look into the demo projects for examples how to call into this method.</summary>
        ''' <param name="idempresa">PrimaryKey field 'Idempresa' of Empresa.</param>
        Public Function FetchUsingPK(ByVal idempresa As Integer) As Boolean
            ' With Nothing for the prefetch path, context and field list, the whole row is fetched
            ' in the active context and no related entities are loaded.
            Return Me.FetchUsingPK(idempresa, Nothing, Nothing, Nothing)
        End Function

        ''' <summary> Fetches the contents of this entity using the passed in PrimaryKey referenced values. Look into the demo projects for examples how to call into this method.</summary>
        ''' <param name="idempresa">PrimaryKey field 'Idempresa' of Empresa.</param>
        ''' <param name="prefetchPathToUse">The (does contain) prefetch path which will be used to prefetch related entities.</param>
        Public Function FetchUsingPK(ByVal idempresa As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
            ' Only the prefetch path is passed on. The context and field list stay Nothing, so all
            ' fields are fetched in the active context.
            Return Me.FetchUsingPK(idempresa, prefetchPathToUse, Nothing, Nothing)
        End Function

        ''' <summary> Fetches the contents of this entity using the passed in PrimaryKey referenced values. Look into the demo projects for examples how to call into this method.</summary>
        ''' <param name="idempresa">PrimaryKey field 'Idempresa' of Empresa.</param>
        ''' <param name="prefetchPathToUse">The (does contain) prefetch path which will be used to prefetch related entities.</param>
        ''' <param name="contextToUse">The ORMContext instance of which context we want to perform this fetch. If not set, the ActiveContext is used.</param>
        Public Function FetchUsingPK(ByVal idempresa As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
            ' A Nothing field list fetches every field. A Nothing contextToUse falls back to the
            ' active context.
            Return Fetch(idempresa, prefetchPathToUse, contextToUse, Nothing)
        End Function

        ''' <summary> Fetches the contents of this entity using the passed in PrimaryKey referenced values. Look into the demo projects for examples how to call into this method.</summary>
        ''' <param name="idempresa">PrimaryKey field 'Idempresa' of Empresa.</param>
        ''' <param name="prefetchPathToUse">The (does contain) prefetch path which will be used to prefetch related entities.</param>
        ''' <param name="contextToUse">The ORMContext instance of which context we want to perform this fetch. If not set, the ActiveContext is used.</param>
        ''' <param name="excludedIncludedFields">An IncludeFieldsList instance which contains a list of fields to exclude (or include) and it's current state. If not set all fields are fetched.</param>
        Public Function FetchUsingPK(ByVal idempresa As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
            ' The Boolean result is whatever Fetch reports for this key and is returned unchanged.
            Return Fetch(idempresa, prefetchPathToUse, contextToUse, excludedIncludedFields)
        End Function

        ''' <summary>
        ''' 	<para>Refetches this entity from the persistent storage.</para>
        ''' 	<para>Refetch works on the fields of the current primary key fields inside this entity.</para>
        ''' </summary>
        ''' <remarks>When succeeded, all the fields of the entity which aren't primary key fields get overwritten with the values fetched. Primary key fields are considered read-only and are not overwritten.</remarks>
        ''' <returns>True if Refetch succeeded, false otherwise</returns>
        Public Overrides Function Refetch() As Boolean
            ' This reloads using the Idempresa value currently held in memory. With Nothing for
            ' the prefetch path, context and field list, it fetches all fields in the active
            ' context. It does not reset any of the _alreadyFetched flags, so related collections
            ' that were loaded earlier keep their old contents until they are fetched again with
            ' forceFetch.
            Return Me.Fetch(Me.Idempresa, Nothing, Nothing, Nothing)
        End Function

        ''' <summary>Tests the original value of the field of the entity for null.</summary>
        ''' <param name="fieldIndex">The field which's original value should be tested for null</param>
        ''' <returns>true if original value is null, false otherwise</returns>
        Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As EmpresaFieldIndex) As Boolean
            ' This checks the Fields entry directly, while TestCurrentFieldValueForNull asks the
            ' base class about the current value. The two can disagree after a field has been
            ' changed in memory and not yet saved. The CInt cast relies on the EmpresaFieldIndex
            ' value being the field's position in Fields.
            Return Fields(CInt(fieldIndex)).IsNull
        End Function

        ''' <summary>Tests the current value of the field of the entity for null.</summary>
        ''' <param name="fieldIndex">The field which's current value should be tested for null</param>
        ''' <returns>true if current value is null, false otherwise</returns>
        Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As EmpresaFieldIndex) As Boolean
            ' The enum is converted to its integer position. A value outside the defined
            ' EmpresaFieldIndex members does not name a field of this entity.
            Return Me.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
        End Function

        ''' <summary>Retrieves all related entities having a foreign key relation to the instance of this entity, using a relation of the type 'one to many'.</summary>
        ''' <returns>List of IEntity instances</returns>
        Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
            ' A new EmpresaRelations object is built on every call. Callers that need the list
            ' repeatedly can keep the result instead of calling again.
            Return New EmpresaRelations().GetAllRelations()
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiAlarma(ByVal forceFetch As Boolean) As AlarmaCollection
            ' Passing the collection's own factory leaves it unchanged. Passing Nothing for the
            ' filter loads every alert row related to this company.
            Return Me.GetMultiAlarma(forceFetch, _alarma.EntityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiAlarma(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As AlarmaCollection
            Return Me.GetMultiAlarma(forceFetch, entityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="Filter">Extra filter to limit the subset further</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiAlarma(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As AlarmaCollection
            ' This overload keeps the current factory and applies only the extra filter.
            Return Me.GetMultiAlarma(forceFetch, _alarma.EntityFactoryToUse, Filter)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Overridable Function GetMultiAlarma(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As AlarmaCollection
            ' The fetch runs when the collection has not been loaded yet, when the caller forces
            ' it, or when _alwaysFetchAlarma is set. It never runs while this entity is being
            ' serialized or deserialized, or in design mode. In those cases the collection is
            ' returned as it is, which may be empty even though related rows exist in the
            ' database.
            If (Not _alreadyFetchedAlarma Or forceFetch Or _alwaysFetchAlarma) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
                ' This enlists the collection in this entity's transaction before the read, so the
                ' fetch uses the same connection and sees rows written but not yet committed in
                ' that transaction. The ParticipatesInTransaction check keeps the same collection
                ' from being added to the transaction twice on repeated calls.
                If Me.ParticipatesInTransaction AndAlso Not _alarma.ParticipatesInTransaction Then
                    Me.Transaction.Add(_alarma)
                End If
                ' When forceFetch is False, the usual clear is suppressed. Rows already in the
                ' collection, including ones added in memory and not yet saved, stay in place and
                ' the fetched rows are added alongside them. When forceFetch is True, the
                ' collection is emptied first, which is how a forced fetch discards pending
                ' in-memory changes.
                _alarma.SuppressClearInGetMulti = Not forceFetch
                ' A Nothing factory keeps the one the collection already has. The shorter
                ' overloads pass the collection's own EntityFactoryToUse, so for them this
                ' assignment changes nothing.
                If Not entityFactoryToUse Is Nothing Then
                    _alarma.EntityFactoryToUse = entityFactoryToUse
                End If
                ' Me is passed in the parameter position for this entity's relation, and the
                ' Nothing arguments leave the other many-to-one relations unfiltered. If Me moves
                ' to another position, the collection is filtered on a different relation. Filter,
                ' when given, narrows the result further. A Nothing filter loads every row related
                ' to this company.
                _alarma.GetMultiManyToOne(Nothing, Nothing, Me, Filter)
                ' This resets the flag straight after the fetch, so a later GetMulti call made
                ' directly on the _alarma collection object clears it as normal.
                _alarma.SuppressClearInGetMulti = False
                ' The flag is set only after GetMultiManyToOne returns. If the fetch throws, the
                ' flag stays False and the next call tries again.
                _alreadyFetchedAlarma = True
            End If
            ' The same collection instance is returned on every call, whether or not a fetch took
            ' place, so callers share its contents and any edits made to it.
            Return _alarma
        End Function

        ''' <summary>Sets collection parameters for the lazy loaded collection referenced by property Alarma. If it is already loaded, it will be discarded So the next call to the property Alarma or a call to GetMultiAlarma() will (re)load the collection. Will throw an exception if the type of the collection specified doesn't equal the type of the collection property. </summary>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with any Fetch call for this collection. 0 (default) returns all available items.</param>
        ''' <param name="sortClauses">The order by specifications for the sorting of the resultset when retrieved in this collection. Specify Nothing (default) for no sorting. Example: CustomerFields.CompanyName Desc twinned with PropertyFields.Name ASC will sort on CustomerCompanyName descending and on PropertyName ascending.</param>
        Public Overridable Sub SetCollectionParametersAlarma(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
            ' These settings only take effect at the next real fetch. This method neither clears
            ' the collection nor resets _alreadyFetchedAlarma, so an already loaded collection
            ' keeps its current rows until GetMultiAlarma is called with forceFetch True or
            ' _alwaysFetchAlarma is set.
            _alarma.SortClauses = sortClauses
            _alarma.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiApunte(ByVal forceFetch As Boolean) As ApunteCollection
            Return Me.GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ApunteCollection
            Return Me.GetMultiApunte(forceFetch, entityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="Filter">Extra filter to limit the subset further</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As ApunteCollection
            Return Me.GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Filter)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Overridable Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As ApunteCollection
            ' This follows the same rules as GetMultiAlarma: it skips the fetch while serializing,
            ' deserializing or in design mode, and otherwise fetches only when needed, forced or
            ' always-fetch is set.
            If (Not _alreadyFetchedApunte Or forceFetch Or _alwaysFetchApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
                If Me.ParticipatesInTransaction AndAlso Not _apunte.ParticipatesInTransaction Then
                    Me.Transaction.Add(_apunte)
                End If
                ' A forced fetch clears the collection first. Otherwise, unsaved in-memory entries
                ' stay and fetched rows are added to them.
                _apunte.SuppressClearInGetMulti = Not forceFetch
                If Not entityFactoryToUse Is Nothing Then
                    _apunte.EntityFactoryToUse = entityFactoryToUse
                End If
                ' This collection's GetMultiManyToOne takes nine relation arguments before the
                ' filter. Me sits in the fourth, which is the one for this company, and the
                ' Nothing arguments leave the other relations unfiltered.
                _apunte.GetMultiManyToOne(Nothing, Nothing, Nothing, Me, Nothing, Nothing, Nothing, Nothing, Nothing, Filter)
                _apunte.SuppressClearInGetMulti = False
                ' This is set only once the fetch has returned without an exception, so a failed
                ' fetch is retried on the next call.
                _alreadyFetchedApunte = True
            End If
            Return _apunte
        End Function

        ''' <summary>Sets collection parameters for the lazy loaded collection referenced by property Apunte. If it is already loaded, it will be discarded So the next call to the property Apunte or a call to GetMultiApunte() will (re)load the collection. Will throw an exception if the type of the collection specified doesn't equal the type of the collection property. </summary>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with any Fetch call for this collection. 0 (default) returns all available items.</param>
        ''' <param name="sortClauses">The order by specifications for the sorting of the resultset when retrieved in this collection. Specify Nothing (default) for no sorting. Example: CustomerFields.CompanyName Desc twinned with PropertyFields.Name ASC will sort on CustomerCompanyName descending and on PropertyName ascending.</param>
        Public Overridable Sub SetCollectionParametersApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
            ' The new sort and row limit apply only at the next actual fetch. An already loaded
            ' collection is neither cleared nor marked for reloading here.
            _apunte.SortClauses = sortClauses
            _apunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiChangeLog(ByVal forceFetch As Boolean) As ChangeLogCollection
            Return Me.GetMultiChangeLog(forceFetch, _changeLog.EntityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ChangeLogCollection
            Return Me.GetMultiChangeLog(forceFetch, entityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="Filter">Extra filter to limit the subset further</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiChangeLog(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As ChangeLogCollection
            Return Me.GetMultiChangeLog(forceFetch, _changeLog.EntityFactoryToUse, Filter)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Overridable Function GetMultiChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As ChangeLogCollection
            ' A fetch happens only if the collection is not loaded yet, forceFetch is True, or
            ' _alwaysFetchChangeLog is set, and never during serialization, deserialization or
            ' design mode.
            If (Not _alreadyFetchedChangeLog Or forceFetch Or _alwaysFetchChangeLog) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
                If Me.ParticipatesInTransaction AndAlso Not _changeLog.ParticipatesInTransaction Then
                    Me.Transaction.Add(_changeLog)
                End If
                ' A forced fetch clears the collection first. Otherwise, existing entries stay and
                ' fetched rows are added.
                _changeLog.SuppressClearInGetMulti = Not forceFetch
                If Not entityFactoryToUse Is Nothing Then
                    _changeLog.EntityFactoryToUse = entityFactoryToUse
                End If
                ' Me is in the third of four relation arguments, the one for this company. The
                ' rest stay Nothing so no other relation restricts the change log rows.
                _changeLog.GetMultiManyToOne(Nothing, Nothing, Me, Nothing, Filter)
                _changeLog.SuppressClearInGetMulti = False
                _alreadyFetchedChangeLog = True
            End If
            Return _changeLog
        End Function

        ''' <summary>Sets collection parameters for the lazy loaded collection referenced by property ChangeLog. If it is already loaded, it will be discarded So the next call to the property ChangeLog or a call to GetMultiChangeLog() will (re)load the collection. Will throw an exception if the type of the collection specified doesn't equal the type of the collection property. </summary>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with any Fetch call for this collection. 0 (default) returns all available items.</param>
        ''' <param name="sortClauses">The order by specifications for the sorting of the resultset when retrieved in this collection. Specify Nothing (default) for no sorting. Example: CustomerFields.CompanyName Desc twinned with PropertyFields.Name ASC will sort on CustomerCompanyName descending and on PropertyName ascending.</param>
        Public Overridable Sub SetCollectionParametersChangeLog(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
            ' This does not discard loaded rows or reset _alreadyFetchedChangeLog, so the settings
            ' apply at the next real fetch.
            _changeLog.SortClauses = sortClauses
            _changeLog.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiCliente(ByVal forceFetch As Boolean) As ClienteCollection
            Return Me.GetMultiCliente(forceFetch, _cliente.EntityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiCliente(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ClienteCollection
            Return Me.GetMultiCliente(forceFetch, entityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="Filter">Extra filter to limit the subset further</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiCliente(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As ClienteCollection
            Return Me.GetMultiCliente(forceFetch, _cliente.EntityFactoryToUse, Filter)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Overridable Function GetMultiCliente(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As ClienteCollection
            ' The fetch conditions are the same as for the other collections: not yet loaded,
            ' forced, or always-fetch, and never while serializing, deserializing or in design
            ' mode.
            If (Not _alreadyFetchedCliente Or forceFetch Or _alwaysFetchCliente) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
                If Me.ParticipatesInTransaction AndAlso Not _cliente.ParticipatesInTransaction Then
                    Me.Transaction.Add(_cliente)
                End If
                ' A forced fetch empties the collection first. Otherwise, unsaved entries stay and
                ' fetched rows are added.
                _cliente.SuppressClearInGetMulti = Not forceFetch
                If Not entityFactoryToUse Is Nothing Then
                    _cliente.EntityFactoryToUse = entityFactoryToUse
                End If
                ' Here this company is the first of two relation arguments, unlike Apunte and
                ' ChangeLog, so the position of Me differs from one collection to the next.
                _cliente.GetMultiManyToOne(Me, Nothing, Filter)
                _cliente.SuppressClearInGetMulti = False
                _alreadyFetchedCliente = True
            End If
            Return _cliente
        End Function

        ''' <summary>Sets collection parameters for the lazy loaded collection referenced by property Cliente. If it is already loaded, it will be discarded So the next call to the property Cliente or a call to GetMultiCliente() will (re)load the collection. Will throw an exception if the type of the collection specified doesn't equal the type of the collection property. </summary>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with any Fetch call for this collection. 0 (default) returns all available items.</param>
        ''' <param name="sortClauses">The order by specifications for the sorting of the resultset when retrieved in this collection. Specify Nothing (default) for no sorting. Example: CustomerFields.CompanyName Desc twinned with PropertyFields.Name ASC will sort on CustomerCompanyName descending and on PropertyName ascending.</param>
        Public Overridable Sub SetCollectionParametersCliente(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
            ' This takes effect at the next real fetch only. The current contents and the fetched
            ' flag are left as they are.
            _cliente.SortClauses = sortClauses
            _cliente.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiConceptoGrupo(ByVal forceFetch As Boolean) As ConceptoGrupoCollection
            Return Me.GetMultiConceptoGrupo(forceFetch, _conceptoGrupo.EntityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiConceptoGrupo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ConceptoGrupoCollection
            Return Me.GetMultiConceptoGrupo(forceFetch, entityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="Filter">Extra filter to limit the subset further</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiConceptoGrupo(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As ConceptoGrupoCollection
            Return Me.GetMultiConceptoGrupo(forceFetch, _conceptoGrupo.EntityFactoryToUse, Filter)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Overridable Function GetMultiConceptoGrupo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As ConceptoGrupoCollection
            ' The fetch conditions are the same as for the other collections: it is skipped while
            ' serializing, deserializing or in design mode.
            If (Not _alreadyFetchedConceptoGrupo Or forceFetch Or _alwaysFetchConceptoGrupo) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
                If Me.ParticipatesInTransaction AndAlso Not _conceptoGrupo.ParticipatesInTransaction Then
                    Me.Transaction.Add(_conceptoGrupo)
                End If
                ' A forced fetch clears the collection first. Otherwise, existing entries stay and
                ' fetched rows are added.
                _conceptoGrupo.SuppressClearInGetMulti = Not forceFetch
                If Not entityFactoryToUse Is Nothing Then
                    _conceptoGrupo.EntityFactoryToUse = entityFactoryToUse
                End If
                ' This collection has only this company as a relation argument, so Me is the sole
                ' filter besides Filter.
                _conceptoGrupo.GetMultiManyToOne(Me, Filter)
                _conceptoGrupo.SuppressClearInGetMulti = False
                _alreadyFetchedConceptoGrupo = True
            End If
            Return _conceptoGrupo
        End Function

        ''' <summary>Sets collection parameters for the lazy loaded collection referenced by property ConceptoGrupo. If it is already loaded, it will be discarded So the next call to the property ConceptoGrupo or a call to GetMultiConceptoGrupo() will (re)load the collection. Will throw an exception if the type of the collection specified doesn't equal the type of the collection property. </summary>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with any Fetch call for this collection. 0 (default) returns all available items.</param>
        ''' <param name="sortClauses">The order by specifications for the sorting of the resultset when retrieved in this collection. Specify Nothing (default) for no sorting. Example: CustomerFields.CompanyName Desc twinned with PropertyFields.Name ASC will sort on CustomerCompanyName descending and on PropertyName ascending.</param>
        Public Overridable Sub SetCollectionParametersConceptoGrupo(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
            ' This applies at the next real fetch. Loaded rows and _alreadyFetchedConceptoGrupo
            ' are left untouched.
            _conceptoGrupo.SortClauses = sortClauses
            _conceptoGrupo.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiDiaNoLaborableMaster(ByVal forceFetch As Boolean) As DiaNoLaborableMasterCollection
            Return Me.GetMultiDiaNoLaborableMaster(forceFetch, _diaNoLaborableMaster.EntityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiDiaNoLaborableMaster(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As DiaNoLaborableMasterCollection
            Return Me.GetMultiDiaNoLaborableMaster(forceFetch, entityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="Filter">Extra filter to limit the subset further</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiDiaNoLaborableMaster(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As DiaNoLaborableMasterCollection
            Return Me.GetMultiDiaNoLaborableMaster(forceFetch, _diaNoLaborableMaster.EntityFactoryToUse, Filter)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Overridable Function GetMultiDiaNoLaborableMaster(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As DiaNoLaborableMasterCollection
            ' The fetch conditions are the same as for the other collections: it is skipped while
            ' serializing, deserializing or in design mode.
            If (Not _alreadyFetchedDiaNoLaborableMaster Or forceFetch Or _alwaysFetchDiaNoLaborableMaster) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
                If Me.ParticipatesInTransaction AndAlso Not _diaNoLaborableMaster.ParticipatesInTransaction Then
                    Me.Transaction.Add(_diaNoLaborableMaster)
                End If
                ' A forced fetch clears the collection first. Otherwise, existing entries stay and
                ' fetched rows are added.
                _diaNoLaborableMaster.SuppressClearInGetMulti = Not forceFetch
                If Not entityFactoryToUse Is Nothing Then
                    _diaNoLaborableMaster.EntityFactoryToUse = entityFactoryToUse
                End If
                ' Me is the only relation argument for this collection, so non-working days are
                ' limited to this company plus any Filter given.
                _diaNoLaborableMaster.GetMultiManyToOne(Me, Filter)
                _diaNoLaborableMaster.SuppressClearInGetMulti = False
                _alreadyFetchedDiaNoLaborableMaster = True
            End If
            Return _diaNoLaborableMaster
        End Function

        ''' <summary>Sets collection parameters for the lazy loaded collection referenced by property DiaNoLaborableMaster. If it is already loaded, it will be discarded So the next call to the property DiaNoLaborableMaster or a call to GetMultiDiaNoLaborableMaster() will (re)load the collection. Will throw an exception if the type of the collection specified doesn't equal the type of the collection property. </summary>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with any Fetch call for this collection. 0 (default) returns all available items.</param>
        ''' <param name="sortClauses">The order by specifications for the sorting of the resultset when retrieved in this collection. Specify Nothing (default) for no sorting. Example: CustomerFields.CompanyName Desc twinned with PropertyFields.Name ASC will sort on CustomerCompanyName descending and on PropertyName ascending.</param>
        Public Overridable Sub SetCollectionParametersDiaNoLaborableMaster(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
            ' This applies at the next real fetch. Loaded rows and the fetched flag are left
            ' untouched.
            _diaNoLaborableMaster.SortClauses = sortClauses
            _diaNoLaborableMaster.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiEmpresaUsuario(ByVal forceFetch As Boolean) As EmpresaUsuarioCollection
            Return Me.GetMultiEmpresaUsuario(forceFetch, _empresaUsuario.EntityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiEmpresaUsuario(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EmpresaUsuarioCollection
            Return Me.GetMultiEmpresaUsuario(forceFetch, entityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="Filter">Extra filter to limit the subset further</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiEmpresaUsuario(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As EmpresaUsuarioCollection
            Return Me.GetMultiEmpresaUsuario(forceFetch, _empresaUsuario.EntityFactoryToUse, Filter)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Overridable Function GetMultiEmpresaUsuario(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As EmpresaUsuarioCollection
            ' The fetch conditions are the same as for the other collections: it is skipped while
            ' serializing, deserializing or in design mode.
            If (Not _alreadyFetchedEmpresaUsuario Or forceFetch Or _alwaysFetchEmpresaUsuario) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
                If Me.ParticipatesInTransaction AndAlso Not _empresaUsuario.ParticipatesInTransaction Then
                    Me.Transaction.Add(_empresaUsuario)
                End If
                ' A forced fetch clears the collection first. Otherwise, existing entries stay and
                ' fetched rows are added.
                _empresaUsuario.SuppressClearInGetMulti = Not forceFetch
                If Not entityFactoryToUse Is Nothing Then
                    _empresaUsuario.EntityFactoryToUse = entityFactoryToUse
                End If
                ' Me fills the first of two relation arguments, the one for this company. The
                ' second stays Nothing so it does not restrict the rows.
                _empresaUsuario.GetMultiManyToOne(Me, Nothing, Filter)
                _empresaUsuario.SuppressClearInGetMulti = False
                _alreadyFetchedEmpresaUsuario = True
            End If
            Return _empresaUsuario
        End Function

        ''' <summary>Sets collection parameters for the lazy loaded collection referenced by property EmpresaUsuario. If it is already loaded, it will be discarded So the next call to the property EmpresaUsuario or a call to GetMultiEmpresaUsuario() will (re)load the collection. Will throw an exception if the type of the collection specified doesn't equal the type of the collection property. </summary>
        ''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with any Fetch call for this collection. 0 (default) returns all available items.</param>
        ''' <param name="sortClauses">The order by specifications for the sorting of the resultset when retrieved in this collection. Specify Nothing (default) for no sorting. Example: CustomerFields.CompanyName Desc twinned with PropertyFields.Name ASC will sort on CustomerCompanyName descending and on PropertyName ascending.</param>
        Public Overridable Sub SetCollectionParametersEmpresaUsuario(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
            ' This applies at the next real fetch. Loaded rows and _alreadyFetchedEmpresaUsuario
            ' are left untouched.
            _empresaUsuario.SortClauses = sortClauses
            _empresaUsuario.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
        End Sub

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiEntidad(ByVal forceFetch As Boolean) As EntidadCollection
            ' This passes the collection's own factory and no filter, so all related rows are
            ' loaded with the factory already in use.
            Return Me.GetMultiEntidad(forceFetch, _entidad.EntityFactoryToUse, Nothing)
        End Function

        ''' <summary>Retrieves the entity collection at the other end of the 1:n relation, if it had to be fetched using one of the Multi fetch methods in the other direction. (direction n:1, e.g. Customer->Orders)</summary>
        ''' <param name="forceFetch">if true, it will discard any changes currently in the collection and refetch a new version from the database</param>
        ''' <param name="entityFactoryToUse">IEntityFactory instance to use for the collection of related entities</param>
        ''' <returns>Collection with related entities</returns>
        Public Function GetMultiEntidad(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EntidadCollection
            Return Me.GetMultiEntidad(forceFetch, entityFactoryToUse, Nothing)
        End Function

    End Class
End Namespace
