' Orders two boxed values as integers through CInt. The difference is the result, so comparing 3
' with 7 gives -4 and places 3 first.
Imports System.Collections.Generic
Public Class SortInteger
    Implements IComparer(Of Object)

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer(Of Object).Compare
        Dim iX As Integer = CInt(x)
        Dim iY As Integer = CInt(y)
        '----------------------------------------
        Return Convert.ToInt32(iX - iY)
    End Function
End Class
