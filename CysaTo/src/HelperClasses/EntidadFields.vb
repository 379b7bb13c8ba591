Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity EntidadEntity</summary>
	Public Class EntidadFields

		''' <summary>Creates a new EntityField instance for the EntidadFieldIndex.Identidad field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Identidad() As EntityField
			Get
				' The property is read-only with no setter, so a caller cannot replace the field
				' this class hands out.
				Return CType(EntityFieldFactory.Create(EntidadFieldIndex.Identidad), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadFieldIndex.Idempresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Idempresa() As EntityField
			Get
				' As in the other helper classes, Idempresa here resolves through
				' EntidadFieldIndex and names this entity's column, not the one in EmpresaFields.
				Return CType(EntityFieldFactory.Create(EntidadFieldIndex.Idempresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadFieldIndex.IdentidadTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdentidadTipo() As EntityField
			Get
				' It has the same name as EntidadTipoFields.IdentidadTipo, but the two come from
				' different index enums. A join between the entities needs one property from each
				' class.
				Return CType(EntityFieldFactory.Create(EntidadFieldIndex.IdentidadTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadFieldIndex.SecuenciaEntidad field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property SecuenciaEntidad() As EntityField
			Get
				' The getter passes a fixed enum member. Swapping it for a neighbouring
				' EntidadFieldIndex value would still compile and would query another column.
				Return CType(EntityFieldFactory.Create(EntidadFieldIndex.SecuenciaEntidad), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadFieldIndex.NombreEntidad field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NombreEntidad() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EntidadFieldIndex.NombreEntidad), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadFieldIndex.FechaInicialEntidad field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property FechaInicialEntidad() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EntidadFieldIndex.FechaInicialEntidad), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadFieldIndex.SaldoInicialEntidad field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property SaldoInicialEntidad() As EntityField
			Get
				' If the factory result is of another type, the cast to EntityField fails with
				' InvalidCastException at run time, not at compile time.
				Return CType(EntityFieldFactory.Create(EntidadFieldIndex.SaldoInicialEntidad), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadFieldIndex.EsPrimariaEntidad field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property EsPrimariaEntidad() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EntidadFieldIndex.EsPrimariaEntidad), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadFieldIndex.EsActivoEntidad field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property EsActivoEntidad() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EntidadFieldIndex.EsActivoEntidad), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadFieldIndex.NotasEntidad field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NotasEntidad() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EntidadFieldIndex.NotasEntidad), EntityField)
			End Get
		End Property


	End Class
End Namespace
