' Pairs an UltraGrid with a GTGridScrollBar placed to its right, and drives row navigation from
' the bar's buttons and the grid's keys. The constructor creates and adds the bar, reads heights,
' positions it, sets its state and only then attaches handlers. Each button handler changes the
' grid's ActiveRow, which raises AfterRowActivate and so ManejarScroll. ManejarScroll refreshes
' button images and enabled and visible states, then scrolls the active row into view. Moving
' above the first or past the last visible row raises an overflow event instead, when the matching
' Permite flag allows it.
Imports Infragistics.Win.UltraWinGrid

Public Class AyudaGridScrollBar
	''' <summary>
	''' Raised when navigation would go above the first visible row and overflow is allowed.
	''' bEsPaginaOverflow is True for page moves (the button or PageUp) and False for single-row
	''' moves.
	''' </summary>
	Public Event OnArribaOverflow(ByVal sender As AyudaGridScrollBar, ByVal bEsPaginaOverflow As Boolean)
	Public Event OnAbajoOverflow(ByVal sender As AyudaGridScrollBar, ByVal bEsPaginaOverflow As Boolean)

	Private _grdTarget As UltraGrid = Nothing
	Private _grdScrollBar As GTGridScrollBar = Nothing
	Private _strActualScrollColumnDescribir As String = String.Empty
	Private _iScrollBarIzquierdaOffset As Integer = -1
	Private _iCabeceraAltura As Integer = -1
	Private _iRowAltura As Integer = -1
	Private _bPermiteArribaOverflow As Boolean = False
	Private _bPermiteAbajoOverflow As Boolean = False
	''' <summary>
	''' Set by _Arriba just before it changes ActiveRow, so the ManejarScroll run caused by that
	''' change knows the single-row up button started it. ManejarScroll clears it.
	''' </summary>
	Private _bArribaClicked As Boolean = False

	Public Sub New(ByVal ownerControls As System.Windows.Forms.Control.ControlCollection, _
							ByVal grdTarget As UltraGrid, _
							ByVal strActualScrollColumnDescribir As String, _
							ByVal bPermiteArribaOverflow As Boolean, _
							ByVal bPermiteAbajoOverflow As Boolean)

		_grdTarget = grdTarget
		_strActualScrollColumnDescribir = strActualScrollColumnDescribir
		_bPermiteArribaOverflow = bPermiteArribaOverflow
		_bPermiteAbajoOverflow = bPermiteAbajoOverflow
		_iScrollBarIzquierdaOffset = 6

		InicializarGridScrollBar(ownerControls)
		ActalizarGridRowAltura()
		ManejarControlPositions()
		ManejarScroll()
		InicializarEventosDeControles()

	End Sub

	Private Sub InicializarGridScrollBar(ByVal ownerControls As System.Windows.Forms.Control.ControlCollection)

		_grdScrollBar = New GTGridScrollBar

		_grdScrollBar.Name = _grdTarget.Name & "ScrollBar"
		' Puts the bar right after the grid in tab order. It starts hidden and becomes visible
		' only through _gridVisibleChanged.
		_grdScrollBar.TabIndex = _grdTarget.TabIndex + 1
		_grdScrollBar.TabStop = True
		_grdScrollBar.Visible = False

		ownerControls.Add(_grdScrollBar)

	End Sub

	Private Sub InicializarEventosDeControles()

		AddHandler _grdTarget.Resize, AddressOf _gridResize
		AddHandler _grdTarget.AfterRowActivate, AddressOf _gridAfterRowActivate
		AddHandler _grdTarget.VisibleChanged, AddressOf _gridVisibleChanged
		AddHandler _grdTarget.KeyDown, AddressOf _gridKeyDown

		AddHandler _grdScrollBar.Arriba, AddressOf _Arriba
		AddHandler _grdScrollBar.PaginaArriba, AddressOf _PaginaArriba
		AddHandler _grdScrollBar.PaginaAbajo, AddressOf _PaginaAbajo
		AddHandler _grdScrollBar.Abajo, AddressOf _Abajo
		AddHandler _grdScrollBar.Inicio, AddressOf _Inicio
		AddHandler _grdScrollBar.Fin, AddressOf _Fin

	End Sub

	Private Sub _gridResize(ByVal sender As Object, ByVal e As EventArgs)

		ManejarControlPositions()
		ManejarScroll()

	End Sub

	Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As EventArgs)

		ManejarScroll()

	End Sub

	Private Sub _gridVisibleChanged(ByVal sender As Object, ByVal e As EventArgs)

		_grdScrollBar.Visible = _grdTarget.Visible

	End Sub

	Private Sub _gridKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

		Dim bIsFirstVisibleRow As Boolean = True
		Dim bIsLastVisibleRow As Boolean = True

		If _grdTarget.ActiveRow IsNot Nothing Then

			' Only plain, Shift or Control presses are checked; with Alt the grid handles the key
			' itself.
			If (e.Modifiers = Keys.None) Or (e.Modifiers = Keys.Shift) Or (e.Modifiers = Keys.ShiftKey) Or _
				(e.Modifiers = Keys.Control) Or (e.Modifiers = Keys.ControlKey) Then

				Select Case e.KeyCode

					Case Keys.PageUp, Keys.Up, Keys.Right
						bIsFirstVisibleRow = _grdTarget.ActiveRow.VisibleIndex = 0
						' At row 0, PageUp reports a page overflow and Up or Right a single-row
						' one. Handled keeps the grid from also acting on the key.
						If bIsFirstVisibleRow And _bPermiteArribaOverflow Then
							RaiseEvent OnArribaOverflow(Me, e.KeyCode = Keys.PageUp)
							e.Handled = True
						End If

					Case Keys.Next, Keys.Left, Keys.Down
						' VisibleIndex counts only visible rows, so the last row is
						' VisibleRowCount - 1. Keys.Next is PageDown.
						bIsLastVisibleRow = _grdTarget.ActiveRow.VisibleIndex = _grdTarget.Rows.VisibleRowCount - 1
						If bIsLastVisibleRow And _bPermiteAbajoOverflow Then
							RaiseEvent OnAbajoOverflow(Me, e.KeyCode = Keys.Next)
							e.Handled = True
						End If

				End Select

			End If

		End If

	End Sub

	Private Sub _Arriba()

		Dim bIsFirstVisibleRow As Boolean = True

		If _grdTarget.ActiveRow IsNot Nothing Then
			bIsFirstVisibleRow = _grdTarget.ActiveRow.VisibleIndex = 0
			If bIsFirstVisibleRow Then
				If _bPermiteArribaOverflow Then
					RaiseEvent OnArribaOverflow(Me, False)
				End If
			Else
				If _grdTarget.ActiveRow.VisibleIndex > 0 Then
					' The flag must be set before the assignment, because the row change is what
					' triggers ManejarScroll.
					_bArribaClicked = True
					_grdTarget.ActiveRow = _grdTarget.Rows.GetRowAtVisibleIndex(_grdTarget.ActiveRow.VisibleIndex - 1)
				End If
			End If
		End If

	End Sub

	Private Sub _PaginaArriba()

		Dim bIsFirstVisibleRow As Boolean = True
		Dim iVisibleRowCount As Integer = -1

		If _grdTarget.ActiveRow IsNot Nothing Then

			bIsFirstVisibleRow = _grdTarget.ActiveRow.VisibleIndex = 0
			If bIsFirstVisibleRow Then
				If _bPermiteArribaOverflow Then
					RaiseEvent OnArribaOverflow(Me, True)
				End If
			Else
				If _grdTarget.ActiveRow.VisibleIndex = _grdTarget.ActiveRowScrollRegion.FirstRow.VisibleIndex Then
					' Rows per page is (grid height - header height) / row height, rounded by
					' Convert.ToInt32. For example, 230 px with a 30 px header and 20 px rows
					' gives 10. From the page's top row the move goes up 9 rows, so the old top
					' becomes the new page's bottom, clamped to row 0.
					iVisibleRowCount = _grdTarget.Height - _iCabeceraAltura
					iVisibleRowCount = Convert.ToInt32(iVisibleRowCount / _iRowAltura)

					If _grdTarget.ActiveRowScrollRegion.FirstRow.VisibleIndex - (iVisibleRowCount - 1) >= 0 Then
						_grdTarget.ActiveRow = _grdTarget.Rows.GetRowAtVisibleIndex(_grdTarget.ActiveRowScrollRegion.FirstRow.VisibleIndex - (iVisibleRowCount - 1))
					Else
						_grdTarget.ActiveRow = _grdTarget.Rows.GetRowAtVisibleIndex(0)
					End If

				ElseIf _grdTarget.ActiveRow.VisibleIndex > _grdTarget.ActiveRowScrollRegion.FirstRow.VisibleIndex Then
					' Below the top row, a press only moves to the current page's top row.
					_grdTarget.ActiveRow = _grdTarget.ActiveRowScrollRegion.FirstRow

				Else
					EnsureActiveRowVizual()
				End If
			End If
		End If

	End Sub

	Private Sub _PaginaAbajo()

		Dim bIsLastVisibleRow As Boolean = True
		Dim iVisibleRowCount As Integer = -1

		If _grdTarget.ActiveRow IsNot Nothing Then

			bIsLastVisibleRow = _grdTarget.ActiveRow.VisibleIndex = _grdTarget.Rows.VisibleRowCount - 1
			If bIsLastVisibleRow Then

				If _bPermiteAbajoOverflow Then
					RaiseEvent OnAbajoOverflow(Me, True)
				End If

			Else
				iVisibleRowCount = _grdTarget.Height - _iCabeceraAltura
				iVisibleRowCount = Convert.ToInt32(iVisibleRowCount / _iRowAltura)

				' With 10 rows per page and first visible index 40, the bottom row is 49. From
				' there the move goes to 58, the bottom of the next page overlapping by one row,
				' or to the last visible row if fewer remain.
				If _grdTarget.ActiveRow.VisibleIndex = _grdTarget.ActiveRowScrollRegion.FirstRow.VisibleIndex + iVisibleRowCount - 1 Then
					If _grdTarget.ActiveRowScrollRegion.FirstRow.VisibleIndex + ((iVisibleRowCount * 2) - 2) <= _grdTarget.Rows.VisibleRowCount - 1 Then
						_grdTarget.ActiveRow = _grdTarget.Rows.GetRowAtVisibleIndex(_grdTarget.ActiveRowScrollRegion.FirstRow.VisibleIndex + ((iVisibleRowCount * 2) - 2))
					Else
						_grdTarget.ActiveRow = _grdTarget.Rows.GetRowAtVisibleIndex(_grdTarget.Rows.VisibleRowCount - 1)
					End If

				ElseIf _grdTarget.ActiveRow.VisibleIndex < _grdTarget.ActiveRowScrollRegion.FirstRow.VisibleIndex + iVisibleRowCount - 1 Then
					' Above the bottom row, a press only moves to the current page's bottom row.
					_grdTarget.ActiveRow = _grdTarget.Rows.GetRowAtVisibleIndex(_grdTarget.ActiveRowScrollRegion.FirstRow.VisibleIndex + iVisibleRowCount - 1)

				Else
					EnsureActiveRowVizual()
				End If
			End If

		End If

	End Sub

	Private Sub _Abajo()

		Dim bIsLastVisibleRow As Boolean = True

		If _grdTarget.ActiveRow IsNot Nothing Then

			bIsLastVisibleRow = _grdTarget.ActiveRow.VisibleIndex = _grdTarget.Rows.VisibleRowCount - 1
			If bIsLastVisibleRow Then
				If _bPermiteAbajoOverflow Then
					RaiseEvent OnAbajoOverflow(Me, False)
				End If
			Else
				If _grdTarget.ActiveRow.VisibleIndex < _grdTarget.Rows.VisibleRowCount - 1 Then
					_grdTarget.ActiveRow = _grdTarget.Rows.GetRowAtVisibleIndex(_grdTarget.ActiveRow.VisibleIndex + 1)
				End If
			End If
		End If

	End Sub

	Private Sub _Inicio()

		Dim bIsFirstVisibleRow As Boolean = True

		If _grdTarget.ActiveRow IsNot Nothing Then

			bIsFirstVisibleRow = _grdTarget.ActiveRow.VisibleIndex = 0
			If Not bIsFirstVisibleRow Then
				' Inicio and Fin go by position in the Rows collection, not by VisibleIndex.
				_grdTarget.ActiveRow = _grdTarget.Rows(0)
			End If

		End If

	End Sub

	Private Sub _Fin()

		Dim bIsLastVisibleRow As Boolean = True

		If _grdTarget.ActiveRow IsNot Nothing Then

			bIsLastVisibleRow = _grdTarget.ActiveRow.VisibleIndex = _grdTarget.Rows.VisibleRowCount - 1
			If Not bIsLastVisibleRow Then
				_grdTarget.ActiveRow = _grdTarget.Rows(_grdTarget.Rows.Count - 1)
			End If

		End If

	End Sub

	Private Sub ManejarScroll()

		Dim bIsFirstVisibleRow As Boolean = True
		Dim bIsLastVisibleRow As Boolean = True

		' With no active row both flags stay True, so the bar is drawn as if at both the first and
		' the last row.
		If _grdTarget.ActiveRow IsNot Nothing Then
			bIsFirstVisibleRow = _grdTarget.ActiveRow.VisibleIndex = 0
			bIsLastVisibleRow = _grdTarget.ActiveRow.VisibleIndex = _grdTarget.Rows.VisibleRowCount - 1
		End If

		If bIsFirstVisibleRow And _bPermiteArribaOverflow Then
			' The image is swapped only when the overflow state changes. If a single-row up click
			' just reached row 0, focus moves to the page-up button, because the up button is
			' hidden in this state.
			If Not _grdScrollBar.ArribaEsOverflow Then
				_grdScrollBar.PaginaArribaImage = My.Resources.NavegacionPaginaArribaOverflow_20x20
				_grdScrollBar.ArribaEsOverflow = True
				If _bArribaClicked Then
					_grdScrollBar.FocusPaginaArriba()
				End If
			End If
		Else
			If _grdScrollBar.ArribaEsOverflow Then
				_grdScrollBar.PaginaArribaImage = My.Resources.NavegacionPaginaArriba_20x20
				_grdScrollBar.ArribaEsOverflow = False
			End If
		End If

		' At an edge, buttons stay enabled only when overflow is allowed, since pressing them then
		' raises the event. The single-row button is hidden while its page button shows the
		' overflow image.
		_grdScrollBar.PaginaArribaEnabled = (Not bIsFirstVisibleRow) Or _bPermiteArribaOverflow
		_grdScrollBar.ArribaVisible = Not (bIsFirstVisibleRow And _bPermiteArribaOverflow)
		_grdScrollBar.ArribaEnabled = (Not bIsFirstVisibleRow) Or _bPermiteArribaOverflow

		If bIsLastVisibleRow And _bPermiteAbajoOverflow Then
			If Not _grdScrollBar.AbajoEsOverflow Then
				_grdScrollBar.PaginaAbajoImage = My.Resources.NavegacionPaginaAbajoOverflow_20x20
				_grdScrollBar.AbajoEsOverflow = True
			End If
		Else
			If _grdScrollBar.AbajoEsOverflow Then
				_grdScrollBar.PaginaAbajoImage = My.Resources.NavegacionPaginaAbajo_20x20
				_grdScrollBar.AbajoEsOverflow = False
			End If
		End If

		_grdScrollBar.PaginaAbajoEnabled = (Not bIsLastVisibleRow) Or _bPermiteAbajoOverflow
		_grdScrollBar.AbajoVisible = Not (bIsLastVisibleRow And _bPermiteAbajoOverflow)
		_grdScrollBar.AbajoEnabled = (Not bIsLastVisibleRow) Or _bPermiteAbajoOverflow

		_grdScrollBar.Invalidate()
		_bArribaClicked = False
		EnsureActiveRowVizual()

	End Sub

	Private Sub EnsureActiveRowVizual()

		Dim iVisibleRowCount As Integer = -1

		If _grdTarget.ActiveRow IsNot Nothing Then
			iVisibleRowCount = _grdTarget.Height - _iCabeceraAltura
			iVisibleRowCount = Convert.ToInt32(iVisibleRowCount / _iRowAltura)

			' Keeps the active row inside the page starting at FirstRow. It scrolls up to the row,
			' or scrolls down so the row is the bottom one. When the page runs past the last row,
			' it pulls FirstRow back to fill the page. For example, with 25 rows, 10 per page and
			' first at 20, FirstRow becomes 15; with fewer rows than a page it becomes 0.
			If _grdTarget.ActiveRow.VisibleIndex < _grdTarget.ActiveRowScrollRegion.FirstRow.VisibleIndex Then
				_grdTarget.ActiveRowScrollRegion.FirstRow = _grdTarget.ActiveRow
			ElseIf _grdTarget.ActiveRow.VisibleIndex > _grdTarget.ActiveRowScrollRegion.FirstRow.VisibleIndex + (iVisibleRowCount - 1) Then
				_grdTarget.ActiveRowScrollRegion.FirstRow = _grdTarget.Rows.GetRowAtVisibleIndex(_grdTarget.ActiveRow.VisibleIndex - (iVisibleRowCount - 1))
			ElseIf _grdTarget.ActiveRowScrollRegion.FirstRow.VisibleIndex > _grdTarget.Rows.VisibleRowCount - iVisibleRowCount Then
				If _grdTarget.Rows.VisibleRowCount - iVisibleRowCount >= 0 Then
					_grdTarget.ActiveRowScrollRegion.FirstRow = _grdTarget.Rows.GetRowAtVisibleIndex(_grdTarget.Rows.VisibleRowCount - iVisibleRowCount)
				Else
					_grdTarget.ActiveRowScrollRegion.FirstRow = _grdTarget.Rows.GetRowAtVisibleIndex(0)
				End If
			End If
		End If

	End Sub

	Private Sub ManejarControlPositions()

		_grdScrollBar.Top = _grdTarget.Top
		' The bar sits offset pixels right of the grid, with the same top and height. This runs
		' only at construction and on grid Resize, so a new ScrollBarIzquierdaOffset shows after
		' the next resize.
		_grdScrollBar.Left = _grdTarget.Left + _grdTarget.Width + _iScrollBarIzquierdaOffset
		_grdScrollBar.Height = _grdTarget.Height

	End Sub

	Public Property PermiteArribaOverflow() As Boolean
		Get
			Return _bPermiteArribaOverflow
		End Get
		Set(ByVal value As Boolean)
			' Refreshes the bar only when the value actually changes.
			If _bPermiteArribaOverflow <> value Then
				_bPermiteArribaOverflow = value
				ManejarScroll()
			End If
		End Set
	End Property

	Public Property PermiteAbajoOverflow() As Boolean
		Get
			Return _bPermiteAbajoOverflow
		End Get
		Set(ByVal value As Boolean)
			If _bPermiteAbajoOverflow <> value Then
				_bPermiteAbajoOverflow = value
				ManejarScroll()
			End If
		End Set
	End Property

	Public Property ScrollBarIzquierdaOffset() As Integer
		Get
			Return _iScrollBarIzquierdaOffset
		End Get
		Set(ByVal value As Integer)
			_iScrollBarIzquierdaOffset = value
		End Set
	End Property

	Public Sub LlevarTexto()
		_grdScrollBar.LlevarTexto()
	End Sub

	Public Sub LlevarColores()
		_grdScrollBar.LlevarColores()
	End Sub

	Public Sub ActalizarGridRowAltura()

		' Paging math uses these schema heights, while the bar gets band 0's minimum row height
		' and spacing. Call this again after heights change so page sizes stay correct.
		_iCabeceraAltura = DorraVik.SchemaFuente.GridAlturaCabecera
		_iRowAltura = DorraVik.SchemaFuente.GridAlturaCampo

		_grdScrollBar.CabeceraAltura = _iCabeceraAltura
		_grdScrollBar.RowAltura = _grdTarget.DisplayLayout.Bands(0).Override.MinRowHeight
		_grdScrollBar.RowSpacingBefore = _grdTarget.DisplayLayout.Bands(0).Override.RowSpacingBefore

	End Sub

End Class
