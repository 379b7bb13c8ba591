' Maps an EntityType value to its matching entity factory and asks that factory for a new entity
' instance. A Select Case picks the factory, and a single Create call at the end builds the entity
' from whichever factory was chosen. EntityFactoryFactory calls Create for every EntityType value
' in its shared constructor. It also calls it per lookup by enum value, using only the runtime
' type of the returned entity to find the cached factory.
Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses
Namespace FactoryClasses
	''' <summary>General Factory for Entity objects. Depending on input parameter, it will return an instance of the request Entity class.</summary>
	<Serializable()> _
	Public Class GeneralEntityFactory

		''' <summary>Initializes an instance of the requested Entity class and returns it</summary>
		''' <param name="entityTypeToCreate">Type of the entity to create an instance of.</param>
		''' <returns>ready to use Entity instance ready for use</returns>
		Public Shared Function Create(ByVal entityTypeToCreate As EntityType) As IEntity
			' Stays Nothing unless one of the cases below matches; the check after the Select
			' relies on that.
			Dim toReturn As IEntityFactory = Nothing
			' Each case pairs one EntityType member with its own factory class, e.g.
			' EntityType.ClienteEntity picks a new ClienteEntityFactory, whose Create then yields
			' the entity. A value with no case leaves toReturn as Nothing. EntityFactoryFactory
			' calls GetType on every result of Create for each EntityType value, so each enum
			' member needs a case here.
			Select Case entityTypeToCreate
				Case EntityType.AlarmaEntity
					toReturn = New AlarmaEntityFactory()
				Case EntityType.AlarmaEntidadEntity
					toReturn = New AlarmaEntidadEntityFactory()
				Case EntityType.AlarmaIconEntity
					toReturn = New AlarmaIconEntityFactory()
				Case EntityType.AlarmaTipoEntity
					toReturn = New AlarmaTipoEntityFactory()
				Case EntityType.ApunteEntity
					toReturn = New ApunteEntityFactory()
				Case EntityType.ApunteEstatusEntity
					toReturn = New ApunteEstatusEntityFactory()
				Case EntityType.ApunteTipoEntity
					toReturn = New ApunteTipoEntityFactory()
				Case EntityType.ChangeLogEntity
					toReturn = New ChangeLogEntityFactory()
				Case EntityType.ChangeLogAccionTipoEntity
					toReturn = New ChangeLogAccionTipoEntityFactory()
				Case EntityType.ChangeLogAreaEntity
					toReturn = New ChangeLogAreaEntityFactory()
				Case EntityType.ClienteEntity
					toReturn = New ClienteEntityFactory()
				Case EntityType.ConceptoEntity
					toReturn = New ConceptoEntityFactory()
				Case EntityType.ConceptoApunteTipoEntity
					toReturn = New ConceptoApunteTipoEntityFactory()
				Case EntityType.ConceptoGrupoEntity
					toReturn = New ConceptoGrupoEntityFactory()
				Case EntityType.ConfigSistemaEntity
					toReturn = New ConfigSistemaEntityFactory()
				Case EntityType.ConfigUsuarioEntity
					toReturn = New ConfigUsuarioEntityFactory()
				Case EntityType.DiaNoLaborableMasterEntity
					toReturn = New DiaNoLaborableMasterEntityFactory()
				Case EntityType.EmpresaEntity
					toReturn = New EmpresaEntityFactory()
				Case EntityType.EmpresaUsuarioEntity
					toReturn = New EmpresaUsuarioEntityFactory()
				Case EntityType.EntidadEntity
					toReturn = New EntidadEntityFactory()
				Case EntityType.EntidadTipoEntity
					toReturn = New EntidadTipoEntityFactory()
				Case EntityType.GrupoEmpresaEntity
					toReturn = New GrupoEmpresaEntityFactory()
				Case EntityType.GrupoEmpresaEmpresaEntity
					toReturn = New GrupoEmpresaEmpresaEntityFactory()
				Case EntityType.ImportacionEntity
					toReturn = New ImportacionEntityFactory()
				Case EntityType.ImportacionAplicacionEntity
					toReturn = New ImportacionAplicacionEntityFactory()
				Case EntityType.ImportacionCampoEntity
					toReturn = New ImportacionCampoEntityFactory()
				Case EntityType.ImportacionCampoTipoEntity
					toReturn = New ImportacionCampoTipoEntityFactory()
				Case EntityType.ImportacionTipoEntity
					toReturn = New ImportacionTipoEntityFactory()
				Case EntityType.InfoSistemaEntity
					toReturn = New InfoSistemaEntityFactory()
				Case EntityType.PlanEntity
					toReturn = New PlanEntityFactory()
				Case EntityType.PlanFrecuenciaTipoEntity
					toReturn = New PlanFrecuenciaTipoEntityFactory()
				Case EntityType.ProveedorEntity
					toReturn = New ProveedorEntityFactory()
				' A new factory object is built on every call; nothing is cached in this class, so
				' repeated calls with the same value give distinct factory and entity instances.
				Case EntityType.UsuarioEntity
					toReturn = New UsuarioEntityFactory()
				Case EntityType.UsuarioCamposClienteMasterEntity
					toReturn = New UsuarioCamposClienteMasterEntityFactory()
				Case EntityType.UsuarioCamposClienteMasterClienteEntity
					toReturn = New UsuarioCamposClienteMasterClienteEntityFactory()
				Case EntityType.UsuarioCamposEmpresaMasterEntity
					toReturn = New UsuarioCamposEmpresaMasterEntityFactory()
				Case EntityType.UsuarioCamposEmpresaMasterEmpresaEntity
					toReturn = New UsuarioCamposEmpresaMasterEmpresaEntityFactory()
				Case EntityType.UsuarioCamposEntidadBancoMasterEntity
					toReturn = New UsuarioCamposEntidadBancoMasterEntityFactory()
				Case EntityType.UsuarioCamposEntidadBancoMasterEntidadEntity
					toReturn = New UsuarioCamposEntidadBancoMasterEntidadEntityFactory()
				Case EntityType.UsuarioCamposEntidadCajaMasterEntity
					toReturn = New UsuarioCamposEntidadCajaMasterEntityFactory()
				Case EntityType.UsuarioCamposEntidadCajaMasterEntidadEntity
					toReturn = New UsuarioCamposEntidadCajaMasterEntidadEntityFactory()
				Case EntityType.UsuarioCamposProveedorMasterEntity
					toReturn = New UsuarioCamposProveedorMasterEntityFactory()
				Case EntityType.UsuarioCamposProveedorMasterProveedorEntity
					toReturn = New UsuarioCamposProveedorMasterProveedorEntityFactory()
				Case EntityType.UsuarioGrupoEntity
					toReturn = New UsuarioGrupoEntityFactory()
				Case EntityType.UsuarioGrupoUsuarioPermisoEntity
					toReturn = New UsuarioGrupoUsuarioPermisoEntityFactory()
				Case EntityType.UsuarioPermisoEntity
					toReturn = New UsuarioPermisoEntityFactory()
				Case EntityType.UsuarioUsuarioGrupoEntity
					toReturn = New UsuarioUsuarioGrupoEntityFactory()
			End Select
			' Defaults to Nothing, which is what callers receive when no case matched the input
			' value.
			Dim toReturnEntity As IEntity = Nothing
			If (Not toReturn Is Nothing) Then
				' The entity comes from the chosen factory's own Create, so any setup that factory
				' does on a new instance applies here too.
				toReturnEntity = toReturn.Create()
			End If
			' Returned as IEntity; callers such as EntityFactoryFactory use its runtime type and
			' GetEntityFactory rather than a concrete class.
			Return toReturnEntity
		End Function
	End Class
End Namespace
