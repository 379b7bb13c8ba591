Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity ImportacionCampoEntity</summary>
	Public Class ImportacionCampoFields

		''' <summary>Creates a new EntityField instance for the ImportacionCampoFieldIndex.IdImportacionCampo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdImportacionCampo() As EntityField
			Get
				' C# callers need the casing IdImportacionCampo here, unlike
				' IdimportacionAplicacion elsewhere. VB callers are not affected, since VB ignores
				' identifier case.
				Return CType(EntityFieldFactory.Create(ImportacionCampoFieldIndex.IdImportacionCampo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionCampoFieldIndex.IdImportacionTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdImportacionTipo() As EntityField
			Get
				' This has the same name as ImportacionTipoFields.IdImportacionTipo, but it is
				' built from ImportacionCampoFieldIndex and names this entity's column.
				Return CType(EntityFieldFactory.Create(ImportacionCampoFieldIndex.IdImportacionTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionCampoFieldIndex.IdImportacionCampoTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdImportacionCampoTipo() As EntityField
			Get
				' It is likewise distinct from ImportacionCampoTipoFields.IdImportacionCampoTipo.
				' A join between the two uses one property from each class.
				Return CType(EntityFieldFactory.Create(ImportacionCampoFieldIndex.IdImportacionCampoTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionCampoFieldIndex.NombreImportacionCampo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NombreImportacionCampo() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ImportacionCampoFieldIndex.NombreImportacionCampo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionCampoFieldIndex.EsRequeridoImportacionCampo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property EsRequeridoImportacionCampo() As EntityField
			Get
				' Each read is a fresh factory call, with no caching in this class.
				Return CType(EntityFieldFactory.Create(ImportacionCampoFieldIndex.EsRequeridoImportacionCampo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionCampoFieldIndex.FormatImportacionCampo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property FormatImportacionCampo() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ImportacionCampoFieldIndex.FormatImportacionCampo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the ImportacionCampoFieldIndex.LongitudMaximaImportacionCampo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property LongitudMaximaImportacionCampo() As EntityField
			Get
				' A getter that passes the wrong ImportacionCampoFieldIndex member still compiles,
				' so a mismatch shows up only as a query on the wrong column.
				Return CType(EntityFieldFactory.Create(ImportacionCampoFieldIndex.LongitudMaximaImportacionCampo), EntityField)
			End Get
		End Property


	End Class
End Namespace
