'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase Proveedor
'===================================================================
''' <summary>
''' Eleven fields, with IdImpExt last at index 10, so AmountOfFields is 11.
''' </summary>
Public Enum ProveedorFieldIndex
	Idproveedor
	Idempresa
	CodigoProveedor
	NombreProveedor
	Nifproveedor
	NotasProveedor
	EsBorradoProveedor
	CuentaProveedor
	UltimoUsadoNroApuntesProveedor
	UltimoUsadoFrequenciaProveedor
	IdImpExt
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
