Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity ImportacionAplicacionEntity</summary>
	Public Class ImportacionAplicacionFields

		''' <summary>Creates a new EntityField instance for the ImportacionAplicacionFieldIndex.IdimportacionAplicacion field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdimportacionAplicacion() As EntityField
			Get
				' IdimportacionAplicacion also appears in ImportacionFields and
				' ImportacionTipoFields. Each comes from its own index enum, so choose by the
				' entity whose column is meant.
				Return CType(EntityFieldFactory.Create(ImportacionAplicacionFieldIndex.IdimportacionAplicacion), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionAplicacionFieldIndex.NombreAplicacionImportacionAplicacion field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NombreAplicacionImportacionAplicacion() As EntityField
			Get
				' The enum member alone decides the column, and the property name has no effect on
				' the query.
				Return CType(EntityFieldFactory.Create(ImportacionAplicacionFieldIndex.NombreAplicacionImportacionAplicacion), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionAplicacionFieldIndex.DefaultSeparadorImportacionAplicacion field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property DefaultSeparadorImportacionAplicacion() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ImportacionAplicacionFieldIndex.DefaultSeparadorImportacionAplicacion), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionAplicacionFieldIndex.ActivaImportacionAplicacion field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property ActivaImportacionAplicacion() As EntityField
			Get
				' CType throws InvalidCastException on a factory result that is not an
				' EntityField.
				Return CType(EntityFieldFactory.Create(ImportacionAplicacionFieldIndex.ActivaImportacionAplicacion), EntityField)
			End Get
		End Property


	End Class
End Namespace
