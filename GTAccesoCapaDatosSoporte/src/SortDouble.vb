' Orders two boxed values as numbers for sorting. Each is converted with CDbl, and
' Double.CompareTo supplies the sign, so 2.5 sorts before 10.
Imports System.Collections.Generic

Public Class SortDouble
    Implements IComparer(Of Object)

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer(Of Object).Compare
        Dim dtX As Double = CDbl(x)
        Dim dtY As Double = CDbl(y)
        '----------------------------------
        Return dtX.CompareTo(dtY)
    End Function

End Class
