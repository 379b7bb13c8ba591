Imports Infragistics.Win.UltraWinGrid

' Esta clase organiza numeros (doubles) en la grilla usando el Tag USUALMENTE las celdas con numeros tienen en el Value
'       con formato '$ 99,999.99' y en el Tag el valor con formato '99999.99' 
Public Class SortParaDoubleTag
    Implements IComparer

    ''' <summary>
    ''' Sorts on the Tag, which holds the plain number, while the Value holds formatted text. For
    ''' example, Value '$ 1,200.00' has Tag 1200.0, which sorts numerically rather than as text.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim cellX As UltraGridCell = CType(x, UltraGridCell)
        Dim cellY As UltraGridCell = CType(y, UltraGridCell)
        Dim nCellXdouble As Double
        Dim nCellYdouble As Double

        nCellXdouble = Me.GetDoubleFromTag(cellX)
        nCellYdouble = Me.GetDoubleFromTag(cellY)


        Return nCellXdouble.CompareTo(nCellYdouble)

    End Function

    Private Function GetDoubleFromTag(ByVal cell As UltraGridCell) As Double
        Dim datValueFromTag As Double = Nothing
        Try
            ' A missing or non-numeric Tag sorts as 0, in the same place as a real zero amount.
            datValueFromTag = CType(cell.Tag, Double)


        Catch
            ' the default will just be 0
            datValueFromTag = 0
        End Try

        Return datValueFromTag
    End Function
End Class
