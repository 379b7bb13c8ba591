' Attaches a right-click column-visibility menu to an UltraGrid. Columns registered by key and
' display name appear as check items, and toggling one shows or hides that column in the grid's
' first band. The constructor subscribes to the grid's MouseDown and builds an empty
' ContextMenuStrip. Each right click on a column header rebuilds the items from the dictionary, so
' the check marks match the current Hidden flags. Item clicks keep the menu open, so several
' columns can be toggled before the final item closes it. Clear undoes the subscription and
' disposes the menu, after which clicks are ignored.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Windows.Forms
Imports MitaVo


''' ' ' <summary>
''' ' ' Esta clase debe ser encapsulado en un UserControl (creado y manejado por el developer)
''' ' ' (Asocia un selector popup de visibilidad de columnas a una grilla UltraGrid)
''' ' ' </summary>
Public Class SelectorColumna
#Region " Private Vars "
    ''' <summary>
    ''' Grid whose first band is read and changed. Clear sets it to Nothing, which makes both the
    ''' MouseDown and check-state handlers return early.
    ''' </summary>
    Private _grdTarget As UltraGrid = Nothing
    ''' <summary>
    ''' Declared WithEvents so the Closing handler further down is wired to this menu by its Handles
    ''' clause.
    ''' </summary>
    Private WithEvents _cmGridColumnSelector As ContextMenuStrip = Nothing
    ''' <summary>
    ''' Maps column key to menu text. It is created on the first add, so right clicks do nothing
    ''' until at least one column is registered.
    ''' </summary>
    Private _dicColumSelector As System.Collections.Generic.Dictionary(Of String, String) = Nothing
#End Region

#Region " Constructors "
    Public Sub New(ByVal grdTarget As UltraGrid)
        ' Falls back to a 9.75-point regular Arial font for the menu.
        Me.New(grdTarget, New Font("Arial", CType(9.75, Single), FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte)))
    End Sub

    ''' ' ' <summary>
    ''' ' ' Acepta un Font (normalmente será el UserControl que encapsula esta clase)
    ''' ' ' </summary>
    Public Sub New(ByVal grdTarget As UltraGrid, ByVal font As Font)
        Me._grdTarget = grdTarget
        ' The menu is only shown from this handler, so without the subscription the selector has
        ' no effect.
        AddHandler grdTarget.MouseDown, AddressOf _MouseDown

        ' 
        '_cmGridColumnSelector
        ' 
        _cmGridColumnSelector = New Global.System.Windows.Forms.ContextMenuStrip
        _cmGridColumnSelector.Font = font
        _cmGridColumnSelector.Name = "cmGridColumnSelector"
        ' Check margin on and image margin off, because items are plain text whose check mark
        ' shows the column's visibility.
        _cmGridColumnSelector.ShowCheckMargin = True
        _cmGridColumnSelector.ShowImageMargin = False
        _cmGridColumnSelector.ShowItemToolTips = False
        _cmGridColumnSelector.Size = New Global.System.Drawing.Size(153, 26)
    End Sub
#End Region


    ''' ' ' <summary>
    ''' ' ' Hay que llamarlo desde el Finalize() del UserControl que encapsula esta clase
    ''' ' ' </summary>
    Public Sub Clear()
        If Me._grdTarget IsNot Nothing Then
            ' The handler is removed before the menu is disposed, so a right click during teardown
            ' cannot reach the disposed menu.
            RemoveHandler Me._grdTarget.MouseDown, AddressOf _MouseDown
            Me._grdTarget = Nothing
        End If
        If Me._dicColumSelector IsNot Nothing Then Me._dicColumSelector.Clear()
        If Me._cmGridColumnSelector IsNot Nothing Then
            Me._cmGridColumnSelector.Dispose()
            Me._cmGridColumnSelector = Nothing
        End If
    End Sub


#Region " API "
    Public Sub AddGridColumnToSelector(ByVal strColumnKey As String, ByVal strColumnName As String)

        If Me._dicColumSelector Is Nothing Then
            Me._dicColumSelector = New System.Collections.Generic.Dictionary(Of String, String)()
        End If

        ' Dictionary.Add throws ArgumentException if the key is already registered; LlevatTexto
        ' changes the text of an existing entry instead.
        Me._dicColumSelector.Add(strColumnKey, strColumnName)
    End Sub

    Public Sub LlevatTexto(ByVal strColumnKey As String, ByVal strTexto As String)
        If Me._dicColumSelector IsNot Nothing Then
            ' The indexer replaces the text of an existing key and adds the key when absent.
            ' Nothing happens if no column was ever added, because the dictionary does not exist
            ' yet.
            Me._dicColumSelector(strColumnKey) = strTexto
        End If
    End Sub


    Public Sub RemoveGridColumnFromSelector(ByVal strColumnKey As String)
        If Me._dicColumSelector IsNot Nothing Then
            ' Removing a key that is not registered is a no-op.
            Me._dicColumSelector.Remove(strColumnKey)
        End If
    End Sub
#End Region

#Region " Private Methods "
    Private Sub _MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim menuItem As ToolStripMenuItem = Nothing
        Dim lastColumnElement As Infragistics.Win.UIElement

        ' Offset added to each column's visible position to form the sort key. The shift is
        ' constant, so the menu order still equals the grid's visual order.
        Const ORDEN_SUMAR As Integer = 7
        Dim itemSeparator As ToolStripSeparator = Nothing
        Dim result As New SortedList(Of Integer, ToolStripMenuItem)

        If Me._dicColumSelector Is Nothing Or Me._grdTarget Is Nothing Then Return
        ' Only presses that include the right button open the menu.
        If Not ((e.Button And MouseButtons.Right) = MouseButtons.Right) Then Return


        lastColumnElement = _grdTarget.DisplayLayout.UIElement.ElementFromPoint(e.Location)

        If lastColumnElement IsNot Nothing Then
            ' Hit-tests the click point and continues only when the element under the pointer
            ' belongs to a column header, so clicks on cells or empty space show nothing.
            If lastColumnElement.GetContext(GetType(Infragistics.Win.UltraWinGrid.ColumnHeader)) Is Nothing Then Return

            ' The menu is rebuilt on every opening so it reflects columns hidden or moved since
            ' the last time.
            Me._cmGridColumnSelector.Items.Clear()

            For Each strKey As String In Me._dicColumSelector.Keys
                Dim strName As String = Me._dicColumSelector.Item(strKey)
                menuItem = New ToolStripMenuItem(strName)
                menuItem.Tag = strKey
                menuItem.Checked = True
                menuItem.CheckOnClick = True
                menuItem.BackColor = Color.Transparent
                ' Each registered key must name a column of the first band, and the item's check
                ' state copies that column's current Hidden flag.
                If Me._grdTarget.DisplayLayout.Bands(0).Columns(strKey).Hidden Then
                    menuItem.CheckState = CheckState.Unchecked
                Else
                    menuItem.CheckState = CheckState.Checked
                End If
                ' Example: columns at visible positions 0, 2 and 1 get keys 7, 9 and 8. The menu
                ' then lists them in position order 0, 1, 2, whatever the order in which they were
                ' registered.
                result.Add(Me._grdTarget.DisplayLayout.Bands(0).Columns(strKey).Header.VisiblePositionWithinBand + ORDEN_SUMAR, menuItem)

                AddHandler menuItem.CheckStateChanged, AddressOf _GridColumnSelectorCheckedStateChanged
            Next

            For Each menuItem In result.Values
                Me._cmGridColumnSelector.Items.Add(menuItem)
            Next
            result.Clear()

            '' ' Separador
            itemSeparator = New ToolStripSeparator
            ' A separator, then a final item whose click closes the menu. That item has no Tag and
            ' no CheckStateChanged handler, so it never touches a column.
            Me._cmGridColumnSelector.Items.Add(itemSeparator)

            '' ' Opcion de Salir
            menuItem = New ToolStripMenuItem(SoporteDeIdiomas.TomarTexto(3002))
            menuItem.Checked = False
            menuItem.CheckOnClick = False

            Me._cmGridColumnSelector.Items.Add(menuItem)
            AddHandler menuItem.Click, AddressOf _CloseGridColumnSelector

            Me._cmGridColumnSelector.Show(CType(sender, Control), e.X, e.Y)
        End If
    End Sub

    Private Sub _cmGridColumnSelector_Closing(ByVal sender As Object, ByVal e As ToolStripDropDownClosingEventArgs) Handles _cmGridColumnSelector.Closing
        If e.CloseReason = ToolStripDropDownCloseReason.ItemClicked Then
            ' Clicking a column item would normally close the dropdown, and cancelling keeps it
            ' open. Close() from the last item uses a different close reason, so it still closes
            ' the menu, as do Escape and clicking outside.
            e.Cancel = True
        End If
    End Sub

    Private Sub _CloseGridColumnSelector(ByVal sender As Object, ByVal e As EventArgs)
        Me._cmGridColumnSelector.Close()
    End Sub

    Private Sub _GridColumnSelectorCheckedStateChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim hidden As Boolean = False
        Dim iNumOfVisibleFields As Integer = 0

        If Me._grdTarget Is Nothing Then Return

        If CType(sender, ToolStripMenuItem).CheckState = CheckState.Checked Then
            hidden = False
        Else
            ' Counts the visible columns of the whole first band, including unregistered ones. It
            ' stops at two, since only "more than one" matters.
            hidden = True

            ' '' ' Evitar que se OCULTEN TODAS LAS COLUMNAS (que debe quedar al menos una columna visible)
            For Each objColumna As UltraGridColumn In Me._grdTarget.DisplayLayout.Bands(0).Columns
                If Not objColumna.Hidden Then
                    iNumOfVisibleFields += 1
                    If iNumOfVisibleFields > 1 Then Exit For
                End If
            Next

            ' Example: with only columns A and B visible, unchecking A counts 2 and hides A.
            ' Unchecking B then counts 1, so B is re-checked and stays visible. Re-checking raises
            ' CheckStateChanged again, which runs this handler with Checked and sets Hidden to
            ' False on the already visible column.
            If iNumOfVisibleFields <= 1 Then
                ' ' ' No se oculta la unica columna visible
                CType(sender, ToolStripMenuItem).CheckState = CheckState.Checked
                Return
            End If
        End If


        ' Tag holds the column key assigned when the item was built.
        Me._grdTarget.DisplayLayout.Bands(0).Columns(CType(sender, ToolStripMenuItem).Tag.ToString()).Hidden = hidden
    End Sub
#End Region
End Class
