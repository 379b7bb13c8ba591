Imports Infragistics.Win.UltraWinGrid


' Esta clase organiza numeros (Integers) en la grilla usando el Value del cell para compararlos (no hace falta poner el Tag).
Public Class SortParaIntegerColumna
    Implements IComparer

    ''' <summary>
    ''' Compares the cells' Values, so no Tag has to be set for this sort.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim cellX As UltraGridCell = CType(x, UltraGridCell)
        Dim cellY As UltraGridCell = CType(y, UltraGridCell)
        Dim nCellXinteger As Integer
        Dim nCellYinteger As Integer

        nCellXinteger = Me.GetIntegerFromCellValue(cellX)
        nCellYinteger = Me.GetIntegerFromCellValue(cellY)


        Return (nCellXinteger - nCellYinteger)

    End Function

    Private Function GetIntegerFromCellValue(ByVal cell As UltraGridCell) As Integer
        Dim datValueFromTag As Integer = Nothing
        Try
            ' This conversion relies on Option Strict being off in this file. A Value that cannot
            ' convert to Integer sorts as 0, mixed in with real zeros.
            datValueFromTag = cell.Value
        Catch
            ' the default will just be 0
            datValueFromTag = 0
        End Try

        Return datValueFromTag
    End Function
End Class
