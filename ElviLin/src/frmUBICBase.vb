' Declares an empty class with no base type, fields or methods.
Imports MitaVo
Public Class frmUBICBase

End Class
