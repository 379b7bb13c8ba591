' Exposes the Empresa entity's stored columns as typed properties and its related rows as
' collection properties, on top of the LLBLGen Pro base classes. Each scalar property reads and
' writes through GetValue and SetValue with an EmpresaFieldIndex member. Each collection property
' hands its work to a GetMulti method, and most are paired with AlwaysFetch and AlreadyFetched
' flags kept in per-collection fields. Shared prefetch-path properties describe many-to-many hops
' through an intermediate entity, so related sets can be requested together with a fetch.
' Custom-property dictionaries are surfaced both statically and through instance overrides.
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	Partial Public Class EmpresaEntity
		Inherits CommonEntityBase


#Region "Class Property Declarations"
		''' <summary>
		''' Builds a prefetch path element for Proveedor rows reached through the Apunte rows that
		''' point at this company. Marking it ManyToMany means the path hops across Apunte instead
		''' of reading a direct child table.
		''' </summary>
		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaApunte() As IPrefetchPathElement
			Get
				' The intermediate relation joins Empresa to Apunte on Idempresa. It is passed to
				' the element together with the relations that GetRelationsForField returns for
				' the same field name.
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdempresa
				' Aliases only the Apunte end, leaving the start alias empty, so the intermediate
				' table can be referenced as "Apunte_". Each path below uses an alias named after
				' its own intermediate entity.
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				' The field name string appears twice, once for GetRelationsForField and once as
				' the property name. Keep both copies identical when renaming. The numeric
				' arguments are passed through as they stand.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.ProveedorCollection(), intermediateRelation, 17, 31, 0, Nothing, Nothing, GetRelationsForField("ProveedorCollectionViaApunte"), "ProveedorCollectionViaApunte", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>
		''' Same shape as the Proveedor path, but reaches Usuario through ChangeLog. Three paths
		''' here produce a UsuarioCollection, so choose the one whose intermediate table matches the
		''' link you mean.
		''' </summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCollectionViaChangeLog() As IPrefetchPathElement
			Get
				' ChangeLog rows are joined on Idempresa in the same way Apunte is joined for the
				' Proveedor path.
				Dim intermediateRelation As IEntityRelation = Relations.ChangeLogEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "ChangeLog_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCollection(), intermediateRelation, 17, 32, 0, Nothing, Nothing, GetRelationsForField("UsuarioCollectionViaChangeLog"), "UsuarioCollectionViaChangeLog", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>
		''' Usuario again, this time through EmpresaUsuario link rows. Its numeric arguments are
		''' identical to the ChangeLog and Importacion paths, so only the relation, alias and field
		''' name tell the three apart.
		''' </summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCollectionViaEmpresaUsuario() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.EmpresaUsuarioEntityUsingIdempresa
				' The alias differs from the ChangeLog path's alias, so the two Usuario paths do
				' not share a name for their intermediate table.
				intermediateRelation.SetAliases(String.Empty, "EmpresaUsuario_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCollection(), intermediateRelation, 17, 32, 0, Nothing, Nothing, GetRelationsForField("UsuarioCollectionViaEmpresaUsuario"), "UsuarioCollectionViaEmpresaUsuario", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>
		''' Usuario reached through Importacion rows, built the same way as the two Usuario paths
		''' above.
		''' </summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCollectionViaImportacion() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ImportacionEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Importacion_")
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCollection(), intermediateRelation, 17, 32, 0, Nothing, Nothing, GetRelationsForField("UsuarioCollectionViaImportacion"), "UsuarioCollectionViaImportacion", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>
		''' Reaches UsuarioCamposEmpresaMaster rows through UsuarioCamposEmpresaMasterEmpresa. The
		''' long field name must be spelled identically in both string arguments.
		''' </summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.UsuarioCamposEmpresaMasterEmpresaEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "UsuarioCamposEmpresaMasterEmpresa_")
				' This is the only path here whose target collection is
				' UsuarioCamposEmpresaMasterCollection. Its second number differs from the Usuario
				' and Proveedor paths and should be left as it stands.
				Return New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterCollection(), intermediateRelation, 17, 35, 0, Nothing, Nothing, GetRelationsForField("UsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa"), "UsuarioCamposEmpresaMasterCollectionViaUsuarioCamposEmpresaMasterEmpresa", RelationType.ManyToMany)
			End Get
		End Property
		''' <summary>
		''' Reports the entity name as metadata. The attributes keep it out of XML serialization and
		''' out of designer property grids.
		''' </summary>
		<System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As String
			Get
				' A literal, so renaming the class does not change it; it must be updated by hand.
				Return "EmpresaEntity"
			End Get
		End Property
		''' <summary>
		''' Instance-level route to CustomProperties, for callers that hold the entity through a
		''' base-class reference.
		''' </summary>
		<System.Xml.Serialization.XmlIgnore(), System.ComponentModel.Browsable(False)> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return CustomProperties
			End Get
		End Property
		''' <summary>
		''' Shared, because it returns the shared _fieldsCustomProperties. Every EmpresaEntity
		''' instance sees the same outer dictionary, keyed by field name with a name-to-value map
		''' per field. A change made through one instance is therefore visible through all of them.
		''' </summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return _fieldsCustomProperties
			End Get
		End Property
		''' <summary>
		''' Instance override that returns the shared dictionary above, so base-typed callers reach
		''' the same object.
		''' </summary>
		<System.Xml.Serialization.XmlIgnore(), System.ComponentModel.Browsable(False)> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return FieldsCustomProperties
			End Get
		End Property
		''' <summary>
		''' The EmpresaFieldIndex member, not the property name, decides which stored field each
		''' property touches. Keep the enum member and the property paired when adding or renaming
		''' fields.
		''' </summary>
		Public Overridable Property Idempresa() As Integer
			Get
				' If GetValue yields Nothing, CType turns it into 0 for an Integer, so a missing
				' value and a real zero read the same.
				Return CType(GetValue(EmpresaFieldIndex.Idempresa, True), Integer)
			End Get
			Set
				' The same True flag is passed to GetValue and SetValue in every scalar property
				' here. Keep it consistent in any new field property.
				SetValue(EmpresaFieldIndex.Idempresa, value, True)
			End Set
		End Property
		Public Overridable Property NombreEmpresa() As String
			Get
				' For a String, CType of Nothing stays Nothing, so callers must handle a null name
				' as well as an empty one.
				Return CType(GetValue(EmpresaFieldIndex.NombreEmpresa, True), String)
			End Get
			Set
				SetValue(EmpresaFieldIndex.NombreEmpresa, value, True)
			End Set
		End Property
		Public Overridable Property Nifempresa() As String
			Get
				' Same String rule as NombreEmpresa: a missing value comes back as Nothing, not as
				' an empty string.
				Return CType(GetValue(EmpresaFieldIndex.Nifempresa, True), String)
			End Get
			Set
				SetValue(EmpresaFieldIndex.Nifempresa, value, True)
			End Set
		End Property
		Public Overridable Property FechaPeriodoInicialEmpresa() As Date
			Get
				' For a Date, a Nothing value converts to the default Date (year 1, January 1)
				' instead of raising an error. A comparison against a real period start would then
				' treat it as the earliest possible date.
				Return CType(GetValue(EmpresaFieldIndex.FechaPeriodoInicialEmpresa, True), Date)
			End Get
			Set
				SetValue(EmpresaFieldIndex.FechaPeriodoInicialEmpresa, value, True)
			End Set
		End Property
		Public Overridable Property EsActivoEmpresa() As Boolean
			Get
				' A Nothing value reads as False, indistinguishable from an explicitly inactive
				' company.
				Return CType(GetValue(EmpresaFieldIndex.EsActivoEmpresa, True), Boolean)
			End Get
			Set
				SetValue(EmpresaFieldIndex.EsActivoEmpresa, value, True)
			End Set
		End Property
		Public Overridable Property PeriodosHistoricosEmpresa() As Integer
			Get
				' Integer field: Nothing reads as 0, as with Idempresa.
				Return CType(GetValue(EmpresaFieldIndex.PeriodosHistoricosEmpresa, True), Integer)
			End Get
			Set
				SetValue(EmpresaFieldIndex.PeriodosHistoricosEmpresa, value, True)
			End Set
		End Property
		Public Overridable Property PeriodosEnEstudioEmpresa() As Integer
			Get
				' Same Integer conversion, so an unset count reads as 0 rather than failing.
				Return CType(GetValue(EmpresaFieldIndex.PeriodosEnEstudioEmpresa, True), Integer)
			End Get
			Set
				SetValue(EmpresaFieldIndex.PeriodosEnEstudioEmpresa, value, True)
			End Set
		End Property
		Public Overridable Property MonedaEmpresa() As String
			Get
				' String field, so Nothing passes through unchanged.
				Return CType(GetValue(EmpresaFieldIndex.MonedaEmpresa, True), String)
			End Get
			Set
				SetValue(EmpresaFieldIndex.MonedaEmpresa, value, True)
			End Set
		End Property
		Public Overridable Property ParametrizacionEmpresa() As Integer
			Get
				' Integer field: a Nothing value reads as 0.
				Return CType(GetValue(EmpresaFieldIndex.ParametrizacionEmpresa, True), Integer)
			End Get
			Set
				SetValue(EmpresaFieldIndex.ParametrizacionEmpresa, value, True)
			End Set
		End Property
		Public Overridable Property NotasEmpresa() As String
			Get
				' String field, so Nothing passes through unchanged.
				Return CType(GetValue(EmpresaFieldIndex.NotasEmpresa, True), String)
			End Get
			Set
				SetValue(EmpresaFieldIndex.NotasEmpresa, value, True)
			End Set
		End Property
		Public Overridable Property LogoEmpresa() As Byte()
			Get
				' Byte() is a reference type, so a Nothing value comes back as Nothing. Check for
				' it before reading Length.
				Return CType(GetValue(EmpresaFieldIndex.LogoEmpresa, True), Byte())
			End Get
			Set
				SetValue(EmpresaFieldIndex.LogoEmpresa, value, True)
			End Set
		End Property
		Public Overridable Property TiempoUltimoControlPeriodoEmpresa() As Date
			Get
				' Date field: Nothing reads as the default Date, as with
				' FechaPeriodoInicialEmpresa.
				Return CType(GetValue(EmpresaFieldIndex.TiempoUltimoControlPeriodoEmpresa, True), Date)
			End Get
			Set
				SetValue(EmpresaFieldIndex.TiempoUltimoControlPeriodoEmpresa, value, True)
			End Set
		End Property
		''' <summary>
		''' Read-only, so callers cannot swap the collection, only work with what GetMultiAlarma
		''' returns. Every plain collection property below calls its GetMulti method with False in
		''' the same way.
		''' </summary>
		Public Overridable ReadOnly Property Alarma() As CysaTo.CollectionClasses.AlarmaCollection
			Get
				Return GetMultiAlarma(False)
			End Get
		End Property
		''' <summary>
		''' The setter only stores the flag in _alwaysFetchAlarma; it performs no fetch itself.
		''' </summary>
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchAlarma() As Boolean
			Get
				Return _alwaysFetchAlarma
			End Get
			Set
				_alwaysFetchAlarma = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedAlarma() As Boolean
			Get
				Return _alreadyFetchedAlarma
			End Get
			Set
				' The cached collection is cleared only on a True-to-False change while a
				' collection exists. Example: with the flag True and _alarma holding 3 items,
				' assigning False empties it to 0. Assigning True, or assigning False when the
				' flag is already False, leaves the items untouched.
				If _alreadyFetchedAlarma AndAlso Not value AndAlso (Not _alarma Is Nothing) Then
					_alarma.Clear()
				End If
				' The flag is stored after the clear, so the items are already gone by the time
				' the flag reads False.
				_alreadyFetchedAlarma = Value
			End Set
		End Property
		Public Overridable ReadOnly Property Apunte() As CysaTo.CollectionClasses.ApunteCollection
			Get
				' Apunte rows for this company, using the same GetMulti pattern as Alarma.
				Return GetMultiApunte(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchApunte() As Boolean
			Get
				Return _alwaysFetchApunte
			End Get
			Set
				_alwaysFetchApunte = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedApunte() As Boolean
			Get
				Return _alreadyFetchedApunte
			End Get
			Set
				' Same True-to-False rule: only then is _apunte emptied.
				If _alreadyFetchedApunte AndAlso Not value AndAlso (Not _apunte Is Nothing) Then
					_apunte.Clear()
				End If
				_alreadyFetchedApunte = Value
			End Set
		End Property
		Public Overridable ReadOnly Property ChangeLog() As CysaTo.CollectionClasses.ChangeLogCollection
			Get
				' ChangeLog rows for this company, through GetMultiChangeLog with False.
				Return GetMultiChangeLog(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchChangeLog() As Boolean
			Get
				Return _alwaysFetchChangeLog
			End Get
			Set
				_alwaysFetchChangeLog = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedChangeLog() As Boolean
			Get
				Return _alreadyFetchedChangeLog
			End Get
			Set
				' _changeLog is cleared only when the flag drops from True to False and the
				' collection exists.
				If _alreadyFetchedChangeLog AndAlso Not value AndAlso (Not _changeLog Is Nothing) Then
					_changeLog.Clear()
				End If
				_alreadyFetchedChangeLog = Value
			End Set
		End Property
		Public Overridable ReadOnly Property Cliente() As CysaTo.CollectionClasses.ClienteCollection
			Get
				' Cliente rows for this company, using the same pattern.
				Return GetMultiCliente(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchCliente() As Boolean
			Get
				Return _alwaysFetchCliente
			End Get
			Set
				_alwaysFetchCliente = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedCliente() As Boolean
			Get
				Return _alreadyFetchedCliente
			End Get
			Set
				' Clearing happens only on the True-to-False change with _cliente present, so
				' resetting a never-fetched flag is harmless.
				If _alreadyFetchedCliente AndAlso Not value AndAlso (Not _cliente Is Nothing) Then
					_cliente.Clear()
				End If
				_alreadyFetchedCliente = Value
			End Set
		End Property
		Public Overridable ReadOnly Property ConceptoGrupo() As CysaTo.CollectionClasses.ConceptoGrupoCollection
			Get
				' ConceptoGrupo rows, through GetMultiConceptoGrupo with False.
				Return GetMultiConceptoGrupo(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchConceptoGrupo() As Boolean
			Get
				Return _alwaysFetchConceptoGrupo
			End Get
			Set
				_alwaysFetchConceptoGrupo = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedConceptoGrupo() As Boolean
			Get
				Return _alreadyFetchedConceptoGrupo
			End Get
			Set
				' Same guarded clear for _conceptoGrupo.
				If _alreadyFetchedConceptoGrupo AndAlso Not value AndAlso (Not _conceptoGrupo Is Nothing) Then
					_conceptoGrupo.Clear()
				End If
				_alreadyFetchedConceptoGrupo = Value
			End Set
		End Property
		Public Overridable ReadOnly Property DiaNoLaborableMaster() As CysaTo.CollectionClasses.DiaNoLaborableMasterCollection
			Get
				' DiaNoLaborableMaster rows, through its GetMulti method with False.
				Return GetMultiDiaNoLaborableMaster(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchDiaNoLaborableMaster() As Boolean
			Get
				Return _alwaysFetchDiaNoLaborableMaster
			End Get
			Set
				_alwaysFetchDiaNoLaborableMaster = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedDiaNoLaborableMaster() As Boolean
			Get
				Return _alreadyFetchedDiaNoLaborableMaster
			End Get
			Set
				' Same guarded clear for _diaNoLaborableMaster.
				If _alreadyFetchedDiaNoLaborableMaster AndAlso Not value AndAlso (Not _diaNoLaborableMaster Is Nothing) Then
					_diaNoLaborableMaster.Clear()
				End If
				_alreadyFetchedDiaNoLaborableMaster = Value
			End Set
		End Property
		Public Overridable ReadOnly Property EmpresaUsuario() As CysaTo.CollectionClasses.EmpresaUsuarioCollection
			Get
				' EmpresaUsuario link rows. MultiEmpresaUsuario below returns this same property.
				Return GetMultiEmpresaUsuario(False)
			End Get
		End Property

		''' <summary>EmpresaUsuario con el nombre que usan los llamadores.</summary>
		Public Function MultiEmpresaUsuario() As CysaTo.CollectionClasses.EmpresaUsuarioCollection
			' Goes through the property rather than calling GetMultiEmpresaUsuario directly, so an
			' override of the Overridable EmpresaUsuario also applies to this method.
			Return Me.EmpresaUsuario
		End Function
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchEmpresaUsuario() As Boolean
			Get
				Return _alwaysFetchEmpresaUsuario
			End Get
			Set
				_alwaysFetchEmpresaUsuario = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedEmpresaUsuario() As Boolean
			Get
				Return _alreadyFetchedEmpresaUsuario
			End Get
			Set
				' Same guarded clear for _empresaUsuario. It also empties what MultiEmpresaUsuario
				' returns, because both reach the same collection.
				If _alreadyFetchedEmpresaUsuario AndAlso Not value AndAlso (Not _empresaUsuario Is Nothing) Then
					_empresaUsuario.Clear()
				End If
				_alreadyFetchedEmpresaUsuario = Value
			End Set
		End Property
		Public Overridable ReadOnly Property Entidad() As CysaTo.CollectionClasses.EntidadCollection
			Get
				' Entidad rows, through GetMultiEntidad with False.
				Return GetMultiEntidad(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchEntidad() As Boolean
			Get
				Return _alwaysFetchEntidad
			End Get
			Set
				_alwaysFetchEntidad = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedEntidad() As Boolean
			Get
				Return _alreadyFetchedEntidad
			End Get
			Set
				' Same guarded clear for _entidad.
				If _alreadyFetchedEntidad AndAlso Not value AndAlso (Not _entidad Is Nothing) Then
					_entidad.Clear()
				End If
				_alreadyFetchedEntidad = Value
			End Set
		End Property
		Public Overridable ReadOnly Property GrupoEmpresaEmpresa() As CysaTo.CollectionClasses.GrupoEmpresaEmpresaCollection
			Get
				' GrupoEmpresaEmpresa rows, also reachable through MultiGrupoEmpresaEmpresa.
				Return GetMultiGrupoEmpresaEmpresa(False)
			End Get
		End Property

		''' <summary>GrupoEmpresaEmpresa con el nombre que usan los llamadores.</summary>
		Public Function MultiGrupoEmpresaEmpresa() As CysaTo.CollectionClasses.GrupoEmpresaEmpresaCollection
			' Routes through the Overridable property, so a subclass override affects both names.
			Return Me.GrupoEmpresaEmpresa
		End Function
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchGrupoEmpresaEmpresa() As Boolean
			Get
				Return _alwaysFetchGrupoEmpresaEmpresa
			End Get
			Set
				_alwaysFetchGrupoEmpresaEmpresa = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedGrupoEmpresaEmpresa() As Boolean
			Get
				Return _alreadyFetchedGrupoEmpresaEmpresa
			End Get
			Set
				' Same guarded clear for _grupoEmpresaEmpresa.
				If _alreadyFetchedGrupoEmpresaEmpresa AndAlso Not value AndAlso (Not _grupoEmpresaEmpresa Is Nothing) Then
					_grupoEmpresaEmpresa.Clear()
				End If
				_alreadyFetchedGrupoEmpresaEmpresa = Value
			End Set
		End Property
		Public Overridable ReadOnly Property Importacion() As CysaTo.CollectionClasses.ImportacionCollection
			Get
				' Importacion rows for this company.
				Return GetMultiImportacion(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchImportacion() As Boolean
			Get
				Return _alwaysFetchImportacion
			End Get
			Set
				_alwaysFetchImportacion = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedImportacion() As Boolean
			Get
				Return _alreadyFetchedImportacion
			End Get
			Set
				' Same guarded clear for _importacion.
				If _alreadyFetchedImportacion AndAlso Not value AndAlso (Not _importacion Is Nothing) Then
					_importacion.Clear()
				End If
				_alreadyFetchedImportacion = Value
			End Set
		End Property
		Public Overridable ReadOnly Property Plan() As CysaTo.CollectionClasses.PlanCollection
			Get
				' Plan rows for this company.
				Return GetMultiPlan(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchPlan() As Boolean
			Get
				Return _alwaysFetchPlan
			End Get
			Set
				_alwaysFetchPlan = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedPlan() As Boolean
			Get
				Return _alreadyFetchedPlan
			End Get
			Set
				' Same guarded clear for _plan.
				If _alreadyFetchedPlan AndAlso Not value AndAlso (Not _plan Is Nothing) Then
					_plan.Clear()
				End If
				_alreadyFetchedPlan = Value
			End Set
		End Property
		Public Overridable ReadOnly Property Proveedor() As CysaTo.CollectionClasses.ProveedorCollection
			Get
				' Proveedor rows owned directly by this company. This is separate from the
				' Proveedor prefetch path, which reaches Proveedor through Apunte.
				Return GetMultiProveedor(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchProveedor() As Boolean
			Get
				Return _alwaysFetchProveedor
			End Get
			Set
				_alwaysFetchProveedor = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedProveedor() As Boolean
			Get
				Return _alreadyFetchedProveedor
			End Get
			Set
				' Same guarded clear for _proveedor.
				If _alreadyFetchedProveedor AndAlso Not value AndAlso (Not _proveedor Is Nothing) Then
					_proveedor.Clear()
				End If
				_alreadyFetchedProveedor = Value
			End Set
		End Property
		Public Overridable ReadOnly Property UsuarioCamposClienteMaster() As CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection
			Get
				' UsuarioCamposClienteMaster rows, through its GetMulti method with False.
				Return GetMultiUsuarioCamposClienteMaster(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposClienteMaster() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposClienteMaster
			End Get
			Set
				_alwaysFetchUsuarioCamposClienteMaster = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposClienteMaster() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposClienteMaster
			End Get
			Set
				' Same guarded clear for _usuarioCamposClienteMaster.
				If _alreadyFetchedUsuarioCamposClienteMaster AndAlso Not value AndAlso (Not _usuarioCamposClienteMaster Is Nothing) Then
					_usuarioCamposClienteMaster.Clear()
				End If
				_alreadyFetchedUsuarioCamposClienteMaster = Value
			End Set
		End Property
		Public Overridable ReadOnly Property UsuarioCamposEmpresaMasterEmpresa() As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection
			Get
				' UsuarioCamposEmpresaMasterEmpresa link rows, also reachable through
				' MultiUsuarioCamposEmpresaMasterEmpresa.
				Return GetMultiUsuarioCamposEmpresaMasterEmpresa(False)
			End Get
		End Property

		''' <summary>UsuarioCamposEmpresaMasterEmpresa con el nombre que usan los llamadores.</summary>
		Public Function MultiUsuarioCamposEmpresaMasterEmpresa() As CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection
			' Routes through the Overridable property, as the other Multi methods do.
			Return Me.UsuarioCamposEmpresaMasterEmpresa
		End Function
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposEmpresaMasterEmpresa() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposEmpresaMasterEmpresa
			End Get
			Set
				_alwaysFetchUsuarioCamposEmpresaMasterEmpresa = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposEmpresaMasterEmpresa() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposEmpresaMasterEmpresa
			End Get
			Set
				' Same guarded clear for _usuarioCamposEmpresaMasterEmpresa.
				If _alreadyFetchedUsuarioCamposEmpresaMasterEmpresa AndAlso Not value AndAlso (Not _usuarioCamposEmpresaMasterEmpresa Is Nothing) Then
					_usuarioCamposEmpresaMasterEmpresa.Clear()
				End If
				_alreadyFetchedUsuarioCamposEmpresaMasterEmpresa = Value
			End Set
		End Property
		Public Overridable ReadOnly Property UsuarioCamposEntidadBancoMaster() As CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection
			Get
				' UsuarioCamposEntidadBancoMaster rows.
				Return GetMultiUsuarioCamposEntidadBancoMaster(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposEntidadBancoMaster() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposEntidadBancoMaster
			End Get
			Set
				_alwaysFetchUsuarioCamposEntidadBancoMaster = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposEntidadBancoMaster() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposEntidadBancoMaster
			End Get
			Set
				' Same guarded clear for _usuarioCamposEntidadBancoMaster.
				If _alreadyFetchedUsuarioCamposEntidadBancoMaster AndAlso Not value AndAlso (Not _usuarioCamposEntidadBancoMaster Is Nothing) Then
					_usuarioCamposEntidadBancoMaster.Clear()
				End If
				_alreadyFetchedUsuarioCamposEntidadBancoMaster = Value
			End Set
		End Property
		Public Overridable ReadOnly Property UsuarioCamposEntidadCajaMaster() As CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection
			Get
				' UsuarioCamposEntidadCajaMaster rows.
				Return GetMultiUsuarioCamposEntidadCajaMaster(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposEntidadCajaMaster() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposEntidadCajaMaster
			End Get
			Set
				_alwaysFetchUsuarioCamposEntidadCajaMaster = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposEntidadCajaMaster() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposEntidadCajaMaster
			End Get
			Set
				' Same guarded clear for _usuarioCamposEntidadCajaMaster.
				If _alreadyFetchedUsuarioCamposEntidadCajaMaster AndAlso Not value AndAlso (Not _usuarioCamposEntidadCajaMaster Is Nothing) Then
					_usuarioCamposEntidadCajaMaster.Clear()
				End If
				_alreadyFetchedUsuarioCamposEntidadCajaMaster = Value
			End Set
		End Property
		Public Overridable ReadOnly Property UsuarioCamposProveedorMaster() As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection
			Get
				' UsuarioCamposProveedorMaster rows.
				Return GetMultiUsuarioCamposProveedorMaster(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchUsuarioCamposProveedorMaster() As Boolean
			Get
				Return _alwaysFetchUsuarioCamposProveedorMaster
			End Get
			Set
				_alwaysFetchUsuarioCamposProveedorMaster = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedUsuarioCamposProveedorMaster() As Boolean
			Get
				Return _alreadyFetchedUsuarioCamposProveedorMaster
			End Get
			Set
				' Same guarded clear for _usuarioCamposProveedorMaster.
				If _alreadyFetchedUsuarioCamposProveedorMaster AndAlso Not value AndAlso (Not _usuarioCamposProveedorMaster Is Nothing) Then
					_usuarioCamposProveedorMaster.Clear()
				End If
				_alreadyFetchedUsuarioCamposProveedorMaster = Value
			End Set
		End Property
		Public Overridable ReadOnly Property AlarmaIconCollectionViaAlarma() As CysaTo.CollectionClasses.AlarmaIconCollection
			Get
				' Collections named with Via reach a third entity through an intermediate one,
				' Alarma here. Their flags behave exactly like those of the direct collections.
				Return GetMultiAlarmaIconCollectionViaAlarma(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchAlarmaIconCollectionViaAlarma() As Boolean
			Get
				Return _alwaysFetchAlarmaIconCollectionViaAlarma
			End Get
			Set
				_alwaysFetchAlarmaIconCollectionViaAlarma = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedAlarmaIconCollectionViaAlarma() As Boolean
			Get
				Return _alreadyFetchedAlarmaIconCollectionViaAlarma
			End Get
			Set
				' Clearing this collection leaves the direct Alarma collection untouched, since
				' each keeps its own field and flag.
				If _alreadyFetchedAlarmaIconCollectionViaAlarma AndAlso Not value AndAlso (Not _alarmaIconCollectionViaAlarma Is Nothing) Then
					_alarmaIconCollectionViaAlarma.Clear()
				End If
				_alreadyFetchedAlarmaIconCollectionViaAlarma = Value
			End Set
		End Property
		Public Overridable ReadOnly Property AlarmaTipoCollectionViaAlarma() As CysaTo.CollectionClasses.AlarmaTipoCollection
			Get
				' AlarmaTipo rows reached through Alarma, with their own flags.
				Return GetMultiAlarmaTipoCollectionViaAlarma(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchAlarmaTipoCollectionViaAlarma() As Boolean
			Get
				Return _alwaysFetchAlarmaTipoCollectionViaAlarma
			End Get
			Set
				_alwaysFetchAlarmaTipoCollectionViaAlarma = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedAlarmaTipoCollectionViaAlarma() As Boolean
			Get
				Return _alreadyFetchedAlarmaTipoCollectionViaAlarma
			End Get
			Set
				' Same guarded clear for _alarmaTipoCollectionViaAlarma.
				If _alreadyFetchedAlarmaTipoCollectionViaAlarma AndAlso Not value AndAlso (Not _alarmaTipoCollectionViaAlarma Is Nothing) Then
					_alarmaTipoCollectionViaAlarma.Clear()
				End If
				_alreadyFetchedAlarmaTipoCollectionViaAlarma = Value
			End Set
		End Property
		Public Overridable ReadOnly Property ApunteEstatusCollectionViaApunte() As CysaTo.CollectionClasses.ApunteEstatusCollection
			Get
				' ApunteEstatus rows reached through Apunte.
				Return GetMultiApunteEstatusCollectionViaApunte(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteEstatusCollectionViaApunte
			End Get
			Set
				_alwaysFetchApunteEstatusCollectionViaApunte = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedApunteEstatusCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedApunteEstatusCollectionViaApunte
			End Get
			Set
				' Same guarded clear for _apunteEstatusCollectionViaApunte.
				If _alreadyFetchedApunteEstatusCollectionViaApunte AndAlso Not value AndAlso (Not _apunteEstatusCollectionViaApunte Is Nothing) Then
					_apunteEstatusCollectionViaApunte.Clear()
				End If
				_alreadyFetchedApunteEstatusCollectionViaApunte = Value
			End Set
		End Property
		Public Overridable ReadOnly Property ApunteTipoCollectionViaApunte() As CysaTo.CollectionClasses.ApunteTipoCollection
			Get
				' ApunteTipo rows reached through Apunte. The next property returns the same
				' collection type but reaches it through Plan.
				Return GetMultiApunteTipoCollectionViaApunte(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchApunteTipoCollectionViaApunte() As Boolean
			Get
				Return _alwaysFetchApunteTipoCollectionViaApunte
			End Get
			Set
				_alwaysFetchApunteTipoCollectionViaApunte = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedApunteTipoCollectionViaApunte() As Boolean
			Get
				Return _alreadyFetchedApunteTipoCollectionViaApunte
			End Get
			Set
				' Only _apunteTipoCollectionViaApunte is cleared; the ViaPlan collection keeps its
				' items.
				If _alreadyFetchedApunteTipoCollectionViaApunte AndAlso Not value AndAlso (Not _apunteTipoCollectionViaApunte Is Nothing) Then
					_apunteTipoCollectionViaApunte.Clear()
				End If
				_alreadyFetchedApunteTipoCollectionViaApunte = Value
			End Set
		End Property
		Public Overridable ReadOnly Property ApunteTipoCollectionViaPlan() As CysaTo.CollectionClasses.ApunteTipoCollection
			Get
				' ApunteTipo rows reached through Plan, held in a field and flags separate from
				' the ViaApunte collection.
				Return GetMultiApunteTipoCollectionViaPlan(False)
			End Get
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlwaysFetchApunteTipoCollectionViaPlan() As Boolean
			Get
				Return _alwaysFetchApunteTipoCollectionViaPlan
			End Get
			Set
				_alwaysFetchApunteTipoCollectionViaPlan = Value
			End Set
		End Property
		<System.ComponentModel.Browsable(False)> _
		Public Property AlreadyFetchedApunteTipoCollectionViaPlan() As Boolean
			Get
				Return _alreadyFetchedApunteTipoCollectionViaPlan
			End Get
			Set
				' Same guarded clear, limited to _apunteTipoCollectionViaPlan.
				If _alreadyFetchedApunteTipoCollectionViaPlan AndAlso Not value AndAlso (Not _apunteTipoCollectionViaPlan Is Nothing) Then
					_apunteTipoCollectionViaPlan.Clear()
				End If
				_alreadyFetchedApunteTipoCollectionViaPlan = Value
			End Set
		End Property
		Public Overridable ReadOnly Property ChangeLogAccionTipoCollectionViaChangeLog() As CysaTo.CollectionClasses.ChangeLogAccionTipoCollection
			Get
				' ChangeLogAccionTipo rows reached through ChangeLog, through the same GetMulti
				' call with False as the other collections.
				Return GetMultiChangeLogAccionTipoCollectionViaChangeLog(False)
			End Get
		End Property
#End Region

#Region "Custom Properties"
#End Region
	End Class
End Namespace
