Imports System
Imports System.ComponentModel
Imports System.Collections.Generic

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

Namespace RelationClasses

	
	''' <summary>
	''' Relations in which ApunteTipoEntity is the start entity. Each relation declared here has a
	''' mirror in the relations class of the other entity, with the type reversed (1:n here, m:1
	''' there). Changing a key field on one side means changing its mirror as well, or joins built
	''' from the two directions will disagree.
	''' </summary>
	Public Class ApunteTipoRelations

		''' <summary>
		''' Builds a new list on every call, and each property below also creates a new
		''' EntityRelation on every read. Callers may therefore alter what they get back without
		''' affecting other callers, at the cost of one allocation per access.
		''' </summary>
		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ApunteEntityUsingIdapunteTipo)
			toReturn.Add(Me.ConceptoApunteTipoEntityUsingIdapunteTipo)
			toReturn.Add(Me.PlanEntityUsingIdapunteTipo)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between ApunteTipoEntity and ApunteEntity over the 1:n relation they have, using the relation between the fields: ApunteTipo.IdapunteTipo - Apunte.IdapunteTipo</summary>
		Public Overridable ReadOnly Property ApunteEntityUsingIdapunteTipo() As IEntityRelation
			Get
				' The string is the name of the member on ApunteTipoEntity that holds the related
				' Apunte records. True marks the start entity, ApunteTipo, as the primary key
				' side, which is why the type is OneToMany.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Apunte", True)
				' The pair is always given as primary key field first, then foreign key field.
				' This holds whichever entity is the start side; compare the m:1 relations further
				' down, where the first field belongs to the other entity.
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ApunteTipoFields.IdapunteTipo, CysaTo.HelperClasses.ApunteFields.IdapunteTipo)
				' The True flag goes to the entity this class describes, matching the start side
				' given to the constructor. The related entity gets False.
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteTipoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteEntity", False)
				Return relation
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ApunteTipoEntity and ConceptoApunteTipoEntity over the 1:n relation they have, using the relation between the fields: ApunteTipo.IdapunteTipo - ConceptoApunteTipo.IdapunteTipo</summary>
		Public Overridable ReadOnly Property ConceptoApunteTipoEntityUsingIdapunteTipo() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "ConceptoApunteTipo", True)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ApunteTipoFields.IdapunteTipo, CysaTo.HelperClasses.ConceptoApunteTipoFields.IdapunteTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteTipoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConceptoApunteTipoEntity", False)
				Return relation
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ApunteTipoEntity and PlanEntity over the 1:n relation they have, using the relation between the fields: ApunteTipo.IdapunteTipo - Plan.IdapunteTipo</summary>
		Public Overridable ReadOnly Property PlanEntityUsingIdapunteTipo() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Plan", True)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ApunteTipoFields.IdapunteTipo, CysaTo.HelperClasses.PlanFields.IdapunteTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteTipoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", False)
				Return relation
			End Get
		End Property

		''' <summary>
		''' No entity here takes part in an inheritance hierarchy, so every name passed in gives
		''' Nothing. Callers must handle Nothing rather than expect an exception.
		''' </summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			Return Nothing		
		End Function

		''' <summary>
		''' Nothing means ApunteTipoEntity has no supertype, so no extra join to a parent table is
		''' ever added.
		''' </summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class

	
	''' <summary>
	''' Relations starting from ChangeLogAccionTipoEntity. It is only the primary key side of
	''' ChangeLog; the reverse m:1 relation is
	''' ChangeLogRelations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo.
	''' </summary>
	Public Class ChangeLogAccionTipoRelations

		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ChangeLogEntityUsingIdchangeLogAccionTipo)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between ChangeLogAccionTipoEntity and ChangeLogEntity over the 1:n relation they have, using the relation between the fields: ChangeLogAccionTipo.IdchangeLogAccionTipo - ChangeLog.IdchangeLogAccionTipo</summary>
		Public Overridable ReadOnly Property ChangeLogEntityUsingIdchangeLogAccionTipo() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "ChangeLog", True)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ChangeLogAccionTipoFields.IdchangeLogAccionTipo, CysaTo.HelperClasses.ChangeLogFields.IdchangeLogAccionTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ChangeLogAccionTipoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ChangeLogEntity", False)
				Return relation
			End Get
		End Property

		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			Return Nothing		
		End Function

		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class

	
	''' <summary>
	''' Relations starting from ChangeLogAreaEntity, mirrored by
	''' ChangeLogRelations.ChangeLogAreaEntityUsingIdchangeLogArea.
	''' </summary>
	Public Class ChangeLogAreaRelations

		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ChangeLogEntityUsingIdchangeLogArea)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between ChangeLogAreaEntity and ChangeLogEntity over the 1:n relation they have, using the relation between the fields: ChangeLogArea.IdchangeLogArea - ChangeLog.IdchangeLogArea</summary>
		Public Overridable ReadOnly Property ChangeLogEntityUsingIdchangeLogArea() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "ChangeLog", True)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ChangeLogAreaFields.IdchangeLogArea, CysaTo.HelperClasses.ChangeLogFields.IdchangeLogArea)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ChangeLogAreaEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ChangeLogEntity", False)
				Return relation
			End Get
		End Property

		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			Return Nothing		
		End Function

		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class

	
	''' <summary>
	''' ChangeLogEntity is on the foreign key side of every relation it has. Each log row points to
	''' exactly one action type, area, empresa and usuario, and nothing here points back at a log
	''' row.
	''' </summary>
	Public Class ChangeLogRelations

		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo)
			toReturn.Add(Me.ChangeLogAreaEntityUsingIdchangeLogArea)
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			toReturn.Add(Me.UsuarioEntityUsingIdusuario)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between ChangeLogEntity and ChangeLogAccionTipoEntity over the m:1 relation they have, using the relation between the fields: ChangeLog.IdchangeLogAccionTipo - ChangeLogAccionTipo.IdchangeLogAccionTipo</summary>
		Public Overridable ReadOnly Property ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo() As IEntityRelation
			Get
				' False because ChangeLog, the start entity, holds the foreign key.
				' "ChangeLogAccionTipo" is the member on ChangeLogEntity that holds the single
				' related record.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "ChangeLogAccionTipo", False)
				' The primary key field still comes first even though the start entity is
				' ChangeLog. Swapping the arguments would join the wrong columns on each side.
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ChangeLogAccionTipoFields.IdchangeLogAccionTipo, CysaTo.HelperClasses.ChangeLogFields.IdchangeLogAccionTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ChangeLogAccionTipoEntity", False)
				' Here the True flag falls on the foreign key side, because ChangeLog is the start
				' entity of this relation.
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ChangeLogEntity", True)
				Return relation
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ChangeLogEntity and ChangeLogAreaEntity over the m:1 relation they have, using the relation between the fields: ChangeLog.IdchangeLogArea - ChangeLogArea.IdchangeLogArea</summary>
		Public Overridable ReadOnly Property ChangeLogAreaEntityUsingIdchangeLogArea() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "ChangeLogArea", False)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ChangeLogAreaFields.IdchangeLogArea, CysaTo.HelperClasses.ChangeLogFields.IdchangeLogArea)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ChangeLogAreaEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ChangeLogEntity", True)
				Return relation
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ChangeLogEntity and EmpresaEntity over the m:1 relation they have, using the relation between the fields: ChangeLog.Idempresa - Empresa.Idempresa</summary>
		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Empresa", False)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.EmpresaFields.Idempresa, CysaTo.HelperClasses.ChangeLogFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ChangeLogEntity", True)
				Return relation
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ChangeLogEntity and UsuarioEntity over the m:1 relation they have, using the relation between the fields: ChangeLog.Idusuario - Usuario.Idusuario</summary>
		Public Overridable ReadOnly Property UsuarioEntityUsingIdusuario() As IEntityRelation
			Get
				' The Usuario side has no relations class in this file. This relation is only
				' reachable from ChangeLog, UsuarioCamposClienteMasterCliente is only reachable
				' from Cliente, and Empresa is only reachable from the entities that point to it.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Usuario", False)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.UsuarioFields.Idusuario, CysaTo.HelperClasses.ChangeLogFields.Idusuario)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ChangeLogEntity", True)
				Return relation
			End Get
		End Property

		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			Return Nothing		
		End Function

		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class

	
	''' <summary>
	''' ClienteEntity is the primary key side for Apunte, Plan and
	''' UsuarioCamposClienteMasterCliente, and the foreign key side for Empresa and Importacion.
	''' GetAllRelations lists the 1:n relations first, then the m:1 ones.
	''' </summary>
	Public Class ClienteRelations

		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ApunteEntityUsingIdcliente)
			toReturn.Add(Me.PlanEntityUsingIdcliente)
			toReturn.Add(Me.UsuarioCamposClienteMasterClienteEntityUsingIdcliente)
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			toReturn.Add(Me.ImportacionEntityUsingIdImpExt)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between ClienteEntity and ApunteEntity over the 1:n relation they have, using the relation between the fields: Cliente.Idcliente - Apunte.Idcliente</summary>
		Public Overridable ReadOnly Property ApunteEntityUsingIdcliente() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Apunte", True)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ClienteFields.Idcliente, CysaTo.HelperClasses.ApunteFields.Idcliente)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ClienteEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteEntity", False)
				Return relation
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ClienteEntity and PlanEntity over the 1:n relation they have, using the relation between the fields: Cliente.Idcliente - Plan.Idcliente</summary>
		Public Overridable ReadOnly Property PlanEntityUsingIdcliente() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Plan", True)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ClienteFields.Idcliente, CysaTo.HelperClasses.PlanFields.Idcliente)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ClienteEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("PlanEntity", False)
				Return relation
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ClienteEntity and UsuarioCamposClienteMasterClienteEntity over the 1:n relation they have, using the relation between the fields: Cliente.Idcliente - UsuarioCamposClienteMasterCliente.Idcliente</summary>
		Public Overridable ReadOnly Property UsuarioCamposClienteMasterClienteEntityUsingIdcliente() As IEntityRelation
			Get
				' The member name repeats the full entity name, so renaming that entity means
				' updating this string as well.
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "UsuarioCamposClienteMasterCliente", True)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ClienteFields.Idcliente, CysaTo.HelperClasses.UsuarioCamposClienteMasterClienteFields.Idcliente)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ClienteEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposClienteMasterClienteEntity", False)
				Return relation
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ClienteEntity and EmpresaEntity over the m:1 relation they have, using the relation between the fields: Cliente.Idempresa - Empresa.Idempresa</summary>
		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Empresa", False)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.EmpresaFields.Idempresa, CysaTo.HelperClasses.ClienteFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ClienteEntity", True)
				Return relation
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ClienteEntity and ImportacionEntity over the m:1 relation they have, using the relation between the fields: Cliente.IdImpExt - Importacion.IdImportacion</summary>
		Public Overridable ReadOnly Property ImportacionEntityUsingIdImpExt() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Importacion", False)
				' The two columns have different names: Cliente.IdImpExt holds the value of
				' Importacion.IdImportacion. The join depends only on this pair, not on matching
				' names.
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ImportacionFields.IdImportacion, CysaTo.HelperClasses.ClienteFields.IdImpExt)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ImportacionEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ClienteEntity", True)
				Return relation
			End Get
		End Property

		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			Return Nothing		
		End Function

		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class

	
	''' <summary>
	''' ConceptoApunteTipoEntity holds foreign keys to both ApunteTipo and Concepto. A join across
	''' it pairs each Concepto with the ApunteTipo rows it is linked to, and both of its relations
	''' are m:1.
	''' </summary>
	Public Class ConceptoApunteTipoRelations

		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			Dim toReturn As New List(Of IEntityRelation)
			' Mirrors ApunteTipoRelations.ConceptoApunteTipoEntityUsingIdapunteTipo, with the
			' start side reversed.
			toReturn.Add(Me.ApunteTipoEntityUsingIdapunteTipo)
			' Mirrors ConceptoRelations.ConceptoApunteTipoEntityUsingIdconcepto, with the start
			' side reversed.
			toReturn.Add(Me.ConceptoEntityUsingIdconcepto)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between ConceptoApunteTipoEntity and ApunteTipoEntity over the m:1 relation they have, using the relation between the fields: ConceptoApunteTipo.IdapunteTipo - ApunteTipo.IdapunteTipo</summary>
		Public Overridable ReadOnly Property ApunteTipoEntityUsingIdapunteTipo() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "ApunteTipo", False)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ApunteTipoFields.IdapunteTipo, CysaTo.HelperClasses.ConceptoApunteTipoFields.IdapunteTipo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ApunteTipoEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConceptoApunteTipoEntity", True)
				Return relation
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ConceptoApunteTipoEntity and ConceptoEntity over the m:1 relation they have, using the relation between the fields: ConceptoApunteTipo.Idconcepto - Concepto.Idconcepto</summary>
		Public Overridable ReadOnly Property ConceptoEntityUsingIdconcepto() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Concepto", False)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ConceptoFields.Idconcepto, CysaTo.HelperClasses.ConceptoApunteTipoFields.Idconcepto)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConceptoEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConceptoApunteTipoEntity", True)
				Return relation
			End Get
		End Property

		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			Return Nothing		
		End Function

		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class

	
	''' <summary>
	''' ConceptoGrupoEntity is the primary key side for Concepto and the foreign key side for
	''' Empresa. A group thus belongs to one empresa and owns many conceptos.
	''' </summary>
	Public Class ConceptoGrupoRelations

		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ConceptoEntityUsingIdconceptoGrupo)
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between ConceptoGrupoEntity and ConceptoEntity over the 1:n relation they have, using the relation between the fields: ConceptoGrupo.IdconceptoGrupo - Concepto.IdconceptoGrupo</summary>
		Public Overridable ReadOnly Property ConceptoEntityUsingIdconceptoGrupo() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Concepto", True)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ConceptoGrupoFields.IdconceptoGrupo, CysaTo.HelperClasses.ConceptoFields.IdconceptoGrupo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConceptoGrupoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConceptoEntity", False)
				Return relation
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ConceptoGrupoEntity and EmpresaEntity over the m:1 relation they have, using the relation between the fields: ConceptoGrupo.Idempresa - Empresa.Idempresa</summary>
		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Empresa", False)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.EmpresaFields.Idempresa, CysaTo.HelperClasses.ConceptoGrupoFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConceptoGrupoEntity", True)
				Return relation
			End Get
		End Property

		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			Return Nothing		
		End Function

		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class

	
	''' <summary>
	''' ConceptoEntity is reached from ConceptoGrupo by m:1 and reaches ConceptoApunteTipo by 1:n.
	''' Any path from a group to an ApunteTipo runs through both of these relations in turn.
	''' </summary>
	Public Class ConceptoRelations

		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			Dim toReturn As New List(Of IEntityRelation)
			toReturn.Add(Me.ConceptoApunteTipoEntityUsingIdconcepto)
			toReturn.Add(Me.ConceptoGrupoEntityUsingIdconceptoGrupo)
			Return toReturn
		End Function

		''' <summary>Returns a new IEntityRelation object, between ConceptoEntity and ConceptoApunteTipoEntity over the 1:n relation they have, using the relation between the fields: Concepto.Idconcepto - ConceptoApunteTipo.Idconcepto</summary>
		Public Overridable ReadOnly Property ConceptoApunteTipoEntityUsingIdconcepto() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "ConceptoApunteTipo", True)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ConceptoFields.Idconcepto, CysaTo.HelperClasses.ConceptoApunteTipoFields.Idconcepto)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConceptoEntity", True)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConceptoApunteTipoEntity", False)
				Return relation
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ConceptoEntity and ConceptoGrupoEntity over the m:1 relation they have, using the relation between the fields: Concepto.IdconceptoGrupo - ConceptoGrupo.IdconceptoGrupo</summary>
		Public Overridable ReadOnly Property ConceptoGrupoEntityUsingIdconceptoGrupo() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "ConceptoGrupo", False)
				relation.AddEntityFieldPair(CysaTo.HelperClasses.ConceptoGrupoFields.IdconceptoGrupo, CysaTo.HelperClasses.ConceptoFields.IdconceptoGrupo)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConceptoGrupoEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConceptoEntity", True)
				Return relation
			End Get
		End Property

		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			Return Nothing		
		End Function

		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class

	
	''' <summary>
	''' ConfigSistemaEntity takes part in no relation. GetAllRelations returns an empty list rather
	''' than Nothing, so callers can loop over the result without a null check.
	''' </summary>
	Public Class ConfigSistemaRelations

		Public Overridable Function GetAllRelations() As List(Of IEntityRelation)
			Dim toReturn As New List(Of IEntityRelation)
			Return toReturn
		End Function

		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
			Return Nothing		
		End Function

		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class


End Namespace
