' Gives callers EntityField objects for the eleven fields of ClienteEntity exposed here. Each
' Shared property forwards one ClienteFieldIndex member to EntityFieldFactory.Create and returns
' the result. The class stores nothing, so every read is an independent factory call.
Imports CysaTo.FactoryClasses

Namespace HelperClasses

	''' <summary>Field Creation Class for entity ClienteEntity</summary>
	Public Class ClienteFields
		Public Shared ReadOnly Property Idcliente() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' ApunteFields also exposes Idcliente, resolved through ApunteFieldIndex instead
				' of ClienteFieldIndex.
				Return EntityFieldFactory.Create(ClienteFieldIndex.Idcliente)
			End Get
		End Property

		Public Shared ReadOnly Property Idempresa() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' Idempresa here goes through ClienteFieldIndex, while four other field classes in
				' this namespace carry a property with this name under their own enums.
				Return EntityFieldFactory.Create(ClienteFieldIndex.Idempresa)
			End Get
		End Property

		Public Shared ReadOnly Property CodigoCliente() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ClienteFieldIndex.CodigoCliente)
			End Get
		End Property

		Public Shared ReadOnly Property NombreCliente() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ClienteFieldIndex.NombreCliente)
			End Get
		End Property

		Public Shared ReadOnly Property Nifcliente() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ClienteFieldIndex.Nifcliente)
			End Get
		End Property

		Public Shared ReadOnly Property NotasCliente() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ClienteFieldIndex.NotasCliente)
			End Get
		End Property

		Public Shared ReadOnly Property EsBorradoCliente() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ClienteFieldIndex.EsBorradoCliente)
			End Get
		End Property

		Public Shared ReadOnly Property CuentaCliente() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ClienteFieldIndex.CuentaCliente)
			End Get
		End Property

		Public Shared ReadOnly Property UltimoUsadoNroApuntesCliente() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' A new ClienteEntity field is exposed by adding a getter of this same shape that
				' passes the new ClienteFieldIndex member.
				Return EntityFieldFactory.Create(ClienteFieldIndex.UltimoUsadoNroApuntesCliente)
			End Get
		End Property

		Public Shared ReadOnly Property UltimoUsadoFrequenciaCliente() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				Return EntityFieldFactory.Create(ClienteFieldIndex.UltimoUsadoFrequenciaCliente)
			End Get
		End Property

		Public Shared ReadOnly Property IdImpExt() As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
			Get
				' ApunteFields also has an IdImpExt property, and the two getters differ only in
				' which index enum they pass.
				Return EntityFieldFactory.Create(ClienteFieldIndex.IdImpExt)
			End Get
		End Property

	End Class

End Namespace
