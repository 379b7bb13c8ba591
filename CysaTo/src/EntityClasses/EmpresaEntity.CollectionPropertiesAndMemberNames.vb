' Gives EmpresaEntity one accessor per related collection, each with a pair of Boolean flags, plus
' a nested table of member-name strings. Each collection getter passes False to its matching
' GetMulti method, so the loading logic sits in that method rather than in the getter. The
' AlwaysFetch setters only store their value. Each AlreadyFetched setter also empties its cached
' collection when the flag drops from True to False, which keeps the flag and the cached contents
' in step. Three overrides report fixed type facts to the CommonEntityBase machinery.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	Partial Public Class EmpresaEntity
		Inherits CommonEntityBase

#Region "Class Property Declarations"
		''' <summary>
		''' Browsable(False) hides this flag from design-time property grids. The setter only stores
		''' the backing field and has no side effects, so changing this flag never touches the
		''' cached collection. The code that reads the field decides what the flag means.
		''' </summary>
		<Browsable(False)>
		Public Property AlwaysFetchChangeLogAccionTipoCollectionViaChangeLog() As Boolean
			Get
				Return Me._alwaysFetchChangeLogAccionTipoCollectionViaChangeLog
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchChangeLogAccionTipoCollectionViaChangeLog = value
			End Set
		End Property


		''' <summary>
		''' Unlike the AlwaysFetch setter, this setter can change the collection it guards, so a
		''' plain field assignment elsewhere would skip the cleanup done below.
		''' </summary>
		<Browsable(False)>
		Public Property AlreadyFetchedChangeLogAccionTipoCollectionViaChangeLog() As Boolean
			Get
				Return Me._alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog
			End Get
			Set(ByVal value As Boolean)
				' The Clear runs only when all three tests pass: the flag is currently True, the
				' new value is False, and a collection exists. For example, True to False with a
				' loaded collection empties it. False to False, False to True, and True to True
				' leave it alone. A Nothing collection is skipped, so Clear is never called on
				' Nothing.
				If Me._alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog AndAlso Not value AndAlso Not (Me._changeLogAccionTipoCollectionViaChangeLog Is Nothing) Then
					' Clear empties the existing instance rather than replacing it, so any caller
					' already holding this collection sees it empty afterwards.
					Me._changeLogAccionTipoCollectionViaChangeLog.Clear()
				End If
				' The flag is written after the optional clear, whether or not clearing happened.
				' Setting True therefore marks the collection as loaded even if nothing was ever
				' put into it.
				Me._alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary>
		''' The getter keeps no state of its own: every read goes through
		''' GetMultiChangeLogAreaCollectionViaChangeLog. Because the property is Overridable, a
		''' derived class can change what every caller of this property gets back.
		''' </summary>
		Public Overridable ReadOnly Property ChangeLogAreaCollectionViaChangeLog() As CysaTo.CollectionClasses.ChangeLogAreaCollection
			Get
				' False is passed on every read from this property. What that argument controls is
				' decided inside the GetMulti method, not here.
				Return Me.GetMultiChangeLogAreaCollectionViaChangeLog(False)
			End Get
		End Property


		''' <summary>
		''' Stored as-is, with no effect on the cached ChangeLogArea collection until other code
		''' reads the field.
		''' </summary>
		<Browsable(False)>
		Public Property AlwaysFetchChangeLogAreaCollectionViaChangeLog() As Boolean
			Get
				Return Me._alwaysFetchChangeLogAreaCollectionViaChangeLog
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchChangeLogAreaCollectionViaChangeLog = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedChangeLogAreaCollectionViaChangeLog() As Boolean
			Get
				Return Me._alreadyFetchedChangeLogAreaCollectionViaChangeLog
			End Get
			Set(ByVal value As Boolean)
				' Same three-way test as the ChangeLogAccionTipo flag: only a True-to-False change
				' with a non-Nothing collection empties it.
				If Me._alreadyFetchedChangeLogAreaCollectionViaChangeLog AndAlso Not value AndAlso Not (Me._changeLogAreaCollectionViaChangeLog Is Nothing) Then
					Me._changeLogAreaCollectionViaChangeLog.Clear()
				End If
				Me._alreadyFetchedChangeLogAreaCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary>
		''' This accessor and ClienteCollectionViaApunte return the same collection type, but they
		''' use different GetMulti methods, flags and backing fields. They are therefore two
		''' independent caches.
		''' </summary>
		Public Overridable ReadOnly Property ClienteCollectionViaPlan() As CysaTo.CollectionClasses.ClienteCollection
			Get
				Return Me.GetMultiClienteCollectionViaPlan(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchClienteCollectionViaPlan() As Boolean
			Get
				Return Me._alwaysFetchClienteCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchClienteCollectionViaPlan = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedClienteCollectionViaPlan() As Boolean
			Get
				Return Me._alreadyFetchedClienteCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				' Resetting this flag empties only _clienteCollectionViaPlan. The Cliente
				' collection reached through Apunte keeps its contents and its own flag.
				If Me._alreadyFetchedClienteCollectionViaPlan AndAlso Not value AndAlso Not (Me._clienteCollectionViaPlan Is Nothing) Then
					Me._clienteCollectionViaPlan.Clear()
				End If
				Me._alreadyFetchedClienteCollectionViaPlan = value
			End Set
		End Property

		''' <summary>
		''' The second ClienteCollection accessor. Its data, flags and reload logic are separate
		''' from ClienteCollectionViaPlan.
		''' </summary>
		Public Overridable ReadOnly Property ClienteCollectionViaApunte() As CysaTo.CollectionClasses.ClienteCollection
			Get
				Return Me.GetMultiClienteCollectionViaApunte(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchClienteCollectionViaApunte() As Boolean
			Get
				Return Me._alwaysFetchClienteCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchClienteCollectionViaApunte = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedClienteCollectionViaApunte() As Boolean
			Get
				Return Me._alreadyFetchedClienteCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Clears only _clienteCollectionViaApunte, and only on a True-to-False change
				' while that collection exists.
				If Me._alreadyFetchedClienteCollectionViaApunte AndAlso Not value AndAlso Not (Me._clienteCollectionViaApunte Is Nothing) Then
					Me._clienteCollectionViaApunte.Clear()
				End If
				Me._alreadyFetchedClienteCollectionViaApunte = value
			End Set
		End Property

		''' <summary>
		''' One of three EntidadCollection accessors. This one, EntidadCollectionViaPlan and
		''' EntidadCollectionViaApunte_ each have their own method, flag pair and backing field.
		''' </summary>
		Public Overridable ReadOnly Property EntidadCollectionViaApunte() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return Me.GetMultiEntidadCollectionViaApunte(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchEntidadCollectionViaApunte() As Boolean
			Get
				Return Me._alwaysFetchEntidadCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchEntidadCollectionViaApunte = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedEntidadCollectionViaApunte() As Boolean
			Get
				Return Me._alreadyFetchedEntidadCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' A True-to-False change empties _entidadCollectionViaApunte only. The similarly
				' named field with a trailing underscore is untouched.
				If Me._alreadyFetchedEntidadCollectionViaApunte AndAlso Not value AndAlso Not (Me._entidadCollectionViaApunte Is Nothing) Then
					Me._entidadCollectionViaApunte.Clear()
				End If
				Me._alreadyFetchedEntidadCollectionViaApunte = value
			End Set
		End Property

		''' <summary>
		''' Reads through GetMultiEntidadCollectionViaPlan with False, independent of the two
		''' Apunte-based Entidad accessors.
		''' </summary>
		Public Overridable ReadOnly Property EntidadCollectionViaPlan() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return Me.GetMultiEntidadCollectionViaPlan(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchEntidadCollectionViaPlan() As Boolean
			Get
				Return Me._alwaysFetchEntidadCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchEntidadCollectionViaPlan = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedEntidadCollectionViaPlan() As Boolean
			Get
				Return Me._alreadyFetchedEntidadCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				' Same guard as the other AlreadyFetched setters, applied to
				' _entidadCollectionViaPlan.
				If Me._alreadyFetchedEntidadCollectionViaPlan AndAlso Not value AndAlso Not (Me._entidadCollectionViaPlan Is Nothing) Then
					Me._entidadCollectionViaPlan.Clear()
				End If
				Me._alreadyFetchedEntidadCollectionViaPlan = value
			End Set
		End Property

		''' <summary>
		''' The trailing underscore is the only thing that separates this accessor from
		''' EntidadCollectionViaApunte. Renaming must keep the underscore consistent across the
		''' property, its GetMulti method, both flags, the backing fields and the matching
		''' MemberNames string.
		''' </summary>
		Public Overridable ReadOnly Property EntidadCollectionViaApunte_() As CysaTo.CollectionClasses.EntidadCollection
			Get
				Return Me.GetMultiEntidadCollectionViaApunte_(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchEntidadCollectionViaApunte_() As Boolean
			Get
				Return Me._alwaysFetchEntidadCollectionViaApunte_
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchEntidadCollectionViaApunte_ = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedEntidadCollectionViaApunte_() As Boolean
			Get
				Return Me._alreadyFetchedEntidadCollectionViaApunte_
			End Get
			Set(ByVal value As Boolean)
				' Checks and clears _entidadCollectionViaApunte_, with the underscore, not
				' _entidadCollectionViaApunte.
				If Me._alreadyFetchedEntidadCollectionViaApunte_ AndAlso Not value AndAlso Not (Me._entidadCollectionViaApunte_ Is Nothing) Then
					Me._entidadCollectionViaApunte_.Clear()
				End If
				Me._alreadyFetchedEntidadCollectionViaApunte_ = value
			End Set
		End Property

		''' <summary>
		''' Returns an EntidadTipoCollection through GetMultiEntidadTipoCollectionViaEntidad. As
		''' with every accessor here, repeated reads repeat that call.
		''' </summary>
		Public Overridable ReadOnly Property EntidadTipoCollectionViaEntidad() As CysaTo.CollectionClasses.EntidadTipoCollection
			Get
				Return Me.GetMultiEntidadTipoCollectionViaEntidad(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchEntidadTipoCollectionViaEntidad() As Boolean
			Get
				Return Me._alwaysFetchEntidadTipoCollectionViaEntidad
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchEntidadTipoCollectionViaEntidad = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedEntidadTipoCollectionViaEntidad() As Boolean
			Get
				Return Me._alreadyFetchedEntidadTipoCollectionViaEntidad
			End Get
			Set(ByVal value As Boolean)
				' Only a True-to-False change with an existing collection empties it. Setting the
				' same value twice has no side effect.
				If Me._alreadyFetchedEntidadTipoCollectionViaEntidad AndAlso Not value AndAlso Not (Me._entidadTipoCollectionViaEntidad Is Nothing) Then
					Me._entidadTipoCollectionViaEntidad.Clear()
				End If
				Me._alreadyFetchedEntidadTipoCollectionViaEntidad = value
			End Set
		End Property

		''' <summary>
		''' Delegates to GetMultiGrupoEmpresaCollectionViaGrupoEmpresaEmpresa with False and adds
		''' nothing of its own.
		''' </summary>
		Public Overridable ReadOnly Property GrupoEmpresaCollectionViaGrupoEmpresaEmpresa() As CysaTo.CollectionClasses.GrupoEmpresaCollection
			Get
				Return Me.GetMultiGrupoEmpresaCollectionViaGrupoEmpresaEmpresa(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchGrupoEmpresaCollectionViaGrupoEmpresaEmpresa() As Boolean
			Get
				Return Me._alwaysFetchGrupoEmpresaCollectionViaGrupoEmpresaEmpresa
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchGrupoEmpresaCollectionViaGrupoEmpresaEmpresa = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa() As Boolean
			Get
				Return Me._alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa
			End Get
			Set(ByVal value As Boolean)
				' The Nothing test comes last in the AndAlso chain, but Clear sits inside the If,
				' so a missing collection is never dereferenced.
				If Me._alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa AndAlso Not value AndAlso Not (Me._grupoEmpresaCollectionViaGrupoEmpresaEmpresa Is Nothing) Then
					Me._grupoEmpresaCollectionViaGrupoEmpresaEmpresa.Clear()
				End If
				Me._alreadyFetchedGrupoEmpresaCollectionViaGrupoEmpresaEmpresa = value
			End Set
		End Property

		''' <summary>
		''' First of three ImportacionCollection accessors (via Apunte, Proveedor and Cliente). Each
		''' keeps separate state, so resetting one does not affect the others.
		''' </summary>
		Public Overridable ReadOnly Property ImportacionCollectionViaApunte() As CysaTo.CollectionClasses.ImportacionCollection
			Get
				Return Me.GetMultiImportacionCollectionViaApunte(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchImportacionCollectionViaApunte() As Boolean
			Get
				Return Me._alwaysFetchImportacionCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchImportacionCollectionViaApunte = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedImportacionCollectionViaApunte() As Boolean
			Get
				Return Me._alreadyFetchedImportacionCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Clears _importacionCollectionViaApunte on a True-to-False change. The Proveedor-
				' and Cliente-based Importacion collections keep their contents.
				If Me._alreadyFetchedImportacionCollectionViaApunte AndAlso Not value AndAlso Not (Me._importacionCollectionViaApunte Is Nothing) Then
					Me._importacionCollectionViaApunte.Clear()
				End If
				Me._alreadyFetchedImportacionCollectionViaApunte = value
			End Set
		End Property

		''' <summary>
		''' Same collection type as ImportacionCollectionViaApunte, read through its own GetMulti
		''' method.
		''' </summary>
		Public Overridable ReadOnly Property ImportacionCollectionViaProveedor() As CysaTo.CollectionClasses.ImportacionCollection
			Get
				Return Me.GetMultiImportacionCollectionViaProveedor(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchImportacionCollectionViaProveedor() As Boolean
			Get
				Return Me._alwaysFetchImportacionCollectionViaProveedor
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchImportacionCollectionViaProveedor = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedImportacionCollectionViaProveedor() As Boolean
			Get
				Return Me._alreadyFetchedImportacionCollectionViaProveedor
			End Get
			Set(ByVal value As Boolean)
				' Guards _importacionCollectionViaProveedor with the same three conditions used
				' throughout the region.
				If Me._alreadyFetchedImportacionCollectionViaProveedor AndAlso Not value AndAlso Not (Me._importacionCollectionViaProveedor Is Nothing) Then
					Me._importacionCollectionViaProveedor.Clear()
				End If
				Me._alreadyFetchedImportacionCollectionViaProveedor = value
			End Set
		End Property

		''' <summary>
		''' The third Importacion accessor. It passes False to
		''' GetMultiImportacionCollectionViaCliente just as the other two do.
		''' </summary>
		Public Overridable ReadOnly Property ImportacionCollectionViaCliente() As CysaTo.CollectionClasses.ImportacionCollection
			Get
				Return Me.GetMultiImportacionCollectionViaCliente(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchImportacionCollectionViaCliente() As Boolean
			Get
				Return Me._alwaysFetchImportacionCollectionViaCliente
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchImportacionCollectionViaCliente = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedImportacionCollectionViaCliente() As Boolean
			Get
				Return Me._alreadyFetchedImportacionCollectionViaCliente
			End Get
			Set(ByVal value As Boolean)
				' Empties only _importacionCollectionViaCliente, keeping the flag and that one
				' collection in step.
				If Me._alreadyFetchedImportacionCollectionViaCliente AndAlso Not value AndAlso Not (Me._importacionCollectionViaCliente Is Nothing) Then
					Me._importacionCollectionViaCliente.Clear()
				End If
				Me._alreadyFetchedImportacionCollectionViaCliente = value
			End Set
		End Property

		''' <summary>
		''' Returns an ImportacionAplicacionCollection, a different type from the three Importacion
		''' accessors above, with its own method and flags.
		''' </summary>
		Public Overridable ReadOnly Property ImportacionAplicacionCollectionViaImportacion() As CysaTo.CollectionClasses.ImportacionAplicacionCollection
			Get
				Return Me.GetMultiImportacionAplicacionCollectionViaImportacion(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchImportacionAplicacionCollectionViaImportacion() As Boolean
			Get
				Return Me._alwaysFetchImportacionAplicacionCollectionViaImportacion
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchImportacionAplicacionCollectionViaImportacion = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedImportacionAplicacionCollectionViaImportacion() As Boolean
			Get
				Return Me._alreadyFetchedImportacionAplicacionCollectionViaImportacion
			End Get
			Set(ByVal value As Boolean)
				' Same True-to-False clear rule, applied to
				' _importacionAplicacionCollectionViaImportacion.
				If Me._alreadyFetchedImportacionAplicacionCollectionViaImportacion AndAlso Not value AndAlso Not (Me._importacionAplicacionCollectionViaImportacion Is Nothing) Then
					Me._importacionAplicacionCollectionViaImportacion.Clear()
				End If
				Me._alreadyFetchedImportacionAplicacionCollectionViaImportacion = value
			End Set
		End Property

		''' <summary>
		''' Read through GetMultiPlanCollectionViaApunte. No local caching happens in the getter.
		''' </summary>
		Public Overridable ReadOnly Property PlanCollectionViaApunte() As CysaTo.CollectionClasses.PlanCollection
			Get
				Return Me.GetMultiPlanCollectionViaApunte(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchPlanCollectionViaApunte() As Boolean
			Get
				Return Me._alwaysFetchPlanCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchPlanCollectionViaApunte = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedPlanCollectionViaApunte() As Boolean
			Get
				Return Me._alreadyFetchedPlanCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Setting the flag to False after a load empties _planCollectionViaApunte in
				' place. Setting it to True never loads anything.
				If Me._alreadyFetchedPlanCollectionViaApunte AndAlso Not value AndAlso Not (Me._planCollectionViaApunte Is Nothing) Then
					Me._planCollectionViaApunte.Clear()
				End If
				Me._alreadyFetchedPlanCollectionViaApunte = value
			End Set
		End Property

		''' <summary>
		''' Delegates to GetMultiPlanFrecuenciaTipoCollectionViaPlan with False.
		''' </summary>
		Public Overridable ReadOnly Property PlanFrecuenciaTipoCollectionViaPlan() As CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
			Get
				Return Me.GetMultiPlanFrecuenciaTipoCollectionViaPlan(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchPlanFrecuenciaTipoCollectionViaPlan() As Boolean
			Get
				Return Me._alwaysFetchPlanFrecuenciaTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedPlanFrecuenciaTipoCollectionViaPlan() As Boolean
			Get
				Return Me._alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				' Same guarded clear, for _planFrecuenciaTipoCollectionViaPlan.
				If Me._alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan AndAlso Not value AndAlso Not (Me._planFrecuenciaTipoCollectionViaPlan Is Nothing) Then
					Me._planFrecuenciaTipoCollectionViaPlan.Clear()
				End If
				Me._alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = value
			End Set
		End Property

		''' <summary>
		''' ProveedorCollectionViaPlan and ProveedorCollectionViaApunte share a return type but keep
		''' separate caches and flags.
		''' </summary>
		Public Overridable ReadOnly Property ProveedorCollectionViaPlan() As CysaTo.CollectionClasses.ProveedorCollection
			Get
				Return Me.GetMultiProveedorCollectionViaPlan(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchProveedorCollectionViaPlan() As Boolean
			Get
				Return Me._alwaysFetchProveedorCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchProveedorCollectionViaPlan = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedProveedorCollectionViaPlan() As Boolean
			Get
				Return Me._alreadyFetchedProveedorCollectionViaPlan
			End Get
			Set(ByVal value As Boolean)
				' Clears _proveedorCollectionViaPlan only. The Apunte-based Proveedor collection
				' is unaffected.
				If Me._alreadyFetchedProveedorCollectionViaPlan AndAlso Not value AndAlso Not (Me._proveedorCollectionViaPlan Is Nothing) Then
					Me._proveedorCollectionViaPlan.Clear()
				End If
				Me._alreadyFetchedProveedorCollectionViaPlan = value
			End Set
		End Property

		''' <summary>
		''' The second Proveedor accessor, routed through GetMultiProveedorCollectionViaApunte.
		''' </summary>
		Public Overridable ReadOnly Property ProveedorCollectionViaApunte() As CysaTo.CollectionClasses.ProveedorCollection
			Get
				Return Me.GetMultiProveedorCollectionViaApunte(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchProveedorCollectionViaApunte() As Boolean
			Get
				Return Me._alwaysFetchProveedorCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchProveedorCollectionViaApunte = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedProveedorCollectionViaApunte() As Boolean
			Get
				Return Me._alreadyFetchedProveedorCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				' Same three-condition clear, applied to _proveedorCollectionViaApunte.
				If Me._alreadyFetchedProveedorCollectionViaApunte AndAlso Not value AndAlso Not (Me._proveedorCollectionViaApunte Is Nothing) Then
					Me._proveedorCollectionViaApunte.Clear()
				End If
				Me._alreadyFetchedProveedorCollectionViaApunte = value
			End Set
		End Property

		''' <summary>
		''' First of three UsuarioCollection accessors (via ChangeLog, EmpresaUsuario and
		''' Importacion), each backed by its own field.
		''' </summary>
		Public Overridable ReadOnly Property UsuarioCollectionViaChangeLog() As CysaTo.CollectionClasses.UsuarioCollection
			Get
				Return Me.GetMultiUsuarioCollectionViaChangeLog(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchUsuarioCollectionViaChangeLog() As Boolean
			Get
				Return Me._alwaysFetchUsuarioCollectionViaChangeLog
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchUsuarioCollectionViaChangeLog = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedUsuarioCollectionViaChangeLog() As Boolean
			Get
				Return Me._alreadyFetchedUsuarioCollectionViaChangeLog
			End Get
			Set(ByVal value As Boolean)
				' A True-to-False change empties _usuarioCollectionViaChangeLog and leaves the
				' other two Usuario collections alone.
				If Me._alreadyFetchedUsuarioCollectionViaChangeLog AndAlso Not value AndAlso Not (Me._usuarioCollectionViaChangeLog Is Nothing) Then
					Me._usuarioCollectionViaChangeLog.Clear()
				End If
				Me._alreadyFetchedUsuarioCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary>
		''' Delegates to GetMultiUsuarioCollectionViaEmpresaUsuario with False. The function below
		''' reads through this property.
		''' </summary>
		Public Overridable ReadOnly Property UsuarioCollectionViaEmpresaUsuario() As CysaTo.CollectionClasses.UsuarioCollection
			Get
				Return Me.GetMultiUsuarioCollectionViaEmpresaUsuario(False)
			End Get
		End Property
		''' <summary>UsuarioCollectionViaEmpresaUsuario con el nombre que usan los llamadores.</summary>
		Public Function MultiUsuarioCollectionViaEmpresaUsuario() As CysaTo.CollectionClasses.UsuarioCollection
			' Reads the Overridable property instead of calling the GetMulti method directly. A
			' derived class that overrides UsuarioCollectionViaEmpresaUsuario therefore changes
			' this result too.
			Return Me.UsuarioCollectionViaEmpresaUsuario
		End Function


		<Browsable(False)>
		Public Property AlwaysFetchUsuarioCollectionViaEmpresaUsuario() As Boolean
			Get
				Return Me._alwaysFetchUsuarioCollectionViaEmpresaUsuario
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchUsuarioCollectionViaEmpresaUsuario = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedUsuarioCollectionViaEmpresaUsuario() As Boolean
			Get
				Return Me._alreadyFetchedUsuarioCollectionViaEmpresaUsuario
			End Get
			Set(ByVal value As Boolean)
				' Only this Usuario collection is cleared, and only when the flag drops from True
				' while the collection exists.
				If Me._alreadyFetchedUsuarioCollectionViaEmpresaUsuario AndAlso Not value AndAlso Not (Me._usuarioCollectionViaEmpresaUsuario Is Nothing) Then
					Me._usuarioCollectionViaEmpresaUsuario.Clear()
				End If
				Me._alreadyFetchedUsuarioCollectionViaEmpresaUsuario = value
			End Set
		End Property

		''' <summary>
		''' The third Usuario accessor, read through GetMultiUsuarioCollectionViaImportacion with
		''' False.
		''' </summary>
		Public Overridable ReadOnly Property UsuarioCollectionViaImportacion() As CysaTo.CollectionClasses.UsuarioCollection
			Get
				Return Me.GetMultiUsuarioCollectionViaImportacion(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchUsuarioCollectionViaImportacion() As Boolean
			Get
				Return Me._alwaysFetchUsuarioCollectionViaImportacion
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchUsuarioCollectionViaImportacion = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedUsuarioCollectionViaImportacion() As Boolean
			Get
				Return Me._alreadyFetchedUsuarioCollectionViaImportacion
			End Get
			Set(ByVal value As Boolean)
				' Same guarded clear, for _usuarioCollectionViaImportacion.
				If Me._alreadyFetchedUsuarioCollectionViaImportacion AndAlso Not value AndAlso Not (Me._usuarioCollectionViaImportacion Is Nothing) Then
					Me._usuarioCollectionViaImportacion.Clear()
				End If
				Me._alreadyFetchedUsuarioCollectionViaImportacion = value
			End Set
		End Property

		''' <summary>
		''' Returns the UsuarioCamposEmpresaMaster collection through its GetMulti method with
		''' False. Its MemberNames entry repeats this long name letter for letter.
		''' </summary>
		Public Overridable ReadOnly Property UsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa() As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterCollection
			Get
				Return Me.GetMultiUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa(False)
			End Get
		End Property


		<Browsable(False)>
		Public Property AlwaysFetchUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa() As Boolean
			Get
				Return Me._alwaysFetchUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa
			End Get
			Set(ByVal value As Boolean)
				Me._alwaysFetchUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa = value
			End Set
		End Property


		<Browsable(False)>
		Public Property AlreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa() As Boolean
			Get
				Return Me._alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa
			End Get
			Set(ByVal value As Boolean)
				' Same True-to-False rule: an existing collection is emptied before the flag is
				' written.
				If Me._alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa AndAlso Not value AndAlso Not (Me._usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa Is Nothing) Then
					Me._usuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa.Clear()
				End If
				Me._alreadyFetchedUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa = value
			End Set
		End Property

		''' <summary>
		''' Reports InheritanceHierarchyType.None to the base class on every call. XmlIgnore keeps
		''' it out of XmlSerializer output and Browsable(False) keeps it off property grids.
		''' </summary>
		<Browsable(False), XmlIgnore()>
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>
		''' Returns False, which agrees with the None hierarchy reported above.
		''' </summary>
		<XmlIgnore(), Browsable(False)>
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				Return False
			End Get
		End Property

		''' <summary>
		''' Returns the same integer constant on every call, independent of instance state. Unlike
		''' the two protected overrides above, it is public, so outside code can read it as well.
		''' </summary>
		<Browsable(False), XmlIgnore()>
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				Return 17
			End Get
		End Property


#End Region

		''' <summary>
		''' NotInheritable together with the private constructor means the class exists only to hold
		''' its shared string fields. It can neither be created nor extended.
		''' </summary>
		Public NotInheritable Class MemberNames
			''' <summary>
			''' Shared ReadOnly fields are read at run time, unlike Const values, which are copied
			''' into referencing assemblies at compile time. Each value spells its field name
			''' exactly, so code comparing against these strings and code using the identifiers
			''' agree.
			''' </summary>
			Public Shared ReadOnly Alarma As String = "Alarma"
			Public Shared ReadOnly Apunte As String = "Apunte"
			Public Shared ReadOnly ChangeLog As String = "ChangeLog"
			Public Shared ReadOnly Cliente As String = "Cliente"
			Public Shared ReadOnly ConceptoGrupo As String = "ConceptoGrupo"
			Public Shared ReadOnly DiaNoLaborableMaster As String = "DiaNoLaborableMaster"
			Public Shared ReadOnly EmpresaUsuario As String = "EmpresaUsuario"
			Public Shared ReadOnly Entidad As String = "Entidad"
			Public Shared ReadOnly GrupoEmpresaEmpresa As String = "GrupoEmpresaEmpresa"
			Public Shared ReadOnly Importacion As String = "Importacion"
			Public Shared ReadOnly Plan As String = "Plan"
			Public Shared ReadOnly Proveedor As String = "Proveedor"
			Public Shared ReadOnly UsuarioCamposClienteMaster As String = "UsuarioCamposClienteMaster"
			Public Shared ReadOnly UsuarioCamposEmpresaMasterEmpresa As String = "UsuarioCamposEmpresaMasterEmpresa"
			Public Shared ReadOnly UsuarioCamposEntidadBancoMaster As String = "UsuarioCamposEntidadBancoMaster"
			Public Shared ReadOnly UsuarioCamposEntidadCajaMaster As String = "UsuarioCamposEntidadCajaMaster"
			Public Shared ReadOnly UsuarioCamposProveedorMaster As String = "UsuarioCamposProveedorMaster"
			''' <summary>
			''' From here on, the names follow the ...CollectionVia... pattern of the accessors in
			''' the region above. The earlier entries have no Collection suffix.
			''' </summary>
			Public Shared ReadOnly AlarmaIconCollectionViaAlarma As String = "AlarmaIconCollectionViaAlarma"
			Public Shared ReadOnly AlarmaTipoCollectionViaAlarma As String = "AlarmaTipoCollectionViaAlarma"
			Public Shared ReadOnly ApunteEstatusCollectionViaApunte As String = "ApunteEstatusCollectionViaApunte"
			Public Shared ReadOnly ApunteTipoCollectionViaApunte As String = "ApunteTipoCollectionViaApunte"
			Public Shared ReadOnly ApunteTipoCollectionViaPlan As String = "ApunteTipoCollectionViaPlan"
			Public Shared ReadOnly ChangeLogAccionTipoCollectionViaChangeLog As String = "ChangeLogAccionTipoCollectionViaChangeLog"
			Public Shared ReadOnly ChangeLogAreaCollectionViaChangeLog As String = "ChangeLogAreaCollectionViaChangeLog"
			Public Shared ReadOnly ClienteCollectionViaPlan As String = "ClienteCollectionViaPlan"
			Public Shared ReadOnly ClienteCollectionViaApunte As String = "ClienteCollectionViaApunte"
			Public Shared ReadOnly EntidadCollectionViaApunte As String = "EntidadCollectionViaApunte"
			Public Shared ReadOnly EntidadCollectionViaPlan As String = "EntidadCollectionViaPlan"
			''' <summary>
			''' The trailing underscore is part of the value, keeping this string distinct from
			''' EntidadCollectionViaApunte.
			''' </summary>
			Public Shared ReadOnly EntidadCollectionViaApunte_ As String = "EntidadCollectionViaApunte_"
			Public Shared ReadOnly EntidadTipoCollectionViaEntidad As String = "EntidadTipoCollectionViaEntidad"
			Public Shared ReadOnly GrupoEmpresaCollectionViaGrupoEmpresaEmpresa As String = "GrupoEmpresaCollectionViaGrupoEmpresaEmpresa"
			Public Shared ReadOnly ImportacionCollectionViaApunte As String = "ImportacionCollectionViaApunte"
			Public Shared ReadOnly ImportacionCollectionViaProveedor As String = "ImportacionCollectionViaProveedor"
			Public Shared ReadOnly ImportacionCollectionViaCliente As String = "ImportacionCollectionViaCliente"
			Public Shared ReadOnly ImportacionAplicacionCollectionViaImportacion As String = "ImportacionAplicacionCollectionViaImportacion"
			Public Shared ReadOnly PlanCollectionViaApunte As String = "PlanCollectionViaApunte"
			Public Shared ReadOnly PlanFrecuenciaTipoCollectionViaPlan As String = "PlanFrecuenciaTipoCollectionViaPlan"
			Public Shared ReadOnly ProveedorCollectionViaPlan As String = "ProveedorCollectionViaPlan"
			Public Shared ReadOnly ProveedorCollectionViaApunte As String = "ProveedorCollectionViaApunte"
			Public Shared ReadOnly UsuarioCollectionViaChangeLog As String = "UsuarioCollectionViaChangeLog"
			Public Shared ReadOnly UsuarioCollectionViaEmpresaUsuario As String = "UsuarioCollectionViaEmpresaUsuario"
			Public Shared ReadOnly UsuarioCollectionViaImportacion As String = "UsuarioCollectionViaImportacion"
			''' <summary>
			''' Matches the property name at its declaration exactly, so a rename there needs the
			''' same change here.
			''' </summary>
			Public Shared ReadOnly UsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa As String = "UsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa"

			''' <summary>
			''' Private and empty: it blocks New MemberNames() from outside, leaving only the shared
			''' fields usable.
			''' </summary>
			Private Sub New()
			End Sub
		End Class

#Region "Custom Entity code"
#End Region

	End Class
End Namespace
