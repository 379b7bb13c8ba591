Imports CysaTo.DaoClasses

Namespace FactoryClasses
	''' <summary>
	''' Singleton DAOFactory class which allows you to obtain IDAO instances for Adapter Entities
	''' </summary>
	Public Class DAOFactory
		' private ctor
		Private Sub New()
		End Sub
		''' <summary>Creates a new AlarmaDAO object</summary>
		Public Shared Function CreateAlarmaDAO() As AlarmaDAO 
			' The class has only Shared members and a private constructor, so it is never
			' instantiated. Every call here constructs a new DAO and nothing is cached, so two
			' calls never return the same object and callers share no DAO instance.
			return new AlarmaDAO()
		End Function
		''' <summary>Creates a new AlarmaEntidadDAO object</summary>
		Public Shared Function CreateAlarmaEntidadDAO() As AlarmaEntidadDAO 
			' A new DAO per call, like every method in this class.
			return new AlarmaEntidadDAO()
		End Function
		''' <summary>Creates a new AlarmaIconDAO object</summary>
		Public Shared Function CreateAlarmaIconDAO() As AlarmaIconDAO 
			return new AlarmaIconDAO()
		End Function
		''' <summary>Creates a new AlarmaTipoDAO object</summary>
		Public Shared Function CreateAlarmaTipoDAO() As AlarmaTipoDAO 
			return new AlarmaTipoDAO()
		End Function
		''' <summary>Creates a new ApunteDAO object</summary>
		Public Shared Function CreateApunteDAO() As ApunteDAO 
			return new ApunteDAO()
		End Function
		''' <summary>Creates a new ApunteEstatusDAO object</summary>
		Public Shared Function CreateApunteEstatusDAO() As ApunteEstatusDAO 
			return new ApunteEstatusDAO()
		End Function
		''' <summary>Creates a new ApunteTipoDAO object</summary>
		Public Shared Function CreateApunteTipoDAO() As ApunteTipoDAO 
			return new ApunteTipoDAO()
		End Function
		''' <summary>Creates a new ChangeLogDAO object</summary>
		Public Shared Function CreateChangeLogDAO() As ChangeLogDAO 
			return new ChangeLogDAO()
		End Function
		''' <summary>Creates a new ChangeLogAccionTipoDAO object</summary>
		Public Shared Function CreateChangeLogAccionTipoDAO() As ChangeLogAccionTipoDAO 
			return new ChangeLogAccionTipoDAO()
		End Function
		''' <summary>Creates a new ChangeLogAreaDAO object</summary>
		Public Shared Function CreateChangeLogAreaDAO() As ChangeLogAreaDAO 
			return new ChangeLogAreaDAO()
		End Function
		''' <summary>Creates a new ClienteDAO object</summary>
		Public Shared Function CreateClienteDAO() As ClienteDAO 
			' A new DAO per call; hold on to the returned object if the same one is needed across
			' several operations.
			return new ClienteDAO()
		End Function
		''' <summary>Creates a new ConceptoDAO object</summary>
		Public Shared Function CreateConceptoDAO() As ConceptoDAO 
			return new ConceptoDAO()
		End Function
		''' <summary>Creates a new ConceptoApunteTipoDAO object</summary>
		Public Shared Function CreateConceptoApunteTipoDAO() As ConceptoApunteTipoDAO 
			return new ConceptoApunteTipoDAO()
		End Function
		''' <summary>Creates a new ConceptoGrupoDAO object</summary>
		Public Shared Function CreateConceptoGrupoDAO() As ConceptoGrupoDAO 
			return new ConceptoGrupoDAO()
		End Function
		''' <summary>Creates a new ConfigSistemaDAO object</summary>
		Public Shared Function CreateConfigSistemaDAO() As ConfigSistemaDAO 
			return new ConfigSistemaDAO()
		End Function
		''' <summary>Creates a new ConfigUsuarioDAO object</summary>
		Public Shared Function CreateConfigUsuarioDAO() As ConfigUsuarioDAO 
			return new ConfigUsuarioDAO()
		End Function
		''' <summary>Creates a new DiaNoLaborableMasterDAO object</summary>
		Public Shared Function CreateDiaNoLaborableMasterDAO() As DiaNoLaborableMasterDAO 
			return new DiaNoLaborableMasterDAO()
		End Function
		''' <summary>Creates a new EmpresaDAO object</summary>
		Public Shared Function CreateEmpresaDAO() As EmpresaDAO 
			' A new DAO per call, not shared with other callers.
			return new EmpresaDAO()
		End Function
		''' <summary>Creates a new EmpresaUsuarioDAO object</summary>
		Public Shared Function CreateEmpresaUsuarioDAO() As EmpresaUsuarioDAO 
			return new EmpresaUsuarioDAO()
		End Function
		''' <summary>Creates a new EntidadDAO object</summary>
		Public Shared Function CreateEntidadDAO() As EntidadDAO 
			return new EntidadDAO()
		End Function
		''' <summary>Creates a new EntidadTipoDAO object</summary>
		Public Shared Function CreateEntidadTipoDAO() As EntidadTipoDAO 
			return new EntidadTipoDAO()
		End Function
		''' <summary>Creates a new GrupoEmpresaDAO object</summary>
		Public Shared Function CreateGrupoEmpresaDAO() As GrupoEmpresaDAO 
			return new GrupoEmpresaDAO()
		End Function
		''' <summary>Creates a new GrupoEmpresaEmpresaDAO object</summary>
		Public Shared Function CreateGrupoEmpresaEmpresaDAO() As GrupoEmpresaEmpresaDAO 
			return new GrupoEmpresaEmpresaDAO()
		End Function
		''' <summary>Creates a new ImportacionDAO object</summary>
		Public Shared Function CreateImportacionDAO() As ImportacionDAO 
			' Factories exist here for more tables than there are entity factories, and each
			' method still returns a fresh DAO.
			return new ImportacionDAO()
		End Function
		''' <summary>Creates a new ImportacionAplicacionDAO object</summary>
		Public Shared Function CreateImportacionAplicacionDAO() As ImportacionAplicacionDAO 
			return new ImportacionAplicacionDAO()
		End Function
		''' <summary>Creates a new ImportacionCampoDAO object</summary>
		Public Shared Function CreateImportacionCampoDAO() As ImportacionCampoDAO 
			return new ImportacionCampoDAO()
		End Function
		''' <summary>Creates a new ImportacionCampoTipoDAO object</summary>
		Public Shared Function CreateImportacionCampoTipoDAO() As ImportacionCampoTipoDAO 
			return new ImportacionCampoTipoDAO()
		End Function
		''' <summary>Creates a new ImportacionTipoDAO object</summary>
		Public Shared Function CreateImportacionTipoDAO() As ImportacionTipoDAO 
			return new ImportacionTipoDAO()
		End Function
		''' <summary>Creates a new InfoSistemaDAO object</summary>
		Public Shared Function CreateInfoSistemaDAO() As InfoSistemaDAO 
			return new InfoSistemaDAO()
		End Function
		''' <summary>Creates a new PlanDAO object</summary>
		Public Shared Function CreatePlanDAO() As PlanDAO 
			return new PlanDAO()
		End Function
		''' <summary>Creates a new PlanFrecuenciaTipoDAO object</summary>
		Public Shared Function CreatePlanFrecuenciaTipoDAO() As PlanFrecuenciaTipoDAO 
			return new PlanFrecuenciaTipoDAO()
		End Function
		''' <summary>Creates a new ProveedorDAO object</summary>
		Public Shared Function CreateProveedorDAO() As ProveedorDAO 
			return new ProveedorDAO()
		End Function
		''' <summary>Creates a new UsuarioDAO object</summary>
		Public Shared Function CreateUsuarioDAO() As UsuarioDAO 
			' A new DAO per call, like every method in this class.
			return new UsuarioDAO()
		End Function
		''' <summary>Creates a new UsuarioCamposClienteMasterDAO object</summary>
		Public Shared Function CreateUsuarioCamposClienteMasterDAO() As UsuarioCamposClienteMasterDAO 
			return new UsuarioCamposClienteMasterDAO()
		End Function
		''' <summary>Creates a new UsuarioCamposClienteMasterClienteDAO object</summary>
		Public Shared Function CreateUsuarioCamposClienteMasterClienteDAO() As UsuarioCamposClienteMasterClienteDAO 
			return new UsuarioCamposClienteMasterClienteDAO()
		End Function
		''' <summary>Creates a new UsuarioCamposEmpresaMasterDAO object</summary>
		Public Shared Function CreateUsuarioCamposEmpresaMasterDAO() As UsuarioCamposEmpresaMasterDAO 
			return new UsuarioCamposEmpresaMasterDAO()
		End Function
		''' <summary>Creates a new UsuarioCamposEmpresaMasterEmpresaDAO object</summary>
		Public Shared Function CreateUsuarioCamposEmpresaMasterEmpresaDAO() As UsuarioCamposEmpresaMasterEmpresaDAO 
			return new UsuarioCamposEmpresaMasterEmpresaDAO()
		End Function
		''' <summary>Creates a new UsuarioCamposEntidadBancoMasterDAO object</summary>
		Public Shared Function CreateUsuarioCamposEntidadBancoMasterDAO() As UsuarioCamposEntidadBancoMasterDAO 
			return new UsuarioCamposEntidadBancoMasterDAO()
		End Function
		''' <summary>Creates a new UsuarioCamposEntidadBancoMasterEntidadDAO object</summary>
		Public Shared Function CreateUsuarioCamposEntidadBancoMasterEntidadDAO() As UsuarioCamposEntidadBancoMasterEntidadDAO 
			return new UsuarioCamposEntidadBancoMasterEntidadDAO()
		End Function
		''' <summary>Creates a new UsuarioCamposEntidadCajaMasterDAO object</summary>
		Public Shared Function CreateUsuarioCamposEntidadCajaMasterDAO() As UsuarioCamposEntidadCajaMasterDAO 
			return new UsuarioCamposEntidadCajaMasterDAO()
		End Function
		''' <summary>Creates a new UsuarioCamposEntidadCajaMasterEntidadDAO object</summary>
		Public Shared Function CreateUsuarioCamposEntidadCajaMasterEntidadDAO() As UsuarioCamposEntidadCajaMasterEntidadDAO 
			return new UsuarioCamposEntidadCajaMasterEntidadDAO()
		End Function
		''' <summary>Creates a new UsuarioCamposProveedorMasterDAO object</summary>
		Public Shared Function CreateUsuarioCamposProveedorMasterDAO() As UsuarioCamposProveedorMasterDAO 
			return new UsuarioCamposProveedorMasterDAO()
		End Function
		''' <summary>Creates a new UsuarioCamposProveedorMasterProveedorDAO object</summary>
		Public Shared Function CreateUsuarioCamposProveedorMasterProveedorDAO() As UsuarioCamposProveedorMasterProveedorDAO 
			return new UsuarioCamposProveedorMasterProveedorDAO()
		End Function
		''' <summary>Creates a new UsuarioGrupoDAO object</summary>
		Public Shared Function CreateUsuarioGrupoDAO() As UsuarioGrupoDAO 
			return new UsuarioGrupoDAO()
		End Function
		''' <summary>Creates a new UsuarioGrupoUsuarioPermisoDAO object</summary>
		Public Shared Function CreateUsuarioGrupoUsuarioPermisoDAO() As UsuarioGrupoUsuarioPermisoDAO 
			' A new DAO per call, like every method in this class.
			return new UsuarioGrupoUsuarioPermisoDAO()
		End Function
		''' <summary>Creates a new UsuarioPermisoDAO object</summary>
		Public Shared Function CreateUsuarioPermisoDAO() As UsuarioPermisoDAO 
			return new UsuarioPermisoDAO()
		End Function
		''' <summary>Creates a new UsuarioUsuarioGrupoDAO object</summary>
		Public Shared Function CreateUsuarioUsuarioGrupoDAO() As UsuarioUsuarioGrupoDAO 
			return new UsuarioUsuarioGrupoDAO()
		End Function
		''' <summary>Creates a new TypedListDAO object to perform Retrieval Only queries. </summary>
		Public Shared Function CreateTypedListDAO() As TypedListDAO 
			' Returns a new TypedListDAO per call. It is meant for retrieval-only queries and is
			' the caller named in EntityFactoryBase.CreateEntityFromEntityTypeValue, which builds
			' entities there from an integer type value.
			return new TypedListDAO()
		End Function
	End Class
End Namespace
