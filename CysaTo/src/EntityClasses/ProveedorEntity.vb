#Region "Imports"
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses
Imports CysaTo.HelperClasses
#End Region

Namespace EntityClasses
	''' <summary>Entity class which represents the entity 'Proveedor'.<br/><br/></summary>
	<Serializable()> _
	Public Class ProveedorEntity
		Inherits CommonEntityBase
		' __LLBLGENPRO_USER_CODE_REGION_START AdditionalVars
		' __LLBLGENPRO_USER_CODE_REGION_END
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))

#Region "Class Member Declarations"
		Private WithEvents _apunte As CysaTo.CollectionClasses.ApunteCollection
		Private _alwaysFetchApunte, _alreadyFetchedApunte As Boolean
		Private WithEvents _plan As CysaTo.CollectionClasses.PlanCollection
		Private _alwaysFetchPlan, _alreadyFetchedPlan As Boolean
		Private WithEvents _usuarioCamposProveedorMasterProveedor As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection
		Private _alwaysFetchUsuarioCamposProveedorMasterProveedor, _alreadyFetchedUsuarioCamposProveedorMasterProveedor As Boolean
		Private WithEvents _apunteEstatusCollectionViaApunte As CysaTo.CollectionClasses.ApunteEstatusCollection
		Private _alwaysFetchApunteEstatusCollectionViaApunte, _alreadyFetchedApunteEstatusCollectionViaApunte As Boolean
		Private WithEvents _apunteTipoCollectionViaPlan As CysaTo.CollectionClasses.ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaPlan, _alreadyFetchedApunteTipoCollectionViaPlan As Boolean
		Private WithEvents _apunteTipoCollectionViaApunte As CysaTo.CollectionClasses.ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaApunte, _alreadyFetchedApunteTipoCollectionViaApunte As Boolean
		Private WithEvents _clienteCollectionViaPlan As CysaTo.CollectionClasses.ClienteCollection
		Private _alwaysFetchClienteCollectionViaPlan, _alreadyFetchedClienteCollectionViaPlan As Boolean
		Private WithEvents _clienteCollectionViaApunte As CysaTo.CollectionClasses.ClienteCollection
		Private _alwaysFetchClienteCollectionViaApunte, _alreadyFetchedClienteCollectionViaApunte As Boolean
		Private WithEvents _empresaCollectionViaPlan As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaPlan, _alreadyFetchedEmpresaCollectionViaPlan As Boolean
		Private WithEvents _empresaCollectionViaApunte As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaApunte, _alreadyFetchedEmpresaCollectionViaApunte As Boolean
		Private WithEvents _entidadCollectionViaApunte As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte, _alreadyFetchedEntidadCollectionViaApunte As Boolean
		Private WithEvents _entidadCollectionViaPlan As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaPlan, _alreadyFetchedEntidadCollectionViaPlan As Boolean
		Private WithEvents _entidadCollectionViaApunte_ As CysaTo.CollectionClasses.EntidadCollection
		Private _alwaysFetchEntidadCollectionViaApunte_, _alreadyFetchedEntidadCollectionViaApunte_ As Boolean
		Private WithEvents _importacionCollectionViaApunte As CysaTo.CollectionClasses.ImportacionCollection
		Private _alwaysFetchImportacionCollectionViaApunte, _alreadyFetchedImportacionCollectionViaApunte As Boolean
		Private WithEvents _planCollectionViaApunte As CysaTo.CollectionClasses.PlanCollection
		Private _alwaysFetchPlanCollectionViaApunte, _alreadyFetchedPlanCollectionViaApunte As Boolean
		Private WithEvents _planFrecuenciaTipoCollectionViaPlan As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
		Private _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan, _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan As Boolean
		Private WithEvents _usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection
		Private _alwaysFetchUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor, _alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor As Boolean
		Private WithEvents _empresa As EmpresaEntity
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		Private WithEvents _importacion As ImportacionEntity
		Private _alwaysFetchImportacion, _alreadyFetchedImportacion, _importacionReturnsNewIfNotFound As Boolean
#End Region

		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
		Shared Sub New()
			' Fills the shared custom-property dictionaries before any instance can read them.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>CTor</summary>
		Public Sub New()
			MyBase.New()
			' No validator; the entity starts New and empty.
			InitClassEmpty(Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idproveedor"></param>
		Public Sub New(ByVal idproveedor As System.Int32)
			MyBase.New()
			' Loads at once. If no row matches, the entity stays New with the id not stored.
			InitClassFetch(idproveedor, Nothing, Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idproveedor"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		Public Sub New(ByVal idproveedor As System.Int32, ByVal prefetchPathToUse As IPrefetchPath)
			MyBase.New()
			' The prefetch path is fetched in the same call as the entity.
			InitClassFetch(idproveedor, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idproveedor"></param>
		''' <param name="validator">The custom validator object for this ProveedorEntity</param>
		Public Sub New(ByVal idproveedor As System.Int32, ByVal validator As IValidator)
			MyBase.New()
			' The validator is assigned before the fetch, so it is in place for the loaded values.
			InitClassFetch(idproveedor, validator, Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="info">The <see cref="T:System.Runtime.Serialization.SerializationInfo"/> object of the owning entity collection (used for deserialization). Is also passed to a possible base class.</param>
		''' <param name="context">The <see cref="T:System.Runtime.Serialization.StreamingContext"/>  object of the owning entity collection (used for deserialization). Is also passed to a possible base class.</param>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The base restores fields and state first. Every key read below must have been
			' written by GetObjectData under the same name, since SerializationInfo.GetValue and
			' GetBoolean throw for a missing key.
			MyBase.New(info, context)
			' May come back as Nothing when the entity was marked for deletion at serialization,
			' because GetObjectData then writes Nothing.
			Me._apunte = CType(info.GetValue("_apunte", GetType(CysaTo.CollectionClasses.ApunteCollection)), CysaTo.CollectionClasses.ApunteCollection)
			Me._alwaysFetchApunte = info.GetBoolean("_alwaysFetchApunte")
			Me._alreadyFetchedApunte = info.GetBoolean("_alreadyFetchedApunte")

			Me._plan = CType(info.GetValue("_plan", GetType(CysaTo.CollectionClasses.PlanCollection)), CysaTo.CollectionClasses.PlanCollection)
			Me._alwaysFetchPlan = info.GetBoolean("_alwaysFetchPlan")
			Me._alreadyFetchedPlan = info.GetBoolean("_alreadyFetchedPlan")

			Me._usuarioCamposProveedorMasterProveedor = CType(info.GetValue("_usuarioCamposProveedorMasterProveedor", GetType(CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection)), CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection)
			Me._alwaysFetchUsuarioCamposProveedorMasterProveedor = info.GetBoolean("_alwaysFetchUsuarioCamposProveedorMasterProveedor")
			Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor = info.GetBoolean("_alreadyFetchedUsuarioCamposProveedorMasterProveedor")

			Me._apunteEstatusCollectionViaApunte = CType(info.GetValue("_apunteEstatusCollectionViaApunte", GetType(CysaTo.CollectionClasses.ApunteEstatusCollection)), CysaTo.CollectionClasses.ApunteEstatusCollection)
			Me._alwaysFetchApunteEstatusCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteEstatusCollectionViaApunte")
			Me._alreadyFetchedApunteEstatusCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteEstatusCollectionViaApunte")

			Me._apunteTipoCollectionViaPlan = CType(info.GetValue("_apunteTipoCollectionViaPlan", GetType(CysaTo.CollectionClasses.ApunteTipoCollection)), CysaTo.CollectionClasses.ApunteTipoCollection)
			Me._alwaysFetchApunteTipoCollectionViaPlan = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaPlan")
			Me._alreadyFetchedApunteTipoCollectionViaPlan = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaPlan")

			Me._apunteTipoCollectionViaApunte = CType(info.GetValue("_apunteTipoCollectionViaApunte", GetType(CysaTo.CollectionClasses.ApunteTipoCollection)), CysaTo.CollectionClasses.ApunteTipoCollection)
			Me._alwaysFetchApunteTipoCollectionViaApunte = info.GetBoolean("_alwaysFetchApunteTipoCollectionViaApunte")
			Me._alreadyFetchedApunteTipoCollectionViaApunte = info.GetBoolean("_alreadyFetchedApunteTipoCollectionViaApunte")

			Me._clienteCollectionViaPlan = CType(info.GetValue("_clienteCollectionViaPlan", GetType(CysaTo.CollectionClasses.ClienteCollection)), CysaTo.CollectionClasses.ClienteCollection)
			Me._alwaysFetchClienteCollectionViaPlan = info.GetBoolean("_alwaysFetchClienteCollectionViaPlan")
			Me._alreadyFetchedClienteCollectionViaPlan = info.GetBoolean("_alreadyFetchedClienteCollectionViaPlan")

			Me._clienteCollectionViaApunte = CType(info.GetValue("_clienteCollectionViaApunte", GetType(CysaTo.CollectionClasses.ClienteCollection)), CysaTo.CollectionClasses.ClienteCollection)
			Me._alwaysFetchClienteCollectionViaApunte = info.GetBoolean("_alwaysFetchClienteCollectionViaApunte")
			Me._alreadyFetchedClienteCollectionViaApunte = info.GetBoolean("_alreadyFetchedClienteCollectionViaApunte")

			Me._empresaCollectionViaPlan = CType(info.GetValue("_empresaCollectionViaPlan", GetType(CysaTo.CollectionClasses.EmpresaCollection)), CysaTo.CollectionClasses.EmpresaCollection)
			Me._alwaysFetchEmpresaCollectionViaPlan = info.GetBoolean("_alwaysFetchEmpresaCollectionViaPlan")
			Me._alreadyFetchedEmpresaCollectionViaPlan = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaPlan")

			Me._empresaCollectionViaApunte = CType(info.GetValue("_empresaCollectionViaApunte", GetType(CysaTo.CollectionClasses.EmpresaCollection)), CysaTo.CollectionClasses.EmpresaCollection)
			Me._alwaysFetchEmpresaCollectionViaApunte = info.GetBoolean("_alwaysFetchEmpresaCollectionViaApunte")
			Me._alreadyFetchedEmpresaCollectionViaApunte = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaApunte")

			Me._entidadCollectionViaApunte = CType(info.GetValue("_entidadCollectionViaApunte", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			Me._alwaysFetchEntidadCollectionViaApunte = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte")
			Me._alreadyFetchedEntidadCollectionViaApunte = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte")

			Me._entidadCollectionViaPlan = CType(info.GetValue("_entidadCollectionViaPlan", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			Me._alwaysFetchEntidadCollectionViaPlan = info.GetBoolean("_alwaysFetchEntidadCollectionViaPlan")
			Me._alreadyFetchedEntidadCollectionViaPlan = info.GetBoolean("_alreadyFetchedEntidadCollectionViaPlan")

			Me._entidadCollectionViaApunte_ = CType(info.GetValue("_entidadCollectionViaApunte_", GetType(CysaTo.CollectionClasses.EntidadCollection)), CysaTo.CollectionClasses.EntidadCollection)
			Me._alwaysFetchEntidadCollectionViaApunte_ = info.GetBoolean("_alwaysFetchEntidadCollectionViaApunte_")
			Me._alreadyFetchedEntidadCollectionViaApunte_ = info.GetBoolean("_alreadyFetchedEntidadCollectionViaApunte_")

			Me._importacionCollectionViaApunte = CType(info.GetValue("_importacionCollectionViaApunte", GetType(CysaTo.CollectionClasses.ImportacionCollection)), CysaTo.CollectionClasses.ImportacionCollection)
			Me._alwaysFetchImportacionCollectionViaApunte = info.GetBoolean("_alwaysFetchImportacionCollectionViaApunte")
			Me._alreadyFetchedImportacionCollectionViaApunte = info.GetBoolean("_alreadyFetchedImportacionCollectionViaApunte")

			Me._planCollectionViaApunte = CType(info.GetValue("_planCollectionViaApunte", GetType(CysaTo.CollectionClasses.PlanCollection)), CysaTo.CollectionClasses.PlanCollection)
			Me._alwaysFetchPlanCollectionViaApunte = info.GetBoolean("_alwaysFetchPlanCollectionViaApunte")
			Me._alreadyFetchedPlanCollectionViaApunte = info.GetBoolean("_alreadyFetchedPlanCollectionViaApunte")

			Me._planFrecuenciaTipoCollectionViaPlan = CType(info.GetValue("_planFrecuenciaTipoCollectionViaPlan", GetType(CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection)), CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection)
			Me._alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = info.GetBoolean("_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan")
			Me._alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = info.GetBoolean("_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan")

			Me._usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor = CType(info.GetValue("_usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor", GetType(CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection)), CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection)
			Me._alwaysFetchUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor = info.GetBoolean("_alwaysFetchUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor")
			Me._alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor = info.GetBoolean("_alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor")

			' Nothing when no Empresa was linked or the entity was marked for deletion.
			Me._empresa = CType(info.GetValue("_empresa", GetType(EmpresaEntity)), EmpresaEntity)
			' The restored Empresa gets OnEntityAfterSave attached again, so its saves are
			' reported to this entity. A null Empresa is skipped.
			If ( Not Me._empresa Is Nothing) Then
				AddHandler Me._empresa.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._empresaReturnsNewIfNotFound = info.GetBoolean("_empresaReturnsNewIfNotFound")
			Me._alwaysFetchEmpresa = info.GetBoolean("_alwaysFetchEmpresa")
			Me._alreadyFetchedEmpresa = info.GetBoolean("_alreadyFetchedEmpresa")

			Me._importacion = CType(info.GetValue("_importacion", GetType(ImportacionEntity)), ImportacionEntity)
			' Same reattachment for a restored Importacion.
			If ( Not Me._importacion Is Nothing) Then
				AddHandler Me._importacion.AfterSave, AddressOf OnEntityAfterSave
			End If
			Me._importacionReturnsNewIfNotFound = info.GetBoolean("_importacionReturnsNewIfNotFound")
			Me._alwaysFetchImportacion = info.GetBoolean("_alwaysFetchImportacion")
			Me._alreadyFetchedImportacion = info.GetBoolean("_alreadyFetchedImportacion")

			' Runs after all members are restored and rebuilds field metadata from the shared
			' providers, which are not part of the stream.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationConstructor
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub


		''' <summary>Performs the desync setup when a FK field value has been changed. The entity which is related to this entity through the field(s) identified by fieldIndex, is determined and desync information is setup in that related entity.</summary>
		''' <param name="fieldIndex">The fieldindex.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(ByVal fieldIndex As Integer)
			' __LLBLGENPRO_USER_CODE_REGION_START PerformDesyncSetupFKFieldChange
			' __LLBLGENPRO_USER_CODE_REGION_END
			Select Case CType(fieldIndex, ProveedorFieldIndex)
				' An Idempresa change unlinks the old Empresa and signals it to drop this
				' supplier. The FK is not reset, since that would undo the value just set.
				' Clearing the flag makes the next read load the Empresa for the new key.
				Case ProveedorFieldIndex.Idempresa
					DesetupSyncEmpresa(True, False)
					Me._alreadyFetchedEmpresa = False
				Case ProveedorFieldIndex.IdImpExt
					' Same for IdImpExt and the Importacion member.
					DesetupSyncImportacion(True, False)
					Me._alreadyFetchedImportacion = False
				Case Else
					' Other fields have no related entity on this side.
					MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
			End Select
		End Sub


		''' <summary>Gets the inheritance info provider instance of the project</summary>
		''' <returns>Inheritance info provider instance</returns>
		Protected Overrides Function GetInheritanceInfoProvider() as IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function


		''' <summary>
		''' Dedicated method to do all things necessary after xml deserialization which can't be done using the OnDeserialization event
		''' </summary>
		Protected Overrides Sub PostReadXmlFixups()
			' After XML reading, fetch state is inferred from content. A collection read back
			' empty counts as not fetched and will query on first access; a non-empty one counts
			' as fetched and is not reloaded.
			Me._alreadyFetchedApunte = (Me._apunte.Count > 0)
			Me._alreadyFetchedPlan = (Me._plan.Count > 0)
			Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor = (Me._usuarioCamposProveedorMasterProveedor.Count > 0)
			Me._alreadyFetchedApunteEstatusCollectionViaApunte = (Me._apunteEstatusCollectionViaApunte.Count > 0)
			Me._alreadyFetchedApunteTipoCollectionViaPlan = (Me._apunteTipoCollectionViaPlan.Count > 0)
			Me._alreadyFetchedApunteTipoCollectionViaApunte = (Me._apunteTipoCollectionViaApunte.Count > 0)
			Me._alreadyFetchedClienteCollectionViaPlan = (Me._clienteCollectionViaPlan.Count > 0)
			Me._alreadyFetchedClienteCollectionViaApunte = (Me._clienteCollectionViaApunte.Count > 0)
			Me._alreadyFetchedEmpresaCollectionViaPlan = (Me._empresaCollectionViaPlan.Count > 0)
			Me._alreadyFetchedEmpresaCollectionViaApunte = (Me._empresaCollectionViaApunte.Count > 0)
			Me._alreadyFetchedEntidadCollectionViaApunte = (Me._entidadCollectionViaApunte.Count > 0)
			Me._alreadyFetchedEntidadCollectionViaPlan = (Me._entidadCollectionViaPlan.Count > 0)
			Me._alreadyFetchedEntidadCollectionViaApunte_ = (Me._entidadCollectionViaApunte_.Count > 0)
			Me._alreadyFetchedImportacionCollectionViaApunte = (Me._importacionCollectionViaApunte.Count > 0)
			Me._alreadyFetchedPlanCollectionViaApunte = (Me._planCollectionViaApunte.Count > 0)
			Me._alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = (Me._planFrecuenciaTipoCollectionViaPlan.Count > 0)
			Me._alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor = (Me._usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.Count > 0)
			' Single related entities count as fetched when one was read; otherwise the first read
			' of Empresa queries.
			Me._alreadyFetchedEmpresa = (Not Me._empresa Is Nothing)
			Me._alreadyFetchedImportacion = (Not Me._importacion Is Nothing)

		End Sub


        ''' <summary>
        ''' Delegates to the shared GetRelationsForField, so both use the same Case labels.
        ''' </summary>
        Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As String) As RelationCollection
            Return GetRelationsForField(fieldName)
        End Function


		''' <summary>Returns the RelationCollection for the relations this entity has with other entities, for the field with the name specified.</summary>
		''' <param name="fieldName">Name of the field</param>
		''' <returns>a Relation collection with all the relations to other entities for the field specified by fieldname</returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As String) As RelationCollection
			' Each call builds a new collection, so callers may add to the result without
			' affecting others.
			Dim toReturn As RelationCollection = New RelationCollection()
			Select Case fieldName
				' The single-relation cases carry no aliases; they are the direct FK relations of
				' this supplier.
				Case "Empresa"
					toReturn.Add(Relations.EmpresaEntityUsingIdempresa)
				Case "Importacion"
					toReturn.Add(Relations.ImportacionEntityUsingIdImpExt)
				Case "Apunte"
					toReturn.Add(Relations.ApunteEntityUsingIdproveedor)
				Case "Plan"
					toReturn.Add(Relations.PlanEntityUsingIdproveedor)
				Case "UsuarioCamposProveedorMasterProveedor"
					toReturn.Add(Relations.UsuarioCamposProveedorMasterProveedorEntityUsingIdproveedor)
				Case "ApunteEstatusCollectionViaApunte"
					' Two-hop path. "ProveedorEntity__" aliases this entity and "Apunte_" the
					' intermediate table. The same "Apunte_" must appear on both lines so the
					' second hop starts from the table joined by the first. String.Empty leaves
					' the target, the collection's own entity, unaliased.
					toReturn.Add(Relations.ApunteEntityUsingIdproveedor, "ProveedorEntity__", "Apunte_", JoinHint.None)
					' Joins Apunte_ to ApunteEstatus through the entry's IdapunteEstatus.
					toReturn.Add(ApunteEntity.Relations.ApunteEstatusEntityUsingIdapunteEstatus, "Apunte_", String.Empty, JoinHint.None)
				Case "ApunteTipoCollectionViaPlan"
					' Plan paths use the alias "Plan_" for the intermediate table; it must match
					' on both lines of the Case.
					toReturn.Add(Relations.PlanEntityUsingIdproveedor, "ProveedorEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Plan_", String.Empty, JoinHint.None)
				Case "ApunteTipoCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdproveedor, "ProveedorEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ApunteTipoEntityUsingIdapunteTipo, "Apunte_", String.Empty, JoinHint.None)
				Case "ClienteCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdproveedor, "ProveedorEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.ClienteEntityUsingIdcliente, "Plan_", String.Empty, JoinHint.None)
				Case "ClienteCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdproveedor, "ProveedorEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ClienteEntityUsingIdcliente, "Apunte_", String.Empty, JoinHint.None)
				Case "EmpresaCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdproveedor, "ProveedorEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.EmpresaEntityUsingIdempresa, "Plan_", String.Empty, JoinHint.None)
				Case "EmpresaCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdproveedor, "ProveedorEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.EmpresaEntityUsingIdempresa, "Apunte_", String.Empty, JoinHint.None)
				Case "EntidadCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdproveedor, "ProveedorEntity__", "Apunte_", JoinHint.None)
					' Destination side of Apunte. EntidadCollectionViaApunte_ below uses
					' IdentidadOrigen over the same aliases.
					toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino, "Apunte_", String.Empty, JoinHint.None)
				Case "EntidadCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdproveedor, "ProveedorEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.EntidadEntityUsingIdentidadDestino, "Plan_", String.Empty, JoinHint.None)
				Case "EntidadCollectionViaApunte_"
					toReturn.Add(Relations.ApunteEntityUsingIdproveedor, "ProveedorEntity__", "Apunte_", JoinHint.None)
					' Origin side, the only difference from EntidadCollectionViaApunte.
					toReturn.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadOrigen, "Apunte_", String.Empty, JoinHint.None)
				Case "ImportacionCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdproveedor, "ProveedorEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.ImportacionEntityUsingIdImpExt, "Apunte_", String.Empty, JoinHint.None)
				Case "PlanCollectionViaApunte"
					toReturn.Add(Relations.ApunteEntityUsingIdproveedor, "ProveedorEntity__", "Apunte_", JoinHint.None)
					toReturn.Add(ApunteEntity.Relations.PlanEntityUsingIdplan, "Apunte_", String.Empty, JoinHint.None)
				Case "PlanFrecuenciaTipoCollectionViaPlan"
					toReturn.Add(Relations.PlanEntityUsingIdproveedor, "ProveedorEntity__", "Plan_", JoinHint.None)
					toReturn.Add(PlanEntity.Relations.PlanFrecuenciaTipoEntityUsingIdplanFrecuenciaTipo, "Plan_", String.Empty, JoinHint.None)
				Case "UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor"
					' The link table gets its own alias, reused on the next line as the start of
					' the hop to the master record.
					toReturn.Add(Relations.UsuarioCamposProveedorMasterProveedorEntityUsingIdproveedor, "ProveedorEntity__", "UsuarioCamposProveedorMasterProveedor_", JoinHint.None)
					toReturn.Add(UsuarioCamposProveedorMasterProveedorEntity.Relations.UsuarioCamposProveedorMasterEntityUsingIdusuarioCamposProveedorMaster, "UsuarioCamposProveedorMasterProveedor_", String.Empty, JoinHint.None)
				' An unknown name falls through and returns an empty collection. Callers that
				' index (0), such as the PrefetchPath properties, then have nothing to read.
				Case Else
					' __LLBLGENPRO_USER_CODE_REGION_START GetRelationsForField_CustomFieldRelations
					' __LLBLGENPRO_USER_CODE_REGION_END
			End Select
			Return toReturn
		End Function

#Region "Custom Persistence Code"
		' __LLBLGENPRO_USER_CODE_REGION_START CustomMethods
		' __LLBLGENPRO_USER_CODE_REGION_END
#End Region


#Region "GetObjectData, for serialization"
		''' <summary>Gets the object data which is used for the serialization of this object.</summary>
		''' <param name="info">The serialization info.</param>
		''' <param name="context">The serialization context.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim entityCollectionToSerialize As IEntityCollection = Nothing
			Dim entityToSerialize As IEntity = Nothing
			entityCollectionToSerialize = Nothing
			entityToSerialize = Nothing
			' An entity marked for deletion is written without its related collections and
			' entities. The key is still written, with Nothing, so the deserialization constructor
			' finds it.
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._apunte
			End If
			info.AddValue("_apunte", entityCollectionToSerialize)
			' The flags are written in every case; the deserialization constructor reads each of
			' them back.
			info.AddValue("_alwaysFetchApunte", Me._alwaysFetchApunte)
			info.AddValue("_alreadyFetchedApunte", Me._alreadyFetchedApunte)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._plan
			End If
			info.AddValue("_plan", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchPlan", Me._alwaysFetchPlan)
			info.AddValue("_alreadyFetchedPlan", Me._alreadyFetchedPlan)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._usuarioCamposProveedorMasterProveedor
			End If
			info.AddValue("_usuarioCamposProveedorMasterProveedor", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchUsuarioCamposProveedorMasterProveedor", Me._alwaysFetchUsuarioCamposProveedorMasterProveedor)
			info.AddValue("_alreadyFetchedUsuarioCamposProveedorMasterProveedor", Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._apunteEstatusCollectionViaApunte
			End If
			info.AddValue("_apunteEstatusCollectionViaApunte", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchApunteEstatusCollectionViaApunte", Me._alwaysFetchApunteEstatusCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteEstatusCollectionViaApunte", Me._alreadyFetchedApunteEstatusCollectionViaApunte)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._apunteTipoCollectionViaPlan
			End If
			info.AddValue("_apunteTipoCollectionViaPlan", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchApunteTipoCollectionViaPlan", Me._alwaysFetchApunteTipoCollectionViaPlan)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaPlan", Me._alreadyFetchedApunteTipoCollectionViaPlan)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._apunteTipoCollectionViaApunte
			End If
			info.AddValue("_apunteTipoCollectionViaApunte", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchApunteTipoCollectionViaApunte", Me._alwaysFetchApunteTipoCollectionViaApunte)
			info.AddValue("_alreadyFetchedApunteTipoCollectionViaApunte", Me._alreadyFetchedApunteTipoCollectionViaApunte)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._clienteCollectionViaPlan
			End If
			info.AddValue("_clienteCollectionViaPlan", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchClienteCollectionViaPlan", Me._alwaysFetchClienteCollectionViaPlan)
			info.AddValue("_alreadyFetchedClienteCollectionViaPlan", Me._alreadyFetchedClienteCollectionViaPlan)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._clienteCollectionViaApunte
			End If
			info.AddValue("_clienteCollectionViaApunte", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchClienteCollectionViaApunte", Me._alwaysFetchClienteCollectionViaApunte)
			info.AddValue("_alreadyFetchedClienteCollectionViaApunte", Me._alreadyFetchedClienteCollectionViaApunte)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._empresaCollectionViaPlan
			End If
			info.AddValue("_empresaCollectionViaPlan", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaPlan", Me._alwaysFetchEmpresaCollectionViaPlan)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaPlan", Me._alreadyFetchedEmpresaCollectionViaPlan)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._empresaCollectionViaApunte
			End If
			info.AddValue("_empresaCollectionViaApunte", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchEmpresaCollectionViaApunte", Me._alwaysFetchEmpresaCollectionViaApunte)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaApunte", Me._alreadyFetchedEmpresaCollectionViaApunte)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._entidadCollectionViaApunte
			End If
			info.AddValue("_entidadCollectionViaApunte", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte", Me._alwaysFetchEntidadCollectionViaApunte)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte", Me._alreadyFetchedEntidadCollectionViaApunte)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._entidadCollectionViaPlan
			End If
			info.AddValue("_entidadCollectionViaPlan", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchEntidadCollectionViaPlan", Me._alwaysFetchEntidadCollectionViaPlan)
			info.AddValue("_alreadyFetchedEntidadCollectionViaPlan", Me._alreadyFetchedEntidadCollectionViaPlan)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._entidadCollectionViaApunte_
			End If
			info.AddValue("_entidadCollectionViaApunte_", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchEntidadCollectionViaApunte_", Me._alwaysFetchEntidadCollectionViaApunte_)
			info.AddValue("_alreadyFetchedEntidadCollectionViaApunte_", Me._alreadyFetchedEntidadCollectionViaApunte_)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._importacionCollectionViaApunte
			End If
			info.AddValue("_importacionCollectionViaApunte", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchImportacionCollectionViaApunte", Me._alwaysFetchImportacionCollectionViaApunte)
			info.AddValue("_alreadyFetchedImportacionCollectionViaApunte", Me._alreadyFetchedImportacionCollectionViaApunte)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._planCollectionViaApunte
			End If
			info.AddValue("_planCollectionViaApunte", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchPlanCollectionViaApunte", Me._alwaysFetchPlanCollectionViaApunte)
			info.AddValue("_alreadyFetchedPlanCollectionViaApunte", Me._alreadyFetchedPlanCollectionViaApunte)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._planFrecuenciaTipoCollectionViaPlan
			End If
			info.AddValue("_planFrecuenciaTipoCollectionViaPlan", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan", Me._alwaysFetchPlanFrecuenciaTipoCollectionViaPlan)
			info.AddValue("_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan", Me._alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan)

			entityCollectionToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityCollectionToSerialize = Me._usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor
			End If
			info.AddValue("_usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor", entityCollectionToSerialize)
			info.AddValue("_alwaysFetchUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor", Me._alwaysFetchUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor)
			info.AddValue("_alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor", Me._alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor)
			entityToSerialize = Nothing
			' Single related entities follow the same rule: Nothing when marked for deletion.
			If ( Not Me.MarkedForDeletion) Then
				entityToSerialize = Me._empresa
			End If
			info.AddValue("_empresa", entityToSerialize)
			' ReturnsNewIfNotFound travels with the entity so a restored copy keeps the same
			' lazy-load behaviour.
			info.AddValue("_empresaReturnsNewIfNotFound", Me._empresaReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchEmpresa", Me._alwaysFetchEmpresa)
			info.AddValue("_alreadyFetchedEmpresa", Me._alreadyFetchedEmpresa)
			entityToSerialize = Nothing
			If ( Not Me.MarkedForDeletion) Then
				entityToSerialize = Me._importacion
			End If
			info.AddValue("_importacion", entityToSerialize)
			info.AddValue("_importacionReturnsNewIfNotFound", Me._importacionReturnsNewIfNotFound)
			info.AddValue("_alwaysFetchImportacion", Me._alwaysFetchImportacion)
			info.AddValue("_alreadyFetchedImportacion", Me._alreadyFetchedImportacion)

			' Base data is added last. Order does not matter to SerializationInfo, which is keyed
			' by name.
			MyBase.GetObjectData(info, context)

			' __LLBLGENPRO_USER_CODE_REGION_START DataSerialization
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub


		''' <summary>Sets the related entity property to the entity specified. If the property holds another entity, it will unset that other entity.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		''' <remarks>Used by prefetch path logic.</remarks>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As String, ByVal entity As IEntity)

			' Names not listed here are ignored. Each label must match the property name given to
			' the matching PrefetchPath element.
			Select Case propertyName
				Case "Empresa"
					' The flag is set before the property is used. For collections, the getter
					' calls GetMulti, which would otherwise start a lazy query in the middle of a
					' prefetch. For Empresa, the flag is passed into the sync setup.
					Me._alreadyFetchedEmpresa = True
					' Goes through the Empresa setter, so a Nothing from the prefetch unlinks any
					' current Empresa.
					Me.Empresa = CType(entity, EmpresaEntity)
					Exit Select
				Case "Importacion"
					Me._alreadyFetchedImportacion = True
					Me.Importacion = CType(entity, ImportacionEntity)
					Exit Select
				Case "Apunte"
					Me._alreadyFetchedApunte = True
					' A null entity still marks the member fetched, so a prefetch that found
					' nothing is not followed by a lazy query.
					If ( Not entity Is Nothing) Then
						Me.Apunte.Add(CType(entity, ApunteEntity))
					End If
					Exit Select
				Case "Plan"
					Me._alreadyFetchedPlan = True
					If ( Not entity Is Nothing) Then
						Me.Plan.Add(CType(entity, PlanEntity))
					End If
					Exit Select
				Case "UsuarioCamposProveedorMasterProveedor"
					Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor = True
					If ( Not entity Is Nothing) Then
						Me.UsuarioCamposProveedorMasterProveedor.Add(CType(entity, UsuarioCamposProveedorMasterProveedorEntity))
					End If
					Exit Select
				Case "ApunteEstatusCollectionViaApunte"
					Me._alreadyFetchedApunteEstatusCollectionViaApunte = True
					If ( Not entity Is Nothing) Then
						Me.ApunteEstatusCollectionViaApunte.Add(CType(entity, ApunteEstatusEntity))
					End If
					Exit Select
				Case "ApunteTipoCollectionViaPlan"
					Me._alreadyFetchedApunteTipoCollectionViaPlan = True
					If ( Not entity Is Nothing) Then
						Me.ApunteTipoCollectionViaPlan.Add(CType(entity, ApunteTipoEntity))
					End If
					Exit Select
				Case "ApunteTipoCollectionViaApunte"
					Me._alreadyFetchedApunteTipoCollectionViaApunte = True
					If ( Not entity Is Nothing) Then
						Me.ApunteTipoCollectionViaApunte.Add(CType(entity, ApunteTipoEntity))
					End If
					Exit Select
				Case "ClienteCollectionViaPlan"
					Me._alreadyFetchedClienteCollectionViaPlan = True
					If ( Not entity Is Nothing) Then
						Me.ClienteCollectionViaPlan.Add(CType(entity, ClienteEntity))
					End If
					Exit Select
				Case "ClienteCollectionViaApunte"
					Me._alreadyFetchedClienteCollectionViaApunte = True
					If ( Not entity Is Nothing) Then
						Me.ClienteCollectionViaApunte.Add(CType(entity, ClienteEntity))
					End If
					Exit Select
				Case "EmpresaCollectionViaPlan"
					Me._alreadyFetchedEmpresaCollectionViaPlan = True
					If ( Not entity Is Nothing) Then
						Me.EmpresaCollectionViaPlan.Add(CType(entity, EmpresaEntity))
					End If
					Exit Select
				Case "EmpresaCollectionViaApunte"
					Me._alreadyFetchedEmpresaCollectionViaApunte = True
					If ( Not entity Is Nothing) Then
						Me.EmpresaCollectionViaApunte.Add(CType(entity, EmpresaEntity))
					End If
					Exit Select
				Case "EntidadCollectionViaApunte"
					Me._alreadyFetchedEntidadCollectionViaApunte = True
					If ( Not entity Is Nothing) Then
						Me.EntidadCollectionViaApunte.Add(CType(entity, EntidadEntity))
					End If
					Exit Select
				Case "EntidadCollectionViaPlan"
					Me._alreadyFetchedEntidadCollectionViaPlan = True
					If ( Not entity Is Nothing) Then
						Me.EntidadCollectionViaPlan.Add(CType(entity, EntidadEntity))
					End If
					Exit Select
				Case "EntidadCollectionViaApunte_"
					Me._alreadyFetchedEntidadCollectionViaApunte_ = True
					If ( Not entity Is Nothing) Then
						Me.EntidadCollectionViaApunte_.Add(CType(entity, EntidadEntity))
					End If
					Exit Select
				Case "ImportacionCollectionViaApunte"
					Me._alreadyFetchedImportacionCollectionViaApunte = True
					If ( Not entity Is Nothing) Then
						Me.ImportacionCollectionViaApunte.Add(CType(entity, ImportacionEntity))
					End If
					Exit Select
				Case "PlanCollectionViaApunte"
					Me._alreadyFetchedPlanCollectionViaApunte = True
					If ( Not entity Is Nothing) Then
						Me.PlanCollectionViaApunte.Add(CType(entity, PlanEntity))
					End If
					Exit Select
				Case "PlanFrecuenciaTipoCollectionViaPlan"
					Me._alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = True
					If ( Not entity Is Nothing) Then
						Me.PlanFrecuenciaTipoCollectionViaPlan.Add(CType(entity, PlanFrecuenciaTipoEntity))
					End If
					Exit Select
				Case "UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor"
					Me._alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor = True
					If ( Not entity Is Nothing) Then
						Me.UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.Add(CType(entity, UsuarioCamposProveedorMasterEntity))
					End If
					Exit Select
			End Select
		End Sub


		''' <summary>Sets the related entity property to the entity specified.</summary>
		''' <param name="relatedEntity">Entity to set as an related entity</param>
		''' <param name="fieldName">Name of the property.</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			' Only the direct relations are handled; m:n member names reach Case Else and are
			' ignored. The fields are used, not the properties, so no lazy load runs.
			Select Case fieldName
				Case "Empresa"
					SetupSyncEmpresa(relatedEntity)
					Exit Select
				Case "Importacion"
					SetupSyncImportacion(relatedEntity)
					Exit Select
				Case "Apunte"
					' Adds straight to the collection without changing AlreadyFetchedApunte.
					Me._apunte.Add(CType(relatedEntity, ApunteEntity))
					Exit Select
				Case "Plan"
					Me._plan.Add(CType(relatedEntity, PlanEntity))
					Exit Select
				Case "UsuarioCamposProveedorMasterProveedor"
					Me._usuarioCamposProveedorMasterProveedor.Add(CType(relatedEntity, UsuarioCamposProveedorMasterProveedorEntity))
					Exit Select
				Case Else
			End Select
		End Sub


		''' <summary>Unsets the related entity property to the entity specified.</summary>
		''' <param name="relatedEntity">The entity object to unset.</param>
		''' <param name="fieldName">Name of the property.</param>
		''' <param name="signalRelatedEntityManyToOne">if set to true it will call the method on the opposite object (if mapped) which points to it using a m:1 relation (if available)</param>
		<EditorBrowsable(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "Empresa"
					' The request comes from the related Empresa, so it is not signalled back
					' (False). Idempresa is reset because the link is gone.
					DesetupSyncEmpresa(False, True)
					Exit Select
				Case "Importacion"
					' Importacion is unlinked without signalling back, and IdImpExt is reset.
					DesetupSyncImportacion(False, True)
					Exit Select
				Case "Apunte"
					' Removes the entry from _apunte. signalRelatedEntityManyToOne decides whether
					' the Apunte is also told to drop its reference to this supplier.
					MyBase.PerformRelatedEntityRemoval(Me._apunte, relatedEntity, signalRelatedEntityManyToOne)
					Exit Select
				Case "Plan"
					MyBase.PerformRelatedEntityRemoval(Me._plan, relatedEntity, signalRelatedEntityManyToOne)
					Exit Select
				Case "UsuarioCamposProveedorMasterProveedor"
					MyBase.PerformRelatedEntityRemoval(Me._usuarioCamposProveedorMasterProveedor, relatedEntity, signalRelatedEntityManyToOne)
					Exit Select
				Case Else
			End Select

		End Sub


		''' <summary>Gets a list of all entity objects which this entity depends on, which have to be saved first. The entities are returned in the expected order e.g. first entity should be saved first etc. After that, this entity is saved, then the entities returned from GetDependentRelatedEntities().</summary>
		''' <returns>List with all entities this entity depends on</returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			If ( Not Me._empresa Is Nothing) Then
				toReturn.Add(Me._empresa)
			End If
			If ( Not Me._importacion Is Nothing) Then
				toReturn.Add(Me._importacion)
			End If
			Return toReturn
		End Function


		''' <summary>Gets a list of all entity objects which depend on this entity, which have to be saved after. The entities are returned in the expected order e.g. first entity should be saved first etc. Before this entity is saved, the entities returned from GetDependingRelatedEntities() are saved first.</summary>
		''' <returns>List with all entities which depend on this entity</returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()
			Return toReturn
		End Function


		''' <summary>Gets a list of all entity collections stored as member variables in this entity.</summary>
		''' <returns>List with all entity collections which stored as a member variable in this entity.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			' Only the three 1:n collections are listed. The m:n collections are filled by joined
			' queries and are left out.
			Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()
			toReturn.Add(Me._apunte)
			toReturn.Add(Me._plan)
			toReturn.Add(Me._usuarioCamposProveedorMasterProveedor)
			Return toReturn
		End Function

#End Region


#Region "Public FetchUsingUCIdproveedor method"
		''' <summary>Populates this object from the database based on the primary key for the entity.</summary>
		''' <param name="idproveedor"></param>
		''' <returns>True if fetch was successful, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idproveedor As System.Int32) As Boolean
			' No prefetch, no context and all fields.
			Return FetchUsingPK(idproveedor, Nothing, Nothing, Nothing)
		End Function


		''' <summary>Populates this object from the database based on the primary key for the entity.</summary>
		''' <param name="idproveedor"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <returns>True if fetch was successful, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idproveedor As System.Int32, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			Return FetchUsingPK(idproveedor, prefetchPathToUse, Nothing, Nothing)
		End Function

		''' <summary>Populates this object from the database based on the primary key for the entity.</summary>
		''' <param name="idproveedor"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <param name="contextToUse">The context instance to add this entity to in case of a fetch, otherwise ignored</param>
		''' <returns>True if fetch was successful, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idproveedor As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			' All FetchUsingPK overloads end in Fetch. The key is the Int32 id alone.
			Return Fetch(idproveedor, prefetchPathToUse, contextToUse, Nothing)
		End Function


		''' <summary>Populates this object from the database based on the primary key for the entity.</summary>
		''' <param name="idproveedor"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use</param>
		''' <param name="contextToUse">The context instance to add this entity to in case of a fetch, otherwise ignored</param>
		''' <param name="excludedIncludedFields">The ExcludeIncludeFieldsList object taking the Default fields (if any) into account</param>
		''' <returns>True if fetch was successful, false otherwise.</returns>
		Public Function FetchUsingPK(ByVal idproveedor As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Return Fetch(idproveedor, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function


		''' <summary>Retrieves the corresponding entity into this entity object using the PK field values from this entity.</summary>
		''' <returns>true if found, false otherwise</returns>
		Public Overloads Overrides Function Refetch() As Boolean
			' Uses the current in-memory Idproveedor. If it was changed after loading, a different
			' row is read into this object.
			Return Fetch(Me.Idproveedor, Nothing, Nothing, Nothing)
		End Function


#End Region


		''' <summary>Tests the original field value for the field specified. Use for testing if a value has been changed.</summary>
		''' <returns>True if the original field value is null, false otherwise.</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As ProveedorFieldIndex) As Boolean
			' Reads IsNull on the field object. TestCurrentFieldValueForNull below checks the
			' current value instead.
			Return Me.Fields(CInt(fieldIndex)).IsNull
		End Function


		''' <summary>Tests the current field value for the field specified. Use for testing if a value has been changed.	</summary>
		''' <returns>True if the current field value is null, false otherwise.</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As ProveedorFieldIndex) As Boolean
			' Checks the current value, including assignments made since loading.
			Return MyBase.CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function



		''' <summary>Gets all related data objects, related to this entity through its relations, regardless of if it's a many:1 or a 1:1 relation.</summary>
		''' <returns>List with all relations of this entity.</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return New RelationClasses.ProveedorRelations().GetAllRelations()
		End Function

		''' <summary>Gets the collection of Apunte objects</summary>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteCollection
			' Passes the collection's current factory, so this overload never swaps it.
			Return GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Nothing)
		End Function
		''' <summary>Gets the collection of Apunte objects</summary>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteCollection
			Return GetMultiApunte(forceFetch, entityFactoryToUse, Nothing)
		End Function
		''' <summary>Gets the collection of Apunte objects</summary>
		Public Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ApunteCollection
			' Filter is applied on top of the Idproveedor match and does not replace it.
			Return GetMultiApunte(forceFetch, _apunte.EntityFactoryToUse, Filter)
		End Function
		''' <summary>Gets the collection of Apunte objects</summary>
		Public Overridable Function GetMultiApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.ApunteCollection
			' Loads only when Apunte is not yet fetched, when forced, or when AlwaysFetchApunte is
			' set. It never loads while this entity is being serialized or deserialized or in
			' design mode, where a query would add rows to a graph that is being written or
			' rebuilt.
			If ((Not _alreadyFetchedApunte) Or forceFetch Or _alwaysFetchApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				' Inside a transaction the collection is enlisted once, so its query runs in the
				' same transaction. The ParticipatesInTransaction check stops it being added
				' twice.
				If MyBase.ParticipatesInTransaction AndAlso Not _apunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_apunte)
				End If
				' Without forceFetch the collection is not cleared: entities already in it,
				' including unsaved additions, stay and fetched rows are merged in. With
				' forceFetch it is emptied and refilled from the database.
				_apunte.SuppressClearInGetMulti = Not forceFetch
				' A null factory keeps the factory the collection already has.
				If (entityFactoryToUse IsNot Nothing) Then
					_apunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The nine related-entity arguments follow the ApunteCollection parameter order,
				' and only the Proveedor slot gets Me. The query therefore selects Apunte rows
				' whose Idproveedor matches this supplier, narrowed further by Filter. The Nothing
				' slots add no condition.
				_apunte.GetMultiManyToOne(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Me, Filter)
				' Reset so that a later GetMulti called directly on the collection clears it as
				' usual.
				_apunte.SuppressClearInGetMulti=False
				' Set even when no rows come back, so an empty result is not queried again on
				' every access. Pass forceFetch or set AlreadyFetchedApunte to False to reload.
				_alreadyFetchedApunte = True
			End If
			Return _apunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Apunte'. These settings will be taken into account
		''' when the property Apunte is requested or GetMultiApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersApunte 
			' __LLBLGENPRO_USER_CODE_REGION_END
			_apunte.SortClauses=sortClauses
			' Stored on the collection for later fetches; calling this does not query.
			_apunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersApunte_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Gets the collection of Plan objects</summary>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.PlanCollection
			Return GetMultiPlan(forceFetch, _plan.EntityFactoryToUse, Nothing)
		End Function
		''' <summary>Gets the collection of Plan objects</summary>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.PlanCollection
			Return GetMultiPlan(forceFetch, entityFactoryToUse, Nothing)
		End Function
		''' <summary>Gets the collection of Plan objects</summary>
		Public Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.PlanCollection
			Return GetMultiPlan(forceFetch, _plan.EntityFactoryToUse, Filter)
		End Function
		''' <summary>Gets the collection of Plan objects</summary>
		Public Overridable Function GetMultiPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.PlanCollection
			' Same load conditions as GetMultiApunte, for the Plan collection.
			If ((Not _alreadyFetchedPlan) Or forceFetch Or _alwaysFetchPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _plan.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_plan)
				End If
				' Merge-or-refill rule as in GetMultiApunte: only forceFetch empties the
				' collection first.
				_plan.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_plan.EntityFactoryToUse = entityFactoryToUse
				End If
				' PlanCollection takes six related-entity arguments. Me sits in the sixth, the
				' Proveedor slot, so only plans of this supplier are read.
				_plan.GetMultiManyToOne(Nothing, Nothing, Nothing, Nothing, Nothing, Me, Filter)
				_plan.SuppressClearInGetMulti=False
				' Empty results also count as fetched.
				_alreadyFetchedPlan = True
			End If
			Return _plan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'Plan'. These settings will be taken into account
		''' when the property Plan is requested or GetMultiPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersPlan 
			' __LLBLGENPRO_USER_CODE_REGION_END
			_plan.SortClauses=sortClauses
			_plan.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersPlan_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Gets the collection of UsuarioCamposProveedorMasterProveedor objects</summary>
		Public Function GetMultiUsuarioCamposProveedorMasterProveedor(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection
			Return GetMultiUsuarioCamposProveedorMasterProveedor(forceFetch, _usuarioCamposProveedorMasterProveedor.EntityFactoryToUse, Nothing)
		End Function
		''' <summary>Gets the collection of UsuarioCamposProveedorMasterProveedor objects</summary>
		Public Function GetMultiUsuarioCamposProveedorMasterProveedor(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection
			Return GetMultiUsuarioCamposProveedorMasterProveedor(forceFetch, entityFactoryToUse, Nothing)
		End Function
		''' <summary>Gets the collection of UsuarioCamposProveedorMasterProveedor objects</summary>
		Public Function GetMultiUsuarioCamposProveedorMasterProveedor(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection
			Return GetMultiUsuarioCamposProveedorMasterProveedor(forceFetch, _usuarioCamposProveedorMasterProveedor.EntityFactoryToUse, Filter)
		End Function
		''' <summary>Gets the collection of UsuarioCamposProveedorMasterProveedor objects</summary>
		Public Overridable Function GetMultiUsuarioCamposProveedorMasterProveedor(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection
			' Same load conditions as GetMultiApunte, for the custom-field link rows of this
			' supplier.
			If ((Not _alreadyFetchedUsuarioCamposProveedorMasterProveedor) Or forceFetch Or _alwaysFetchUsuarioCamposProveedorMasterProveedor) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _usuarioCamposProveedorMasterProveedor.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_usuarioCamposProveedorMasterProveedor)
				End If
				_usuarioCamposProveedorMasterProveedor.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_usuarioCamposProveedorMasterProveedor.EntityFactoryToUse = entityFactoryToUse
				End If
				' Here the Proveedor slot comes first and the second related entity is left open,
				' so every link row of this supplier is returned whatever master record it points
				' to.
				_usuarioCamposProveedorMasterProveedor.GetMultiManyToOne(Me, Nothing, Filter)
				_usuarioCamposProveedorMasterProveedor.SuppressClearInGetMulti=False
				' Marked fetched even when the supplier has no link rows.
				_alreadyFetchedUsuarioCamposProveedorMasterProveedor = True
			End If
			Return _usuarioCamposProveedorMasterProveedor
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposProveedorMasterProveedor'. These settings will be taken into account
		''' when the property UsuarioCamposProveedorMasterProveedor is requested or GetMultiUsuarioCamposProveedorMasterProveedor is called.</summary>
		Public Overridable Sub SetCollectionParametersUsuarioCamposProveedorMasterProveedor(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersUsuarioCamposProveedorMasterProveedor 
			' __LLBLGENPRO_USER_CODE_REGION_END
			_usuarioCamposProveedorMasterProveedor.SortClauses=sortClauses
			_usuarioCamposProveedorMasterProveedor.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersUsuarioCamposProveedorMasterProveedor_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Gets a collection of ApunteEstatusEntity objects, using a relation object which goes through an intermediate set if entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and ApunteEstatusEntity.
		''' </summary>
		Public Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteEstatusCollection
			Return GetMultiApunteEstatusCollectionViaApunte(forceFetch, _apunteEstatusCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of ApunteEstatusEntity objects, using a relation object which goes through an intermediate set if entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and ApunteEstatusEntity.
		''' </summary>
		Public Overridable Function GetMultiApunteEstatusCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteEstatusCollection
			' Same load conditions as the 1:n getters. This m:n read takes no caller filter; its
			' only criterion is the supplier key below.
			If ((Not _alreadyFetchedApunteEstatusCollectionViaApunte) Or forceFetch Or _alwaysFetchApunteEstatusCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _apunteEstatusCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_apunteEstatusCollectionViaApunte)
				End If

				' The filter pins the supplier through the alias "ProveedorEntity__". This must
				' equal the start alias GetRelationsForField gives this member, or the predicate
				' would not bind to the joined supplier table.
				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				' Existing entries are kept and refreshed unless forceFetch is passed.
				_apunteEstatusCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_apunteEstatusCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' The joins ProveedorEntity__ → Apunte_ → ApunteEstatus (by IdapunteEstatus) come
				' from GetRelationsForField, so this string must stay equal to its Case label.
				_apunteEstatusCollectionViaApunte.GetMulti(filter, GetRelationsForField("ApunteEstatusCollectionViaApunte"))
				_apunteEstatusCollectionViaApunte.SuppressClearInGetMulti=False
				' Set after the read whatever its size, so the joined query does not repeat on
				' each access.
				_alreadyFetchedApunteEstatusCollectionViaApunte = True
			End If
			Return _apunteEstatusCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ApunteEstatusCollectionViaApunte'. These settings will be used
		''' when the property ApunteEstatusCollectionViaApunte is requested or GetMultiApunteEstatusCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersApunteEstatusCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersApunteEstatusCollectionViaApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
			_apunteEstatusCollectionViaApunte.SortClauses=sortClauses
			_apunteEstatusCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersApunteEstatusCollectionViaApunte_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of ApunteTipoEntity objects, using a relation object which goes through an intermediate set if entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; PlanEntity. There is a n:1 relation between PlanEntity and ApunteTipoEntity.
		''' </summary>
		Public Function GetMultiApunteTipoCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteTipoCollection
			Return GetMultiApunteTipoCollectionViaPlan(forceFetch, _apunteTipoCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of ApunteTipoEntity objects, using a relation object which goes through an intermediate set if entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; PlanEntity. There is a n:1 relation between PlanEntity and ApunteTipoEntity.
		''' </summary>
		Public Overridable Function GetMultiApunteTipoCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteTipoCollection
			If ((Not _alreadyFetchedApunteTipoCollectionViaPlan) Or forceFetch Or _alwaysFetchApunteTipoCollectionViaPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaPlan.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_apunteTipoCollectionViaPlan)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				' Same alias rule: "ProveedorEntity__" must match the first relation's start alias
				' for ApunteTipoCollectionViaPlan.
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_apunteTipoCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_apunteTipoCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joins ProveedorEntity__ → Plan_ → ApunteTipo on IdapunteTipo, so this lists the
				' entry types used by this supplier's plans.
				_apunteTipoCollectionViaPlan.GetMulti(filter, GetRelationsForField("ApunteTipoCollectionViaPlan"))
				_apunteTipoCollectionViaPlan.SuppressClearInGetMulti=False
				_alreadyFetchedApunteTipoCollectionViaPlan = True
			End If
			Return _apunteTipoCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ApunteTipoCollectionViaPlan'. These settings will be used
		''' when the property ApunteTipoCollectionViaPlan is requested or GetMultiApunteTipoCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersApunteTipoCollectionViaPlan
			' __LLBLGENPRO_USER_CODE_REGION_END
			_apunteTipoCollectionViaPlan.SortClauses=sortClauses
			_apunteTipoCollectionViaPlan.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersApunteTipoCollectionViaPlan_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of ApunteTipoEntity objects, using a relation object which goes through an intermediate set if entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and ApunteTipoEntity.
		''' </summary>
		Public Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ApunteTipoCollection
			Return GetMultiApunteTipoCollectionViaApunte(forceFetch, _apunteTipoCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of ApunteTipoEntity objects, using a relation object which goes through an intermediate set if entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and ApunteTipoEntity.
		''' </summary>
		Public Overridable Function GetMultiApunteTipoCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ApunteTipoCollection
			If ((Not _alreadyFetchedApunteTipoCollectionViaApunte) Or forceFetch Or _alwaysFetchApunteTipoCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _apunteTipoCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_apunteTipoCollectionViaApunte)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_apunteTipoCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_apunteTipoCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joins through Apunte_ instead of Plan_. The types come from this supplier's
				' entries, not its plans, and the two collections are filled independently.
				_apunteTipoCollectionViaApunte.GetMulti(filter, GetRelationsForField("ApunteTipoCollectionViaApunte"))
				_apunteTipoCollectionViaApunte.SuppressClearInGetMulti=False
				_alreadyFetchedApunteTipoCollectionViaApunte = True
			End If
			Return _apunteTipoCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ApunteTipoCollectionViaApunte'. These settings will be used
		''' when the property ApunteTipoCollectionViaApunte is requested or GetMultiApunteTipoCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersApunteTipoCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersApunteTipoCollectionViaApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
			_apunteTipoCollectionViaApunte.SortClauses=sortClauses
			_apunteTipoCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersApunteTipoCollectionViaApunte_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of ClienteEntity objects, using a relation object which goes through an intermediate set if entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; PlanEntity. There is a n:1 relation between PlanEntity and ClienteEntity.
		''' </summary>
		Public Function GetMultiClienteCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ClienteCollection
			Return GetMultiClienteCollectionViaPlan(forceFetch, _clienteCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of ClienteEntity objects, using a relation object which goes through an intermediate set if entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; PlanEntity. There is a n:1 relation between PlanEntity and ClienteEntity.
		''' </summary>
		Public Overridable Function GetMultiClienteCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ClienteCollection
			If ((Not _alreadyFetchedClienteCollectionViaPlan) Or forceFetch Or _alwaysFetchClienteCollectionViaPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _clienteCollectionViaPlan.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_clienteCollectionViaPlan)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_clienteCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_clienteCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joins ProveedorEntity__ → Plan_ → Cliente on Idcliente: the customers named in
				' this supplier's plans.
				_clienteCollectionViaPlan.GetMulti(filter, GetRelationsForField("ClienteCollectionViaPlan"))
				_clienteCollectionViaPlan.SuppressClearInGetMulti=False
				_alreadyFetchedClienteCollectionViaPlan = True
			End If
			Return _clienteCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ClienteCollectionViaPlan'. These settings will be used
		''' when the property ClienteCollectionViaPlan is requested or GetMultiClienteCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersClienteCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersClienteCollectionViaPlan
			' __LLBLGENPRO_USER_CODE_REGION_END
			_clienteCollectionViaPlan.SortClauses=sortClauses
			_clienteCollectionViaPlan.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersClienteCollectionViaPlan_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of ClienteEntity objects, using a relation object which goes through an intermediate set if entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and ClienteEntity.
		''' </summary>
		Public Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ClienteCollection
			Return GetMultiClienteCollectionViaApunte(forceFetch, _clienteCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of ClienteEntity objects, using a relation object which goes through an intermediate set if entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and ClienteEntity.
		''' </summary>
		Public Overridable Function GetMultiClienteCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ClienteCollection
			If ((Not _alreadyFetchedClienteCollectionViaApunte) Or forceFetch Or _alwaysFetchClienteCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _clienteCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_clienteCollectionViaApunte)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_clienteCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_clienteCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' Same Cliente target as ClienteCollectionViaPlan, reached through the supplier's
				' entries.
				_clienteCollectionViaApunte.GetMulti(filter, GetRelationsForField("ClienteCollectionViaApunte"))
				_clienteCollectionViaApunte.SuppressClearInGetMulti=False
				_alreadyFetchedClienteCollectionViaApunte = True
			End If
			Return _clienteCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ClienteCollectionViaApunte'. These settings will be used
		''' when the property ClienteCollectionViaApunte is requested or GetMultiClienteCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersClienteCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersClienteCollectionViaApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
			_clienteCollectionViaApunte.SortClauses=sortClauses
			_clienteCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersClienteCollectionViaApunte_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of EmpresaEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; PlanEntity. There is a n:1 relation between PlanEntity and EmpresaEntity.
		''' </summary>
		Public Function GetMultiEmpresaCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EmpresaCollection
			Return GetMultiEmpresaCollectionViaPlan(forceFetch, _empresaCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of EmpresaEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; PlanEntity. There is a n:1 relation between PlanEntity and EmpresaEntity.
		''' </summary>
		Public Overridable Function GetMultiEmpresaCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EmpresaCollection
			If ((Not _alreadyFetchedEmpresaCollectionViaPlan) Or forceFetch Or _alwaysFetchEmpresaCollectionViaPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _empresaCollectionViaPlan.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_empresaCollectionViaPlan)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_empresaCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_empresaCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joins through Plan_ to Empresa on the plan's Idempresa. This may differ from the
				' supplier's own Empresa member, which follows this entity's Idempresa.
				_empresaCollectionViaPlan.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaPlan"))
				_empresaCollectionViaPlan.SuppressClearInGetMulti=False
				_alreadyFetchedEmpresaCollectionViaPlan = True
			End If
			Return _empresaCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EmpresaCollectionViaPlan'. These settings will be used
		''' when the property EmpresaCollectionViaPlan is requested or GetMultiEmpresaCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersEmpresaCollectionViaPlan
			' __LLBLGENPRO_USER_CODE_REGION_END
			_empresaCollectionViaPlan.SortClauses=sortClauses
			_empresaCollectionViaPlan.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersEmpresaCollectionViaPlan_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of EmpresaEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and EmpresaEntity.
		''' </summary>
		Public Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EmpresaCollection
			Return GetMultiEmpresaCollectionViaApunte(forceFetch, _empresaCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of EmpresaEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and EmpresaEntity.
		''' </summary>
		Public Overridable Function GetMultiEmpresaCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EmpresaCollection
			If ((Not _alreadyFetchedEmpresaCollectionViaApunte) Or forceFetch Or _alwaysFetchEmpresaCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _empresaCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_empresaCollectionViaApunte)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_empresaCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_empresaCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' Reaches Empresa through the entries' Idempresa, independent of both
				' EmpresaCollectionViaPlan and the Empresa member.
				_empresaCollectionViaApunte.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaApunte"))
				_empresaCollectionViaApunte.SuppressClearInGetMulti=False
				_alreadyFetchedEmpresaCollectionViaApunte = True
			End If
			Return _empresaCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EmpresaCollectionViaApunte'. These settings will be used
		''' when the property EmpresaCollectionViaApunte is requested or GetMultiEmpresaCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersEmpresaCollectionViaApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
			_empresaCollectionViaApunte.SortClauses=sortClauses
			_empresaCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersEmpresaCollectionViaApunte_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of EntidadEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and EntidadEntity.
		''' </summary>
		Public Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaApunte(forceFetch, _entidadCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of EntidadEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and EntidadEntity.
		''' </summary>
		Public Overridable Function GetMultiEntidadCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			If ((Not _alreadyFetchedEntidadCollectionViaApunte) Or forceFetch Or _alwaysFetchEntidadCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _entidadCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_entidadCollectionViaApunte)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_entidadCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_entidadCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joins Apunte_ to Entidad on IdentidadDestino, giving the destination entities of
				' this supplier's entries.
				_entidadCollectionViaApunte.GetMulti(filter, GetRelationsForField("EntidadCollectionViaApunte"))
				_entidadCollectionViaApunte.SuppressClearInGetMulti=False
				_alreadyFetchedEntidadCollectionViaApunte = True
			End If
			Return _entidadCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaApunte'. These settings will be used
		''' when the property EntidadCollectionViaApunte is requested or GetMultiEntidadCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersEntidadCollectionViaApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
			_entidadCollectionViaApunte.SortClauses=sortClauses
			_entidadCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersEntidadCollectionViaApunte_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of EntidadEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; PlanEntity. There is a n:1 relation between PlanEntity and EntidadEntity.
		''' </summary>
		Public Function GetMultiEntidadCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaPlan(forceFetch, _entidadCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of EntidadEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; PlanEntity. There is a n:1 relation between PlanEntity and EntidadEntity.
		''' </summary>
		Public Overridable Function GetMultiEntidadCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			If ((Not _alreadyFetchedEntidadCollectionViaPlan) Or forceFetch Or _alwaysFetchEntidadCollectionViaPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _entidadCollectionViaPlan.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_entidadCollectionViaPlan)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_entidadCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_entidadCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joins Plan_ to Entidad on the plan's IdentidadDestino.
				_entidadCollectionViaPlan.GetMulti(filter, GetRelationsForField("EntidadCollectionViaPlan"))
				_entidadCollectionViaPlan.SuppressClearInGetMulti=False
				_alreadyFetchedEntidadCollectionViaPlan = True
			End If
			Return _entidadCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaPlan'. These settings will be used
		''' when the property EntidadCollectionViaPlan is requested or GetMultiEntidadCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersEntidadCollectionViaPlan
			' __LLBLGENPRO_USER_CODE_REGION_END
			_entidadCollectionViaPlan.SortClauses=sortClauses
			_entidadCollectionViaPlan.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersEntidadCollectionViaPlan_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of EntidadEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and EntidadEntity.
		''' </summary>
		Public Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.EntidadCollection
			Return GetMultiEntidadCollectionViaApunte_(forceFetch, _entidadCollectionViaApunte_.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of EntidadEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and EntidadEntity.
		''' </summary>
		Public Overridable Function GetMultiEntidadCollectionViaApunte_(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.EntidadCollection
			If ((Not _alreadyFetchedEntidadCollectionViaApunte_) Or forceFetch Or _alwaysFetchEntidadCollectionViaApunte_) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _entidadCollectionViaApunte_.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_entidadCollectionViaApunte_)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_entidadCollectionViaApunte_.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_entidadCollectionViaApunte_.EntityFactoryToUse = entityFactoryToUse
				End If
				' Same path as EntidadCollectionViaApunte except the join uses IdentidadOrigen, so
				' this lists origin entities. The trailing underscore is the only difference in
				' the member name.
				_entidadCollectionViaApunte_.GetMulti(filter, GetRelationsForField("EntidadCollectionViaApunte_"))
				_entidadCollectionViaApunte_.SuppressClearInGetMulti=False
				_alreadyFetchedEntidadCollectionViaApunte_ = True
			End If
			Return _entidadCollectionViaApunte_
		End Function

		''' <summary>Sets the collection parameters for the collection for 'EntidadCollectionViaApunte_'. These settings will be used
		''' when the property EntidadCollectionViaApunte_ is requested or GetMultiEntidadCollectionViaApunte_ is called.</summary>
		Public Overridable Sub SetCollectionParametersEntidadCollectionViaApunte_(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersEntidadCollectionViaApunte_
			' __LLBLGENPRO_USER_CODE_REGION_END
			_entidadCollectionViaApunte_.SortClauses=sortClauses
			_entidadCollectionViaApunte_.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersEntidadCollectionViaApunte__AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of ImportacionEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and ImportacionEntity.
		''' </summary>
		Public Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.ImportacionCollection
			Return GetMultiImportacionCollectionViaApunte(forceFetch, _importacionCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of ImportacionEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and ImportacionEntity.
		''' </summary>
		Public Overridable Function GetMultiImportacionCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.ImportacionCollection
			If ((Not _alreadyFetchedImportacionCollectionViaApunte) Or forceFetch Or _alwaysFetchImportacionCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _importacionCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_importacionCollectionViaApunte)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_importacionCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_importacionCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joins Apunte_ to Importacion on the entries' IdImpExt. This is unrelated to this
				' supplier's own IdImpExt, which drives the Importacion member.
				_importacionCollectionViaApunte.GetMulti(filter, GetRelationsForField("ImportacionCollectionViaApunte"))
				_importacionCollectionViaApunte.SuppressClearInGetMulti=False
				_alreadyFetchedImportacionCollectionViaApunte = True
			End If
			Return _importacionCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'ImportacionCollectionViaApunte'. These settings will be used
		''' when the property ImportacionCollectionViaApunte is requested or GetMultiImportacionCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersImportacionCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersImportacionCollectionViaApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
			_importacionCollectionViaApunte.SortClauses=sortClauses
			_importacionCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersImportacionCollectionViaApunte_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of PlanEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and PlanEntity.
		''' </summary>
		Public Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.PlanCollection
			Return GetMultiPlanCollectionViaApunte(forceFetch, _planCollectionViaApunte.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of PlanEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; ApunteEntity. There is a n:1 relation between ApunteEntity and PlanEntity.
		''' </summary>
		Public Overridable Function GetMultiPlanCollectionViaApunte(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.PlanCollection
			If ((Not _alreadyFetchedPlanCollectionViaApunte) Or forceFetch Or _alwaysFetchPlanCollectionViaApunte) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _planCollectionViaApunte.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_planCollectionViaApunte)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_planCollectionViaApunte.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_planCollectionViaApunte.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joins Apunte_ to Plan on Idplan: the plans referenced by this supplier's
				' entries. These can differ from the Plan member, which holds plans whose
				' Idproveedor is this supplier.
				_planCollectionViaApunte.GetMulti(filter, GetRelationsForField("PlanCollectionViaApunte"))
				_planCollectionViaApunte.SuppressClearInGetMulti=False
				_alreadyFetchedPlanCollectionViaApunte = True
			End If
			Return _planCollectionViaApunte
		End Function

		''' <summary>Sets the collection parameters for the collection for 'PlanCollectionViaApunte'. These settings will be used
		''' when the property PlanCollectionViaApunte is requested or GetMultiPlanCollectionViaApunte is called.</summary>
		Public Overridable Sub SetCollectionParametersPlanCollectionViaApunte(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersPlanCollectionViaApunte
			' __LLBLGENPRO_USER_CODE_REGION_END
			_planCollectionViaApunte.SortClauses=sortClauses
			_planCollectionViaApunte.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersPlanCollectionViaApunte_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of PlanFrecuenciaTipoEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; PlanEntity. There is a n:1 relation between PlanEntity and PlanFrecuenciaTipoEntity.
		''' </summary>
		Public Function GetMultiPlanFrecuenciaTipoCollectionViaPlan(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
			Return GetMultiPlanFrecuenciaTipoCollectionViaPlan(forceFetch, _planFrecuenciaTipoCollectionViaPlan.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of PlanFrecuenciaTipoEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; PlanEntity. There is a n:1 relation between PlanEntity and PlanFrecuenciaTipoEntity.
		''' </summary>
		Public Overridable Function GetMultiPlanFrecuenciaTipoCollectionViaPlan(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
			If ((Not _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan) Or forceFetch Or _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _planFrecuenciaTipoCollectionViaPlan.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_planFrecuenciaTipoCollectionViaPlan)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_planFrecuenciaTipoCollectionViaPlan.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_planFrecuenciaTipoCollectionViaPlan.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joins Plan_ to PlanFrecuenciaTipo on IdplanFrecuenciaTipo.
				_planFrecuenciaTipoCollectionViaPlan.GetMulti(filter, GetRelationsForField("PlanFrecuenciaTipoCollectionViaPlan"))
				_planFrecuenciaTipoCollectionViaPlan.SuppressClearInGetMulti=False
				_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = True
			End If
			Return _planFrecuenciaTipoCollectionViaPlan
		End Function

		''' <summary>Sets the collection parameters for the collection for 'PlanFrecuenciaTipoCollectionViaPlan'. These settings will be used
		''' when the property PlanFrecuenciaTipoCollectionViaPlan is requested or GetMultiPlanFrecuenciaTipoCollectionViaPlan is called.</summary>
		Public Overridable Sub SetCollectionParametersPlanFrecuenciaTipoCollectionViaPlan(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersPlanFrecuenciaTipoCollectionViaPlan
			' __LLBLGENPRO_USER_CODE_REGION_END
			_planFrecuenciaTipoCollectionViaPlan.SortClauses=sortClauses
			_planFrecuenciaTipoCollectionViaPlan.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersPlanFrecuenciaTipoCollectionViaPlan_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub
		''' <summary>Gets a collection of UsuarioCamposProveedorMasterEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. This collection is not cleared before use, so already present objects are kept and refreshed.
		''' The intermediate step is ProveedorEntity -&gt; UsuarioCamposProveedorMasterProveedor. There is a n:1 relation between UsuarioCamposProveedorMasterProveedor and UsuarioCamposProveedorMaster.
		''' </summary>
		Public Function GetMultiUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal forceFetch As Boolean) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection
			Return GetMultiUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(forceFetch, _usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.EntityFactoryToUse)
		End Function

		''' <summary>Gets a collection of UsuarioCamposProveedorMasterEntity objects, using a relation object which goes through an intermediate set of entities. As well as returning entities, this collection method fills the related entities
		''' inside the resulting entities. The intermediate step is ProveedorEntity -&gt; UsuarioCamposProveedorMasterProveedor. There is a n:1 relation between UsuarioCamposProveedorMasterProveedor and UsuarioCamposProveedorMaster.
		''' </summary>
		Public Overridable Function GetMultiUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection
			If ((Not _alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor) Or forceFetch Or _alwaysFetchUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				If MyBase.ParticipatesInTransaction AndAlso Not _usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.ParticipatesInTransaction Then
					MyBase.Transaction.Add(_usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor)
				End If

				Dim filter As IPredicateExpression = New PredicateExpression()
				filter.Add(New FieldCompareValuePredicate(ProveedorFields.Idproveedor, ComparisonOperator.Equal, Me.Idproveedor, "ProveedorEntity__"))
				_usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.SuppressClearInGetMulti = Not forceFetch
				If (entityFactoryToUse IsNot Nothing) Then
					_usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.EntityFactoryToUse = entityFactoryToUse
				End If
				' Joins through the link table alias "UsuarioCamposProveedorMasterProveedor_" to
				' the master records on IdusuarioCamposProveedorMaster.
				_usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.GetMulti(filter, GetRelationsForField("UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor"))
				_usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.SuppressClearInGetMulti=False
				_alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor = True
			End If
			Return _usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor
		End Function

		''' <summary>Sets the collection parameters for the collection for 'UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor'. These settings will be used
		''' when the property UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor is requested or GetMultiUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor is called.</summary>
		Public Overridable Sub SetCollectionParametersUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor
			' __LLBLGENPRO_USER_CODE_REGION_END
			_usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.SortClauses=sortClauses
			_usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
			' __LLBLGENPRO_USER_CODE_REGION_START SetCollectionParametersUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor_AdditionalCode
			' __LLBLGENPRO_USER_CODE_REGION_END
		End Sub

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using the relation specified by the propertyname 'Empresa'</summary>
		''' <returns>EmpresaEntity</returns>
		Public Overridable Function GetSingleEmpresa() As EmpresaEntity
			Return GetSingleEmpresa(False)
		End Function

		''' <summary>Retrieves the related entity of type 'EmpresaEntity', using the relation specified by the propertyname 'Empresa'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related 'Empresa' then refetch it from the persistent storage</param>
		''' <returns>EmpresaEntity</returns>
		Public Overridable Function GetSingleEmpresa(ByVal forceFetch As Boolean) As EmpresaEntity
			' Loads only when Empresa is not yet fetched, when forced, or when AlwaysFetchEmpresa
			' is set. It never loads while serializing, deserializing or in design mode, where a
			' query would change the graph being written or rebuilt.
			If ( Not _alreadyFetchedEmpresa Or forceFetch Or _alwaysFetchEmpresa) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				Dim hasResult As Boolean = False
				' Decided from the relation and this entity's state before any query. When it is
				' False no database call is made, hasResult stays False and the
				' ReturnsNewIfNotFound branch decides the outcome.
				Dim shouldFetch As Boolean = Me.CheckIfLazyLoadingShouldOccur(ProveedorEntity.Relations.EmpresaEntityUsingIdempresa)
				Dim newEntity As EmpresaEntity = New EmpresaEntity()

				If MyBase.ParticipatesInTransaction Then 
					' Enlisted before the lookup so that FetchUsingPK runs inside this entity's
					' transaction, not on a separate connection.
					MyBase.Transaction.Add(newEntity)
				End If
				If shouldFetch Then
					hasResult = newEntity.FetchUsingPK(Me.Idempresa)
				End If
				If hasResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						' With an active context, the instance the context already tracks for that
						' row is used in place of the one just loaded. This keeps one object per
						' row within the context.
						newEntity = DirectCast(MyBase.ActiveContext.Get(newEntity), EmpresaEntity)
					End If
					Me.Empresa = newEntity
				ElseIf Me._empresaReturnsNewIfNotFound Then
					' When a fetch ran and found no row, the empty new EmpresaEntity replaces
					' whatever was linked. When no fetch was attempted, it is used only if nothing
					' is linked yet, so an Empresa assigned in memory survives this read.
					If shouldFetch OrElse ( Not shouldFetch AndAlso Me._empresa Is Nothing) Then
						Me.Empresa = newEntity
					End If
				Else
					' With EmpresaReturnsNewIfNotFound set to False, a miss unlinks the current
					' Empresa, so the read returns Nothing.
					Me.Empresa = Nothing
				End If
				' A miss leaves the flag False, so the next read of Empresa queries again. Only a
				' found row stops further lazy loads until the flag is cleared or forceFetch is
				' passed.
				Me._alreadyFetchedEmpresa = hasResult

				' The placeholder was put in the transaction before the lookup. If no row came
				' back it is taken out again, so the transaction does not carry an entity that was
				' never loaded.
				If MyBase.ParticipatesInTransaction AndAlso Not hasResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return Me._empresa
		End Function

		''' <summary>Retrieves the related entity of type 'ImportacionEntity', using the relation specified by the propertyname 'Importacion'</summary>
		''' <returns>ImportacionEntity</returns>
		Public Overridable Function GetSingleImportacion() As ImportacionEntity
			Return GetSingleImportacion(False)
		End Function

		''' <summary>Retrieves the related entity of type 'ImportacionEntity', using the relation specified by the propertyname 'Importacion'</summary>
		''' <param name="forceFetch">if true, it will discard any changes currently in the currently loaded related 'Importacion' then refetch it from the persistent storage</param>
		''' <returns>ImportacionEntity</returns>
		Public Overridable Function GetSingleImportacion(ByVal forceFetch As Boolean) As ImportacionEntity
			' Same load conditions as GetSingleEmpresa, applied to the Importacion member.
			If ( Not _alreadyFetchedImportacion Or forceFetch Or _alwaysFetchImportacion) AndAlso Not MyBase.IsSerializing AndAlso Not MyBase.IsDeserializing AndAlso Not InDesignMode Then
				Dim hasResult As Boolean = False
				Dim shouldFetch As Boolean = Me.CheckIfLazyLoadingShouldOccur(ProveedorEntity.Relations.ImportacionEntityUsingIdImpExt)
				Dim newEntity As ImportacionEntity = New ImportacionEntity()

				If MyBase.ParticipatesInTransaction Then 
					MyBase.Transaction.Add(newEntity)
				End If
				If shouldFetch Then
					' IdImpExt is nullable, and GetValueOrDefault passes a null key on as 0.
					' Whether any query runs at all is settled by shouldFetch above.
					hasResult = newEntity.FetchUsingPK(Me.IdImpExt.GetValueOrDefault)
				End If
				If hasResult Then
					If Not MyBase.ActiveContext Is Nothing Then
						newEntity = DirectCast(MyBase.ActiveContext.Get(newEntity), ImportacionEntity)
					End If
					Me.Importacion = newEntity
				ElseIf Me._importacionReturnsNewIfNotFound Then
					' Same rule as for Empresa: after an attempted fetch the empty
					' ImportacionEntity replaces the link, and without a fetch it only fills an
					' empty link.
					If shouldFetch OrElse ( Not shouldFetch AndAlso Me._importacion Is Nothing) Then
						Me.Importacion = newEntity
					End If
				Else
					Me.Importacion = Nothing
				End If
				' A miss leaves Importacion unfetched, so the next read queries again.
				Me._alreadyFetchedImportacion = hasResult

				' A placeholder that found no row leaves the transaction again.
				If MyBase.ParticipatesInTransaction AndAlso Not hasResult Then
					MyBase.Transaction.Remove(newEntity)
				End If
			End If
			Return Me._importacion
		End Function


		''' <summary>Adds the member entities of this entity to the context passed, recursively. The entity itself is added by the call
		''' which fetched this entity, preventing infinite recursion.</summary>
		''' <remarks>Used for Unit of Work processing.</remarks>
		Protected Overrides Sub AddInternalsToContext()
			' Every collection joins the same context. The single related entities join only when
			' loaded, since they may be Nothing.
			Me._apunte.ActiveContext = MyBase.ActiveContext
			Me._plan.ActiveContext = MyBase.ActiveContext
			Me._usuarioCamposProveedorMasterProveedor.ActiveContext = MyBase.ActiveContext
			Me._apunteEstatusCollectionViaApunte.ActiveContext = MyBase.ActiveContext
			Me._apunteTipoCollectionViaPlan.ActiveContext = MyBase.ActiveContext
			Me._apunteTipoCollectionViaApunte.ActiveContext = MyBase.ActiveContext
			Me._clienteCollectionViaPlan.ActiveContext = MyBase.ActiveContext
			Me._clienteCollectionViaApunte.ActiveContext = MyBase.ActiveContext
			Me._empresaCollectionViaPlan.ActiveContext = MyBase.ActiveContext
			Me._empresaCollectionViaApunte.ActiveContext = MyBase.ActiveContext
			Me._entidadCollectionViaApunte.ActiveContext = MyBase.ActiveContext
			Me._entidadCollectionViaPlan.ActiveContext = MyBase.ActiveContext
			Me._entidadCollectionViaApunte_.ActiveContext = MyBase.ActiveContext
			Me._importacionCollectionViaApunte.ActiveContext = MyBase.ActiveContext
			Me._planCollectionViaApunte.ActiveContext = MyBase.ActiveContext
			Me._planFrecuenciaTipoCollectionViaPlan.ActiveContext = MyBase.ActiveContext
			Me._usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.ActiveContext = MyBase.ActiveContext
			' An Empresa loaded later takes the context through ActiveContext.Get in
			' GetSingleEmpresa instead.
			If Not _empresa Is Nothing Then
				Me._empresa.ActiveContext = MyBase.ActiveContext
			End If
			If Not _importacion Is Nothing Then
				Me._importacion.ActiveContext = MyBase.ActiveContext
			End If
		End Sub


#Region "Custom Methods"
		''' <summary>Persists the entity's data, which is in a 'New' state, to the persistent storage as a new entity.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As ProveedorDAO = CType(CreateDAOInstance(), ProveedorDAO)
			' The DAO writes through MyBase.Transaction, so the insert commits or rolls back with
			' that transaction.
			Return dao.AddNew(Me.Fields, MyBase.Transaction)
		End Function


		''' <summary>Updates the not modified fields which are currently marked as not modified but which are a target for update, with the values of those
		''' target fields inside this entity to the persistent storage. It saves all fields which are target for update</summary>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As ProveedorDAO = CType(CreateDAOInstance(), ProveedorDAO)
			' Writes the fields of this entity within the same transaction.
			Return dao.UpdateExisting(Me.Fields, MyBase.Transaction)
		End Function


		''' <summary>Updates the entity information in the persistent storage.</summary>
		''' <returns></returns>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As ProveedorDAO = CType(CreateDAOInstance(), ProveedorDAO)
			' The update is limited by updateRestriction in addition to the key match.
			Return dao.UpdateExisting(Me.Fields, MyBase.Transaction, updateRestriction)
		End Function

		''' <summary>Initializes this entity instance</summary>
		Protected Overridable Sub InitClassEmpty(ByVal validatorToUse As IValidator)
			OnInitializing()
			Me.Fields = CreateFields()
			' A fresh entity is New, so saving it inserts a row.
			Me.IsNew = True
			Me.Validator = validatorToUse

			' Creates the related collections and sets every flag to its default.
			InitClassMembers()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub


		''' <summary>Creates new fields collection</summary>
		''' <returns>New IEntityFields object</returns>
		Protected Overridable Function CreateFields() As IEntityFields
			' Field set for ProveedorEntity; the ProveedorFieldIndex values index into it.
			Return EntityFieldsFactory.CreateEntityFieldsObject(EntityType.ProveedorEntity)
		End Function

		''' <summary>Creates a new transaction object</summary>
		''' <param name="levelOfIsolation">The isolation level of the transaction.</param>
		''' <param name="name">The name.</param>
		''' <returns>A new transaction object.</returns>
		Protected Overrides Function CreateTransaction( ByVal levelOfIsolation As System.Data.IsolationLevel, ByVal name As String) As ITransaction
			Return New CysaTo.HelperClasses.Transaction(levelOfIsolation, name)
		End Function

		''' <summary>Creates a new TypeDefaultValue provider object.</summary>
		''' <returns>A new ITypeDefaultValue implementation object.</returns>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return New TypeDefaultValue()
		End Function

		''' <summary>Gets the related data of this entity, per member name.</summary>
		''' <returns>Dictionary with the related entities and collections of this entity, keyed by member name.</returns>
		Public Overrides Function GetRelatedData() As System.Collections.Generic.Dictionary(Of String, Object) 
			' Keys match MemberNames and the Case labels used by the relation methods.
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)() From { {"Empresa", _empresa}, {"Importacion", _importacion}, {"Apunte", _apunte}, {"Plan", _plan}, {"UsuarioCamposProveedorMasterProveedor", _usuarioCamposProveedorMasterProveedor}, {"ApunteEstatusCollectionViaApunte", _apunteEstatusCollectionViaApunte}, {"ApunteTipoCollectionViaPlan", _apunteTipoCollectionViaPlan}, {"ApunteTipoCollectionViaApunte", _apunteTipoCollectionViaApunte}, {"ClienteCollectionViaPlan", _clienteCollectionViaPlan}, {"ClienteCollectionViaApunte", _clienteCollectionViaApunte}, {"EmpresaCollectionViaPlan", _empresaCollectionViaPlan}, {"EmpresaCollectionViaApunte", _empresaCollectionViaApunte}, {"EntidadCollectionViaApunte", _entidadCollectionViaApunte}, {"EntidadCollectionViaPlan", _entidadCollectionViaPlan}, {"EntidadCollectionViaApunte_", _entidadCollectionViaApunte_}, {"ImportacionCollectionViaApunte", _importacionCollectionViaApunte}, {"PlanCollectionViaApunte", _planCollectionViaApunte}, {"PlanFrecuenciaTipoCollectionViaPlan", _planFrecuenciaTipoCollectionViaPlan}, {"UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor", _usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor} }
			Return toReturn
		End Function


		''' <summary>Initializes this entity instance</summary>
		Protected Overridable Sub InitClassFetch(ByVal idproveedor As System.Int32, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			OnInitializing()
			Me.Validator = validator
			' Members are created before the fetch because a prefetch path fills them through
			' SetRelatedEntityProperty while the fetch runs.
			InitClassMembers()
			' Fields are created after the members here, the reverse of InitClassEmpty; both exist
			' before Fetch reads into them.
			Me.Fields = CreateFields()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetch
			' __LLBLGENPRO_USER_CODE_REGION_END

			Dim success As Boolean = Fetch(idproveedor, prefetchPathToUse, Nothing, Nothing)
			' If no row matches idproveedor the entity stays New, so a later save inserts it. A
			' missing key shows up only through IsNew, not as an exception.
			Me.IsNew = Not success


			OnInitialized()
		End Sub


		''' <summary>Initializes the members, after a clone or in the constructor.</summary>
		Private Sub InitClassMembers()
			' Each 1:n collection records this entity as owner under the item-side member name
			' "Proveedor".
			Me._apunte = New CysaTo.CollectionClasses.ApunteCollection(New CysaTo.FactoryClasses.ApunteEntityFactory())
			Me._apunte.SetContainingEntityInfo(Me, "Proveedor")
			Me._alwaysFetchApunte = False
			Me._alreadyFetchedApunte = False

			Me._plan = New CysaTo.CollectionClasses.PlanCollection(New CysaTo.FactoryClasses.PlanEntityFactory())
			Me._plan.SetContainingEntityInfo(Me, "Proveedor")
			Me._alwaysFetchPlan = False
			Me._alreadyFetchedPlan = False

			Me._usuarioCamposProveedorMasterProveedor = New CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection(New CysaTo.FactoryClasses.UsuarioCamposProveedorMasterProveedorEntityFactory())
			Me._usuarioCamposProveedorMasterProveedor.SetContainingEntityInfo(Me, "Proveedor")
			Me._alwaysFetchUsuarioCamposProveedorMasterProveedor = False
			Me._alreadyFetchedUsuarioCamposProveedorMasterProveedor = False

			' The m:n collections get no containing entity, since their items are not linked to
			' this supplier directly.
			Me._apunteEstatusCollectionViaApunte = New CysaTo.CollectionClasses.ApunteEstatusCollection(New CysaTo.FactoryClasses.ApunteEstatusEntityFactory())
			Me._alwaysFetchApunteEstatusCollectionViaApunte = False
			Me._alreadyFetchedApunteEstatusCollectionViaApunte = False

			Me._apunteTipoCollectionViaPlan = New CysaTo.CollectionClasses.ApunteTipoCollection(New CysaTo.FactoryClasses.ApunteTipoEntityFactory())
			Me._alwaysFetchApunteTipoCollectionViaPlan = False
			Me._alreadyFetchedApunteTipoCollectionViaPlan = False

			Me._apunteTipoCollectionViaApunte = New CysaTo.CollectionClasses.ApunteTipoCollection(New CysaTo.FactoryClasses.ApunteTipoEntityFactory())
			Me._alwaysFetchApunteTipoCollectionViaApunte = False
			Me._alreadyFetchedApunteTipoCollectionViaApunte = False

			Me._clienteCollectionViaPlan = New CysaTo.CollectionClasses.ClienteCollection(New CysaTo.FactoryClasses.ClienteEntityFactory())
			Me._alwaysFetchClienteCollectionViaPlan = False
			Me._alreadyFetchedClienteCollectionViaPlan = False

			Me._clienteCollectionViaApunte = New CysaTo.CollectionClasses.ClienteCollection(New CysaTo.FactoryClasses.ClienteEntityFactory())
			Me._alwaysFetchClienteCollectionViaApunte = False
			Me._alreadyFetchedClienteCollectionViaApunte = False

			Me._empresaCollectionViaPlan = New CysaTo.CollectionClasses.EmpresaCollection(New CysaTo.FactoryClasses.EmpresaEntityFactory())
			Me._alwaysFetchEmpresaCollectionViaPlan = False
			Me._alreadyFetchedEmpresaCollectionViaPlan = False

			Me._empresaCollectionViaApunte = New CysaTo.CollectionClasses.EmpresaCollection(New CysaTo.FactoryClasses.EmpresaEntityFactory())
			Me._alwaysFetchEmpresaCollectionViaApunte = False
			Me._alreadyFetchedEmpresaCollectionViaApunte = False

			Me._entidadCollectionViaApunte = New CysaTo.CollectionClasses.EntidadCollection(New CysaTo.FactoryClasses.EntidadEntityFactory())
			Me._alwaysFetchEntidadCollectionViaApunte = False
			Me._alreadyFetchedEntidadCollectionViaApunte = False

			Me._entidadCollectionViaPlan = New CysaTo.CollectionClasses.EntidadCollection(New CysaTo.FactoryClasses.EntidadEntityFactory())
			Me._alwaysFetchEntidadCollectionViaPlan = False
			Me._alreadyFetchedEntidadCollectionViaPlan = False

			Me._entidadCollectionViaApunte_ = New CysaTo.CollectionClasses.EntidadCollection(New CysaTo.FactoryClasses.EntidadEntityFactory())
			Me._alwaysFetchEntidadCollectionViaApunte_ = False
			Me._alreadyFetchedEntidadCollectionViaApunte_ = False

			Me._importacionCollectionViaApunte = New CysaTo.CollectionClasses.ImportacionCollection(New CysaTo.FactoryClasses.ImportacionEntityFactory())
			Me._alwaysFetchImportacionCollectionViaApunte = False
			Me._alreadyFetchedImportacionCollectionViaApunte = False

			Me._planCollectionViaApunte = New CysaTo.CollectionClasses.PlanCollection(New CysaTo.FactoryClasses.PlanEntityFactory())
			Me._alwaysFetchPlanCollectionViaApunte = False
			Me._alreadyFetchedPlanCollectionViaApunte = False

			Me._planFrecuenciaTipoCollectionViaPlan = New CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection(New CysaTo.FactoryClasses.PlanFrecuenciaTipoEntityFactory())
			Me._alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = False
			Me._alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = False

			Me._usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor = New CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection(New CysaTo.FactoryClasses.UsuarioCamposProveedorMasterEntityFactory())
			Me._alwaysFetchUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor = False
			Me._alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor = False
			Me._empresa = Nothing
			' By default a lazy read of Empresa whose row is missing yields a new empty
			' EmpresaEntity, not Nothing. Set EmpresaReturnsNewIfNotFound to False to get Nothing.
			Me._empresaReturnsNewIfNotFound = True
			Me._alwaysFetchEmpresa = False
			Me._alreadyFetchedEmpresa = False
			Me._importacion = Nothing
			' Same default for Importacion, including the case where IdImpExt is null and the
			' lookup finds no row.
			Me._importacionReturnsNewIfNotFound = True
			Me._alwaysFetchImportacion = False
			Me._alreadyFetchedImportacion = False


			' Runs after every member exists.
			PerformDependencyInjection()
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassMembers
			' __LLBLGENPRO_USER_CODE_REGION_END
			OnInitClassMembersComplete()
		End Sub

		''' <summary>Static custom properties initializer. Is called by static CTor.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Built once per AppDomain by the shared constructor and shared by all instances. Each
			' field gets its own empty dictionary keyed by field name.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = Nothing

			fieldHashtable = new Dictionary(Of String, String)()
			' A new dictionary per field; reusing one instance would make every field share the
			' same entries.
			_fieldsCustomProperties.Add("Idproveedor", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("CodigoProveedor", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreProveedor", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Nifproveedor", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasProveedor", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsBorradoProveedor", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("CuentaProveedor", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("UltimoUsadoNroApuntesProveedor", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("UltimoUsadoFrequenciaProveedor", fieldHashtable)
			fieldHashtable = new Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdImpExt", fieldHashtable)
		End Sub


	    ' __LLBLGENPRO_USER_CODE_REGION_START  PrefetchPathCustomCode
		' __LLBLGENPRO_USER_CODE_REGION_END

        Private Sub DesetupSyncEmpresa(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
            ' The index array names Idempresa as the field reset when resetFKFields is True.
            ' "Proveedor" is this entity's member name on the Empresa side.
            PerformDesetupSyncRelatedEntity( _empresa, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", Relations.EmpresaEntityUsingIdempresa, True, signalRelatedEntity, "Proveedor", resetFKFields, new Integer() { CInt(ProveedorFieldIndex.Idempresa) } ) 
            ' Cleared only after the teardown call, which still needs the old reference.
            _empresa = Nothing
        End Sub

        ''' <summary>setups the sync logic for member _empresa</summary>
        ''' <param name="relatedEntity">Instance to set as the related entity of type EmpresaEntity</param>
        Private Sub SetupSyncEmpresa(ByVal relatedEntity As IEntity)
			' Re-linking the instance already held returns at once. Going on would desync it and
			' reset Idempresa before attaching it again.
			If _empresa Is relatedEntity Then
				return
			End If
			' The old Empresa is signalled and Idempresa reset before the new one is attached, so
			' no stale back-reference or FK value is left behind.
			DesetupSyncEmpresa(True, True)
            ' The cast fails for anything that is not an EmpresaEntity. Nothing passes through,
            ' leaving the member empty.
            _empresa = DirectCast(relatedEntity, EmpresaEntity)
			' _alreadyFetchedEmpresa is passed as it stands, which is why SetRelatedEntityProperty
			' sets the flag before assigning.
			PerformSetupSyncRelatedEntity( _empresa, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnEmpresaPropertyChanged), "Empresa", Relations.EmpresaEntityUsingIdempresa, True, _alreadyFetchedEmpresa, new String() {  } )
        End Sub


        ''' <summary>Handles property changed events of _empresa</summary>
        Private Sub OnEmpresaPropertyChanged( ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
            ' No Empresa property is acted on. The handler exists so sync setup and teardown have
            ' a delegate to attach and remove.
            Select Case e.PropertyName
                Case Else
                    Exit Select
            End Select
        End Sub
        Private Sub DesetupSyncImportacion(ByVal signalRelatedEntity As Boolean, ByVal resetFKFields As Boolean)
            ' IdImpExt is the field reset when resetFKFields is True.
            PerformDesetupSyncRelatedEntity( _importacion, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnImportacionPropertyChanged), "Importacion", Relations.ImportacionEntityUsingIdImpExt, True, signalRelatedEntity, "Proveedor", resetFKFields, new Integer() { CInt(ProveedorFieldIndex.IdImpExt) } ) 
            _importacion = Nothing
        End Sub

        ''' <summary>setups the sync logic for member _importacion</summary>
        ''' <param name="relatedEntity">Instance to set as the related entity of type ImportacionEntity</param>
        Private Sub SetupSyncImportacion(ByVal relatedEntity As IEntity)
			' Same early return as SetupSyncEmpresa for the instance already linked.
			If _importacion Is relatedEntity Then
				return
			End If
			' The old Importacion is detached and IdImpExt reset before the new link is made.
			DesetupSyncImportacion(True, True)
            _importacion = DirectCast(relatedEntity, ImportacionEntity)
			' Uses _alreadyFetchedImportacion as currently set.
			PerformSetupSyncRelatedEntity( _importacion, New System.ComponentModel.PropertyChangedEventHandler(AddressOf OnImportacionPropertyChanged), "Importacion", Relations.ImportacionEntityUsingIdImpExt, True, _alreadyFetchedImportacion, new String() {  } )
        End Sub


        ''' <summary>Handles property changed events of _importacion</summary>
        Private Sub OnImportacionPropertyChanged( ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
            ' No Importacion property is handled; the delegate only gives the sync calls something
            ' to subscribe.
            Select Case e.PropertyName
                Case Else
                    Exit Select
            End Select
        End Sub

		''' <summary>Fetches the entity from the persistent storage. Fetch simply reads the entity into an EntityFields object.</summary>
		''' <param name="idproveedor"></param>
		''' <param name="prefetchPathToUse">the PrefetchPath which defines the graph of objects to fetch as well</param>
		''' <param name="contextToUse">The context to add the entity to if the fetch was succesful, and before the prefetch path is fetched.</param>
		''' <param name="excludedIncludedFields">The list of IEntityField objects which have to be excluded or included for the fetch.</param>
		''' <returns>True if succeeded, false otherwise.</returns>
		Private Function Fetch(ByVal idproveedor As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				OnFetch()
				Dim dao As IDao = CreateDAOInstance()
				' FetchExisting takes the key from this entity's fields, so the requested id is
				' written into the PK field first, bypassing the regular setter.
				MyBase.Fields(CInt(ProveedorFieldIndex.Idproveedor)).ForcedCurrentValueWrite(idproveedor)
				' The prefetch path and context are handled within the same DAO call, after the
				' row is read.
				dao.FetchExisting(Me, MyBase.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)
				' An unknown key leaves the fields in a state other than Fetched and gives False
				' rather than an exception.
				Return (MyBase.Fields.State = SD.LLBLGen.Pro.ORMSupportClasses.EntityState.Fetched)
			Finally
				' Runs even when the DAO throws; the exception still reaches the caller.
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Overrides the base method for creating the Dao, to pass on the Factory object of this object</summary>
		Protected Overrides Function CreateDAOInstance() As IDao
			' All reads and writes of this entity go through a ProveedorDAO from the factory.
			Return DAOFactory.CreateProveedorDAO()
		End Function


		''' <summary>Creates a new instance of the factory related to this entity</summary>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New ProveedorEntityFactory()
		End Function
#End Region

#Region "Class Property Declarations"
		''' <summary>Returns all the possible Relation objects with their endpoint set to a related entity of this entity, as well as all relation objects to intermediate entities for m:n relationships.</summary>
		Public Shared ReadOnly Property Relations() As RelationClasses.ProveedorRelations
			Get
				' Builds a new ProveedorRelations on every access.
				Return New RelationClasses.ProveedorRelations()
			End Get
		End Property


		''' <summary>Gets the hashtable with the custom properties of this Entity class. The key of the hashtable is the property name, the value the custom property's value.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String) 
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Apunte'.</summary>
		Public Shared ReadOnly Property PrefetchPathApunte() As IPrefetchPathElement
			Get
				' (0) takes the single relation registered for "Apunte". The name must match a
				' Case in GetRelationsForField, or there is nothing at that index.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteCollection(), CType(GetRelationsForField("Apunte")(0), IEntityRelation), CInt(EntityType.ProveedorEntity), CInt(EntityType.ApunteEntity), 0, Nothing, Nothing, Nothing, "Apunte", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Plan'.</summary>
		Public Shared ReadOnly Property PrefetchPathPlan() As IPrefetchPathElement
			Get
				' Plan element: one relation, 1:n, and the property name "Plan" is routed by
				' SetRelatedEntityProperty.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.PlanCollection(), CType(GetRelationsForField("Plan")(0), IEntityRelation), CInt(EntityType.ProveedorEntity), CInt(EntityType.PlanEntity), 0, Nothing, Nothing, Nothing, "Plan", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'UsuarioCamposProveedorMasterProveedor'.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposProveedorMasterProveedor() As IPrefetchPathElement
			Get
				' The link rows are prefetched as a 1:n member under
				' "UsuarioCamposProveedorMasterProveedor".
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection(), CType(GetRelationsForField("UsuarioCamposProveedorMasterProveedor")(0), IEntityRelation), CInt(EntityType.ProveedorEntity), CInt(EntityType.UsuarioCamposProveedorMasterProveedorEntity), 0, Nothing, Nothing, Nothing, "UsuarioCamposProveedorMasterProveedor", RelationType.OneToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'ApunteEstatus' through 'Apunte'.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteEstatusCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdproveedor
				' The intermediate Apunte end is aliased "Apunte_", the same alias the relation
				' list passed below uses, so both hops share one joined table.
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				' ManyToMany with the two-hop list from GetRelationsForField. The property name
				' must equal the Case in SetRelatedEntityProperty where the fetched rows are
				' added.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteEstatusCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.ApunteEstatusEntity), 0, Nothing, Nothing, GetRelationsForField("ApunteEstatusCollectionViaApunte"), "ApunteEstatusCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'ApunteTipo' through 'Plan'.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdproveedor
				' Plan paths alias the intermediate end "Plan_", matching GetRelationsForField.
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteTipoCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.ApunteTipoEntity), 0, Nothing, Nothing, GetRelationsForField("ApunteTipoCollectionViaPlan"), "ApunteTipoCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'ApunteTipo' through 'Apunte'.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdproveedor
				' "Apunte_" again, matching the ApunteTipoCollectionViaApunte relations.
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteTipoCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.ApunteTipoEntity), 0, Nothing, Nothing, GetRelationsForField("ApunteTipoCollectionViaApunte"), "ApunteTipoCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Cliente' through 'Plan'.</summary>
		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdproveedor
				' "Plan_", matching ClienteCollectionViaPlan.
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ClienteCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.ClienteEntity), 0, Nothing, Nothing, GetRelationsForField("ClienteCollectionViaPlan"), "ClienteCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Cliente' through 'Apunte'.</summary>
		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdproveedor
				' "Apunte_", matching ClienteCollectionViaApunte.
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ClienteCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.ClienteEntity), 0, Nothing, Nothing, GetRelationsForField("ClienteCollectionViaApunte"), "ClienteCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Empresa' through 'Plan'.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdproveedor
				' "Plan_", matching EmpresaCollectionViaPlan.
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.EmpresaEntity), 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaPlan"), "EmpresaCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Empresa' through 'Apunte'.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdproveedor
				' "Apunte_", matching EmpresaCollectionViaApunte.
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.EmpresaEntity), 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaApunte"), "EmpresaCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Entidad' through 'Apunte'.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdproveedor
				' "Apunte_"; the target join uses IdentidadDestino.
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.EntidadEntity), 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaApunte"), "EntidadCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Entidad' through 'Plan'.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdproveedor
				' "Plan_", matching EntidadCollectionViaPlan.
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.EntidadEntity), 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaPlan"), "EntidadCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Entidad' through 'Apunte' (origin).</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte_() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdproveedor
				' "Apunte_"; the relation list differs from EntidadCollectionViaApunte only in
				' joining on IdentidadOrigen.
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.EntidadEntity), 0, Nothing, Nothing, GetRelationsForField("EntidadCollectionViaApunte_"), "EntidadCollectionViaApunte_", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Importacion' through 'Apunte'.</summary>
		Public Shared ReadOnly Property PrefetchPathImportacionCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdproveedor
				' "Apunte_", matching ImportacionCollectionViaApunte.
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.ImportacionEntity), 0, Nothing, Nothing, GetRelationsForField("ImportacionCollectionViaApunte"), "ImportacionCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Plan' through 'Apunte'.</summary>
		Public Shared ReadOnly Property PrefetchPathPlanCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdproveedor
				' "Apunte_", matching PlanCollectionViaApunte.
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.PlanCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.PlanEntity), 0, Nothing, Nothing, GetRelationsForField("PlanCollectionViaApunte"), "PlanCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'PlanFrecuenciaTipo' through 'Plan'.</summary>
		Public Shared ReadOnly Property PrefetchPathPlanFrecuenciaTipoCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdproveedor
				' "Plan_", matching PlanFrecuenciaTipoCollectionViaPlan.
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.PlanFrecuenciaTipoEntity), 0, Nothing, Nothing, GetRelationsForField("PlanFrecuenciaTipoCollectionViaPlan"), "PlanFrecuenciaTipoCollectionViaPlan", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'UsuarioCamposProveedorMaster' through 'UsuarioCamposProveedorMasterProveedor'.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.UsuarioCamposProveedorMasterProveedorEntityUsingIdproveedor
				' The link table end gets "UsuarioCamposProveedorMasterProveedor_", the alias used
				' in the matching relation list.
				intermediateRelation.SetAliases(String.Empty, "UsuarioCamposProveedorMasterProveedor_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection(), intermediateRelation, CInt(EntityType.ProveedorEntity), CInt(EntityType.UsuarioCamposProveedorMasterEntity), 0, Nothing, Nothing, GetRelationsForField("UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor"), "UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor", RelationType.ManyToMany)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entity of type 'Empresa'.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				' ManyToOne: the prefetched Empresa goes through SetRelatedEntityProperty Case
				' "Empresa" and the Empresa setter.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.EmpresaCollection(), CType(GetRelationsForField("Empresa")(0), IEntityRelation), CInt(EntityType.ProveedorEntity), CInt(EntityType.EmpresaEntity), 0, Nothing, Nothing, Nothing, "Empresa", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entity of type 'Importacion'.</summary>
		Public Shared ReadOnly Property PrefetchPathImportacion() As IPrefetchPathElement
			Get
				' ManyToOne for Importacion, routed through Case "Importacion".
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionCollection(), CType(GetRelationsForField("Importacion")(0), IEntityRelation), CInt(EntityType.ProveedorEntity), CInt(EntityType.ImportacionEntity), 0, Nothing, Nothing, Nothing, "Importacion", RelationType.ManyToOne)
			End Get
		End Property

		''' <summary>Returns the full name for this entity.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				' Must equal the entity's name in the shared metadata.
				Return "ProveedorEntity"
			End Get
		End Property

		''' <summary>Gets the custom properties for this entity type.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return CustomProperties
			End Get
		End Property

		''' <summary>Gets the hashtable with the custom properties of the fields of this Entity class, per field name.</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>Gets the custom properties of the fields of this entity type.</summary>
		<Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>The Idproveedor property of the Entity Proveedor</summary>
		Public Overridable Property Idproveedor() As System.Int32
			Get
				Return CInt(GetValue(CInt(ProveedorFieldIndex.Idproveedor), True))
			End Get
			Set(ByVal value As System.Int32)
				SetValue(CInt(ProveedorFieldIndex.Idproveedor), value, True)
			End Set
		End Property

		''' <summary>The Idempresa property of the Entity Proveedor</summary>
		Public Overridable Property Idempresa() As System.Int32
			Get
				Return CInt(GetValue(CInt(ProveedorFieldIndex.Idempresa), True))
			End Get
			Set(ByVal value As System.Int32)
				' Idempresa is an FK; a change detaches the loaded Empresa through
				' PerformDesyncSetupFKFieldChange.
				SetValue(CInt(ProveedorFieldIndex.Idempresa), value, True)
			End Set
		End Property

		''' <summary>The CodigoProveedor property of the Entity Proveedor</summary>
		Public Overridable Property CodigoProveedor() As System.String
			Get
				Return CStr(GetValue(CInt(ProveedorFieldIndex.CodigoProveedor), True))
			End Get
			Set(ByVal value As System.String)
				SetValue(CInt(ProveedorFieldIndex.CodigoProveedor), value, True)
			End Set
		End Property

		''' <summary>The NombreProveedor property of the Entity Proveedor</summary>
		Public Overridable Property NombreProveedor() As System.String
			Get
				Return CStr(GetValue(CInt(ProveedorFieldIndex.NombreProveedor), True))
			End Get
			Set(ByVal value As System.String)
				SetValue(CInt(ProveedorFieldIndex.NombreProveedor), value, True)
			End Set
		End Property

		''' <summary>The Nifproveedor property of the Entity Proveedor</summary>
		Public Overridable Property Nifproveedor() As System.String
			Get
				Return CStr(GetValue(CInt(ProveedorFieldIndex.Nifproveedor), True))
			End Get
			Set(ByVal value As System.String)
				SetValue(CInt(ProveedorFieldIndex.Nifproveedor), value, True)
			End Set
		End Property

		''' <summary>The NotasProveedor property of the Entity Proveedor</summary>
		Public Overridable Property NotasProveedor() As System.String
			Get
				Return CStr(GetValue(CInt(ProveedorFieldIndex.NotasProveedor), True))
			End Get
			Set(ByVal value As System.String)
				SetValue(CInt(ProveedorFieldIndex.NotasProveedor), value, True)
			End Set
		End Property

		''' <summary>The EsBorradoProveedor property of the Entity Proveedor</summary>
		Public Overridable Property EsBorradoProveedor() As System.Boolean
			Get
				Return CBool(GetValue(CInt(ProveedorFieldIndex.EsBorradoProveedor), True))
			End Get
			Set(ByVal value As System.Boolean)
				SetValue(CInt(ProveedorFieldIndex.EsBorradoProveedor), value, True)
			End Set
		End Property

		''' <summary>The CuentaProveedor property of the Entity Proveedor</summary>
		Public Overridable Property CuentaProveedor() As System.String
			Get
				Return CStr(GetValue(CInt(ProveedorFieldIndex.CuentaProveedor), True))
			End Get
			Set(ByVal value As System.String)
				SetValue(CInt(ProveedorFieldIndex.CuentaProveedor), value, True)
			End Set
		End Property

		''' <summary>The UltimoUsadoNroApuntesProveedor property of the Entity Proveedor</summary>
		Public Overridable Property UltimoUsadoNroApuntesProveedor() As System.Int32
			Get
				Return CInt(GetValue(CInt(ProveedorFieldIndex.UltimoUsadoNroApuntesProveedor), True))
			End Get
			Set(ByVal value As System.Int32)
				SetValue(CInt(ProveedorFieldIndex.UltimoUsadoNroApuntesProveedor), value, True)
			End Set
		End Property

		''' <summary>The UltimoUsadoFrequenciaProveedor property of the Entity Proveedor</summary>
		Public Overridable Property UltimoUsadoFrequenciaProveedor() As System.Int32
			Get
				Return CInt(GetValue(CInt(ProveedorFieldIndex.UltimoUsadoFrequenciaProveedor), True))
			End Get
			Set(ByVal value As System.Int32)
				SetValue(CInt(ProveedorFieldIndex.UltimoUsadoFrequenciaProveedor), value, True)
			End Set
		End Property

		''' <summary>The IdImpExt property of the Entity Proveedor</summary>
		Public Overridable Property IdImpExt() As Nullable(Of System.Int32)
			Get
				' Unlike the other getters, this passes False, so a database NULL comes back as
				' Nothing and the property returns an empty Nullable.
				Dim valueToReturn As Object = GetValue(CInt(ProveedorFieldIndex.IdImpExt), False)
				If valueToReturn Is Nothing Then
					Return Nothing
				End If
				Return CType(valueToReturn, Nullable(Of System.Int32))
			End Get
			Set(ByVal value As Nullable(Of System.Int32))
				' Assigning Nothing stores a null key. IdImpExt is an FK, so
				' PerformDesyncSetupFKFieldChange handles the related Importacion.
				SetValue(CInt(ProveedorFieldIndex.IdImpExt), value, True)
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ApunteEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property Apunte() As CysaTo.CollectionClasses.ApunteCollection
			Get
				' Reading this property can run a query through GetMultiApunte(False). It is
				' answered from memory only once Apunte is fetched and AlwaysFetchApunte is False.
				Return GetMultiApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for Apunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchApunte() As Boolean
			Get
				Return _alwaysFetchApunte
			End Get
			Set(ByVal value As Boolean)
				' When True, every read of Apunte queries again and merges the rows into the
				' collection.
				_alwaysFetchApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property Apunte already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedApunte() As Boolean
			Get
				Return _alreadyFetchedApunte
			End Get
			Set(ByVal value As Boolean)
				' The collection is emptied only on a True to False change, so the next access
				' reloads into an empty collection instead of merging into the old rows.
				If _alreadyFetchedApunte AndAlso Not value AndAlso Not (_apunte Is Nothing) Then
					_apunte.Clear()
				End If
				_alreadyFetchedApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property Plan() As CysaTo.CollectionClasses.PlanCollection
			Get
				' Reading Plan can query, just as Apunte does.
				Return GetMultiPlan(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for Plan.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchPlan() As Boolean
			Get
				Return _alwaysFetchPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property Plan already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedPlan() As Boolean
			Get
				Return _alreadyFetchedPlan
			End Get
			Set(ByVal value As Boolean)
				' Same rule for Plan: clearing the flag discards the loaded plans.
				If _alreadyFetchedPlan AndAlso Not value AndAlso Not (_plan Is Nothing) Then
					_plan.Clear()
				End If
				_alreadyFetchedPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'UsuarioCamposProveedorMasterProveedorEntity' using a relation of type '1:n'.</summary>
		Public Overridable ReadOnly Property UsuarioCamposProveedorMasterProveedor() As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection
			Get
				Return GetMultiUsuarioCamposProveedorMasterProveedor(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for UsuarioCamposProveedorMasterProveedor.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposProveedorMasterProveedor() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposProveedorMasterProveedor
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchUsuarioCamposProveedorMasterProveedor = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property UsuarioCamposProveedorMasterProveedor already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposProveedorMasterProveedor() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposProveedorMasterProveedor
			End Get
			Set(ByVal value As Boolean)
				' Same rule for the link rows.
				If _alreadyFetchedUsuarioCamposProveedorMasterProveedor AndAlso Not value AndAlso Not (_usuarioCamposProveedorMasterProveedor Is Nothing) Then
					_usuarioCamposProveedorMasterProveedor.Clear()
				End If
				_alreadyFetchedUsuarioCamposProveedorMasterProveedor = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ApunteEstatusEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ApunteEstatusCollectionViaApunte() As CysaTo.CollectionClasses.ApunteEstatusCollection
			Get
				' Reading this runs the two-hop join the first time and then serves the stored
				' rows.
				Return GetMultiApunteEstatusCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ApunteEstatusCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteEstatusCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunteEstatusCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ApunteEstatusCollectionViaApunte already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedApunteEstatusCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Same rule for each m:n member below.
				If _alreadyFetchedApunteEstatusCollectionViaApunte AndAlso Not value AndAlso Not (_apunteEstatusCollectionViaApunte Is Nothing) Then
					_apunteEstatusCollectionViaApunte.Clear()
				End If
				_alreadyFetchedApunteEstatusCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ApunteTipoEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ApunteTipoCollectionViaPlan() As CysaTo.CollectionClasses.ApunteTipoCollection
			Get
				Return GetMultiApunteTipoCollectionViaPlan(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ApunteTipoCollectionViaPlan.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchApunteTipoCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchApunteTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunteTipoCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ApunteTipoCollectionViaPlan already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedApunteTipoCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedApunteTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedApunteTipoCollectionViaPlan AndAlso Not value AndAlso Not (_apunteTipoCollectionViaPlan Is Nothing) Then
					_apunteTipoCollectionViaPlan.Clear()
				End If
				_alreadyFetchedApunteTipoCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ApunteTipoEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ApunteTipoCollectionViaApunte() As CysaTo.CollectionClasses.ApunteTipoCollection
			Get
				Return GetMultiApunteTipoCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ApunteTipoCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchApunteTipoCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteTipoCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunteTipoCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ApunteTipoCollectionViaApunte already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedApunteTipoCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedApunteTipoCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedApunteTipoCollectionViaApunte AndAlso Not value AndAlso Not (_apunteTipoCollectionViaApunte Is Nothing) Then
					_apunteTipoCollectionViaApunte.Clear()
				End If
				_alreadyFetchedApunteTipoCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ClienteCollectionViaPlan() As CysaTo.CollectionClasses.ClienteCollection
			Get
				Return GetMultiClienteCollectionViaPlan(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ClienteCollectionViaPlan.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchClienteCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchClienteCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchClienteCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ClienteCollectionViaPlan already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedClienteCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedClienteCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedClienteCollectionViaPlan AndAlso Not value AndAlso Not (_clienteCollectionViaPlan Is Nothing) Then
					_clienteCollectionViaPlan.Clear()
				End If
				_alreadyFetchedClienteCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ClienteEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ClienteCollectionViaApunte() As CysaTo.CollectionClasses.ClienteCollection
			Get
				Return GetMultiClienteCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ClienteCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchClienteCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchClienteCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchClienteCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ClienteCollectionViaApunte already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedClienteCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedClienteCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedClienteCollectionViaApunte AndAlso Not value AndAlso Not (_clienteCollectionViaApunte Is Nothing) Then
					_clienteCollectionViaApunte.Clear()
				End If
				_alreadyFetchedClienteCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaPlan() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaPlan(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for EmpresaCollectionViaPlan.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresaCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EmpresaCollectionViaPlan already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEmpresaCollectionViaPlan AndAlso Not value AndAlso Not (_empresaCollectionViaPlan Is Nothing) Then
					_empresaCollectionViaPlan.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaApunte() As CysaTo.CollectionClasses.EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for EmpresaCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEmpresaCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EmpresaCollectionViaApunte already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEmpresaCollectionViaApunte AndAlso Not value AndAlso Not (_empresaCollectionViaApunte Is Nothing) Then
					_empresaCollectionViaApunte.Clear()
				End If
				_alreadyFetchedEmpresaCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaApunte() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for EntidadCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EntidadCollectionViaApunte already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEntidadCollectionViaApunte AndAlso Not value AndAlso Not (_entidadCollectionViaApunte Is Nothing) Then
					_entidadCollectionViaApunte.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaPlan() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaPlan(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for EntidadCollectionViaPlan.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EntidadCollectionViaPlan already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEntidadCollectionViaPlan AndAlso Not value AndAlso Not (_entidadCollectionViaPlan Is Nothing) Then
					_entidadCollectionViaPlan.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'EntidadEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property EntidadCollectionViaApunte_() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return GetMultiEntidadCollectionViaApunte_(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for EntidadCollectionViaApunte_.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEntidadCollectionViaApunte_() As Boolean
			Get
				Return _alwaysFetchEntidadCollectionViaApunte_
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchEntidadCollectionViaApunte_ = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property EntidadCollectionViaApunte_ already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEntidadCollectionViaApunte_() As Boolean
			Get
				Return _alreadyFetchedEntidadCollectionViaApunte_
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedEntidadCollectionViaApunte_ AndAlso Not value AndAlso Not (_entidadCollectionViaApunte_ Is Nothing) Then
					_entidadCollectionViaApunte_.Clear()
				End If
				_alreadyFetchedEntidadCollectionViaApunte_ = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'ImportacionEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property ImportacionCollectionViaApunte() As CysaTo.CollectionClasses.ImportacionCollection
			Get
				Return GetMultiImportacionCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for ImportacionCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchImportacionCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchImportacionCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchImportacionCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property ImportacionCollectionViaApunte already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedImportacionCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedImportacionCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedImportacionCollectionViaApunte AndAlso Not value AndAlso Not (_importacionCollectionViaApunte Is Nothing) Then
					_importacionCollectionViaApunte.Clear()
				End If
				_alreadyFetchedImportacionCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'PlanEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property PlanCollectionViaApunte() As CysaTo.CollectionClasses.PlanCollection
			Get
				Return GetMultiPlanCollectionViaApunte(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for PlanCollectionViaApunte.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchPlanCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchPlanCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchPlanCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property PlanCollectionViaApunte already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedPlanCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedPlanCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedPlanCollectionViaApunte AndAlso Not value AndAlso Not (_planCollectionViaApunte Is Nothing) Then
					_planCollectionViaApunte.Clear()
				End If
				_alreadyFetchedPlanCollectionViaApunte = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'PlanFrecuenciaTipoEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property PlanFrecuenciaTipoCollectionViaPlan() As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
			Get
				Return GetMultiPlanFrecuenciaTipoCollectionViaPlan(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for PlanFrecuenciaTipoCollectionViaPlan.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchPlanFrecuenciaTipoCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property PlanFrecuenciaTipoCollectionViaPlan already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedPlanFrecuenciaTipoCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan AndAlso Not value AndAlso Not (_planFrecuenciaTipoCollectionViaPlan Is Nothing) Then
					_planFrecuenciaTipoCollectionViaPlan.Clear()
				End If
				_alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = value
			End Set
		End Property

		''' <summary>Retrieves all related entities of type 'UsuarioCamposProveedorMasterEntity' using a relation of type 'm:n'.</summary>
		Public Overridable ReadOnly Property UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor() As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection
			Get
				Return GetMultiUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor(False)
			End Get
		End Property

		''' <summary>Gets / sets the lazy loading flag for UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor already has been fetched. Setting it to false clears the collection.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor
			End Get
			Set(ByVal value As Boolean)
				If _alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor AndAlso Not value AndAlso Not (_usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor Is Nothing) Then
					_usuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor.Clear()
				End If
				_alreadyFetchedUsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor = value
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'EmpresaEntity'.</summary>
		<Browsable(False)> _
		Public Overridable Property Empresa() As EmpresaEntity
			Get
				' Reading Empresa can run a query; see GetSingleEmpresa for the miss rules.
				Return GetSingleEmpresa(False)
			End Get
			Set(ByVal value As EmpresaEntity)
				' While deserializing, the link is set up on this side only, with no call into the
				' related entity.
				If MyBase.IsDeserializing Then
					SetupSyncEmpresa(value)
				ElseIf value Is Nothing Then
					' Nothing unlinks through the current Empresa. If none is linked, the
					' assignment does nothing.
					If Not _empresa Is Nothing Then
						_empresa.UnsetRelatedEntity(Me, "Proveedor")
					End If
				ElseIf Not _empresa Is value Then
					CType(value, IEntity).SetRelatedEntity(Me, "Proveedor")
				End If
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag for Empresa.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresa() As Boolean
			Get
				Return _alwaysFetchEmpresa
			End Get
			Set(ByVal value As Boolean)
				' When True, every read of Empresa goes back to the database.
				_alwaysFetchEmpresa = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property Empresa already has been fetched. Setting it to false clears the related entity.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresa() As Boolean
			Get
				Return _alreadyFetchedEmpresa
			End Get
			Set(ByVal value As Boolean)
				' The Empresa side is unsynced and the reference dropped. Idempresa stays as it is,
				' and the next read queries again.
				If _alreadyFetchedEmpresa AndAlso Not value Then
					DesetupSyncEmpresa(True, False)
				End If
				_alreadyFetchedEmpresa = value
			End Set
		End Property

		''' <summary>Gets / sets the flag for what to do if the related entity available through the property Empresa is not found in the database.</summary>
		<Browsable(False)> _
		Public Property EmpresaReturnsNewIfNotFound() As Boolean
			Get
				Return _empresaReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				' Controls the miss branch of GetSingleEmpresa: True gives an empty new entity,
				' False gives Nothing.
				_empresaReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Gets / sets related entity of type 'ImportacionEntity'.</summary>
		<Browsable(False)> _
		Public Overridable Property Importacion() As ImportacionEntity
			Get
				' Reading Importacion can run a query keyed on IdImpExt.
				Return GetSingleImportacion(False)
			End Get
			Set(ByVal value As ImportacionEntity)
				' Same three cases as Empresa: deserializing, Nothing, or a different instance.
				If MyBase.IsDeserializing Then
					SetupSyncImportacion(value)
				ElseIf value Is Nothing Then
					If Not _importacion Is Nothing Then
						_importacion.UnsetRelatedEntity(Me, "Proveedor")
					End If
				ElseIf Not _importacion Is value Then
					CType(value, IEntity).SetRelatedEntity(Me, "Proveedor")
				End If
			End Set
		End Property

		''' <summary>Gets / sets the lazy loading flag for Importacion.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchImportacion() As Boolean
			Get
				Return _alwaysFetchImportacion
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchImportacion = value
			End Set
		End Property

		''' <summary>Gets / Sets the lazy loading flag if the property Importacion already has been fetched. Setting it to false clears the related entity.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedImportacion() As Boolean
			Get
				Return _alreadyFetchedImportacion
			End Get
			Set(ByVal value As Boolean)
				' Unsyncs and drops the reference; IdImpExt is left unchanged.
				If _alreadyFetchedImportacion AndAlso Not value Then
					DesetupSyncImportacion(True, False)
				End If
				_alreadyFetchedImportacion = value
			End Set
		End Property

		''' <summary>Gets / sets the flag for what to do if the related entity available through the property Importacion is not found in the database.</summary>
		<Browsable(False)> _
		Public Property ImportacionReturnsNewIfNotFound() As Boolean
			Get
				Return _importacionReturnsNewIfNotFound
			End Get
			Set(ByVal value As Boolean)
				' Same choice for Importacion.
				_importacionReturnsNewIfNotFound = value
			End Set
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in.</summary>
		<XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Gets or sets a value indicating whether this entity is a subtype</summary>
		<XmlIgnore(), Browsable(False)> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>Returns the GTAccesoCapaDatos.EntityType enum value for this entity.</summary>
		<XmlIgnore(), Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' Must match the EntityType values used by the PrefetchPath elements and
				' CreateFields.
				Return CInt(EntityType.ProveedorEntity)
			End Get
		End Property
#End Region

#Region "MemberNames"
		''' <summary>Names of the related members of this entity.</summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' These strings must match the Case labels in SetRelatedEntityProperty,
			''' SetRelatedEntity, UnsetRelatedEntity and GetRelationsForField.
			''' </summary>
			Public Shared ReadOnly Empresa As String = "Empresa"
			Public Shared ReadOnly Importacion As String = "Importacion"
			Public Shared ReadOnly Apunte As String = "Apunte"
			Public Shared ReadOnly Plan As String = "Plan"
			Public Shared ReadOnly UsuarioCamposProveedorMasterProveedor As String = "UsuarioCamposProveedorMasterProveedor"
			Public Shared ReadOnly ApunteEstatusCollectionViaApunte As String = "ApunteEstatusCollectionViaApunte"
			Public Shared ReadOnly ApunteTipoCollectionViaPlan As String = "ApunteTipoCollectionViaPlan"
			Public Shared ReadOnly ApunteTipoCollectionViaApunte As String = "ApunteTipoCollectionViaApunte"
			Public Shared ReadOnly ClienteCollectionViaPlan As String = "ClienteCollectionViaPlan"
			Public Shared ReadOnly ClienteCollectionViaApunte As String = "ClienteCollectionViaApunte"
			Public Shared ReadOnly EmpresaCollectionViaPlan As String = "EmpresaCollectionViaPlan"
			Public Shared ReadOnly EmpresaCollectionViaApunte As String = "EmpresaCollectionViaApunte"
			Public Shared ReadOnly EntidadCollectionViaApunte As String = "EntidadCollectionViaApunte"
			Public Shared ReadOnly EntidadCollectionViaPlan As String = "EntidadCollectionViaPlan"
			Public Shared ReadOnly EntidadCollectionViaApunte_ As String = "EntidadCollectionViaApunte_"
			Public Shared ReadOnly ImportacionCollectionViaApunte As String = "ImportacionCollectionViaApunte"
			Public Shared ReadOnly PlanCollectionViaApunte As String = "PlanCollectionViaApunte"
			Public Shared ReadOnly PlanFrecuenciaTipoCollectionViaPlan As String = "PlanFrecuenciaTipoCollectionViaPlan"
			Public Shared ReadOnly UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor As String = "UsuarioCamposProveedorMasterCollectionViaUsuarioCamposProveedorMasterProveedor"

			''' <summary>
			''' Private constructor: the class only holds the name constants.
			''' </summary>
			Private Sub New()
			End Sub
		End Class
#End Region

		' __LLBLGENPRO_USER_CODE_REGION_START AdditionalMethods
		' __LLBLGENPRO_USER_CODE_REGION_END

#Region "Included code"

#End Region

	End Class
End Namespace
