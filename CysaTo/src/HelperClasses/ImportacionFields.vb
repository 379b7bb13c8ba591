Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity ImportacionEntity</summary>
	Public Class ImportacionFields

		''' <summary>Creates a new EntityField instance for the ImportacionFieldIndex.IdImportacion field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdImportacion() As EntityField
			Get
				' C# callers must write IdImportacion with this casing, while VB ignores case in
				' identifiers.
				Return CType(EntityFieldFactory.Create(ImportacionFieldIndex.IdImportacion), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionFieldIndex.Idempresa field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Idempresa() As EntityField
			Get
				' Idempresa, IdimportacionAplicacion and Idusuario here all resolve through
				' ImportacionFieldIndex. They name this entity's columns, not those of
				' EmpresaFields, ImportacionAplicacionFields or EmpresaUsuarioFields.
				Return CType(EntityFieldFactory.Create(ImportacionFieldIndex.Idempresa), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionFieldIndex.IdimportacionAplicacion field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdimportacionAplicacion() As EntityField
			Get
				' The getter is fixed to one enum member. Pointing it at a neighbouring
				' ImportacionFieldIndex value would compile and query another column.
				Return CType(EntityFieldFactory.Create(ImportacionFieldIndex.IdimportacionAplicacion), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionFieldIndex.Idusuario field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property Idusuario() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ImportacionFieldIndex.Idusuario), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionFieldIndex.FechaImportacion field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property FechaImportacion() As EntityField
			Get
				' CType raises InvalidCastException at run time if the factory returns a type
				' other than EntityField.
				Return CType(EntityFieldFactory.Create(ImportacionFieldIndex.FechaImportacion), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionFieldIndex.NombreArchivoImportacion field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NombreArchivoImportacion() As EntityField
			Get
				' Nothing is cached, so each read calls EntityFieldFactory.Create again.
				Return CType(EntityFieldFactory.Create(ImportacionFieldIndex.NombreArchivoImportacion), EntityField)
			End Get
		End Property


	End Class
End Namespace
