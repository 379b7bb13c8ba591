Namespace CollectionClasses
	''' <summary>
	''' Collection class for working with a set of CustomTEEmpresaUsuarioEntity objects. 
	''' </summary>
	Partial Public Class CustomTEEmpresaUsuarioCollection

	End Class
End Namespace
