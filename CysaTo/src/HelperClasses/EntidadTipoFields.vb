Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses
	''' <summary>Field Creation Class for entity EntidadTipoEntity</summary>
	Public Class EntidadTipoFields

		''' <summary>Creates a new EntityField instance for the EntidadTipoFieldIndex.IdentidadTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdentidadTipo() As EntityField
			Get
				' This pairs with EntidadFields.IdentidadTipo when relating the two entities, and
				' only the class prefix tells them apart.
				Return CType(EntityFieldFactory.Create(EntidadTipoFieldIndex.IdentidadTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadTipoFieldIndex.IdidiomaEntidadTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property IdidiomaEntidadTipo() As EntityField
			Get
				' VB ignores case in identifiers, but C# callers must write IdidiomaEntidadTipo
				' with this exact casing.
				Return CType(EntityFieldFactory.Create(EntidadTipoFieldIndex.IdidiomaEntidadTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadTipoFieldIndex.SecuenciaEntidadTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property SecuenciaEntidadTipo() As EntityField
			Get
				' Each read goes back to EntityFieldFactory.Create, and nothing is held between
				' reads.
				Return CType(EntityFieldFactory.Create(EntidadTipoFieldIndex.SecuenciaEntidadTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadTipoFieldIndex.NombreEntidadTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NombreEntidadTipo() As EntityField
			Get
				' These getters differ only in the enum member, so one wrong member is easy to
				' miss.
				Return CType(EntityFieldFactory.Create(EntidadTipoFieldIndex.NombreEntidadTipo), EntityField)
			End Get
		End Property
		''' <summary>Creates a new EntityField instance for the EntidadTipoFieldIndex.NotasEntidadTipo field.
		''' </summary>
		''' <returns>An EntityField instance.</returns>
		Public Shared ReadOnly Property NotasEntidadTipo() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(EntidadTipoFieldIndex.NotasEntidadTipo), EntityField)
			End Get
		End Property


	End Class
End Namespace
