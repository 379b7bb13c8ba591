Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity GrupoEmpresaEmpresaEntity</summary>
	Public Class GrupoEmpresaEmpresaFields

		''' <summary>Creates a new EntityField instance for the GrupoEmpresaEmpresaFieldIndex.IdgrupoEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdgrupoEmpresa() As EntityField
			Get
				' This has the same name as GrupoEmpresaFields.IdgrupoEmpresa, but it is a field
				' of this entity, taken from GrupoEmpresaEmpresaFieldIndex.
				Return CType(EntityFieldFactory.Create(GrupoEmpresaEmpresaFieldIndex.IdgrupoEmpresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the GrupoEmpresaEmpresaFieldIndex.Idempresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Idempresa() As EntityField
			Get
				' It is likewise distinct from EmpresaFields.Idempresa despite the shared name.
				Return CType(EntityFieldFactory.Create(GrupoEmpresaEmpresaFieldIndex.Idempresa), EntityField)
			End Get
		End Property


	End Class
End Namespace
