Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity InfoSistemaEntity</summary>
	Public Class InfoSistemaFields

		''' <summary>Creates a new EntityField instance for the InfoSistemaFieldIndex.IdinfoSistema field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdinfoSistema() As EntityField
			Get
				' This is built from InfoSistemaFieldIndex. Every read is a new factory call, and
				' nothing is stored in this class.
				Return CType(EntityFieldFactory.Create(InfoSistemaFieldIndex.IdinfoSistema), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the InfoSistemaFieldIndex.NombreInfoSistema field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NombreInfoSistema() As EntityField
			Get
				' Only the enum member picks the column, so a getter pointing at the wrong
				' InfoSistemaFieldIndex value compiles and queries the wrong field.
				Return CType(EntityFieldFactory.Create(InfoSistemaFieldIndex.NombreInfoSistema), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the InfoSistemaFieldIndex.ValorInfoSistema field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property ValorInfoSistema() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(InfoSistemaFieldIndex.ValorInfoSistema), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the InfoSistemaFieldIndex.NotasInfoSistema field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NotasInfoSistema() As EntityField
			Get
				' CType throws InvalidCastException if the factory result is not an EntityField.
				Return CType(EntityFieldFactory.Create(InfoSistemaFieldIndex.NotasInfoSistema), EntityField)
			End Get
		End Property


	End Class
End Namespace
