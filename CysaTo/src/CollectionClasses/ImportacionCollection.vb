Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses




Namespace CollectionClasses
	''' <summary>
	''' Serializable together with the protected constructor below, which rebuilds the collection
	''' when it is deserialized.
	''' </summary>
	<Serializable()> _
	Public Class ImportacionCollection 
		Inherits EntityCollectionBase(Of ImportacionEntity)
		'/// <summary> CTor</summary>
		Public Sub New()
			' Entities built during a fetch come from this factory unless the constructor taking a
			' factory is used instead.
			MyBase.New(New ImportacionEntityFactory())
		End Sub

		'/// <summary> CTor</summary>
		Public Sub New(ByVal initialContents As IList(Of CysaTo.EntityClasses.ImportacionEntity))
			' Chains to the default constructor first, so the factory is set before AddRange adds
			' the initial contents.
			Me.New()
			Me.AddRange(initialContents)
		End Sub

		'/// <summary> CTor</summary>
		Public Sub New(ByVal entityFactoryToUse As IEntityFactory)
			' Fetches in this class pass MyBase.EntityFactoryToUse to the DAO, so a factory given
			' here is what builds the fetched entities.
			MyBase.New(entityFactoryToUse)
		End Sub

		'/// <summary> Protected CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' Called when deserializing; the base restores the collection's state from info.
			MyBase.New(info, context)
		End Sub

		
		#Region "Class Property Declarations"
		#End Region

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using the relation specified with the parameter 'empresa', 'importacionAplicacion' and 'usuario' using the DFR it was declared in before it is fetched. If any of the passed in relations is null, that relation is used as unspecified. If all are null, a normal GetMulti action is performed.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionAplicacionInstance As IEntity, ByVal usuarioInstance As IEntity) As Boolean
			' Falls back to the collection's own limit and sort clauses, with no filter and 0 for
			' both page number and page size.
			Return GetMultiManyToOne(empresaInstance, importacionAplicacionInstance, usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Nothing, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using the relation specified with the parameter 'empresa', 'importacionAplicacion' and 'usuario' using the DFR it was declared in before it is fetched. If any of the passed in relations is null, that relation is used as unspecified. If all are null, a normal GetMulti action is performed.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionAplicacionInstance As IEntity, ByVal usuarioInstance As IEntity, ByVal Filter As IPredicateExpression) As Boolean
			' Same defaults as the overload above, but with the caller's filter.
			Return GetMultiManyToOne(empresaInstance, importacionAplicacionInstance, usuarioInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, Filter, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using the relation specified with the parameter 'empresa', 'importacionAplicacion' and 'usuario' using the DFR it was declared in before it is fetched. If any of the passed in relations is null, that relation is used as unspecified. If all are null, a normal GetMulti action is performed.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionAplicacionInstance As IEntity, ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression) As Boolean
			' Keeps the caller's limit, sort and filter; page number and page size are 0, the
			' values every overload without paging passes.
			Return GetMultiManyToOne(empresaInstance, importacionAplicacionInstance, usuarioInstance, maxNumberOfItemsToReturn, sortClauses, Filter, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using the relation specified with the parameter 'empresa', 'importacionAplicacion' and 'usuario' using the DFR it was declared in before it is fetched. If any of the passed in relations is null, that relation is used as unspecified. If all are null, a normal GetMulti action is performed.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Overridable Function GetMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionAplicacionInstance As IEntity, ByVal usuarioInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal Filter As IPredicateExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Every other GetMultiManyToOne overload forwards here, so overriding this one changes
			' the behaviour of all four.
			Dim dao As ImportacionDAO

			' 4.0 equality overrides aren't followed in massproducing code so we'll be more explicit:
			Dim hasRelations As Boolean = False
			' Any one non-null instance is enough to take the relation path; the other instances
			' stay unspecified and do not restrict the result.
			hasRelations = hasRelations Or (Not (empresaInstance Is Nothing))
			hasRelations = hasRelations Or (Not (importacionAplicacionInstance Is Nothing))
			hasRelations = hasRelations Or (Not (usuarioInstance Is Nothing))

			' With no related instance at all, the call becomes a plain filtered fetch without
			' relations. The Clear below is skipped on this path, so clearing is left to GetMulti.
			If Not hasRelations Then
				Return GetMulti(Filter, maxNumberOfItemsToReturn, sortClauses, Nothing, pageNumber, pageSize)
			End If

			' When SuppressClearInGetMulti is set, this method does not remove entities already in
			' the collection before filling it again.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If

			' A new DAO is created on every call; no DAO state is kept between calls.
			dao = DAOFactory.CreateImportacionDAO()
			' The fetch joins MyBase.Transaction and fills this collection itself, using the
			' collection's entity factory to build each entity.
			Return dao.GetMulti(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, Filter, empresaInstance, importacionAplicacionInstance, usuarioInstance, pageNumber, pageSize)
		End Function

		'/// <summary>Deletes entities from the persistent storage which are related to the parameters passed in using the DFR relation 'Importacion_X_Empresa', and returns the amount of rows affected. If any of the passed in instances is null, the relation to that instance is used as unspecified. If all 3 instances are null, all entities are deleted.</summary>
		'/// <returns>The amount of affected (deleted) rows</returns>
		Public Function DeleteMultiManyToOne(ByVal empresaInstance As IEntity, ByVal importacionAplicacionInstance As IEntity, ByVal usuarioInstance As IEntity) As Integer
			' Unlike the fetch, there is no check for all three instances being Nothing here; they
			' go to the DAO unchanged.
			Dim toReturn As Integer = 0
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()

			' Rows are removed in storage only; entities already loaded into this collection stay
			' in it and must be cleared or fetched again. The delete runs in the collection's
			' current transaction.
			toReturn = dao.DeleteMulti(MyBase.Transaction, empresaInstance, importacionAplicacionInstance, usuarioInstance)
			Return toReturn
		End Function

		'/// <summary>Updates entity field values for entities in the persistent storage, using the relation 'Importacion_X_Empresa'. Using this method you can update entities in the persistent storage without fetching these entities first. For every entity with a relation to the passed in parameter, the fields which have a value assigned in entityWithNewValues are updated with that value. If any of the passed in instances is null, the relation to that instance is used as unspecified. Fields which aren't assigned a value aren't updated. If all 3 instances are null, all entities are updated.</summary>
		'/// <returns>The number of rows affected (updated) with this call</returns>
		Public Function UpdateMultiManyToOne(ByVal entityWithNewValues As CysaTo.EntityClasses.ImportacionEntity, ByVal empresaInstance As IEntity, ByVal importacionAplicacionInstance As IEntity, ByVal usuarioInstance As IEntity) As Integer
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Only storage is updated; entities already in this collection keep their old field
			' values until fetched again. Note that this DAO call takes the new values before the
			' transaction, the reverse of the order DeleteMulti uses.
			Return dao.UpdateMulti(entityWithNewValues, MyBase.Transaction, empresaInstance, importacionAplicacionInstance, usuarioInstance)
		End Function


		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ApunteEstatusCollectionViaApunte' which is based on the relation(s) specified with the parameter 'apunteEstatus'. If the parameter 'apunteEstatus' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity) As Boolean
			' Collection defaults for limit and sort, page number and size 0. No overload of this
			' path takes both paging and a prefetch path.
			Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ApunteEstatusCollectionViaApunte' which is based on the relation(s) specified with the parameter 'apunteEstatus'. If the parameter 'apunteEstatus' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Keeps the caller's limit and sort but still passes 0 for page number and page size.
			Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ApunteEstatusCollectionViaApunte' which is based on the relation(s) specified with the parameter 'apunteEstatus'. If the parameter 'apunteEstatus' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Same clear rule as GetMultiManyToOne, but it always applies, since this path has no
			' fallback when the instance is Nothing.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Transaction here is the same property as MyBase.Transaction; the Nothing case of the
			' instance is passed through to the DAO.
			Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteEstatusInstance, pageNumber, pageSize)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ApunteEstatusCollectionViaApunte' which is based on the relation(s) specified with the parameter 'apunteEstatus'. If the parameter 'apunteEstatus' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Routes to the prefetch variant, which has no page number or page size parameters.
			Return GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(apunteEstatusInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ApunteEstatusCollectionViaApunte' which is based on the relation(s) specified with the parameter 'apunteEstatus'. If the parameter 'apunteEstatus' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Overridable Function GetMultiManyToManyUsingApunteEstatusCollectionViaApunte(ByVal apunteEstatusInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Prefetch variant: same clear rule, then the DAO overload that takes the prefetch
			' path in place of paging.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			Return dao.GetMultiUsingApunteEstatusCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteEstatusInstance, prefetchPathToUse)
		End Function


		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ApunteTipoCollectionViaApunte' which is based on the relation(s) specified with the parameter 'apunteTipo'. If the parameter 'apunteTipo' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity) As Boolean
			' Collection defaults for limit and sort, page number and size 0, as in the
			' ApunteEstatus path.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ApunteTipoCollectionViaApunte' which is based on the relation(s) specified with the parameter 'apunteTipo'. If the parameter 'apunteTipo' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Caller's limit and sort, no paging.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ApunteTipoCollectionViaApunte' which is based on the relation(s) specified with the parameter 'apunteTipo'. If the parameter 'apunteTipo' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Same clear rule as the other paths; entities already held are kept when
			' SuppressClearInGetMulti is set.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Calls the ApunteTipo method of the DAO; the instance is forwarded even when Nothing.
			Return dao.GetMultiUsingApunteTipoCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteTipoInstance, pageNumber, pageSize)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ApunteTipoCollectionViaApunte' which is based on the relation(s) specified with the parameter 'apunteTipo'. If the parameter 'apunteTipo' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Routes to the prefetch variant, which takes no paging.
			Return GetMultiManyToManyUsingApunteTipoCollectionViaApunte(apunteTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ApunteTipoCollectionViaApunte' which is based on the relation(s) specified with the parameter 'apunteTipo'. If the parameter 'apunteTipo' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Overridable Function GetMultiManyToManyUsingApunteTipoCollectionViaApunte(ByVal apunteTipoInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Prefetch variant of the ApunteTipo path; the prefetch path replaces page number and
			' size.
			Return dao.GetMultiUsingApunteTipoCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, apunteTipoInstance, prefetchPathToUse)
		End Function


		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ClienteCollectionViaApunte' which is based on the relation(s) specified with the parameter 'cliente'. If the parameter 'cliente' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity) As Boolean
			' Collection defaults for limit and sort, page number and size 0.
			Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ClienteCollectionViaApunte' which is based on the relation(s) specified with the parameter 'cliente'. If the parameter 'cliente' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Caller's limit and sort, no paging.
			Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ClienteCollectionViaApunte' which is based on the relation(s) specified with the parameter 'cliente'. If the parameter 'cliente' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Same clear rule as the other paths.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Calls the Cliente method of the DAO; the instance is forwarded even when Nothing.
			Return dao.GetMultiUsingClienteCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, clienteInstance, pageNumber, pageSize)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ClienteCollectionViaApunte' which is based on the relation(s) specified with the parameter 'cliente'. If the parameter 'cliente' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Routes to the prefetch variant, which takes no paging.
			Return GetMultiManyToManyUsingClienteCollectionViaApunte(clienteInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ClienteCollectionViaApunte' which is based on the relation(s) specified with the parameter 'cliente'. If the parameter 'cliente' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Overridable Function GetMultiManyToManyUsingClienteCollectionViaApunte(ByVal clienteInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Prefetch variant of the Cliente path.
			Return dao.GetMultiUsingClienteCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, clienteInstance, prefetchPathToUse)
		End Function


		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaCliente' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEmpresaCollectionViaCliente(ByVal empresaInstance As IEntity) As Boolean
			' One of three Empresa paths, through Cliente, Proveedor and Apunte; each calls its
			' own DAO method, so the same empresaInstance must be sent to the path that is meant.
			Return GetMultiManyToManyUsingEmpresaCollectionViaCliente(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaCliente' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEmpresaCollectionViaCliente(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Caller's limit and sort, no paging.
			Return GetMultiManyToManyUsingEmpresaCollectionViaCliente(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaCliente' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEmpresaCollectionViaCliente(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Same clear rule as the other paths.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Calls the Cliente-based Empresa method of the DAO.
			Return dao.GetMultiUsingEmpresaCollectionViaCliente(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaCliente' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEmpresaCollectionViaCliente(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Routes to the prefetch variant, which takes no paging.
			Return GetMultiManyToManyUsingEmpresaCollectionViaCliente(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaCliente' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaCliente(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Prefetch variant of the Cliente-based Empresa path.
			Return dao.GetMultiUsingEmpresaCollectionViaCliente(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
		End Function


		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaProveedor' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEmpresaCollectionViaProveedor(ByVal empresaInstance As IEntity) As Boolean
			' Empresa path through Proveedor; distinct from the Cliente and Apunte paths, which
			' use other DAO methods.
			Return GetMultiManyToManyUsingEmpresaCollectionViaProveedor(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaProveedor' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEmpresaCollectionViaProveedor(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Caller's limit and sort, no paging.
			Return GetMultiManyToManyUsingEmpresaCollectionViaProveedor(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaProveedor' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEmpresaCollectionViaProveedor(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Same clear rule as the other paths.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Calls the Proveedor-based Empresa method of the DAO.
			Return dao.GetMultiUsingEmpresaCollectionViaProveedor(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaProveedor' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEmpresaCollectionViaProveedor(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Routes to the prefetch variant, which takes no paging.
			Return GetMultiManyToManyUsingEmpresaCollectionViaProveedor(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaProveedor' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaProveedor(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Prefetch variant of the Proveedor-based Empresa path.
			Return dao.GetMultiUsingEmpresaCollectionViaProveedor(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
		End Function


		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaApunte' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity) As Boolean
			' Empresa path through Apunte; distinct from the Cliente and Proveedor paths.
			Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaApunte' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Caller's limit and sort, no paging.
			Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaApunte' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Same clear rule as the other paths.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Calls the Apunte-based Empresa method of the DAO.
			Return dao.GetMultiUsingEmpresaCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaApunte' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Routes to the prefetch variant, which takes no paging.
			Return GetMultiManyToManyUsingEmpresaCollectionViaApunte(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EmpresaCollectionViaApunte' which is based on the relation(s) specified with the parameter 'empresa'. If the parameter 'empresa' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaApunte(ByVal empresaInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Prefetch variant of the Apunte-based Empresa path.
			Return dao.GetMultiUsingEmpresaCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
		End Function


		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EntidadCollectionViaApunte_' which is based on the relation(s) specified with the parameter 'entidad'. If the parameter 'entidad' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity) As Boolean
			' This path, with the trailing underscore, calls
			' GetMultiUsingEntidadCollectionViaApunte_ on the DAO, a different method from the
			' path without it; the two must not be swapped.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EntidadCollectionViaApunte_' which is based on the relation(s) specified with the parameter 'entidad'. If the parameter 'entidad' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Caller's limit and sort, no paging.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EntidadCollectionViaApunte_' which is based on the relation(s) specified with the parameter 'entidad'. If the parameter 'entidad' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Same clear rule as the other paths.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Calls the underscore variant of the DAO method.
			Return dao.GetMultiUsingEntidadCollectionViaApunte_(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EntidadCollectionViaApunte_' which is based on the relation(s) specified with the parameter 'entidad'. If the parameter 'entidad' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Routes to the prefetch variant, which takes no paging.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte_(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EntidadCollectionViaApunte_' which is based on the relation(s) specified with the parameter 'entidad'. If the parameter 'entidad' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte_(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Prefetch variant of the underscore path, again calling the underscore DAO method.
			Return dao.GetMultiUsingEntidadCollectionViaApunte_(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
		End Function


		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EntidadCollectionViaApunte' which is based on the relation(s) specified with the parameter 'entidad'. If the parameter 'entidad' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity) As Boolean
			' Path without the trailing underscore; it calls a different DAO method from the one
			' above.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EntidadCollectionViaApunte' which is based on the relation(s) specified with the parameter 'entidad'. If the parameter 'entidad' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Caller's limit and sort, no paging.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EntidadCollectionViaApunte' which is based on the relation(s) specified with the parameter 'entidad'. If the parameter 'entidad' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Same clear rule as the other paths.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Calls the DAO method without the underscore.
			Return dao.GetMultiUsingEntidadCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, pageNumber, pageSize)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EntidadCollectionViaApunte' which is based on the relation(s) specified with the parameter 'entidad'. If the parameter 'entidad' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Routes to the prefetch variant, which takes no paging.
			Return GetMultiManyToManyUsingEntidadCollectionViaApunte(entidadInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'EntidadCollectionViaApunte' which is based on the relation(s) specified with the parameter 'entidad'. If the parameter 'entidad' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Overridable Function GetMultiManyToManyUsingEntidadCollectionViaApunte(ByVal entidadInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Prefetch variant of the path without the underscore.
			Return dao.GetMultiUsingEntidadCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, entidadInstance, prefetchPathToUse)
		End Function


		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'PlanCollectionViaApunte' which is based on the relation(s) specified with the parameter 'plan'. If the parameter 'plan' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity) As Boolean
			' Collection defaults for limit and sort, page number and size 0.
			Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'PlanCollectionViaApunte' which is based on the relation(s) specified with the parameter 'plan'. If the parameter 'plan' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Caller's limit and sort, no paging.
			Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'PlanCollectionViaApunte' which is based on the relation(s) specified with the parameter 'plan'. If the parameter 'plan' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Same clear rule as the other paths.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Calls the Plan method of the DAO; the instance is forwarded even when Nothing.
			Return dao.GetMultiUsingPlanCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, planInstance, pageNumber, pageSize)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'PlanCollectionViaApunte' which is based on the relation(s) specified with the parameter 'plan'. If the parameter 'plan' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Routes to the prefetch variant, which takes no paging.
			Return GetMultiManyToManyUsingPlanCollectionViaApunte(planInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'PlanCollectionViaApunte' which is based on the relation(s) specified with the parameter 'plan'. If the parameter 'plan' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Overridable Function GetMultiManyToManyUsingPlanCollectionViaApunte(ByVal planInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Prefetch variant of the Plan path.
			Return dao.GetMultiUsingPlanCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, planInstance, prefetchPathToUse)
		End Function


		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ProveedorCollectionViaApunte' which is based on the relation(s) specified with the parameter 'proveedor'. If the parameter 'proveedor' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity) As Boolean
			' Collection defaults for limit and sort, page number and size 0.
			Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ProveedorCollectionViaApunte' which is based on the relation(s) specified with the parameter 'proveedor'. If the parameter 'proveedor' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			' Caller's limit and sort, no paging.
			Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ProveedorCollectionViaApunte' which is based on the relation(s) specified with the parameter 'proveedor'. If the parameter 'proveedor' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' Same clear rule as the other paths.
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Calls the Proveedor method of the DAO; the instance is forwarded even when Nothing.
			Return dao.GetMultiUsingProveedorCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, proveedorInstance, pageNumber, pageSize)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ProveedorCollectionViaApunte' which is based on the relation(s) specified with the parameter 'proveedor'. If the parameter 'proveedor' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			' Routes to the prefetch variant, which takes no paging.
			Return GetMultiManyToManyUsingProveedorCollectionViaApunte(proveedorInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		'/// <summary>Uses the PredicateExpression to fetch a set of entities of type 'Importacion' from the persistent storage, using a refined path called 'ProveedorCollectionViaApunte' which is based on the relation(s) specified with the parameter 'proveedor'. If the parameter 'proveedor' is null, all entities are returned which are indirectly related to the passed in instances using the specified refined path.</summary>
		'/// <returns>true if succeeded, false otherwise</returns>
		Public Overloads Overridable Function GetMultiManyToManyUsingProveedorCollectionViaApunte(ByVal proveedorInstance As IEntity, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			If Not MyBase.SuppressClearInGetMulti Then
				Me.Clear()
			End If
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' Prefetch variant of the Proveedor path.
			Return dao.GetMultiUsingProveedorCollectionViaApunte(Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, proveedorInstance, prefetchPathToUse)
		End Function


		''' <summary> Retrieves in a DataTable the resultset of the given addresswhich satisfies the filter specified in selectFilter and the amount of items specified in maxNumberOfItems, sorted with the sort clauses specified in sortClauses. It will be a non-typed datatable.
		''' </summary>
		''' <param name="selectFilter">Predicate expression which should be used as the filter for the resultset.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort expression which should be used to specify the sort order of the resultset.</param>
		''' <returns>Datatable instance filled with the resultset.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As DataTable
			' Shared, so no collection instance and no collection transaction is involved; the
			' query runs on its own. Relations are Nothing and page number and size are 0.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function

		''' <summary> Retrieves in a DataTable the resultset of the given addresswhich satisfies the filter specified in selectFilter and the amount of items specified in maxNumberOfItems, sorted with the sort clauses specified in sortClauses. It will be a non-typed datatable.
		''' Any related entity data will be fetched along, using relations. To be able to use this method, you have to specify the relations to walk using the RelationCollection parameter. If you don't want to walk any relation, specify an empty RelationCollection object.
		''' </summary>
		''' <param name="selectFilter">Predicate expression which should be used as the filter for the resultset.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort expression which should be used to specify the sort order of the resultset.</param>
		''' <param name="relations">RelationCollection instance with the relations to walk in the query.</param>
		''' <returns>Datatable instance filled with the resultset.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection) As DataTable
			' Relations are forwarded as given; page number and size are 0.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function


		''' <summary> Retrieves in a DataTable the resultset of the given addresswhich satisfies the filter specified in selectFilter and the amount of items specified in maxNumberOfItems, sorted with the sort clauses specified in sortClauses. It will be a non-typed datatable.
		''' Any related entity data will be fetched along, using relations. To be able to use this method, you have to specify the relations to walk using the RelationCollection parameter. If you don't want to walk any relation, specify an empty RelationCollection object.
		''' </summary>
		''' <param name="selectFilter">Predicate expression which should be used as the filter for the resultset.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort expression which should be used to specify the sort order of the resultset.</param>
		''' <param name="relations">RelationCollection instance with the relations to walk in the query.</param>
		''' <param name="pageNumber">Page number of the data to retrieve.</param>
		''' <param name="pageSize">Page size of the data to retrieve.</param>
		''' <returns>Datatable instance filled with the resultset.</returns>
		Public Shared Function GetMultiAsDataTable(ByVal selectFilter As IPredicate, ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal relations As IRelationCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As DataTable
			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' The DAO takes the arguments in a different order from this method: limit and sort
			' come before the filter, so keep the order when changing either signature.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function
		
		#Region "Custom Methods"
		''' <summary>
		''' Retrieves a scalar value, calculated with the aggregate function of choice and using the filter specified, directly from the persistence
		''' </summary>
		Public Overloads Function GetScalar(ByVal fieldIndex As ImportacionFieldIndex, ByVal aggregateToApply As AggregateFunction) As Object
			' Neither an expression nor a filter is passed, so the field is aggregated as created,
			' over the whole table.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Retrieves a scalar value, calculated with the aggregate function of choice and using the filter specified, directly from the persistence
		''' </summary>
		Public Overloads Function GetScalar(ByVal fieldIndex As ImportacionFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction) As Object
			' No filter is passed, so the aggregate covers every Importacion row in storage.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>
		''' Retrieves a scalar value, calculated with the aggregate function of choice and using the filter specified, directly from the persistence
		''' </summary>
		Public Overloads Function GetScalar(ByVal fieldIndex As ImportacionFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate) As Object
			' The filter is passed without relations, so it can only refer to fields reachable
			' without a join.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>
		''' Retrieves a scalar value, calculated with the aggregate function of choice and using the filter specified, directly from the persistence
		''' </summary>
		Public Overloads Function GetScalar(ByVal fieldIndex As ImportacionFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal groupByClause As IGroupByCollection) As Object
			' This overload takes a group-by clause but no relations, so Nothing fills the
			' relations slot of the full overload. The return type stays a single Object even when
			' a group-by is given.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>
		''' Retrieves a scalar value, calculated with the aggregate function of choice and using the filter specified, directly from the persistence
		''' </summary>
		Public Overridable Overloads Function GetScalar(ByVal fieldIndex As ImportacionFieldIndex, ByVal expressionToExecute As IExpression, ByVal aggregateToApply As AggregateFunction, ByVal Filter As IPredicate, ByVal relations As IRelationCollection, ByVal groupByClause As IGroupByCollection) As Object
			' Exactly one field is selected, so the query has a single column and the DAO is asked
			' for one value, not a row set.
			Dim fields As EntityFields = New EntityFields(1)
			fields(0) = EntityFieldFactory.Create(fieldIndex)
			' The field's own expression survives only when the caller passes Nothing; any
			' non-null expression from the caller replaces it. When the field has no expression
			' and the caller passes Nothing, the assignment leaves it with none, so the plain
			' column value is aggregated.
			If fields(0).ExpressionToApply Is Nothing OrElse Not expressionToExecute Is Nothing Then
				fields(0).ExpressionToApply = expressionToExecute
			End If
			' The aggregate is replaced only when the field has none or the caller asks for one,
			' so passing AggregateFunction.None keeps whatever aggregate the created field already
			' carries. For example, a field created with Sum and a call with None still sums,
			' while the same field with a call asking for Count counts instead.
			If fields(0).AggregateFunctionToApply = AggregateFunction.None OrElse aggregateToApply <> AggregateFunction.None Then
				fields(0).AggregateFunctionToApply = aggregateToApply
			End If

			Dim dao As ImportacionDAO = DAOFactory.CreateImportacionDAO()
			' The scalar query runs in the collection's current transaction, so it sees changes
			' made earlier through that same transaction.
			Return dao.GetScalar(fields, MyBase.Transaction, Filter, relations, groupByClause)
		End Function

		#End Region	


		''' <summary>
		''' Returns the same DAO type that every method here creates directly.
		''' </summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateImportacionDAO()
		End Function

		''' <summary>
		''' Each call gives a new Transaction with the requested isolation level and name.
		''' </summary>
		Protected Overrides Function CreateTransaction( levelOfIsolation As System.Data.IsolationLevel, name As String ) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

	End Class 
End Namespace
