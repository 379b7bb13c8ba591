' Stands in for Infragistics Windows Forms (Infragistics.Win.UltraWinGrid): layout, bands,
' columns, headers, overrides, value lists and the grid's enums.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

#Region "Enums"
    ''' <summary>
    ''' Holds the objects the grid reads when binding, sorting and painting: one band per layout,
    ''' keyed columns with headers, overrides full of appearances, and value lists for drop-down
    ''' cells. Most properties only store what the calling code sets. The grid reads just a few of
    ''' them, such as widths, hidden flags, captions, positions, sort indicators, some appearances
    ''' and ValueList. Many enums hold only two or three of the library's members, so library values
    ''' beyond them cannot be named here.
    ''' </summary>
    Public Enum SortIndicator
        None
        Ascending
        Descending
        Disabled
    End Enum

    Public Enum CellClickAction
        [Default]
        RowSelect
        CellSelect
        EditAndSelectText
    End Enum

    Public Enum Activation
        AllowEdit
        NoEdit
        ActivateOnly
        Disabled
    End Enum

    Public Enum UltraGridAction
        EnterEditMode
        ExitEditMode
        DropDown
        CommitAndToggleDropdown
    End Enum

    Public Enum AllowAddNew
        [Default]
        No
    End Enum

    Public Enum ColumnStyle
        [Default]
        DropDownList
    End Enum

    Public Enum AutoFitStyle
        None
        ResizeAllColumns
    End Enum

    Public Enum ViewStyle
        SingleBand
        MultiBand
    End Enum

    Public Enum ViewStyleBand
        Vertical
        OutlookGroupBy
    End Enum

    Public Enum HeaderClickAction
        [Default]
        SortSingle
    End Enum

    Public Enum Scrollbars
        [Default]
        None
        Vertical
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem
        ScrollToFill
    End Enum

    Public Enum TabNavigation
        NextCell
        NextControl
    End Enum

    Public Enum ColumnSizingArea
        [Default]
        EntireColumn
    End Enum

    Public Enum ColumnAutoSizeMode
        [Default]
        VisibleRows
    End Enum

    Public Enum AllowColSizing
        [Default]
        Free
    End Enum

    Public Enum AllowColMoving
        [Default]
        WithinGroup
    End Enum

    Public Enum AllowColSwapping
        [Default]
        NotAllowed
    End Enum

    Public Enum AllowGroupMoving
        [Default]
        NotAllowed
    End Enum

    Public Enum AllowGroupSwapping
        [Default]
        NotAllowed
    End Enum

    Public Enum AllowMultiCellOperation
        [Default]
        None
    End Enum

    Public Enum AllowRowSummaries
        [Default]
        [False]
    End Enum

    Public Enum CellDisplayStyle
        [Default]
        FormattedText
    End Enum

    Public Enum ValueListDisplayStyle
        [Default]
        DisplayTextAndPicture
        Picture
    End Enum

    Public Enum RowSelectors
        [Default]
        [True]
        [False]
    End Enum
#End Region

    ''' <summary>Settings shared by a layout or a band; the grid paints with the appearances.</summary>
    Public Class UltraGridOverride
        ''' <summary>Set to Nothing it is dropped; the next read gives a new, empty appearance.</summary>
        Public Property ActiveRowAppearance As Appearance
            Get
                If _activeRowAppearance Is Nothing Then _activeRowAppearance = New Appearance()
                Return _activeRowAppearance
            End Get
            Set(value As Appearance)
                _activeRowAppearance = value
            End Set
        End Property
        Private _activeRowAppearance As Appearance
        Public Property ActiveCellAppearance As New Appearance()
        Public Property RowAppearance As New Appearance()
        Public Property RowAlternateAppearance As New Appearance()
        Public Property CellAppearance As New Appearance()
        Public Property HeaderAppearance As New Appearance()
        ''' <summary>
        ''' RowAlternateAppearance, CellAppearance and SelectedRowAppearance are never painted; the
        ''' grid uses only the row, active row, active cell and header appearances, while the
        ''' library applies these too.
        ''' </summary>
        Public Property SelectedRowAppearance As New Appearance()
        Public Property RowSpacingBefore As Integer
        Public Property MinRowHeight As Integer
        Public Property DefaultRowHeight As Integer
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleHeader As UIElementBorderStyle
        ''' <summary>
        ''' Only stored: no row selector column is ever drawn, unlike in the library.
        ''' </summary>
        Public Property RowSelectors As DefaultableBoolean
        Public Property MaxSelectedRows As Integer
        Public Property HeaderStyle As HeaderStyle
        Public Property ColumnSizingArea As ColumnSizingArea
        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode
        Public Property CellClickAction As CellClickAction
        Public Property AllowUpdate As DefaultableBoolean
        Public Property AllowRowSummaries As AllowRowSummaries
        ''' <summary>
        ''' Only stored: there is no filter row or filter drop-down, as the library offers.
        ''' </summary>
        Public Property AllowRowFiltering As DefaultableBoolean
        Public Property AllowMultiCellOperations As AllowMultiCellOperation
        Public Property AllowGroupSwapping As AllowGroupSwapping
        Public Property AllowGroupMoving As AllowGroupMoving
        Public Property AllowGroupBy As DefaultableBoolean
        Public Property AllowDelete As DefaultableBoolean
        Public Property AllowColSwapping As AllowColSwapping
        ''' <summary>
        ''' Column sizing and moving settings are only stored; the user cannot drag header edges or
        ''' headers here, which the library allows.
        ''' </summary>
        Public Property AllowColSizing As AllowColSizing
        Public Property AllowColMoving As AllowColMoving
        Public Property AllowAddNew As AllowAddNew
        Public Property HeaderClickAction As HeaderClickAction
        Public Property CellSpacing As Integer
        Public Property CellPadding As Integer
        Public Property CellMultiLine As DefaultableBoolean

        ''' <summary>Back to the settings of a new override.</summary>
        Public Sub Reset()
            For Each a As Appearance In New Appearance() {ActiveRowAppearance, ActiveCellAppearance, RowAppearance, RowAlternateAppearance, CellAppearance, HeaderAppearance, SelectedRowAppearance}
                a.BackColor = Color.Empty : a.ForeColor = Color.Empty : a.Image = Nothing
                a.FontData.Bold = DefaultableBoolean.Default : a.FontData.Name = Nothing : a.FontData.SizeInPoints = 0
            Next
            RowSpacingBefore = 0 : MinRowHeight = 0 : DefaultRowHeight = 0 : MaxSelectedRows = 0
            CellClickAction = CellClickAction.Default : AllowUpdate = DefaultableBoolean.Default
            HeaderClickAction = HeaderClickAction.Default : CellSpacing = 0 : CellPadding = 0
        End Sub
    End Class

    Public Class SpecialBoxBase
        Public Property Hidden As Boolean
    End Class

    Public Class GroupByBox
        Inherits SpecialBoxBase
    End Class

    ''' <summary>Everything about how a grid shows its data: bands, overrides, appearances.</summary>
    Public Class UltraGridLayout
        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            _grid = grid
            Bands = New BandsCollection(Me)
            UIElement = New UltraGridUIElement(grid)
        End Sub

        Public ReadOnly Property Grid As UltraGrid
            Get
                Return _grid
            End Get
        End Property

        Public ReadOnly Property Bands As BandsCollection
        Public ReadOnly Property Override As New UltraGridOverride()
        Public Property Appearance As New Appearance()
        Public ReadOnly Property ScrollBarLook As New UltraWinScrollBar.ScrollBarLook()
        ''' <summary>
        ''' Never drawn, and Hidden only stores a flag, since this grid has no group-by area like
        ''' the library's.
        ''' </summary>
        Public ReadOnly Property GroupByBox As New GroupByBox()
        Public ReadOnly Property UIElement As UIElement
        Public Property ViewStyle As ViewStyle
        Public Property ViewStyleBand As ViewStyleBand
        Public Property TabNavigation As TabNavigation
        Public Property ScrollBounds As ScrollBounds
        Public Property MaxRowScrollRegions As Integer
        Public Property MaxColScrollRegions As Integer
        Public Property CaptionVisible As DefaultableBoolean
        Public Property BorderStyle As UIElementBorderStyle
        Public Property AutoFitStyle As AutoFitStyle
        Public Property Scrollbars As Scrollbars
        Public Property InterBandSpacing As Integer
    End Class

    ''' <summary>The grid's main element: finds the header or cell under a point.</summary>
    Friend Class UltraGridUIElement
        Inherits UIElement

        Private ReadOnly _grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            MyBase.New(Nothing, Rectangle.Empty)
            _grid = grid
        End Sub

        ''' <summary>
        ''' Builds new elements on every call instead of returning them from a kept element tree, as
        ''' the library does, so two calls for one point give different objects.
        ''' </summary>
        Public Overrides Function ElementFromPoint(pt As Point) As UIElement
            Dim col As UltraGridColumn = Nothing
            Dim fila As UltraGridRow = Nothing
            Dim r As Rectangle = _grid.ElementoEn(pt, col, fila)
            If r.IsEmpty Then Return New UIElement(Nothing, New Rectangle(Point.Empty, _grid.ClientSize))
            If fila Is Nothing Then Return New UIElement(Nothing, r, col.Header, col)
            Return New UIElement(Nothing, r, fila.Cells(col), fila, col)
        End Function
    End Class

    Public Class BandsCollection
        Implements IEnumerable

        Private ReadOnly _bands As New List(Of UltraGridBand)

        Friend Sub New(layout As UltraGridLayout)
            _bands.Add(New UltraGridBand(layout, 0))
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As UltraGridBand
            Get
                Return _bands(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _bands.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _bands.GetEnumerator()
        End Function
    End Class

    Public Class UltraGridBand
        Inherits Infragistics.Shared.SubObjectBase

        Friend Sub New(layout As UltraGridLayout, index As Integer)
            Me.Layout = layout
            Me.Index = index
            Columns = New ColumnsCollection(Me)
        End Sub

        Public ReadOnly Property Layout As UltraGridLayout
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Columns As ColumnsCollection
        Public ReadOnly Property Override As New UltraGridOverride()
        Public Property ScrollTipField As String
        Public Property Hidden As Boolean
        Public Property ColHeaderLines As Integer = 1

        ''' <summary>Back to the band's first settings: no sorting, all columns shown.</summary>
        Public Sub Reset()
            Override.Reset()
            SortedColumns.Clear()
            For Each c As UltraGridColumn In Columns
                c.Hidden = False
            Next
        End Sub

        ''' <summary>The columns the rows are sorted by (the grid sorts by one).</summary>
        Public ReadOnly Property SortedColumns As New SortedColumnsCollection()

        ''' <summary>All columns in the order they are shown; a hidden column keeps its place.</summary>
        Friend Function ColumnasEnOrden() As List(Of UltraGridColumn)
            Return Columns.Cast(Of UltraGridColumn)().OrderBy(Function(c) c.Header.VisiblePosition).ThenBy(Function(c) c.Index).ToList()
        End Function

        ''' <summary>Visible columns in the order they are shown.</summary>
        Friend Function ColumnasVisibles() As List(Of UltraGridColumn)
            Return ColumnasEnOrden().Where(Function(c) Not c.Hidden).ToList()
        End Function
    End Class

    Public Class SortedColumnsCollection
        Implements IEnumerable

        Private ReadOnly _cols As New List(Of UltraGridColumn)

        Default Public ReadOnly Property Item(index As Integer) As UltraGridColumn
            Get
                Return _cols(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _cols.Count
            End Get
        End Property

        Public Sub Clear()
            For Each c As UltraGridColumn In _cols.ToArray()
                c.SortIndicator = SortIndicator.None
            Next
        End Sub

        Friend Sub Poner(col As UltraGridColumn, ordenar As Boolean)
            _cols.Remove(col)
            If ordenar Then
                For Each c As UltraGridColumn In _cols.ToArray()
                    c.QuitarOrden()
                Next
                _cols.Clear()
                _cols.Add(col)
            End If
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _cols.GetEnumerator()
        End Function
    End Class

    Public Class ColumnsCollection
        Implements IEnumerable

        Private ReadOnly _band As UltraGridBand
        Private ReadOnly _cols As New List(Of UltraGridColumn)

        Friend Sub New(band As UltraGridBand)
            _band = band
        End Sub

        Default Public ReadOnly Property Item(key As String) As UltraGridColumn
            Get
                For Each c As UltraGridColumn In _cols
                    If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Throw New ArgumentException("Key not found: " & key)
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridColumn
            Get
                Return _cols(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _cols.Count
            End Get
        End Property

        Public Function Exists(key As String) As Boolean
            Return _cols.Exists(Function(c) String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function IndexOf(key As String) As Integer
            Return _cols.FindIndex(Function(c) String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>Adds an unbound column (or returns the column of that key).</summary>
        Public Function Add(key As String) As UltraGridColumn
            Return Poner(New UltraGridColumn(key))
        End Function

        Public Function Add(key As String, caption As String) As UltraGridColumn
            Dim c As UltraGridColumn = Add(key)
            c.Header.Caption = caption
            Return c
        End Function

        ''' <summary>Adds layout columns; one whose key a bound column has takes that column's place.</summary>
        Public Sub AddRange(columnas As Object())
            For Each o As Object In columnas
                Poner(CType(o, UltraGridColumn))
            Next
        End Sub

        Public Sub Remove(key As String)
            _cols.RemoveAll(Function(c) String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
            Renumerar()
        End Sub

        ''' <summary>Removes the columns that no data field backs.</summary>
        Public Sub ClearUnbound()
            _cols.RemoveAll(Function(c) Not c.IsBound)
            Renumerar()
        End Sub

        Friend Function Poner(col As UltraGridColumn) As UltraGridColumn
            Dim i As Integer = IndexOf(col.Key)
            col.Band = _band
            If i >= 0 Then
                col.Campo = _cols(i).Campo
                _cols(i) = col
            Else
                _cols.Add(col)
            End If
            Renumerar()
            Return col
        End Function

        Friend Sub QuitarSinCampo(claves As ICollection(Of String))
            _cols.RemoveAll(Function(c) c.IsBound AndAlso Not claves.Contains(c.Key))
            Renumerar()
        End Sub

        Private Sub Renumerar()
            For i As Integer = 0 To _cols.Count - 1
                _cols(i).Index = i
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _cols.ToList().GetEnumerator()
        End Function
    End Class

    ''' <summary>What every header holds: its column, caption, tooltip, position and appearance.</summary>
    Public MustInherit Class HeaderBase
        Inherits Infragistics.Shared.SubObjectBase

        Friend Sub New(col As UltraGridColumn)
            Column = col
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
        Public Property Caption As String
        Public Property ToolTipText As String
        Public Property VisiblePosition As Integer
        Public Property Appearance As New Appearance()
    End Class

    Public Class ColumnHeader
        Inherits HeaderBase

        Friend Sub New(col As UltraGridColumn)
            MyBase.New(col)
        End Sub

        Public Property Height As Integer

        ''' <summary>Position among all the band's columns, hidden ones included.</summary>
        Public Property VisiblePositionWithinBand As Integer
            Get
                Return Column.Band.ColumnasEnOrden().IndexOf(Column)
            End Get
            Set(value As Integer)
                VisiblePosition = value
            End Set
        End Property
    End Class

    Public Class UltraGridColumn
        Inherits Infragistics.Shared.SubObjectBase

        Private _sort As SortIndicator

        Public Sub New(key As String)
            Me.Key = key
            Header = New ColumnHeader(Me)
            Header.Caption = key
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property Header As ColumnHeader
        Public Property Band As UltraGridBand
        Public Property Index As Integer
        Public Property Width As Integer = 100
        ''' <summary>
        ''' MinWidth, MaxWidth and LockedWidth are only stored; Geometria sizes columns from Width
        ''' alone, even when fitting them to the grid.
        ''' </summary>
        Public Property MinWidth As Integer
        Public Property MaxWidth As Integer
        ''' <summary>Hiding or showing a column redraws its grid.</summary>
        Public Property Hidden As Boolean
            Get
                Return _hidden
            End Get
            Set(value As Boolean)
                _hidden = value
                If Band IsNot Nothing Then Band.Layout.Grid.Invalidate()
            End Set
        End Property
        Private _hidden As Boolean
        Public Property SortComparer As IComparer
        Public Property CellAppearance As New Appearance()
        Public Property Format As String
        Public Property Style As ColumnStyle
        Public Property ValueList As IValueList
        Public Property CellActivation As Activation
        Public Property CellClickAction As CellClickAction
        Public Property ButtonDisplayStyle As ButtonDisplayStyle
        Public Property CellDisplayStyle As CellDisplayStyle
        Public Property CellMultiLine As DefaultableBoolean
        Public Property DataType As Type = GetType(Object)
        Public Property AllowRowFiltering As DefaultableBoolean
        Public Property LockedWidth As Boolean

        ''' <summary>The data field behind the column; Nothing for an unbound column.</summary>
        Friend Property Campo As PropertyDescriptor

        Public ReadOnly Property IsBound As Boolean
            Get
                Return Campo IsNot Nothing
            End Get
        End Property

        ''' <summary>Setting Ascending or Descending sorts the rows by this column.</summary>
        Public Property SortIndicator As SortIndicator
            Get
                Return _sort
            End Get
            Set(value As SortIndicator)
                _sort = value
                If Band Is Nothing Then Return
                Band.SortedColumns.Poner(Me, value = SortIndicator.Ascending OrElse value = SortIndicator.Descending)
                Band.Layout.Grid.Reordenar()
            End Set
        End Property

        Friend Sub QuitarOrden()
            If _sort <> SortIndicator.Disabled Then _sort = SortIndicator.None
        End Sub

        ''' <summary>
        ''' Does nothing, whereas the library resizes the column to fit its contents.
        ''' </summary>
        Public Sub PerformAutoResize()
        End Sub
    End Class

    ''' <summary>A list of choices as a cell reads it.</summary>
    Public Interface IValueList
        Function GetValue(index As Integer) As Object
        Property SelectedItemIndex As Integer
    End Interface

    ''' <summary>The choices a cell can take, shown in a drop-down when the cell is edited.</summary>
    Public Class ValueList
        Implements IValueList
        Public Sub New()
        End Sub

        Public Sub New(key As String)
            Me.Key = key
        End Sub

        Public Property Key As String
        Public ReadOnly Property ValueListItems As New ValueListItemsCollection()
        Public Property Appearance As New Appearance()
        Public Property SelectedItemIndex As Integer = -1 Implements IValueList.SelectedItemIndex
        Public Property DisplayStyle As ValueListDisplayStyle
        Public Property SortStyle As Integer
        Public Property ItemHeight As Integer

        Public Function GetValue(index As Integer) As Object Implements IValueList.GetValue
            If index < 0 OrElse index >= ValueListItems.Count Then Return Nothing
            Return ValueListItems(index).DataValue
        End Function

        Friend Function IndiceDe(valor As Object) As Integer
            For i As Integer = 0 To ValueListItems.Count - 1
                If Object.Equals(ValueListItems(i).DataValue, valor) OrElse (valor IsNot Nothing AndAlso ValueListItems(i).DataValue IsNot Nothing AndAlso ValueListItems(i).DataValue.ToString() = valor.ToString()) Then Return i
            Next
            Return -1
        End Function
    End Class

    Public Class ValueListItem
        Public Sub New()
        End Sub

        Public Sub New(dataValue As Object, displayText As String)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub

        Public Property DataValue As Object
        Public Property DisplayText As String
        Public Property Tag As Object
        Public Property Appearance As New Appearance()

        Public Overrides Function ToString() As String
            Return DisplayText
        End Function
    End Class

    Public Class ValueListItemsCollection
        Inherits List(Of ValueListItem)

        Public Overloads Function Add(dataValue As Object, displayText As String) As ValueListItem
            Dim it As New ValueListItem(dataValue, displayText)
            MyBase.Add(it)
            Return it
        End Function
    End Class

End Namespace
