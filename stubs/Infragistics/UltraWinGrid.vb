' Stands in for Infragistics Windows Forms (Infragistics.Win.UltraWinGrid.UltraGrid): a grid that
' takes its rows and columns from its DataSource, paints them as plain text, lets the user pick
' a row and raises the events the parts handle.
Imports System.Data
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraGrid
        Inherits Control
        Implements ISupportInitialize

        Private _dataSource As Object
        Private _dataMember As String = String.Empty
        Private _lista As IList
        Private _vigilada As Boolean
        Private _sucio As Boolean = True
        Private _sincronizando As Boolean
        Private ReadOnly _filas As New List(Of UltraGridRow)
        Private ReadOnly _porObjeto As New Dictionary(Of Object, UltraGridRow)
        Private _activeRow As UltraGridRow
        Private _activeCell As UltraGridCell
        Private _primera As Integer
        Private _actualizando As Integer
        Private ReadOnly _barra As New VScrollBar()
        Private ReadOnly _combo As New ComboBox()
        Private _celdaEditada As UltraGridCell

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            DisplayLayout = New UltraGridLayout(Me)
            Rows = New RowsCollection(Me)
            BackColor = SystemColors.Window
            _barra.Dock = DockStyle.Right
            _barra.Visible = False
            AddHandler _barra.Scroll, AddressOf BarraMovida
            Controls.Add(_barra)
            _combo.DropDownStyle = ComboBoxStyle.DropDownList
            _combo.Visible = False
            AddHandler _combo.SelectionChangeCommitted, AddressOf ComboElegido
            AddHandler _combo.Leave, Sub() TerminarEdicion()
            Controls.Add(_combo)
        End Sub

        Private Sub BarraMovida(sender As Object, e As ScrollEventArgs)
            _primera = e.NewValue
            Invalidate()
        End Sub

#Region "Events"
        Public Event InitializeLayout(sender As Object, e As InitializeLayoutEventArgs)
        Public Event InitializeRow(sender As Object, e As InitializeRowEventArgs)
        Public Event BeforeRowActivate As RowEventHandler
        Public Event AfterRowActivate As EventHandler
        Public Event BeforeRowDeactivate(sender As Object, e As CancelEventArgs)
        Public Event AfterSelectChange(sender As Object, e As AfterSelectChangeEventArgs)
        Public Event DoubleClickRow As DoubleClickRowEventHandler
        Public Event ClickCell(sender As Object, e As ClickCellEventArgs)
        Public Event BeforeCellActivate(sender As Object, e As CancelableCellEventArgs)
        Public Event BeforeCellListDropDown(sender As Object, e As CancelableCellEventArgs)
        Public Event CellChange(sender As Object, e As CellEventArgs)
        ''' <summary>
        ''' BeforeColPosChanged is declared but never raised in this stub, unlike UltraGrid, which
        ''' raises it before a user moves, sizes or swaps columns.
        ''' </summary>
        Public Event BeforeColPosChanged(sender As Object, e As BeforeColPosChangedEventArgs)
        ''' <summary>
        ''' MouseEnterElement and MouseLeaveElement are declared but never raised in this stub,
        ''' unlike UltraGrid, which raises them as the pointer moves over its UI elements (cells,
        ''' headers, rows).
        ''' </summary>
        Public Event MouseEnterElement(sender As Object, e As UIElementEventArgs)
        Public Event MouseLeaveElement(sender As Object, e As UIElementEventArgs)
#End Region

#Region "Properties"
        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public ReadOnly Property Rows As RowsCollection
        Public ReadOnly Property Selected As New Selected()
        ''' <summary>
        ''' The draw filter is only stored in this stub, and painting never calls it, unlike
        ''' UltraGrid, which hands the filter each UI element's drawing phases so it can take over
        ''' or change them.
        ''' </summary>
        Public Property DrawFilter As IUIElementDrawFilter
        ''' <summary>
        ''' The creation filter is only stored in this stub and never called, unlike UltraGrid,
        ''' which calls it before and after it creates each UI element's child elements.
        ''' </summary>
        Public Property CreationFilter As IUIElementCreationFilter
        ''' <summary>
        ''' UseFlatMode and UseOsThemes are only stored in this stub and painting ignores them,
        ''' unlike UltraGrid, where they change how the grid and its elements are drawn.
        ''' </summary>
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseOsThemes As DefaultableBoolean
        Public Property UseAppStyling As Boolean
        Public Property AlphaBlendMode As AlphaBlendMode

        ''' <summary>The scrolled area: FirstRow is the top row shown.</summary>
        Public ReadOnly Property ActiveRowScrollRegion As New RowScrollRegion(Me)

        Friend Property PrimeraVisible As UltraGridRow
            Get
                Dim v As List(Of UltraGridRow) = FilasVisibles()
                If _primera >= v.Count Then Return Nothing
                Return v(_primera)
            End Get
            Set(value As UltraGridRow)
                _primera = Math.Max(0, FilasVisibles().IndexOf(value))
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' This flag is only stored in this stub, and the active row is never kept in step with a
        ''' CurrencyManager, unlike UltraGrid, which syncs its active row with the binding position
        ''' when the flag is on.
        ''' </summary>
        Public Property SyncWithCurrencyManager As Boolean

        Friend ReadOnly Property EnEdicion As Boolean
            Get
                Return _combo.Visible
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                SetDataBinding(value, _dataMember)
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return _dataMember
            End Get
            Set(value As String)
                SetDataBinding(_dataSource, value)
            End Set
        End Property

        Public Property ActiveRow As UltraGridRow
            Get
                Return _activeRow
            End Get
            Set(value As UltraGridRow)
                If value Is _activeRow Then Return
                If _activeRow IsNot Nothing Then
                    Dim c As New CancelEventArgs()
                    RaiseEvent BeforeRowDeactivate(Me, c)
                    If c.Cancel Then Return
                End If
                If value IsNot Nothing Then RaiseEvent BeforeRowActivate(Me, New RowEventArgs(value))
                TerminarEdicion()
                _activeRow = value
                If _activeCell IsNot Nothing AndAlso _activeCell.Row IsNot value Then _activeCell = Nothing
                If value IsNot Nothing Then MostrarFila(value)
                Invalidate()
                RaiseEvent AfterRowActivate(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ActiveCell As UltraGridCell
            Get
                Return _activeCell
            End Get
            Set(value As UltraGridCell)
                If value Is _activeCell Then Return
                If value IsNot Nothing Then
                    Dim c As New CancelableCellEventArgs(value)
                    RaiseEvent BeforeCellActivate(Me, c)
                    If c.Cancel Then Return
                    ActiveRow = value.Row
                    If _activeRow IsNot value.Row Then Return
                End If
                TerminarEdicion()
                _activeCell = value
                Invalidate()
            End Set
        End Property
#End Region

#Region "Binding"
        Public Sub SetDataBinding(dataSource As Object, dataMember As String)
            Desvincular()
            _dataSource = dataSource
            _dataMember = If(dataMember, String.Empty)
            Dim uds As UltraWinDataSource.UltraDataSource = TryCast(dataSource, UltraWinDataSource.UltraDataSource)
            If uds IsNot Nothing Then
                AddHandler uds.Cambiado, AddressOf FuenteCambiada
                _lista = uds.Rows.Lista
                _vigilada = True
            ElseIf dataSource IsNot Nothing Then
                _lista = Lista(dataSource, _dataMember)
                Dim bl As IBindingList = TryCast(_lista, IBindingList)
                _vigilada = bl IsNot Nothing AndAlso bl.SupportsChangeNotification
                If _vigilada Then AddHandler bl.ListChanged, AddressOf ListaCambiada
            End If
            _filas.Clear()
            _porObjeto.Clear()
            Selected.Rows.Clear()
            _activeRow = Nothing
            _activeCell = Nothing
            _primera = 0
            _sucio = True
            ConstruirColumnas()
            RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))
            Invalidate()
        End Sub

        ''' <summary>The list behind a data source: a DataSet table, a list source's list, or the list itself.</summary>
        Private Shared Function Lista(fuente As Object, miembro As String) As IList
            If TypeOf fuente Is DataSet AndAlso Not String.IsNullOrEmpty(miembro) Then Return DirectCast(fuente, DataSet).Tables(miembro).DefaultView
            If TypeOf fuente Is IListSource Then Return DirectCast(fuente, IListSource).GetList()
            Return TryCast(fuente, IList)
        End Function

        ''' <summary>The fields of the list's items: from ITypedList, else from the item type.</summary>
        Private Shared Function Campos(lista As IList) As PropertyDescriptorCollection
            If lista Is Nothing Then Return Nothing
            If TypeOf lista Is ITypedList Then Return DirectCast(lista, ITypedList).GetItemProperties(Nothing)
            Dim indexador As Reflection.PropertyInfo = lista.GetType().GetProperty("Item", New Type() {GetType(Integer)})
            If indexador IsNot Nothing AndAlso indexador.PropertyType IsNot GetType(Object) Then Return TypeDescriptor.GetProperties(indexador.PropertyType)
            If lista.Count > 0 Then Return TypeDescriptor.GetProperties(lista(0))
            Return Nothing
        End Function

        Private Sub Desvincular()
            Dim uds As UltraWinDataSource.UltraDataSource = TryCast(_dataSource, UltraWinDataSource.UltraDataSource)
            If uds IsNot Nothing Then RemoveHandler uds.Cambiado, AddressOf FuenteCambiada
            Dim bl As IBindingList = TryCast(_lista, IBindingList)
            If bl IsNot Nothing AndAlso _vigilada Then RemoveHandler bl.ListChanged, AddressOf ListaCambiada
            _lista = Nothing
        End Sub

        Private Sub FuenteCambiada(esquema As Boolean)
            If esquema Then ConstruirColumnas()
            _sucio = True
            If _actualizando = 0 Then Invalidate()
        End Sub

        Private Sub ListaCambiada(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.PropertyDescriptorAdded OrElse e.ListChangedType = ListChangedType.PropertyDescriptorDeleted Then ConstruirColumnas()
            _sucio = True
            If _actualizando = 0 Then Invalidate()
        End Sub

        ''' <summary>One bound column per data field; layout columns of the same key are kept.</summary>
        Private Sub ConstruirColumnas()
            Dim props As PropertyDescriptorCollection = Nothing
            Dim uds As UltraWinDataSource.UltraDataSource = TryCast(_dataSource, UltraWinDataSource.UltraDataSource)
            If uds IsNot Nothing Then
                props = uds.Band.Columns.Descriptores()
            ElseIf _dataSource IsNot Nothing Then
                props = Campos(_lista)
            End If
            Dim columnas As ColumnsCollection = DisplayLayout.Bands(0).Columns
            Dim claves As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            If props IsNot Nothing Then
                For Each p As PropertyDescriptor In props
                    If GetType(IList).IsAssignableFrom(p.PropertyType) Then Continue For
                    claves.Add(p.Name)
                    Dim col As UltraGridColumn = If(columnas.Exists(p.Name), columnas(p.Name), columnas.Poner(New UltraGridColumn(p.Name)))
                    col.Campo = p
                    col.DataType = p.PropertyType
                Next
            End If
            columnas.QuitarSinCampo(claves)
        End Sub

        ''' <summary>The rows, in sync with the data source's current items.</summary>
        Friend Function Filas() As List(Of UltraGridRow)
            If (_sucio OrElse Not _vigilada) AndAlso Not _sincronizando Then Sincronizar()
            Return _filas
        End Function

        Friend Function FilasVisibles() As List(Of UltraGridRow)
            Return Filas().Where(Function(f) Not f.Hidden).ToList()
        End Function

        Private Sub Sincronizar()
            _sincronizando = True
            Dim nuevas As New List(Of UltraGridRow)
            Try
                Dim vistas As New Dictionary(Of Object, UltraGridRow)
                _filas.Clear()
                If _lista IsNot Nothing Then
                    For Each item As Object In _lista
                        Dim clave As Object = If(TypeOf item Is DataRowView, DirectCast(item, DataRowView).Row, item)
                        Dim fila As UltraGridRow = Nothing
                        If Not _porObjeto.TryGetValue(clave, fila) Then
                            fila = New UltraGridRow(Me, item)
                            nuevas.Add(fila)
                        End If
                        vistas(clave) = fila
                        _filas.Add(fila)
                    Next
                End If
                _porObjeto.Clear()
                For Each kv As KeyValuePair(Of Object, UltraGridRow) In vistas
                    _porObjeto.Add(kv.Key, kv.Value)
                Next
                ' While the grid is being filled a row just added stays last, where the parts read it
                ' back to tag it; EndUpdate sorts again.
                If _actualizando = 0 Then Ordenar()
                Selected.Rows.RemoveAll(Function(f) Not _filas.Contains(f))
                If _activeRow IsNot Nothing AndAlso Not _filas.Contains(_activeRow) Then
                    _activeRow = Nothing
                    _activeCell = Nothing
                End If
                _sucio = False
            Finally
                _sincronizando = False
            End Try
            For Each f As UltraGridRow In nuevas
                RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(f, False))
            Next
        End Sub

        Private Sub Ordenar()
            Dim band As UltraGridBand = DisplayLayout.Bands(0)
            If band.SortedColumns.Count = 0 Then Return
            ' Only the first sorted column orders the rows in this stub, and any further sorted
            ' columns are ignored, unlike UltraGrid, which sorts by each column in SortedColumns
            ' in turn.
            Dim col As UltraGridColumn = band.SortedColumns(0)
            Dim signo As Integer = If(col.SortIndicator = SortIndicator.Descending, -1, 1)
            Dim orden As List(Of UltraGridRow) = _filas.ToList()
            Dim comparar As Comparison(Of UltraGridRow) =
                Function(a, b)
                    Dim r As Integer
                    If col.SortComparer IsNot Nothing Then
                        r = col.SortComparer.Compare(a.Cells(col), b.Cells(col))
                    Else
                        r = Comparer.Default.Compare(Comparable(a.Cells(col).Value), Comparable(b.Cells(col).Value))
                    End If
                    If r = 0 Then r = orden.IndexOf(a).CompareTo(orden.IndexOf(b))
                    Return r * signo
                End Function
            _filas.Sort(comparar)
        End Sub

        Private Shared Function Comparable(v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            If TypeOf v Is IComparable Then Return v
            Return v.ToString()
        End Function

        Friend Sub Reordenar()
            _sucio = True
            Invalidate()
        End Sub

        Public Sub BeginUpdate()
            _actualizando += 1
        End Sub

        Public Sub EndUpdate()
            If _actualizando > 0 Then _actualizando -= 1
            If _actualizando = 0 Then Reordenar()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ConstruirColumnas()
            Invalidate()
        End Sub

        Public Function PerformAction(action As UltraGridAction, shift As Boolean, control As Boolean) As Boolean
            ' Only the edit and drop-down actions do anything in this stub, and other actions such
            ' as NextRow or PrevRow are ignored but still return True, unlike UltraGrid, which
            ' carries them out.
            Select Case action
                Case UltraGridAction.EnterEditMode, UltraGridAction.DropDown
                    If _activeCell IsNot Nothing Then Editar(_activeCell)
                Case UltraGridAction.ExitEditMode
                    TerminarEdicion()
                Case UltraGridAction.CommitAndToggleDropdown
                    If EnEdicion Then TerminarEdicion() Else If _activeCell IsNot Nothing Then Editar(_activeCell)
            End Select
            Return True
        End Function
#End Region

#Region "Painting"
        Private Shared ReadOnly Vacia As New Appearance()

        ''' <summary>The appearance, or an empty one when the code set it to Nothing.</summary>
        Private Shared Function Ap(a As Appearance) As Appearance
            Return If(a, Vacia)
        End Function

        Private Function AltoFila() As Integer
            Dim o As UltraGridOverride = DisplayLayout.Bands(0).Override
            Dim alto As Integer = Math.Max(Font.Height + 6, Math.Max(o.MinRowHeight, DisplayLayout.Override.MinRowHeight))
            Return alto + o.RowSpacingBefore
        End Function

        Private Function AltoCabecera() As Integer
            Dim alto As Integer = Font.Height + 8
            For Each c As UltraGridColumn In DisplayLayout.Bands(0).Columns
                alto = Math.Max(alto, c.Header.Height)
            Next
            Return alto
        End Function

        ''' <summary>Visible columns with their left edge and width (fitted to the width when asked).</summary>
        Private Function Geometria() As List(Of Tuple(Of UltraGridColumn, Integer, Integer))
            Dim cols As List(Of UltraGridColumn) = DisplayLayout.Bands(0).ColumnasVisibles()
            Dim ancho As Integer = ClientSize.Width - If(_barra.Visible, _barra.Width, 0)
            Dim total As Integer = Math.Max(1, cols.Sum(Function(c) c.Width))
            Dim ajustar As Boolean = DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
            Dim res As New List(Of Tuple(Of UltraGridColumn, Integer, Integer))
            Dim x As Integer = 0
            For Each c As UltraGridColumn In cols
                Dim w As Integer = If(ajustar, CInt(c.Width * ancho / total), c.Width)
                res.Add(Tuple.Create(c, x, w))
                x += w
            Next
            Return res
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If _actualizando > 0 Then Return
            Dim g As Graphics = e.Graphics
            Dim fondo As Color = If(Ap(DisplayLayout.Appearance).BackColor.IsEmpty, BackColor, Ap(DisplayLayout.Appearance).BackColor)
            ' A see-through background (the skins' Transparent) is painted as a window's, not black.
            If fondo.A < 255 Then fondo = SystemColors.Window
            g.Clear(fondo)
            Dim ov As UltraGridOverride = DisplayLayout.Bands(0).Override
            Dim geo As List(Of Tuple(Of UltraGridColumn, Integer, Integer)) = Geometria()
            Dim hAlto As Integer = AltoCabecera()
            Dim fAlto As Integer = AltoFila()
            Dim cab As Appearance = Ap(ov.HeaderAppearance)
            Using bCab As New SolidBrush(If(cab.BackColor.IsEmpty, SystemColors.Control, cab.BackColor)),
                  pen As New Pen(SystemColors.ControlDark)
                For Each t In geo
                    Dim r As New Rectangle(t.Item2, 0, t.Item3, hAlto)
                    g.FillRectangle(bCab, r)
                    g.DrawRectangle(pen, r.X, r.Y, r.Width - 1, r.Height - 1)
                    Dim txt As String = t.Item1.Header.Caption
                    If t.Item1.SortIndicator = SortIndicator.Ascending Then txt &= " ^"
                    If t.Item1.SortIndicator = SortIndicator.Descending Then txt &= " v"
                    TextRenderer.DrawText(g, txt, cab.FontData.ToFont(Font), r, If(cab.ForeColor.IsEmpty, ForeColor, cab.ForeColor), TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.Left)
                Next
                Dim visibles As List(Of UltraGridRow) = FilasVisibles()
                AjustarBarra(visibles.Count)
                Dim y As Integer = hAlto
                For i As Integer = _primera To visibles.Count - 1
                    If y > ClientSize.Height Then Exit For
                    PintarFila(g, visibles(i), geo, New Rectangle(0, y, ClientSize.Width, fAlto), ov, pen)
                    y += fAlto
                Next
            End Using
        End Sub

        Private Sub PintarFila(g As Graphics, fila As UltraGridRow, geo As List(Of Tuple(Of UltraGridColumn, Integer, Integer)), r As Rectangle, ov As UltraGridOverride, pen As Pen)
            Dim activa As Boolean = fila Is _activeRow
            Dim apFila As Appearance = Ap(If(activa, ov.ActiveRowAppearance, ov.RowAppearance))
            Dim fondoFila As Color = If(Not Ap(fila.Appearance).BackColor.IsEmpty, Ap(fila.Appearance).BackColor, apFila.BackColor)
            Dim letraFila As Color = If(activa AndAlso Not apFila.ForeColor.IsEmpty, apFila.ForeColor, If(activa AndAlso fondoFila.IsEmpty, SystemColors.HighlightText, Color.Empty))
            If activa AndAlso fondoFila.IsEmpty Then fondoFila = SystemColors.Highlight
            If Not fondoFila.IsEmpty Then
                Using b As New SolidBrush(fondoFila)
                    g.FillRectangle(b, r)
                End Using
            End If
            For Each t In geo
                Dim celda As UltraGridCell = fila.Cells(t.Item1)
                Dim rc As New Rectangle(t.Item2, r.Y, t.Item3, r.Height)
                If celda Is _activeCell AndAlso Not Ap(ov.ActiveCellAppearance).BackColor.IsEmpty Then
                    Using b As New SolidBrush(Ap(ov.ActiveCellAppearance).BackColor)
                        g.FillRectangle(b, rc)
                    End Using
                ElseIf Not Ap(celda.Appearance).BackColor.IsEmpty Then
                    Using b As New SolidBrush(Ap(celda.Appearance).BackColor)
                        g.FillRectangle(b, rc)
                    End Using
                End If
                g.DrawLine(pen, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                Dim img As Image = If(If(TryCast(celda.Value, Image), Ap(celda.Appearance).GetImage()), Ap(t.Item1.CellAppearance).GetImage())
                Dim rt As Rectangle = rc
                If img IsNot Nothing Then
                    Dim lado As Integer = Math.Min(img.Height, rc.Height - 2)
                    g.DrawImage(img, rc.X + 2, rc.Y + (rc.Height - lado) \ 2, lado, lado)
                    rt = New Rectangle(rc.X + lado + 4, rc.Y, Math.Max(0, rc.Width - lado - 4), rc.Height)
                End If
                Dim color As Color = letraFila
                If color.IsEmpty Then color = Ap(celda.Appearance).ForeColor
                If color.IsEmpty Then color = Ap(fila.Appearance).ForeColor
                If color.IsEmpty Then color = Ap(t.Item1.CellAppearance).ForeColor
                If color.IsEmpty Then color = ForeColor
                Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine
                Select Case If(Ap(celda.Appearance).TextHAlign <> HAlign.Default, Ap(celda.Appearance).TextHAlign, Ap(t.Item1.CellAppearance).TextHAlign)
                    Case HAlign.Right : flags = flags Or TextFormatFlags.Right
                    Case HAlign.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                End Select
                TextRenderer.DrawText(g, celda.Text, Ap(celda.Appearance).FontData.ToFont(Font), rt, color, flags)
            Next
            g.DrawLine(pen, r.Left, r.Bottom - 1, r.Right, r.Bottom - 1)
        End Sub

        Private Sub AjustarBarra(cuantas As Integer)
            Dim caben As Integer = Math.Max(1, (ClientSize.Height - AltoCabecera()) \ AltoFila())
            Dim hace As Boolean = cuantas > caben
            If _barra.Visible <> hace Then _barra.Visible = hace
            If Not hace Then _primera = 0 : Return
            _barra.Maximum = cuantas - 1
            _barra.LargeChange = caben
            _primera = Math.Max(0, Math.Min(_primera, cuantas - caben))
            If _barra.Value <> _primera Then _barra.Value = _primera
        End Sub

        Private Sub MostrarFila(fila As UltraGridRow)
            Dim i As Integer = FilasVisibles().IndexOf(fila)
            If i < 0 Then Return
            Dim caben As Integer = Math.Max(1, (ClientSize.Height - AltoCabecera()) \ AltoFila())
            If i < _primera Then _primera = i
            If i >= _primera + caben Then _primera = i - caben + 1
        End Sub

        ''' <summary>The rectangle of the header or cell under a point, with its column and row (no row for a header).</summary>
        Friend Function ElementoEn(pt As Point, ByRef col As UltraGridColumn, ByRef fila As UltraGridRow) As Rectangle
            Dim hAlto As Integer = AltoCabecera()
            Dim x As Integer = 0
            For Each t In Geometria()
                If pt.X >= t.Item2 AndAlso pt.X < t.Item2 + t.Item3 Then col = t.Item1 : x = t.Item2 : Exit For
            Next
            If col Is Nothing Then Return Rectangle.Empty
            If pt.Y < hAlto Then Return New Rectangle(x, 0, col.Width, hAlto)
            Dim i As Integer = _primera + (pt.Y - hAlto) \ AltoFila()
            Dim visibles As List(Of UltraGridRow) = FilasVisibles()
            If i < 0 OrElse i >= visibles.Count Then Return Rectangle.Empty
            fila = visibles(i)
            Return New Rectangle(x, hAlto + (i - _primera) * AltoFila(), col.Width, AltoFila())
        End Function
#End Region

#Region "Mouse and keys"
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim col As UltraGridColumn = Nothing
            Dim fila As UltraGridRow = Nothing
            If ElementoEn(e.Location, col, fila).IsEmpty Then Return
            If fila Is Nothing Then
                If e.Button = MouseButtons.Left AndAlso (col.SortIndicator <> SortIndicator.Disabled AndAlso DisplayLayout.Bands(0).Override.HeaderClickAction <> HeaderClickAction.Default OrElse DisplayLayout.Override.HeaderClickAction = HeaderClickAction.SortSingle) Then
                    col.SortIndicator = If(col.SortIndicator = SortIndicator.Ascending, SortIndicator.Descending, SortIndicator.Ascending)
                End If
                Return
            End If
            Dim celda As UltraGridCell = fila.Cells(col)
            ActiveRow = fila
            If _activeRow IsNot fila Then Return
            ActiveCell = celda
            Selected.Rows.Clear()
            Selected.Rows.Add(fila)
            RaiseEvent AfterSelectChange(Me, New AfterSelectChangeEventArgs(GetType(UltraGridRow)))
            RaiseEvent ClickCell(Me, New ClickCellEventArgs(celda))
            If _activeCell Is celda AndAlso celda.ValueList IsNot Nothing Then Editar(celda)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim col As UltraGridColumn = Nothing
            Dim fila As UltraGridRow = Nothing
            If Not ElementoEn(e.Location, col, fila).IsEmpty AndAlso fila IsNot Nothing Then RaiseEvent DoubleClickRow(Me, New DoubleClickRowEventArgs(fila))
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            _primera = Math.Max(0, _primera - Math.Sign(e.Delta) * 3)
            Invalidate()
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim visibles As List(Of UltraGridRow) = FilasVisibles()
            If visibles.Count = 0 Then Return
            Dim i As Integer = If(_activeRow Is Nothing, -1, visibles.IndexOf(_activeRow))
            Dim caben As Integer = Math.Max(1, (ClientSize.Height - AltoCabecera()) \ AltoFila())
            Select Case e.KeyCode
                Case Keys.Up : i -= 1
                Case Keys.Down : i += 1
                Case Keys.PageUp : i -= caben
                Case Keys.PageDown : i += caben
                Case Keys.Home : i = 0
                Case Keys.End : i = visibles.Count - 1
                Case Else : Return
            End Select
            ActiveRow = visibles(Math.Max(0, Math.Min(visibles.Count - 1, i)))
            e.Handled = True
        End Sub
#End Region

#Region "Value list editing"
        Private Sub Editar(celda As UltraGridCell)
            Dim vl As ValueList = TryCast(celda.ValueList, ValueList)
            If vl Is Nothing Then Return
            Dim c As New CancelableCellEventArgs(celda)
            RaiseEvent BeforeCellListDropDown(Me, c)
            If c.Cancel Then Return
            Dim col As UltraGridColumn = Nothing
            Dim fila As UltraGridRow = Nothing
            Dim geo = Geometria().FirstOrDefault(Function(t) t.Item1 Is celda.Column)
            If geo Is Nothing Then Return
            Dim i As Integer = FilasVisibles().IndexOf(celda.Row) - _primera
            _celdaEditada = celda
            _combo.Items.Clear()
            For Each it As ValueListItem In vl.ValueListItems
                _combo.Items.Add(it)
            Next
            _combo.SelectedIndex = vl.IndiceDe(celda.Value)
            _combo.SetBounds(geo.Item2, AltoCabecera() + i * AltoFila(), geo.Item3, AltoFila())
            _combo.Visible = True
            _combo.Focus()
            _combo.DroppedDown = True
        End Sub

        Private Sub ComboElegido(sender As Object, e As EventArgs)
            If _celdaEditada Is Nothing OrElse _combo.SelectedIndex < 0 Then Return
            Dim vl As ValueList = TryCast(_celdaEditada.ValueList, ValueList)
            vl.SelectedItemIndex = _combo.SelectedIndex
            _celdaEditada.Value = vl.ValueListItems(_combo.SelectedIndex).DataValue
            RaiseEvent CellChange(Me, New CellEventArgs(_celdaEditada))
            TerminarEdicion()
        End Sub

        Private Sub TerminarEdicion()
            If Not _combo.Visible Then Return
            _combo.Visible = False
            _celdaEditada = Nothing
            Invalidate()
        End Sub
#End Region

    End Class

End Namespace
