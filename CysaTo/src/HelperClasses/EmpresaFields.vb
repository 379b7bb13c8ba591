Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity EmpresaEntity</summary>
	Public Class EmpresaFields

		''' <summary>Creates a new EntityField instance for the EmpresaFieldIndex.Idempresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Idempresa() As EntityField
			Get
				' Idempresa here is built from EmpresaFieldIndex, so it names this entity's
				' column. The same-named properties in EmpresaUsuarioFields, EntidadFields,
				' ImportacionFields, GrupoEmpresaEmpresaFields and PlanFields give other entities'
				' columns, which matters when writing join predicates.
				Return CType(EntityFieldFactory.Create(EmpresaFieldIndex.Idempresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaFieldIndex.NombreEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NombreEmpresa() As EntityField
			Get
				' The factory is called again on every read. Nothing is cached, so two reads are
				' two separate calls.
				Return CType(EntityFieldFactory.Create(EmpresaFieldIndex.NombreEmpresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaFieldIndex.Nifempresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Nifempresa() As EntityField
			Get
				' Only the enum member passed in picks the column. Renaming this property changes
				' nothing in the query, but pointing it at another member of the same enum would
				' compile without complaint.
				Return CType(EntityFieldFactory.Create(EmpresaFieldIndex.Nifempresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaFieldIndex.FechaPeriodoInicialEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property FechaPeriodoInicialEmpresa() As EntityField
			Get
				' CType throws InvalidCastException at the first read if the factory returns
				' something that is not an EntityField.
				Return CType(EntityFieldFactory.Create(EmpresaFieldIndex.FechaPeriodoInicialEmpresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaFieldIndex.EsActivoEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property EsActivoEmpresa() As EntityField
			Get
				' The property is Shared and takes no arguments, so callers need no instance of
				' EmpresaFields to use it.
				Return CType(EntityFieldFactory.Create(EmpresaFieldIndex.EsActivoEmpresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaFieldIndex.PeriodosHistoricosEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property PeriodosHistoricosEmpresa() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EmpresaFieldIndex.PeriodosHistoricosEmpresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaFieldIndex.PeriodosEnEstudioEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property PeriodosEnEstudioEmpresa() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EmpresaFieldIndex.PeriodosEnEstudioEmpresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaFieldIndex.MonedaEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property MonedaEmpresa() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EmpresaFieldIndex.MonedaEmpresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaFieldIndex.ParametrizacionEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property ParametrizacionEmpresa() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EmpresaFieldIndex.ParametrizacionEmpresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaFieldIndex.NotasEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NotasEmpresa() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EmpresaFieldIndex.NotasEmpresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaFieldIndex.LogoEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property LogoEmpresa() As EntityField
			Get
				' Each property maps one-to-one to the EmpresaFieldIndex member of the same name.
				Return CType(EntityFieldFactory.Create(EmpresaFieldIndex.LogoEmpresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EmpresaFieldIndex.TiempoUltimoControlPeriodoEmpresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property TiempoUltimoControlPeriodoEmpresa() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EmpresaFieldIndex.TiempoUltimoControlPeriodoEmpresa), EntityField)
			End Get
		End Property


	End Class
End Namespace
