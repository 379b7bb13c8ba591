Imports System
Imports System.Collections.Generic
Imports System.Xml.Serialization

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses

Namespace EntityClasses
	Partial Public Class EntidadEntity
		Inherits CommonEntityBase

#Region "Relations to other Entity classes"

#Region "Prefetch Path - ApunteTipoCollectionViaApunte"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'ApunteTipo' using relation 'ApunteEntityUsingIdentidadDestino', for the 'ApunteTipoCollectionViaApunte' property.</summary>
		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.ApunteEntityUsingIdentidadDestino
				' The start side is left unaliased and the intermediate Apunte side is named
				' "Apunte_", so this relation and the relations returned for the field below join
				' through the same intermediate alias. The aliases are set before the element is
				' built because the element receives this relation object as it is.
				relationUsed.SetAliases(String.Empty, "Apunte_")

				' This path reaches ApunteTipo through Apunte rows whose IdentidadDestino holds
				' this Entidad. The 0 places no cap on how many related rows are fetched, and no
				' sorter or filter is applied.
				Return New PrefetchPathElement(New ApunteTipoCollection(), _
					relationUsed, _
					19, 6, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("ApunteTipoCollectionViaApunte"), _
					"ApunteTipoCollectionViaApunte", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - ClienteCollectionViaApunte"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Cliente' using relation 'ApunteEntityUsingIdentidadDestino', for the 'ClienteCollectionViaApunte' property.</summary>
		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.ApunteEntityUsingIdentidadDestino
				relationUsed.SetAliases(String.Empty, "Apunte_")

				' Every Cliente path in this class passes the pair 19, 10, whichever relation it
				' goes through. The pair follows the target type, so a new Cliente path takes the
				' same values.
				Return New PrefetchPathElement(New ClienteCollection(), _
					relationUsed, _
					19, 10, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("ClienteCollectionViaApunte"), _
					"ClienteCollectionViaApunte", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - ClienteCollectionViaPlan"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Cliente' using relation 'PlanEntityUsingIdentidadDestino', for the 'ClienteCollectionViaPlan' property.</summary>
		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.PlanEntityUsingIdentidadDestino
				' Plan paths use the alias "Plan_" for the intermediate entity, not "Apunte_".
				' Copying a block from an Apunte path without changing the alias would join
				' through a name the relations for this field do not use.
				relationUsed.SetAliases(String.Empty, "Plan_")

				Return New PrefetchPathElement(New ClienteCollection(), _
					relationUsed, _
					19, 10, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("ClienteCollectionViaPlan"), _
					"ClienteCollectionViaPlan", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - ClienteCollectionViaApunte_"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Cliente' using relation 'ApunteEntityUsingIdentidadOrigen', for the 'ClienteCollectionViaApunte_' property.</summary>
		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaApunte_() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.ApunteEntityUsingIdentidadOrigen
				' Paths whose names end in "_" go through ApunteEntityUsingIdentidadOrigen, and
				' the same names without it go through ApunteEntityUsingIdentidadDestino. The two
				' sets therefore list counterparts reached from opposite ends of an Apunte and are
				' not duplicates.
				relationUsed.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New ClienteCollection(), _
					relationUsed, _
					19, 10, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("ClienteCollectionViaApunte_"), _
					"ClienteCollectionViaApunte_", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - EmpresaCollectionViaPlan"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Empresa' using relation 'PlanEntityUsingIdentidadDestino', for the 'EmpresaCollectionViaPlan' property.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.PlanEntityUsingIdentidadDestino
				relationUsed.SetAliases(String.Empty, "Plan_")

				' Empresa is reached here through Plan, yet it passes the same 19, 17 as the
				' direct Empresa path. Only the relation and the property name separate the two.
				Return New PrefetchPathElement(New EmpresaCollection(), _
					relationUsed, _
					19, 17, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("EmpresaCollectionViaPlan"), _
					"EmpresaCollectionViaPlan", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - EmpresaCollectionViaApunte"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Empresa' using relation 'ApunteEntityUsingIdentidadDestino', for the 'EmpresaCollectionViaApunte' property.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.ApunteEntityUsingIdentidadDestino
				relationUsed.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New EmpresaCollection(), _
					relationUsed, _
					19, 17, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("EmpresaCollectionViaApunte"), _
					"EmpresaCollectionViaApunte", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - EmpresaCollectionViaApunte_"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Empresa' using relation 'ApunteEntityUsingIdentidadOrigen', for the 'EmpresaCollectionViaApunte_' property.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaApunte_() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.ApunteEntityUsingIdentidadOrigen
				' This path goes through IdentidadOrigen, so it is the origin-side twin of the
				' EmpresaCollectionViaApunte path.
				relationUsed.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New EmpresaCollection(), _
					relationUsed, _
					19, 17, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("EmpresaCollectionViaApunte_"), _
					"EmpresaCollectionViaApunte_", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - ImportacionCollectionViaApunte"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Importacion' using relation 'ApunteEntityUsingIdentidadDestino', for the 'ImportacionCollectionViaApunte' property.</summary>
		Public Shared ReadOnly Property PrefetchPathImportacionCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.ApunteEntityUsingIdentidadDestino
				relationUsed.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New ImportacionCollection(), _
					relationUsed, _
					19, 23, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("ImportacionCollectionViaApunte"), _
					"ImportacionCollectionViaApunte", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - ImportacionCollectionViaApunte_"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Importacion' using relation 'ApunteEntityUsingIdentidadOrigen', for the 'ImportacionCollectionViaApunte_' property.</summary>
		Public Shared ReadOnly Property PrefetchPathImportacionCollectionViaApunte_() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.ApunteEntityUsingIdentidadOrigen
				' This is the origin-side counterpart of ImportacionCollectionViaApunte. Both
				' paths share the alias and the type pair 19, 23.
				relationUsed.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New ImportacionCollection(), _
					relationUsed, _
					19, 23, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("ImportacionCollectionViaApunte_"), _
					"ImportacionCollectionViaApunte_", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - PlanCollectionViaApunte_"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Plan' using relation 'ApunteEntityUsingIdentidadOrigen', for the 'PlanCollectionViaApunte_' property.</summary>
		Public Shared ReadOnly Property PrefetchPathPlanCollectionViaApunte_() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.ApunteEntityUsingIdentidadOrigen
				' This is the Origen counterpart of PlanCollectionViaApunte. It reaches Plan
				' through Apunte, not through the Plan relation that PlanFrecuenciaTipo and
				' Proveedor use.
				relationUsed.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New PlanCollection(), _
					relationUsed, _
					19, 29, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("PlanCollectionViaApunte_"), _
					"PlanCollectionViaApunte_", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - PlanCollectionViaApunte"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Plan' using relation 'ApunteEntityUsingIdentidadDestino', for the 'PlanCollectionViaApunte' property.</summary>
		Public Shared ReadOnly Property PrefetchPathPlanCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.ApunteEntityUsingIdentidadDestino
				relationUsed.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New PlanCollection(), _
					relationUsed, _
					19, 29, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("PlanCollectionViaApunte"), _
					"PlanCollectionViaApunte", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - PlanFrecuenciaTipoCollectionViaPlan"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'PlanFrecuenciaTipo' using relation 'PlanEntityUsingIdentidadDestino', for the 'PlanFrecuenciaTipoCollectionViaPlan' property.</summary>
		Public Shared ReadOnly Property PrefetchPathPlanFrecuenciaTipoCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.PlanEntityUsingIdentidadDestino
				' This path reaches PlanFrecuenciaTipo through Plan rows whose IdentidadDestino
				' holds this Entidad, with the alias "Plan_".
				relationUsed.SetAliases(String.Empty, "Plan_")

				Return New PrefetchPathElement(New PlanFrecuenciaTipoCollection(), _
					relationUsed, _
					19, 30, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("PlanFrecuenciaTipoCollectionViaPlan"), _
					"PlanFrecuenciaTipoCollectionViaPlan", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - ProveedorCollectionViaPlan"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Proveedor' using relation 'PlanEntityUsingIdentidadDestino', for the 'ProveedorCollectionViaPlan' property.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.PlanEntityUsingIdentidadDestino
				' Proveedor can be reached through Plan here or through Apunte in the next two
				' paths. All three pass 19, 31 and differ only in relation and name.
				relationUsed.SetAliases(String.Empty, "Plan_")

				Return New PrefetchPathElement(New ProveedorCollection(), _
					relationUsed, _
					19, 31, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("ProveedorCollectionViaPlan"), _
					"ProveedorCollectionViaPlan", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - ProveedorCollectionViaApunte"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Proveedor' using relation 'ApunteEntityUsingIdentidadDestino', for the 'ProveedorCollectionViaApunte' property.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.ApunteEntityUsingIdentidadDestino
				relationUsed.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New ProveedorCollection(), _
					relationUsed, _
					19, 31, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("ProveedorCollectionViaApunte"), _
					"ProveedorCollectionViaApunte", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - ProveedorCollectionViaApunte_"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'Proveedor' using relation 'ApunteEntityUsingIdentidadOrigen', for the 'ProveedorCollectionViaApunte_' property.</summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaApunte_() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.ApunteEntityUsingIdentidadOrigen
				' This is the Origen side of the Proveedor-through-Apunte pair, using the same
				' "Apunte_" alias as its Destino twin.
				relationUsed.SetAliases(String.Empty, "Apunte_")

				Return New PrefetchPathElement(New ProveedorCollection(), _
					relationUsed, _
					19, 31, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("ProveedorCollectionViaApunte_"), _
					"ProveedorCollectionViaApunte_", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'UsuarioCamposEntidadBancoMaster' using relation 'UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdentidad', for the 'UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad' property.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdentidad
				' The alias is the intermediate entity's name followed by "_", which matches the
				' pattern the Apunte and Plan paths use.
				relationUsed.SetAliases(String.Empty, "UsuarioCamposEntidadBancoMasterEntidad_")

				Return New PrefetchPathElement(New UsuarioCamposEntidadBancoMasterCollection(), _
					relationUsed, _
					19, 37, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad"), _
					"UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entities of type 'UsuarioCamposEntidadCajaMaster' using relation 'UsuarioCamposEntidadCajaMasterEntidadEntityUsingIdentidad', for the 'UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad' property.</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad() As IPrefetchPathElement
			Get
				Dim relationUsed As IEntityRelation = Relations.UsuarioCamposEntidadCajaMasterEntidadEntityUsingIdentidad
				' This path joins through the Caja link table with its own alias, so it never
				' shares aliases with the Banco path above.
				relationUsed.SetAliases(String.Empty, "UsuarioCamposEntidadCajaMasterEntidad_")

				Return New PrefetchPathElement(New UsuarioCamposEntidadCajaMasterCollection(), _
					relationUsed, _
					19, 39, _
					0, _
					Nothing, _
					Nothing, GetRelationsForField("UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad"), _
					"UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad", _
					RelationType.ManyToMany)
			End Get
		End Property
#End Region

#Region "Prefetch Path - Empresa"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entity of type 'Empresa', for the 'Empresa' property.</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresa() As IPrefetchPathElement
			Get
				' A many-to-one path uses the first relation returned for "Empresa" directly, so
				' that list must hold at least one entry. No alias or filter relations are passed
				' because no intermediate entity sits between the two ends.
				Return New PrefetchPathElement(New EmpresaCollection(), _
					CType(GetRelationsForField("Empresa")(0), IEntityRelation), _
					19, 17, _
					0, _
					Nothing, _
					Nothing, Nothing, _
					"Empresa", _
					RelationType.ManyToOne)
			End Get
		End Property
#End Region

#Region "Prefetch Path - EntidadTipo"

		''' <summary>Creates a new PrefetchPathElement object which contains all the information to prefetch the related entity of type 'EntidadTipo', for the 'EntidadTipo' property.</summary>
		Public Shared ReadOnly Property PrefetchPathEntidadTipo() As IPrefetchPathElement
			Get
				' As with Empresa, the first relation returned for "EntidadTipo" is used as the
				' join. The pair 19, 20 appears only here because no other path in this class
				' targets EntidadTipo.
				Return New PrefetchPathElement(New EntidadTipoCollection(), _
					CType(GetRelationsForField("EntidadTipo")(0), IEntityRelation), _
					19, 20, _
					0, _
					Nothing, _
					Nothing, Nothing, _
					"EntidadTipo", _
					RelationType.ManyToOne)
			End Get
		End Property
#End Region

#End Region

		''' <summary>
		''' Gets the name of this entity type
		''' </summary>
		<XmlIgnore(), System.ComponentModel.Browsable(False)> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				' The name is a literal, so renaming the class does not update it.
				Return "EntidadEntity"
			End Get
		End Property
		''' <summary>
		''' Gets the CustomProperties for this entity type
		''' </summary>
		<System.ComponentModel.Browsable(False), XmlIgnore()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				' The dictionary comes from CustomProperties and is not copied here. Callers get
				' the same object every time.
				Return CustomProperties
			End Get
		End Property
		''' <summary>
		''' Gets the FieldsCustomProperties for this entity, which contains the customproperties of the fields of this entity 
		''' </summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property
		''' <summary>
		''' Gets the FieldsCustomProperties for this entity, which contains the customproperties of the fields of this entity
		''' </summary>
		<XmlIgnore(), System.ComponentModel.Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				' This instance member returns the shared dictionary. A change made through any
				' EntidadEntity is therefore seen by every other instance and by the Shared
				' FieldsCustomProperties.
				Return FieldsCustomProperties
			End Get
		End Property
#Region "Class Property Declarations"
		''' <summary>The Identidad property of the Entity Entidad<br/><br/></summary>
		Public Overridable Property Identidad() As Integer
			Get
				Return CType(GetValue(EntidadFieldIndex.Identidad, True), Integer)
			End Get
			Set(ByVal value As Integer)
				' The key value and the other fields are all written through SetValue with the
				' same flag. A different setter path would bypass whatever SetValue applies.
				SetValue(EntidadFieldIndex.Identidad, value, True)
			End Set
		End Property
		''' <summary>The Idempresa property of the Entity Entidad<br/><br/></summary>
		Public Overridable Property Idempresa() As Integer
			Get
				Return CType(GetValue(EntidadFieldIndex.Idempresa, True), Integer)
			End Get
			Set(ByVal value As Integer)
				SetValue(EntidadFieldIndex.Idempresa, value, True)
			End Set
		End Property
		''' <summary>The IdentidadTipo property of the Entity Entidad<br/><br/></summary>
		Public Overridable Property IdentidadTipo() As Integer
			Get
				Return CType(GetValue(EntidadFieldIndex.IdentidadTipo, True), Integer)
			End Get
			Set(ByVal value As Integer)
				SetValue(EntidadFieldIndex.IdentidadTipo, value, True)
			End Set
		End Property
		''' <summary>The SecuenciaEntidad property of the Entity Entidad<br/><br/></summary>
		Public Overridable Property SecuenciaEntidad() As Integer
			Get
				Return CType(GetValue(EntidadFieldIndex.SecuenciaEntidad, True), Integer)
			End Get
			Set(ByVal value As Integer)
				SetValue(EntidadFieldIndex.SecuenciaEntidad, value, True)
			End Set
		End Property
		''' <summary>The NombreEntidad property of the Entity Entidad<br/><br/></summary>
		Public Overridable Property NombreEntidad() As String
			Get
				Return CType(GetValue(EntidadFieldIndex.NombreEntidad, True), String)
			End Get
			Set(ByVal value As String)
				SetValue(EntidadFieldIndex.NombreEntidad, value, True)
			End Set
		End Property
		''' <summary>The FechaInicialEntidad property of the Entity Entidad<br/><br/></summary>
		Public Overridable Property FechaInicialEntidad() As Date
			Get
				Return CType(GetValue(EntidadFieldIndex.FechaInicialEntidad, True), Date)
			End Get
			Set(ByVal value As Date)
				SetValue(EntidadFieldIndex.FechaInicialEntidad, value, True)
			End Set
		End Property
		''' <summary>The SaldoInicialEntidad property of the Entity Entidad<br/><br/></summary>
		Public Overridable Property SaldoInicialEntidad() As Double
			Get
				Return CType(GetValue(EntidadFieldIndex.SaldoInicialEntidad, True), Double)
			End Get
			Set(ByVal value As Double)
				SetValue(EntidadFieldIndex.SaldoInicialEntidad, value, True)
			End Set
		End Property
		''' <summary>The EsPrimariaEntidad property of the Entity Entidad<br/><br/></summary>
		Public Overridable Property EsPrimariaEntidad() As Boolean
			Get
				Return CType(GetValue(EntidadFieldIndex.EsPrimariaEntidad, True), Boolean)
			End Get
			Set(ByVal value As Boolean)
				SetValue(EntidadFieldIndex.EsPrimariaEntidad, value, True)
			End Set
		End Property
		''' <summary>The EsActivoEntidad property of the Entity Entidad<br/><br/></summary>
		Public Overridable Property EsActivoEntidad() As Boolean
			Get
				Return CType(GetValue(EntidadFieldIndex.EsActivoEntidad, True), Boolean)
			End Get
			Set(ByVal value As Boolean)
				SetValue(EntidadFieldIndex.EsActivoEntidad, value, True)
			End Set
		End Property
		''' <summary>The NotasEntidad property of the Entity Entidad<br/><br/></summary>
		Public Overridable Property NotasEntidad() As String
			Get
				Return CType(GetValue(EntidadFieldIndex.NotasEntidad, True), String)
			End Get
			Set(ByVal value As String)
				SetValue(EntidadFieldIndex.NotasEntidad, value, True)
			End Set
		End Property
		''' <summary>Gets the AlarmaEntidadCollection collection the Entity Entidad has a 1:n relation with (one EntidadEntity Many AlarmaEntidades) </summary>
		Public Overridable ReadOnly Property AlarmaEntidad() As AlarmaEntidadCollection
			Get
				' Passing False leaves the refetch decision to AlwaysFetchAlarmaEntidad and
				' AlreadyFetchedAlarmaEntidad, so repeated reads normally reuse the rows loaded
				' the first time.
				Return GetMultiAlarmaEntidad(False)
			End Get
		End Property
		''' <summary>if set to true, the AlarmaEntidad collection will always be refetched from the database, also if it has already been fetched previously</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchAlarmaEntidad() As Boolean
			Get
				Return _alwaysFetchAlarmaEntidad
			End Get
			Set(ByVal value As Boolean)
				' This only sets the flag. The next read of AlarmaEntidad is the one that goes
				' back to the database.
				_alwaysFetchAlarmaEntidad = value
			End Set
		End Property
		''' <summary>if True, the AlarmaEntidad collection has already been fetched and contains all related entities that can be found in the database</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedAlarmaEntidad() As Boolean
			Get
				Return _alreadyFetchedAlarmaEntidad
			End Get
			Set(ByVal value As Boolean)
				' The cached rows are cleared only on a change from True to False. The next read
				' of AlarmaEntidad then loads them again instead of returning stale rows. Setting
				' True loads nothing, and the null test covers a collection that was never
				' created.
				If _alreadyFetchedAlarmaEntidad AndAlso Not value AndAlso Not (_alarmaEntidad Is Nothing) Then
					_alarmaEntidad.Clear()
				End If
				_alreadyFetchedAlarmaEntidad = value
			End Set
		End Property
		''' <summary>Gets the ApunteCollection collection the Entity Entidad has a 1:n relation with (one EntidadEntity Many Apuntes) </summary>
		Public Overridable ReadOnly Property Apunte_() As ApunteCollection
			Get
				' Reads go through the same fetch-once rule as AlarmaEntidad. Set
				' AlwaysFetchApunte_ when each read must hit the database.
				Return GetMultiApunte_(False)
			End Get
		End Property
		''' <summary>if set to true, the Apunte_ collection will always be refetched from the database, also if it has already been fetched previously</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchApunte_() As Boolean
			Get
				Return _alwaysFetchApunte_
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunte_ = value
			End Set
		End Property
		''' <summary>if True, the Apunte_ collection has already been fetched and contains all related entities that can be found in the database</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedApunte_() As Boolean
			Get
				Return _alreadyFetchedApunte_
			End Get
			Set(ByVal value As Boolean)
				' Turning the flag off empties Apunte_ so that the next read refetches it. Turning
				' it on, or setting False twice, leaves the contents as they are.
				If _alreadyFetchedApunte_ AndAlso Not value AndAlso Not (_apunte_ Is Nothing) Then
					_apunte_.Clear()
				End If
				_alreadyFetchedApunte_ = value
			End Set
		End Property
		''' <summary>Gets the ApunteCollection collection the Entity Entidad has a 1:n relation with (one EntidadEntity Many Apuntes) </summary>
		Public Overridable ReadOnly Property Apunte() As ApunteCollection
			Get
				Return GetMultiApunte(False)
			End Get
		End Property
		''' <summary>if set to true, the Apunte collection will always be refetched from the database, also if it has already been fetched previously</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchApunte() As Boolean
			Get
				Return _alwaysFetchApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunte = value
			End Set
		End Property
		''' <summary>if True, the Apunte collection has already been fetched and contains all related entities that can be found in the database</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedApunte() As Boolean
			Get
				Return _alreadyFetchedApunte
			End Get
			Set(ByVal value As Boolean)
				' This is the same rule for Apunte, which keeps its own collection and flags apart
				' from Apunte_. Resetting one does not clear the other.
				If _alreadyFetchedApunte AndAlso Not value AndAlso Not (_apunte Is Nothing) Then
					_apunte.Clear()
				End If
				_alreadyFetchedApunte = value
			End Set
		End Property
		''' <summary>Gets the PlanCollection collection the Entity Entidad has a 1:n relation with (one EntidadEntity Many Planes) </summary>
		Public Overridable ReadOnly Property Plan() As PlanCollection
			Get
				' Set AlreadyFetchedPlan to False to get fresh rows on the next read without
				' turning on AlwaysFetchPlan for good.
				Return GetMultiPlan(False)
			End Get
		End Property
		''' <summary>if set to true, the Plan collection will always be refetched from the database, also if it has already been fetched previously</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchPlan() As Boolean
			Get
				Return _alwaysFetchPlan
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchPlan = value
			End Set
		End Property
		''' <summary>if True, the Plan collection has already been fetched and contains all related entities that can be found in the database</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedPlan() As Boolean
			Get
				Return _alreadyFetchedPlan
			End Get
			Set(ByVal value As Boolean)
				' Resetting the flag clears the Plan rows already held. Code that kept a reference
				' to that collection will see it empty.
				If _alreadyFetchedPlan AndAlso Not value AndAlso Not (_plan Is Nothing) Then
					_plan.Clear()
				End If
				_alreadyFetchedPlan = value
			End Set
		End Property
		''' <summary>Gets the UsuarioCamposEntidadBancoMasterEntidadCollection collection the Entity Entidad has a 1:n relation with (one EntidadEntity Many UsuarioCamposEntidadBancoMasterEntidades) </summary>
		Public Overridable ReadOnly Property UsuarioCamposEntidadBancoMasterEntidad() As UsuarioCamposEntidadBancoMasterEntidadCollection
			Get
				Return GetMultiUsuarioCamposEntidadBancoMasterEntidad(False)
			End Get
		End Property
		''' <summary>if set to true, the UsuarioCamposEntidadBancoMasterEntidad collection will always be refetched from the database, also if it has already been fetched previously</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposEntidadBancoMasterEntidad() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposEntidadBancoMasterEntidad
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchUsuarioCamposEntidadBancoMasterEntidad = value
			End Set
		End Property
		''' <summary>if True, the UsuarioCamposEntidadBancoMasterEntidad collection has already been fetched and contains all related entities that can be found in the database</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposEntidadBancoMasterEntidad() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad
			End Get
			Set(ByVal value As Boolean)
				' The clear runs only when rows were loaded and the collection exists. A False
				' written before any fetch has nothing to drop.
				If _alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad AndAlso Not value AndAlso Not (_usuarioCamposEntidadBancoMasterEntidad Is Nothing) Then
					_usuarioCamposEntidadBancoMasterEntidad.Clear()
				End If
				_alreadyFetchedUsuarioCamposEntidadBancoMasterEntidad = value
			End Set
		End Property
		''' <summary>Gets the UsuarioCamposEntidadCajaMasterEntidadCollection collection the Entity Entidad has a 1:n relation with (one EntidadEntity Many UsuarioCamposEntidadCajaMasterEntidades) </summary>
		Public Overridable ReadOnly Property UsuarioCamposEntidadCajaMasterEntidad() As UsuarioCamposEntidadCajaMasterEntidadCollection
			Get
				Return GetMultiUsuarioCamposEntidadCajaMasterEntidad(False)
			End Get
		End Property
		''' <summary>if set to true, the UsuarioCamposEntidadCajaMasterEntidad collection will always be refetched from the database, also if it has already been fetched previously</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposEntidadCajaMasterEntidad() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposEntidadCajaMasterEntidad
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchUsuarioCamposEntidadCajaMasterEntidad = value
			End Set
		End Property
		''' <summary>if True, the UsuarioCamposEntidadCajaMasterEntidad collection has already been fetched and contains all related entities that can be found in the database</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposEntidadCajaMasterEntidad() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad
			End Get
			Set(ByVal value As Boolean)
				' This is the same reset rule for the Caja collection, which is independent of the
				' Banco one above.
				If _alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad AndAlso Not value AndAlso Not (_usuarioCamposEntidadCajaMasterEntidad Is Nothing) Then
					_usuarioCamposEntidadCajaMasterEntidad.Clear()
				End If
				_alreadyFetchedUsuarioCamposEntidadCajaMasterEntidad = value
			End Set
		End Property
		''' <summary>Gets the AlarmaCollection collection the Entity Entidad has a Many:M relation with (many EntidadEntities related to many AlarmaEntities) </summary>
		Public Overridable ReadOnly Property AlarmaCollectionViaAlarmaEntidad() As AlarmaCollection
			Get
				' The many-to-many list is fetched with the same caching flags as the 1:n
				' collections, so it can lag behind changes made to AlarmaEntidad rows until it is
				' reset.
				Return GetMultiAlarmaCollectionViaAlarmaEntidad(False)
			End Get
		End Property
		''' <summary>if set to true, the AlarmaCollectionViaAlarmaEntidad collection will always be refetched from the database, also if it has already been fetched previously</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchAlarmaCollectionViaAlarmaEntidad() As Boolean
			Get
				Return _alwaysFetchAlarmaCollectionViaAlarmaEntidad
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchAlarmaCollectionViaAlarmaEntidad = value
			End Set
		End Property
		''' <summary>if True, the AlarmaCollectionViaAlarmaEntidad collection has already been fetched and contains all related entities that can be found in the database</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedAlarmaCollectionViaAlarmaEntidad() As Boolean
			Get
				Return _alreadyFetchedAlarmaCollectionViaAlarmaEntidad
			End Get
			Set(ByVal value As Boolean)
				' Clearing the many-to-many result forces it to be reloaded through AlarmaEntidad
				' on the next read instead of reusing the earlier rows.
				If _alreadyFetchedAlarmaCollectionViaAlarmaEntidad AndAlso Not value AndAlso Not (_alarmaCollectionViaAlarmaEntidad Is Nothing) Then
					_alarmaCollectionViaAlarmaEntidad.Clear()
				End If
				_alreadyFetchedAlarmaCollectionViaAlarmaEntidad = value
			End Set
		End Property
		''' <summary>Gets the ApunteEstatusCollection collection the Entity Entidad has a Many:M relation with (many EntidadEntities related to many ApunteEstatuss) </summary>
		Public Overridable ReadOnly Property ApunteEstatusCollectionViaApunte() As ApunteEstatusCollection
			Get
				' This collection is read under the same rule and controlled by
				' AlwaysFetchApunteEstatusCollectionViaApunte.
				Return GetMultiApunteEstatusCollectionViaApunte(False)
			End Get
		End Property
		''' <summary>if set to true, the ApunteEstatusCollectionViaApunte collection will always be refetched from the database, also if it has already been fetched previously</summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteEstatusCollectionViaApunte
			End Get
			Set(ByVal value As Boolean)
				_alwaysFetchApunteEstatusCollectionViaApunte = value
			End Set
		End Property
#End Region

	End Class
End Namespace
