' Describes, for the ORM, how an Empresa row links to rows in seventeen other entities, every link
' one-to-many and matched on the Idempresa field of both sides. Each property builds a new
' EntityRelation, adds a single field pair, attaches inheritance info fetched from the shared
' InheritanceInfoProviderSingleton, and returns it. GetAllRelations reads every property in turn
' to gather the full set. The class keeps no fields, so instances are interchangeable and its
' members can be called in any order. The subtype and supertype lookups give callers no relation
' to follow.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: Empresa. </summary>
	Public Class EmpresaRelations

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Creates all relations of this entity</summary>
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			' Seventeen one-to-many links in the order of the properties below. Each call builds
			' seventeen new relation objects.
			Dim toReturn As System.Collections.Generic.List(Of IEntityRelation) = New System.Collections.Generic.List(Of IEntityRelation)()
			' Index 0 is Alarma and each line adds one entry, so after the seventeenth Add the
			' Count is 17. A new relation property must also be added here, or callers of
			' GetAllRelations will not receive it.
			toReturn.Add(Me.AlarmaEntityUsingIdempresa)
			toReturn.Add(Me.ApunteEntityUsingIdempresa)
			toReturn.Add(Me.ChangeLogEntityUsingIdempresa)
			toReturn.Add(Me.ClienteEntityUsingIdempresa)
			toReturn.Add(Me.ConceptoGrupoEntityUsingIdempresa)
			toReturn.Add(Me.DiaNoLaborableMasterEntityUsingIdempresa)
			toReturn.Add(Me.EmpresaUsuarioEntityUsingIdempresa)
			toReturn.Add(Me.EntidadEntityUsingIdempresa)
			toReturn.Add(Me.GrupoEmpresaEmpresaEntityUsingIdempresa)
			toReturn.Add(Me.ImportacionEntityUsingIdempresa)
			toReturn.Add(Me.PlanEntityUsingIdempresa)
			toReturn.Add(Me.ProveedorEntityUsingIdempresa)
			toReturn.Add(Me.UsuarioCamposClienteMasterEntityUsingIdempresa)
			toReturn.Add(Me.UsuarioCamposEmpresaMasterEmpresaEntityUsingIdempresa)
			toReturn.Add(Me.UsuarioCamposEntidadBancoMasterEntityUsingIdempresa)
			toReturn.Add(Me.UsuarioCamposEntidadCajaMasterEntityUsingIdempresa)
			toReturn.Add(Me.UsuarioCamposProveedorMasterEntityUsingIdempresa)
			' The caller gets a list built for this call alone, so adding to or removing from it
			' changes nothing in this class or in lists returned by other calls.
			return toReturn
		End Function

		''' <summary>
		''' Every property in this class has one shape. Empresa is the start and primary-key side
		''' (True), the related table holds the foreign key, and both sides pair on Idempresa. Each
		''' read builds a fresh relation, so an alias set on one does not reach another.
		''' </summary>
		Public Overridable ReadOnly Property AlarmaEntityUsingIdempresa() As IEntityRelation
			Get
				' The compiler does not check this name string, unlike the EmpresaFields and
				' AlarmaFields members on the next line, so a misspelling here does not stop the
				' build.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Alarma", True)
				' The primary-key field comes first and the foreign-key field second.
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, AlarmaFields.Idempresa)
				' The inheritance flag is True for the start entity, Empresa, and False for the
				' related one. The foreign-key-side relations in the other classes invert this.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				' Both lookups go through GetInstance on every read, so each new relation asks the
				' shared provider again instead of reusing a value kept in this class.
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("AlarmaEntity", False)
				' Nothing here caches the relation. A caller that wants the same relation object
				' across several queries must keep the returned reference itself.
				return relation
			End Get
		End Property


		''' <summary>
		''' One company to many Apunte rows. An inner join through this relation drops companies
		''' with no Apunte rows, and a left join keeps them.
		''' </summary>
		Public Overridable ReadOnly Property ApunteEntityUsingIdempresa() As IEntityRelation
			Get
				' This getter differs from the Alarma one only in the entity name and field class.
				' For a company with Idempresa 7, the pair matches every Apunte row whose
				' Idempresa is 7.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Apunte", True)
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, ApunteFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteEntity", False)
				return relation
			End Get
		End Property


		''' <summary>
		''' The getter changes no state in this class, so it can be read at any time, before or
		''' after GetAllRelations, with the same result shape.
		''' </summary>
		Public Overridable ReadOnly Property ChangeLogEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "ChangeLog", True)
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, ChangeLogFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ChangeLogEntity", False)
				return relation
			End Get
		End Property


		''' <summary>
		''' Cliente, like every other relation here, refers to EmpresaFields.Idempresa once. The
		''' file holds seventeen such references, and a renamed key field on Empresa touches all of
		''' them.
		''' </summary>
		Public Overridable ReadOnly Property ClienteEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Cliente", True)
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, ClienteFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ClienteEntity", False)
				return relation
			End Get
		End Property


		Public Overridable ReadOnly Property ConceptoGrupoEntityUsingIdempresa() As IEntityRelation
			Get
				' Only one AddEntityFieldPair call is made, so the join condition is the single
				' equality ConceptoGrupo.Idempresa = Empresa.Idempresa.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "ConceptoGrupo", True)
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, ConceptoGrupoFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConceptoGrupoEntity", False)
				return relation
			End Get
		End Property


		''' <summary>
		''' Reverse of DiaNoLaborableMasterRelations.EmpresaEntityUsingIdempresa, which declares the
		''' same field pair one-to-one from the foreign-key side; change both together.
		''' </summary>
		Public Overridable ReadOnly Property DiaNoLaborableMasterEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "DiaNoLaborableMaster", True)
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, DiaNoLaborableMasterFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				' The provider is asked by a string name. Renaming DiaNoLaborableMasterEntity
				' would therefore not be flagged by the compiler at this line.
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("DiaNoLaborableMasterEntity", False)
				return relation
			End Get
		End Property


		''' <summary>
		''' Reverse of EmpresaUsuarioRelations.EmpresaEntityUsingIdempresa. The two share one field
		''' pair and must change together.
		''' </summary>
		Public Overridable ReadOnly Property EmpresaUsuarioEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "EmpresaUsuario", True)
				' Empresa is the primary-key side, so each EmpresaUsuario row, holding one
				' Idempresa value, ties to at most one company through this pair.
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, EmpresaUsuarioFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaUsuarioEntity", False)
				return relation
			End Get
		End Property


		Public Overridable ReadOnly Property EntidadEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Entidad", True)
				' Entidad is matched on the same field name as every other relation. Only the
				' FK-side field class changes from one property to the next.
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, EntidadFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EntidadEntity", False)
				return relation
			End Get
		End Property


		''' <summary>
		''' GrupoEmpresaEmpresa is joined on Idempresa alone, and no other key it holds is part of
		''' this relation.
		''' </summary>
		Public Overridable ReadOnly Property GrupoEmpresaEmpresaEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "GrupoEmpresaEmpresa", True)
				' Because the pair uses GrupoEmpresaEmpresaFields.Idempresa, the join yields one
				' result row per GrupoEmpresaEmpresa row that carries the company's Idempresa.
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, GrupoEmpresaEmpresaFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("GrupoEmpresaEmpresaEntity", False)
				return relation
			End Get
		End Property


		''' <summary>
		''' A company can own any number of Importacion rows through Idempresa, including none.
		''' </summary>
		Public Overridable ReadOnly Property ImportacionEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Importacion", True)
				' A company with no Importacion rows still appears as the PK side. Whether it
				' appears in a result depends on the join type the caller picks.
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, ImportacionFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionEntity", False)
				return relation
			End Get
		End Property


		Public Overridable ReadOnly Property PlanEntityUsingIdempresa() As IEntityRelation
			Get
				' Suppose there are two companies, with Idempresa 1 and 2, and Plan rows carrying
				' 1, 1 and 2. The join then pairs company 1 with two Plan rows and company 2 with
				' one.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Plan", True)
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, PlanFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", False)
				return relation
			End Get
		End Property


		''' <summary>
		''' Reading this property gives the same kind of relation as index 11 of the GetAllRelations
		''' list, but as a separate object.
		''' </summary>
		Public Overridable ReadOnly Property ProveedorEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "Proveedor", True)
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, ProveedorFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProveedorEntity", False)
				return relation
			End Get
		End Property


		''' <summary>
		''' The five UsuarioCampos relations below each link to the company by Idempresa alone.
		''' </summary>
		Public Overridable ReadOnly Property UsuarioCamposClienteMasterEntityUsingIdempresa() As IEntityRelation
			Get
				' The five UsuarioCampos relations start at index 12 of the GetAllRelations list,
				' in the order they appear in this file.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "UsuarioCamposClienteMaster", True)
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, UsuarioCamposClienteMasterFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposClienteMasterEntity", False)
				return relation
			End Get
		End Property


		Public Overridable ReadOnly Property UsuarioCamposEmpresaMasterEmpresaEntityUsingIdempresa() As IEntityRelation
			Get
				' The related entity name repeats Empresa, but the pair still runs from
				' Empresa.Idempresa to the Idempresa field of UsuarioCamposEmpresaMasterEmpresa,
				' not back to Empresa itself.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "UsuarioCamposEmpresaMasterEmpresa", True)
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, UsuarioCamposEmpresaMasterEmpresaFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposEmpresaMasterEmpresaEntity", False)
				return relation
			End Get
		End Property


		Public Overridable ReadOnly Property UsuarioCamposEntidadBancoMasterEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "UsuarioCamposEntidadBancoMaster", True)
				' The Banco and Caja variants differ only in their entity names and field classes.
				' Both match on Idempresa, so one company can own rows in each.
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, UsuarioCamposEntidadBancoMasterFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposEntidadBancoMasterEntity", False)
				return relation
			End Get
		End Property


		Public Overridable ReadOnly Property UsuarioCamposEntidadCajaMasterEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "UsuarioCamposEntidadCajaMaster", True)
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, UsuarioCamposEntidadCajaMasterFields.Idempresa)
				' The PK-side lookup is the same call with the same arguments in all seventeen
				' getters; only the FK-side entity name differs.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposEntidadCajaMasterEntity", False)
				return relation
			End Get
		End Property


		Public Overridable ReadOnly Property UsuarioCamposProveedorMasterEntityUsingIdempresa() As IEntityRelation
			Get
				' This is the last entry added by GetAllRelations, at index 16.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToMany, "UsuarioCamposProveedorMaster", True)
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, UsuarioCamposProveedorMasterFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", True)
				' The False flag marks UsuarioCamposProveedorMasterEntity as the related side,
				' consistent with every other FK-side lookup in this class.
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposProveedorMasterEntity", False)
				return relation
			End Get
		End Property

		''' <summary>Returns the relation to the given subtype, if any.</summary>
		Public Overridable Function GetSubTypeRelation(subTypeEntityName As String) As IEntityRelation
			' Empresa has no inheritance hierarchy here, so both lookups return Nothing whatever
			' the name.
			Return Nothing
		End Function

		''' <summary>Returns the relation to the supertype, if any.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			' Callers must check for Nothing before using the result, since this method never
			' returns a relation.
			Return Nothing
		End Function

	End Class
End Namespace
