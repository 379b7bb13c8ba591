Imports Infragistics.Win.UltraWinGrid

' ' Esta clase organiza fechas en la grilla usando el Tag (Fecha JULIAN) para compararlos.
Public Class SortParaFechaTag
    Implements IComparer

    ''' <summary>
    ''' Sorts on the DateTime kept in each cell's Tag, not on the displayed Value. Any sign is
    ''' accepted, since the sort uses only negative, zero or positive.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim cellX As UltraGridCell = CType(x, UltraGridCell)
        Dim cellY As UltraGridCell = CType(y, UltraGridCell)

        Dim dtX As DateTime
        Dim dtY As DateTime

        dtX = GetFechaParaTag(cellX)
        dtY = GetFechaParaTag(cellY)

        Return System.Convert.ToInt32(System.DateTime.Compare(dtX, dtY))
    End Function

    Private Function GetFechaParaTag(ByVal cell As UltraGridCell) As DateTime
        Dim datValueFromTag As DateTime = Nothing
        Try

            ' A Tag that cannot be converted to a Date sorts as 1 Jan 1900, so such cells go
            ' before any later date.
            datValueFromTag = CType(cell.Tag, Date)


        Catch
            ' the default will just be 01/01/1900
            datValueFromTag = New DateTime(1900, 1, 1)
        End Try

        Return datValueFromTag
    End Function
End Class
