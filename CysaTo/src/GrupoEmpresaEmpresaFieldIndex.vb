'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase GrupoEmpresaEmpresa
'===================================================================
''' <summary>
''' Two fields: IdgrupoEmpresa is index 0, Idempresa is 1, and AmountOfFields is 2.
''' </summary>
Public Enum GrupoEmpresaEmpresaFieldIndex
	IdgrupoEmpresa
	Idempresa
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
