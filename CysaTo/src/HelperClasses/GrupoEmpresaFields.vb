Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity GrupoEmpresaEntity</summary>
	Public Class GrupoEmpresaFields

		''' <summary>Creates a new EntityField instance for the GrupoEmpresaFieldIndex.IdgrupoEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdgrupoEmpresa() As EntityField
			Get
				' This resolves through GrupoEmpresaFieldIndex. The same-named property in
				' GrupoEmpresaEmpresaFields is another entity's field, so a join needs one from
				' each class.
				Return CType(EntityFieldFactory.Create(GrupoEmpresaFieldIndex.IdgrupoEmpresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the GrupoEmpresaFieldIndex.NombreGrupoEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NombreGrupoEmpresa() As EntityField
			Get
				' Every read makes a new factory call, so assign the result to a local if the same
				' field object is needed twice.
				Return CType(EntityFieldFactory.Create(GrupoEmpresaFieldIndex.NombreGrupoEmpresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the GrupoEmpresaFieldIndex.NotasGrupoEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NotasGrupoEmpresa() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(GrupoEmpresaFieldIndex.NotasGrupoEmpresa), EntityField)
			End Get
		End Property


	End Class
End Namespace
