' Declares a serializable partial entity class in the LLBLGen Pro ORM style that stands for one
' Entidad row, keyed by an Integer primary key. For each relation it keeps a WithEvents holder
' field, either a typed collection or a single related entity, plus Boolean flags tracking fetch
' state. Shared dictionaries for custom properties are built once by the static constructor,
' before any instance exists. Each instance constructor hands off to InitClassEmpty for a blank
' entity or to InitClassFetch to load by key, with an optional validator or prefetch path.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses


Namespace EntityClasses
	<Serializable()>
	Partial Public Class EntidadEntity
		Inherits CommonEntityBase

#Region "Private Members"

		''' <summary>
		''' Each relation uses a fixed pattern: a WithEvents holder field followed by a Boolean pair
		''' for "always fetch" and "already fetched". WithEvents lets Handles clauses in this class
		''' react to events raised by the held collection. When adding or renaming a relation, keep
		''' the field and its flag pair in step.
		''' </summary>
		Private WithEvents _alarmaEntidad As CysaTo.CollectionClasses.AlarmaEntidadCollection
		Private _alwaysFetchAlarmaEntidad, _alreadyFetchedAlarmaEntidad As Boolean
		''' <summary>
		''' _apunte_ and _apunte are separate fields of the same ApunteCollection type, told apart
		''' only by the trailing underscore. They must not be merged or swapped, because each has
		''' its own independent flag pair.
		''' </summary>
		Private WithEvents _apunte_ As CysaTo.CollectionClasses.ApunteCollection
		Private _alwaysFetchApunte_, _alreadyFetchedApunte_ As Boolean
		Private WithEvents _apunte As CysaTo.CollectionClasses.ApunteCollection
		Private _alwaysFetchApunte, _alreadyFetchedApunte As Boolean
		Private WithEvents _plan As CysaTo.CollectionClasses.PlanCollection
		Private _alwaysFetchPlan, _alreadyFetchedPlan As Boolean
		Private WithEvents _usuarioCamposEntidadBancoMasterEntidad As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection
		Private _alwaysFetchUsuarioCamposEntidadBancoMasterEntidad, _alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad As Boolean
		Private WithEvents _usuarioCamposEntidadCajaMasterEntidad As CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterEntidadCollection
		Private _alwaysFetchUsuarioCamposEntidadCajaMasterEntidad, _alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad As Boolean
		''' <summary>
		''' The "CollectionVia" fields hold entity types other than Entidad. Several of them share a
		''' type while remaining distinct fields, for example the three ClienteCollection fields and
		''' the three EmpresaCollection fields, so pick the exact name, including any trailing
		''' underscore, when wiring one up.
		''' </summary>
		Private WithEvents _alarmaCollectionViaAlarmaEntidad As CysaTo.CollectionClasses.AlarmaCollection
		Private _alwaysFetchAlarmaCollectionViaAlarmaEntidad, _alreadyFetchedAlarmaCollectionViaAlarmaEntidad As Boolean
		Private WithEvents _apunteEstatusCollectionViaApunte As CysaTo.CollectionClasses.ApunteEstatusCollection
		Private _alwaysFetchApunteEstatusCollectionViaApunte, _alreadyFetchedApunteEstatusCollectionViaApunte As Boolean
		Private WithEvents _apunteEstatusCollectionViaApunte_ As CysaTo.CollectionClasses.ApunteEstatusCollection
		Private _alwaysFetchApunteEstatusCollectionViaApunte_, _alreadyFetchedApunteEstatusCollectionViaApunte_ As Boolean
		Private WithEvents _apunteTipoCollectionViaApunte_ As CysaTo.CollectionClasses.ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaApunte_, _alreadyFetchedApunteTipoCollectionViaApunte_ As Boolean
		Private WithEvents _apunteTipoCollectionViaPlan As CysaTo.CollectionClasses.ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaPlan, _alreadyFetchedApunteTipoCollectionViaPlan As Boolean
		Private WithEvents _apunteTipoCollectionViaApunte As CysaTo.CollectionClasses.ApunteTipoCollection
		Private _alwaysFetchApunteTipoCollectionViaApunte, _alreadyFetchedApunteTipoCollectionViaApunte As Boolean
		Private WithEvents _clienteCollectionViaApunte As CysaTo.CollectionClasses.ClienteCollection
		Private _alwaysFetchClienteCollectionViaApunte, _alreadyFetchedClienteCollectionViaApunte As Boolean
		Private WithEvents _clienteCollectionViaPlan As CysaTo.CollectionClasses.ClienteCollection
		Private _alwaysFetchClienteCollectionViaPlan, _alreadyFetchedClienteCollectionViaPlan As Boolean
		Private WithEvents _clienteCollectionViaApunte_ As CysaTo.CollectionClasses.ClienteCollection
		Private _alwaysFetchClienteCollectionViaApunte_, _alreadyFetchedClienteCollectionViaApunte_ As Boolean
		Private WithEvents _empresaCollectionViaPlan As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaPlan, _alreadyFetchedEmpresaCollectionViaPlan As Boolean
		Private WithEvents _empresaCollectionViaApunte As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaApunte, _alreadyFetchedEmpresaCollectionViaApunte As Boolean
		Private WithEvents _empresaCollectionViaApunte_ As CysaTo.CollectionClasses.EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaApunte_, _alreadyFetchedEmpresaCollectionViaApunte_ As Boolean
		Private WithEvents _importacionCollectionViaApunte As CysaTo.CollectionClasses.ImportacionCollection
		Private _alwaysFetchImportacionCollectionViaApunte, _alreadyFetchedImportacionCollectionViaApunte As Boolean
		Private WithEvents _importacionCollectionViaApunte_ As CysaTo.CollectionClasses.ImportacionCollection
		Private _alwaysFetchImportacionCollectionViaApunte_, _alreadyFetchedImportacionCollectionViaApunte_ As Boolean
		Private WithEvents _planCollectionViaApunte_ As CysaTo.CollectionClasses.PlanCollection
		Private _alwaysFetchPlanCollectionViaApunte_, _alreadyFetchedPlanCollectionViaApunte_ As Boolean
		Private WithEvents _planCollectionViaApunte As CysaTo.CollectionClasses.PlanCollection
		Private _alwaysFetchPlanCollectionViaApunte, _alreadyFetchedPlanCollectionViaApunte As Boolean
		Private WithEvents _planFrecuenciaTipoCollectionViaPlan As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
		Private _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan, _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan As Boolean
		Private WithEvents _proveedorCollectionViaPlan As CysaTo.CollectionClasses.ProveedorCollection
		Private _alwaysFetchProveedorCollectionViaPlan, _alreadyFetchedProveedorCollectionViaPlan As Boolean
		Private WithEvents _proveedorCollectionViaApunte As CysaTo.CollectionClasses.ProveedorCollection
		Private _alwaysFetchProveedorCollectionViaApunte, _alreadyFetchedProveedorCollectionViaApunte As Boolean
		Private WithEvents _proveedorCollectionViaApunte_ As CysaTo.CollectionClasses.ProveedorCollection
		Private _alwaysFetchProveedorCollectionViaApunte_, _alreadyFetchedProveedorCollectionViaApunte_ As Boolean
		Private WithEvents _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection
		Private _alwaysFetchUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad, _alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad As Boolean
		Private WithEvents _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad As CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection
		Private _alwaysFetchUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad, _alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad As Boolean
		''' <summary>
		''' The single related entities carry a third flag, ReturnsNewIfNotFound, in addition to the
		''' fetch pair. So each of these two holder fields has three Booleans beside it, while the
		''' collection fields have two.
		''' </summary>
		Private WithEvents _empresa As EmpresaEntity
		Private _alwaysFetchEmpresa, _alreadyFetchedEmpresa, _empresaReturnsNewIfNotFound As Boolean
		Private WithEvents _entidadTipo As EntidadTipoEntity
		Private _alwaysFetchEntidadTipo, _alreadyFetchedEntidadTipo, _entidadTipoReturnsNewIfNotFound As Boolean

#End Region

		''' <summary>
		''' Shared fields mean there is one copy per type, common to every EntidadEntity instance,
		''' not one per object. The outer key of _fieldsCustomProperties selects a field, and its
		''' inner dictionary maps property names to values.
		''' </summary>
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))


		''' <summary>Static CTor for setting up custom property hashtables.</summary>
		Shared Sub New()
			' A Shared Sub New runs once, before the type's first use. This guarantees both shared
			' dictionaries are filled before any constructor or shared member reads them.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>CTor</summary>
		Public Sub New()
			' Passing Nothing as the validator creates an entity with no validator attached and no
			' fetch from the database.
			Me.InitClassEmpty(Nothing)
		End Sub


		''' <summary>CTor</summary>
		''' <param name="identidad">PK value for Entidad which data should be fetched into this Entidad object</param>
		Public Sub New(ByVal identidad As Integer)
			' The three keyed constructors all funnel into InitClassFetch with the same argument
			' order (key, validator, prefetch path). Each one fills the slot it was given and
			' passes Nothing for the others, so this overload supplies neither a validator nor a
			' prefetch path.
			Me.InitClassFetch(identidad, Nothing, Nothing)
		End Sub

		
		''' <summary>CTor</summary>
		''' <param name="identidad">PK value for Entidad which data should be fetched into this Entidad object</param>
		Public Sub New(ByVal identidad As Integer, ByVal prefetchPathToUse As IPrefetchPath)
			' The caller's prefetch path travels with the key so related data can be requested as
			' part of the same fetch. The validator slot stays Nothing.
			Me.InitClassFetch(identidad, Nothing, prefetchPathToUse)
		End Sub
		
		''' <summary>CTor</summary>
		''' <param name="identidad">PK value for Entidad which data should be fetched into this Entidad object</param>
		Public Sub New(ByVal identidad As Integer, ByVal validator As IValidator)
			' The validator goes into the middle argument of InitClassFetch and the prefetch path
			' is Nothing. No overload takes both a validator and a prefetch path, so supporting
			' that would need a new constructor routed the same way.
			Me.InitClassFetch(identidad, validator, Nothing)
		End Sub
	End Class
End Namespace
