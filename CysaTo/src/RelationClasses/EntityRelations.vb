Imports CysaTo.HelperClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: AlarmaEntidad. </summary>
	Public Class AlarmaEntidadRelations
		''' <summary>
		''' AlarmaEntidad holds only m:1 relations, one to Alarma and one to Entidad, so each row
		''' links one Alarma to one Entidad. A new list is built on every call, so adding to it does
		''' not change later results.
		''' </summary>
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			toReturn.Add(Me.AlarmaEntityUsingIdalarma)
			toReturn.Add(Me.EntidadEntityUsingIdentidad)
			return toReturn
		End Function

#Region "Class Property Declarations"
		''' <summary>Returns a new IEntityRelation object, between AlarmaEntidadEntity and AlarmaEntity over the m:1 relation they have, using the relation between the fields: AlarmaEntidad.Idalarma - Alarma.Idalarma</summary>
		Public Overridable ReadOnly Property AlarmaEntityUsingIdalarma() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' Each access builds a new relation object. Settings made on one result, such as
				' an alias, therefore never carry over into the next.
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Alarma", false)
				' In every relation here the PK-side field comes first and the FK-side field
				' second, whichever way the relation points. Swapping them mixes up which side
				' holds the key.
				toReturn.AddEntityFieldPair(AlarmaFields.Idalarma, AlarmaEntidadFields.Idalarma)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaEntity", false)
				' The second argument is True for the entity this class describes and False for
				' the other side. Here AlarmaEntidad is also the FK side.
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaEntidadEntity", true)
				Return toReturn
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between AlarmaEntidadEntity and EntidadEntity over the m:1 relation they have, using the relation between the fields: AlarmaEntidad.Identidad - Entidad.Identidad</summary>
		Public Overridable ReadOnly Property EntidadEntityUsingIdentidad() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' The false flag goes with ManyToOne, because the start entity AlarmaEntidad is on
				' the FK side. Relations seen from the PK side use OneToMany with True.
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Entidad", false)
				toReturn.AddEntityFieldPair(EntidadFields.Identidad, AlarmaEntidadFields.Identidad)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("EntidadEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaEntidadEntity", true)
				Return toReturn
			End Get
		End Property
		
		''' <summary>
		''' Returns Nothing for any name, and subTypeEntityName is never read, because no subtype
		''' relation is defined for this entity.
		''' </summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			return Nothing
		End Function
		
		''' <summary>
		''' No supertype relation is defined, so no inheritance join is ever added from here.
		''' </summary>
		Public Overridable Function GetSuperTypeRelation() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			return Nothing
		End Function
#End Region
	End Class

	''' <summary>Implements the relations factory for the entity: AlarmaIcon. </summary>
	Public Class AlarmaIconRelations
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			toReturn.Add(Me.AlarmaEntityUsingIdalarmaIcon)
			return toReturn
		End Function

#Region "Class Property Declarations"
		''' <summary>Returns a new IEntityRelation object, between AlarmaIconEntity and AlarmaEntity over the 1:n relation they have, using the relation between the fields: AlarmaIcon.IdalarmaIcon - Alarma.IdalarmaIcon</summary>
		Public Overridable ReadOnly Property AlarmaEntityUsingIdalarmaIcon() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' This mirrors AlarmaRelations.AlarmaIconEntityUsingIdalarmaIcon: same field pair,
				' opposite type and flags. A change to one must also be made to the other, or
				' navigation from the two sides will disagree.
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Alarma", True)
				toReturn.AddEntityFieldPair(AlarmaIconFields.IdalarmaIcon, AlarmaFields.IdalarmaIcon)
				' The start entity is the PK side here, so its inheritance flag is True, matching
				' the True passed to the constructor.
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaIconEntity", true)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaEntity", false)
				Return toReturn
			End Get
		End Property
		
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			return Nothing
		End Function
		
		Public Overridable Function GetSuperTypeRelation() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			return Nothing
		End Function
#End Region
	End Class

	''' <summary>Implements the relations factory for the entity: Alarma. </summary>
	Public Class AlarmaRelations
		''' <summary>
		''' Order follows the property declarations: the one 1:n relation to AlarmaEntidad first,
		''' then the m:1 relations to AlarmaIcon, AlarmaTipo and Empresa.
		''' </summary>
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			toReturn.Add(Me.AlarmaEntidadEntityUsingIdalarma)
			toReturn.Add(Me.AlarmaIconEntityUsingIdalarmaIcon)
			toReturn.Add(Me.AlarmaTipoEntityUsingIdalarmaTipo)
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			return toReturn
		End Function

#Region "Class Property Declarations"
		''' <summary>Returns a new IEntityRelation object, between AlarmaEntity and AlarmaEntidadEntity over the 1:n relation they have, using the relation between the fields: Alarma.Idalarma - AlarmaEntidad.Idalarma</summary>
		Public Overridable ReadOnly Property AlarmaEntidadEntityUsingIdalarma() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' This is paired with AlarmaEntidadRelations.AlarmaEntityUsingIdalarma, and both
				' must keep the same field pair.
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "AlarmaEntidad", True)
				' Rows join where the values are equal. For example, an Alarma with Idalarma 5
				' owns every AlarmaEntidad row whose Idalarma is 5.
				toReturn.AddEntityFieldPair(AlarmaFields.Idalarma, AlarmaEntidadFields.Idalarma)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaEntity", true)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaEntidadEntity", false)
				Return toReturn
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between AlarmaEntity and AlarmaIconEntity over the m:1 relation they have, using the relation between the fields: Alarma.IdalarmaIcon - AlarmaIcon.IdalarmaIcon</summary>
		Public Overridable ReadOnly Property AlarmaIconEntityUsingIdalarmaIcon() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "AlarmaIcon", false)
				toReturn.AddEntityFieldPair(AlarmaIconFields.IdalarmaIcon, AlarmaFields.IdalarmaIcon)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaIconEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaEntity", true)
				Return toReturn
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between AlarmaEntity and AlarmaTipoEntity over the m:1 relation they have, using the relation between the fields: Alarma.IdalarmaTipo - AlarmaTipo.IdalarmaTipo</summary>
		Public Overridable ReadOnly Property AlarmaTipoEntityUsingIdalarmaTipo() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "AlarmaTipo", false)
				toReturn.AddEntityFieldPair(AlarmaTipoFields.IdalarmaTipo, AlarmaFields.IdalarmaTipo)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaTipoEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaEntity", true)
				Return toReturn
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between AlarmaEntity and EmpresaEntity over the m:1 relation they have, using the relation between the fields: Alarma.Idempresa - Empresa.Idempresa</summary>
		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Empresa", false)
				' Empresa is also the PK side for Apunte through a field of the same name. The two
				' relations are built separately and share no object.
				toReturn.AddEntityFieldPair(EmpresaFields.Idempresa, AlarmaFields.Idempresa)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("EmpresaEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaEntity", true)
				Return toReturn
			End Get
		End Property
		
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			return Nothing
		End Function
		
		Public Overridable Function GetSuperTypeRelation() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			return Nothing
		End Function
#End Region
	End Class

	''' <summary>Implements the relations factory for the entity: AlarmaTipo. </summary>
	Public Class AlarmaTipoRelations
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			toReturn.Add(Me.AlarmaEntityUsingIdalarmaTipo)
			return toReturn
		End Function

#Region "Class Property Declarations"
		''' <summary>Returns a new IEntityRelation object, between AlarmaTipoEntity and AlarmaEntity over the 1:n relation they have, using the relation between the fields: AlarmaTipo.IdalarmaTipo - Alarma.IdalarmaTipo</summary>
		Public Overridable ReadOnly Property AlarmaEntityUsingIdalarmaTipo() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' This mirrors AlarmaRelations.AlarmaTipoEntityUsingIdalarmaTipo, so its field
				' pair and flags must stay consistent with it.
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Alarma", True)
				toReturn.AddEntityFieldPair(AlarmaTipoFields.IdalarmaTipo, AlarmaFields.IdalarmaTipo)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaTipoEntity", true)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("AlarmaEntity", false)
				Return toReturn
			End Get
		End Property
		
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			return Nothing
		End Function
		
		Public Overridable Function GetSuperTypeRelation() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			return Nothing
		End Function
#End Region
	End Class

	''' <summary>Implements the relations factory for the entity: ApunteEstatus. </summary>
	Public Class ApunteEstatusRelations
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			toReturn.Add(Me.ApunteEntityUsingIdapunteEstatus)
			return toReturn
		End Function

#Region "Class Property Declarations"
		''' <summary>Returns a new IEntityRelation object, between ApunteEstatusEntity and ApunteEntity over the 1:n relation they have, using the relation between the fields: ApunteEstatus.IdapunteEstatus - Apunte.IdapunteEstatus</summary>
		Public Overridable ReadOnly Property ApunteEntityUsingIdapunteEstatus() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' This mirrors ApunteRelations.ApunteEstatusEntityUsingIdapunteEstatus, so its
				' field pair and flags must stay consistent with it.
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "Apunte", True)
				toReturn.AddEntityFieldPair(ApunteEstatusFields.IdapunteEstatus, ApunteFields.IdapunteEstatus)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteEstatusEntity", true)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteEntity", false)
				Return toReturn
			End Get
		End Property
		
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			return Nothing
		End Function
		
		Public Overridable Function GetSuperTypeRelation() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			return Nothing
		End Function
#End Region
	End Class

	''' <summary>Implements the relations factory for the entity: Apunte. </summary>
	Public Class ApunteRelations
		''' <summary>
		''' There are nine m:1 relations. Entidad appears twice, through IdentidadOrigen and through
		''' IdentidadDestino, so code that builds joins from this list meets the Entidad table twice
		''' and must give each join its own alias.
		''' </summary>
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Dim toReturn As New System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			toReturn.Add(Me.ApunteEstatusEntityUsingIdapunteEstatus)
			toReturn.Add(Me.ApunteTipoEntityUsingIdapunteTipo)
			toReturn.Add(Me.ClienteEntityUsingIdcliente)
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			toReturn.Add(Me.EntidadEntityUsingIdentidadOrigen)
			toReturn.Add(Me.EntidadEntityUsingIdentidadDestino)
			toReturn.Add(Me.ImportacionEntityUsingIdImpExt)
			toReturn.Add(Me.PlanEntityUsingIdplan)
			toReturn.Add(Me.ProveedorEntityUsingIdproveedor)
			return toReturn
		End Function

#Region "Class Property Declarations"
		''' <summary>Returns a new IEntityRelation object, between ApunteEntity and ApunteEstatusEntity over the m:1 relation they have, using the relation between the fields: Apunte.IdapunteEstatus - ApunteEstatus.IdapunteEstatus</summary>
		Public Overridable ReadOnly Property ApunteEstatusEntityUsingIdapunteEstatus() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "ApunteEstatus", false)
				toReturn.AddEntityFieldPair(ApunteEstatusFields.IdapunteEstatus, ApunteFields.IdapunteEstatus)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteEstatusEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteEntity", true)
				Return toReturn
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ApunteEntity and ApunteTipoEntity over the m:1 relation they have, using the relation between the fields: Apunte.IdapunteTipo - ApunteTipo.IdapunteTipo</summary>
		Public Overridable ReadOnly Property ApunteTipoEntityUsingIdapunteTipo() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "ApunteTipo", false)
				toReturn.AddEntityFieldPair(ApunteTipoFields.IdapunteTipo, ApunteFields.IdapunteTipo)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteTipoEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteEntity", true)
				Return toReturn
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ApunteEntity and ClienteEntity over the m:1 relation they have, using the relation between the fields: Apunte.Idcliente - Cliente.Idcliente</summary>
		Public Overridable ReadOnly Property ClienteEntityUsingIdcliente() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Cliente", false)
				toReturn.AddEntityFieldPair(ClienteFields.Idcliente, ApunteFields.Idcliente)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ClienteEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteEntity", true)
				Return toReturn
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ApunteEntity and EmpresaEntity over the m:1 relation they have, using the relation between the fields: Apunte.Idempresa - Empresa.Idempresa</summary>
		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Empresa", false)
				toReturn.AddEntityFieldPair(EmpresaFields.Idempresa, ApunteFields.Idempresa)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("EmpresaEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteEntity", true)
				Return toReturn
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ApunteEntity and EntidadEntity over the m:1 relation they have, using the relation between the fields: Apunte.IdentidadOrigen - Entidad.Identidad</summary>
		Public Overridable ReadOnly Property EntidadEntityUsingIdentidadOrigen() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' The distinct mapped names EntidadOrigen and EntidadDestino keep the two
				' relations to Entidad apart. Both pair their FK with the same PK field,
				' Entidad.Identidad.
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "EntidadOrigen", false)
				toReturn.AddEntityFieldPair(EntidadFields.Identidad, ApunteFields.IdentidadOrigen)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("EntidadEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteEntity", true)
				Return toReturn
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ApunteEntity and EntidadEntity over the m:1 relation they have, using the relation between the fields: Apunte.IdentidadDestino - Entidad.Identidad</summary>
		Public Overridable ReadOnly Property EntidadEntityUsingIdentidadDestino() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' The table and key field are the same as in EntidadEntityUsingIdentidadOrigen.
				' Only the FK field differs, so a query joining both needs a separate alias for
				' each side.
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "EntidadDestino", false)
				toReturn.AddEntityFieldPair(EntidadFields.Identidad, ApunteFields.IdentidadDestino)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("EntidadEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteEntity", true)
				Return toReturn
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ApunteEntity and ImportacionEntity over the m:1 relation they have, using the relation between the fields: Apunte.IdImpExt - Importacion.IdImportacion</summary>
		Public Overridable ReadOnly Property ImportacionEntityUsingIdImpExt() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Importacion", false)
				' The FK field IdImpExt does not share the PK's name IdImportacion. This pair is
				' what ties them together, not the names.
				toReturn.AddEntityFieldPair(ImportacionFields.IdImportacion, ApunteFields.IdImpExt)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ImportacionEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteEntity", true)
				Return toReturn
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ApunteEntity and PlanEntity over the m:1 relation they have, using the relation between the fields: Apunte.Idplan - Plan.Idplan</summary>
		Public Overridable ReadOnly Property PlanEntityUsingIdplan() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Plan", false)
				toReturn.AddEntityFieldPair(PlanFields.Idplan, ApunteFields.Idplan)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("PlanEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteEntity", true)
				Return toReturn
			End Get
		End Property
		''' <summary>Returns a new IEntityRelation object, between ApunteEntity and ProveedorEntity over the m:1 relation they have, using the relation between the fields: Apunte.Idproveedor - Proveedor.Idproveedor</summary>
		Public Overridable ReadOnly Property ProveedorEntityUsingIdproveedor() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				Dim toReturn As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation = New SD.LLBLGen.Pro.ORMSupportClasses.EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Proveedor", false)
				toReturn.AddEntityFieldPair(ProveedorFields.Idproveedor, ApunteFields.Idproveedor)
				toReturn.InheritanceInfoPkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ProveedorEntity", false)
				toReturn.InheritanceInfoFkSideEntity = HelperClasses.InheritanceInfoProviderSingleton.GetInstance.GetInheritanceInfo("ApunteEntity", true)
				Return toReturn
			End Get
		End Property
		
		''' <summary>
		''' Returns Nothing for every name. None of the nine relations above is an inheritance link.
		''' </summary>
		Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			return Nothing
		End Function
		
		Public Overridable Function GetSuperTypeRelation() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			return Nothing
		End Function
#End Region
	End Class

End Namespace
