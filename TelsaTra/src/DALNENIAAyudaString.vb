''' <summary>
''' String helpers.
''' </summary>
Public Class DALNENIAAyudaString

    ''' <summary>
    ''' Returns strCaracter repeated intVeces times (e.g. a line under a heading).
    ''' </summary>
    Public Shared Function MultiplicarCaracteres(ByVal strCaracter As String, ByVal intVeces As Integer) As String
        Return New System.Text.StringBuilder().Insert(0, strCaracter, intVeces).ToString()
    End Function

End Class
