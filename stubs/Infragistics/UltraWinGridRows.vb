' Stands in for Infragistics Windows Forms (Infragistics.Win.UltraWinGrid): rows, cells, the
' selection and the event argument classes of the grid.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>One list item of the grid's data source.</summary>
    Public Class UltraGridRow
        Inherits Infragistics.Shared.SubObjectBase

        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid, listObject As Object)
            _grid = grid
            Me.ListObject = listObject
            Cells = New CellsCollection(Me)
        End Sub

        Public ReadOnly Property ListObject As Object
        Public ReadOnly Property Cells As CellsCollection
        ''' <summary>Set to Nothing it is dropped; the next read gives a new, empty appearance.</summary>
        Public Property Appearance As Appearance
            Get
                If _appearance Is Nothing Then _appearance = New Appearance()
                Return _appearance
            End Get
            Set(value As Appearance)
                _appearance = value
            End Set
        End Property
        Private _appearance As Appearance
        Public Property Hidden As Boolean
        Public Property Height As Integer

        Public ReadOnly Property Band As UltraGridBand
            Get
                Return _grid.DisplayLayout.Bands(0)
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return _grid.Rows.IndexOf(Me)
            End Get
        End Property

        ''' <summary>Position among the rows that are not hidden.</summary>
        Public ReadOnly Property VisibleIndex As Integer
            Get
                Return _grid.FilasVisibles().IndexOf(Me)
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return _grid.Selected.Rows.Contains(Me)
            End Get
            Set(value As Boolean)
                If value = Selected Then Return
                ' Setting Selected here only adds the row to the grid's Selected.Rows list or
                ' removes it, then repaints; no BeforeSelectChange or AfterSelectChange event is
                ' raised, unlike Infragistics, which raises those events when a row's selection is
                ' changed in code.
                If value Then _grid.Selected.Rows.Add(Me) Else _grid.Selected.Rows.Remove(Me)
                _grid.Invalidate()
            End Set
        End Property

        Public ReadOnly Property IsActiveRow As Boolean
            Get
                Return _grid.ActiveRow Is Me
            End Get
        End Property

        Public Function Activate() As Boolean
            _grid.ActiveRow = Me
            Return _grid.ActiveRow IsNot Me
        End Function

        Public Sub Refresh()
            _grid.Invalidate()
        End Sub

        ''' <summary>The value of a column: the data field's value, or the cell's own value when unbound.</summary>
        Friend Function LeerValor(col As UltraGridColumn) As Object
            If col.Campo Is Nothing Then Return Nothing
            Return col.Campo.GetValue(ListObject)
        End Function

        Friend Sub EscribirValor(col As UltraGridColumn, valor As Object)
            If col.Campo.PropertyType IsNot GetType(Object) AndAlso valor IsNot Nothing AndAlso Not TypeOf valor Is DBNull AndAlso
               Not col.Campo.PropertyType.IsInstanceOfType(valor) Then
                Dim t As Type = If(Nullable.GetUnderlyingType(col.Campo.PropertyType), col.Campo.PropertyType)
                valor = Convert.ChangeType(valor, t)
            End If
            col.Campo.SetValue(ListObject, valor)
            _grid.Invalidate()
        End Sub

        Friend ReadOnly Property Grid As UltraGrid
            Get
                Return _grid
            End Get
        End Property
    End Class

    Public Class CellsCollection
        Implements IEnumerable

        Private ReadOnly _fila As UltraGridRow
        Private ReadOnly _celdas As New Dictionary(Of UltraGridColumn, UltraGridCell)

        Friend Sub New(fila As UltraGridRow)
            _fila = fila
        End Sub

        Default Public ReadOnly Property Item(col As UltraGridColumn) As UltraGridCell
            Get
                Dim c As UltraGridCell = Nothing
                If Not _celdas.TryGetValue(col, c) Then
                    c = New UltraGridCell(_fila, col)
                    _celdas(col) = c
                End If
                Return c
            End Get
        End Property

        Default Public ReadOnly Property Item(key As String) As UltraGridCell
            Get
                Return Item(_fila.Band.Columns(key))
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridCell
            Get
                Return Item(_fila.Band.Columns(index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _fila.Band.Columns.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim lista As New List(Of UltraGridCell)
            For Each col As UltraGridColumn In _fila.Band.Columns
                lista.Add(Item(col))
            Next
            Return lista.GetEnumerator()
        End Function
    End Class

    Public Class UltraGridCell
        Inherits Infragistics.Shared.SubObjectBase

        Private _valorPropio As Object

        Friend Sub New(fila As UltraGridRow, col As UltraGridColumn)
            Row = fila
            Column = col
        End Sub

        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property Column As UltraGridColumn
        Public Property Appearance As New Appearance()
        Public Property ToolTipText As String
        Public Property Style As ColumnStyle
        Public Property IgnoreRowColActivation As Boolean
        Public Property Activation As Activation
        Public Property Hidden As Boolean
        Public Property CellDisplayStyle As CellDisplayStyle

        ''' <summary>Reads and writes the underlying data field (or the cell's own value when unbound).</summary>
        Public Property Value As Object
            Get
                If Column.IsBound Then Return Row.LeerValor(Column)
                Return _valorPropio
            End Get
            Set(value As Object)
                If Column.IsBound Then
                    Row.EscribirValor(Column, value)
                Else
                    _valorPropio = value
                    Row.Grid.Invalidate()
                End If
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                Dim v As Object = Value
                Dim vl As ValueList = TryCast(ValueList, ValueList)
                If vl IsNot Nothing Then
                    Dim i As Integer = vl.IndiceDe(v)
                    If i >= 0 Then Return vl.ValueListItems(i).DisplayText
                End If
                If v Is Nothing OrElse TypeOf v Is DBNull OrElse TypeOf v Is Image Then Return String.Empty
                If Not String.IsNullOrEmpty(Column.Format) AndAlso TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(Column.Format, Nothing)
                Return v.ToString()
            End Get
        End Property

        Private _valueList As IValueList

        ''' <summary>The cell's own value list, else the column's.</summary>
        Public Property ValueList As IValueList
            Get
                Return If(_valueList, Column.ValueList)
            End Get
            Set(value As IValueList)
                _valueList = value
            End Set
        End Property

        Private _editor As EditorWithCombo

        ''' <summary>The editor the code gave the cell, if any.</summary>
        Public Property Editor As EditorWithCombo
            Get
                Return _editor
            End Get
            Set(value As EditorWithCombo)
                _editor = value
                If value IsNot Nothing Then value.Celda = Me
            End Set
        End Property

        Public ReadOnly Property IsActiveCell As Boolean
            Get
                Return Row.Grid.ActiveCell Is Me
            End Get
        End Property

        Public Function Activate() As Boolean
            Row.Grid.ActiveCell = Me
            Return Row.Grid.ActiveCell IsNot Me
        End Function
    End Class

    Public Class RowsCollection
        Implements IEnumerable

        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                Return _grid.Filas()(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _grid.Filas().Count
            End Get
        End Property

        Public ReadOnly Property VisibleRowCount As Integer
            Get
                Return _grid.FilasVisibles().Count
            End Get
        End Property

        Public Function GetRowAtVisibleIndex(index As Integer) As UltraGridRow
            Dim v As List(Of UltraGridRow) = _grid.FilasVisibles()
            If index < 0 OrElse index >= v.Count Then Return Nothing
            Return v(index)
        End Function

        Public Function Contains(fila As UltraGridRow) As Boolean
            Return _grid.Filas().Contains(fila)
        End Function

        Public Function IndexOf(fila As UltraGridRow) As Integer
            Return _grid.Filas().IndexOf(fila)
        End Function

        Public Function GetEnumerator() As RowEnumerator
            Return New RowEnumerator(_grid.Filas().ToArray())
        End Function

        Private Function EnumeradorGeneral() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Walks a snapshot of the rows, so the code may change the grid while it loops.</summary>
    Public Class RowEnumerator
        Implements IEnumerator

        Private ReadOnly _filas As UltraGridRow()
        Private _i As Integer = -1

        Friend Sub New(filas As UltraGridRow())
            _filas = filas
        End Sub

        Public ReadOnly Property Current As Object Implements IEnumerator.Current
            Get
                Return _filas(_i)
            End Get
        End Property

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            _i += 1
            Return _i < _filas.Length
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            _i = -1
        End Sub
    End Class

    Public Class RowScrollRegion
        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        Public Property FirstRow As UltraGridRow
            Get
                Return _grid.PrimeraVisible
            End Get
            Set(value As UltraGridRow)
                _grid.PrimeraVisible = value
            End Set
        End Property
    End Class

    Public Enum PosChanged
        Moved
        Swapped
        Sized
    End Enum

    Public Class SelectedRowsCollection
        Inherits List(Of UltraGridRow)
    End Class

    Public Class SelectedCellsCollection
        Inherits List(Of UltraGridCell)
    End Class

    Public Class SelectedColsCollection
        Inherits List(Of ColumnHeader)
    End Class

    Public Class Selected
        Public ReadOnly Property Rows As New SelectedRowsCollection()
        Public ReadOnly Property Cells As New SelectedCellsCollection()
        Public ReadOnly Property Columns As New SelectedColsCollection()
    End Class

#Region "Event arguments"
    Public Delegate Sub RowEventHandler(sender As Object, e As RowEventArgs)
    Public Delegate Sub DoubleClickRowEventHandler(sender As Object, e As DoubleClickRowEventArgs)

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs

        Friend Sub New(layout As UltraGridLayout)
            Me.Layout = layout
        End Sub

        Public ReadOnly Property Layout As UltraGridLayout
    End Class

    Public Class InitializeRowEventArgs
        Inherits EventArgs

        Friend Sub New(row As UltraGridRow, reInitialize As Boolean)
            Me.Row = row
            Me.ReInitialize = reInitialize
        End Sub

        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property ReInitialize As Boolean
    End Class

    Public Class RowEventArgs
        Inherits EventArgs

        Friend Sub New(row As UltraGridRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As UltraGridRow
    End Class

    Public Class CancelableRowEventArgs
        Inherits System.ComponentModel.CancelEventArgs

        Friend Sub New(row As UltraGridRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As UltraGridRow
    End Class

    Public Class DoubleClickRowEventArgs
        Inherits EventArgs

        Friend Sub New(row As UltraGridRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As UltraGridRow
    End Class

    Public Class CellEventArgs
        Inherits EventArgs

        Friend Sub New(cell As UltraGridCell)
            Me.Cell = cell
        End Sub

        Public ReadOnly Property Cell As UltraGridCell
    End Class

    Public Class ClickCellEventArgs
        Inherits CellEventArgs

        Friend Sub New(cell As UltraGridCell)
            MyBase.New(cell)
        End Sub
    End Class

    Public Class CancelableCellEventArgs
        Inherits System.ComponentModel.CancelEventArgs

        Friend Sub New(cell As UltraGridCell)
            Me.Cell = cell
        End Sub

        Public ReadOnly Property Cell As UltraGridCell
    End Class

    Public Class AfterSelectChangeEventArgs
        Inherits EventArgs

        Friend Sub New(type As Type)
            Me.Type = type
        End Sub

        Public ReadOnly Property Type As Type
    End Class

    Public Class BeforeColPosChangedEventArgs
        Inherits System.ComponentModel.CancelEventArgs

        Friend Sub New(columnHeaders As ColumnHeader())
            Me.ColumnHeaders = columnHeaders
        End Sub

        Public ReadOnly Property ColumnHeaders As ColumnHeader()
        Public Property PosChanged As PosChanged
    End Class
#End Region

End Namespace

Namespace Infragistics.Win

    ''' <summary>The drop-down editor of grid cells with a value list.</summary>
    Public Class EditorWithCombo
        Public Property ButtonAlignment As ButtonAlignment
        Public Property ButtonDisplayStyle As ButtonDisplayStyle
        Friend Property Celda As UltraWinGrid.UltraGridCell

        Public ReadOnly Property IsInEditMode As Boolean
            Get
                Return Celda IsNot Nothing AndAlso Celda.Row.Grid.EnEdicion
            End Get
        End Property

        ''' <summary>The value of the cell being edited.</summary>
        Public ReadOnly Property Value As Object
            Get
                Return Celda?.Value
            End Get
        End Property
    End Class

    Public Enum ButtonDisplayStyle
        [Default]
        Never
    End Enum

End Namespace
