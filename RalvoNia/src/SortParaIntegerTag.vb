''' <summary>
''' Orders grid cells by the integer counter kept in each cell's Tag instead of by their text, so
''' entries keep their creation order.
''' </summary>
Public Class SortParaIntegerTag

    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Dim cellX As Infragistics.Win.UltraWinGrid.UltraGridCell

        Dim cellY As Infragistics.Win.UltraWinGrid.UltraGridCell

        Dim intX, intY As Integer

        ' Aquí resolvemos un problema que puede parecer a la vista enredado. No
        ' podemos utilizar los contenidos de las celdas a ordenar porque están 
        ' en formato texto y en ambos las mismas palabras están acentuadas de una 
        ' misma manera. Por lo tanto de existir en ambos la palabra marcaPasos
        ' estaría acentuada al mismo tiempo, de faltar, no estaría. Se podría 
        ' tener manso y maño. Como ordenar bien estos caracteres? Utilizamos
        ' la propiedad Tag de la subcelda de cada celda (al crearla, se concatena
        ' a la palabra el valor de un contador). Así, nos quedan palabras distintas 
        ' y podemos ordenar.

        cellX = x
        cellY = y

        intX = GetIntegerFromTag(cellX)
        intY = GetIntegerFromTag(cellY)

        ' A negative result puts x first. For example, 3 and 7 give -4, and equal counters give 0.
        Return intX - intY


    End Function

    Private Function GetIntegerFromTag(ByVal cell As Infragistics.Win.UltraWinGrid.UltraGridCell) As Integer

        ' Obtenemos el entero asociado a la subcelda de la celda pasada como parámetro

        Try

            Return CType(cell.Tag, Integer)

        Catch

            ' A Tag that cannot be converted counts as zero, so such cells sort with counter zero.
            Return 0

        End Try


    End Function

End Class
