' Gives callers EntityField objects for the three fields of ConfigUsuarioEntity, with each Shared
' property passing one ConfigUsuarioFieldIndex member to EntityFieldFactory.Create on every read.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity ConfigUsuarioEntity</summary>
	Public Class ConfigUsuarioFields
		Public Shared ReadOnly Property IdconfigUsuario() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConfigUsuarioFieldIndex.IdconfigUsuario)
			End Get
		End Property

		Public Shared ReadOnly Property Idusuario() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' ChangeLogFields also has an Idusuario property, built from ChangeLogFieldIndex.
				Return EntityFieldFactory.Create(ConfigUsuarioFieldIndex.Idusuario)
			End Get
		End Property

		Public Shared ReadOnly Property ValorConfigUsuario() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConfigUsuarioFieldIndex.ValorConfigUsuario)
			End Get
		End Property

	End Class

End Namespace
