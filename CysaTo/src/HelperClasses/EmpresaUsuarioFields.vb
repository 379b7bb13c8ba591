Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity EmpresaUsuarioEntity</summary>
	Public Class EmpresaUsuarioFields

		''' <summary>Creates a new EntityField instance for the EmpresaUsuarioFieldIndex.Idempresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Idempresa() As EntityField
			Get
				' This comes from EmpresaUsuarioFieldIndex, so it is a different field from
				' EmpresaFields.Idempresa even though the name matches. Pick the class of the
				' entity being filtered or joined.
				Return CType(EntityFieldFactory.Create(EmpresaUsuarioFieldIndex.Idempresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaUsuarioFieldIndex.Idusuario field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Idusuario() As EntityField
			Get
				' It shares its name with ImportacionFields.Idusuario but belongs to this entity's
				' index.
				Return CType(EntityFieldFactory.Create(EmpresaUsuarioFieldIndex.Idusuario), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaUsuarioFieldIndex.EsEmpresaAdministrador field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property EsEmpresaAdministrador() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EmpresaUsuarioFieldIndex.EsEmpresaAdministrador), EntityField)
			End Get
		End Property


	End Class
End Namespace
