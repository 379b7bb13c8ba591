Imports CysaTo.HelperClasses

Namespace HelperClasses
''' <summary>Field Creation Class for entity ProveedorEntity</summary>
Public Class ProveedorFields

	''' <summary>Creates a new ProveedorEntity.Idproveedor field instance</summary>
	Public Shared ReadOnly Property Idproveedor As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' This class caches nothing. Each read of a property calls the factory again with the
			' matching index, so repeated reads are repeated calls, not a stored value.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(ProveedorFieldIndex.Idproveedor)
		End Get
	End Property

	''' <summary>Creates a new ProveedorEntity.Idempresa field instance</summary>
	Public Shared ReadOnly Property Idempresa As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' Idempresa also appears in other field classes, but this one comes from
			' ProveedorFieldIndex and so refers to ProveedorEntity only. Take fields from the
			' class that matches the entity being filtered or sorted.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(ProveedorFieldIndex.Idempresa)
		End Get
	End Property

	''' <summary>Creates a new ProveedorEntity.CodigoProveedor field instance</summary>
	Public Shared ReadOnly Property CodigoProveedor As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(ProveedorFieldIndex.CodigoProveedor)
		End Get
	End Property

	''' <summary>Creates a new ProveedorEntity.NombreProveedor field instance</summary>
	Public Shared ReadOnly Property NombreProveedor As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			' The enum member passed to the factory decides which column the field stands for, not
			' the property name. Renaming the property leaves queries unchanged, while renaming
			' the enum member breaks this line at compile time.
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(ProveedorFieldIndex.NombreProveedor)
		End Get
	End Property

	''' <summary>Creates a new ProveedorEntity.Nifproveedor field instance</summary>
	Public Shared ReadOnly Property Nifproveedor As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(ProveedorFieldIndex.Nifproveedor)
		End Get
	End Property

	''' <summary>Creates a new ProveedorEntity.NotasProveedor field instance</summary>
	Public Shared ReadOnly Property NotasProveedor As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(ProveedorFieldIndex.NotasProveedor)
		End Get
	End Property

	''' <summary>Creates a new ProveedorEntity.EsBorradoProveedor field instance</summary>
	Public Shared ReadOnly Property EsBorradoProveedor As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(ProveedorFieldIndex.EsBorradoProveedor)
		End Get
	End Property

	''' <summary>Creates a new ProveedorEntity.CuentaProveedor field instance</summary>
	Public Shared ReadOnly Property CuentaProveedor As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(ProveedorFieldIndex.CuentaProveedor)
		End Get
	End Property

	''' <summary>Creates a new ProveedorEntity.UltimoUsadoNroApuntesProveedor field instance</summary>
	Public Shared ReadOnly Property UltimoUsadoNroApuntesProveedor As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(ProveedorFieldIndex.UltimoUsadoNroApuntesProveedor)
		End Get
	End Property

	''' <summary>Creates a new ProveedorEntity.UltimoUsadoFrequenciaProveedor field instance</summary>
	Public Shared ReadOnly Property UltimoUsadoFrequenciaProveedor As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(ProveedorFieldIndex.UltimoUsadoFrequenciaProveedor)
		End Get
	End Property

	''' <summary>Creates a new ProveedorEntity.IdImpExt field instance</summary>
	Public Shared ReadOnly Property IdImpExt As SD.LLBLGen.Pro.ORMSupportClasses.EntityField
		Get
			Return CysaTo.FactoryClasses.EntityFieldFactory.Create(ProveedorFieldIndex.IdImpExt)
		End Get
	End Property


End Class

End Namespace
