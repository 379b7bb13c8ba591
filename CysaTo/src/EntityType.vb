'===================================================================
' Descripcion: enumeración indicando al framework los tipos de objetos que puede
'                 utilizar como tipos
'===================================================================
''' <summary>
''' Values run from 0 (AlarmaEntity) to 46 (UsuarioUsuarioGrupoEntity) in declaration order. No
''' count member follows, so inserting or removing a member renumbers every later entity type. Any
''' numeric value kept elsewhere would then name a different type.
''' </summary>
Public Enum EntityType
	AlarmaEntity
	AlarmaEntidadEntity
	AlarmaIconEntity
	AlarmaTipoEntity
	ApunteEntity
	ApunteEstatusEntity
	ApunteTipoEntity
	ChangeLogEntity
	ChangeLogAccionTipoEntity
	ChangeLogAreaEntity
	ClienteEntity
	ConceptoEntity
	ConceptoApunteTipoEntity
	ConceptoGrupoEntity
	ConfigSistemaEntity
	ConfigUsuarioEntity
	DiaNoLaborableMasterEntity
	EmpresaEntity
	EmpresaUsuarioEntity
	EntidadEntity
	EntidadTipoEntity
	GrupoEmpresaEntity
	GrupoEmpresaEmpresaEntity
	ImportacionEntity
	ImportacionAplicacionEntity
	ImportacionCampoEntity
	ImportacionCampoTipoEntity
	ImportacionTipoEntity
	InfoSistemaEntity
	PlanEntity
	PlanFrecuenciaTipoEntity
	ProveedorEntity
	UsuarioEntity
	UsuarioCamposClienteMasterEntity
	UsuarioCamposClienteMasterClienteEntity
	UsuarioCamposEmpresaMasterEntity
	UsuarioCamposEmpresaMasterEmpresaEntity
	UsuarioCamposEntidadBancoMasterEntity
	UsuarioCamposEntidadBancoMasterEntidadEntity
	UsuarioCamposEntidadCajaMasterEntity
	UsuarioCamposEntidadCajaMasterEntidadEntity
	UsuarioCamposProveedorMasterEntity
	UsuarioCamposProveedorMasterProveedorEntity
	UsuarioGrupoEntity
	UsuarioGrupoUsuarioPermisoEntity
	UsuarioPermisoEntity
	UsuarioUsuarioGrupoEntity
End Enum
