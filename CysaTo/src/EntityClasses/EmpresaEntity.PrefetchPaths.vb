' Builds LLBLGen Pro prefetch path elements for EmpresaEntity and exposes them as shared read-only
' properties, so that a fetch of Empresa rows can also load related collections in the same
' operation. Nine getters build one-to-many elements from the first relation registered for a
' field name. The other twenty-one build many-to-many elements that reach the target entity
' through an intermediate entity joined on Idempresa: the getter aliases that intermediate
' relation and passes the whole relation chain for the field. Every access creates a new element
' and a new empty target collection, and no element is cached.
Imports System.ComponentModel
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.RelationClasses

Namespace EntityClasses
	Partial Public Class EmpresaEntity
		Inherits CommonEntityBase

#Region " Class Property Declarations "
		''' <summary>
		''' All thirty elements pass 17 as the first number. The second number is the same for every
		''' element with the same target collection type: GrupoEmpresaEmpresaCollection gets 22
		''' here, and ImportacionCollection gets 23 in all four getters that fetch it. The following
		''' 0 and two Nothing values are identical everywhere, so no element starts with a limit,
		''' sorter or filter.
		''' </summary>
		Public Shared ReadOnly Property PrefetchPathGrupoEmpresaEmpresa() As IPrefetchPathElement
			Get
				' One-to-many form: GetRelationsForField returns a collection and only its first
				' entry is used, cast to IEntityRelation. The relation-collection argument is
				' Nothing because the child joins Empresa directly. The field name string appears
				' twice, for the lookup and as the property name, and the two must stay identical,
				' as they are in every getter here.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.GrupoEmpresaEmpresaCollection(), CType(GetRelationsForField("GrupoEmpresaEmpresa")(0), IEntityRelation), 17, 22, 0, Nothing, Nothing, Nothing, "GrupoEmpresaEmpresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathImportacion() As IPrefetchPathElement
			Get
				' Passes 23 like the three many-to-many paths ending in ImportacionCollection, so
				' a change to that number has to be made in all four places.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionCollection(), CType(GetRelationsForField("Importacion")(0), IEntityRelation), 17, 23, 0, Nothing, Nothing, Nothing, "Importacion", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathPlan() As IPrefetchPathElement
			Get
				' Plan is reached directly here with 29, the same number
				' PrefetchPathPlanCollectionViaApunte passes for its PlanCollection target.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.PlanCollection(), CType(GetRelationsForField("Plan")(0), IEntityRelation), 17, 29, 0, Nothing, Nothing, Nothing, "Plan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathProveedor() As IPrefetchPathElement
			Get
				' The direct Proveedor children pass 31, matching
				' PrefetchPathProveedorCollectionViaPlan, which reaches ProveedorCollection
				' through Plan instead.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ProveedorCollection(), CType(GetRelationsForField("Proveedor")(0), IEntityRelation), 17, 31, 0, Nothing, Nothing, Nothing, "Proveedor", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathUsuarioCamposClienteMaster() As IPrefetchPathElement
			Get
				' Same one-to-many form with its own collection type, number 33 and field name.
				' Only the first relation GetRelationsForField yields is used.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection(), CType(GetRelationsForField("UsuarioCamposClienteMaster")(0), IEntityRelation), 17, 33, 0, Nothing, Nothing, Nothing, "UsuarioCamposClienteMaster", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEmpresaMasterEmpresa() As IPrefetchPathElement
			Get
				' One-to-many path whose field name and property name are both
				' UsuarioCamposEmpresaMasterEmpresa, with the number 36.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection(), CType(GetRelationsForField("UsuarioCamposEmpresaMasterEmpresa")(0), IEntityRelation), 17, 36, 0, Nothing, Nothing, Nothing, "UsuarioCamposEmpresaMasterEmpresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEntidadBancoMaster() As IPrefetchPathElement
			Get
				' One-to-many with number 37. The cast of the first relation fails at runtime if
				' the field name finds no relation of that type.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection(), CType(GetRelationsForField("UsuarioCamposEntidadBancoMaster")(0), IEntityRelation), 17, 37, 0, Nothing, Nothing, Nothing, "UsuarioCamposEntidadBancoMaster", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathUsuarioCamposEntidadCajaMaster() As IPrefetchPathElement
			Get
				' One-to-many with number 39, built the same way as the four getters above it.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection(), CType(GetRelationsForField("UsuarioCamposEntidadCajaMaster")(0), IEntityRelation), 17, 39, 0, Nothing, Nothing, Nothing, "UsuarioCamposEntidadCajaMaster", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathUsuarioCamposProveedorMaster() As IPrefetchPathElement
			Get
				' Last one-to-many getter, with number 41. Every getter after it uses the
				' many-to-many form.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection(), CType(GetRelationsForField("UsuarioCamposProveedorMaster")(0), IEntityRelation), 17, 41, 0, Nothing, Nothing, Nothing, "UsuarioCamposProveedorMaster", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathAlarmaIconCollectionViaAlarma() As IPrefetchPathElement
			Get
				' Many-to-many form: the relation from Empresa to the intermediate Alarma entity
				' on Idempresa is the element's starting relation, while the full chain on to
				' AlarmaIcon comes from GetRelationsForField below.
				Dim intermediateRelation As IEntityRelation = Relations.AlarmaEntityUsingIdempresa
				' The Empresa side keeps no alias and the intermediate side becomes Alarma_. Every
				' many-to-many getter names its alias after the intermediate entity followed by an
				' underscore, and sets it before the relation goes into the element.
				intermediateRelation.SetAliases(String.Empty, "Alarma_")
				' Unlike the one-to-many getters, this passes the whole relation collection for
				' the field, cast to IRelationCollection, and marks the element ManyToMany, so the
				' fetch can join through Alarma to AlarmaIcon.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.AlarmaIconCollection(), intermediateRelation, 17, 2, 0, Nothing, Nothing, CType(GetRelationsForField("AlarmaIconCollectionViaAlarma"), IRelationCollection), "AlarmaIconCollectionViaAlarma", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathAlarmaTipoCollectionViaAlarma() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.AlarmaEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Alarma_")
				' Shares the Alarma intermediate relation and alias with the AlarmaIcon path. Only
				' the target collection, the number 3 and the field name differ.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.AlarmaTipoCollection(), intermediateRelation, 17, 3, 0, Nothing, Nothing, CType(GetRelationsForField("AlarmaTipoCollectionViaAlarma"), IRelationCollection), "AlarmaTipoCollectionViaAlarma", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathApunteEstatusCollectionViaApunte() As IPrefetchPathElement
			Get
				' Apunte is the intermediate for eight getters in this class, and each of them
				' sets the same Apunte_ alias.
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				' The target ApunteEstatusCollection is reached by joining Empresa to Apunte and
				' Apunte to ApunteEstatus, as given by the relations for this field.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteEstatusCollection(), intermediateRelation, 17, 5, 0, Nothing, Nothing, CType(GetRelationsForField("ApunteEstatusCollectionViaApunte"), IRelationCollection), "ApunteEstatusCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				' ApunteTipoCollection is fetched here through Apunte and again below through
				' Plan. Both paths pass 6 and differ in intermediate relation, alias and field
				' name.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteTipoCollection(), intermediateRelation, 17, 6, 0, Nothing, Nothing, CType(GetRelationsForField("ApunteTipoCollectionViaApunte"), IRelationCollection), "ApunteTipoCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathApunteTipoCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				' Plan is the intermediate, with the alias Plan_. The field name
				' ApunteTipoCollectionViaPlan selects a different relation chain and property than
				' the Apunte path above.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ApunteTipoCollection(), intermediateRelation, 17, 6, 0, Nothing, Nothing, CType(GetRelationsForField("ApunteTipoCollectionViaPlan"), IRelationCollection), "ApunteTipoCollectionViaPlan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathChangeLogAccionTipoCollectionViaChangeLog() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ChangeLogEntityUsingIdempresa
				' ChangeLog is the intermediate for two getters, and both set the ChangeLog_
				' alias.
				intermediateRelation.SetAliases(String.Empty, "ChangeLog_")
				' The target ChangeLogAccionTipoCollection uses number 8, reached through
				' ChangeLog rows that belong to the Empresa.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ChangeLogAccionTipoCollection(), intermediateRelation, 17, 8, 0, Nothing, Nothing, CType(GetRelationsForField("ChangeLogAccionTipoCollectionViaChangeLog"), IRelationCollection), "ChangeLogAccionTipoCollectionViaChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathChangeLogAreaCollectionViaChangeLog() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ChangeLogEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "ChangeLog_")
				' Same intermediate and alias as the previous getter. It targets
				' ChangeLogAreaCollection with number 9.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ChangeLogAreaCollection(), intermediateRelation, 17, 9, 0, Nothing, Nothing, CType(GetRelationsForField("ChangeLogAreaCollectionViaChangeLog"), IRelationCollection), "ChangeLogAreaCollectionViaChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				' ClienteCollection is reached through Plan here and through Apunte in the next
				' getter. Both pass 10, and only the intermediate and the field name tell them
				' apart.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ClienteCollection(), intermediateRelation, 17, 10, 0, Nothing, Nothing, CType(GetRelationsForField("ClienteCollectionViaPlan"), IRelationCollection), "ClienteCollectionViaPlan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathClienteCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				' Apunte-based route to ClienteCollection, stored under the property name
				' ClienteCollectionViaApunte.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ClienteCollection(), intermediateRelation, 17, 10, 0, Nothing, Nothing, CType(GetRelationsForField("ClienteCollectionViaApunte"), IRelationCollection), "ClienteCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				' EntidadCollection is reachable three ways, all passing 19: via Apunte, via Plan,
				' and via Apunte again under the field name ending in an underscore.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), intermediateRelation, 17, 19, 0, Nothing, Nothing, CType(GetRelationsForField("EntidadCollectionViaApunte"), IRelationCollection), "EntidadCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				' Plan-based route to EntidadCollection, with the Plan_ alias.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), intermediateRelation, 17, 19, 0, Nothing, Nothing, CType(GetRelationsForField("EntidadCollectionViaPlan"), IRelationCollection), "EntidadCollectionViaPlan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathEntidadCollectionViaApunte_() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				' Identical to PrefetchPathEntidadCollectionViaApunte except for the trailing
				' underscore in the field name. That name alone selects a different relation chain
				' and property, so both underscores must be kept exactly as written.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadCollection(), intermediateRelation, 17, 19, 0, Nothing, Nothing, CType(GetRelationsForField("EntidadCollectionViaApunte_"), IRelationCollection), "EntidadCollectionViaApunte_", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathEntidadTipoCollectionViaEntidad() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.EntidadEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Entidad_")
				' The intermediate here is Entidad itself, aliased Entidad_, and the target is
				' EntidadTipoCollection with number 20.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.EntidadTipoCollection(), intermediateRelation, 17, 20, 0, Nothing, Nothing, CType(GetRelationsForField("EntidadTipoCollectionViaEntidad"), IRelationCollection), "EntidadTipoCollectionViaEntidad", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathGrupoEmpresaCollectionViaGrupoEmpresaEmpresa() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.GrupoEmpresaEmpresaEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "GrupoEmpresaEmpresa_")
				' The intermediate GrupoEmpresaEmpresa is the same entity the one-to-many
				' PrefetchPathGrupoEmpresaEmpresa fetches directly. Here the fetch continues past
				' it to GrupoEmpresaCollection, number 21.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.GrupoEmpresaCollection(), intermediateRelation, 17, 21, 0, Nothing, Nothing, CType(GetRelationsForField("GrupoEmpresaCollectionViaGrupoEmpresaEmpresa"), IRelationCollection), "GrupoEmpresaCollectionViaGrupoEmpresaEmpresa", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathImportacionCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				' The first of three routes to ImportacionCollection, all with number 23; this one
				' goes through Apunte.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionCollection(), intermediateRelation, 17, 23, 0, Nothing, Nothing, CType(GetRelationsForField("ImportacionCollectionViaApunte"), IRelationCollection), "ImportacionCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathImportacionCollectionViaProveedor() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ProveedorEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Proveedor_")
				' Second route to ImportacionCollection, going through Proveedor with the
				' Proveedor_ alias.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionCollection(), intermediateRelation, 17, 23, 0, Nothing, Nothing, CType(GetRelationsForField("ImportacionCollectionViaProveedor"), IRelationCollection), "ImportacionCollectionViaProveedor", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathImportacionCollectionViaCliente() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ClienteEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Cliente_")
				' Third route to ImportacionCollection, going through Cliente with the Cliente_
				' alias. Its field name must match the string passed to GetRelationsForField.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionCollection(), intermediateRelation, 17, 23, 0, Nothing, Nothing, CType(GetRelationsForField("ImportacionCollectionViaCliente"), IRelationCollection), "ImportacionCollectionViaCliente", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathImportacionAplicacionCollectionViaImportacion() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ImportacionEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Importacion_")
				' Importacion is the intermediate here, and the target is
				' ImportacionAplicacionCollection with number 24.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ImportacionAplicacionCollection(), intermediateRelation, 17, 24, 0, Nothing, Nothing, CType(GetRelationsForField("ImportacionAplicacionCollectionViaImportacion"), IRelationCollection), "ImportacionAplicacionCollectionViaImportacion", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathPlanCollectionViaApunte() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.ApunteEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Apunte_")
				' Reaches PlanCollection through Apunte with 29, alongside the direct one-to-many
				' PrefetchPathPlan.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.PlanCollection(), intermediateRelation, 17, 29, 0, Nothing, Nothing, CType(GetRelationsForField("PlanCollectionViaApunte"), IRelationCollection), "PlanCollectionViaApunte", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathPlanFrecuenciaTipoCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				' Plan is the intermediate again, and the target is PlanFrecuenciaTipoCollection
				' with number 30.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection(), intermediateRelation, 17, 30, 0, Nothing, Nothing, CType(GetRelationsForField("PlanFrecuenciaTipoCollectionViaPlan"), IRelationCollection), "PlanFrecuenciaTipoCollectionViaPlan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

		Public Shared ReadOnly Property PrefetchPathProveedorCollectionViaPlan() As IPrefetchPathElement
			Get
				Dim intermediateRelation As IEntityRelation = Relations.PlanEntityUsingIdempresa
				intermediateRelation.SetAliases(String.Empty, "Plan_")
				' Last getter: it reaches ProveedorCollection through Plan with 31. Its property
				' name, ProveedorCollectionViaPlan, is distinct from the direct Proveedor path.
				Dim prefetchPathElement As IPrefetchPathElement = New PrefetchPathElement(New CysaTo.CollectionClasses.ProveedorCollection(), intermediateRelation, 17, 31, 0, Nothing, Nothing, CType(GetRelationsForField("ProveedorCollectionViaPlan"), IRelationCollection), "ProveedorCollectionViaPlan", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
				Return prefetchPathElement
			End Get
		End Property

#End Region

	End Class
End Namespace
