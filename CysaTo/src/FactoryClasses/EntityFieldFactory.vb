Option Strict On
Option Explicit On

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.HelperClasses

Namespace FactoryClasses
	''' <summary>
	''' Factory to create new IEntityField objects which build a relation between two entities. 
	''' </summary>
	Public Class EntityFieldFactory

		''' <summary> CTor
		''' </summary>
		Private Sub New()
		End Sub
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As AlarmaFieldIndex) As IEntityField
			' The field is found by the literal "AlarmaEntity" plus the enum's integer value, so
			' the order of AlarmaFieldIndex must match the order of the fields registered for that
			' entity. For example, a member whose value is 3 fetches index 3 of the fields
			' registered under "AlarmaEntity". The enum's type selects the overload, so a raw
			' Integer must first be converted with CType to the right FieldIndex enum, because
			' Option Strict On rejects the implicit narrowing. The same rules apply to every
			' entity overload below, which differ only in the name key. Each key must stay in step
			' with the name its entity is registered under.
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("AlarmaEntity", CInt(fieldIndex))
			' The persistence key is the containing object name and field name that the field info
			' reports, not the enum member's name. Renaming a member of AlarmaFieldIndex therefore
			' leaves this step unchanged, and only its integer value matters. If no field info
			' came back for the index, reading ContainingObjectName fails here before any
			' EntityField is built. Each call constructs a new EntityField, so every call returns
			' a separate object.
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As AlarmaEntidadFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("AlarmaEntidadEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As AlarmaIconFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("AlarmaIconEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As AlarmaTipoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("AlarmaTipoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ApunteFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ApunteEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ApunteEstatusFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ApunteEstatusEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ApunteTipoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ApunteTipoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ChangeLogFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ChangeLogEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ChangeLogAccionTipoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ChangeLogAccionTipoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ChangeLogAreaFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ChangeLogAreaEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ClienteFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ClienteEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ConceptoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ConceptoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ConceptoApunteTipoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ConceptoApunteTipoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ConceptoGrupoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ConceptoGrupoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ConfigSistemaFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ConfigSistemaEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ConfigUsuarioFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ConfigUsuarioEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As DiaNoLaborableMasterFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("DiaNoLaborableMasterEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As EmpresaFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("EmpresaEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As EmpresaUsuarioFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("EmpresaUsuarioEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As EntidadFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("EntidadEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As EntidadTipoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("EntidadTipoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As GrupoEmpresaFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("GrupoEmpresaEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As GrupoEmpresaEmpresaFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("GrupoEmpresaEmpresaEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ImportacionFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ImportacionEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ImportacionAplicacionFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ImportacionAplicacionEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ImportacionCampoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ImportacionCampoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ImportacionCampoTipoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ImportacionCampoTipoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ImportacionTipoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ImportacionTipoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As InfoSistemaFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("InfoSistemaEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As PlanFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("PlanEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As PlanFrecuenciaTipoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("PlanFrecuenciaTipoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ProveedorFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ProveedorEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioCamposClienteMasterFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioCamposClienteMasterEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioCamposClienteMasterClienteFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioCamposClienteMasterClienteEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioCamposEmpresaMasterFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioCamposEmpresaMasterEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioCamposEmpresaMasterEmpresaFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioCamposEmpresaMasterEmpresaEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioCamposEntidadBancoMasterEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioCamposEntidadBancoMasterEntidadFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioCamposEntidadBancoMasterEntidadEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioCamposEntidadCajaMasterEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioCamposEntidadCajaMasterEntidadFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioCamposEntidadCajaMasterEntidadEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioCamposProveedorMasterFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioCamposProveedorMasterEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioCamposProveedorMasterProveedorFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioCamposProveedorMasterProveedorEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioGrupoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioGrupoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioGrupoUsuarioPermisoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioGrupoUsuarioPermisoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioPermisoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioPermisoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As UsuarioUsuarioGrupoFieldIndex) As IEntityField
			Dim toReturn As IFieldInfo = FieldInfoProviderSingleton.GetInstance().GetFieldInfo("UsuarioUsuarioGrupoEntity", CInt(fieldIndex))
			Return New EntityField(toReturn, PersistenceInfoProviderSingleton.GetInstance().GetFieldPersistenceInfo(toReturn.ContainingObjectName, toReturn.Name))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the Field in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ViewConceptoFieldIndex) As IEntityField
			' Unlike the entity overloads, the persistence lookup here does not take its key from
			' the field info. It passes the view name and the enum member's name directly.
			' Converting to System.Enum and calling ToString yields the member's name. So every
			' member of ViewConceptoFieldIndex must be spelled exactly as its field is registered
			' under "ViewConceptoTypedView", and its integer value must match that field's
			' position for the field info lookup. Renaming a member affects only the persistence
			' half, and reordering members affects only the field info half. Either change can
			' leave the two halves describing different fields. A value that is not a defined
			' member, such as CType(99, ViewConceptoFieldIndex), becomes the text "99" instead of
			' a member name.
			Return New EntityField(FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ViewConceptoTypedView", CInt(fieldIndex)), PersistenceInfoProviderSingleton.GetInstance.GetFieldPersistenceInfo("ViewConceptoTypedView", CType(fieldIndex, System.Enum).ToString()))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the Field in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ViewConceptoApunteTipoFieldIndex) As IEntityField
			' This uses the same name-based persistence lookup as the ViewConceptoFieldIndex
			' overload. Member names of ViewConceptoApunteTipoFieldIndex must equal the field
			' names registered under "ViewConceptoApunteTipoTypedView", and member values must
			' equal those fields' positions.
			Return New EntityField(FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ViewConceptoApunteTipoTypedView", CInt(fieldIndex)), PersistenceInfoProviderSingleton.GetInstance.GetFieldPersistenceInfo("ViewConceptoApunteTipoTypedView", CType(fieldIndex, System.Enum).ToString()))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="fieldIndex">Field which represents the Field in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal fieldIndex As ViewEntidadTesoreriaDiaraFieldIndex) As IEntityField
			' The key "ViewEntidadTesoreriaDiaraTypedView" appears twice in this line, and both
			' copies must change together. Otherwise the field info and the persistence info are
			' fetched for different objects. The view and its enum are used under these exact
			' names, so a rename must be applied to the key strings as well as to the types.
			Return New EntityField(FieldInfoProviderSingleton.GetInstance().GetFieldInfo("ViewEntidadTesoreriaDiaraTypedView", CInt(fieldIndex)), PersistenceInfoProviderSingleton.GetInstance.GetFieldPersistenceInfo("ViewEntidadTesoreriaDiaraTypedView", CType(fieldIndex, System.Enum).ToString()))
		End Function
		''' <summary>Creates a new IEntityField object to build a relation between two entities</summary>
		''' <param name="objectName">Object name which represent the Entity/TypedView name.</param>
		''' <param name="fieldName">Field which represents the FK in the relation</param>
		''' <returns>Ready to use IEntityField implementing object.</returns>
		Public Shared Function Create(ByVal objectName As String, ByVal fieldName As String) As IEntityField
			' Both lookups here go by name, so objectName must be the full registered key with its
			' suffix, such as "AlarmaEntity" or "ViewConceptoTypedView", not the bare name.
			' fieldName must be the field's registered name. No index is involved, so this
			' overload does not depend on the order of any FieldIndex enum. fieldname and
			' fieldName are the same parameter, because Visual Basic identifiers ignore case. The
			' persistence key comes from the arguments, as in the view overloads, not from the
			' returned field info as in the entity overloads.
			Return New EntityField(FieldInfoProviderSingleton.GetInstance().GetFieldInfo( objectName, fieldname), PersistenceInfoProviderSingleton.GetInstance.GetFieldPersistenceInfo(objectName, fieldName))
		End Function

    End Class
End Namespace
