' Gives callers EntityField objects for the two fields of ConfigSistemaEntity, IdconfigSistema and
' ValorConfigSistema, by passing the matching ConfigSistemaFieldIndex member to
' EntityFieldFactory.Create on every read.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity ConfigSistemaEntity</summary>
	Public Class ConfigSistemaFields
		Public Shared ReadOnly Property IdconfigSistema() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConfigSistemaFieldIndex.IdconfigSistema)
			End Get
		End Property

		Public Shared ReadOnly Property ValorConfigSistema() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ConfigSistemaFieldIndex.ValorConfigSistema)
			End Get
		End Property

	End Class

End Namespace
