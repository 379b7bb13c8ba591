' Orders two boxed values by date for sorting. Each goes through CDate, and Date.Compare returns
' negative, zero or positive, so the earlier date comes first.
Imports System.Collections.Generic
Public Class SortFecha
    Implements IComparer(Of Object)

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer(Of Object).Compare
        Dim dtX As Date = CDate(x)
        Dim dtY As Date = CDate(y)
        '----------------------------------------
        Return Convert.ToInt32(Date.Compare(dtX, dtY))
    End Function
End Class
