'===================================================================
' Descripcion: enumeración para typed view
'===================================================================
''' <summary>
''' Three views numbered 0 to 2. There is no count member, so order fixes each value.
''' </summary>
Public Enum TypedViewType
	ViewConceptoTypedView
	ViewConceptoApunteTipoTypedView
	ViewEntidadTesoreriaDiaraTypedView
End Enum
