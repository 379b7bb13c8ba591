'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase ViewConcepto
'===================================================================
''' <summary>
''' Nine view columns at indices 0 to 8, so AmountOfFields equals 9.
''' </summary>
Public Enum ViewConceptoFieldIndex
    Idconcepto
    Idempresa
    NombreConcepto
    NotasConcepto
    EsActivoConcepto
    IdconceptoGrupo
    NombreConceptoGrupo
    IdapunteTipo
    ConceptoGrupoYnombre
    ', no incluir nada a partir de este valor.
    AmountOfFields
End Enum
