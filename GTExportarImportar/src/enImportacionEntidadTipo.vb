''' <summary>
''' Lists the entity kinds Banco and Caja, with Ninguno as zero, the default for an unset value.
''' </summary>
Public Enum enImportacionEntidadTipo
    Ninguno = 0
    Banco = 1
    Caja = 2
End Enum
