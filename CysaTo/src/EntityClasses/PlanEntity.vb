Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.ComponentModel
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses
Imports CysaTo.HelperClasses
Imports CysaTo.DaoClasses
Imports CysaTo.FactoryClasses

Namespace EntityClasses
	''' <summary>
	''' Entity class which represents the entity 'Plan'. <br/><br/>
	''' 
	''' </summary>
	<Serializable()> _
	Public Class PlanEntity
		Inherits CommonEntityBase

#Region "Class Member Declarations"
		''' <summary>
		''' A Plan row has six m:1 relations (ApunteTipo, PlanFrecuenciaTipo, EntidadDestino,
		''' Empresa, Cliente, Proveedor) and one 1:n relation (Apunte). It also has eight m:n
		''' collections reached through Apunte. Every relation has an alwaysFetch flag and an
		''' alreadyFetched flag; each m:1 relation also has a returnsNewIfNotFound flag. Collection
		''' members are never Nothing after construction, but m:1 members may be.
		''' </summary>
		Private WithEvents _apunte As CysaTo.CollectionClasses.ApunteCollection
		Private _alwaysFetchApunte, _alreadyFetchedApunte As Boolean
		Private WithEvents _apunteEstatusCollectionViaApunte As CysaTo.CollectionClasses.ApunteEstatusCollection
		Private _alwaysFetchApunteEstatusCollectionViaApunte, _alreadyFetchedApunteEstatusCollectionViaApunte As Boolean
		Private WithEvents _apunteTipoCollectionViaApunte As CysaTo.CollectionClasses.ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaApunte, _alreadyFetchedApunteTipoCollectionViaApunte As Boolean
		Private WithEvents _clienteCollectionViaApunte As CysaTo.CollectionClasses.ClienteCollection
		Private _alwaysFetchClienteCollectionViaApunte, _alreadyFetchedClienteCollectionViaApunte As Boolean
		Private WithEvents _empresaCollectionViaApunte As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaApunte, _alreadyFetchedEmpresaCollectionViaApunte As Boolean
		''' <summary>
		''' Reached through Apunte.IdentidadDestino.
		''' </summary>
		Private WithEvents _entidadCollectionViaApunte As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte, _alreadyFetchedEntidadCollectionViaApunte As Boolean
		''' <summary>
		''' Same entity type as the field above but reached through Apunte.IdentidadOrigen. Each
		''' field has its own flags and its own serialization keys.
		''' </summary>
		Private WithEvents _entidadCollectionViaApunte_ As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte_, _alreadyFetchedEntidadCollectionViaApunte_ As Boolean
		Private WithEvents _importacionCollectionViaApunte As CysaTo.CollectionClasses.ImportacionCollection
		Private _alwaysFetchImportacionCollectionViaApunte, _alreadyFetchedImportacionCollectionViaApunte As Boolean
		Private WithEvents _proveedorCollectionViaApunte As CysaTo.CollectionClasses.ProveedorCollection
		Private _alwaysFetchProveedorCollectionViaApunte, _alreadyFetchedProveedorCollectionViaApunte As Boolean
		''' <summary>
		''' The returnsNewIfNotFound flags start True in InitClassMembers, so by default a missing
		''' related row yields an empty entity instead of Nothing.
		''' </summary>
		Private WithEvents _apunteTipo As ApunteTipoEntity
		Private _alwaysFetchApunteTipo, _alreadyFetchedApunteTipo, _apunteTipoReturnsNewIfNotFound As Boolean
		Private WithEvents _cliente As ClienteEntity
		Private _alwaysFetchCliente, _alreadyFetchedCliente, _clienteReturnsNewIfNotFound As Boolean
		Private WithEvents _empresa As EmpresaEntity
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		Private WithEvents _entidadDestino As EntidadEntity
		Private _alwaysFetchEntidadDestino, _alreadyFetchedEntidadDestino, _entidadDestinoReturnsNewIfNotFound As Boolean
		Private WithEvents _planFrecuenciaTipo As PlanFrecuenciaTipoEntity
		Private _alwaysFetchPlanFrecuenciaTipo, _alreadyFetchedPlanFrecuenciaTipo, _planFrecuenciaTipoReturnsNewIfNotFound As Boolean
		Private WithEvents _proveedor As ProveedorEntity
		Private _alwaysFetchProveedor, _alreadyFetchedProveedor, _proveedorReturnsNewIfNotFound As Boolean

#End Region

		''' <summary>All names of fields mapped onto a relation. Usable for in-memory filtering</summary>
		Public NotInheritable Class MemberNames
			Private Sub New()
			End Sub
			''' <summary>
			''' These strings must equal the Case labels in GetRelationsForField and
			''' SetRelatedEntityProperty and the keys in GetRelatedData. Renaming one without the
			''' others makes lookups by name find nothing.
			''' </summary>
			Public Shared ReadOnly ApunteTipo As String = "ApunteTipo"
			Public Shared ReadOnly Cliente As String = "Cliente"
			Public Shared ReadOnly Empresa As String = "Empresa"
			Public Shared ReadOnly EntidadDestino As String = "EntidadDestino"
			Public Shared ReadOnly PlanFrecuenciaTipo As String = "PlanFrecuenciaTipo"
			Public Shared ReadOnly Proveedor As String = "Proveedor"
			Public Shared ReadOnly Apunte As String = "Apunte"
			Public Shared ReadOnly ApunteEstatusCollectionViaApunte As String = "ApunteEstatusCollectionViaApunte"
			Public Shared ReadOnly ApunteTipoCollectionViaApunte As String = "ApunteTipoCollectionViaApunte"
			Public Shared ReadOnly ClienteCollectionViaApunte As String = "ClienteCollectionViaApunte"
			Public Shared ReadOnly EmpresaCollectionViaApunte As String = "EmpresaCollectionViaApunte"
			Public Shared ReadOnly EntidadCollectionViaApunte As String = "EntidadCollectionViaApunte"
			Public Shared ReadOnly EntidadCollectionViaApunte_ As String = "EntidadCollectionViaApunte_"
			Public Shared ReadOnly ImportacionCollectionViaApunte As String = "ImportacionCollectionViaApunte"
			Public Shared ReadOnly ProveedorCollectionViaApunte As String = "ProveedorCollectionViaApunte"
		End Class

#Region "Static CustomProperty Hashtable member and accessor, for CustomProperties and FieldsCustomProperties"
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary> SetupCustomPropertyHashtables sets up the custom property hashtables.</summary>
		Shared Sub New()
			' Runs once for the type. The dictionaries it builds are shared by every PlanEntity
			' instance.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>CTor</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idplan">PK value for Plan which data should be fetched into this Plan object</param>
		Public Sub New(ByVal idplan As System.Int32)
			Me.InitClassFetch(idplan, Nothing, Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idplan">PK value for Plan which data should be fetched into this Plan object</param>
		''' <remarks>Prefetch path elements are used to eager fetch entities which are related to this entity. Use the PrefetchPathXXX
		''' properties available in this class to obtain prefetch path elements.</remarks>
		Public Sub New(ByVal idplan As System.Int32, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath)
			Me.InitClassFetch(idplan, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idplan">PK value for Plan which data should be fetched into this Plan object</param>
		''' <param name="validator">The custom validator object for this PlanEntity</param>
		Public Sub New(ByVal idplan As System.Int32, ByVal validator As SD.LLBLGen.Pro.ORMSupportClasses.IValidator)
			Me.InitClassFetch(idplan, validator, Nothing)
		End Sub

		''' <summary>Private CTor for deserialization</summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' Base state is restored first. Every key read below must have been written by
			' GetObjectData with exactly the same name; a missing key makes GetValue or GetBoolean
			' throw SerializationException.
			MyBase.New(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me._apunte = CType(info.GetValue("_apunte", GetType(CysaTo.CollectionClasses.ApunteCollection)), CysaTo.CollectionClasses.ApunteCollection)
			Me._alwaysFetchApunte = info.GetBoolean("_alwaysFetchApunte")
			Me._alreadyFetchedApunte = info.GetBoolean("_alreadyFetchedApunte")
			Me._apunteEstatusCollectionViaApunte = CType(info.GetValue("_apunteEstatusCollectionViaApunte", GetType(CysaTo.CollectionClasses.ApunteEstatusCollection)), CysaTo.CollectionClasses.ApunteEstatusCollection)
			Me._alwaysFetchApunteEstatusCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteEstatusCollectionViaApunte")
			Me._alreadyFetchedApunteEstatusCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteEstatusCollectionViaApunte")
			Me._apunteTipoCollectionViaApunte = CType(info.GetValue("_apunteTipoCollectionViaApunte", GetType(CysaTo.CollectionClasses.ApunteTipoCollection)), CysaTo.CollectionClasses.ApunteTipoCollection)
			Me._alwaysFetchApunteTipoCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaApunte")
			Me._alreadyFetchedApunteTipoCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaApunte")
			Me._clienteCollectionViaApunte = CType(info.GetValue("_clienteCollectionViaApunte", GetType(CysaTo.CollectionClasses.ClienteCollection)), CysaTo.CollectionClasses.ClienteCollection)
			Me._alwaysFetchClienteCollectionViaApunte = info.GetBoolean("_alwaysFetchClienteCollectionViaApunte")
			Me._alreadyFetchedClienteCollectionViaApunte = info.GetBoolean("_alreadyFetchedClienteCollectionViaApunte")
			Me._empresaCollectionViaApunte = CType(info.GetValue("_empresaCollectionViaApunte", GetType(CysaTo.CollectionClasses.EmpresaCollection)), CysaTo.CollectionClasses.EmpresaCollection)
			Me._alwaysFetchEmpresaCollectionViaApunte = info.GetBoolean("_alwaysFetchEmpresaCollectionViaApunte")
			Me._alreadyFetchedEmpresaCollectionViaApunte = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaApunte")
			Me._entidadCollectionViaApunte = CType(info.GetValue("_entidadCollectionViaApunte", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			Me._alwaysFetchEntidadCollectionViaApunte = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte")
			Me._alreadyFetchedEntidadCollectionViaApunte = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte")
			Me._entidadCollectionViaApunte_ = CType(info.GetValue("_entidadCollectionViaApunte_", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			Me._alwaysFetchEntidadCollectionViaApunte_ = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte_")
			Me._alreadyFetchedEntidadCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte_")
			Me._importacionCollectionViaApunte = CType(info.GetValue("_importacionCollectionViaApunte", GetType(CysaTo.CollectionClasses.ImportacionCollection)), CysaTo.CollectionClasses.ImportacionCollection)
			Me._alwaysFetchImportacionCollectionViaApunte = info.GetBoolean("_alwaysFetchImportacionCollectionViaApunte")
			Me._alreadyFetchedImportacionCollectionViaApunte = info.GetBoolean("_alreadyFetchedImportacionCollectionViaApunte")
			Me._proveedorCollectionViaApunte = CType(info.GetValue("_proveedorCollectionViaApunte", GetType(CysaTo.CollectionClasses.ProveedorCollection)), CysaTo.CollectionClasses.ProveedorCollection)
			Me._alwaysFetchProveedorCollectionViaApunte = info.GetBoolean("_alwaysFetchProveedorCollectionViaApunte")
			Me._alreadyFetchedProveedorCollectionViaApunte = info.GetBoolean("_alreadyFetchedProveedorCollectionViaApunte")
			Me._apunteTipo = CType(info.GetValue("_apunteTipo", GetType(ApunteTipoEntity)), ApunteTipoEntity)
			' Event subscriptions are not part of the serialized data, so the AfterSave handler is
			' attached again to each related entity that came back. Nothing, as written for a plan
			' marked for deletion, is skipped.
			If Not Me._apunteTipo Is Nothing Then
				AddHandler Me._apunteTipo.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._apunteTipoReturnsNewIfNotFound = info.GetBoolean("_apunteTipoReturnsNewIfNotFound")
			Me._alwaysFetchApunteTipo = info.GetBoolean("_alwaysFetchApunteTipo")
			Me._alreadyFetchedApunteTipo = info.GetBoolean("_alreadyFetchedApunteTipo")
			Me._cliente = CType(info.GetValue("_cliente", GetType(ClienteEntity)), ClienteEntity)
			' Reattaches AfterSave for Cliente. Skipped when Nothing was serialized.
			If Not Me._cliente Is Nothing Then
				AddHandler Me._cliente.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._clienteReturnsNewIfNotFound = info.GetBoolean("_clienteReturnsNewIfNotFound")
			Me._alwaysFetchCliente = info.GetBoolean("_alwaysFetchCliente")
			Me._alreadyFetchedCliente = info.GetBoolean("_alreadyFetchedCliente")
			Me._empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			' Reattaches AfterSave for Empresa. Skipped when Nothing was serialized.
			If Not Me._empresa Is Nothing Then
				AddHandler Me._empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			Me._alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			Me._alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")
			Me._entidadDestino = CType(info.GetValue("_entidadDestino", GetType(EntidadEntity)), EntidadEntity)
			' Reattaches AfterSave for EntidadDestino. Skipped when Nothing was serialized.
			If Not Me._entidadDestino Is Nothing Then
				AddHandler Me._entidadDestino.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._entidadDestinoReturnsNewIfNotFound = info.GetBoolean("_entidadDestinoReturnsNewIfNotFound")
			Me._alwaysFetchEntidadDestino = info.GetBoolean("_alwaysFetchEntidadDestino")
			Me._alreadyFetchedEntidadDestino = info.GetBoolean("_alreadyFetchedEntidadDestino")
			Me._planFrecuenciaTipo = CType(info.GetValue("_planFrecuenciaTipo", GetType(PlanFrecuenciaTipoEntity)), PlanFrecuenciaTipoEntity)
			' Reattaches AfterSave for PlanFrecuenciaTipo. Skipped when Nothing was serialized.
			If Not Me._planFrecuenciaTipo Is Nothing Then
				AddHandler Me._planFrecuenciaTipo.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._planFrecuenciaTipoReturnsNewIfNotFound = info.GetBoolean("_planFrecuenciaTipoReturnsNewIfNotFound")
			Me._alwaysFetchPlanFrecuenciaTipo = info.GetBoolean("_alwaysFetchPlanFrecuenciaTipo")
			Me._alreadyFetchedPlanFrecuenciaTipo = info.GetBoolean("_alreadyFetchedPlanFrecuenciaTipo")
			Me._proveedor = CType(info.GetValue("_proveedor", GetType(ProveedorEntity)), ProveedorEntity)
			' Reattaches AfterSave for Proveedor. Skipped when Nothing was serialized.
			If Not Me._proveedor Is Nothing Then
				AddHandler Me._proveedor.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._proveedorReturnsNewIfNotFound = info.GetBoolean("_proveedorReturnsNewIfNotFound")
			Me._alwaysFetchProveedor = info.GetBoolean("_alwaysFetchProveedor")
			Me._alreadyFetchedProveedor = info.GetBoolean("_alreadyFetchedProveedor")

			' Called last, after every member above is in place.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor_AdditionalInit
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub


		''' <summary>Performs a desync setup of an FK field, when a related entity property is set to a new value or to null</summary>
		''' <param name="fieldIndex">Index of field index which is targeted.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' Runs for a field whose value was changed. For an FK field the cached related entity
			' no longer matches the key. It is detached with signalRelatedEntity True and
			' resetFKFields False, because a reset would wipe the value just written. It is then
			' marked not fetched, so the next read loads the entity for the new key.
			Select Case fieldIndex
				Case PlanFieldIndex.IdapunteTipo 
					DesetupSyncApunteTipo(True, False)
					Me._alreadyFetchedApunteTipo = False
				Case PlanFieldIndex.IdplanFrecuenciaTipo 
					DesetupSyncPlanFrecuenciaTipo(True, False)
					Me._alreadyFetchedPlanFrecuenciaTipo = False
				Case PlanFieldIndex.IdentidadDestino 
					DesetupSyncEntidadDestino(True, False)
					Me._alreadyFetchedEntidadDestino = False
				Case PlanFieldIndex.Idempresa 
					DesetupSyncEmpresa(True, False)
					Me._alreadyFetchedEmpresa = False
				Case PlanFieldIndex.Idcliente 
					DesetupSyncCliente(True, False)
					Me._alreadyFetchedCliente = False
				Case PlanFieldIndex.Idproveedor 
					DesetupSyncProveedor(True, False)
					Me._alreadyFetchedProveedor = False

				Case Else
					' Idplan and every non-FK field are left to the base class.
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)

			End Select
		End Sub



		''' <summary>Returns the InheritanceInfoProvider instance for a (sub) type encapsulated by this Entity.</summary>
		Protected Overrides Function GetInheritanceInfoProvider() As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider

			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function
		

		''' <summary>Executed right after the entity has been read using an XmlSerializer object, to fix directional relations. If your solution doesn't use
		''' directional relations you can leave this method empty.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' fixup code, set the internal 'already fetched' flag of Collection properties to true if there are items in the collection
			Me._alreadyFetchedApunte = (Me._apunte.Count > 0)
			Me._alreadyFetchedApunteEstatusCollectionViaApunte = (Me._apunteEstatusCollectionViaApunte.Count > 0)
			Me._alreadyFetchedApunteTipoCollectionViaApunte = (Me._apunteTipoCollectionViaApunte.Count > 0)
			Me._alreadyFetchedClienteCollectionViaApunte = (Me._clienteCollectionViaApunte.Count > 0)
			Me._alreadyFetchedEmpresaCollectionViaApunte = (Me._empresaCollectionViaApunte.Count > 0)
			Me._alreadyFetchedEntidadCollectionViaApunte = (Me._entidadCollectionViaApunte.Count > 0)
			Me._alreadyFetchedEntidadCollectionViaApunte_ = (Me._entidadCollectionViaApunte_.Count > 0)
			Me._alreadyFetchedImportacionCollectionViaApunte = (Me._importacionCollectionViaApunte.Count > 0)
			Me._alreadyFetchedProveedorCollectionViaApunte = (Me._proveedorCollectionViaApunte.Count > 0)

			' fixup code, set the internal 'already fetched' flag of singular properties to true if the related entity is set.
			Me._alreadyFetchedApunteTipo = (Not (Me._apunteTipo Is Nothing))
			Me._alreadyFetchedCliente = (Not (Me._cliente Is Nothing))
			Me._alreadyFetchedEmpresa = (Not (Me._empresa Is Nothing))
			Me._alreadyFetchedEntidadDestino = (Not (Me._entidadDestino Is Nothing))
			Me._alreadyFetchedPlanFrecuenciaTipo = (Not (Me._planFrecuenciaTipo Is Nothing))
			Me._alreadyFetchedProveedor = (Not (Me._proveedor Is Nothing))
		End Sub


		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on. </summary>
		''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is mapped on</returns>
		Public Overrides Function GetRelationsForFieldOfType(fieldName As String) As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			Return PlanEntity.GetRelationsForField(fieldName)
		End Function
		

		''' <summary>Gets the relation objects which represent the relation the fieldName specified is mapped on. </summary>
		''' <param name="fieldName">Name of the field mapped onto the relation of which the relation objects have to be obtained.</param>
		''' <returns>RelationCollection with relation object(s) which represent the relation the field is mapped on</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
			Dim toReturn As New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection()
			' Names match MemberNames. Each m:n case returns two relations. The first joins Plan,
			' aliased "PlanEntity__", to Apunte, aliased "Apunte_". The second joins Apunte_ to
			' the target, which has an empty alias, so the target is the entity the collection
			' fetches. The GetMulti filters and prefetch paths rely on these exact aliases.
			Select Case fieldName
				Case "ApunteTipo"
					toReturn.Add(Relations.ApunteTipoEntityUsingIdapunteTipo)
				Case "Cliente"
					toReturn.Add(Relations.ClienteEntityUsingIdcliente)
				Case "Empresa"
					toReturn.Add(Relations.EmpresaEntityUsingIdempresa)
				Case "EntidadDestino"
					toReturn.Add(Relations.EntidadEntityUsingIdentidadDestino)
				Case "PlanFrecuenciaTipo"
					toReturn.Add(Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo)
				Case "Proveedor"
					toReturn.Add(Relations.ProveedorEntityUsingIdproveedor)
				Case "Apunte"
					toReturn.Add(Relations.ApunteEntityUsingIdplan)
				Case "ApunteEstatusCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdplan, "PlanEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)
				Case "ApunteTipoCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdplan, "PlanEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)
				Case "ClienteCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdplan, "PlanEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)
				Case "EmpresaCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdplan, "PlanEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)
				' Follows Apunte.IdentidadDestino.
				Case "EntidadCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdplan, "PlanEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)
				' Follows Apunte.IdentidadOrigen. This is the only difference from
				' EntidadCollectionViaApunte.
				Case "EntidadCollectionViaApunte_"
					toReturn.Add(Relations.ApunteEntityUsingIdplan, "PlanEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)
				Case "ImportacionCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdplan, "PlanEntity__", "Apunte_", JoinHint.None)
					' Follows Apunte.IdImpExt.
					toReturn.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)
				Case "ProveedorCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdplan, "PlanEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ProveedorEntityUsingIdproveedor, "Apunte_", String.Empty, JoinHint.None)

				Case Else
					' no related entities for field
			End Select
			' An unknown name returns an empty collection, not Nothing. Indexing it with (0), as
			' the PrefetchPath properties do, would fail for such a name.
			Return toReturn
		End Function


		''' <summary>Serializes the member data of this entity, including its related entities and collections.</summary>
		''' <param name="info">The SerializationInfo to fill.</param>
		''' <param name="context">The serialization context.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectInfo
			' __LLBLGENPRO_USER_CODE_REGION_END
			Dim collectionToSerialize As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection = Nothing
			Dim entityToSerialize As SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Nothing

			collectionToSerialize = Nothing
			' A plan marked for deletion is written without its related entities and collections:
			' Nothing goes in their place. The fetch flags are still written unchanged for every
			' member.
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._apunte
			End If
			' The key names written here are the ones the deserialization constructor reads.
			' Adding, renaming or removing a member needs the same change in both places.
			info.AddValue("_apunte", collectionToSerialize)
			info.AddValue("_alwaysFetchApunte", Me._alwaysFetchApunte)
			info.AddValue("_alreadyFetchedApunte", Me._alreadyFetchedApunte)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._apunteEstatusCollectionViaApunte
			End If
			info.AddValue("_apunteEstatusCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchApunteEstatusCollectionViaApunte", Me._alwaysFetchApunteEstatusCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteEstatusCollectionViaApunte", Me._alreadyFetchedApunteEstatusCollectionViaApunte)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._apunteTipoCollectionViaApunte
			End If
			info.AddValue("_apunteTipoCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchApunteTipoCollectionViaApunte", Me._alwaysFetchApunteTipoCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaApunte", Me._alreadyFetchedApunteTipoCollectionViaApunte)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._clienteCollectionViaApunte
			End If
			info.AddValue("_clienteCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchClienteCollectionViaApunte", Me._alwaysFetchClienteCollectionViaApunte)
			info.AddValue("_alreadyFetchedClienteCollectionViaApunte", Me._alreadyFetchedClienteCollectionViaApunte)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._empresaCollectionViaApunte
			End If
			info.AddValue("_empresaCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaApunte", Me._alwaysFetchEmpresaCollectionViaApunte)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaApunte", Me._alreadyFetchedEmpresaCollectionViaApunte)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._entidadCollectionViaApunte
			End If
			info.AddValue("_entidadCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte", Me._alwaysFetchEntidadCollectionViaApunte)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte", Me._alreadyFetchedEntidadCollectionViaApunte)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._entidadCollectionViaApunte_
			End If
			info.AddValue("_entidadCollectionViaApunte_", collectionToSerialize)
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte_", Me._alwaysFetchEntidadCollectionViaApunte_)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte_", Me._alreadyFetchedEntidadCollectionViaApunte_)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._importacionCollectionViaApunte
			End If
			info.AddValue("_importacionCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchImportacionCollectionViaApunte", Me._alwaysFetchImportacionCollectionViaApunte)
			info.AddValue("_alreadyFetchedImportacionCollectionViaApunte", Me._alreadyFetchedImportacionCollectionViaApunte)
			collectionToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				collectionToSerialize = Me._proveedorCollectionViaApunte
			End If
			info.AddValue("_proveedorCollectionViaApunte", collectionToSerialize)
			info.AddValue("_alwaysFetchProveedorCollectionViaApunte", Me._alwaysFetchProveedorCollectionViaApunte)
			info.AddValue("_alreadyFetchedProveedorCollectionViaApunte", Me._alreadyFetchedProveedorCollectionViaApunte)
			entityToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				entityToSerialize = Me._apunteTipo
			End If
			info.AddValue("_apunteTipo", entityToSerialize)
			info.AddValue("_apunteTipoReturnsNewIfNotFound", Me._apunteTipoReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchApunteTipo", Me._alwaysFetchApunteTipo)
			info.AddValue("_alreadyFetchedApunteTipo", Me._alreadyFetchedApunteTipo)
			entityToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				entityToSerialize = Me._cliente
			End If
			info.AddValue("_cliente", entityToSerialize)
			info.AddValue("_clienteReturnsNewIfNotFound", Me._clienteReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchCliente", Me._alwaysFetchCliente)
			info.AddValue("_alreadyFetchedCliente", Me._alreadyFetchedCliente)
			entityToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				entityToSerialize = Me._empresa
			End If
			info.AddValue("_empresa", entityToSerialize)
			info.AddValue("_empresaReturnsNewIfNotFound", Me._empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", Me._alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", Me._alreadyFetchedEmpresa)
			entityToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				entityToSerialize = Me._entidadDestino
			End If
			info.AddValue("_entidadDestino", entityToSerialize)
			info.AddValue("_entidadDestinoReturnsNewIfNotFound", Me._entidadDestinoReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEntidadDestino", Me._alwaysFetchEntidadDestino)
			info.AddValue("_alreadyFetchedEntidadDestino", Me._alreadyFetchedEntidadDestino)
			entityToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				entityToSerialize = Me._planFrecuenciaTipo
			End If
			info.AddValue("_planFrecuenciaTipo", entityToSerialize)
			info.AddValue("_planFrecuenciaTipoReturnsNewIfNotFound", Me._planFrecuenciaTipoReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchPlanFrecuenciaTipo", Me._alwaysFetchPlanFrecuenciaTipo)
			info.AddValue("_alreadyFetchedPlanFrecuenciaTipo", Me._alreadyFetchedPlanFrecuenciaTipo)
			entityToSerialize = Nothing
			If Not Me.MarkedForDeletion Then
				entityToSerialize = Me._proveedor
			End If
			info.AddValue("_proveedor", entityToSerialize)
			info.AddValue("_proveedorReturnsNewIfNotFound", Me._proveedorReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchProveedor", Me._alwaysFetchProveedor)
			info.AddValue("_alreadyFetchedProveedor", Me._alreadyFetchedProveedor)

			' Member values and base values share one SerializationInfo, so names used above must
			' not clash with names the base class writes. AddValue rejects a duplicate name.
			MyBase.GetObjectData(info, context)
			' __LLBLGENPRO_USER_CODE_REGION_START GetObjectInfo_AdditionalActions
			' __LLBLGENPRO_USER_CODE_REGION_END

		End Sub

		
		''' <summary>Sets the related entity property to the entity specified. If the propertyname specified is "Blah"
		''' the relation is followed by examining property "BlahEntity" in this object, which should contain the related entity.</summary>
		''' <param name="propertyName">Name of the property which should be set to the related entity passed in.</param>
		''' <param name="entity">Entity to set as a related entity.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			' Each case sets the already-fetched flag before assigning. For single relations, the
			' setter ends in SetupSync, which passes that flag to PerformSetupSyncRelatedEntity.
			' For collections, the property getter then returns the collection in memory without a
			' query.
			Select Case propertyName
				Case "ApunteTipo"
					Me._alreadyFetchedApunteTipo = True
					Me.ApunteTipo = CType(entity, ApunteTipoEntity)
				Case "Cliente"
					Me._alreadyFetchedCliente = True
					Me.Cliente = CType(entity, ClienteEntity)
				Case "Empresa"
					Me._alreadyFetchedEmpresa = True
					Me.Empresa = CType(entity, EmpresaEntity)
				Case "EntidadDestino"
					Me._alreadyFetchedEntidadDestino = True
					Me.EntidadDestino = CType(entity, EntidadEntity)
				Case "PlanFrecuenciaTipo"
					Me._alreadyFetchedPlanFrecuenciaTipo = True
					Me.PlanFrecuenciaTipo = CType(entity, PlanFrecuenciaTipoEntity)
				Case "Proveedor"
					Me._alreadyFetchedProveedor = True
					Me.Proveedor = CType(entity, ProveedorEntity)
				Case "Apunte"
					Me._alreadyFetchedApunte = True
					' A Nothing entity still marks the collection as fetched, which records an
					' empty result.
					If Not entity Is Nothing Then
						Me.Apunte.Add(CType(entity, ApunteEntity))
					End If
				Case "ApunteEstatusCollectionViaApunte"
					Me._alreadyFetchedApunteEstatusCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ApunteEstatusCollectionViaApunte.Add(CType(entity, ApunteEstatusEntity))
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
				Case "EmpresaCollectionViaApunte"
					Me._alreadyFetchedEmpresaCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.EmpresaCollectionViaApunte.Add(CType(entity, EmpresaEntity))
					End If
				Case "EntidadCollectionViaApunte"
					Me._alreadyFetchedEntidadCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.EntidadCollectionViaApunte.Add(CType(entity, EntidadEntity))
					End If
				Case "EntidadCollectionViaApunte_"
					Me._alreadyFetchedEntidadCollectionViaApunte_ = True
					If Not entity Is Nothing Then
						Me.EntidadCollectionViaApunte_.Add(CType(entity, EntidadEntity))
					End If
				Case "ImportacionCollectionViaApunte"
					Me._alreadyFetchedImportacionCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ImportacionCollectionViaApunte.Add(CType(entity, ImportacionEntity))
					End If
				Case "ProveedorCollectionViaApunte"
					Me._alreadyFetchedProveedorCollectionViaApunte = True
					If Not entity Is Nothing Then
						Me.ProveedorCollectionViaApunte.Add(CType(entity, ProveedorEntity))
					End If
				' Names not listed are ignored without error.
				Case Else

			End Select
		End Sub
		

		''' <summary>Sets the related entity property to the entity specified.</summary>
		''' <param name="relatedEntity">Entity to set as a related entity.</param>
		''' <param name="fieldName">Name of the field the relation is mapped on.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal fieldName As String)
			' Called back by a related entity after value.SetRelatedEntity(Me, "Plan") in a
			' property setter. This is where the member and the FK sync actually change.
			Select Case fieldName
				Case "ApunteTipo"
					SetupSyncApunteTipo(relatedEntity)
				Case "Cliente"
					SetupSyncCliente(relatedEntity)
				Case "Empresa"
					SetupSyncEmpresa(relatedEntity)
				Case "EntidadDestino"
					SetupSyncEntidadDestino(relatedEntity)
				Case "PlanFrecuenciaTipo"
					SetupSyncPlanFrecuenciaTipo(relatedEntity)
				Case "Proveedor"
					SetupSyncProveedor(relatedEntity)
				Case "Apunte"
					' Added to the private field, not through the Apunte property, because the
					' property getter can start a lazy fetch.
					Me._apunte.Add(CType(relatedEntity, ApunteEntity))

				Case Else
			End Select
			' __LLBLGENPRO_USER_CODE_REGION_START AdditionalSetRelatedEntityHandling
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		
		''' <summary>Unsets the related entity property to the entity specified.</summary>
		''' <param name="relatedEntity">Entity to unset as a related entity.</param>
		''' <param name="fieldName">Name of the field the relation is mapped on.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As SD.LLBLGen.Pro.ORMSupportClasses.IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			' Called by the related entity when it drops this plan. signalRelatedEntity is False
			' so no call goes back to that entity, which would loop. resetFKFields is True, so the
			' plan's FK field is reset.
			Select Case fieldName
				Case "ApunteTipo"
					DesetupSyncApunteTipo(False, True)
				Case "Cliente"
					DesetupSyncCliente(False, True)
				Case "Empresa"
					DesetupSyncEmpresa(False, True)
				Case "EntidadDestino"
					DesetupSyncEntidadDestino(False, True)
				Case "PlanFrecuenciaTipo"
					DesetupSyncPlanFrecuenciaTipo(False, True)
				Case "Proveedor"
					DesetupSyncProveedor(False, True)
				Case "Apunte"
					' Removal from Apunte is left to the base, which applies the caller's
					' signalRelatedEntityManyToOne choice.
					MyBase.PerformRelatedEntityRemoval(Me._apunte, relatedEntity, signalRelatedEntityManyToOne)

				Case Else
			End Select
			' __LLBLGENPRO_USER_CODE_REGION_START AdditionalUnsetRelatedEntityHandling
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Gets a list of all entities referenced as a relation which points to it. This means that this entity has to be deleted BEFORE
		''' any entity returned has been deleted.</summary>
		Public Overrides Function GetDependingRelatedEntities() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			' Lists only related m:1 entities currently held in memory; nothing is fetched here,
			' and members that are Nothing are skipped. A plan with no related objects loaded
			' returns an empty list.
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)()
			If Not Me._apunteTipo Is Nothing Then
				toReturn.Add(Me._apunteTipo)
			End If
			If Not Me._cliente Is Nothing Then
				toReturn.Add(Me._cliente)
			End If
			If Not Me._empresa Is Nothing Then
				toReturn.Add(Me._empresa)
			End If
			If Not Me._entidadDestino Is Nothing Then
				toReturn.Add(Me._entidadDestino)
			End If
			If Not Me._planFrecuenciaTipo Is Nothing Then
				toReturn.Add(Me._planFrecuenciaTipo)
			End If
			If Not Me._proveedor Is Nothing Then
				toReturn.Add(Me._proveedor)
			End If
			' __LLBLGENPRO_USER_CODE_REGION_START GetDependingRelatedEntities
			' __LLBLGENPRO_USER_CODE_REGION_END

			Return toReturn
		End Function
		
		''' <summary>Gets a list of all entities contained in the references dictionary as a relation which points to it. This means that every
		''' entity returned has to be deleted before this entity can be deleted.</summary>
		Public Overrides Function GetDependentRelatedEntities() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)
			' The shown code adds nothing, so the list is empty and the Apunte collection is not
			' included.
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntity)()

			Return toReturn
		End Function

		''' <summary> Gets a list of all entity collections stored as member variables in this entity.</summary>
		Public Overrides Function GetMemberEntityCollections() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection)
			' Only the 1:n Apunte collection is listed. The m:n collections reached through Apunte
			' are not.
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection)()
			toReturn.Add(Me._apunte)

			Return toReturn
		End Function

		''' <summary>Fetches the entity of type PlanEntity from the persistent storage, using the values specified as PK values.</summary>
		''' <param name="idplan">PK value for Plan which data should be fetched into this Plan object</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idplan As System.Int32) As Boolean
			Return FetchUsingPK(idplan, Nothing, Nothing, Nothing)
		End Function

		''' <summary>Fetches the entity of type PlanEntity from the persistent storage, using the values specified as PK values. Eager loading is applied if prefetchPathToUse objects are supplied</summary>
		''' <param name="idplan">PK value for Plan which data should be fetched into this Plan object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idplan As System.Int32, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath) As Boolean
			Return FetchUsingPK(idplan, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Fetches the entity of type PlanEntity from the persistent storage, using the values specified as PK values. Eager loading is applied if prefetchPathToUse objects are supplied</summary>
		''' <param name="idplan">PK value for Plan which data should be fetched into this Plan object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <param name="contextToUse">Context to use for fetch</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idplan As System.Int32, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath, ByVal contextToUse As SD.LLBLGen.Pro.ORMSupportClasses.Context) As Boolean
			Return Fetch(idplan, prefetchPathToUse, contextToUse, Nothing)
		End Function

		''' <summary>Fetches the entity of type PlanEntity from the persistent storage, using the values specified as PK values. Only the fields specified in the ExcludeIncludeFieldsList will be fetched, the rest will contain their default value. The containing list specifies either an ExcludeList or an IncludeList, not both. Eager loading is applied if prefetchPathToUse objects are supplied.</summary>
		''' <param name="idplan">PK value for Plan which data should be fetched into this Plan object</param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <param name="contextToUse">Context to use for fetch</param>
		''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList instance which specifies which fields to exclude or include. If empty / null, all fields will be fetched. If an exclude list is passed in, only fields not in the exclude list will be fetched. If an include list is passed in, only the fields specified in the include list will be fetched.</param>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idplan As System.Int32, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath, ByVal contextToUse As SD.LLBLGen.Pro.ORMSupportClasses.Context, ByVal excludedIncludedFields As SD.LLBLGen.Pro.ORMSupportClasses.ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idplan, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches this entity from the persistent storage</summary>
		''' <returns>true if succeeded, false otherwise</returns>
		Public Overrides Function Refetch() As Boolean
			' Uses the Idplan currently in memory, so a changed key fetches the row for the new
			' value.
			Return Fetch(Me.Idplan, Nothing, Nothing, Nothing)
		End Function
		
		''' <summary>Tests original value for field if null.</summary>
		''' <returns>true if original value of field is null, false otherwise.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As PlanFieldIndex) As Boolean
			' Reads the original value held in the field.
			Return MyBase.Fields(CInt(fieldIndex)).IsNull
		End Function

		''' <summary>Tests current value for field if null.</summary>
		''' <returns>true if current value of field is null, false otherwise.</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As PlanFieldIndex) As Boolean
			' Reads the current value, which can differ from the original after a change in
			' memory.
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary> Gets a list of all relations of this entity.</summary>
		Public Overrides Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Return New PlanRelations().GetAllRelations
		End Function

		''' <summary>Gets the collection of Apunte object. Unless the collection is already in memory or forceFetch is set to true,
		''' this will cause a database roundtrip to fetch all requested objects.</summary>
		''' <param name="forceFetch">Force the fetch, which will discard already loaded data and fetch it again by doing a database roundtrip.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteCollection
			' Passing the collection's own factory keeps it unchanged, and a Nothing filter adds
			' no restriction beyond this plan.
			Return GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Nothing)
		End Function

		''' <summary>Gets the collection of Apunte object, using the specified entity factory. Unless the collection is already in memory or forceFetch is set to true,
		''' this will cause a database roundtrip to fetch all requested objects.</summary>
		''' <param name="forceFetch">Force the fetch, which will discard already loaded data and fetch it again by doing a database roundtrip.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when fetching the entities for the collection to return.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ApunteCollection
			Return GetMultiApunte(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Gets the collection of Apunte object using a filter for the relations which are not represented by the related Entity (Plan). Unless the collection is already in memory or forceFetch is set to true, this will cause a database roundtrip to fetch all requested objects.</summary>
		''' <param name="forceFetch">Force the fetch, which will discard already loaded data and fetch it again by doing a database roundtrip.</param>
		''' <param name="Filter">Extra filter to limit the amount of returned Apunte objects. Empty filter will result in all objects related to referenced Entity.</param>
		''' <returns>Requested collection.</returns>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As CysaTo.CollectionClasses.ApunteCollection
			Return GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Gets the collection of Apunte object using a filter for the relations which are not represented by the related Entity (Plan) with the entity factory to use.  Unless the collection is already in memory or forceFetch is set to true, this will cause a database roundtrip to fetch all requested objects.</summary>
		''' <param name="forceFetch">Force the fetch, which will discard already loaded data and fetch it again by doing a database roundtrip.</param>
		''' <param name="Filter">Extra filter to limit the amount of returned Apunte objects. Empty filter will result in all objects related to referenced Entity.</param>
		''' <param name="entityFactoryToUse">The entity factory to use.</param>
		''' <returns>Requested collection.</returns>
		Public Overridable Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory, ByVal Filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression) As CysaTo.CollectionClasses.ApunteCollection
			' Not a binds tighter than Or, so this is (Not loaded) Or forceFetch Or alwaysFetch.
			' Queries are never started during serialization, deserialization or in design mode.
			If ( Not _alreadyFetchedApunte Or forceFetch Or _alwaysFetchApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' The collection joins this entity's transaction, so the fetch uses the same
				' connection and sees changes not yet committed in it. The check avoids adding the
				' collection twice.
				If Me.ParticipatesInTransaction AndAlso Not _apunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_apunte)
				End If
				' preserve collection items instead of fetching them: if we're currently saving this entity (e.g. Save() was called, then GetMulti is called, we're
				' inside a transaction of the caller) then a problem can arise as the one to save at the moment is flagged dirty which can result in the fact that all FK fields
				' are set to NULL. These will become in-mem values which then will make sure a save will be issued when another save is issued, eventually (PK fields can't change)
				_apunte.SuppressClearInGetMulti = Not forceFetch
				' A Nothing factory keeps the one already on the collection. The overloads that
				' pass _apunte.EntityFactoryToUse therefore change nothing.
				If Not entityFactoryToUse is Nothing Then
					_apunte.EntityFactoryToUse = entityFactoryToUse
				End If

				' Me is the only related entity passed and every other related-entity argument is
				' Nothing, so the rows are restricted by this plan. Filter is passed through as
				' given and may be Nothing.
				_apunte.GetMultiManyToOne(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Me, Nothing, Filter)
				_apunte.SuppressClearInGetMulti=False
				' Set after any fetch, including one that returns no rows, so an empty Apunte list
				' is not queried again until forced.
				_alreadyFetchedApunte = True
			End If
			Return _apunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Apunte'. These settings will be taken into account
		''' when the property Apunte is requested or GetMultiApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">Desired maximum of items to return, or 0 to get all items</param>
		''' <param name="sortClauses">Expression which defines how the returned items are sorted or an empty sort expression for no sorting.</param>
		Public Overridable Sub SetCollectionParametersApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set the collection parameters
			Me._apunte.SortClauses=sortClauses
			' Stored on the collection and used by every later fetch of it, forced or not, until
			' set again.
			Me._apunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Gets the collection of ApunteEstatusEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchApunteEstatusCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteEstatusCollection
			' Passing the collection's own factory keeps it unchanged.
			Return GetMultiApunteEstatusCollectionViaApunte(forceFetch, _apunteEstatusCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets the collection of ApunteEstatusEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchApunteEstatusCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when fetching the entities for the collection to return.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Overridable Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ApunteEstatusCollection
			If ( Not _alreadyFetchedApunteEstatusCollectionViaApunte Or forceFetch Or _alwaysFetchApunteEstatusCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _apunteEstatusCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_apunteEstatusCollectionViaApunte)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' The alias "PlanEntity__" must equal the start alias in
				' GetRelationsForField("ApunteEstatusCollectionViaApunte"). There the join runs
				' Plan as PlanEntity__, then Apunte as Apunte_, then ApunteEstatus unaliased. This
				' predicate picks the row of this plan in that join, and renaming the alias in
				' only one place breaks the filter.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.PlanFields.Idplan, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idplan, "PlanEntity__"))
				' preserve collection items instead of fetching them: if we're currently saving this entity (e.g. Save() was called, then GetMulti is called, we're
				' inside a transaction of the caller) then a problem can arise as the one to save at the moment is flagged dirty which can result in the fact that all FK fields
				' are set to NULL. These will become in-mem values which then will make sure a save will be issued when another save is issued, eventually (PK fields can't change)
				_apunteEstatusCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse is Nothing Then
					_apunteEstatusCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If

				_apunteEstatusCollectionViaApunte.GetMulti(filter, GetRelationsForField("ApunteEstatusCollectionViaApunte"))
				' Reset right after the fetch, so the suppression set above covers this one fetch
				' only.
				_apunteEstatusCollectionViaApunte.SuppressClearInGetMulti=False
				' Marked loaded even when no rows come back, so an empty result is not queried
				' again on every access.
				_alreadyFetchedApunteEstatusCollectionViaApunte = True
			End If
			Return _apunteEstatusCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ApunteEstatusCollectionViaApunte'. These settings will be taken into account
		''' when the property ApunteEstatusCollectionViaApunte is requested or GetMultiApunteEstatusCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">Desired maximum of items to return, or 0 to get all items</param>
		''' <param name="sortClauses">Expression which defines how the returned items are sorted or an empty sort expression for no sorting.</param>
		Public Overridable Sub SetCollectionParametersApunteEstatusCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set the collection parameters
			Me._apunteEstatusCollectionViaApunte.SortClauses=sortClauses
			' Stored on the collection and used by later fetches until set again.
			Me._apunteEstatusCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Gets the collection of ApunteTipoEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchApunteTipoCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteTipoCollection
			Return GetMultiApunteTipoCollectionViaApunte(forceFetch, _apunteTipoCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets the collection of ApunteTipoEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchApunteTipoCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when fetching the entities for the collection to return.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Overridable Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ApunteTipoCollection
			If ( Not _alreadyFetchedApunteTipoCollectionViaApunte Or forceFetch Or _alwaysFetchApunteTipoCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_apunteTipoCollectionViaApunte)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' Alias must match the one in
				' GetRelationsForField("ApunteTipoCollectionViaApunte"). The rows are reached
				' through Apunte, not through the plan's own IdapunteTipo.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.PlanFields.Idplan, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idplan, "PlanEntity__"))
				' preserve collection items instead of fetching them: if we're currently saving this entity (e.g. Save() was called, then GetMulti is called, we're
				' inside a transaction of the caller) then a problem can arise as the one to save at the moment is flagged dirty which can result in the fact that all FK fields
				' are set to NULL. These will become in-mem values which then will make sure a save will be issued when another save is issued, eventually (PK fields can't change)
				_apunteTipoCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse is Nothing Then
					_apunteTipoCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If

				_apunteTipoCollectionViaApunte.GetMulti(filter, GetRelationsForField("ApunteTipoCollectionViaApunte"))
				_apunteTipoCollectionViaApunte.SuppressClearInGetMulti=False
				_alreadyFetchedApunteTipoCollectionViaApunte = True
			End If
			Return _apunteTipoCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ApunteTipoCollectionViaApunte'. These settings will be taken into account
		''' when the property ApunteTipoCollectionViaApunte is requested or GetMultiApunteTipoCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">Desired maximum of items to return, or 0 to get all items</param>
		''' <param name="sortClauses">Expression which defines how the returned items are sorted or an empty sort expression for no sorting.</param>
		Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set the collection parameters
			Me._apunteTipoCollectionViaApunte.SortClauses=sortClauses
			' Stored on the collection and used by later fetches until set again.
			Me._apunteTipoCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Gets the collection of ClienteEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchClienteCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ClienteCollection
			Return GetMultiClienteCollectionViaApunte(forceFetch, _clienteCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets the collection of ClienteEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchClienteCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when fetching the entities for the collection to return.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Overridable Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ClienteCollection
			If ( Not _alreadyFetchedClienteCollectionViaApunte Or forceFetch Or _alwaysFetchClienteCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _clienteCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_clienteCollectionViaApunte)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' Alias must match GetRelationsForField("ClienteCollectionViaApunte"). These are
				' the clients of this plan's Apunte rows, not the plan's own Idcliente.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.PlanFields.Idplan, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idplan, "PlanEntity__"))
				' preserve collection items instead of fetching them: if we're currently saving this entity (e.g. Save() was called, then GetMulti is called, we're
				' inside a transaction of the caller) then a problem can arise as the one to save at the moment is flagged dirty which can result in the fact that all FK fields
				' are set to NULL. These will become in-mem values which then will make sure a save will be issued when another save is issued, eventually (PK fields can't change)
				_clienteCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse is Nothing Then
					_clienteCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If

				_clienteCollectionViaApunte.GetMulti(filter, GetRelationsForField("ClienteCollectionViaApunte"))
				_clienteCollectionViaApunte.SuppressClearInGetMulti=False
				_alreadyFetchedClienteCollectionViaApunte = True
			End If
			Return _clienteCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ClienteCollectionViaApunte'. These settings will be taken into account
		''' when the property ClienteCollectionViaApunte is requested or GetMultiClienteCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">Desired maximum of items to return, or 0 to get all items</param>
		''' <param name="sortClauses">Expression which defines how the returned items are sorted or an empty sort expression for no sorting.</param>
		Public Overridable Sub SetCollectionParametersClienteCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set the collection parameters
			Me._clienteCollectionViaApunte.SortClauses=sortClauses
			' Stored on the collection and used by later fetches until set again.
			Me._clienteCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Gets the collection of EmpresaEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchEmpresaCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EmpresaCollection
			Return GetMultiEmpresaCollectionViaApunte(forceFetch, _empresaCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets the collection of EmpresaEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchEmpresaCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when fetching the entities for the collection to return.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Overridable Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.EmpresaCollection
			If ( Not _alreadyFetchedEmpresaCollectionViaApunte Or forceFetch Or _alwaysFetchEmpresaCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_empresaCollectionViaApunte)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' Alias must match GetRelationsForField("EmpresaCollectionViaApunte"). These are
				' the companies of this plan's Apunte rows.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.PlanFields.Idplan, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idplan, "PlanEntity__"))
				' preserve collection items instead of fetching them: if we're currently saving this entity (e.g. Save() was called, then GetMulti is called, we're
				' inside a transaction of the caller) then a problem can arise as the one to save at the moment is flagged dirty which can result in the fact that all FK fields
				' are set to NULL. These will become in-mem values which then will make sure a save will be issued when another save is issued, eventually (PK fields can't change)
				_empresaCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse is Nothing Then
					_empresaCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If

				_empresaCollectionViaApunte.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaApunte"))
				_empresaCollectionViaApunte.SuppressClearInGetMulti=False
				_alreadyFetchedEmpresaCollectionViaApunte = True
			End If
			Return _empresaCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EmpresaCollectionViaApunte'. These settings will be taken into account
		''' when the property EmpresaCollectionViaApunte is requested or GetMultiEmpresaCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">Desired maximum of items to return, or 0 to get all items</param>
		''' <param name="sortClauses">Expression which defines how the returned items are sorted or an empty sort expression for no sorting.</param>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set the collection parameters
			Me._empresaCollectionViaApunte.SortClauses=sortClauses
			' Stored on the collection and used by later fetches until set again.
			Me._empresaCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Gets the collection of EntidadEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchEntidadCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaApunte(forceFetch, _entidadCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets the collection of EntidadEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchEntidadCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when fetching the entities for the collection to return.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Overridable Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			If ( Not _alreadyFetchedEntidadCollectionViaApunte Or forceFetch Or _alwaysFetchEntidadCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_entidadCollectionViaApunte)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' Alias must match GetRelationsForField("EntidadCollectionViaApunte"), which
				' follows Apunte.IdentidadDestino.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.PlanFields.Idplan, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idplan, "PlanEntity__"))
				' preserve collection items instead of fetching them: if we're currently saving this entity (e.g. Save() was called, then GetMulti is called, we're
				' inside a transaction of the caller) then a problem can arise as the one to save at the moment is flagged dirty which can result in the fact that all FK fields
				' are set to NULL. These will become in-mem values which then will make sure a save will be issued when another save is issued, eventually (PK fields can't change)
				_entidadCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse is Nothing Then
					_entidadCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If

				_entidadCollectionViaApunte.GetMulti(filter, GetRelationsForField("EntidadCollectionViaApunte"))
				_entidadCollectionViaApunte.SuppressClearInGetMulti=False
				_alreadyFetchedEntidadCollectionViaApunte = True
			End If
			Return _entidadCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaApunte'. These settings will be taken into account
		''' when the property EntidadCollectionViaApunte is requested or GetMultiEntidadCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">Desired maximum of items to return, or 0 to get all items</param>
		''' <param name="sortClauses">Expression which defines how the returned items are sorted or an empty sort expression for no sorting.</param>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set the collection parameters
			Me._entidadCollectionViaApunte.SortClauses=sortClauses
			' Stored on the collection and used by later fetches until set again.
			Me._entidadCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Gets the collection of EntidadEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchEntidadCollectionViaApunte_ is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaApunte_(forceFetch, _entidadCollectionViaApunte_.EntityFactoryToUse)
		End Function

		''' <summary>Gets the collection of EntidadEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchEntidadCollectionViaApunte_ is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when fetching the entities for the collection to return.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Overridable Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			If ( Not _alreadyFetchedEntidadCollectionViaApunte_ Or forceFetch Or _alwaysFetchEntidadCollectionViaApunte_) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _entidadCollectionViaApunte_.ParticipatesInTransaction Then
					Me.Transaction.Add(_entidadCollectionViaApunte_)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' Alias must match GetRelationsForField("EntidadCollectionViaApunte_"), which
				' follows Apunte.IdentidadOrigen rather than IdentidadDestino.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.PlanFields.Idplan, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idplan, "PlanEntity__"))
				' preserve collection items instead of fetching them: if we're currently saving this entity (e.g. Save() was called, then GetMulti is called, we're
				' inside a transaction of the caller) then a problem can arise as the one to save at the moment is flagged dirty which can result in the fact that all FK fields
				' are set to NULL. These will become in-mem values which then will make sure a save will be issued when another save is issued, eventually (PK fields can't change)
				_entidadCollectionViaApunte_.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse is Nothing Then
					_entidadCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
				End If

				_entidadCollectionViaApunte_.GetMulti(filter, GetRelationsForField("EntidadCollectionViaApunte_"))
				_entidadCollectionViaApunte_.SuppressClearInGetMulti=False
				_alreadyFetchedEntidadCollectionViaApunte_ = True
			End If
			Return _entidadCollectionViaApunte_
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaApunte_'. These settings will be taken into account
		''' when the property EntidadCollectionViaApunte_ is requested or GetMultiEntidadCollectionViaApunte_ is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">Desired maximum of items to return, or 0 to get all items</param>
		''' <param name="sortClauses">Expression which defines how the returned items are sorted or an empty sort expression for no sorting.</param>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set the collection parameters
			Me._entidadCollectionViaApunte_.SortClauses=sortClauses
			' Stored on the collection and used by later fetches until set again.
			Me._entidadCollectionViaApunte_.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Gets the collection of ImportacionEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchImportacionCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ImportacionCollection
			Return GetMultiImportacionCollectionViaApunte(forceFetch, _importacionCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets the collection of ImportacionEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchImportacionCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when fetching the entities for the collection to return.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Overridable Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ImportacionCollection
			If ( Not _alreadyFetchedImportacionCollectionViaApunte Or forceFetch Or _alwaysFetchImportacionCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _importacionCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_importacionCollectionViaApunte)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' Alias must match GetRelationsForField("ImportacionCollectionViaApunte"), which
				' follows Apunte.IdImpExt.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.PlanFields.Idplan, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idplan, "PlanEntity__"))
				' preserve collection items instead of fetching them: if we're currently saving this entity (e.g. Save() was called, then GetMulti is called, we're
				' inside a transaction of the caller) then a problem can arise as the one to save at the moment is flagged dirty which can result in the fact that all FK fields
				' are set to NULL. These will become in-mem values which then will make sure a save will be issued when another save is issued, eventually (PK fields can't change)
				_importacionCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse is Nothing Then
					_importacionCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If

				_importacionCollectionViaApunte.GetMulti(filter, GetRelationsForField("ImportacionCollectionViaApunte"))
				_importacionCollectionViaApunte.SuppressClearInGetMulti=False
				_alreadyFetchedImportacionCollectionViaApunte = True
			End If
			Return _importacionCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ImportacionCollectionViaApunte'. These settings will be taken into account
		''' when the property ImportacionCollectionViaApunte is requested or GetMultiImportacionCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">Desired maximum of items to return, or 0 to get all items</param>
		''' <param name="sortClauses">Expression which defines how the returned items are sorted or an empty sort expression for no sorting.</param>
		Public Overridable Sub SetCollectionParametersImportacionCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set the collection parameters
			Me._importacionCollectionViaApunte.SortClauses=sortClauses
			' Stored on the collection and used by later fetches until set again.
			Me._importacionCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Gets the collection of ProveedorEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchProveedorCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ProveedorCollection
			Return GetMultiProveedorCollectionViaApunte(forceFetch, _proveedorCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets the collection of ProveedorEntity objects, which are related to this entity via a relation of type 'm:n'.
		''' If the collection was already fetched or the property AlwaysFetchProveedorCollectionViaApunte is set to true, this method will return the already present in-memory
		''' collection, otherwise it will fetch the requested objects from the database. </summary>
		''' <param name="forceFetch">Optional parameter: if set to true, a roundtrip to the database will be performed even if the related collection
		''' was already fetched.</param>
		''' <param name="entityFactoryToUse">The entity factory to use when fetching the entities for the collection to return.</param>
		''' <returns>Requested collection.</returns>
		''' <remarks>Requested Collection will be filtered by the referenced base Entity (Plan). User created pagination will not be applied here.</remarks>
		Public Overridable Function GetMultiProveedorCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory) As CysaTo.CollectionClasses.ProveedorCollection
			If ( Not _alreadyFetchedProveedorCollectionViaApunte Or forceFetch Or _alwaysFetchProveedorCollectionViaApunte) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _proveedorCollectionViaApunte.ParticipatesInTransaction Then
					Me.Transaction.Add(_proveedorCollectionViaApunte)
				End If
				Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
				' Alias must match GetRelationsForField("ProveedorCollectionViaApunte"). These are
				' the suppliers of this plan's Apunte rows.
				filter.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.PlanFields.Idplan, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, Me.Idplan, "PlanEntity__"))
				' preserve collection items instead of fetching them: if we're currently saving this entity (e.g. Save() was called, then GetMulti is called, we're
				' inside a transaction of the caller) then a problem can arise as the one to save at the moment is flagged dirty which can result in the fact that all FK fields
				' are set to NULL. These will become in-mem values which then will make sure a save will be issued when another save is issued, eventually (PK fields can't change)
				_proveedorCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If Not entityFactoryToUse is Nothing Then
					_proveedorCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If

				_proveedorCollectionViaApunte.GetMulti(filter, GetRelationsForField("ProveedorCollectionViaApunte"))
				_proveedorCollectionViaApunte.SuppressClearInGetMulti=False
				_alreadyFetchedProveedorCollectionViaApunte = True
			End If
			Return _proveedorCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ProveedorCollectionViaApunte'. These settings will be taken into account
		''' when the property ProveedorCollectionViaApunte is requested or GetMultiProveedorCollectionViaApunte is called.</summary>
		''' <param name="maxNumberOfItemsToReturn">Desired maximum of items to return, or 0 to get all items</param>
		''' <param name="sortClauses">Expression which defines how the returned items are sorted or an empty sort expression for no sorting.</param>
		Public Overridable Sub SetCollectionParametersProveedorCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression)
			' set the collection parameters
			Me._proveedorCollectionViaApunte.SortClauses=sortClauses
			' Stored on the collection and used by later fetches until set again.
			Me._proveedorCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Retrieves the related entity of type 'ApunteTipoEntity', using a relation of type 'm:1'</summary>
		''' <returns>A fetched entity of type 'ApunteTipoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleApunteTipo() As ApunteTipoEntity
			Return GetSingleApunteTipo(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ApunteTipoEntity', using a relation of type 'm:1'</summary>
		''' <param name="forceFetch">Set to true to force a new fetch of the related entity from the database, set to False to return the in-memory entity if available.</param>
		''' <returns>A fetched entity of type 'ApunteTipoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleApunteTipo(ByVal forceFetch As Boolean) As ApunteTipoEntity
			' Loading runs when the entity is not loaded yet, when forceFetch is set, or when
			' AlwaysFetchApunteTipo is set. It never runs while serializing, deserializing or in
			' design mode, so writing or reading the object graph does not start queries.
			If ( Not _alreadyFetchedApunteTipo Or forceFetch Or _alwaysFetchApunteTipo) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				' keyValues decides whether a query is attempted at all. When it is False no fetch
				' runs, fetchResult stays False, and the outcome depends only on
				' ApunteTipoReturnsNewIfNotFound.
				Dim keyValues As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.ApunteTipoEntityUsingIdapunteTipo)
				Dim entityToFetch As ApunteTipoEntity = New ApunteTipoEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(entityToFetch)
				End If
				Dim fetchResult As Boolean = false
				If keyValues Then
					fetchResult = entityToFetch.FetchUsingPK(Me.IdapunteTipo)
				End If
				If fetchResult Then
					' With an active context, the instance the context already holds for this key
					' is used instead of the new one. One row then maps to one object within that
					' context.
					If Not Me.ActiveContext Is Nothing Then
						entityToFetch = CType(Me.ActiveContext.Get(entityToFetch), ApunteTipoEntity)
					End If
					Me.ApunteTipo = entityToFetch
				 Else
					If Me._apunteTipoReturnsNewIfNotFound Then
						' AndAlso binds tighter than OrElse, so this reads keyValues OrElse (Not
						' keyValues AndAlso _apunteTipo Is Nothing). If the key is usable but no
						' row matched, the empty entity always replaces the current one. If the
						' key is not usable, the empty entity is only put in place when nothing is
						' related yet, so an ApunteTipo assigned in memory and not saved is kept.
						If keyValues OrElse Not keyValues AndAlso _apunteTipo Is Nothing Then
							Me.ApunteTipo = entityToFetch
						End If
					Else
						Me.ApunteTipo = Nothing
					End If
				End If
				' Only a successful fetch marks the relation as loaded. After a miss the flag
				' stays False, even though an empty entity may have just been assigned, so the
				' next read of ApunteTipo queries the database again.
				Me._alreadyFetchedApunteTipo = fetchResult
				' The entity was enrolled in the transaction before the fetch. When nothing was
				' fetched it is taken out again, so the transaction does not carry an object that
				' holds no row.
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then
					Me.Transaction.Remove(entityToFetch)
				End If
			End If
			Return _apunteTipo
		End Function

		''' <summary>Retrieves the related entity of type 'ClienteEntity', using a relation of type 'm:1'</summary>
		''' <returns>A fetched entity of type 'ClienteEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleCliente() As ClienteEntity
			Return GetSingleCliente(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ClienteEntity', using a relation of type 'm:1'</summary>
		''' <param name="forceFetch">Set to true to force a new fetch of the related entity from the database, set to False to return the in-memory entity if available.</param>
		''' <returns>A fetched entity of type 'ClienteEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleCliente(ByVal forceFetch As Boolean) As ClienteEntity
			If ( Not _alreadyFetchedCliente Or forceFetch Or _alwaysFetchCliente) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim keyValues As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.ClienteEntityUsingIdcliente)
				Dim entityToFetch As ClienteEntity = New ClienteEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(entityToFetch)
				End If
				Dim fetchResult As Boolean = false
				If keyValues Then
					' Idcliente is nullable. GetValueOrDefault passes 0 when it is Nothing, but
					' the query only runs when keyValues is True.
					fetchResult = entityToFetch.FetchUsingPK(Me.Idcliente.GetValueOrDefault())
				End If
				If fetchResult Then
					If Not Me.ActiveContext Is Nothing Then
						entityToFetch = CType(Me.ActiveContext.Get(entityToFetch), ClienteEntity)
					End If
					Me.Cliente = entityToFetch
				 Else
					If Me._clienteReturnsNewIfNotFound Then
						' Same rule as for ApunteTipo: a usable key with no matching row always
						' yields the empty entity, while an unusable key yields it only when no
						' Cliente is held yet.
						If keyValues OrElse Not keyValues AndAlso _cliente Is Nothing Then
							Me.Cliente = entityToFetch
						End If
					Else
						Me.Cliente = Nothing
					End If
				End If
				' Marked loaded only on success, so a miss is retried on the next read of Cliente.
				Me._alreadyFetchedCliente = fetchResult
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then
					Me.Transaction.Remove(entityToFetch)
				End If
			End If
			Return _cliente
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'm:1'</summary>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using a relation of type 'm:1'</summary>
		''' <param name="forceFetch">Set to true to force a new fetch of the related entity from the database, set to False to return the in-memory entity if available.</param>
		''' <returns>A fetched entity of type 'EmpresaEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
			If ( Not _alreadyFetchedEmpresa Or forceFetch Or _alwaysFetchEmpresa) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim keyValues As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.EmpresaEntityUsingIdempresa)
				Dim entityToFetch As EmpresaEntity = New EmpresaEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(entityToFetch)
				End If
				Dim fetchResult As Boolean = false
				If keyValues Then
					fetchResult = entityToFetch.FetchUsingPK(Me.Idempresa)
				End If
				If fetchResult Then
					If Not Me.ActiveContext Is Nothing Then
						entityToFetch = CType(Me.ActiveContext.Get(entityToFetch), EmpresaEntity)
					End If
					Me.Empresa = entityToFetch
				 Else
					If Me._empresaReturnsNewIfNotFound Then
						' Same rule as for ApunteTipo: an unmatched key always yields the empty
						' entity, and an unusable key yields it only when no Empresa is held.
						If keyValues OrElse Not keyValues AndAlso _empresa Is Nothing Then
							Me.Empresa = entityToFetch
						End If
					Else
						Me.Empresa = Nothing
					End If
				End If
				' Marked loaded only on success, so a miss is retried on the next read of Empresa.
				Me._alreadyFetchedEmpresa = fetchResult
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then
					Me.Transaction.Remove(entityToFetch)
				End If
			End If
			Return _empresa
		End Function

		''' <summary>Retrieves the related entity of type 'EntidadEntity', using a relation of type 'm:1'</summary>
		''' <returns>A fetched entity of type 'EntidadEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEntidadDestino() As EntidadEntity
			Return GetSingleEntidadDestino(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EntidadEntity', using a relation of type 'm:1'</summary>
		''' <param name="forceFetch">Set to true to force a new fetch of the related entity from the database, set to False to return the in-memory entity if available.</param>
		''' <returns>A fetched entity of type 'EntidadEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleEntidadDestino(ByVal forceFetch As Boolean) As EntidadEntity
			If ( Not _alreadyFetchedEntidadDestino Or forceFetch Or _alwaysFetchEntidadDestino) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim keyValues As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.EntidadEntityUsingIdentidadDestino)
				Dim entityToFetch As EntidadEntity = New EntidadEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(entityToFetch)
				End If
				Dim fetchResult As Boolean = false
				If keyValues Then
					fetchResult = entityToFetch.FetchUsingPK(Me.IdentidadDestino)
				End If
				If fetchResult Then
					If Not Me.ActiveContext Is Nothing Then
						entityToFetch = CType(Me.ActiveContext.Get(entityToFetch), EntidadEntity)
					End If
					Me.EntidadDestino = entityToFetch
				 Else
					If Me._entidadDestinoReturnsNewIfNotFound Then
						' Same rule as for ApunteTipo: an unmatched key always yields the empty
						' entity, and an unusable key yields it only when no EntidadDestino is
						' held.
						If keyValues OrElse Not keyValues AndAlso _entidadDestino Is Nothing Then
							Me.EntidadDestino = entityToFetch
						End If
					Else
						Me.EntidadDestino = Nothing
					End If
				End If
				' Marked loaded only on success, so a miss is retried on the next read of
				' EntidadDestino.
				Me._alreadyFetchedEntidadDestino = fetchResult
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then
					Me.Transaction.Remove(entityToFetch)
				End If
			End If
			Return _entidadDestino
		End Function

		''' <summary>Retrieves the related entity of type 'PlanFrecuenciaTipoEntity', using a relation of type 'm:1'</summary>
		''' <returns>A fetched entity of type 'PlanFrecuenciaTipoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSinglePlanFrecuenciaTipo() As PlanFrecuenciaTipoEntity
			Return GetSinglePlanFrecuenciaTipo(False)
		End Function

		''' <summary>Retrieves the related entity of type 'PlanFrecuenciaTipoEntity', using a relation of type 'm:1'</summary>
		''' <param name="forceFetch">Set to true to force a new fetch of the related entity from the database, set to False to return the in-memory entity if available.</param>
		''' <returns>A fetched entity of type 'PlanFrecuenciaTipoEntity' which is related to this entity.</returns>
		Public Overridable Function GetSinglePlanFrecuenciaTipo(ByVal forceFetch As Boolean) As PlanFrecuenciaTipoEntity
			If ( Not _alreadyFetchedPlanFrecuenciaTipo Or forceFetch Or _alwaysFetchPlanFrecuenciaTipo) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim keyValues As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo)
				Dim entityToFetch As PlanFrecuenciaTipoEntity = New PlanFrecuenciaTipoEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(entityToFetch)
				End If
				Dim fetchResult As Boolean = false
				If keyValues Then
					fetchResult = entityToFetch.FetchUsingPK(Me.IdplanFrecuenciaTipo)
				End If
				If fetchResult Then
					If Not Me.ActiveContext Is Nothing Then
						entityToFetch = CType(Me.ActiveContext.Get(entityToFetch), PlanFrecuenciaTipoEntity)
					End If
					Me.PlanFrecuenciaTipo = entityToFetch
				 Else
					If Me._planFrecuenciaTipoReturnsNewIfNotFound Then
						' Same rule as for ApunteTipo: an unmatched key always yields the empty
						' entity, and an unusable key yields it only when no PlanFrecuenciaTipo is
						' held.
						If keyValues OrElse Not keyValues AndAlso _planFrecuenciaTipo Is Nothing Then
							Me.PlanFrecuenciaTipo = entityToFetch
						End If
					Else
						Me.PlanFrecuenciaTipo = Nothing
					End If
				End If
				' Marked loaded only on success, so a miss is retried on the next read of
				' PlanFrecuenciaTipo.
				Me._alreadyFetchedPlanFrecuenciaTipo = fetchResult
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then
					Me.Transaction.Remove(entityToFetch)
				End If
			End If
			Return _planFrecuenciaTipo
		End Function

		''' <summary>Retrieves the related entity of type 'ProveedorEntity', using a relation of type 'm:1'</summary>
		''' <returns>A fetched entity of type 'ProveedorEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleProveedor() As ProveedorEntity
			Return GetSingleProveedor(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ProveedorEntity', using a relation of type 'm:1'</summary>
		''' <param name="forceFetch">Set to true to force a new fetch of the related entity from the database, set to False to return the in-memory entity if available.</param>
		''' <returns>A fetched entity of type 'ProveedorEntity' which is related to this entity.</returns>
		Public Overridable Function GetSingleProveedor(ByVal forceFetch As Boolean) As ProveedorEntity
			If ( Not _alreadyFetchedProveedor Or forceFetch Or _alwaysFetchProveedor) AndAlso Not Me.IsSerializing AndAlso Not Me.IsDeserializing AndAlso Not Me.InDesignMode Then
				Dim keyValues As Boolean = MyBase.CheckIfLazyLoadingShouldOccur(Relations.ProveedorEntityUsingIdproveedor)
				Dim entityToFetch As ProveedorEntity = New ProveedorEntity()
				If Me.ParticipatesInTransaction Then
					Me.Transaction.Add(entityToFetch)
				End If
				Dim fetchResult As Boolean = false
				If keyValues Then
					' Idproveedor is nullable. GetValueOrDefault passes 0 when it is Nothing, but
					' the query only runs when keyValues is True.
					fetchResult = entityToFetch.FetchUsingPK(Me.Idproveedor.GetValueOrDefault())
				End If
				If fetchResult Then
					If Not Me.ActiveContext Is Nothing Then
						entityToFetch = CType(Me.ActiveContext.Get(entityToFetch), ProveedorEntity)
					End If
					Me.Proveedor = entityToFetch
				 Else
					If Me._proveedorReturnsNewIfNotFound Then
						' Same rule as for ApunteTipo: an unmatched key always yields the empty
						' entity, and an unusable key yields it only when no Proveedor is held.
						If keyValues OrElse Not keyValues AndAlso _proveedor Is Nothing Then
							Me.Proveedor = entityToFetch
						End If
					Else
						Me.Proveedor = Nothing
					End If
				End If
				' Marked loaded only on success, so a miss is retried on the next read of
				' Proveedor.
				Me._alreadyFetchedProveedor = fetchResult
				If Me.ParticipatesInTransaction AndAlso Not fetchResult Then
					Me.Transaction.Remove(entityToFetch)
				End If
			End If
			Return _proveedor
		End Function

		''' <summary>Adds the internals to the active context.</summary>
		Protected Overrides Sub AddInternalsToContext()
			' Collection members are always created by InitClassMembers, so they are set without a
			' check. Single related members may be Nothing and are skipped.
			Me._apunte.ActiveContext = Me.ActiveContext
			Me._apunteEstatusCollectionViaApunte.ActiveContext = Me.ActiveContext
			Me._apunteTipoCollectionViaApunte.ActiveContext = Me.ActiveContext
			Me._clienteCollectionViaApunte.ActiveContext = Me.ActiveContext
			Me._empresaCollectionViaApunte.ActiveContext = Me.ActiveContext
			Me._entidadCollectionViaApunte.ActiveContext = Me.ActiveContext
			Me._entidadCollectionViaApunte_.ActiveContext = Me.ActiveContext
			Me._importacionCollectionViaApunte.ActiveContext = Me.ActiveContext
			Me._proveedorCollectionViaApunte.ActiveContext = Me.ActiveContext
			If Not Me._apunteTipo Is Nothing Then
				Me._apunteTipo.ActiveContext = Me.ActiveContext
			End If
			If Not Me._cliente Is Nothing Then
				Me._cliente.ActiveContext = Me.ActiveContext
			End If
			If Not Me._empresa Is Nothing Then
				Me._empresa.ActiveContext = Me.ActiveContext
			End If
			If Not Me._entidadDestino Is Nothing Then
				Me._entidadDestino.ActiveContext = Me.ActiveContext
			End If
			If Not Me._planFrecuenciaTipo Is Nothing Then
				Me._planFrecuenciaTipo.ActiveContext = Me.ActiveContext
			End If
			If Not Me._proveedor Is Nothing Then
				Me._proveedor.ActiveContext = Me.ActiveContext
			End If
		End Sub

		''' <summary>Performs the insert action of a new Entity in the persistent storage. Is called by generated
		''' code.</summary>
		''' <remarks>Generated code.</remarks>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As PlanDAO = CType(Me.CreateDAOInstance(), PlanDAO)
			' Uses this entity's transaction when it takes part in one.
			Return dao.AddNew(Me.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action on an existing row in the persistent storage. Is called by generated
		''' code.</summary>
		''' <remarks>Generated code.</remarks>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As PlanDAO = CType(Me.CreateDAOInstance(), PlanDAO)
			Return dao.UpdateExisting(Me.Fields, MyBase.Transaction)
		End Function

		''' <summary>Performs the update action on an existing row in the persistent storage. Is called by generated
		''' code.</summary>
		''' <remarks>Generated code.</remarks>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate) As Boolean
			Dim dao As PlanDAO = CType(Me.CreateDAOInstance(), PlanDAO)
			' The row is updated only where updateRestriction also holds.
			Return dao.UpdateExisting(Me.Fields, MyBase.Transaction, updateRestriction)
		End Function
		
		''' <summary>Initializes the class with empty data, as if it is a new Entity.</summary>
		''' <param name="validatorToUse">The validator object which will be used for validating this entity.</param>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As SD.LLBLGen.Pro.ORMSupportClasses.IValidator) 
			Me.OnInitializing()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty_Start
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.Fields = Me.CreateFields()
			' A new entity: Save inserts. Fields exist before InitClassMembers runs.
			Me.IsNew = True
			Me.Validator = validatorToUse

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty_AfterFieldsCreation
			' __LLBLGENPRO_USER_CODE_REGION_END
			InitClassMembers()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty_End
			' __LLBLGENPRO_USER_CODE_REGION_END
			Me.OnInitialized()
		End Sub

		''' <summary>Creates the Fields object for this type.</summary>
		''' <remarks>Generated code. Used in constructors.</remarks>
		Protected Overridable Function CreateFields() as SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.PlanEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The level of isolation.</param>
		''' <param name="name">The name.</param>
		Protected Overrides Function CreateTransaction(ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) as SD.LLBLGen.Pro.ORMSupportClasses.ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates the TypeDefaultValueProvider for this type.</summary>
		''' <remarks>Generated code. Used in constructors.</remarks>
		Protected Overrides Function CreateTypeDefaultValueProvider() As SD.LLBLGen.Pro.ORMSupportClasses.ITypeDefaultValue
			Return New CysaTo.HelperClasses.TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, stored by name.</summary>
		Public Overrides Function GetRelatedData() As System.Collections.Generic.Dictionary(Of String, Object)
			' Keys match MemberNames. Values are the current members, with Nothing for unset m:1
			' relations. Nothing is fetched here.
			Dim toReturn As New Dictionary(Of String, Object)
			toReturn.Add("ApunteTipo", Me._apunteTipo)
			toReturn.Add("Cliente", Me._cliente)
			toReturn.Add("Empresa", Me._empresa)
			toReturn.Add("EntidadDestino", Me._entidadDestino)
			toReturn.Add("PlanFrecuenciaTipo", Me._planFrecuenciaTipo)
			toReturn.Add("Proveedor", Me._proveedor)
			toReturn.Add("Apunte", Me._apunte)
			toReturn.Add("ApunteEstatusCollectionViaApunte", Me._apunteEstatusCollectionViaApunte)
			toReturn.Add("ApunteTipoCollectionViaApunte", Me._apunteTipoCollectionViaApunte)
			toReturn.Add("ClienteCollectionViaApunte", Me._clienteCollectionViaApunte)
			toReturn.Add("EmpresaCollectionViaApunte", Me._empresaCollectionViaApunte)
			toReturn.Add("EntidadCollectionViaApunte", Me._entidadCollectionViaApunte)
			toReturn.Add("EntidadCollectionViaApunte_", Me._entidadCollectionViaApunte_)
			toReturn.Add("ImportacionCollectionViaApunte", Me._importacionCollectionViaApunte)
			toReturn.Add("ProveedorCollectionViaApunte", Me._proveedorCollectionViaApunte)
			return toReturn
		End Function

		''' <summary>Initializes the class with the data of the entity with the PK specified.</summary>
		''' <param name="idplan">PK value for Plan which data should be fetched into this Plan object</param>
		''' <param name="validator">The Validator instance which has to be used for this entity.</param>
		''' <param name="prefetchPathToUse">Instance of a class which contains the object join structure which has to be used</param>
		Protected Overridable Sub InitClassFetch(ByVal idplan As System.Int32, ByVal validator As SD.LLBLGen.Pro.ORMSupportClasses.IValidator, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath)
			Me.OnInitializing()
			Me.Validator = validator
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch_AdditionalVariables
			' __LLBLGENPRO_USER_CODE_REGION_END
			InitClassMembers()

			Me.Fields = Me.CreateFields()
			' Members were created above because a prefetch path fills the member collections and
			' related entities during this fetch.
			Dim successful as Boolean = Fetch(idplan, prefetchPathToUse, Nothing, Nothing)

			' With no matching row the entity stays new, so a later Save inserts instead of
			' updating.
			Me.IsNew = Not(successful)
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch_SuccessFlagCheckAndExtraProcessing
			' __LLBLGENPRO_USER_CODE_REGION_END

			Me.OnInitialized()
		End Sub
		
		''' <summary>Initializes the member collections and related entities.</summary>
		''' <remarks>Called by constructors.</remarks>
		Private Sub InitClassMembers()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers_Start
			' __LLBLGENPRO_USER_CODE_REGION_END
			' collections and relations 
			_apunte = New CysaTo.CollectionClasses.ApunteCollection(New CysaTo.FactoryClasses.ApunteEntityFactory())
			' Registers this plan as the owner of the collection under the name "Plan", the same
			' name the related entities use when calling back.
			_apunte.SetContainingEntityInfo(Me, "Plan")
			_alwaysFetchApunte = False
			_alreadyFetchedApunte = False
			_apunteEstatusCollectionViaApunte = New CysaTo.CollectionClasses.ApunteEstatusCollection(New CysaTo.FactoryClasses.ApunteEstatusEntityFactory())
			_alwaysFetchApunteEstatusCollectionViaApunte = False
			_alreadyFetchedApunteEstatusCollectionViaApunte = False
			_apunteTipoCollectionViaApunte = New CysaTo.CollectionClasses.ApunteTipoCollection(New CysaTo.FactoryClasses.ApunteTipoEntityFactory())
			_alwaysFetchApunteTipoCollectionViaApunte = False
			_alreadyFetchedApunteTipoCollectionViaApunte = False
			_clienteCollectionViaApunte = New CysaTo.CollectionClasses.ClienteCollection(New CysaTo.FactoryClasses.ClienteEntityFactory())
			_alwaysFetchClienteCollectionViaApunte = False
			_alreadyFetchedClienteCollectionViaApunte = False
			_empresaCollectionViaApunte = New CysaTo.CollectionClasses.EmpresaCollection(New CysaTo.FactoryClasses.EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaApunte = False
			_alreadyFetchedEmpresaCollectionViaApunte = False
			_entidadCollectionViaApunte = New CysaTo.CollectionClasses.EntidadCollection(New CysaTo.FactoryClasses.EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaApunte = False
			_alreadyFetchedEntidadCollectionViaApunte = False
			_entidadCollectionViaApunte_ = New CysaTo.CollectionClasses.EntidadCollection(New CysaTo.FactoryClasses.EntidadEntityFactory())
			_alwaysFetchEntidadCollectionViaApunte_ = False
			_alreadyFetchedEntidadCollectionViaApunte_ = False
			_importacionCollectionViaApunte = New CysaTo.CollectionClasses.ImportacionCollection(New CysaTo.FactoryClasses.ImportacionEntityFactory())
			_alwaysFetchImportacionCollectionViaApunte = False
			_alreadyFetchedImportacionCollectionViaApunte = False
			_proveedorCollectionViaApunte = New CysaTo.CollectionClasses.ProveedorCollection(New CysaTo.FactoryClasses.ProveedorEntityFactory())
			_alwaysFetchProveedorCollectionViaApunte = False
			_alreadyFetchedProveedorCollectionViaApunte = False
			_apunteTipo = Nothing
			_apunteTipoReturnsNewIfNotFound = True
			_alwaysFetchApunteTipo = False
			_alreadyFetchedApunteTipo = False
			_cliente = Nothing
			_clienteReturnsNewIfNotFound = True
			_alwaysFetchCliente = False
			_alreadyFetchedCliente = False
			_empresa = Nothing
			_empresaReturnsNewIfNotFound = True
			_alwaysFetchEmpresa = False
			_alreadyFetchedEmpresa = False
			_entidadDestino = Nothing
			_entidadDestinoReturnsNewIfNotFound = True
			_alwaysFetchEntidadDestino = False
			_alreadyFetchedEntidadDestino = False
			_planFrecuenciaTipo = Nothing
			_planFrecuenciaTipoReturnsNewIfNotFound = True
			_alwaysFetchPlanFrecuenciaTipo = False
			_alreadyFetchedPlanFrecuenciaTipo = False
			_proveedor = Nothing
			_proveedorReturnsNewIfNotFound = True
			_alwaysFetchProveedor = False
			_alreadyFetchedProveedor = False


			' Runs after every member has its starting value.
			PerformDependencyInjection()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers_End
			' __LLBLGENPRO_USER_CODE_REGION_END
			OnInitClassMembersComplete()
		End Sub


		''' <summary>Initializes the custom property hashtables for use by the DataBinding properties.</summary>
		''' <remarks>Called by static CTor.</remarks>
		Private Shared Sub SetupCustomPropertyHashtables() 
			' CustomProperties stays empty. Each field gets its own empty dictionary keyed by the
			' field name. A field added to the entity needs its own entry here.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idplan", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdapunteTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdplanFrecuenciaTipo", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdentidadDestino", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idcliente", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idproveedor", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("ConceptoPlan", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NroApuntesPlan", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FechaInicialPlan", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FechaUltimoPlan", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("PeriodicosIndefinidosPlan", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("SaldoDefaultPlan", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("FacturaApuntePlan", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("PorcentajePlan", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("InformacionAdicionalPlan", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasPlan", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsBorradoPlan", fieldHashtable)
		End Sub

		''' <summary>Removes the sync logic for member _apunteTipo</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncApunteTipo(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' Passes the same handler method and relation as SetupSyncApunteTipo, so the link made
			' there is the one removed. Only IdapunteTipo is listed for reset.
			MyBase.PerformDesetupSyncRelatedEntity(Me._apunteTipo, New PropertyChangedEventHandler(AddressOf OnApunteTipoPropertyChanged), "ApunteTipo", Relations.ApunteTipoEntityUsingIdapunteTipo, True, signalRelatedEntity, "Plan", resetFKFields, New Integer() { CInt(PlanFieldIndex.IdapunteTipo) } )
			' Cleared even when there was nothing to detach, so the member is Nothing after any
			' desetup.
			Me._apunteTipo = Nothing
		End Sub

		''' <summary>setups the sync logic for member _apunteTipo</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncApunteTipo(ByVal relatedEntity As IEntity)
			' Assigning the instance already held does nothing: no resubscription and no FK reset.
			' Otherwise the old entity is detached with signalling and an FK reset before the new
			' one is stored. DesetupSyncApunteTipo sets the member to Nothing, so the assignment
			' must come after it.
			If Not Object.ReferenceEquals(_apunteTipo, relatedEntity) Then
				DesetupSyncApunteTipo(True, True)
				Me._apunteTipo = CType(relatedEntity, ApunteTipoEntity)
				' Subscribes OnApunteTipoPropertyChanged and links the plan's IdapunteTipo to the
				' new entity through the same relation that DesetupSyncApunteTipo uses to unlink
				' it.
				MyBase.PerformSetupSyncRelatedEntity(Me._apunteTipo, New PropertyChangedEventHandler(AddressOf OnApunteTipoPropertyChanged), "ApunteTipo", Relations.ApunteTipoEntityUsingIdapunteTipo, True, _alreadyFetchedApunteTipo, New String() {} )
			End If
		End Sub

		''' <summary>Handles property changed events of related entity of type 'ApunteTipoEntity'.</summary>
		''' <param name="sender">The object which raised this event.</param>
		''' <param name="e">The instance of PropertyChangedEventArgs to use.</param>
		Private Sub OnApunteTipoPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			' Subscribed in SetupSyncApunteTipo. No property is handled; every change falls into
			' Case Else.
			Select Case e.PropertyName
				Case Else
			End Select
			' __LLBLGENPRO_USER_CODE_REGION_START OnApunteTipoPropertyChanged
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Removes the sync logic for member _cliente</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncCliente(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' Only Idcliente is listed for reset. Since it is nullable, a plan can exist without a
			' client.
			MyBase.PerformDesetupSyncRelatedEntity(Me._cliente, New PropertyChangedEventHandler(AddressOf OnClientePropertyChanged), "Cliente", Relations.ClienteEntityUsingIdcliente, True, signalRelatedEntity, "Plan", resetFKFields, New Integer() { CInt(PlanFieldIndex.Idcliente) } )
			Me._cliente = Nothing
		End Sub

		''' <summary>setups the sync logic for member _cliente</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncCliente(ByVal relatedEntity As IEntity)
			' Same instance means no change. Otherwise the old Cliente is detached with an FK
			' reset before the new one is stored.
			If Not Object.ReferenceEquals(_cliente, relatedEntity) Then
				DesetupSyncCliente(True, True)
				Me._cliente = CType(relatedEntity, ClienteEntity)
				MyBase.PerformSetupSyncRelatedEntity(Me._cliente, New PropertyChangedEventHandler(AddressOf OnClientePropertyChanged), "Cliente", Relations.ClienteEntityUsingIdcliente, True, _alreadyFetchedCliente, New String() {} )
			End If
		End Sub

		''' <summary>Handles property changed events of related entity of type 'ClienteEntity'.</summary>
		''' <param name="sender">The object which raised this event.</param>
		''' <param name="e">The instance of PropertyChangedEventArgs to use.</param>
		Private Sub OnClientePropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			' Subscribed in SetupSyncCliente. No property is handled.
			Select Case e.PropertyName
				Case Else
			End Select
			' __LLBLGENPRO_USER_CODE_REGION_START OnClientePropertyChanged
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Removes the sync logic for member _empresa</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(Me._empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "Plan", resetFKFields, New Integer() { CInt(PlanFieldIndex.Idempresa) } )
			Me._empresa = Nothing
		End Sub

		''' <summary>setups the sync logic for member _empresa</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			' Same instance means no change. Otherwise the old Empresa is detached with an FK
			' reset before the new one is stored.
			If Not Object.ReferenceEquals(_empresa, relatedEntity) Then
				DesetupSyncEmpresa(True, True)
				Me._empresa = CType(relatedEntity, EmpresaEntity)
				MyBase.PerformSetupSyncRelatedEntity(Me._empresa, New PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", Relations.EmpresaEntityUsingIdempresa, True, _alreadyFetchedEmpresa, New String() {} )
			End If
		End Sub

		''' <summary>Handles property changed events of related entity of type 'EmpresaEntity'.</summary>
		''' <param name="sender">The object which raised this event.</param>
		''' <param name="e">The instance of PropertyChangedEventArgs to use.</param>
		Private Sub OnEmpresaPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			' Subscribed in SetupSyncEmpresa. No property is handled.
			Select Case e.PropertyName
				Case Else
			End Select
			' __LLBLGENPRO_USER_CODE_REGION_START OnEmpresaPropertyChanged
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Removes the sync logic for member _entidadDestino</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncEntidadDestino(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(Me._entidadDestino, New PropertyChangedEventHandler(AddressOf OnEntidadDestinoPropertyChanged), "EntidadDestino", Relations.EntidadEntityUsingIdentidadDestino, True, signalRelatedEntity, "Plan", resetFKFields, New Integer() { CInt(PlanFieldIndex.IdentidadDestino) } )
			Me._entidadDestino = Nothing
		End Sub

		''' <summary>setups the sync logic for member _entidadDestino</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncEntidadDestino(ByVal relatedEntity As IEntity)
			' Same instance means no change. Otherwise the old EntidadDestino is detached with an
			' FK reset before the new one is stored.
			If Not Object.ReferenceEquals(_entidadDestino, relatedEntity) Then
				DesetupSyncEntidadDestino(True, True)
				Me._entidadDestino = CType(relatedEntity, EntidadEntity)
				MyBase.PerformSetupSyncRelatedEntity(Me._entidadDestino, New PropertyChangedEventHandler(AddressOf OnEntidadDestinoPropertyChanged), "EntidadDestino", Relations.EntidadEntityUsingIdentidadDestino, True, _alreadyFetchedEntidadDestino, New String() {} )
			End If
		End Sub

		''' <summary>Handles property changed events of related entity of type 'EntidadEntity'.</summary>
		''' <param name="sender">The object which raised this event.</param>
		''' <param name="e">The instance of PropertyChangedEventArgs to use.</param>
		Private Sub OnEntidadDestinoPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			' Subscribed in SetupSyncEntidadDestino. No property is handled.
			Select Case e.PropertyName
				Case Else
			End Select
			' __LLBLGENPRO_USER_CODE_REGION_START OnEntidadDestinoPropertyChanged
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Removes the sync logic for member _planFrecuenciaTipo</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncPlanFrecuenciaTipo(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			MyBase.PerformDesetupSyncRelatedEntity(Me._planFrecuenciaTipo, New PropertyChangedEventHandler(AddressOf OnPlanFrecuenciaTipoPropertyChanged), "PlanFrecuenciaTipo", Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, True, signalRelatedEntity, "Plan", resetFKFields, New Integer() { CInt(PlanFieldIndex.IdplanFrecuenciaTipo) } )
			Me._planFrecuenciaTipo = Nothing
		End Sub

		''' <summary>setups the sync logic for member _planFrecuenciaTipo</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncPlanFrecuenciaTipo(ByVal relatedEntity As IEntity)
			' Same instance means no change. Otherwise the old PlanFrecuenciaTipo is detached with
			' an FK reset before the new one is stored.
			If Not Object.ReferenceEquals(_planFrecuenciaTipo, relatedEntity) Then
				DesetupSyncPlanFrecuenciaTipo(True, True)
				Me._planFrecuenciaTipo = CType(relatedEntity, PlanFrecuenciaTipoEntity)
				MyBase.PerformSetupSyncRelatedEntity(Me._planFrecuenciaTipo, New PropertyChangedEventHandler(AddressOf OnPlanFrecuenciaTipoPropertyChanged), "PlanFrecuenciaTipo", Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, True, _alreadyFetchedPlanFrecuenciaTipo, New String() {} )
			End If
		End Sub

		''' <summary>Handles property changed events of related entity of type 'PlanFrecuenciaTipoEntity'.</summary>
		''' <param name="sender">The object which raised this event.</param>
		''' <param name="e">The instance of PropertyChangedEventArgs to use.</param>
		Private Sub OnPlanFrecuenciaTipoPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			' Subscribed in SetupSyncPlanFrecuenciaTipo. No property is handled.
			Select Case e.PropertyName
				Case Else
			End Select
			' __LLBLGENPRO_USER_CODE_REGION_START OnPlanFrecuenciaTipoPropertyChanged
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Removes the sync logic for member _proveedor</summary>
		''' <param name="signalRelatedEntity">If set to true, it will call the related entity's UnsetRelatedEntity method</param>
		''' <param name="resetFKFields">if set to true it will also reset the FK fields pointing to the related entity</param>
		Private Sub DesetupSyncProveedor(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
			' Only Idproveedor is listed for reset. Since it is nullable, a plan can exist without
			' a supplier.
			MyBase.PerformDesetupSyncRelatedEntity(Me._proveedor, New PropertyChangedEventHandler(AddressOf OnProveedorPropertyChanged), "Proveedor", Relations.ProveedorEntityUsingIdproveedor, True, signalRelatedEntity, "Plan", resetFKFields, New Integer() { CInt(PlanFieldIndex.Idproveedor) } )
			Me._proveedor = Nothing
		End Sub

		''' <summary>setups the sync logic for member _proveedor</summary>
		''' <param name="relatedEntity">Instance to set as the related entity of type entityType</param>
		Private Sub SetupSyncProveedor(ByVal relatedEntity As IEntity)
			' Same instance means no change. Otherwise the old Proveedor is detached with an FK
			' reset before the new one is stored.
			If Not Object.ReferenceEquals(_proveedor, relatedEntity) Then
				DesetupSyncProveedor(True, True)
				Me._proveedor = CType(relatedEntity, ProveedorEntity)
				MyBase.PerformSetupSyncRelatedEntity(Me._proveedor, New PropertyChangedEventHandler(AddressOf OnProveedorPropertyChanged), "Proveedor", Relations.ProveedorEntityUsingIdproveedor, True, _alreadyFetchedProveedor, New String() {} )
			End If
		End Sub

		''' <summary>Handles property changed events of related entity of type 'ProveedorEntity'.</summary>
		''' <param name="sender">The object which raised this event.</param>
		''' <param name="e">The instance of PropertyChangedEventArgs to use.</param>
		Private Sub OnProveedorPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
			' Subscribed in SetupSyncProveedor. No property is handled.
			Select Case e.PropertyName
				Case Else
			End Select
			' __LLBLGENPRO_USER_CODE_REGION_START OnProveedorPropertyChanged
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub


		''' <summary>Fetches the entity from the persistent storage. Fetch simply reads the entity into an EntityFields object. </summary>
		''' <param name="idplan">PK value for Plan which data should be fetched into this Plan object</param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful. </param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Private Function Fetch(ByVal idplan As System.Int32, ByVal prefetchPathToUse As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPath, ByVal contextToUse As SD.LLBLGen.Pro.ORMSupportClasses.Context, ByVal excludedIncludedFields As SD.LLBLGen.Pro.ORMSupportClasses.ExcludeIncludeFieldsList) As Boolean
			Try			
				OnFetch()
				' __LLBLGENPRO_USER_CODE_REGION_START Fetch_Start
				' __LLBLGENPRO_USER_CODE_REGION_END
				Dim dao as SD.LLBLGen.Pro.ORMSupportClasses.IDao = Me.CreateDAOInstance()
				' The key is written straight into the field rather than through the Idplan
				' setter, so FetchExisting has the value to look up. The other fields are filled
				' from the row.
				Me.Fields(CInt(PlanFieldIndex.Idplan)).ForcedCurrentValueWrite(idplan)
				' Success is judged afterwards by the field state. Only Fetched counts, so a key
				' with no row gives False, not an exception.
				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' __LLBLGENPRO_USER_CODE_REGION_START Fetch_End
				' __LLBLGENPRO_USER_CODE_REGION_END

				Return (Me.Fields.State = SD.LLBLGen.Pro.ORMSupportClasses.EntityState.Fetched)
			Finally
				' Runs even when the fetch throws, so every OnFetch is paired with
				' OnFetchComplete.
				OnFetchComplete()
			End Try
		End Function


		''' <summary>Creates a DAO instance so code can fetch or save the entity data.</summary>
		''' <remarks>Generated code. This method will be called when the entity has to fetch its data / save its data.</remarks>
		Protected Overrides Function CreateDAOInstance() As SD.LLBLGen.Pro.ORMSupportClasses.IDao
			Return DAOFactory.CreatePlanDAO()
		End Function


		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory
			Return New CysaTo.FactoryClasses.PlanEntityFactory()
		End Function


		''' <summary>The relations object holding all relations of this entity with other entity classes.</summary>
		Public Shared ReadOnly Property Relations() As CysaTo.RelationClasses.PlanRelations
			Get
				' A new object on every call. The prefetch path properties can therefore set
				' aliases on the relation they take from it without affecting anyone else.
				Return New CysaTo.RelationClasses.PlanRelations()
			End Get
		End Property

		''' <summary> The custom properties for this entity type.</summary>
		''' <remarks>The returned Hashtable is STATIC. So all instances of the same Entity will reference the same Hashtable.</remarks>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Returns all related entities of type 'ApunteEntity' to this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathApunte() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				' "Apunte" maps to a single relation, so (0) is that relation.
				Return New SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ApunteCollection(), DirectCast(GetRelationsForField("Apunte")(0), SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation), CysaTo.EntityType.PlanEntity, 4, 0, Nothing, Nothing, Nothing, "Apunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'ApunteEstatusEntity' using relations in this entity and 'ApunteEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteEstatusCollectionViaApunte() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relation As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = Relations.ApunteEntityUsingIdplan
				' The alias "Apunte_" matches the second relation from GetRelationsForField, which
				' continues from Apunte_. The plan side is left unaliased here.
				relation.SetAliases(string.Empty, "Apunte_")
				Return new SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ApunteEstatusCollection(),relation, CysaTo.EntityType.PlanEntity, 5, 0, Nothing, Nothing, GetRelationsForField("ApunteEstatusCollectionViaApunte"), "ApunteEstatusCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'ApunteTipoEntity' using relations in this entity and 'ApunteEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaApunte() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relation As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = Relations.ApunteEntityUsingIdplan
				relation.SetAliases(string.Empty, "Apunte_")
				Return new SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ApunteTipoCollection(),relation, CysaTo.EntityType.PlanEntity, 6, 0, Nothing, Nothing, GetRelationsForField("ApunteTipoCollectionViaApunte"), "ApunteTipoCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'ClienteEntity' using relations in this entity and 'ApunteEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaApunte() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relation As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = Relations.ApunteEntityUsingIdplan
				relation.SetAliases(string.Empty, "Apunte_")
				Return new SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ClienteCollection(),relation, CysaTo.EntityType.PlanEntity, 10, 0, Nothing, Nothing, GetRelationsForField("ClienteCollectionViaApunte"), "ClienteCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'EmpresaEntity' using relations in this entity and 'ApunteEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaApunte() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relation As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = Relations.ApunteEntityUsingIdplan
				relation.SetAliases(string.Empty, "Apunte_")
				Return new SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(),relation, CysaTo.EntityType.PlanEntity, 17, 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaApunte"), "EmpresaCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'EntidadEntity' using relations in this entity and 'ApunteEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relation As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = Relations.ApunteEntityUsingIdplan
				relation.SetAliases(string.Empty, "Apunte_")
				' Same starting relation as PrefetchPathEntidadCollectionViaApunte_. The two
				' differ only in the relations GetRelationsForField returns: IdentidadDestino
				' here, IdentidadOrigen there.
				Return new SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(),relation, CysaTo.EntityType.PlanEntity, 19, 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaApunte"), "EntidadCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'EntidadEntity' using relations in this entity and 'ApunteEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte_() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relation As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = Relations.ApunteEntityUsingIdplan
				relation.SetAliases(string.Empty, "Apunte_")
				' Follows Apunte.IdentidadOrigen through
				' GetRelationsForField("EntidadCollectionViaApunte_").
				Return new SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(),relation, CysaTo.EntityType.PlanEntity, 19, 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaApunte_"), "EntidadCollectionViaApunte_", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'ImportacionEntity' using relations in this entity and 'ApunteEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathImportacionCollectionViaApunte() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relation As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = Relations.ApunteEntityUsingIdplan
				relation.SetAliases(string.Empty, "Apunte_")
				Return new SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionCollection(),relation, CysaTo.EntityType.PlanEntity, 23, 0, Nothing, Nothing, GetRelationsForField("ImportacionCollectionViaApunte"), "ImportacionCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'ProveedorEntity' using relations in this entity and 'ApunteEntity'.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaApunte() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Dim relation As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = Relations.ApunteEntityUsingIdplan
				relation.SetAliases(string.Empty, "Apunte_")
				Return new SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ProveedorCollection(),relation, CysaTo.EntityType.PlanEntity, 31, 0, Nothing, Nothing, GetRelationsForField("ProveedorCollectionViaApunte"), "ProveedorCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'ApunteTipoEntity' to this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipo() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				' "ApunteTipo" maps to a single relation, so (0) is that relation. Unlike the m:n
				' paths, no aliases are set.
				Return New SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ApunteTipoCollection(), DirectCast(GetRelationsForField("ApunteTipo")(0), SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation), CysaTo.EntityType.PlanEntity, 6, 0, Nothing, Nothing, Nothing, "ApunteTipo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'ClienteEntity' to this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathCliente() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Return New SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ClienteCollection(), DirectCast(GetRelationsForField("Cliente")(0), SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation), CysaTo.EntityType.PlanEntity, 10, 0, Nothing, Nothing, Nothing, "Cliente", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'EmpresaEntity' to this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Return New SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(), DirectCast(GetRelationsForField("Empresa")(0), SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation), CysaTo.EntityType.PlanEntity, 17, 0, Nothing, Nothing, Nothing, "Empresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'EntidadEntity' to this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadDestino() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Return New SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), DirectCast(GetRelationsForField("EntidadDestino")(0), SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation), CysaTo.EntityType.PlanEntity, 19, 0, Nothing, Nothing, Nothing, "EntidadDestino", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'PlanFrecuenciaTipoEntity' to this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathPlanFrecuenciaTipo() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Return New SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection(), DirectCast(GetRelationsForField("PlanFrecuenciaTipo")(0), SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation), CysaTo.EntityType.PlanEntity, 30, 0, Nothing, Nothing, Nothing, "PlanFrecuenciaTipo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns all related entities of type 'ProveedorEntity' to this entity.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedor() As SD.LLBLGen.Pro.ORMSupportClasses.IPrefetchPathElement
			Get
				Return New SD.LLBLGen.Pro.ORMSupportClasses.PrefetchPathElement(New CysaTo.CollectionClasses.ProveedorCollection(), DirectCast(GetRelationsForField("Proveedor")(0), SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation), CysaTo.EntityType.PlanEntity, 31, 0, Nothing, Nothing, Nothing, "Proveedor", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne)
			End Get
		End Property

		''' <Summary> The name of this entity.</Summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				return "PlanEntity"
			End Get
		End Property

		#Region "Custom Property Hashtable Setup"
		''' <summary> The custom properties for the type of this entity instance.</summary>
		''' <remarks>The returned Hashtable is STATIC. So all instances of the same Entity will reference the same Hashtable.</remarks>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return PlanEntity.CustomProperties
			End Get
		End Property

		''' <summary> The custom properties for the fields of this entity type. The returned Hashtable contains per fieldname a hashtable of name-value
		''' pairs. Unknown fields will return an empty hashtable. The returned hashtable is STATIC.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary> The custom properties for the fields of the type of this entity instance. The returned Hashtable contains per fieldname a hashtable of name-value
		''' pairs. Unknown fields will return an empty hashtable. The returned hashtable is STATIC.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return PlanEntity.FieldsCustomProperties
			End Get
		End Property

		#End Region

		''' <summary>Represents the field mapped onto the database field 'Plan.Idplan'. </summary>
		Public Overridable Property Idplan() As System.Int32
			Get
				Return CType(GetValue(PlanFieldIndex.Idplan, True), System.Int32)
			End Get
			Set
				SetValue(PlanFieldIndex.Idplan, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.IdapunteTipo'. </summary>
		Public Overridable Property IdapunteTipo() As System.Int32
			Get
				Return CType(GetValue(PlanFieldIndex.IdapunteTipo, True), System.Int32)
			End Get
			Set
				SetValue(PlanFieldIndex.IdapunteTipo, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.IdplanFrecuenciaTipo'. </summary>
		Public Overridable Property IdplanFrecuenciaTipo() As System.Int32
			Get
				Return CType(GetValue(PlanFieldIndex.IdplanFrecuenciaTipo, True), System.Int32)
			End Get
			Set
				SetValue(PlanFieldIndex.IdplanFrecuenciaTipo, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.IdentidadDestino'. </summary>
		Public Overridable Property IdentidadDestino() As System.Int32
			Get
				Return CType(GetValue(PlanFieldIndex.IdentidadDestino, True), System.Int32)
			End Get
			Set
				SetValue(PlanFieldIndex.IdentidadDestino, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.Idempresa'. </summary>
		Public Overridable Property Idempresa() As System.Int32
			Get
				Return CType(GetValue(PlanFieldIndex.Idempresa, True), System.Int32)
			End Get
			Set
				SetValue(PlanFieldIndex.Idempresa, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.Idcliente'. </summary>
		Public Overridable Property Idcliente() As System.Nullable(Of System.Int32)
			Get
				' Nullable: Nothing when the plan has no client. Setting Nothing clears the FK.
				Return CType(GetValue(PlanFieldIndex.Idcliente, False), System.Nullable(Of System.Int32))
			End Get
			Set
				SetValue(PlanFieldIndex.Idcliente, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.Idproveedor'. </summary>
		Public Overridable Property Idproveedor() As System.Nullable(Of System.Int32)
			Get
				' Nullable: Nothing when the plan has no supplier. Setting Nothing clears the FK.
				Return CType(GetValue(PlanFieldIndex.Idproveedor, False), System.Nullable(Of System.Int32))
			End Get
			Set
				SetValue(PlanFieldIndex.Idproveedor, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.ConceptoPlan'. </summary>
		Public Overridable Property ConceptoPlan() As System.String
			Get
				Return CType(GetValue(PlanFieldIndex.ConceptoPlan, True), System.String)
			End Get
			Set
				SetValue(PlanFieldIndex.ConceptoPlan, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.NroApuntesPlan'. </summary>
		Public Overridable Property NroApuntesPlan() As System.Int32
			Get
				Return CType(GetValue(PlanFieldIndex.NroApuntesPlan, True), System.Int32)
			End Get
			Set
				SetValue(PlanFieldIndex.NroApuntesPlan, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.FechaInicialPlan'. </summary>
		Public Overridable Property FechaInicialPlan() As System.DateTime
			Get
				Return CType(GetValue(PlanFieldIndex.FechaInicialPlan, True), System.DateTime)
			End Get
			Set
				SetValue(PlanFieldIndex.FechaInicialPlan, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.FechaUltimoPlan'. </summary>
		Public Overridable Property FechaUltimoPlan() As System.DateTime
			Get
				Return CType(GetValue(PlanFieldIndex.FechaUltimoPlan, True), System.DateTime)
			End Get
			Set
				SetValue(PlanFieldIndex.FechaUltimoPlan, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.PeriodicosIndefinidosPlan'. </summary>
		Public Overridable Property PeriodicosIndefinidosPlan() As System.Boolean
			Get
				Return CType(GetValue(PlanFieldIndex.PeriodicosIndefinidosPlan, True), System.Boolean)
			End Get
			Set
				SetValue(PlanFieldIndex.PeriodicosIndefinidosPlan, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.SaldoDefaultPlan'. </summary>
		Public Overridable Property SaldoDefaultPlan() As System.Double
			Get
				Return CType(GetValue(PlanFieldIndex.SaldoDefaultPlan, True), System.Double)
			End Get
			Set
				SetValue(PlanFieldIndex.SaldoDefaultPlan, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.FacturaApuntePlan'. </summary>
		Public Overridable Property FacturaApuntePlan() As System.String
			Get
				Return CType(GetValue(PlanFieldIndex.FacturaApuntePlan, True), System.String)
			End Get
			Set
				SetValue(PlanFieldIndex.FacturaApuntePlan, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.PorcentajePlan'. </summary>
		Public Overridable Property PorcentajePlan() As System.Double
			Get
				Return CType(GetValue(PlanFieldIndex.PorcentajePlan, True), System.Double)
			End Get
			Set
				SetValue(PlanFieldIndex.PorcentajePlan, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.InformacionAdicionalPlan'. </summary>
		Public Overridable Property InformacionAdicionalPlan() As System.String
			Get
				Return CType(GetValue(PlanFieldIndex.InformacionAdicionalPlan, True), System.String)
			End Get
			Set
				SetValue(PlanFieldIndex.InformacionAdicionalPlan, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.NotasPlan'. </summary>
		Public Overridable Property NotasPlan() As System.String
			Get
				Return CType(GetValue(PlanFieldIndex.NotasPlan, True), System.String)
			End Get
			Set
				SetValue(PlanFieldIndex.NotasPlan, value, True)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Plan.EsBorradoPlan'. </summary>
		Public Overridable Property EsBorradoPlan() As System.Boolean
			Get
				Return CType(GetValue(PlanFieldIndex.EsBorradoPlan, True), System.Boolean)
			End Get
			Set
				SetValue(PlanFieldIndex.EsBorradoPlan, value, True)
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ApunteEntity' , using the relation 'FK_Apunte_Plan'</summary>
		Public Overridable ReadOnly Property Apunte() As CysaTo.CollectionClasses.ApunteCollection
			Get
				' Reading this property can query the database; see GetMultiApunte.
				Return GetMultiApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if Apunte is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchApunte() As Boolean
			Get
				Return _alwaysFetchApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunte = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' Apunte will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedApunte() As Boolean
			Get
				Return _alreadyFetchedApunte
			End Get
			Set(ByVal value As Boolean)
				' The collection is cleared only on a change from True to False. Clearing discards
				' the items from memory; it does not delete Apunte rows.
				If _alreadyFetchedApunte AndAlso Not value AndAlso Not (_apunte Is Nothing) Then
					_apunte.Clear()
				End If
				_alreadyFetchedApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ApunteEstatusEntity' using relations in this entity and the type 'ApunteEntity'.</summary>
		Public Overridable ReadOnly Property ApunteEstatusCollectionViaApunte() As CysaTo.CollectionClasses.ApunteEstatusCollection
			Get
				Return GetMultiApunteEstatusCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if ApunteEstatusCollectionViaApunte is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteEstatusCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunteEstatusCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' ApunteEstatusCollectionViaApunte will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedApunteEstatusCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Cleared only on True to False; the next access refetches the collection.
				If _alreadyFetchedApunteEstatusCollectionViaApunte AndAlso Not value AndAlso Not (_apunteEstatusCollectionViaApunte Is Nothing) Then
					_apunteEstatusCollectionViaApunte.Clear()
				End If
				_alreadyFetchedApunteEstatusCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ApunteTipoEntity' using relations in this entity and the type 'ApunteEntity'.</summary>
		Public Overridable ReadOnly Property ApunteTipoCollectionViaApunte() As CysaTo.CollectionClasses.ApunteTipoCollection
			Get
				Return GetMultiApunteTipoCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if ApunteTipoCollectionViaApunte is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchApunteTipoCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteTipoCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunteTipoCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' ApunteTipoCollectionViaApunte will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedApunteTipoCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedApunteTipoCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Cleared only on True to False; the next access refetches the collection.
				If _alreadyFetchedApunteTipoCollectionViaApunte AndAlso Not value AndAlso Not (_apunteTipoCollectionViaApunte Is Nothing) Then
					_apunteTipoCollectionViaApunte.Clear()
				End If
				_alreadyFetchedApunteTipoCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using relations in this entity and the type 'ApunteEntity'.</summary>
		Public Overridable ReadOnly Property ClienteCollectionViaApunte() As CysaTo.CollectionClasses.ClienteCollection
			Get
				Return GetMultiClienteCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if ClienteCollectionViaApunte is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchClienteCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchClienteCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchClienteCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' ClienteCollectionViaApunte will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedClienteCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedClienteCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Cleared only on True to False; the next access refetches the collection.
				If _alreadyFetchedClienteCollectionViaApunte AndAlso Not value AndAlso Not (_clienteCollectionViaApunte Is Nothing) Then
					_clienteCollectionViaApunte.Clear()
				End If
				_alreadyFetchedClienteCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using relations in this entity and the type 'ApunteEntity'.</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaApunte() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if EmpresaCollectionViaApunte is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresaCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' EmpresaCollectionViaApunte will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Cleared only on True to False; the next access refetches the collection.
				If _alreadyFetchedEmpresaCollectionViaApunte AndAlso Not value AndAlso Not (_empresaCollectionViaApunte Is Nothing) Then
					_empresaCollectionViaApunte.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using relations in this entity and the type 'ApunteEntity'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaApunte() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if EntidadCollectionViaApunte is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' EntidadCollectionViaApunte will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Cleared only on True to False; the next access refetches the collection.
				If _alreadyFetchedEntidadCollectionViaApunte AndAlso Not value AndAlso Not (_entidadCollectionViaApunte Is Nothing) Then
					_entidadCollectionViaApunte.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using relations in this entity and the type 'ApunteEntity'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaApunte_() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaApunte_(False)
			End Get
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if EntidadCollectionViaApunte_ is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaApunte_() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaApunte_
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaApunte_ = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' EntidadCollectionViaApunte_ will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaApunte_() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaApunte_
			End Get
			Set(ByVal value As Boolean)
				' Cleared only on True to False; the next access refetches the collection.
				If _alreadyFetchedEntidadCollectionViaApunte_ AndAlso Not value AndAlso Not (_entidadCollectionViaApunte_ Is Nothing) Then
					_entidadCollectionViaApunte_.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaApunte_ = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ImportacionEntity' using relations in this entity and the type 'ApunteEntity'.</summary>
		Public Overridable ReadOnly Property ImportacionCollectionViaApunte() As CysaTo.CollectionClasses.ImportacionCollection
			Get
				Return GetMultiImportacionCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if ImportacionCollectionViaApunte is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchImportacionCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchImportacionCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchImportacionCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' ImportacionCollectionViaApunte will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedImportacionCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedImportacionCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Cleared only on True to False; the next access refetches the collection.
				If _alreadyFetchedImportacionCollectionViaApunte AndAlso Not value AndAlso Not (_importacionCollectionViaApunte Is Nothing) Then
					_importacionCollectionViaApunte.Clear()
				End If
				_alreadyFetchedImportacionCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ProveedorEntity' using relations in this entity and the type 'ApunteEntity'.</summary>
		Public Overridable ReadOnly Property ProveedorCollectionViaApunte() As CysaTo.CollectionClasses.ProveedorCollection
			Get
				Return GetMultiProveedorCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if ProveedorCollectionViaApunte is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchProveedorCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchProveedorCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchProveedorCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' ProveedorCollectionViaApunte will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedProveedorCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedProveedorCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Cleared only on True to False; the next access refetches the collection.
				If _alreadyFetchedProveedorCollectionViaApunte AndAlso Not value AndAlso Not (_proveedorCollectionViaApunte Is Nothing) Then
					_proveedorCollectionViaApunte.Clear()
				End If
				_alreadyFetchedProveedorCollectionViaApunte = value
			End Set
		End Property


		''' <summary>Retrieves the related entity of type 'ApunteTipoEntity' , using the relation 'FK_Plan_ApunteTipo'</summary>
		<Browsable(False)> _
		Public Overridable Property ApunteTipo() As ApunteTipoEntity
			Get
				' Reading this property can query the database; see GetSingleApunteTipo.
				Return GetSingleApunteTipo(False)
			End Get
			Set(ByVal value As ApunteTipoEntity)
				' While deserializing, the related entity restores its own side, so only this side
				' is wired. Otherwise the change goes through the related entity, which calls
				' SetRelatedEntity or UnsetRelatedEntity back on this plan with "Plan", keeping
				' both sides and the FK in step.
				If Me.IsDeserializing Then
					SetupSyncApunteTipo(value)
				Else
					If value Is Nothing Then
						' Setting Nothing when no ApunteTipo is held does nothing.
						If Not _apunteTipo Is Nothing Then
							_apunteTipo.UnsetRelatedEntity(Me, "Plan")
						End If
					Else 
						' Assigning the instance already held does nothing.
						If _apunteTipo IsNot value Then
							value.SetRelatedEntity(Me, "Plan")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if ApunteTipo is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchApunteTipo() As Boolean
			Get
				Return _alwaysFetchApunteTipo
			End Get
			Set(ByVal value As Boolean)
			 _alwaysFetchApunteTipo = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' ApunteTipo will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedApunteTipo() As Boolean
			Get
				Return _alreadyFetchedApunteTipo
			End Get
			Set(ByVal value As Boolean)
				' Only a change from True to False drops the cached entity. Setting True loads
				' nothing and leaves the member as it is.
				If _alreadyFetchedApunteTipo AndAlso Not value Then
					Me.DesetupSyncApunteTipo(True, False)
				End If
				_alreadyFetchedApunteTipo = value
			End Set
		End Property

		''' <summary>Property of type ApunteTipoEntity which indicate if the GetSingleApunteTipo() method will create a new instance if the parent doesn't 
		''' point to any related entity of type 'ApunteTipo'</summary>
		<Browsable(False)> _
		Public Property ApunteTipoReturnsNewIfNotFound() As Boolean
			Get
				Return _apunteTipoReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_apunteTipoReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Retrieves the related entity of type 'ClienteEntity' , using the relation 'FK_Plan_Cliente'</summary>
		<Browsable(False)> _
		Public Overridable Property Cliente() As ClienteEntity
			Get
				Return GetSingleCliente(False)
			End Get
			Set(ByVal value As ClienteEntity)
				' Same routing as ApunteTipo: direct wiring while deserializing, otherwise through
				' the Cliente's own SetRelatedEntity and UnsetRelatedEntity.
				If Me.IsDeserializing Then
					SetupSyncCliente(value)
				Else
					If value Is Nothing Then
						' Setting Nothing when no Cliente is held does nothing.
						If Not _cliente Is Nothing Then
							_cliente.UnsetRelatedEntity(Me, "Plan")
						End If
					Else 
						If _cliente IsNot value Then
							value.SetRelatedEntity(Me, "Plan")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if Cliente is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchCliente() As Boolean
			Get
				Return _alwaysFetchCliente
			End Get
			Set(ByVal value As Boolean)
			 _alwaysFetchCliente = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' Cliente will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedCliente() As Boolean
			Get
				Return _alreadyFetchedCliente
			End Get
			Set(ByVal value As Boolean)
				' Only True to False drops the cached Cliente. Setting True loads nothing.
				If _alreadyFetchedCliente AndAlso Not value Then
					Me.DesetupSyncCliente(True, False)
				End If
				_alreadyFetchedCliente = value
			End Set
		End Property

		''' <summary>Property of type ClienteEntity which indicate if the GetSingleCliente() method will create a new instance if the parent doesn't 
		''' point to any related entity of type 'Cliente'</summary>
		<Browsable(False)> _
		Public Property ClienteReturnsNewIfNotFound() As Boolean
			Get
				Return _clienteReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_clienteReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Retrieves the related entity of type 'EmpresaEntity' , using the relation 'FK_Plan_Empresa'</summary>
		<Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				Return GetSingleEmpresa(False)
			End Get
			Set(ByVal value As EmpresaEntity)
				' Same routing as ApunteTipo: direct wiring while deserializing, otherwise through
				' the Empresa's own methods.
				If Me.IsDeserializing Then
					SetupSyncEmpresa(value)
				Else
					If value Is Nothing Then
						' Setting Nothing when no Empresa is held does nothing.
						If Not _empresa Is Nothing Then
							_empresa.UnsetRelatedEntity(Me, "Plan")
						End If
					Else 
						If _empresa IsNot value Then
							value.SetRelatedEntity(Me, "Plan")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if Empresa is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return _alwaysFetchEmpresa
			End Get
			Set(ByVal value As Boolean)
			 _alwaysFetchEmpresa = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' Empresa will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return _alreadyFetchedEmpresa
			End Get
			Set(ByVal value As Boolean)
				' Only True to False drops the cached Empresa. Setting True loads nothing.
				If _alreadyFetchedEmpresa AndAlso Not value Then
					Me.DesetupSyncEmpresa(True, False)
				End If
				_alreadyFetchedEmpresa = value
			End Set
		End Property

		''' <summary>Property of type EmpresaEntity which indicate if the GetSingleEmpresa() method will create a new instance if the parent doesn't 
		''' point to any related entity of type 'Empresa'</summary>
		<Browsable(False)> _
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return _empresaReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_empresaReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Retrieves the related entity of type 'EntidadEntity' , using the relation 'FK_Plan_Entidad'</summary>
		<Browsable(False)> _
		Public Overridable Property EntidadDestino() As EntidadEntity
			Get
				Return GetSingleEntidadDestino(False)
			End Get
			Set(ByVal value As EntidadEntity)
				' Same routing as ApunteTipo: direct wiring while deserializing, otherwise through
				' the EntidadDestino's own methods.
				If Me.IsDeserializing Then
					SetupSyncEntidadDestino(value)
				Else
					If value Is Nothing Then
						' Setting Nothing when no EntidadDestino is held does nothing.
						If Not _entidadDestino Is Nothing Then
							_entidadDestino.UnsetRelatedEntity(Me, "Plan")
						End If
					Else 
						If _entidadDestino IsNot value Then
							value.SetRelatedEntity(Me, "Plan")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if EntidadDestino is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadDestino() As Boolean
			Get
				Return _alwaysFetchEntidadDestino
			End Get
			Set(ByVal value As Boolean)
			 _alwaysFetchEntidadDestino = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' EntidadDestino will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadDestino() As Boolean
			Get
				Return _alreadyFetchedEntidadDestino
			End Get
			Set(ByVal value As Boolean)
				' Only True to False drops the cached EntidadDestino. Setting True loads nothing.
				If _alreadyFetchedEntidadDestino AndAlso Not value Then
					Me.DesetupSyncEntidadDestino(True, False)
				End If
				_alreadyFetchedEntidadDestino = value
			End Set
		End Property

		''' <summary>Property of type EntidadEntity which indicate if the GetSingleEntidadDestino() method will create a new instance if the parent doesn't 
		''' point to any related entity of type 'EntidadDestino'</summary>
		<Browsable(False)> _
		Public Property EntidadDestinoReturnsNewIfNotFound() As Boolean
			Get
				Return _entidadDestinoReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_entidadDestinoReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Retrieves the related entity of type 'PlanFrecuenciaTipoEntity' , using the relation 'FK_Plan_PlanFrecuenciaTipo'</summary>
		<Browsable(False)> _
		Public Overridable Property PlanFrecuenciaTipo() As PlanFrecuenciaTipoEntity
			Get
				Return GetSinglePlanFrecuenciaTipo(False)
			End Get
			Set(ByVal value As PlanFrecuenciaTipoEntity)
				' Same routing as ApunteTipo: direct wiring while deserializing, otherwise through
				' the PlanFrecuenciaTipo's own methods.
				If Me.IsDeserializing Then
					SetupSyncPlanFrecuenciaTipo(value)
				Else
					If value Is Nothing Then
						' Setting Nothing when no PlanFrecuenciaTipo is held does nothing.
						If Not _planFrecuenciaTipo Is Nothing Then
							_planFrecuenciaTipo.UnsetRelatedEntity(Me, "Plan")
						End If
					Else 
						If _planFrecuenciaTipo IsNot value Then
							value.SetRelatedEntity(Me, "Plan")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if PlanFrecuenciaTipo is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchPlanFrecuenciaTipo() As Boolean
			Get
				Return _alwaysFetchPlanFrecuenciaTipo
			End Get
			Set(ByVal value As Boolean)
			 _alwaysFetchPlanFrecuenciaTipo = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' PlanFrecuenciaTipo will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedPlanFrecuenciaTipo() As Boolean
			Get
				Return _alreadyFetchedPlanFrecuenciaTipo
			End Get
			Set(ByVal value As Boolean)
				' Only True to False drops the cached PlanFrecuenciaTipo. Setting True loads
				' nothing.
				If _alreadyFetchedPlanFrecuenciaTipo AndAlso Not value Then
					Me.DesetupSyncPlanFrecuenciaTipo(True, False)
				End If
				_alreadyFetchedPlanFrecuenciaTipo = value
			End Set
		End Property

		''' <summary>Property of type PlanFrecuenciaTipoEntity which indicate if the GetSinglePlanFrecuenciaTipo() method will create a new instance if the parent doesn't 
		''' point to any related entity of type 'PlanFrecuenciaTipo'</summary>
		<Browsable(False)> _
		Public Property PlanFrecuenciaTipoReturnsNewIfNotFound() As Boolean
			Get
				Return _planFrecuenciaTipoReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_planFrecuenciaTipoReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Retrieves the related entity of type 'ProveedorEntity' , using the relation 'FK_Plan_Proveedor'</summary>
		<Browsable(False)> _
		Public Overridable Property Proveedor() As ProveedorEntity
			Get
				Return GetSingleProveedor(False)
			End Get
			Set(ByVal value As ProveedorEntity)
				' Same routing as ApunteTipo: direct wiring while deserializing, otherwise through
				' the Proveedor's own methods.
				If Me.IsDeserializing Then
					SetupSyncProveedor(value)
				Else
					If value Is Nothing Then
						' Setting Nothing when no Proveedor is held does nothing.
						If Not _proveedor Is Nothing Then
							_proveedor.UnsetRelatedEntity(Me, "Plan")
						End If
					Else 
						If _proveedor IsNot value Then
							value.SetRelatedEntity(Me, "Plan")
						End If
					End If
				End If
			End Set
		End Property

		''' <summary>Gets / sets the flag on the object to indicate if Proveedor is always fetched when the entity is fetched. This is a non
		''' persistent field by design</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchProveedor() As Boolean
			Get
				Return _alwaysFetchProveedor
			End Get
			Set(ByVal value As Boolean)
			 _alwaysFetchProveedor = value
			End Set
		End Property

		''' <summary>Gets / sets the flag which says if the related entities are already fetched. If you set this flag to false, the next call to
		''' Proveedor will trigger a refetch from the persistent storage. </summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedProveedor() As Boolean
			Get
				Return _alreadyFetchedProveedor
			End Get
			Set(ByVal value As Boolean)
				' Only True to False drops the cached Proveedor. Setting True loads nothing.
				If _alreadyFetchedProveedor AndAlso Not value Then
					Me.DesetupSyncProveedor(True, False)
				End If
				_alreadyFetchedProveedor = value
			End Set
		End Property

		''' <summary>Property of type ProveedorEntity which indicate if the GetSingleProveedor() method will create a new instance if the parent doesn't 
		''' point to any related entity of type 'Proveedor'</summary>
		<Browsable(False)> _
		Public Property ProveedorReturnsNewIfNotFound() As Boolean
			Get
				Return _proveedorReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				_proveedorReturnsNewIfNotFound = value
			End Set
		End Property


		''' <summary>Gets the type of the hierarchy this entity is in.</summary>
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType
			Get
				Return SD.LLBLGen.Pro.ORMSupportClasses.InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets or sets a value indicating whether this entity is a subtype</summary>
		<Browsable(False), XmlIgnore()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the GTAccesoCapaDatos.EntityType enum value for this entity.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return CInt(CysaTo.EntityType.PlanEntity)
			End Get
		End Property

	End Class
End Namespace
