Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: Entidad.</summary>
	Public Class EntidadRelations

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Gets all relations of the EntidadEntity as a list of IEntityRelation objects.</summary>
		''' <returns>a list of IEntityRelation objects</returns>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			' Builds a new list, and new relation objects, on every call, so callers may change
			' what they get without affecting other callers. The order follows the property
			' declarations. A relation defined below but not added here is reachable only through
			' its property.
			Dim toReturn As List(Of IEntityRelation) = New List(Of IEntityRelation)()
			toReturn.Add(Me.AlarmaEntidadEntityUsingIdentidad)
			' Apunte links to Entidad twice, through IdentidadOrigen and through IdentidadDestino,
			' so both relations appear here and each keeps its own mapped name.
			toReturn.Add(Me.ApunteEntityUsingIdentidadOrigen)
			toReturn.Add(Me.ApunteEntityUsingIdentidadDestino)
			toReturn.Add(Me.PlanEntityUsingIdentidadDestino)
			toReturn.Add(Me.UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdentidad)
			toReturn.Add(Me.UsuarioCamposEntidadCajaMasterEntidadEntityUsingIdentidad)
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			toReturn.Add(Me.EntidadTipoEntityUsingIdentidadTipo)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between EntidadEntity and AlarmaEntidadEntity over the 1:n relation they have, using the relation between the fields: Entidad.Identidad - AlarmaEntidad.Identidad</summary>
		Public Overridable ReadOnly Property AlarmaEntidadEntityUsingIdentidad() As IEntityRelation
			Get
				' A new relation is created on each read. OneToMany with True marks Entidad, the
				' start entity, as the primary-key side, and "AlarmaEntidad" is the name the
				' related collection is mapped under.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "AlarmaEntidad", True)
				' The primary-key field always comes first and the foreign-key field second.
				relation.AddEntityFieldPair(EntidadFields.Identidad, AlarmaEntidadFields.Identidad)
				' In this class the flag is True for EntidadEntity on whichever side it sits, and
				' False for the other entity.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("AlarmaEntidadEntity", False)
				Return relation
			End Get
		End Property

		''' <summary>Returns a new IEntityRelation object, between EntidadEntity and ApunteEntity over the 1:n relation they have, using the relation between the fields: Entidad.Identidad - Apunte.IdentidadOrigen</summary>
		Public Overridable ReadOnly Property ApunteEntityUsingIdentidadOrigen() As IEntityRelation
			Get
				' The mapped name "Apunte_" differs from "Apunte" in
				' ApunteEntityUsingIdentidadDestino. Both point at ApunteEntity, so the two names
				' must stay distinct to keep the origin and destination collections apart.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Apunte_", True)
				relation.AddEntityFieldPair(EntidadFields.Identidad, ApunteFields.IdentidadOrigen)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteEntity", False)
				Return relation
			End Get
		End Property

		''' <summary>Returns a new IEntityRelation object, between EntidadEntity and ApunteEntity over the 1:n relation they have, using the relation between the fields: Entidad.Identidad - Apunte.IdentidadDestino</summary>
		Public Overridable ReadOnly Property ApunteEntityUsingIdentidadDestino() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Apunte", True)
				relation.AddEntityFieldPair(EntidadFields.Identidad, ApunteFields.IdentidadDestino)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteEntity", False)
				Return relation
			End Get
		End Property

		''' <summary>Returns a new IEntityRelation object, between EntidadEntity and PlanEntity over the 1:n relation they have, using the relation between the fields: Entidad.Identidad - Plan.IdentidadDestino</summary>
		Public Overridable ReadOnly Property PlanEntityUsingIdentidadDestino() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Plan", True)
				relation.AddEntityFieldPair(EntidadFields.Identidad, PlanFields.IdentidadDestino)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", False)
				Return relation
			End Get
		End Property

		''' <summary>Returns a new IEntityRelation object, between EntidadEntity and UsuarioCamposEntidadBancoMasterEntidadEntity over the 1:n relation they have, using the relation between the fields: Entidad.Identidad - UsuarioCamposEntidadBancoMasterEntidad.Identidad</summary>
		Public Overridable ReadOnly Property UsuarioCamposEntidadBancoMasterEntidadEntityUsingIdentidad() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "UsuarioCamposEntidadBancoMasterEntidad", True)
				relation.AddEntityFieldPair(EntidadFields.Identidad, UsuarioCamposEntidadBancoMasterEntidadFields.Identidad)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposEntidadBancoMasterEntidadEntity", False)
				Return relation
			End Get
		End Property

		''' <summary>Returns a new IEntityRelation object, between EntidadEntity and UsuarioCamposEntidadCajaMasterEntidadEntity over the 1:n relation they have, using the relation between the fields: Entidad.Identidad - UsuarioCamposEntidadCajaMasterEntidad.Identidad</summary>
		Public Overridable ReadOnly Property UsuarioCamposEntidadCajaMasterEntidadEntityUsingIdentidad() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "UsuarioCamposEntidadCajaMasterEntidad", True)
				relation.AddEntityFieldPair(EntidadFields.Identidad, UsuarioCamposEntidadCajaMasterEntidadFields.Identidad)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposEntidadCajaMasterEntidadEntity", False)
				Return relation
			End Get
		End Property

		''' <summary>Returns a new IEntityRelation object, between EntidadEntity and EmpresaEntity over the m:1 relation they have, using the relation between the fields: Entidad.Idempresa - Empresa.Idempresa</summary>
		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As IEntityRelation
			Get
				' ManyToOne with False means Entidad is the foreign-key side here, and "Empresa"
				' names the single related company.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Empresa", False)
				' Empresa's key is passed first, even though the summary lists the Entidad field
				' first. Swapping them would make Entidad.Idempresa the primary-key side.
				relation.AddEntityFieldPair(EmpresaFields.Idempresa, EntidadFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				' Entidad keeps the True flag while on the foreign-key side, because it is still
				' the start entity.
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadEntity", True)
				Return relation
			End Get
		End Property

		''' <summary>Returns a new IEntityRelation object, between EntidadEntity and EntidadTipoEntity over the m:1 relation they have, using the relation between the fields: Entidad.IdentidadTipo - EntidadTipo.IdentidadTipo</summary>
		Public Overridable ReadOnly Property EntidadTipoEntityUsingIdentidadTipo() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "EntidadTipo", False)
				relation.AddEntityFieldPair(EntidadTipoFields.IdentidadTipo, EntidadFields.IdentidadTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadTipoEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadEntity", True)
				Return relation
			End Get
		End Property

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			' Always returns Nothing, whatever name is passed, so callers must handle Nothing.
			Return Nothing
		End Function

		''' <summary>stub, not used in this entity, only for TargetPerEntity entities.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class
End Namespace
