Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses


Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.EntityClasses


Namespace CollectionClasses

	''' <summary>EntityCollection for the 'UsuarioEntity' Entity. </summary>
	<Serializable()> _
	Public Class UsuarioCollection
		Inherits EntityCollectionBase(Of UsuarioEntity)

		#Region "Class Member Declarations"
		#End Region

		''' <summary>CTor</summary>
		Public Sub New()
			' Every fetch below hands EntityFactoryToUse to the DAO, so this factory is the one
			' that builds each fetched UsuarioEntity.
			MyBase.New(New UsuarioEntityFactory())
		End Sub
				
		''' <summary>CTor</summary>
		''' <param name="initialContents">The initial contents of this collection.</param>
		Public Sub New(initialContents As IList(Of UsuarioEntity))
			' The base constructor must run first so the factory is in place before any initial
			' items are added.
			MyBase.New(New UsuarioEntityFactory())
			' The given entities are added to the new collection; the list itself is not kept as
			' the collection's storage.
			MyBase.AddRange(initialContents)
		End Sub
				

		''' <summary>CTor </summary>
		''' <param name="entityFactoryToUse">The Factory to use inside this Collection to create the entities.</param>
		Public Sub New(entityFactoryToUse As IEntityFactory)
			' A caller-supplied factory replaces UsuarioEntityFactory for every fetch in this
			' class, because they all pass EntityFactoryToUse to the DAO.
			MyBase.New(entityFactoryToUse)
		End Sub


		#If Not CF Then
		''' <summary>Protected constructor for deserialization.</summary>
		Protected Sub New(info As SerializationInfo, context As StreamingContext)
			' This is the deserialization entry point. It is compiled only when the CF symbol is
			' undefined, so that build has no serialization constructor.
			MyBase.New(info, context)
		End Sub
		#End If


		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ChangeLogEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="changeLogAccionTipoInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance as IEntity) As Boolean

			' The short overloads take the collection's own MaxNumberOfItemsToReturn and
			' SortClauses. Changing those properties changes what this call returns. Page number
			' and page size are forwarded as 0.
			Return GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ChangeLogEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="changeLogAccionTipoInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance as IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean

			' This routes through the paged overload with page 0 and size 0, so it shares that
			' overload's clearing rule and DAO call.
			Return GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ChangeLogEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="changeLogAccionTipoInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <param name="pageNumber">The page to retrieve.</param>
		''' <param name="pageSize">The amount of rows per page to retrieve.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean

			' With SuppressClearInGetMulti set, entities already in the collection are kept and
			' the fetched ones are added to them. Otherwise the collection is emptied before the
			' DAO runs, so a fetch that fails or returns False still leaves it empty.
			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			' A new DAO is created on every call, so no DAO state carries over between fetches.
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			' Me is the collection the DAO fills. The collection's Transaction is passed, so the
			' fetch runs inside it when one is set. EntityFactoryToUse decides how each row
			' becomes an entity, and page number and size go through unchanged from the caller.
			Return dao.GetMultiUsingChangeLogAccionTipoCollectionViaChangeLog(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, changeLogAccionTipoInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ChangeLogEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="changeLogAccionTipoInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean

			' Prefetch overloads take a separate path with no page number or size at all. Limit
			' and sort again come from the collection's properties.
			Return GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ChangeLogEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="changeLogAccionTipoInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overridable Function GetMultiManyToManyUsingChangeLogAccionTipoCollectionViaChangeLog(changeLogAccionTipoInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, prefetchPathToUse as IPrefetchPath) As Boolean

			' This has the same clear-before-fetch rule as the paged path. Of the prefetch pair,
			' only this overload is Overridable, and the shorter one calls it, so one override
			' covers both. The paged overloads are not Overridable.
			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			' The prefetch path goes to the DAO untouched. Limit and sort are whatever the caller
			' or the shorter overload passed.
			Return dao.GetMultiUsingChangeLogAccionTipoCollectionViaChangeLog(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, changeLogAccionTipoInstance, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ChangeLogEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="changeLogAreaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance as IEntity) As Boolean

			' ChangeLogArea, like ChangeLogAccionTipo above, reaches users through ChangeLog. Only
			' the DAO method called differs between the two groups.
			Return GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ChangeLogEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="changeLogAreaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance as IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean

			' Page 0 and size 0 go to the paged overload, which does the clearing and the DAO
			' call.
			Return GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ChangeLogEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="changeLogAreaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <param name="pageNumber">The page to retrieve.</param>
		''' <param name="pageSize">The amount of rows per page to retrieve.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean

			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			' The collection's Transaction and factory are used exactly as in the other relation
			' fetches. The area instance is the filter value.
			Return dao.GetMultiUsingChangeLogAreaCollectionViaChangeLog(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, changeLogAreaInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ChangeLogEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="changeLogAreaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean

			' Limit and sort come from the collection's properties. Setting them before this call
			' is the only way to bound or order this prefetching fetch.
			Return GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ChangeLogEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="changeLogAreaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overridable Function GetMultiManyToManyUsingChangeLogAreaCollectionViaChangeLog(changeLogAreaInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, prefetchPathToUse as IPrefetchPath) As Boolean

			' Clearing happens before the DAO call, so with suppression off, earlier contents are
			' gone even if the fetch yields nothing.
			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			Return dao.GetMultiUsingChangeLogAreaCollectionViaChangeLog(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, changeLogAreaInstance, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaImportacion(empresaInstance as IEntity) As Boolean

			' Three method groups take an Empresa instance and differ only in the link the users
			' are reached through. This one goes via Importacion, so picking the wrong group
			' returns a different set of users.
			Return GetMultiManyToManyUsingEmpresaCollectionViaImportacion(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaImportacion(empresaInstance as IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean

			Return GetMultiManyToManyUsingEmpresaCollectionViaImportacion(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <param name="pageNumber">The page to retrieve.</param>
		''' <param name="pageSize">The amount of rows per page to retrieve.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaImportacion(empresaInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean

			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			' The DAO method here follows the Importacion link. The EmpresaUsuario and ChangeLog
			' variants below take the same instance but call other DAO methods.
			Return dao.GetMultiUsingEmpresaCollectionViaImportacion(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaImportacion(empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean

			Return GetMultiManyToManyUsingEmpresaCollectionViaImportacion(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaImportacion(empresaInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, prefetchPathToUse as IPrefetchPath) As Boolean

			' Same clearing rule as every GetMulti here. With SuppressClearInGetMulti on, results
			' from an earlier call on another relation stay alongside these.
			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			Return dao.GetMultiUsingEmpresaCollectionViaImportacion(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaEmpresaUsuario(empresaInstance as IEntity) As Boolean

			' This group reaches users through EmpresaUsuario rather than Importacion or
			' ChangeLog.
			Return GetMultiManyToManyUsingEmpresaCollectionViaEmpresaUsuario(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaEmpresaUsuario(empresaInstance as IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean

			Return GetMultiManyToManyUsingEmpresaCollectionViaEmpresaUsuario(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <param name="pageNumber">The page to retrieve.</param>
		''' <param name="pageSize">The amount of rows per page to retrieve.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaEmpresaUsuario(empresaInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean

			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			' Page number and size come from the caller unchanged. The two shorter overloads above
			' pass 0 for both.
			Return dao.GetMultiUsingEmpresaCollectionViaEmpresaUsuario(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaEmpresaUsuario(empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean

			Return GetMultiManyToManyUsingEmpresaCollectionViaEmpresaUsuario(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaEmpresaUsuario(empresaInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, prefetchPathToUse as IPrefetchPath) As Boolean

			' Overriding this changes the prefetch fetch for the shorter prefetch overload too,
			' since that one calls here.
			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			Return dao.GetMultiUsingEmpresaCollectionViaEmpresaUsuario(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance as IEntity) As Boolean

			' This group reaches users through ChangeLog, the same intermediate as the
			' ChangeLogAccionTipo and ChangeLogArea groups, but filters by an Empresa instance.
			Return GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance as IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean

			Return GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <param name="pageNumber">The page to retrieve.</param>
		''' <param name="pageSize">The amount of rows per page to retrieve.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean

			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			' Everything except the DAO method matches the other Empresa groups. The instance type
			' alone does not tell the three groups apart.
			Return dao.GetMultiUsingEmpresaCollectionViaChangeLog(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean

			Return GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a EmpresaEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="empresaInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overridable Function GetMultiManyToManyUsingEmpresaCollectionViaChangeLog(empresaInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, prefetchPathToUse as IPrefetchPath) As Boolean

			' The collection is cleared here, not in the shorter prefetch overload, so callers of
			' either overload get the same rule.
			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			Return dao.GetMultiUsingEmpresaCollectionViaChangeLog(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, empresaInstance, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ImportacionAplicacionEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="importacionAplicacionInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(importacionAplicacionInstance as IEntity) As Boolean

			' ImportacionAplicacion shares the Importacion link with the Empresa-via-Importacion
			' group but filters by a different related instance.
			Return GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(importacionAplicacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ImportacionAplicacionEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="importacionAplicacionInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(importacionAplicacionInstance as IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean

			Return GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(importacionAplicacionInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ImportacionAplicacionEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="importacionAplicacionInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <param name="pageNumber">The page to retrieve.</param>
		''' <param name="pageSize">The amount of rows per page to retrieve.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(importacionAplicacionInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean

			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			' The instance is the only filter the caller supplies. Limit, sort and page are
			' applied by the DAO on top of it.
			Return dao.GetMultiUsingImportacionAplicacionCollectionViaImportacion(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, importacionAplicacionInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ImportacionAplicacionEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="importacionAplicacionInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(importacionAplicacionInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean

			' No page number or size exists on this path. A prefetch fetch is bounded only by the
			' limit taken from the collection.
			Return GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(importacionAplicacionInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a ImportacionAplicacionEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="importacionAplicacionInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overridable Function GetMultiManyToManyUsingImportacionAplicacionCollectionViaImportacion(importacionAplicacionInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, prefetchPathToUse as IPrefetchPath) As Boolean

			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			' Me is filled in place, and the Boolean result is the DAO's own.
			Return dao.GetMultiUsingImportacionAplicacionCollectionViaImportacion(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, importacionAplicacionInstance, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a UsuarioGrupoEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="usuarioGrupoInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(usuarioGrupoInstance as IEntity) As Boolean

			' UsuarioGrupo reaches users through UsuarioUsuarioGrupo. This is the only group here
			' that does not go via ChangeLog or Importacion.
			Return GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(usuarioGrupoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a UsuarioGrupoEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="usuarioGrupoInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(usuarioGrupoInstance as IEntity, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean

			Return GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(usuarioGrupoInstance, maxNumberOfItemsToReturn, sortClauses, 0, 0)
		End Function
		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a UsuarioGrupoEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="usuarioGrupoInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <param name="pageNumber">The page to retrieve.</param>
		''' <param name="pageSize">The amount of rows per page to retrieve.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(usuarioGrupoInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, pageNumber As Integer, pageSize As Integer) As Boolean

			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			' The DAO receives the transaction first and the instance after the factory; keep this
			' order when editing.
			Return dao.GetMultiUsingUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, usuarioGrupoInstance, pageNumber, pageSize)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a UsuarioGrupoEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="usuarioGrupoInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Function GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(usuarioGrupoInstance As IEntity, prefetchPathToUse As IPrefetchPath) As Boolean

			' Defaults come from the collection's properties, as in every short overload.
			Return GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(usuarioGrupoInstance, MyBase.MaxNumberOfItemsToReturn, MyBase.SortClauses, prefetchPathToUse)
		End Function

		''' <summary>Retrieves in this UsuarioCollection all UsuarioEntity entities, based on a relation the UsuarioEntity has with a UsuarioGrupoEntity, using a relation of type 'm:n through an hvp relation'.</summary>
		''' <param name="prefetchPathToUse">The paths to prefetch relations for.</param>
		''' <param name="usuarioGrupoInstance">Instance of an 'Excluded' Entity, related to UsuarioEntity</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Public Overridable Function GetMultiManyToManyUsingUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(usuarioGrupoInstance as IEntity, maxNumberOfItemsToReturn as Long, sortClauses as ISortExpression, prefetchPathToUse as IPrefetchPath) As Boolean

			' Same clear-before-fetch rule, which is the only step before the DAO call.
			If Not MyBase.SuppressClearInGetMulti Then MyBase.Clear()
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			Return dao.GetMultiUsingUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(MyBase.Transaction, Me, maxNumberOfItemsToReturn, sortClauses, MyBase.EntityFactoryToUse, usuarioGrupoInstance, prefetchPathToUse)
		End Function


		''' <summary>Gets a datatable with the datasource of this typed collection. Can be used for databinding by e.g. Windows Forms</summary>
		''' <param name="selectFilter">The filter predicate.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <returns>Datatable</returns>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As DataTable
			
			' No relations, page 0 and size 0 are passed on, so the filter here is used without
			' joined relations.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, Nothing, 0, 0)
		End Function
		''' <summary>Gets a datatable with the datasource of this typed collection. Can be used for databinding by e.g. Windows Forms</summary>
		''' <param name="selectFilter">The filter predicate.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <param name="relations">Relations collection, if used in filter or prefetch path</param>
		''' <returns>Datatable</returns>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, relations As IRelationCollection) As DataTable
			
			' Page 0 and size 0 are passed; only the relations the caller supplies are used.
			Return GetMultiAsDataTable(selectFilter, maxNumberOfItemsToReturn, sortClauses, relations, 0, 0)
		End Function
		''' <summary>Gets a datatable with the datasource of this typed collection. Can be used for databinding by e.g. Windows Forms</summary>
		''' <param name="selectFilter">The filter predicate.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">Sort clauses</param>
		''' <param name="relations">Relations collection, if used in filter or prefetch path</param>
		''' <param name="pageNumber">The page to retrieve.</param>
		''' <param name="pageSize">The amount of rows per page to retrieve.</param>
		''' <returns>Datatable</returns>
		Public Shared Function GetMultiAsDataTable(selectFilter As IPredicate, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
			' Being Shared, this uses no collection instance and hands no Transaction to the DAO.
			' It therefore does not join a transaction a caller has open on some collection.
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			' The DAO expects limit, sort, filter, relations and then page, which is a different
			' order from this method's parameters. Keep the mapping matched when editing either
			' side.
			Return dao.GetMultiAsDataTable(maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, pageNumber, pageSize)
		End Function
	
		''' <summary>Retrieves a scalar value using the aggregate function specified, on the field specified. Aggregate function can also be Field.None which will simply retrieve values.</summary>
		''' <param name="aggregateToApply">The aggregate to apply to the field</param>
		''' <param name="fieldIndex">Field to apply aggregate to</param>
		''' <returns>value read from the persistent storage which was aggregated upon</returns>
		Public Function GetScalar(fieldIndex As UsuarioFieldIndex, aggregateToApply As AggregateFunction) As Object

			' Expression, filter, relations and group-by are all Nothing. The aggregate therefore
			' covers every user row, with no filter.
			Return GetScalar(fieldIndex, Nothing, aggregateToApply, Nothing, Nothing, Nothing)
		End Function


		''' <summary>Retrieves a scalar value using the aggregate function specified, on the field specified. Aggregate function can also be Field.None which will simply retrieve values.</summary>
		''' <param name="aggregateToApply">The aggregate to apply to the field</param>
		''' <param name="fieldIndex">Field to apply aggregate to</param>
		''' <param name="expressionToExecute">Expression to execute on the persistent storage.</param>
		''' <returns>value read from the persistent storage which was aggregated upon</returns>
		Public Function GetScalar(fieldIndex As UsuarioFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction) As Object

			' Filter, relations and group-by are Nothing, so the expression and aggregate cover
			' every user row.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value using the aggregate function specified, on the field specified. Aggregate function can also be Field.None which will simply retrieve values.</summary>
		''' <param name="aggregateToApply">The aggregate to apply to the field</param>
		''' <param name="fieldIndex">Field to apply aggregate to</param>
		''' <param name="expressionToExecute">Expression to execute on the persistent storage.</param>
		''' <param name="Filter">Filter to limit the resultset (Optional)</param>
		''' <returns>value read from the persistent storage which was aggregated upon</returns>
		Public Function GetScalar(fieldIndex As UsuarioFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate) As Object

			' Relations and group-by are Nothing, so the filter is applied without joined
			' relations and the result is one ungrouped value.
			Return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, Nothing)
		End Function

		''' <summary>Retrieves a scalar value using the aggregate function specified, on the field specified. Aggregate function can also be Field.None which will simply retrieve values.</summary>
		''' <param name="aggregateToApply">The aggregate to apply to the field</param>
		''' <param name="fieldIndex">Field to apply aggregate to</param>
		''' <param name="expressionToExecute">Expression to execute on the persistent storage.</param>
		''' <param name="Filter">The filter to limit the resultset.</param>
		''' <param name="groupByClause">The Group By clause to group columns together.</param>
		''' <returns>value read from the persistent storage which was aggregated upon</returns>
		Public Function GetScalar(fieldIndex As UsuarioFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, groupByClause As IGroupByCollection) As Object
			' Relations sit between filter and group-by in the full overload. The Nothing here
			' fills the relations slot, not group-by, so this filter is applied without any joined
			' relations.
			return GetScalar(fieldIndex, expressionToExecute, aggregateToApply, Filter, Nothing, groupByClause)
		End Function

		''' <summary>Retrieves a scalar value using the aggregate function specified, on the field specified. Aggregate function can also be Field.None which will simply retrieve values.</summary>
		''' <param name="aggregateToApply">The aggregate to apply to the field</param>
		''' <param name="fieldIndex">Field to apply aggregate to</param>
		''' <param name="expressionToExecute">Expression to execute on the persistent storage.</param>
		''' <param name="Filter">The filter to limit the resultset.</param>
		''' <param name="relations">The set of relations to walk to construct to total query.</param>
		''' <param name="groupByClause">The Group By clause to group columns together.</param>
		''' <returns>value read from the persistent storage which was aggregated upon</returns>
		Public Overridable Function GetScalar(fieldIndex As UsuarioFieldIndex, expressionToExecute As IExpression, aggregateToApply As AggregateFunction, Filter As IPredicate, relations As IRelationCollection, groupByClause As IGroupByCollection) As Object
			' Exactly one field is retrieved, so slot 0 is the only one. The expression and
			' aggregate set below apply to that single column, which is why the result is a single
			' object rather than a row.
			Dim fieldsToRetrieve As new EntityFields(1)
			fieldsToRetrieve(0) = EntityFieldFactory.Create(fieldIndex)
			' The caller's expression replaces the field's own only when the field has none or the
			' caller supplied one. Passing Nothing therefore keeps any expression already attached
			' to the created field instead of stripping it.
			if (fieldsToRetrieve(0).ExpressionToApply is nothing OrElse expressionToExecute isNot nothing) Then
				fieldsToRetrieve(0).ExpressionToApply = expressionToExecute
			End If
			' The aggregate follows the same rule. A caller value of AggregateFunction.None never
			' clears an aggregate already on the created field, and any other value overrides it.
			' For example, a field created with None and a caller asking for Max yields Max, while
			' a field created with Count and a caller passing None stays Count.
			If ((fieldsToRetrieve(0).AggregateFunctionToApply = AggregateFunction.None) OrElse (aggregateToApply <> AggregateFunction.None)) Then
				fieldsToRetrieve(0).AggregateFunctionToApply = aggregateToApply
			End If
			
			Dim dao As UsuarioDAO = DAOFactory.CreateUsuarioDAO()
			' The scalar query runs under this collection's Transaction when one is set, like the
			' fetch methods. Filter, relations and group-by go to the DAO in that order.
			return dao.GetScalar(fieldsToRetrieve, MyBase.Transaction, Filter, relations, groupByClause)
		End Function

		''' <summary>Creates the DAO instance specific for the Entity type used in this EntityCollection</summary>
		''' <returns>DAO instance for the Entity type used in this collection.</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			' The base class obtains its DAO through this override. It returns the same kind of
			' DAO the methods above create directly.
			Return DAOFactory.CreateUsuarioDAO()
		End Function

		''' <summary>Creates the Transaction instance specific for the Entity used in this EntityCollection</summary>
		''' <returns>A new Transaction instance.</returns>
		Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String ) As ITransaction
			' A new Transaction is built on each call with the given isolation level and name.
			' Nothing is stored on the collection here.
			Return New Transaction(levelOfIsolation, name)
		End Function
	End Class
End Namespace
