' Turns an entity or typed view identifier into a set of field objects for that type. For
' entities, CreateEntityFieldsObject maps each EntityType value to the entity's name string and
' asks the shared field info provider to build the fields, passing it the shared inheritance and
' persistence providers. CreateFields does the same from a name and returns a plain array. For
' typed views, CreateTypedViewEntityFieldsObject hands off to one private builder per view, and
' each builder allocates a fixed-size EntityFields and fills it slot by slot from
' EntityFieldFactory.Create. No state is kept here, and the providers are read from their
' GetInstance singletons on every call.
Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Namespace FactoryClasses
	''' <summary>Factory to create EntityFields and TypedViewFields objects.</summary>
	Public Class EntityFieldsFactory
		''' <summary>
		''' Private so the class cannot be instantiated; all of its members are Shared.
		''' </summary>
		Private Sub New()
		End Sub
#Region "Related classes section"
		''' <summary>Creates a new EntityFields for the given entity type, related to the EntityType value passed in.</summary>
		''' <param name="relatedEntityType">EntityType value for the related entity.</param>
		''' <returns>a new IEntityFields object</returns>
		Public Shared Function CreateEntityFieldsObject(ByVal relatedEntityType As EntityType) As IEntityFields
			' Stays Nothing if the EntityType value matches no Case below, so an unlisted value
			' returns Nothing instead of raising an error, and callers need to check for it.
			Dim toReturn As IEntityFields = Nothing
			' The three providers are fetched from their singletons on every call, and the same
			' instances are passed to whichever Case matches.
			Dim inheritanceInfoProvider As IInheritanceInfoProvider = InheritanceInfoProviderSingleton.GetInstance()
			Dim fieldInfoProvider As IFieldInfoProvider = FieldInfoProviderSingleton.GetInstance()
			Dim persistenceInfoProvider As IPersistenceInfoProvider = PersistenceInfoProviderSingleton.GetInstance()
			' Each Case passes the enum member's own name as a string; for example,
			' EntityType.ClienteEntity passes "ClienteEntity". That string must match the name the
			' field info provider knows the entity by. An EntityType member with no Case here
			' falls through the Select and yields Nothing.
			Select Case relatedEntityType
				Case EntityType.AlarmaEntity
					' The arguments go in this order: the inheritance provider, the persistence
					' provider, then the entity name. Every Case below uses the same order and
					' differs only in the name.
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "AlarmaEntity")
				Case EntityType.AlarmaEntidadEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "AlarmaEntidadEntity")
				Case EntityType.AlarmaIconEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "AlarmaIconEntity")
				Case EntityType.AlarmaTipoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "AlarmaTipoEntity")
				Case EntityType.ApunteEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ApunteEntity")
				Case EntityType.ApunteEstatusEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ApunteEstatusEntity")
				Case EntityType.ApunteTipoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ApunteTipoEntity")
				Case EntityType.ChangeLogEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ChangeLogEntity")
				Case EntityType.ChangeLogAccionTipoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ChangeLogAccionTipoEntity")
				Case EntityType.ChangeLogAreaEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ChangeLogAreaEntity")
				Case EntityType.ClienteEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ClienteEntity")
				Case EntityType.ConceptoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ConceptoEntity")
				Case EntityType.ConceptoApunteTipoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ConceptoApunteTipoEntity")
				Case EntityType.ConceptoGrupoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ConceptoGrupoEntity")
				Case EntityType.ConfigSistemaEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ConfigSistemaEntity")
				Case EntityType.ConfigUsuarioEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ConfigUsuarioEntity")
				Case EntityType.DiaNoLaborableMasterEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "DiaNoLaborableMasterEntity")
				Case EntityType.EmpresaEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "EmpresaEntity")
				Case EntityType.EmpresaUsuarioEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "EmpresaUsuarioEntity")
				Case EntityType.EntidadEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "EntidadEntity")
				Case EntityType.EntidadTipoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "EntidadTipoEntity")
				Case EntityType.GrupoEmpresaEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "GrupoEmpresaEntity")
				Case EntityType.GrupoEmpresaEmpresaEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "GrupoEmpresaEmpresaEntity")
				Case EntityType.ImportacionEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ImportacionEntity")
				Case EntityType.ImportacionAplicacionEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ImportacionAplicacionEntity")
				Case EntityType.ImportacionCampoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ImportacionCampoEntity")
				Case EntityType.ImportacionCampoTipoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ImportacionCampoTipoEntity")
				Case EntityType.ImportacionTipoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ImportacionTipoEntity")
				Case EntityType.InfoSistemaEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "InfoSistemaEntity")
				Case EntityType.PlanEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "PlanEntity")
				Case EntityType.PlanFrecuenciaTipoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "PlanFrecuenciaTipoEntity")
				Case EntityType.ProveedorEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "ProveedorEntity")
				Case EntityType.UsuarioEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioEntity")
				Case EntityType.UsuarioCamposClienteMasterEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioCamposClienteMasterEntity")
				Case EntityType.UsuarioCamposClienteMasterClienteEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioCamposClienteMasterClienteEntity")
				Case EntityType.UsuarioCamposEmpresaMasterEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioCamposEmpresaMasterEntity")
				Case EntityType.UsuarioCamposEmpresaMasterEmpresaEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioCamposEmpresaMasterEmpresaEntity")
				Case EntityType.UsuarioCamposEntidadBancoMasterEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioCamposEntidadBancoMasterEntity")
				Case EntityType.UsuarioCamposEntidadBancoMasterEntidadEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioCamposEntidadBancoMasterEntidadEntity")
				Case EntityType.UsuarioCamposEntidadCajaMasterEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioCamposEntidadCajaMasterEntity")
				Case EntityType.UsuarioCamposEntidadCajaMasterEntidadEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioCamposEntidadCajaMasterEntidadEntity")
				Case EntityType.UsuarioCamposProveedorMasterEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioCamposProveedorMasterEntity")
				Case EntityType.UsuarioCamposProveedorMasterProveedorEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioCamposProveedorMasterProveedorEntity")
				Case EntityType.UsuarioGrupoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioGrupoEntity")
				Case EntityType.UsuarioGrupoUsuarioPermisoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioGrupoUsuarioPermisoEntity")
				Case EntityType.UsuarioPermisoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioPermisoEntity")
				Case EntityType.UsuarioUsuarioGrupoEntity
					toReturn = fieldInfoProvider.GetEntityFields(inheritanceInfoProvider, persistenceInfoProvider, "UsuarioUsuarioGrupoEntity")
			End Select
			' Returns the provider's result for the matched name, or the initial Nothing when no
			' Case matched.
			Return toReturn
		End Function
		''' <summary>Creates new entity fields for an entity of the type specified.</summary>
		''' <param name="entityName">Name of the entity to create the fields for.</param>
		''' <returns>A new array of empty entityfields for the type specified.</returns>
		Friend Shared Function CreateFields(ByVal entityName As String) As IEntityFieldCore()
			' Unlike CreateEntityFieldsObject, this takes the entity name directly, passes no
			' inheritance provider and returns a bare IEntityFieldCore array instead of an
			' IEntityFields object. The name is forwarded unchanged, so it must be one the field
			' info provider knows, such as "AlarmaEntity". Being Friend, it is callable only from
			' within this assembly.
			Dim fieldInfoProvider As IFieldInfoProvider = FieldInfoProviderSingleton.GetInstance()
			Dim persistenceInfoProvider As IPersistenceInfoProvider = PersistenceInfoProviderSingleton.GetInstance()
			Return fieldInfoProvider.GetEntityFieldsArray(entityName, persistenceInfoProvider)
		End Function
#End Region
#Region "Related typed views"
		''' <summary>Creates a new TypedViewFields for the given typed view, related to the EntityType value passed in.</summary>
		''' <param name="relatedTypedViewType">TypedViewType value for the related typed view.</param>
		''' <returns>a new IEntityFields object</returns>
		Public Shared Function CreateTypedViewEntityFieldsObject(ByVal relatedTypedViewType As TypedViewType) As IEntityFields
			' Stays Nothing when the TypedViewType value is not one of the three handled below.
			Dim toReturn As IEntityFields = Nothing
			' Each typed view has its own builder because the field count and the field index enum
			' differ per view: 9 fields for ViewConcepto, 4 for ViewConceptoApunteTipo and 11 for
			' ViewEntidadTesoreriaDiara.
			Select Case relatedTypedViewType
				Case TypedViewType.ViewConceptoTypedView
					toReturn = CreateViewConceptoTypedViewEntityFields()
				Case TypedViewType.ViewConceptoApunteTipoTypedView
					toReturn = CreateViewConceptoApunteTipoTypedViewEntityFields()
				Case TypedViewType.ViewEntidadTesoreriaDiaraTypedView
					toReturn = CreateViewEntidadTesoreriaDiaraTypedViewEntityFields()
			End Select
			Return toReturn
		End Function
		''' <summary>
		''' Creates an EntityFields with nine slots, no inheritance provider and the field indexes
		''' registered under "TypedView". It then fills each slot i with the field whose
		''' ViewConceptoFieldIndex value is i.
		''' </summary>
		Private Shared Function CreateViewConceptoTypedViewEntityFields() As IEntityFields
			' __LLBLGENPRO_USER_CODE_REGION_START ViewConceptoTypedViewFields_Creation
			' __LLBLGENPRO_USER_CODE_REGION_END
			Dim toReturn As IEntityFields = New EntityFields(9, Nothing, FieldInfoProviderSingleton.GetInstance().GetFieldIndexes("TypedView"))
			Dim i As Integer = 0
			' The upper bound 8 is the last of the nine slots (0 through 8). It must stay equal to
			' the count passed to EntityFields minus one, so that every slot is filled exactly
			' once. The cast below assumes ViewConceptoFieldIndex members are numbered 0 to 8 in
			' the same order as the slots.
			Do While i <= 8
				' CType turns the integer into the enum value without checking that such a member
				' exists, so the slot position and the field index value are always the same
				' number.
				toReturn(i) = EntityFieldFactory.Create(CType(i, ViewConceptoFieldIndex))
				i=i + 1
			Loop
			' __LLBLGENPRO_USER_CODE_REGION_START ViewConceptoTypedViewFields_CreationEnd
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function
		''' <summary>
		''' Follows the same pattern as the ViewConcepto builder, with four slots filled from
		''' ViewConceptoApunteTipoFieldIndex values 0 to 3.
		''' </summary>
		Private Shared Function CreateViewConceptoApunteTipoTypedViewEntityFields() As IEntityFields
			' __LLBLGENPRO_USER_CODE_REGION_START ViewConceptoApunteTipoTypedViewFields_Creation
			' __LLBLGENPRO_USER_CODE_REGION_END
			Dim toReturn As IEntityFields = New EntityFields(4, Nothing, FieldInfoProviderSingleton.GetInstance().GetFieldIndexes("TypedView"))
			Dim i As Integer = 0
			' The bound 3 is the four slots minus one, so change it together with the count passed
			' to EntityFields.
			Do While i <= 3
				' Slot i receives the field for ViewConceptoApunteTipoFieldIndex value i; for
				' example, i = 2 fills the third slot with the enum's member numbered 2.
				toReturn(i) = EntityFieldFactory.Create(CType(i, ViewConceptoApunteTipoFieldIndex))
				i=i + 1
			Loop
			' __LLBLGENPRO_USER_CODE_REGION_START ViewConceptoApunteTipoTypedViewFields_CreationEnd
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function
		''' <summary>
		''' Follows the same pattern with eleven slots, filled from
		''' ViewEntidadTesoreriaDiaraFieldIndex values 0 to 10.
		''' </summary>
		Private Shared Function CreateViewEntidadTesoreriaDiaraTypedViewEntityFields() As IEntityFields
			' __LLBLGENPRO_USER_CODE_REGION_START ViewEntidadTesoreriaDiaraTypedViewFields_Creation
			' __LLBLGENPRO_USER_CODE_REGION_END
			Dim toReturn As IEntityFields = New EntityFields(11, Nothing, FieldInfoProviderSingleton.GetInstance().GetFieldIndexes("TypedView"))
			Dim i As Integer = 0
			' The bound 10 is the eleven slots minus one, so the loop runs eleven times, for i = 0
			' through 10.
			Do While i <= 10
				' Slot 0 gets the enum member numbered 0 and slot 10 gets the member numbered 10,
				' so the slot order follows the enum's numbering.
				toReturn(i) = EntityFieldFactory.Create(CType(i, ViewEntidadTesoreriaDiaraFieldIndex))
				i=i + 1
			Loop
			' __LLBLGENPRO_USER_CODE_REGION_START ViewEntidadTesoreriaDiaraTypedViewFields_CreationEnd
			' __LLBLGENPRO_USER_CODE_REGION_END
			Return toReturn
		End Function
#End Region
	End Class
End Namespace
