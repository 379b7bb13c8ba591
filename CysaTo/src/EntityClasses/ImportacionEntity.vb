Imports System.ComponentModel
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'Importacion'.
	''' </summary>
	<Serializable()> _
	Public Class ImportacionEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		''' <summary>
		''' Each relation keeps three pieces of state: the member itself, AlwaysFetch (query on
		''' every read) and AlreadyFetched (already loaded, skip the query).
		''' </summary>
		Private WithEvents _apunte As ApunteCollection
		Private _alwaysFetchApunte, _alreadyFetchedApunte As Boolean
		Private WithEvents _cliente As ClienteCollection
		Private _alwaysFetchCliente, _alreadyFetchedCliente As Boolean
		Private WithEvents _proveedor As ProveedorCollection
		Private _alwaysFetchProveedor, _alreadyFetchedProveedor As Boolean
		Private WithEvents _apunteEstatusCollectionViaApunte As ApunteEstatusCollection
		Private _alwaysFetchApunteEstatusCollectionViaApunte, _alreadyFetchedApunteEstatusCollectionViaApunte As Boolean
		Private WithEvents _apunteTipoCollectionViaApunte As ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaApunte, _alreadyFetchedApunteTipoCollectionViaApunte As Boolean
		Private WithEvents _clienteCollectionViaApunte As ClienteCollection
		Private _alwaysFetchClienteCollectionViaApunte, _alreadyFetchedClienteCollectionViaApunte As Boolean
		Private WithEvents _empresaCollectionViaCliente As EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaCliente, _alreadyFetchedEmpresaCollectionViaCliente As Boolean
		Private WithEvents _empresaCollectionViaProveedor As EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaProveedor, _alreadyFetchedEmpresaCollectionViaProveedor As Boolean
		Private WithEvents _empresaCollectionViaApunte As EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaApunte, _alreadyFetchedEmpresaCollectionViaApunte As Boolean
		Private WithEvents _entidadCollectionViaApunte_ As EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte_, _alreadyFetchedEntidadCollectionViaApunte_ As Boolean
		Private WithEvents _entidadCollectionViaApunte As EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte, _alreadyFetchedEntidadCollectionViaApunte As Boolean
		Private WithEvents _planCollectionViaApunte As PlanCollection
		Private _alwaysFetchPlanCollectionViaApunte, _alreadyFetchedPlanCollectionViaApunte As Boolean
		Private WithEvents _proveedorCollectionViaApunte As ProveedorCollection
		Private _alwaysFetchProveedorCollectionViaApunte, _alreadyFetchedProveedorCollectionViaApunte As Boolean
		Private WithEvents _empresa As EmpresaEntity
		''' <summary>
		''' The n:1 members add ReturnsNewIfNotFound, which decides between a new empty entity and
		''' Nothing when the related row is missing.
		''' </summary>
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		Private WithEvents _importacionAplicacion As ImportacionAplicacionEntity
		Private _alwaysFetchImportacionAplicacion, _alreadyFetchedImportacionAplicacion, _importacionAplicacionReturnsNewIfNotFound As Boolean
		Private WithEvents _usuario As UsuarioEntity
		Private _alwaysFetchUsuario, _alreadyFetchedUsuario, _usuarioReturnsNewIfNotFound As Boolean
		''' <summary>
		''' Shared: one set of custom properties serves every instance.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary> Static CTor for setting up custom property hashtables. </summary>
		Shared Sub New()
			' Runs once per type, before any instance or shared member uses the dictionaries.
			SetupCustomPropertyHashtables()
		End Sub 

		''' <summary> CTor</summary>
		Public Sub New()
			' Builds an empty new record without touching the database.
			InitClassEmpty(Nothing)
		End Sub 

		''' <summary> CTor</summary>
		''' <param name="idImportacion">PK value for Importacion which data should be fetched into this Importacion object</param>
		Public Sub New(ByVal idImportacion As Integer)
			' Fetches at construction. A PK with no row still yields an object, left marked new.
			InitClassFetch(idImportacion, Nothing, Nothing)
		End Sub 

		''' <summary> CTor</summary>
		''' <param name="idImportacion">PK value for Importacion which data should be fetched into this Importacion object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Public Sub New(ByVal idImportacion As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			InitClassFetch(idImportacion, Nothing, prefetchPathToUse)
		End Sub 

		''' <summary> CTor</summary>
		''' <param name="idImportacion">PK value for Importacion which data should be fetched into this Importacion object</param>
		''' <param name="validator">The custom validator object for this ImportacionEntity</param>
		Public Sub New(ByVal idImportacion As Integer, ByVal validator As IValidator)
			InitClassFetch(idImportacion, validator, Nothing)
		End Sub 

		''' <summary> Protected CTor for deserialization</summary>
		''' <param name="info">The info object to deserialize from.</param>
		''' <param name="context">The context for the serialization action.</param>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			' The base state is restored first. The members below only hold references and flags
			' that the base knows nothing about.
			MyBase.New(info, context)

			' Every key read here is written under the same name by GetObjectData. Renaming a key
			' on one side only makes GetValue or GetBoolean throw a SerializationException when
			' deserializing.
			_apunte = CType(info.GetValue("_apunte", GetType(ApunteCollection)), ApunteCollection)
			_alwaysFetchApunte = info.GetBoolean("_alwaysFetchApunte")
			_alreadyFetchedApunte = info.GetBoolean("_alreadyFetchedApunte")

			_cliente = CType(info.GetValue("_cliente", GetType(ClienteCollection)), ClienteCollection)
			_alwaysFetchCliente = info.GetBoolean("_alwaysFetchCliente")
			_alreadyFetchedCliente = info.GetBoolean("_alreadyFetchedCliente")

			_proveedor = CType(info.GetValue("_proveedor", GetType(ProveedorCollection)), ProveedorCollection)
			_alwaysFetchProveedor = info.GetBoolean("_alwaysFetchProveedor")
			_alreadyFetchedProveedor = info.GetBoolean("_alreadyFetchedProveedor")

			_apunteEstatusCollectionViaApunte = CType(info.GetValue("_apunteEstatusCollectionViaApunte", GetType(ApunteEstatusCollection)), ApunteEstatusCollection)
			_alwaysFetchApunteEstatusCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteEstatusCollectionViaApunte")
			_alreadyFetchedApunteEstatusCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteEstatusCollectionViaApunte")

			_apunteTipoCollectionViaApunte = CType(info.GetValue("_apunteTipoCollectionViaApunte", GetType(ApunteTipoCollection)), ApunteTipoCollection)
			_alwaysFetchApunteTipoCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaApunte")
			_alreadyFetchedApunteTipoCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaApunte")

			_clienteCollectionViaApunte = CType(info.GetValue("_clienteCollectionViaApunte", GetType(ClienteCollection)), ClienteCollection)
			_alwaysFetchClienteCollectionViaApunte = info.GetBoolean("_alwaysFetchClienteCollectionViaApunte")
			_alreadyFetchedClienteCollectionViaApunte = info.GetBoolean("_alreadyFetchedClienteCollectionViaApunte")

			_empresaCollectionViaCliente = CType(info.GetValue("_empresaCollectionViaCliente", GetType(EmpresaCollection)), EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaCliente = info.GetBoolean("_alwaysFetchEmpresaCollectionViaCliente")
			_alreadyFetchedEmpresaCollectionViaCliente = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaCliente")

			_empresaCollectionViaProveedor = CType(info.GetValue("_empresaCollectionViaProveedor", GetType(EmpresaCollection)), EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaProveedor = info.GetBoolean("_alwaysFetchEmpresaCollectionViaProveedor")
			_alreadyFetchedEmpresaCollectionViaProveedor = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaProveedor")

			_empresaCollectionViaApunte = CType(info.GetValue("_empresaCollectionViaApunte", GetType(EmpresaCollection)), EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaApunte = info.GetBoolean("_alwaysFetchEmpresaCollectionViaApunte")
			_alreadyFetchedEmpresaCollectionViaApunte = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaApunte")

			_entidadCollectionViaApunte_ = CType(info.GetValue("_entidadCollectionViaApunte_", GetType(EntidadCollection)), EntidadCollection)
			_alwaysFetchEntidadCollectionViaApunte_ = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte_")
			_alreadyFetchedEntidadCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte_")

			_entidadCollectionViaApunte = CType(info.GetValue("_entidadCollectionViaApunte", GetType(EntidadCollection)), EntidadCollection)
			_alwaysFetchEntidadCollectionViaApunte = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte")
			_alreadyFetchedEntidadCollectionViaApunte = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte")

			_planCollectionViaApunte = CType(info.GetValue("_planCollectionViaApunte", GetType(PlanCollection)), PlanCollection)
			_alwaysFetchPlanCollectionViaApunte = info.GetBoolean("_alwaysFetchPlanCollectionViaApunte")
			_alreadyFetchedPlanCollectionViaApunte = info.GetBoolean("_alreadyFetchedPlanCollectionViaApunte")

			_proveedorCollectionViaApunte = CType(info.GetValue("_proveedorCollectionViaApunte", GetType(ProveedorCollection)), ProveedorCollection)
			_alwaysFetchProveedorCollectionViaApunte = info.GetBoolean("_alwaysFetchProveedorCollectionViaApunte")
			_alreadyFetchedProveedorCollectionViaApunte = info.GetBoolean("_alreadyFetchedProveedorCollectionViaApunte")
			' A record that was marked for deletion when serialized arrives with Nothing in each
			' related member.
			_empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			If Not _empresa Is Nothing Then
				' The AfterSave handler is attached again to each restored related entity. A
				' member restored as Nothing stays without a handler.
				AddHandler _empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			' The three flags of each n:1 relation are read back in the same meaning they were
			' written.
			_empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			_alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			_alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")

			_importacionAplicacion = CType(info.GetValue("_importacionAplicacion", GetType(ImportacionAplicacionEntity)), ImportacionAplicacionEntity)
			If Not _importacionAplicacion Is Nothing Then
				AddHandler _importacionAplicacion.AfterSave, AddressOf OnEntityAfterSave
			End If
			_importacionAplicacionReturnsNewIfNotFound = info.GetBoolean("_importacionAplicacionReturnsNewIfNotFound")
			_alwaysFetchImportacionAplicacion = info.GetBoolean("_alwaysFetchImportacionAplicacion")
			_alreadyFetchedImportacionAplicacion = info.GetBoolean("_alreadyFetchedImportacionAplicacion")

			_usuario = CType(info.GetValue("_usuario", GetType(UsuarioEntity)), UsuarioEntity)
			If Not _usuario Is Nothing Then
				AddHandler _usuario.AfterSave, AddressOf OnEntityAfterSave
			End If
			_usuarioReturnsNewIfNotFound = info.GetBoolean("_usuarioReturnsNewIfNotFound")
			_alwaysFetchUsuario = info.GetBoolean("_alwaysFetchUsuario")
			_alreadyFetchedUsuario = info.GetBoolean("_alreadyFetchedUsuario")

			' Runs last, after every member is assigned, so the fixup sees the restored
			' collections and related entities.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub 

		''' <summary>Performs the desync setup required for the fields representing foreign keys. This method is called for every field representing an FK in the entity and should perform
		'''  setting op the desync info of that related entity, so that in time the entity can be desynced from the related entity. </summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' Called when an FK field changes value. Each case must equal the
			' ImportacionFieldIndex position of the FK that the matching DesetupSync method
			' resets: Idempresa, IdimportacionAplicacion or Idusuario. Any other index goes to the
			' base class.
			Select Case fieldIndex
				Case  1
					' Detaches the loaded company and signals it, but passes resetFKFields False.
					' The FK field has just received its new value and must keep it.
					Me.DesetupSyncEmpresa(True, False)
					' Cleared so the next Empresa read loads the company that matches the new FK
					' value, instead of returning the old one.
					_alreadyFetchedEmpresa = False
				Case  2
					' As for Empresa: the new IdimportacionAplicacion value is kept, and the held
					' application is dropped and reloaded on next read.
					Me.DesetupSyncImportacionAplicacion(True, False)
					_alreadyFetchedImportacionAplicacion = False
				Case  3
					' As for Empresa: the new Idusuario value is kept, and the held user is
					' dropped and reloaded on next read.
					Me.DesetupSyncUsuario(True, False)
					_alreadyFetchedUsuario = False
				Case Else
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub

		''' <summary>
		''' Returns inheritance information of the current entity in the inheritance hierarchy, if any. 
		''' </summary>
		''' <returns>null or an IInheritanceInfoProvider implementation</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>
		''' Since xml/report based deserialization can't know which entities where prefetched, this fixup PostXmlReadFixups() routine will detect
		''' these and set the flags into correct state 
		''' </summary>
		Protected Overrides Sub PostReadXmlFixups()
			' XML holds no fetched flags, so the contents stand in for them. A collection that
			' arrived empty counts as not fetched and is queried again on first access, even if
			' the relation really has no rows.
			_alreadyFetchedApunte = (_apunte.Count > 0)
			_alreadyFetchedCliente = (_cliente.Count > 0)
			_alreadyFetchedProveedor = (_proveedor.Count > 0)
			_alreadyFetchedApunteEstatusCollectionViaApunte = (_apunteEstatusCollectionViaApunte.Count > 0)
			_alreadyFetchedApunteTipoCollectionViaApunte = (_apunteTipoCollectionViaApunte.Count > 0)
			_alreadyFetchedClienteCollectionViaApunte = (_clienteCollectionViaApunte.Count > 0)
			_alreadyFetchedEmpresaCollectionViaCliente = (_empresaCollectionViaCliente.Count > 0)
			_alreadyFetchedEmpresaCollectionViaProveedor = (_empresaCollectionViaProveedor.Count > 0)
			_alreadyFetchedEmpresaCollectionViaApunte = (_empresaCollectionViaApunte.Count > 0)
			_alreadyFetchedEntidadCollectionViaApunte_ = (_entidadCollectionViaApunte_.Count > 0)
			_alreadyFetchedEntidadCollectionViaApunte = (_entidadCollectionViaApunte.Count > 0)
			_alreadyFetchedPlanCollectionViaApunte = (_planCollectionViaApunte.Count > 0)
			_alreadyFetchedProveedorCollectionViaApunte = (_proveedorCollectionViaApunte.Count > 0)
			' A related entity present in the XML counts as fetched; one absent from it is loaded
			' lazily on first read.
			_alreadyFetchedEmpresa = (_empresa IsNot Nothing)
			_alreadyFetchedImportacionAplicacion = (_importacionAplicacion IsNot Nothing)
			_alreadyFetchedUsuario = (_usuario IsNot Nothing)
		End Sub

		''' <summary>
		''' Gets all relations of the ImportacionEntity as a list of IEntityRelation objects.
		''' </summary>
		''' <returns>a list of IEntityRelation objects</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
			Return ImportacionEntity.GetRelationsForField(fieldName)
		End Function


		''' <summary>
		''' Gets all relations of the ImportacionEntity as a list of IEntityRelation objects. This method is used by the DaoBase derived classes. 
		''' </summary>
		''' <returns>a list of IEntityRelation objects</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' An unknown field name returns an empty collection rather than an error.
			Dim toReturn As RelationCollection = new RelationCollection()
			Select Case fieldName
			Case "Empresa"
				toReturn.Add(ImportacionEntity.Relations.EmpresaEntityUsingIdempresa)
			Case "ImportacionAplicacion"
				toReturn.Add(ImportacionEntity.Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion)
			Case "Usuario"
				toReturn.Add(ImportacionEntity.Relations.UsuarioEntityUsingIdusuario)
			Case "Apunte"
				toReturn.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt)
			Case "Cliente"
				toReturn.Add(ImportacionEntity.Relations.ClienteEntityUsingIdImpExt)
			Case "Proveedor"
				toReturn.Add(ImportacionEntity.Relations.ProveedorEntityUsingIdImpExt)
			Case "ApunteEstatusCollectionViaApunte"
				' The start entity carries the alias "ImportacionEntity__". The filters built in
				' the GetMulti...ViaApunte methods use that same alias, and both must stay equal,
				' otherwise the filter names an alias that the join lacks.
				toReturn.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "ImportacionEntity__", "Apunte_", JoinHint.None)
				' "Apunte_" links the two hops. The target entity gets String.Empty, so the
				' fetched collection's own fields stay unaliased.
				toReturn.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)
			Case "ApunteTipoCollectionViaApunte"
				toReturn.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "ImportacionEntity__", "Apunte_", JoinHint.None)
				toReturn.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)
			Case "ClienteCollectionViaApunte"
				toReturn.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "ImportacionEntity__", "Apunte_", JoinHint.None)
				toReturn.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)
			Case "EmpresaCollectionViaCliente"
				' This path goes through Cliente rather than Apunte, so the linking alias here is
				' "Cliente_".
				toReturn.Add(ImportacionEntity.Relations.ClienteEntityUsingIdImpExt, "ImportacionEntity__", "Cliente_", JoinHint.None)
				toReturn.Add(ClienteEntity.Relations.EmpresaEntityUsingIdempresa, "Cliente_", String.Empty, JoinHint.None)
			Case "EmpresaCollectionViaProveedor"
				' This path goes through Proveedor, linked by the alias "Proveedor_".
				toReturn.Add(ImportacionEntity.Relations.ProveedorEntityUsingIdImpExt, "ImportacionEntity__", "Proveedor_", JoinHint.None)
				toReturn.Add(ProveedorEntity.Relations.EmpresaEntityUsingIdempresa, "Proveedor_", String.Empty, JoinHint.None)
			Case "EmpresaCollectionViaApunte"
				toReturn.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "ImportacionEntity__", "Apunte_", JoinHint.None)
				toReturn.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)
			Case "EntidadCollectionViaApunte_"
				toReturn.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "ImportacionEntity__", "Apunte_", JoinHint.None)
				' Both Entidad paths go through Apunte. This one follows IdentidadOrigen, while
				' EntidadCollectionViaApunte below follows IdentidadDestino. The trailing
				' underscore is the only thing telling the two apart.
				toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)
			Case "EntidadCollectionViaApunte"
				toReturn.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "ImportacionEntity__", "Apunte_", JoinHint.None)
				' The destination side of Apunte's two Entidad links.
				toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)
			Case "PlanCollectionViaApunte"
				toReturn.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "ImportacionEntity__", "Apunte_", JoinHint.None)
				toReturn.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)
			Case "ProveedorCollectionViaApunte"
				toReturn.Add(ImportacionEntity.Relations.ApunteEntityUsingIdImpExt, "ImportacionEntity__", "Apunte_", JoinHint.None)
				toReturn.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)
			End Select
			Return toReturn
		End Function

		''' <summary>
		''' Implementation of the GetObjectData function which is called by the .NET framework during serializing of this object. Used for custom serialization
		''' of objects. We override this method, which is called by the Framework when serializing, because during deserialization we would otherwise initialize all
		''' members which isn't necessary and can be very costly.
		''' </summary>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			Dim singleEntitiesToSerialize As IEntity
			Dim collectionsToSerialize As IEntityCollection = Nothing
			singleEntitiesToSerialize = Nothing
			collectionsToSerialize = Nothing
			' A record marked for deletion is written without its related collections and
			' entities. Each key is still added, holding Nothing, so the deserializing constructor
			' finds every name it reads.
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _apunte
			End If
			info.AddValue("_apunte", collectionsToSerialize)
			' The flags are written even when the collection itself is withheld.
			info.AddValue("_alwaysFetchApunte", _alwaysFetchApunte)
			info.AddValue("_alreadyFetchedApunte", _alreadyFetchedApunte)
			collectionsToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _cliente
			End If
			info.AddValue("_cliente", collectionsToSerialize)
			info.AddValue("_alwaysFetchCliente", _alwaysFetchCliente)
			info.AddValue("_alreadyFetchedCliente", _alreadyFetchedCliente)
			collectionsToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _proveedor
			End If
			info.AddValue("_proveedor", collectionsToSerialize)
			info.AddValue("_alwaysFetchProveedor", _alwaysFetchProveedor)
			info.AddValue("_alreadyFetchedProveedor", _alreadyFetchedProveedor)
			collectionsToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _apunteEstatusCollectionViaApunte
			End If
			info.AddValue("_apunteEstatusCollectionViaApunte", collectionsToSerialize)
			info.AddValue("_alwaysFetchApunteEstatusCollectionViaApunte", _alwaysFetchApunteEstatusCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteEstatusCollectionViaApunte", _alreadyFetchedApunteEstatusCollectionViaApunte)
			collectionsToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _apunteTipoCollectionViaApunte
			End If
			info.AddValue("_apunteTipoCollectionViaApunte", collectionsToSerialize)
			info.AddValue("_alwaysFetchApunteTipoCollectionViaApunte", _alwaysFetchApunteTipoCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaApunte", _alreadyFetchedApunteTipoCollectionViaApunte)
			collectionsToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _clienteCollectionViaApunte
			End If
			info.AddValue("_clienteCollectionViaApunte", collectionsToSerialize)
			info.AddValue("_alwaysFetchClienteCollectionViaApunte", _alwaysFetchClienteCollectionViaApunte)
			info.AddValue("_alreadyFetchedClienteCollectionViaApunte", _alreadyFetchedClienteCollectionViaApunte)
			collectionsToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _empresaCollectionViaCliente
			End If
			info.AddValue("_empresaCollectionViaCliente", collectionsToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaCliente", _alwaysFetchEmpresaCollectionViaCliente)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaCliente", _alreadyFetchedEmpresaCollectionViaCliente)
			collectionsToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _empresaCollectionViaProveedor
			End If
			info.AddValue("_empresaCollectionViaProveedor", collectionsToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaProveedor", _alwaysFetchEmpresaCollectionViaProveedor)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaProveedor", _alreadyFetchedEmpresaCollectionViaProveedor)
			collectionsToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _empresaCollectionViaApunte
			End If
			info.AddValue("_empresaCollectionViaApunte", collectionsToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaApunte", _alwaysFetchEmpresaCollectionViaApunte)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaApunte", _alreadyFetchedEmpresaCollectionViaApunte)
			collectionsToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _entidadCollectionViaApunte_
			End If
			info.AddValue("_entidadCollectionViaApunte_", collectionsToSerialize)
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte_", _alwaysFetchEntidadCollectionViaApunte_)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte_", _alreadyFetchedEntidadCollectionViaApunte_)
			collectionsToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _entidadCollectionViaApunte
			End If
			info.AddValue("_entidadCollectionViaApunte", collectionsToSerialize)
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte", _alwaysFetchEntidadCollectionViaApunte)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte", _alreadyFetchedEntidadCollectionViaApunte)
			collectionsToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _planCollectionViaApunte
			End If
			info.AddValue("_planCollectionViaApunte", collectionsToSerialize)
			info.AddValue("_alwaysFetchPlanCollectionViaApunte", _alwaysFetchPlanCollectionViaApunte)
			info.AddValue("_alreadyFetchedPlanCollectionViaApunte", _alreadyFetchedPlanCollectionViaApunte)
			collectionsToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionsToSerialize = _proveedorCollectionViaApunte
			End If
			info.AddValue("_proveedorCollectionViaApunte", collectionsToSerialize)
			info.AddValue("_alwaysFetchProveedorCollectionViaApunte", _alwaysFetchProveedorCollectionViaApunte)
			info.AddValue("_alreadyFetchedProveedorCollectionViaApunte", _alreadyFetchedProveedorCollectionViaApunte)
			singleEntitiesToSerialize = Nothing
			' The n:1 members follow the same rule: a record marked for deletion writes Nothing.
			If Not Me.MarkedForDeletion Then
				singleEntitiesToSerialize = _empresa
			End If
			info.AddValue("_empresa", singleEntitiesToSerialize)
			' ReturnsNewIfNotFound is carried across so the not-found behaviour survives a round
			' trip.
			info.AddValue("_empresaReturnsNewIfNotFound", _empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", _alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", _alreadyFetchedEmpresa)
			singleEntitiesToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				singleEntitiesToSerialize = _importacionAplicacion
			End If
			info.AddValue("_importacionAplicacion", singleEntitiesToSerialize)
			info.AddValue("_importacionAplicacionReturnsNewIfNotFound", _importacionAplicacionReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchImportacionAplicacion", _alwaysFetchImportacionAplicacion)
			info.AddValue("_alreadyFetchedImportacionAplicacion", _alreadyFetchedImportacionAplicacion)
			singleEntitiesToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				singleEntitiesToSerialize = _usuario
			End If
			info.AddValue("_usuario", singleEntitiesToSerialize)
			info.AddValue("_usuarioReturnsNewIfNotFound", _usuarioReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchUsuario", _alwaysFetchUsuario)
			info.AddValue("_alreadyFetchedUsuario", _alreadyFetchedUsuario)

			' The base data is added after this class's keys; the deserializing constructor reads
			' the base part first.
			MyBase.GetObjectData(info, context)
		End Sub

		''' <summary> Sets the related entity property to the entity specified. If the property is a collection, it will add the entity specified to that collection.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)
			' Prefetch results arrive one entity per call. The fetched flag is set even when
			' entity is Nothing, so a prefetch that found no rows still stops a later lazy load.
			' Unknown names are ignored.
			Select Case propertyName
				Case "Empresa"
					_alreadyFetchedEmpresa = True
					' Assigned through the Empresa property rather than the field, so the setter's
					' synchronisation with the related side runs.
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "ImportacionAplicacion"
					_alreadyFetchedImportacionAplicacion = True
					Me.ImportacionAplicacion = CType(entity, ImportacionAplicacionEntity)
				Case "Usuario"
					_alreadyFetchedUsuario = True
					Me.Usuario = CType(entity, UsuarioEntity)
				Case "Apunte"
					_alreadyFetchedApunte = True
					' Nothing only marks the collection as fetched; nothing is added.
					If Not entity Is Nothing Then
						Me.Apunte.Add(CType(entity, ApunteEntity))
					End If
				Case "Cliente"
					_alreadyFetchedCliente = True
					If Not entity Is Nothing Then
						Me.Cliente.Add(CType(entity, ClienteEntity))
					End If
				Case "Proveedor"
					_alreadyFetchedProveedor = True
					If Not entity Is Nothing Then
						Me.Proveedor.Add(CType(entity, ProveedorEntity))
					End If
				Case "ApunteEstatusCollectionViaApunte"
					_alreadyFetchedApunteEstatusCollectionViaApunte = True
					If Not entity Is Nothing Then
						' The m:n views are filled the same way; a prefetched entity is added
						' without any check for one already present.
						Me.ApunteEstatusCollectionViaApunte.Add(CType(entity, ApunteEstatusEntity))
					End If
				Case "ApunteTipoCollectionViaApunte"
					_alreadyFetchedApunteTipoCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ApunteTipoCollectionViaApunte.Add(CType(entity, ApunteTipoEntity))
					End If
				Case "ClienteCollectionViaApunte"
					_alreadyFetchedClienteCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ClienteCollectionViaApunte.Add(CType(entity, ClienteEntity))
					End If
				Case "EmpresaCollectionViaCliente"
					_alreadyFetchedEmpresaCollectionViaCliente = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaCliente.Add(CType(entity, EmpresaEntity))
					End If
				Case "EmpresaCollectionViaProveedor"
					_alreadyFetchedEmpresaCollectionViaProveedor = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaProveedor.Add(CType(entity, EmpresaEntity))
					End If
				Case "EmpresaCollectionViaApunte"
					_alreadyFetchedEmpresaCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaApunte.Add(CType(entity, EmpresaEntity))
					End If
				Case "EntidadCollectionViaApunte_"
					_alreadyFetchedEntidadCollectionViaApunte_ = True
					If Not entity Is Nothing Then
						Me.EntidadCollectionViaApunte_.Add(CType(entity, EntidadEntity))
					End If
				Case "EntidadCollectionViaApunte"
					_alreadyFetchedEntidadCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.EntidadCollectionViaApunte.Add(CType(entity, EntidadEntity))
					End If
				Case "PlanCollectionViaApunte"
					_alreadyFetchedPlanCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.PlanCollectionViaApunte.Add(CType(entity, PlanEntity))
					End If
				Case "ProveedorCollectionViaApunte"
					_alreadyFetchedProveedorCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ProveedorCollectionViaApunte.Add(CType(entity, ProveedorEntity))
					End If
			End Select
		End Sub

		''' <summary>Sets the related entity property to the entity specified.</summary>
		''' <param name="relatedEntity">Related entity.</param>
		''' <param name="fieldName">Name of the field.</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' Only the three direct relations are handled here. The m:n names fall through without
			' effect.
			Select Case fieldName
				Case "Empresa"
					' SetupSyncEmpresa does nothing when the same instance is already held.
					Me.SetupSyncEmpresa(relatedEntity)
				Case "ImportacionAplicacion"
					Me.SetupSyncImportacionAplicacion(relatedEntity)
				Case "Usuario"
					Me.SetupSyncUsuario(relatedEntity)
				Case "Apunte"
					' Added straight to the field, so this never triggers a lazy load of the
					' collection.
					_apunte.Add(CType(relatedEntity, ApunteEntity))
				Case "Cliente"
					_cliente.Add(CType(relatedEntity, ClienteEntity))
				Case "Proveedor"
					_proveedor.Add(CType(relatedEntity, ProveedorEntity))
			End Select
		End Sub

		''' <summary>Unsets the related entity property to the entity specified.</summary>
		''' <param name="relatedEntity">Related entity to remove</param>
		''' <param name="fieldName">Name of the field.</param>
		''' <remarks>Used by setprefetchpath logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			' The related side is not signalled back, but the FK field is reset.
			Select Case fieldName
				Case "Empresa"
					Me.DesetupSyncEmpresa(False, True)
				Case "ImportacionAplicacion"
					Me.DesetupSyncImportacionAplicacion(false, true)
				Case "Usuario"
					Me.DesetupSyncUsuario(false, true)
				Case "Apunte"
					' The removal and the signalRelatedEntityManyToOne flag are handed to the base
					' class unchanged.
					MyBase.PerformRelatedEntityRemoval(_apunte, relatedEntity, signalRelatedEntityManyToOne)
				Case "Cliente"
					MyBase.PerformRelatedEntityRemoval(_cliente, relatedEntity, signalRelatedEntityManyToOne)
				Case "Proveedor"
					MyBase.PerformRelatedEntityRemoval(_proveedor, relatedEntity, signalRelatedEntityManyToOne)
			End Select
		End Sub

		''' <summary>Gets a list of all entities this Entity references. This method is used by the transaction logic</summary>
		''' <returns>A list of Entity objects this entity references</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' Only the company, application and user already held in memory are listed. Members
			' still Nothing are skipped, and nothing is fetched to fill them.
			Dim toReturn As New List(Of IEntity)()
			If Not Me._empresa Is Nothing Then
				toReturn.Add(Me._empresa)
			End If
			If Not Me._importacionAplicacion Is Nothing Then
				toReturn.Add(Me._importacionAplicacion)
			End If
			If Not Me._usuario Is Nothing Then
				toReturn.Add(Me._usuario)
			End If

			Return toReturn
		End Function

		''' <summary>Gets a list of all entities this Entity is referenced by. This method is used by the transaction logic</summary>
		''' <returns>A list of Entity objects this entity is referenced by</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' The list is always empty.
			Dim toReturn As New List(Of IEntity)()
			Return toReturn
		End Function

		''' <summary>Gets a list of all entity collections stored as member variables in this entity. This method is used by several data-oriented methods.</summary>
		''' <returns>A list with references to all the IEntityCollection typed member variables in this Entity.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' Only the three 1:n collections are listed. The m:n views reached through Apunte,
			' Cliente or Proveedor are not included.
			Dim toReturn As New List(Of IEntityCollection)()
			toReturn.Add(_apunte)
			toReturn.Add(_cliente)
			toReturn.Add(_proveedor)
			Return toReturn
		End Function

		''' <summary> This method performs a fetch of the current Entity, using the PK value passed in. The method therefore
		''' assumes the PK is set to a valid value.</summary>
		''' <param name="idImportacion">PK value for Importacion which data should be fetched into this Importacion object</param>
		Public Function FetchUsingPK(ByVal idImportacion As Integer) As Boolean
			' True only when the row was found and loaded; no prefetch path, context or field list
			' is used.
			Return FetchUsingPK(idImportacion, Nothing, Nothing, Nothing)
		End Function

		''' <summary> This method performs a fetch of the current Entity, using the PK value passed in. The method therefore
		''' assumes the PK is set to a valid value.</summary>
		''' <param name="idImportacion">PK value for Importacion which data should be fetched into this Importacion object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		Public Function FetchUsingPK(ByVal idImportacion As Integer, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idImportacion, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary> This method performs a fetch of the current Entity, using the PK value passed in. The method therefore
		''' assumes the PK is set to a valid value.</summary>
		''' <param name="idImportacion">PK value for Importacion which data should be fetched into this Importacion object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <param name="contextToUse">The context instance to use for the fetch. Can be Nothing </param>
		Public Function FetchUsingPK(ByVal idImportacion As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			' Every overload ends in Fetch. contextToUse may be Nothing.
			Return Fetch(idImportacion, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary> This method performs a fetch of the current Entity, using the PK value passed in. The method therefore
		''' assumes the PK is set to a valid value.</summary>
		''' <param name="idImportacion">PK value for Importacion which data should be fetched into this Importacion object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use.</param>
		''' <param name="contextToUse">The context instance to use for the fetch. Can be Nothing </param>
		''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList instance to forward to the DAO, to either explicitly include or explicitly exclude fields from the fetch.</param>
		Public Function FetchUsingPK(ByVal idImportacion As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idImportacion, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function


		Public Overrides Function Refetch() As Boolean
			' Re-reads by the current IdImportacion without prefetch path or context. The fetched
			' flags of the related members are left as they are.
			Return Fetch(Me.IdImportacion, Nothing, Nothing, Nothing)
		End Function


		''' <summary> Tests the value of the field which maps to the passed in field index for NULL. If the field isn't mapped, the method returns false.</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>True if the field maps to a database field and if the field's value is NULL, false otherwise.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ImportacionFieldIndex) As Boolean
			' Reads the IsNull flag of the field object. TestCurrentFieldValueForNull below asks
			' CheckIfCurrentFieldValueIsNull instead, and the two are separate checks.
			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function 

		''' <summary> Tests the value of the field which maps to the passed in field index for NULL. If the field isn't mapped, the method returns false.</summary>
		''' <param name="fieldIndex">Index of the field.</param>
		''' <returns>True if the field maps to a database field and if the field's value is NULL, false otherwise.</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ImportacionFieldIndex) As Boolean
			Return Me.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function 

		''' <summary> Returns the relations of this entity ( and its subtypes, if any ) </summary>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			' A new relations object is built on each call.
			Return new ImportacionRelations().GetAllRelations()
		End Function 

	
		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean) As ApunteCollection
			' Keeps the collection's current factory and adds no extra filter.
			Return GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ApunteCollection
			Return GetMultiApunte(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="Filter">Extra filter to limit the resultset</param>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If False, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As ApunteCollection
			Return GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If False, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As ApunteCollection
			' Queries only when not yet fetched, when forced, or with AlwaysFetchApunte set. It
			' never queries during serialization, deserialization or design mode, and then returns
			' the current contents as they are.
			If ((Not _alreadyFetchedApunte) OrElse forceFetch OrElse _alwaysFetchApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _apunte.ParticipatesInTransaction Then
					' Enrolled once, so the read runs in this record's transaction; the
					' ParticipatesInTransaction check prevents adding it twice.
					MyBase.Transaction.Add(_apunte)
				End If
				' Without force, fetched rows are added to what the collection already holds. With
				' force, it is cleared first.
				_apunte.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					' A Nothing factory keeps the one already set. A given factory stays on the
					' collection for later fetches too.
					_apunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me is the only related-entity argument, so rows are chosen by their link to this
				' import, narrowed further by Filter when it is not Nothing.
				_apunte.GetMultiManyToOne(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Me, Nothing, Nothing, Filter)
				' Reset so that later GetMulti calls on this collection clear it as usual.
				_apunte.SuppressClearInGetMulti=false
				' Set even when no rows came back, so an empty result is not queried again until
				' forced or until AlreadyFetchedApunte is set False.
				_alreadyFetchedApunte = true
			End If
			Return _apunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'Apunte'. These settings will be taken into
		''' account when the property Apunte is requested or GetMultiApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_apunte.SortClauses=sortClauses
			' set the max number of items to return
			_apunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiCliente(ByVal forceFetch As Boolean) As ClienteCollection
			Return GetMultiCliente(forceFetch, _cliente.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Function GetMultiCliente(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ClienteCollection
			Return GetMultiCliente(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="Filter">Extra filter to limit the resultset</param>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If False, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		Public Function GetMultiCliente(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As ClienteCollection
			Return GetMultiCliente(forceFetch, _cliente.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If False, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiCliente(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As ClienteCollection
			' Same rules as GetMultiApunte, for the customers linked to this import.
			If ((Not _alreadyFetchedCliente) OrElse forceFetch OrElse _alwaysFetchCliente) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _cliente.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_cliente)
				End If
				' Without force, new rows are appended to the current contents.
				_cliente.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					_cliente.EntityFactoryToUse = entityFactoryToUse
				End If
				' Rows are chosen by their link to this import, narrowed by Filter when it is not
				' Nothing.
				_cliente.GetMultiManyToOne(Nothing, Me, Filter)
				_cliente.SuppressClearInGetMulti=false
				' An empty result is cached like a full one.
				_alreadyFetchedCliente = true
			End If
			Return _cliente
		End Function

		''' <summary> Sets the collection parameters for the collection for 'Cliente'. These settings will be taken into
		''' account when the property Cliente is requested or GetMultiCliente is called.</summary>
		Public Overridable Sub SetCollectionParametersCliente(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_cliente.SortClauses=sortClauses
			' set the max number of items to return
			_cliente.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiProveedor(ByVal forceFetch As Boolean) As ProveedorCollection
			Return GetMultiProveedor(forceFetch, _proveedor.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Function GetMultiProveedor(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ProveedorCollection
			Return GetMultiProveedor(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="Filter">Extra filter to limit the resultset</param>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If False, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		Public Function GetMultiProveedor(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As ProveedorCollection
			Return GetMultiProveedor(forceFetch, _proveedor.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="Filter">Extra filter to limit the resultset.</param>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If False, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiProveedor(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As ProveedorCollection
			' Same rules as GetMultiApunte, for the suppliers linked to this import.
			If ((Not _alreadyFetchedProveedor) OrElse forceFetch OrElse _alwaysFetchProveedor) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _proveedor.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_proveedor)
				End If
				' Without force, new rows are appended to the current contents.
				_proveedor.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					_proveedor.EntityFactoryToUse = entityFactoryToUse
				End If
				' Rows are chosen by their link to this import, narrowed by Filter when it is not
				' Nothing.
				_proveedor.GetMultiManyToOne(Nothing, Me, Filter)
				_proveedor.SuppressClearInGetMulti=false
				' An empty result is cached like a full one.
				_alreadyFetchedProveedor = true
			End If
			Return _proveedor
		End Function

		''' <summary> Sets the collection parameters for the collection for 'Proveedor'. These settings will be taken into
		''' account when the property Proveedor is requested or GetMultiProveedor is called.</summary>
		Public Overridable Sub SetCollectionParametersProveedor(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_proveedor.SortClauses=sortClauses
			' set the max number of items to return
			_proveedor.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean) As ApunteEstatusCollection
			Return GetMultiApunteEstatusCollectionViaApunte(forceFetch, _apunteEstatusCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ApunteEstatusCollection
			' Same load conditions as the 1:n collections. This view, however, is read through a
			' join over Apunte and has no extra filter overload.
			If ((Not _alreadyFetchedApunteEstatusCollectionViaApunte) OrElse forceFetch OrElse _alwaysFetchApunteEstatusCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _apunteEstatusCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_apunteEstatusCollectionViaApunte)
				End If
				' Filters on this record's PK under the alias "ImportacionEntity__", the alias
				' GetRelationsForField gives the start entity of the join.
				dim filterToUse as IPredicateExpression = new PredicateExpression()
				filterToUse.Add(new FieldCompareValuePredicate(ImportacionFields.IdImportacion, ComparisonOperator.Equal, IdImportacion, "ImportacionEntity__"))
				' Without force, joined rows are appended to the current contents.
				_apunteEstatusCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					_apunteEstatusCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The two-hop relation set is rebuilt on every call.
				_apunteEstatusCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("ApunteEstatusCollectionViaApunte"))
				_apunteEstatusCollectionViaApunte.SuppressClearInGetMulti=false
				' Cached even when empty; set AlreadyFetched False or force to query again.
				_alreadyFetchedApunteEstatusCollectionViaApunte = true
			End If
			Return _apunteEstatusCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ApunteEstatusCollectionViaApunte'. These settings will be taken into
		''' account when the property ApunteEstatusCollectionViaApunte is requested or GetMultiApunteEstatusCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersApunteEstatusCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_apunteEstatusCollectionViaApunte.SortClauses=sortClauses
			' set the max number of items to return
			_apunteEstatusCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean) As ApunteTipoCollection
			Return GetMultiApunteTipoCollectionViaApunte(forceFetch, _apunteTipoCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ApunteTipoCollection
			' Apunte types reached through this import's Apunte rows; same load conditions as
			' above.
			If ((Not _alreadyFetchedApunteTipoCollectionViaApunte) OrElse forceFetch OrElse _alwaysFetchApunteTipoCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_apunteTipoCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression = new PredicateExpression()
				' The PK filter uses the same start alias as the relation set.
				filterToUse.Add(new FieldCompareValuePredicate(ImportacionFields.IdImportacion, ComparisonOperator.Equal, IdImportacion, "ImportacionEntity__"))
				_apunteTipoCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					_apunteTipoCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_apunteTipoCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("ApunteTipoCollectionViaApunte"))
				_apunteTipoCollectionViaApunte.SuppressClearInGetMulti=false
				_alreadyFetchedApunteTipoCollectionViaApunte = true
			End If
			Return _apunteTipoCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ApunteTipoCollectionViaApunte'. These settings will be taken into
		''' account when the property ApunteTipoCollectionViaApunte is requested or GetMultiApunteTipoCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_apunteTipoCollectionViaApunte.SortClauses=sortClauses
			' set the max number of items to return
			_apunteTipoCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean) As ClienteCollection
			Return GetMultiClienteCollectionViaApunte(forceFetch, _clienteCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ClienteCollection
			' Customers referenced by this import's Apunte rows. This differs from Cliente, which
			' holds customers linked to the import directly.
			If ((Not _alreadyFetchedClienteCollectionViaApunte) OrElse forceFetch OrElse _alwaysFetchClienteCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _clienteCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_clienteCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression = new PredicateExpression()
				' The PK filter uses the same start alias as the relation set.
				filterToUse.Add(new FieldCompareValuePredicate(ImportacionFields.IdImportacion, ComparisonOperator.Equal, IdImportacion, "ImportacionEntity__"))
				_clienteCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					_clienteCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_clienteCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("ClienteCollectionViaApunte"))
				_clienteCollectionViaApunte.SuppressClearInGetMulti=false
				_alreadyFetchedClienteCollectionViaApunte = true
			End If
			Return _clienteCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ClienteCollectionViaApunte'. These settings will be taken into
		''' account when the property ClienteCollectionViaApunte is requested or GetMultiClienteCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersClienteCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_clienteCollectionViaApunte.SortClauses=sortClauses
			' set the max number of items to return
			_clienteCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiEmpresaCollectionViaCliente(ByVal forceFetch As Boolean) As EmpresaCollection
			Return GetMultiEmpresaCollectionViaCliente(forceFetch, _empresaCollectionViaCliente.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiEmpresaCollectionViaCliente(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EmpresaCollection
			' Companies reached through this import's Cliente rows rather than through Apunte.
			If ((Not _alreadyFetchedEmpresaCollectionViaCliente) OrElse forceFetch OrElse _alwaysFetchEmpresaCollectionViaCliente) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaCliente.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_empresaCollectionViaCliente)
				End If
				dim filterToUse as IPredicateExpression = new PredicateExpression()
				' The PK filter uses the same start alias as the relation set.
				filterToUse.Add(new FieldCompareValuePredicate(ImportacionFields.IdImportacion, ComparisonOperator.Equal, IdImportacion, "ImportacionEntity__"))
				_empresaCollectionViaCliente.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					_empresaCollectionViaCliente.EntityFactoryToUse = entityFactoryToUse
				End If
				_empresaCollectionViaCliente.GetMulti(filterToUse, GetRelationsForField("EmpresaCollectionViaCliente"))
				_empresaCollectionViaCliente.SuppressClearInGetMulti=false
				_alreadyFetchedEmpresaCollectionViaCliente = true
			End If
			Return _empresaCollectionViaCliente
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaCollectionViaCliente'. These settings will be taken into
		''' account when the property EmpresaCollectionViaCliente is requested or GetMultiEmpresaCollectionViaCliente is called.</summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaCliente(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_empresaCollectionViaCliente.SortClauses=sortClauses
			' set the max number of items to return
			_empresaCollectionViaCliente.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiEmpresaCollectionViaProveedor(ByVal forceFetch As Boolean) As EmpresaCollection
			Return GetMultiEmpresaCollectionViaProveedor(forceFetch, _empresaCollectionViaProveedor.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiEmpresaCollectionViaProveedor(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EmpresaCollection
			' Companies reached through this import's Proveedor rows.
			If ((Not _alreadyFetchedEmpresaCollectionViaProveedor) OrElse forceFetch OrElse _alwaysFetchEmpresaCollectionViaProveedor) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaProveedor.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_empresaCollectionViaProveedor)
				End If
				dim filterToUse as IPredicateExpression = new PredicateExpression()
				' The PK filter uses the same start alias as the relation set.
				filterToUse.Add(new FieldCompareValuePredicate(ImportacionFields.IdImportacion, ComparisonOperator.Equal, IdImportacion, "ImportacionEntity__"))
				_empresaCollectionViaProveedor.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					_empresaCollectionViaProveedor.EntityFactoryToUse = entityFactoryToUse
				End If
				_empresaCollectionViaProveedor.GetMulti(filterToUse, GetRelationsForField("EmpresaCollectionViaProveedor"))
				_empresaCollectionViaProveedor.SuppressClearInGetMulti=false
				_alreadyFetchedEmpresaCollectionViaProveedor = true
			End If
			Return _empresaCollectionViaProveedor
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaCollectionViaProveedor'. These settings will be taken into
		''' account when the property EmpresaCollectionViaProveedor is requested or GetMultiEmpresaCollectionViaProveedor is called.</summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaProveedor(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_empresaCollectionViaProveedor.SortClauses=sortClauses
			' set the max number of items to return
			_empresaCollectionViaProveedor.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean) As EmpresaCollection
			Return GetMultiEmpresaCollectionViaApunte(forceFetch, _empresaCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EmpresaCollection
			' Companies referenced by this import's Apunte rows.
			If ((Not _alreadyFetchedEmpresaCollectionViaApunte) OrElse forceFetch OrElse _alwaysFetchEmpresaCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_empresaCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression = new PredicateExpression()
				' The PK filter uses the same start alias as the relation set.
				filterToUse.Add(new FieldCompareValuePredicate(ImportacionFields.IdImportacion, ComparisonOperator.Equal, IdImportacion, "ImportacionEntity__"))
				_empresaCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					_empresaCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_empresaCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("EmpresaCollectionViaApunte"))
				_empresaCollectionViaApunte.SuppressClearInGetMulti=false
				_alreadyFetchedEmpresaCollectionViaApunte = true
			End If
			Return _empresaCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaCollectionViaApunte'. These settings will be taken into
		''' account when the property EmpresaCollectionViaApunte is requested or GetMultiEmpresaCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_empresaCollectionViaApunte.SortClauses=sortClauses
			' set the max number of items to return
			_empresaCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean) As EntidadCollection
			Return GetMultiEntidadCollectionViaApunte_(forceFetch, _entidadCollectionViaApunte_.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EntidadCollection
			' Entidad rows reached through Apunte's IdentidadOrigen link.
			If ((Not _alreadyFetchedEntidadCollectionViaApunte_) OrElse forceFetch OrElse _alwaysFetchEntidadCollectionViaApunte_) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaApunte_.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_entidadCollectionViaApunte_)
				End If
				dim filterToUse as IPredicateExpression = new PredicateExpression()
				' The PK filter uses the same start alias as the relation set.
				filterToUse.Add(new FieldCompareValuePredicate(ImportacionFields.IdImportacion, ComparisonOperator.Equal, IdImportacion, "ImportacionEntity__"))
				_entidadCollectionViaApunte_.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					_entidadCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
				End If
				_entidadCollectionViaApunte_.GetMulti(filterToUse, GetRelationsForField("EntidadCollectionViaApunte_"))
				_entidadCollectionViaApunte_.SuppressClearInGetMulti=false
				_alreadyFetchedEntidadCollectionViaApunte_ = true
			End If
			Return _entidadCollectionViaApunte_
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EntidadCollectionViaApunte_'. These settings will be taken into
		''' account when the property EntidadCollectionViaApunte_ is requested or GetMultiEntidadCollectionViaApunte_ is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_entidadCollectionViaApunte_.SortClauses=sortClauses
			' set the max number of items to return
			_entidadCollectionViaApunte_.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean) As EntidadCollection
			Return GetMultiEntidadCollectionViaApunte(forceFetch, _entidadCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EntidadCollection
			' Entidad rows reached through Apunte's IdentidadDestino link.
			If ((Not _alreadyFetchedEntidadCollectionViaApunte) OrElse forceFetch OrElse _alwaysFetchEntidadCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_entidadCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression = new PredicateExpression()
				' The PK filter uses the same start alias as the relation set.
				filterToUse.Add(new FieldCompareValuePredicate(ImportacionFields.IdImportacion, ComparisonOperator.Equal, IdImportacion, "ImportacionEntity__"))
				_entidadCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					_entidadCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_entidadCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("EntidadCollectionViaApunte"))
				_entidadCollectionViaApunte.SuppressClearInGetMulti=false
				_alreadyFetchedEntidadCollectionViaApunte = true
			End If
			Return _entidadCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EntidadCollectionViaApunte'. These settings will be taken into
		''' account when the property EntidadCollectionViaApunte is requested or GetMultiEntidadCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_entidadCollectionViaApunte.SortClauses=sortClauses
			' set the max number of items to return
			_entidadCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean) As PlanCollection
			Return GetMultiPlanCollectionViaApunte(forceFetch, _planCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As PlanCollection
			' Plan rows referenced by this import's Apunte rows.
			If ((Not _alreadyFetchedPlanCollectionViaApunte) OrElse forceFetch OrElse _alwaysFetchPlanCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _planCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_planCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression = new PredicateExpression()
				' The PK filter uses the same start alias as the relation set.
				filterToUse.Add(new FieldCompareValuePredicate(ImportacionFields.IdImportacion, ComparisonOperator.Equal, IdImportacion, "ImportacionEntity__"))
				_planCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					_planCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_planCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("PlanCollectionViaApunte"))
				_planCollectionViaApunte.SuppressClearInGetMulti=false
				_alreadyFetchedPlanCollectionViaApunte = true
			End If
			Return _planCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'PlanCollectionViaApunte'. These settings will be taken into
		''' account when the property PlanCollectionViaApunte is requested or GetMultiPlanCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersPlanCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_planCollectionViaApunte.SortClauses=sortClauses
			' set the max number of items to return
			_planCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. 
		''' </summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean) As ProveedorCollection
			Return GetMultiProveedorCollectionViaApunte(forceFetch, _proveedorCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves in a single call, all related entities which are stored as member variables of this entity. This function is
		''' especially useful for async Retrieval of larger sets of data related to this entity.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there. </param>
		''' <param name="entityFactoryToUse">Factory to use when fetching the related entity collection</param>
		Public Overridable Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ProveedorCollection
			' Suppliers referenced by this import's Apunte rows. This differs from Proveedor,
			' which holds suppliers linked to the import directly.
			If ((Not _alreadyFetchedProveedorCollectionViaApunte) OrElse forceFetch OrElse _alwaysFetchProveedorCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _proveedorCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_proveedorCollectionViaApunte)
				End If
				dim filterToUse as IPredicateExpression = new PredicateExpression()
				' The PK filter uses the same start alias as the relation set.
				filterToUse.Add(new FieldCompareValuePredicate(ImportacionFields.IdImportacion, ComparisonOperator.Equal, IdImportacion, "ImportacionEntity__"))
				_proveedorCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				if entityFactoryToUse IsNot Nothing
					_proveedorCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				_proveedorCollectionViaApunte.GetMulti(filterToUse, GetRelationsForField("ProveedorCollectionViaApunte"))
				_proveedorCollectionViaApunte.SuppressClearInGetMulti=false
				_alreadyFetchedProveedorCollectionViaApunte = true
			End If
			Return _proveedorCollectionViaApunte
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ProveedorCollectionViaApunte'. These settings will be taken into
		''' account when the property ProveedorCollectionViaApunte is requested or GetMultiProveedorCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersProveedorCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression)
			' set the sort clauses
			_proveedorCollectionViaApunte.SortClauses=sortClauses
			' set the max number of items to return
			_proveedorCollectionViaApunte.MaxNumberOfItemsToReturn = maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves in a single call the related entity of type 'Empresa', using a relation of type 'n:1'.</summary>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(false)
		End Function

		''' <summary>Retrieves in a single call the related entity of type 'Empresa', using a relation of type 'n:1'.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
			' Loads the company on first access, when forced, or on every read if
			' AlwaysFetchEmpresa is set. While serializing, deserializing or in design mode
			' nothing is read, and _empresa is returned as it stands.
			If (Not _alreadyFetchedEmpresa OrElse forceFetch OrElse _alwaysFetchEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				' Decides whether a database read is allowed at all. When it is not, fetchResult
				' stays False and the not-found rules below decide what _empresa becomes.
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(ImportacionEntity.Relations.EmpresaEntityUsingIdempresa)
				Dim newEntity As EmpresaEntity = New EmpresaEntity()
				If Me.ParticipatesInTransaction Then
					' The empty placeholder is enrolled before the fetch so FetchUsingPK runs
					' inside this record's transaction. It is withdrawn again further down when
					' nothing was loaded into it.
					MyBase.Transaction.Add(newEntity)
				End If

				Dim fetchResult as Boolean = false
				If performLazyLoading Then
					' Idempresa is the FK held by this record, so the company row is looked up by
					' its own PK with that value.
					fetchResult = newEntity.FetchUsingPK(Me.Idempresa)
				End If
				If fetchResult Then
					' a successful fetch always terminates in an entity in the current context, fetched or not. 
					If Not (MyBase.ActiveContext Is Nothing) Then
						' With an active context, the instance the context already tracks for that
						' PK replaces the freshly fetched one. Within one context a company row
						' therefore maps to a single object.
						newEntity = CType(MyBase.ActiveContext.[Get](newEntity), EmpresaEntity)
					End If
					Empresa = newEntity
				Else
					If _empresaReturnsNewIfNotFound Then
						' If lazy loading was refused, a company already held is kept, and a fresh
						' empty one is only supplied when none is held. Example: Idempresa = 7, no
						' company row with PK 7, ReturnsNewIfNotFound True. The property then
						' yields a new empty EmpresaEntity instead of Nothing.
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _empresa Is Nothing) Then
							Empresa = newEntity
						End If
					Else
						' With ReturnsNewIfNotFound False, a miss clears the relation, so callers
						' must expect Nothing here.
						Empresa = Nothing
					End If
				End If
				' A miss leaves the flag False, so the next read queries the database again
				' instead of remembering the absence.
				_alreadyFetchedEmpresa = fetchResult
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then
					' Only a placeholder that loaded nothing is taken back out of the transaction;
					' a loaded one stays enrolled.
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _empresa
		End Function

		''' <summary>Retrieves in a single call the related entity of type 'ImportacionAplicacion', using a relation of type 'n:1'.</summary>
		Public Overridable Function GetSingleImportacionAplicacion() As ImportacionAplicacionEntity
			Return GetSingleImportacionAplicacion(false)
		End Function

		''' <summary>Retrieves in a single call the related entity of type 'ImportacionAplicacion', using a relation of type 'n:1'.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Overridable Function GetSingleImportacionAplicacion(ByVal forceFetch As Boolean) As ImportacionAplicacionEntity
			' Same rules as GetSingleEmpresa, keyed by IdimportacionAplicacion: skipped while
			' serializing, deserializing or in design mode, and retried after a miss.
			If (Not _alreadyFetchedImportacionAplicacion OrElse forceFetch OrElse _alwaysFetchImportacionAplicacion) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(ImportacionEntity.Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion)
				Dim newEntity As ImportacionAplicacionEntity = New ImportacionAplicacionEntity()
				If Me.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If

				Dim fetchResult as Boolean = false
				If performLazyLoading Then
					' IdimportacionAplicacion is the FK, used as the PK of the application row.
					fetchResult = newEntity.FetchUsingPK(Me.IdimportacionAplicacion)
				End If
				If fetchResult Then
					' a successful fetch always terminates in an entity in the current context, fetched or not. 
					If Not (MyBase.ActiveContext Is Nothing) Then
						' One instance per application row within the active context.
						newEntity = CType(MyBase.ActiveContext.[Get](newEntity), ImportacionAplicacionEntity)
					End If
					ImportacionAplicacion = newEntity
				Else
					If _importacionAplicacionReturnsNewIfNotFound Then
						' A new empty application replaces a miss only when lazy loading ran, or
						' when none is held yet.
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _importacionAplicacion Is Nothing) Then
							ImportacionAplicacion = newEntity
						End If
					Else
						ImportacionAplicacion = Nothing
					End If
				End If
				' A miss is not cached; the next access queries again.
				_alreadyFetchedImportacionAplicacion = fetchResult
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _importacionAplicacion
		End Function

		''' <summary>Retrieves in a single call the related entity of type 'Usuario', using a relation of type 'n:1'.</summary>
		Public Overridable Function GetSingleUsuario() As UsuarioEntity
			Return GetSingleUsuario(false)
		End Function

		''' <summary>Retrieves in a single call the related entity of type 'Usuario', using a relation of type 'n:1'.</summary>
		''' <param name="forceFetch">Flag to force calling into the persistent storage even though all data might be available. If false, the
		''' method will first check with the active transaction (if available) or in-memory datastore to fetch from there.</param>
		Public Overridable Function GetSingleUsuario(ByVal forceFetch As Boolean) As UsuarioEntity
			' Same rules as GetSingleEmpresa, keyed by Idusuario.
			If (Not _alreadyFetchedUsuario OrElse forceFetch OrElse _alwaysFetchUsuario) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not MyBase.InDesignMode Then
				Dim performLazyLoading As Boolean = Me.CheckIfLazyLoadingShouldOccur(ImportacionEntity.Relations.UsuarioEntityUsingIdusuario)
				Dim newEntity As UsuarioEntity = New UsuarioEntity()
				If Me.ParticipatesInTransaction Then
					MyBase.Transaction.Add(newEntity)
				End If

				Dim fetchResult as Boolean = false
				If performLazyLoading Then
					' Idusuario is the FK, used as the PK of the user row.
					fetchResult = newEntity.FetchUsingPK(Me.Idusuario)
				End If
				If fetchResult Then
					' a successful fetch always terminates in an entity in the current context, fetched or not. 
					If Not (MyBase.ActiveContext Is Nothing) Then
						' One instance per user row within the active context.
						newEntity = CType(MyBase.ActiveContext.[Get](newEntity), UsuarioEntity)
					End If
					Usuario = newEntity
				Else
					If _usuarioReturnsNewIfNotFound Then
						' A new empty user replaces a miss only when lazy loading ran, or when
						' none is held yet.
						If performLazyLoading OrElse (Not performLazyLoading AndAlso _usuario Is Nothing) Then
							Usuario = newEntity
						End If
					Else
						Usuario = Nothing
					End If
				End If
				' A miss is not cached; the next access queries again.
				_alreadyFetchedUsuario = fetchResult
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return _usuario
		End Function

		Protected Overrides Sub AddInternalsToContext()
			' Every collection, the m:n views included, follows this record's context. Related
			' single entities follow it only when present.
			_apunte.ActiveContext = Me.ActiveContext
			_cliente.ActiveContext = Me.ActiveContext
			_proveedor.ActiveContext = Me.ActiveContext
			_apunteEstatusCollectionViaApunte.ActiveContext = Me.ActiveContext
			_apunteTipoCollectionViaApunte.ActiveContext = Me.ActiveContext
			_clienteCollectionViaApunte.ActiveContext = Me.ActiveContext
			_empresaCollectionViaCliente.ActiveContext = Me.ActiveContext
			_empresaCollectionViaProveedor.ActiveContext = Me.ActiveContext
			_empresaCollectionViaApunte.ActiveContext = Me.ActiveContext
			_entidadCollectionViaApunte_.ActiveContext = Me.ActiveContext
			_entidadCollectionViaApunte.ActiveContext = Me.ActiveContext
			_planCollectionViaApunte.ActiveContext = Me.ActiveContext
			_proveedorCollectionViaApunte.ActiveContext = Me.ActiveContext
			If Not _empresa Is Nothing Then
				_empresa.ActiveContext = Me.ActiveContext
			End If
			If Not _importacionAplicacion Is Nothing Then
				_importacionAplicacion.ActiveContext = Me.ActiveContext
			End If
			If Not _usuario Is Nothing Then
				_usuario.ActiveContext = Me.ActiveContext
			End If
		End Sub

		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As ImportacionDAO  = DirectCast(CreateDAOInstance(), ImportacionDAO)
			' Inserts the current fields within this record's transaction.
			Return dao.AddNew(MyBase.Fields, MyBase.Transaction)
		End Function

		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ImportacionDAO  = DirectCast(CreateDAOInstance(), ImportacionDAO)
			' Updates from the current fields within this record's transaction.
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction)
		End Function 

		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As ImportacionDAO  = DirectCast(CreateDAOInstance(), ImportacionDAO)
			' updateRestriction is handed to the DAO as an extra condition for the update.
			Return dao.UpdateExisting(MyBase.Fields, MyBase.Transaction, updateRestriction)
		End Function

		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			' Leaves a new, unsaved record with fresh fields and no database access.
			OnInitializing()
			MyBase.Fields = CreateFields()
			MyBase.IsNew = True

			' Nothing means no validator runs on save.
			MyBase.Validator = validatorToUse
			' Collections and flags are reset here, after the fields exist.
			InitClassMembers()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END
			OnInitialized()
		End Sub 

		Protected Overridable Function CreateFields() As IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.ImportacionEntity)
		End Function 

		''' <summary> Creates a new transaction object </summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New Transaction(levelOfIsolation, name)
		End Function

		''' <summary> Creates the type default value provider for this instance.</summary>
		''' <returns>Created value provider instance.</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary> Initializes the related data for this entity (and its possible subtypes)</summary>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			' The keys equal the names in MemberNames. The values are the members as they stand,
			' with no lazy load, so unloaded n:1 entries are Nothing.
			Dim toReturn As New Dictionary(Of String, Object)
			toReturn.Add("Empresa", _empresa)
			toReturn.Add("ImportacionAplicacion", _importacionAplicacion)
			toReturn.Add("Usuario", _usuario)
			toReturn.Add("Apunte", _apunte)
			toReturn.Add("Cliente", _cliente)
			toReturn.Add("Proveedor", _proveedor)
			toReturn.Add("ApunteEstatusCollectionViaApunte", _apunteEstatusCollectionViaApunte)
			toReturn.Add("ApunteTipoCollectionViaApunte", _apunteTipoCollectionViaApunte)
			toReturn.Add("ClienteCollectionViaApunte", _clienteCollectionViaApunte)
			toReturn.Add("EmpresaCollectionViaCliente", _empresaCollectionViaCliente)
			toReturn.Add("EmpresaCollectionViaProveedor", _empresaCollectionViaProveedor)
			toReturn.Add("EmpresaCollectionViaApunte", _empresaCollectionViaApunte)
			toReturn.Add("EntidadCollectionViaApunte_", _entidadCollectionViaApunte_)
			toReturn.Add("EntidadCollectionViaApunte", _entidadCollectionViaApunte)
			toReturn.Add("PlanCollectionViaApunte", _planCollectionViaApunte)
			toReturn.Add("ProveedorCollectionViaApunte", _proveedorCollectionViaApunte)

			Return toReturn
		End Function

		''' <summary> Initializes this Entity instance with the Primary key value(s), which will be used to fetch its own field values.</summary>
		''' <param name="idImportacion">PK value for Importacion which data should be fetched into this Importacion object</param>
		''' <param name="validator">The Validator instance which will validate the object during save. Is null for no validator.</param>
		''' <param name="prefetchPathToUse">The prefetch path to use or Nothing, this will be used to (eventually) construct the active context.</param>
		Protected Overridable Sub InitClassFetch(ByVal idImportacion As Integer, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			MyBase.Validator = validator
			' The members are created before the fetch because a prefetch path fills them while
			' Fetch runs. InitClassEmpty has no fetch, so its order differs.
			InitClassMembers()
			' The fields must exist before Fetch, which writes the PK into field 0.
			MyBase.Fields = CreateFields()

			' A missing row leaves IsNew True, with the requested PK already written in field 0.
			If (Not Fetch(idImportacion, prefetchPathToUse, Nothing, Nothing)) Then
				MyBase.IsNew = True
			Else
				MyBase.IsNew = False
			End If

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END
			OnInitialized()
		End Sub 

		''' <summary> Initializes the class members</summary>
		Private Sub InitClassMembers()

			' SetContainingEntityInfo ties each 1:n collection to this record under the name
			' "Importacion". The m:n views below get no containing entity.
			_apunte = New ApunteCollection(New ApunteEntityFactory())
			_apunte.SetContainingEntityInfo(Me, "Importacion")
			_alwaysFetchApunte = False
			_alreadyFetchedApunte = False

			_cliente = New ClienteCollection(New ClienteEntityFactory())
			_cliente.SetContainingEntityInfo(Me, "Importacion")
			_alwaysFetchCliente = False
			_alreadyFetchedCliente = False

			_proveedor = New ProveedorCollection(New ProveedorEntityFactory())
			_proveedor.SetContainingEntityInfo(Me, "Importacion")
			_alwaysFetchProveedor = False
			_alreadyFetchedProveedor = False
			' The m:n views start empty and unfetched. They are filled only by their GetMulti
			' method or by a prefetch path.
			_apunteEstatusCollectionViaApunte = New ApunteEstatusCollection(new ApunteEstatusEntityFactory())
			_alwaysFetchApunteEstatusCollectionViaApunte = False
			_alreadyFetchedApunteEstatusCollectionViaApunte = False
			_apunteTipoCollectionViaApunte = New ApunteTipoCollection(new ApunteTipoEntityFactory())
			_alwaysFetchApunteTipoCollectionViaApunte = False
			_alreadyFetchedApunteTipoCollectionViaApunte = False
			_clienteCollectionViaApunte = New ClienteCollection(new ClienteEntityFactory())
			_alwaysFetchClienteCollectionViaApunte = False
			_alreadyFetchedClienteCollectionViaApunte = False
			_empresaCollectionViaCliente = New EmpresaCollection(new EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaCliente = False
			_alreadyFetchedEmpresaCollectionViaCliente = False
			_empresaCollectionViaProveedor = New EmpresaCollection(new EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaProveedor = False
			_alreadyFetchedEmpresaCollectionViaProveedor = False
			_empresaCollectionViaApunte = New EmpresaCollection(new EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaApunte = False
			_alreadyFetchedEmpresaCollectionViaApunte = False
			_entidadCollectionViaApunte_ = New EntidadCollection(new EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaApunte_ = False
			_alreadyFetchedEntidadCollectionViaApunte_ = False
			_entidadCollectionViaApunte = New EntidadCollection(new EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaApunte = False
			_alreadyFetchedEntidadCollectionViaApunte = False
			_planCollectionViaApunte = New PlanCollection(new PlanEntityFactory())
			_alwaysFetchPlanCollectionViaApunte = False
			_alreadyFetchedPlanCollectionViaApunte = False
			_proveedorCollectionViaApunte = New ProveedorCollection(new ProveedorEntityFactory())
			_alwaysFetchProveedorCollectionViaApunte = False
			_alreadyFetchedProveedorCollectionViaApunte = False
			_empresa = Nothing
			' By default a missing company, application or user yields a new empty entity rather
			' than Nothing.
			_empresaReturnsNewIfNotFound = True
			_alwaysFetchEmpresa = False
			_alreadyFetchedEmpresa = False
			_importacionAplicacion = Nothing
			_importacionAplicacionReturnsNewIfNotFound = True
			_alwaysFetchImportacionAplicacion = False
			_alreadyFetchedImportacionAplicacion = False
			_usuario = Nothing
			_usuarioReturnsNewIfNotFound = True
			_alwaysFetchUsuario = False
			_alreadyFetchedUsuario = False


			' Runs only after every member exists, so injected code can rely on them.
			PerformDependencyInjection()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			' __LLBLGENPRO_USER_CODE_REGION_END
			OnInitClassMembersComplete()
		End Sub

		''' <summary> Sets up the custom property hashtables. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' One empty dictionary per mapped field, keyed by field name. The keys must match the
			' property names. Being Shared, they are common to every instance.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdImportacion", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdimportacionAplicacion", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idusuario", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FechaImportacion", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreArchivoImportacion", fieldHashtable)
		End Sub


		Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' The last argument names the FK field that is reset when resetFKFields is True. The
			' member is cleared afterwards in either case.
			MyBase.PerformDesetupSyncRelatedEntity(_empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", ImportacionEntity.Relations.EmpresaEntityUsingIdempresa, true, signalRelatedEntity, "Importacion", resetFKFields, New Integer() { CInt(ImportacionFieldIndex.Idempresa) })
			_empresa = Nothing
		End Sub 

		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			' The same instance again does nothing, so reassigning it neither resets the FK nor
			' reattaches the relation.
			If Not _empresa Is relatedEntity Then
				' The old company is signalled and the FK reset before the new one is attached.
				DesetupSyncEmpresa(true, true)
				_empresa = CType(relatedEntity, EmpresaEntity)
				' _alreadyFetchedEmpresa is passed on as it stands; the empty array means no
				' further fields are synchronised.
				MyBase.PerformSetupSyncRelatedEntity( _empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", ImportacionEntity.Relations.EmpresaEntityUsingIdempresa, true, _alreadyFetchedEmpresa, New String() { })
			End If
		End Sub

		''' <summary> Handles property change notifications which are sent from syncable related entities.</summary>
		Private Sub OnEmpresaPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		Private Sub DesetupSyncImportacionAplicacion(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' Resets IdimportacionAplicacion only when resetFKFields is True; the member is
			' cleared in either case.
			MyBase.PerformDesetupSyncRelatedEntity(_importacionAplicacion, New PropertyChangedEventHandler(AddressOf OnImportacionAplicacionPropertyChanged), "ImportacionAplicacion", ImportacionEntity.Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion, true, signalRelatedEntity, "Importacion", resetFKFields, New Integer() { CInt(ImportacionFieldIndex.IdimportacionAplicacion) })
			_importacionAplicacion = Nothing
		End Sub 

		Private Sub SetupSyncImportacionAplicacion(ByVal relatedEntity As IEntity)
			' The same instance again does nothing.
			If Not _importacionAplicacion Is relatedEntity Then
				' The old application is signalled and the FK reset before the new one is
				' attached.
				DesetupSyncImportacionAplicacion(true, true)
				_importacionAplicacion = CType(relatedEntity, ImportacionAplicacionEntity)
				MyBase.PerformSetupSyncRelatedEntity( _importacionAplicacion, New PropertyChangedEventHandler(AddressOf OnImportacionAplicacionPropertyChanged), "ImportacionAplicacion", ImportacionEntity.Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion, true, _alreadyFetchedImportacionAplicacion, New String() { })
			End If
		End Sub

		''' <summary> Handles property change notifications which are sent from syncable related entities.</summary>
		Private Sub OnImportacionAplicacionPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		Private Sub DesetupSyncUsuario(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' Resets Idusuario only when resetFKFields is True; the member is cleared in either
			' case.
			MyBase.PerformDesetupSyncRelatedEntity(_usuario, New PropertyChangedEventHandler(AddressOf OnUsuarioPropertyChanged), "Usuario", ImportacionEntity.Relations.UsuarioEntityUsingIdusuario, true, signalRelatedEntity, "Importacion", resetFKFields, New Integer() { CInt(ImportacionFieldIndex.Idusuario) })
			_usuario = Nothing
		End Sub 

		Private Sub SetupSyncUsuario(ByVal relatedEntity As IEntity)
			' The same instance again does nothing.
			If Not _usuario Is relatedEntity Then
				' The old user is signalled and the FK reset before the new one is attached.
				DesetupSyncUsuario(true, true)
				_usuario = CType(relatedEntity, UsuarioEntity)
				MyBase.PerformSetupSyncRelatedEntity( _usuario, New PropertyChangedEventHandler(AddressOf OnUsuarioPropertyChanged), "Usuario", ImportacionEntity.Relations.UsuarioEntityUsingIdusuario, true, _alreadyFetchedUsuario, New String() { })
			End If
		End Sub

		''' <summary> Handles property change notifications which are sent from syncable related entities.</summary>
		Private Sub OnUsuarioPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			Select Case e.PropertyName
				Case Else
			End Select
		End Sub

		''' <summary> Fetches the entity with the PK specified by the parameter id without any concurrency</summary>
		''' <param name="idImportacion">PK value for Importacion which data should be fetched into this Importacion object</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		''' <param name="contextToUse">The context to use for this fetch, can be null</param>
		''' <param name="excludedIncludedFields">The IncludeExcludeList to use for this fetch, can be null</param>
		''' <returns>true if successful, false otherwise</returns>
		Private Function Fetch(ByVal idImportacion As Integer, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Dim toReturn As Boolean
			Try
				' OnFetch and OnFetchComplete bracket the DAO call.
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' Field 0 is the PK. The requested value is forced into it so FetchExisting reads
				' the record by that value.
				DirectCast(Fields(0), IEntityFieldCore).ForcedCurrentValueWrite(idImportacion)
				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' True only if FetchExisting left the fields in the Fetched state.
				toReturn = Fields.State = EntityState.Fetched ' the fetch code will have changed this.
			Finally
				' OnFetchComplete runs even when the DAO throws; the exception still propagates
				' and no value is returned.
				OnFetchComplete()
			End Try
			Return toReturn
		End Function

		''' <summary> Creates a new instance of the DAO class for this entity, or returns the DAO instance to use from the context.</summary>
		''' <returns>The DAO instance to use for data access</returns>
		Protected Overrides Function CreateDAOInstance() As IDao
			Return DAOFactory.CreateImportacionDAO()
		End Function

		''' <summary> Creates the related entity factory.</summary>
		''' <returns>The requested related entity factory.</returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ImportacionEntityFactory()
		End Function

#Region "Class Property Declarations"
		''' <summary>Returns the relations of the entity, as an instance of a class which implements the RelationFactory interface. It will return the relations
		''' specified for Importacion itself, not the relations of any subtype specified in an InheritanceHierarchy.</summary>
		Public Shared ReadOnly Property Relations() As ImportacionRelations
			Get
				' A new relations object is built on each call.
				Return New ImportacionRelations()
			End Get
		End Property

		''' <summary> Gets the custom properties hashtable of this entity type</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				' This dictionary is shared, so a change made through it applies to every
				' ImportacionEntity.
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathApunte() As IPrefetchPathElement
			Get
				' Index 0 relies on the "Apunte" case in GetRelationsForField adding exactly one
				' relation.
				return new PrefetchPathElement(New ApunteCollection(), CType(GetRelationsForField("Apunte")(0), IEntityRelation), CInt(CysaTo.EntityType.ImportacionEntity), 4, 0, Nothing, Nothing, Nothing, "Apunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathCliente() As IPrefetchPathElement
			Get
				' Index 0 relies on the "Cliente" case adding exactly one relation.
				return new PrefetchPathElement(New ClienteCollection(), CType(GetRelationsForField("Cliente")(0), IEntityRelation), CInt(CysaTo.EntityType.ImportacionEntity), 10, 0, Nothing, Nothing, Nothing, "Cliente", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedor() As IPrefetchPathElement
			Get
				' Index 0 relies on the "Proveedor" case adding exactly one relation.
				return new PrefetchPathElement(New ProveedorCollection(), CType(GetRelationsForField("Proveedor")(0), IEntityRelation), CInt(CysaTo.EntityType.ImportacionEntity), 31, 0, Nothing, Nothing, Nothing, "Proveedor", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteEstatusCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relation as IEntityRelation = ImportacionEntity.Relations.ApunteEntityUsingIdImpExt
				' The alias "Apunte_" on the Apunte side matches the alias that
				' GetRelationsForField uses for the second hop.
				relation.SetAliases(String.Empty, "Apunte_")
				' The full two-hop set from GetRelationsForField is handed over along with this
				' first hop.
				return new PrefetchPathElement(New ApunteEstatusCollection(), relation, CInt(CysaTo.EntityType.ImportacionEntity), 5, 0, Nothing, Nothing, GetRelationsForField("ApunteEstatusCollectionViaApunte"), "ApunteEstatusCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relation as IEntityRelation = ImportacionEntity.Relations.ApunteEntityUsingIdImpExt
				relation.SetAliases(String.Empty, "Apunte_")
				return new PrefetchPathElement(New ApunteTipoCollection(), relation, CInt(CysaTo.EntityType.ImportacionEntity), 6, 0, Nothing, Nothing, GetRelationsForField("ApunteTipoCollectionViaApunte"), "ApunteTipoCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relation as IEntityRelation = ImportacionEntity.Relations.ApunteEntityUsingIdImpExt
				relation.SetAliases(String.Empty, "Apunte_")
				return new PrefetchPathElement(New ClienteCollection(), relation, CInt(CysaTo.EntityType.ImportacionEntity), 10, 0, Nothing, Nothing, GetRelationsForField("ClienteCollectionViaApunte"), "ClienteCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaCliente() As IPrefetchPathElement
			Get
				Dim relation as IEntityRelation = ImportacionEntity.Relations.ClienteEntityUsingIdImpExt
				' The alias "Cliente_" matches the one in the "EmpresaCollectionViaCliente"
				' relation set.
				relation.SetAliases(String.Empty, "Cliente_")
				return new PrefetchPathElement(New EmpresaCollection(), relation, CInt(CysaTo.EntityType.ImportacionEntity), 17, 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaCliente"), "EmpresaCollectionViaCliente", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaProveedor() As IPrefetchPathElement
			Get
				Dim relation as IEntityRelation = ImportacionEntity.Relations.ProveedorEntityUsingIdImpExt
				' The alias "Proveedor_" matches the one in the "EmpresaCollectionViaProveedor"
				' relation set.
				relation.SetAliases(String.Empty, "Proveedor_")
				return new PrefetchPathElement(New EmpresaCollection(), relation, CInt(CysaTo.EntityType.ImportacionEntity), 17, 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaProveedor"), "EmpresaCollectionViaProveedor", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relation as IEntityRelation = ImportacionEntity.Relations.ApunteEntityUsingIdImpExt
				relation.SetAliases(String.Empty, "Apunte_")
				return new PrefetchPathElement(New EmpresaCollection(), relation, CInt(CysaTo.EntityType.ImportacionEntity), 17, 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaApunte"), "EmpresaCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte_() As IPrefetchPathElement
			Get
				Dim relation as IEntityRelation = ImportacionEntity.Relations.ApunteEntityUsingIdImpExt
				relation.SetAliases(String.Empty, "Apunte_")
				return new PrefetchPathElement(New EntidadCollection(), relation, CInt(CysaTo.EntityType.ImportacionEntity), 19, 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaApunte_"), "EntidadCollectionViaApunte_", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relation as IEntityRelation = ImportacionEntity.Relations.ApunteEntityUsingIdImpExt
				relation.SetAliases(String.Empty, "Apunte_")
				return new PrefetchPathElement(New EntidadCollection(), relation, CInt(CysaTo.EntityType.ImportacionEntity), 19, 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaApunte"), "EntidadCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathPlanCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relation as IEntityRelation = ImportacionEntity.Relations.ApunteEntityUsingIdImpExt
				relation.SetAliases(String.Empty, "Apunte_")
				return new PrefetchPathElement(New PlanCollection(), relation, CInt(CysaTo.EntityType.ImportacionEntity), 29, 0, Nothing, Nothing, GetRelationsForField("PlanCollectionViaApunte"), "PlanCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relation as IEntityRelation = ImportacionEntity.Relations.ApunteEntityUsingIdImpExt
				relation.SetAliases(String.Empty, "Apunte_")
				return new PrefetchPathElement(New ProveedorCollection(), relation, CInt(CysaTo.EntityType.ImportacionEntity), 31, 0, Nothing, Nothing, GetRelationsForField("ProveedorCollectionViaApunte"), "ProveedorCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				' The n:1 paths also carry a collection type; index 0 is the single relation from
				' the "Empresa" case.
				return new PrefetchPathElement(New EmpresaCollection(), CType(GetRelationsForField("Empresa")(0), IEntityRelation), CInt(CysaTo.EntityType.ImportacionEntity), 17, 0, Nothing, Nothing, Nothing, "Empresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathImportacionAplicacion() As IPrefetchPathElement
			Get
				' Index 0 is the single relation from the "ImportacionAplicacion" case.
				return new PrefetchPathElement(New ImportacionAplicacionCollection(), CType(GetRelationsForField("ImportacionAplicacion")(0), IEntityRelation), CInt(CysaTo.EntityType.ImportacionEntity), 24, 0, Nothing, Nothing, Nothing, "ImportacionAplicacion", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns a new IPrefetchPathElement instance which can be used to eagerly fetch the related entity(ies) from the database. The IPrefetchPathElement instance
		''' returned takes along any filters specified for the relation represented by the call to this property.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuario() As IPrefetchPathElement
			Get
				' Index 0 is the single relation from the "Usuario" case.
				return new PrefetchPathElement(New UsuarioCollection(), CType(GetRelationsForField("Usuario")(0), IEntityRelation), CInt(CysaTo.EntityType.ImportacionEntity), 32, 0, Nothing, Nothing, Nothing, "Usuario", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary> The LLBLGen Pro Runtime Library identifier </summary>
		<Browsable(false), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				' Returned as this entity type's identifier; the same string appears in
				' GetRelationsForField aliases as "ImportacionEntity__".
				Return "ImportacionEntity"
			End Get
		End Property 

		''' <summary> Gets the custom properties hashtable of this entity instance</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				' Returns the same shared dictionary as CustomProperties.
				Return ImportacionEntity.CustomProperties
			End Get
		End Property

		''' <summary> Gets the custom properties hashtable per field of this entity type</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary> Gets the custom properties hashtable per field of this entity type </summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				' Returns the same shared dictionary as FieldsCustomProperties.
				Return ImportacionEntity.FieldsCustomProperties
			End Get
		End Property		

		''' <summary> The IdImportacion property of the Entity Importacion</summary>
		''' <remarks>Mapped on  table field: "Importacion"."idImportacion".<br/>Table field type characteristics (type, precision, scale, length): Int, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, true, true</remarks>
		Public Overridable Property IdImportacion() As Integer
			Get
				Return CType(GetValue(ImportacionFieldIndex.IdImportacion, True), Integer)
			End Get
			Set (byval value As Integer)
				SetValue(ImportacionFieldIndex.IdImportacion, value, True)
			End Set
		End Property
		''' <summary> The Idempresa property of the Entity Importacion</summary>
		''' <remarks>Mapped on  table field: "Importacion"."idempresa".<br/>Table field type characteristics (type, precision, scale, length): Int, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Idempresa() As Integer
			Get
				Return CType(GetValue(ImportacionFieldIndex.Idempresa, True), Integer)
			End Get
			Set (byval value As Integer)
				' Idempresa is the FK of the Empresa relation. Per
				' PerformDesyncSetupFKFieldChange, a changed value drops the held company, which
				' is then reloaded on next read.
				SetValue(ImportacionFieldIndex.Idempresa, value, True)
			End Set
		End Property
		''' <summary> The IdimportacionAplicacion property of the Entity Importacion</summary>
		''' <remarks>Mapped on  table field: "Importacion"."idimportacionAplicacion".<br/>Table field type characteristics (type, precision, scale, length): Int, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property IdimportacionAplicacion() As Integer
			Get
				Return CType(GetValue(ImportacionFieldIndex.IdimportacionAplicacion, True), Integer)
			End Get
			Set (byval value As Integer)
				' The FK of the ImportacionAplicacion relation; a changed value leads to the same
				' reload on next read.
				SetValue(ImportacionFieldIndex.IdimportacionAplicacion, value, True)
			End Set
		End Property
		''' <summary> The Idusuario property of the Entity Importacion</summary>
		''' <remarks>Mapped on  table field: "Importacion"."idusuario".<br/>Table field type characteristics (type, precision, scale, length): Int, 10, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property Idusuario() As Integer
			Get
				Return CType(GetValue(ImportacionFieldIndex.Idusuario, True), Integer)
			End Get
			Set (byval value As Integer)
				' The FK of the Usuario relation; a changed value leads to the same reload on next
				' read.
				SetValue(ImportacionFieldIndex.Idusuario, value, True)
			End Set
		End Property
		''' <summary> The FechaImportacion property of the Entity Importacion</summary>
		''' <remarks>Mapped on  table field: "Importacion"."fechaImportacion".<br/>Table field type characteristics (type, precision, scale, length): DateTime, 0, 0, 0.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property FechaImportacion() As Date
			Get
				Return CType(GetValue(ImportacionFieldIndex.FechaImportacion, True), Date)
			End Get
			Set (byval value As Date)
				SetValue(ImportacionFieldIndex.FechaImportacion, value, True)
			End Set
		End Property
		''' <summary> The NombreArchivoImportacion property of the Entity Importacion</summary>
		''' <remarks>Mapped on  table field: "Importacion"."nombreArchivoImportacion".<br/>Table field type characteristics (type, precision, scale, length): VarChar, 255, 0, 255.<br/>Table field behavior characteristics (is nullable, is PK, is identity): false, false, false</remarks>
		Public Overridable Property NombreArchivoImportacion() As String
			Get
				Return CType(GetValue(ImportacionFieldIndex.NombreArchivoImportacion, True), String)
			End Get
			Set (byval value As String)
				SetValue(ImportacionFieldIndex.NombreArchivoImportacion, value, True)
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'ApunteEntity' using a relation of type '1:n'</summary>
		Public Overridable ReadOnly Property Apunte() As CysaTo.CollectionClasses.ApunteCollection
			Get
				' The first read can query the database; later reads return the cached collection
				' unless AlwaysFetchApunte is set.
				Return GetMultiApunte(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchApunte() As Boolean
			Get
				Return _alwaysFetchApunte
			End Get
			Set (Value As Boolean)
				_alwaysFetchApunte = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedApunte() As Boolean
			Get
				Return _alreadyFetchedApunte
			End Get
			Set (Value As Boolean)
				' Going from True to False clears the loaded rows, so the next read queries again.
				' Any other change only stores the flag.
				If _alreadyFetchedApunte AndAlso Not value AndAlso (_apunte IsNot Nothing) Then
					_apunte.Clear()
				End If
				_alreadyFetchedApunte = Value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'ClienteEntity' using a relation of type '1:n'</summary>
		Public Overridable ReadOnly Property Cliente() As CysaTo.CollectionClasses.ClienteCollection
			Get
				Return GetMultiCliente(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchCliente() As Boolean
			Get
				Return _alwaysFetchCliente
			End Get
			Set (Value As Boolean)
				_alwaysFetchCliente = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedCliente() As Boolean
			Get
				Return _alreadyFetchedCliente
			End Get
			Set (Value As Boolean)
				' Going from True to False clears the loaded customers.
				If _alreadyFetchedCliente AndAlso Not value AndAlso (_cliente IsNot Nothing) Then
					_cliente.Clear()
				End If
				_alreadyFetchedCliente = Value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'ProveedorEntity' using a relation of type '1:n'</summary>
		Public Overridable ReadOnly Property Proveedor() As CysaTo.CollectionClasses.ProveedorCollection
			Get
				Return GetMultiProveedor(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchProveedor() As Boolean
			Get
				Return _alwaysFetchProveedor
			End Get
			Set (Value As Boolean)
				_alwaysFetchProveedor = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedProveedor() As Boolean
			Get
				Return _alreadyFetchedProveedor
			End Get
			Set (Value As Boolean)
				' Going from True to False clears the loaded suppliers.
				If _alreadyFetchedProveedor AndAlso Not value AndAlso (_proveedor IsNot Nothing) Then
					_proveedor.Clear()
				End If
				_alreadyFetchedProveedor = Value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'ApunteEstatusEntity' using a relation of type 'm:n' through type 'Apunte'</summary>
		Public Overridable ReadOnly Property ApunteEstatusCollectionViaApunte() As CysaTo.CollectionClasses.ApunteEstatusCollection
			Get
				Return GetMultiApunteEstatusCollectionViaApunte(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteEstatusCollectionViaApunte
			End Get
			Set (Value As Boolean)
				_alwaysFetchApunteEstatusCollectionViaApunte = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedApunteEstatusCollectionViaApunte
			End Get
			Set (Value As Boolean)
				' Going from True to False clears the view, so the next read runs the join again.
				If _alreadyFetchedApunteEstatusCollectionViaApunte AndAlso Not value AndAlso (_apunteEstatusCollectionViaApunte IsNot Nothing) Then
					_apunteEstatusCollectionViaApunte.Clear()
				End If
				_alreadyFetchedApunteEstatusCollectionViaApunte = Value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'ApunteTipoEntity' using a relation of type 'm:n' through type 'Apunte'</summary>
		Public Overridable ReadOnly Property ApunteTipoCollectionViaApunte() As CysaTo.CollectionClasses.ApunteTipoCollection
			Get
				Return GetMultiApunteTipoCollectionViaApunte(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchApunteTipoCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteTipoCollectionViaApunte
			End Get
			Set (Value As Boolean)
				_alwaysFetchApunteTipoCollectionViaApunte = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedApunteTipoCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedApunteTipoCollectionViaApunte
			End Get
			Set (Value As Boolean)
				If _alreadyFetchedApunteTipoCollectionViaApunte AndAlso Not value AndAlso (_apunteTipoCollectionViaApunte IsNot Nothing) Then
					_apunteTipoCollectionViaApunte.Clear()
				End If
				_alreadyFetchedApunteTipoCollectionViaApunte = Value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n' through type 'Apunte'</summary>
		Public Overridable ReadOnly Property ClienteCollectionViaApunte() As CysaTo.CollectionClasses.ClienteCollection
			Get
				Return GetMultiClienteCollectionViaApunte(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchClienteCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchClienteCollectionViaApunte
			End Get
			Set (Value As Boolean)
				_alwaysFetchClienteCollectionViaApunte = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedClienteCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedClienteCollectionViaApunte
			End Get
			Set (Value As Boolean)
				If _alreadyFetchedClienteCollectionViaApunte AndAlso Not value AndAlso (_clienteCollectionViaApunte IsNot Nothing) Then
					_clienteCollectionViaApunte.Clear()
				End If
				_alreadyFetchedClienteCollectionViaApunte = Value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n' through type 'Cliente'</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaCliente() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaCliente(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaCliente() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaCliente
			End Get
			Set (Value As Boolean)
				_alwaysFetchEmpresaCollectionViaCliente = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaCliente() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaCliente
			End Get
			Set (Value As Boolean)
				If _alreadyFetchedEmpresaCollectionViaCliente AndAlso Not value AndAlso (_empresaCollectionViaCliente IsNot Nothing) Then
					_empresaCollectionViaCliente.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaCliente = Value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n' through type 'Proveedor'</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaProveedor() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaProveedor(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaProveedor() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaProveedor
			End Get
			Set (Value As Boolean)
				_alwaysFetchEmpresaCollectionViaProveedor = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaProveedor() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaProveedor
			End Get
			Set (Value As Boolean)
				If _alreadyFetchedEmpresaCollectionViaProveedor AndAlso Not value AndAlso (_empresaCollectionViaProveedor IsNot Nothing) Then
					_empresaCollectionViaProveedor.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaProveedor = Value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n' through type 'Apunte'</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaApunte() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaApunte(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaApunte
			End Get
			Set (Value As Boolean)
				_alwaysFetchEmpresaCollectionViaApunte = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaApunte
			End Get
			Set (Value As Boolean)
				If _alreadyFetchedEmpresaCollectionViaApunte AndAlso Not value AndAlso (_empresaCollectionViaApunte IsNot Nothing) Then
					_empresaCollectionViaApunte.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaApunte = Value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n' through type 'Apunte'</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaApunte_() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaApunte_(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaApunte_() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaApunte_
			End Get
			Set (Value As Boolean)
				_alwaysFetchEntidadCollectionViaApunte_ = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaApunte_() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaApunte_
			End Get
			Set (Value As Boolean)
				If _alreadyFetchedEntidadCollectionViaApunte_ AndAlso Not value AndAlso (_entidadCollectionViaApunte_ IsNot Nothing) Then
					_entidadCollectionViaApunte_.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaApunte_ = Value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n' through type 'Apunte'</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaApunte() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaApunte(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaApunte
			End Get
			Set (Value As Boolean)
				_alwaysFetchEntidadCollectionViaApunte = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaApunte
			End Get
			Set (Value As Boolean)
				If _alreadyFetchedEntidadCollectionViaApunte AndAlso Not value AndAlso (_entidadCollectionViaApunte IsNot Nothing) Then
					_entidadCollectionViaApunte.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaApunte = Value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'PlanEntity' using a relation of type 'm:n' through type 'Apunte'</summary>
		Public Overridable ReadOnly Property PlanCollectionViaApunte() As CysaTo.CollectionClasses.PlanCollection
			Get
				Return GetMultiPlanCollectionViaApunte(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchPlanCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchPlanCollectionViaApunte
			End Get
			Set (Value As Boolean)
				_alwaysFetchPlanCollectionViaApunte = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedPlanCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedPlanCollectionViaApunte
			End Get
			Set (Value As Boolean)
				If _alreadyFetchedPlanCollectionViaApunte AndAlso Not value AndAlso (_planCollectionViaApunte IsNot Nothing) Then
					_planCollectionViaApunte.Clear()
				End If
				_alreadyFetchedPlanCollectionViaApunte = Value
			End Set
		End Property

		''' <summary> Retrieves all related entities of type 'ProveedorEntity' using a relation of type 'm:n' through type 'Apunte'</summary>
		Public Overridable ReadOnly Property ProveedorCollectionViaApunte() As CysaTo.CollectionClasses.ProveedorCollection
			Get
				Return GetMultiProveedorCollectionViaApunte(false)
			End Get
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchProveedorCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchProveedorCollectionViaApunte
			End Get
			Set (Value As Boolean)
				_alwaysFetchProveedorCollectionViaApunte = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedProveedorCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedProveedorCollectionViaApunte
			End Get
			Set (Value As Boolean)
				If _alreadyFetchedProveedorCollectionViaApunte AndAlso Not value AndAlso (_proveedorCollectionViaApunte IsNot Nothing) Then
					_proveedorCollectionViaApunte.Clear()
				End If
				_alreadyFetchedProveedorCollectionViaApunte = Value
			End Set
		End Property

		''' <summary> Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'n:1'</summary>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		<Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				' The first read can query the database; see GetSingleEmpresa for what a missing
				' row yields.
				Return GetSingleEmpresa(false)
			End Get
			Set (Value As EmpresaEntity)
				' During deserialization the relation is wired directly, without calling into the
				' company.
				If MyBase.IsDeserializing Then
					SetupSyncEmpresa(value)
				Else
					If value Is Nothing Then
						If Not _empresa Is Nothing Then
							' Clearing is delegated to the current company's UnsetRelatedEntity.
							' When no company is held, nothing happens.
							_empresa.UnsetRelatedEntity(Me, "Importacion")
						End If
					Else
						If Not _empresa Is value Then
							' Assigning is delegated to the new company's SetRelatedEntity. The
							' same instance again is a no-op.
							value.SetRelatedEntity(Me, "Importacion")
						End If
					End If
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return _alwaysFetchEmpresa
			End Get
			Set (Value As Boolean)
				_alwaysFetchEmpresa = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return _alreadyFetchedEmpresa
			End Get
			Set (Value As Boolean)
				' Going from True to False drops the held company, so the next read loads it again
				' by Idempresa.
				If _alreadyFetchedEmpresa AndAlso Not value Then
					DesetupSyncEmpresa(True, False)
				End If
				_alreadyFetchedEmpresa = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return _empresaReturnsNewIfNotFound
			End Get
			Set (Value As Boolean)
				_empresaReturnsNewIfNotFound = Value
			End Set
		End Property


		''' <summary> Retrieves the related entity of type 'ImportacionAplicacionEntity', using a relation of type 'n:1'</summary>
		<Browsable(False)> _
		Public Overridable Property ImportacionAplicacion() As ImportacionAplicacionEntity
			Get
				Return GetSingleImportacionAplicacion(false)
			End Get
			Set (Value As ImportacionAplicacionEntity)
				' During deserialization the relation is wired directly, without calling into the
				' application.
				If MyBase.IsDeserializing Then
					SetupSyncImportacionAplicacion(value)
				Else
					If value Is Nothing Then
						If Not _importacionAplicacion Is Nothing Then
							' Clearing is delegated to the current application; nothing happens
							' when none is held.
							_importacionAplicacion.UnsetRelatedEntity(Me, "Importacion")
						End If
					Else
						If Not _importacionAplicacion Is value Then
							' Assigning is delegated to the new application; the same instance
							' again is a no-op.
							value.SetRelatedEntity(Me, "Importacion")
						End If
					End If
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchImportacionAplicacion() As Boolean
			Get
				Return _alwaysFetchImportacionAplicacion
			End Get
			Set (Value As Boolean)
				_alwaysFetchImportacionAplicacion = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedImportacionAplicacion() As Boolean
			Get
				Return _alreadyFetchedImportacionAplicacion
			End Get
			Set (Value As Boolean)
				' Going from True to False drops the held application, so the next read reloads
				' it.
				If _alreadyFetchedImportacionAplicacion AndAlso Not value Then
					DesetupSyncImportacionAplicacion(True, False)
				End If
				_alreadyFetchedImportacionAplicacion = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property ImportacionAplicacionReturnsNewIfNotFound() As Boolean
			Get
				Return _importacionAplicacionReturnsNewIfNotFound
			End Get
			Set (Value As Boolean)
				_importacionAplicacionReturnsNewIfNotFound = Value
			End Set
		End Property


		''' <summary> Retrieves the related entity of type 'UsuarioEntity', using a relation of type 'n:1'</summary>
		<Browsable(False)> _
		Public Overridable Property Usuario() As UsuarioEntity
			Get
				Return GetSingleUsuario(false)
			End Get
			Set (Value As UsuarioEntity)
				' During deserialization the relation is wired directly, without calling into the
				' user.
				If MyBase.IsDeserializing Then
					SetupSyncUsuario(value)
				Else
					If value Is Nothing Then
						If Not _usuario Is Nothing Then
							' Clearing is delegated to the current user; nothing happens when none
							' is held.
							_usuario.UnsetRelatedEntity(Me, "Importacion")
						End If
					Else
						If Not _usuario Is value Then
							' Assigning is delegated to the new user; the same instance again is a
							' no-op.
							value.SetRelatedEntity(Me, "Importacion")
						End If
					End If
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlwaysFetchUsuario() As Boolean
			Get
				Return _alwaysFetchUsuario
			End Get
			Set (Value As Boolean)
				_alwaysFetchUsuario = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property AlreadyFetchedUsuario() As Boolean
			Get
				Return _alreadyFetchedUsuario
			End Get
			Set (Value As Boolean)
				' Going from True to False drops the held user, so the next read reloads it.
				If _alreadyFetchedUsuario AndAlso Not value Then
					DesetupSyncUsuario(True, False)
				End If
				_alreadyFetchedUsuario = Value
			End Set
		End Property

		<Browsable(False)> _
		Public Property UsuarioReturnsNewIfNotFound() As Boolean
			Get
				Return _usuarioReturnsNewIfNotFound
			End Get
			Set (Value As Boolean)
				_usuarioReturnsNewIfNotFound = Value
			End Set
		End Property


		<Browsable(false), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType
			Get
				Return SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None
			End Get
		End Property

		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return false
			End Get
		End Property

		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(CysaTo.EntityType.ImportacionEntity)
			End Get
		End Property
#End Region


		''' <summary>Member names class to enable type checked member name referal. This means
		''' that the usage of this class provides type safety.
		''' </summary>
		Public NotInheritable Class MemberNames
			''' <summary>Member name Empresa </summary>
			Public Shared ReadOnly Empresa As String = "Empresa"
			''' <summary>Member name ImportacionAplicacion </summary>
			Public Shared ReadOnly ImportacionAplicacion As String = "ImportacionAplicacion"
			''' <summary>Member name Usuario </summary>
			Public Shared ReadOnly Usuario As String = "Usuario"
			''' <summary>Member name Apunte </summary>
			Public Shared ReadOnly Apunte As String = "Apunte"
			''' <summary>Member name Cliente </summary>
			Public Shared ReadOnly Cliente As String = "Cliente"
			''' <summary>Member name Proveedor </summary>
			Public Shared ReadOnly Proveedor As String = "Proveedor"
			''' <summary>Member name ApunteEstatusCollectionViaApunte </summary>
			Public Shared ReadOnly ApunteEstatusCollectionViaApunte As String = "ApunteEstatusCollectionViaApunte"
			''' <summary>Member name ApunteTipoCollectionViaApunte </summary>
			Public Shared ReadOnly ApunteTipoCollectionViaApunte As String = "ApunteTipoCollectionViaApunte"
			''' <summary>Member name ClienteCollectionViaApunte </summary>
			Public Shared ReadOnly ClienteCollectionViaApunte As String = "ClienteCollectionViaApunte"
			''' <summary>Member name EmpresaCollectionViaCliente </summary>
			Public Shared ReadOnly EmpresaCollectionViaCliente As String = "EmpresaCollectionViaCliente"
			''' <summary>Member name EmpresaCollectionViaProveedor </summary>
			Public Shared ReadOnly EmpresaCollectionViaProveedor As String = "EmpresaCollectionViaProveedor"
			''' <summary>Member name EmpresaCollectionViaApunte </summary>
			Public Shared ReadOnly EmpresaCollectionViaApunte As String = "EmpresaCollectionViaApunte"
			''' <summary>Member name EntidadCollectionViaApunte_ </summary>
			Public Shared ReadOnly EntidadCollectionViaApunte_ As String = "EntidadCollectionViaApunte_"
			''' <summary>Member name EntidadCollectionViaApunte </summary>
			Public Shared ReadOnly EntidadCollectionViaApunte As String = "EntidadCollectionViaApunte"
			''' <summary>Member name PlanCollectionViaApunte </summary>
			Public Shared ReadOnly PlanCollectionViaApunte As String = "PlanCollectionViaApunte"
			''' <summary>Member name ProveedorCollectionViaApunte </summary>
			Public Shared ReadOnly ProveedorCollectionViaApunte As String = "ProveedorCollectionViaApunte"

			''' <summary>
			''' Private so that the class holds only its shared names, which must equal the Case
			''' labels used for the relations above.
			''' </summary>
			Private Sub New()
			End Sub
		End Class
	End Class
End Namespace
