Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity UsuarioEntity</summary>
Public Class UsuarioFields

	''' <summary>Creates a new UsuarioEntity.Idusuario field instance</summary>
	Public Shared ReadOnly Property Idusuario As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Nothing is cached here. Every read calls the factory with one member of
			' UsuarioFieldIndex.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioFieldIndex.Idusuario)
		End Get
	End Property

	''' <summary>Creates a new UsuarioEntity.NombreUsuario field instance</summary>
	Public Shared ReadOnly Property NombreUsuario As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The enum member picks the column, not the property name. Renaming the enum member
			' breaks this line at compile time, while renaming the property only changes how
			' callers reach it.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioFieldIndex.NombreUsuario)
		End Get
	End Property

	''' <summary>Creates a new UsuarioEntity.InicialesUsuario field instance</summary>
	Public Shared ReadOnly Property InicialesUsuario As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioFieldIndex.InicialesUsuario)
		End Get
	End Property

	''' <summary>Creates a new UsuarioEntity.ContrasenaUsuario field instance</summary>
	Public Shared ReadOnly Property ContrasenaUsuario As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioFieldIndex.ContrasenaUsuario)
		End Get
	End Property

	''' <summary>Creates a new UsuarioEntity.EmailUsuario field instance</summary>
	Public Shared ReadOnly Property EmailUsuario As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioFieldIndex.EmailUsuario)
		End Get
	End Property

	''' <summary>Creates a new UsuarioEntity.IdiomaUsuario field instance</summary>
	Public Shared ReadOnly Property IdiomaUsuario As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioFieldIndex.IdiomaUsuario)
		End Get
	End Property

	''' <summary>Creates a new UsuarioEntity.NotasUsuario field instance</summary>
	Public Shared ReadOnly Property NotasUsuario As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioFieldIndex.NotasUsuario)
		End Get
	End Property

	''' <summary>Creates a new UsuarioEntity.EsBorradoUsuario field instance</summary>
	Public Shared ReadOnly Property EsBorradoUsuario As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(UsuarioFieldIndex.EsBorradoUsuario)
		End Get
	End Property


End Class

End Namespace
