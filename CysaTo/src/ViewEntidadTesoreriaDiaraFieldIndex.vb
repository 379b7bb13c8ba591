'===================================================================
' Descripcion: enumeración que facilita el acceso al indice por nombre
'                 de los campos de la clase viewEntidadTesoreriaDiara
'===================================================================
''' <summary>
''' Eleven view columns, with EntidadTotal last at index 10, so AmountOfFields is 11.
''' </summary>
Public Enum ViewEntidadTesoreriaDiaraFieldIndex
    Identidad
    IdentidadTipo
    NombreEntidad
    Idempresa
    Fecha
    Cobro
    Incremento
    Pago
    Decremento
    Transferencia
    EntidadTotal
    ', no incluir nada a partir de este valor.
    AmountOfFields
End Enum
