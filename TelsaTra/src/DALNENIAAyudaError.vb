''' <summary>
''' Error helpers shared by every part.
''' </summary>
Public Class DALNENIAAyudaError

    ''' <summary>
    ''' Follows the InnerException chain from ex to its deepest exception and returns that one. An
    ''' exception with no inner one is returned itself, and Nothing gives Nothing.
    ''' </summary>
    Private Shared Function ObtenerUltimoInnerExption(ByVal ex As Exception) As Exception
        Dim errLastInnerException As Exception = Nothing

        errLastInnerException = ex
        Do While Not errLastInnerException Is Nothing
            If errLastInnerException.InnerException Is Nothing Then
                Exit Do
            Else
                errLastInnerException = errLastInnerException.InnerException
            End If
        Loop
        ObtenerUltimoInnerExption = errLastInnerException
    End Function


    Public Shared Function ObtenerUltimoInnerExptionMsj(ByVal ex As Exception) As String
        ' Takes the deepest exception's message and turns each Environment.NewLine into a space,
        ' so the text fits on one line.
        ObtenerUltimoInnerExptionMsj = ObtenerUltimoInnerExption(ex).Message.Replace(Environment.NewLine, Space(1))
    End Function

End Class
