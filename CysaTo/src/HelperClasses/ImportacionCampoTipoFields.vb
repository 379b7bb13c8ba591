Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity ImportacionCampoTipoEntity</summary>
	Public Class ImportacionCampoTipoFields

		''' <summary>Creates a new EntityField instance for the ImportacionCampoTipoFieldIndex.IdImportacionCampoTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdImportacionCampoTipo() As EntityField
			Get
				' This is the counterpart of ImportacionCampoFields.IdImportacionCampoTipo. The
				' class name, not the property name, says which entity the field belongs to.
				Return CType(EntityFieldFactory.Create(ImportacionCampoTipoFieldIndex.IdImportacionCampoTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionCampoTipoFieldIndex.NombreImportacionCampoTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NombreImportacionCampoTipo() As EntityField
			Get
				' The property is Shared and read-only, and it is recreated through the factory on
				' each read.
				Return CType(EntityFieldFactory.Create(ImportacionCampoTipoFieldIndex.NombreImportacionCampoTipo), EntityField)
			End Get
		End Property


	End Class
End Namespace
