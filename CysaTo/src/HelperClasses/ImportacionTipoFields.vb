Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity ImportacionTipoEntity</summary>
	Public Class ImportacionTipoFields

		''' <summary>Creates a new EntityField instance for the ImportacionTipoFieldIndex.IdImportacionTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdImportacionTipo() As EntityField
			Get
				' This has the same name as ImportacionCampoFields.IdImportacionTipo, but it comes
				' from ImportacionTipoFieldIndex and names this entity's column.
				Return CType(EntityFieldFactory.Create(ImportacionTipoFieldIndex.IdImportacionTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionTipoFieldIndex.IdimportacionAplicacion field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdimportacionAplicacion() As EntityField
			Get
				' This is the third property with this name, after ImportacionAplicacionFields and
				' ImportacionFields. The enclosing class decides which entity's column is used.
				Return CType(EntityFieldFactory.Create(ImportacionTipoFieldIndex.IdimportacionAplicacion), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionTipoFieldIndex.IdIdiomaImportacionTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdIdiomaImportacionTipo() As EntityField
			Get
				' C# callers must match the casing IdIdiomaImportacionTipo, which differs from
				' IdidiomaEntidadTipo in EntidadTipoFields.
				Return CType(EntityFieldFactory.Create(ImportacionTipoFieldIndex.IdIdiomaImportacionTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionTipoFieldIndex.NombreImportacionTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NombreImportacionTipo() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ImportacionTipoFieldIndex.NombreImportacionTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionTipoFieldIndex.OrdenImportacionTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property OrdenImportacionTipo() As EntityField
			Get
				' Each read calls the factory anew and casts with CType, which throws
				' InvalidCastException on a result that is not an EntityField.
				Return CType(EntityFieldFactory.Create(ImportacionTipoFieldIndex.OrdenImportacionTipo), EntityField)
			End Get
		End Property


	End Class
End Namespace
