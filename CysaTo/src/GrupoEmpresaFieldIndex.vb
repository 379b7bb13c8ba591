'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase GrupoEmpresa
'===================================================================
''' <summary>
''' Three fields at indices 0 to 2, so AmountOfFields equals 3.
''' </summary>
Public Enum GrupoEmpresaFieldIndex
	IdgrupoEmpresa
	NombreGrupoEmpresa
	NotasGrupoEmpresa
	', no incluir nada a partir de este valor.
	AmountOfFields
End Enum
