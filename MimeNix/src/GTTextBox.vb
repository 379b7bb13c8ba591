''' <summary>
''' A rounded, themed frame around an inner text box, txtContents, which the control draws itself
''' and whose keyboard, text and focus events it re-raises as its own. Most properties pass straight
''' through to the inner box. Enabled is the exception: it is kept in a flag, and LlevarEnabled
''' makes the inner box read-only, recolors it and drops the tab stop. Resizes and font changes
''' re-center the inner box through LlevarDimenciones. Focus changes flip _bTieneFocus and
''' invalidate, so OnPaint picks one of three border styles.
''' </summary>
Public Class GTTextBox

	Public Sub New()

		'Llamada necesaria para el Diseñador de Windows Forms.
		InitializeComponent()

		'Añadir cualquier inicialización después de la llamada a InitializeComponent().
		Me.SetStyle(ControlStyles.ResizeRedraw, True) 'se espera el redibujo (para evitar echipamientos)
		Me.DoubleBuffered = True 'para evitar el flickering mientras se redibuja
		' Starting height in pixels; LlevarDimenciones centers the inner box vertically within it.
		Me.Height = 22

		AddHandler Me.Resize, AddressOf _ControlResize
		AddHandler Me.FontChanged, AddressOf _ControlFontChanged
		AddHandler Me.GotFocus, AddressOf _ControlGotFocus
		AddHandler Me.LostFocus, AddressOf _ControlLostFocus
		' These route the inner box's events back out, so subscribers to this control's KeyDown,
		' KeyPress, TextChanged or focus events see typing done inside the inner box.
		AddHandler txtContents.KeyDown, AddressOf _KeyDown
		AddHandler txtContents.KeyPress, AddressOf _KeyPress
		AddHandler txtContents.TextChanged, AddressOf _TextChanged
		AddHandler txtContents.GotFocus, AddressOf _GotFocus
		AddHandler txtContents.LostFocus, AddressOf _LostFocus

		' This runs after the handlers and height are set, so the inner box starts positioned and
		' colored for the default enabled state.
		LlevarDimenciones()
		LlevarEnabled()

	End Sub


#Region "Cambio de apariencia grafica"

	Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
		' Any other BackColor given to the control is overwritten here at the next background
		' paint.
		If Me.BackColor <> Color.Transparent Then
			Me.BackColor = Color.Transparent ' Para que se quede siempre transparente, es cuestion de gustos....
		End If
		MyBase.OnPaintBackground(e)
	End Sub

	Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

		e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

		With New DorraVik.RoundedCornersDrawing
			' Disabled is tested first, so a disabled control that still has focus is drawn with
			' the disabled style.
			If Not _bEsEnabled Then
				' Each rectangle is one pixel smaller than the client area, so the stroke stays
				' inside it; a 100x22 control draws a 99x21 shape.
				.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), _
							   DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanel, _
							   DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, _
							   1, 3)
			ElseIf _bTieneFocus Then
				' The focused style stacks three shapes: the outer border, an inset fill 1 pixel
				' in (97x19 for 100x22) with a faint highlight (alpha 75), then the outer border
				' again with a strong highlight (alpha 200) on top.
				.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), _
							   Color.Transparent, _
							   DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, _
							   1, 3)
				.DrawRectangle(e.Graphics, New Rectangle(1, 1, Me.ClientRectangle.Width - 3, Me.ClientRectangle.Height - 3), _
							   DorraVik.ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, _
							   Color.FromArgb(75, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), _
							   1, 2)
				.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), _
							   Color.Transparent, _
							   Color.FromArgb(200, DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), _
							   1, 3)
			Else
				.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), _
							   DorraVik.ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, _
							   DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, _
						   1, 3)
			End If
		End With

	End Sub

#End Region


#Region "Eventos controlados y lanzados"

	Private Sub _ControlResize(ByVal sender As Object, ByVal e As System.EventArgs)
		' No explicit Invalidate is needed, because the ResizeRedraw style set in the constructor
		' already repaints on resize.
		LlevarDimenciones()
		'Invalidamos y se pinta solo el control
	End Sub

	Private Sub _ControlFontChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		' The inner box takes the outer font first, since its height can change with the font
		' before it is re-centered.
		Me.txtContents.Font = Me.Font
		LlevarDimenciones()
		Me.Invalidate()
	End Sub

	Private Sub _ControlGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
		_bTieneFocus = True
		Me.Invalidate()
	End Sub

	Private Sub _ControlLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
		_bTieneFocus = False
		Me.Invalidate()
	End Sub

	Private Sub _KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
		' The inner box's args object is passed on as is, so a Handled flag set by this control's
		' subscribers is seen by the inner box.
		MyBase.OnKeyPress(e)
	End Sub

	Private Sub _KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		MyBase.OnKeyDown(e)
	End Sub

	Private Sub _TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		MyBase.OnTextChanged(e)
		' The typed event fires after the standard TextChanged and passes this control, not the
		' inner box, as sender.
		RaiseEvent OnTextChanged(Me)
	End Sub

	Private Sub _GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
		' Raising this control's GotFocus also runs _ControlGotFocus, so focus landing in the
		' inner box turns on the focused border.
		MyBase.OnGotFocus(e)
	End Sub

	Private Sub _LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
		' Likewise, this runs _ControlLostFocus and clears the focused border.
		MyBase.OnLostFocus(e)
	End Sub

#End Region

#Region "Eventos personalizados"
	Public Event OnTextChanged(ByVal sender As GTTextBox)
#End Region

#Region "Definicion de propiedades publicas"

	Public Property IgnorarCopia() As Boolean
		Get
			Return txtContents.IgnorarCopia
		End Get
		Set(ByVal value As Boolean)
			txtContents.IgnorarCopia = value
		End Set
	End Property

	Public Overloads Property TextAlign() As HorizontalAlignment
		Get
			Return txtContents.TextAlign
		End Get
		Set(ByVal value As HorizontalAlignment)
			txtContents.TextAlign = value
		End Set
	End Property

	'Propiedades ocultas
	Private _bEsEnabled As Boolean = True
	Private _bTieneFocus As Boolean = False

	''' <summary>
	''' Overloads hides Control.Enabled by name, so the base Enabled value is left as is. Calls made
	''' through a Control reference reach the base property instead.
	''' </summary>
	Public Overloads Property Enabled() As Boolean
		Get
			Return _bEsEnabled
		End Get
		Set(ByVal value As Boolean)
			_bEsEnabled = value
			LlevarEnabled()
		End Set
	End Property

	Public Property MaxLength() As Integer
		Get
			Return txtContents.MaxLength
		End Get
		Set(ByVal value As Integer)
			txtContents.MaxLength = value
		End Set
	End Property

	Public Property SelectionStart() As Integer
		Get
			Return txtContents.SelectionStart
		End Get
		Set(ByVal value As Integer)
			txtContents.SelectionStart = value
		End Set
	End Property

	Public Property SelectionLength() As Integer
		Get
			Return txtContents.SelectionLength
		End Get
		Set(ByVal value As Integer)
			txtContents.SelectionLength = value
		End Set
	End Property

	<System.ComponentModel.Browsable(True)> _
	Public Overrides Property Text() As String
		Get
			' Reads and writes go only to the inner box; the base Text value is not updated.
			Return txtContents.Text
		End Get
		Set(ByVal Value As String)
			txtContents.Text = Value
		End Set
	End Property

	Public Property PasswordChar() As Char
		Get
			Return txtContents.PasswordChar
		End Get
		Set(ByVal value As Char)
			txtContents.PasswordChar = value
		End Set
	End Property

#End Region

#Region "Metodos publicos"

	Public Sub SelectAll()
		txtContents.SelectAll()
	End Sub

#End Region

#Region "Metodos privados"

	Private Sub LlevarDimenciones()
		' Division yields a Double and CInt rounds half to even: a client height of 22 with a
		' 20-pixel inner box gives Top 1, and a gap of 3 gives 2.
		txtContents.Top = CInt((Me.ClientRectangle.Height - txtContents.Height) / 2)
		txtContents.Left = 4
		' This leaves a 4-pixel margin on each side, measured from the full Width: 100 wide gives
		' Width 92.
		txtContents.Width = Me.Width - 8
	End Sub

	Private Sub LlevarEnabled()

		' These fills match the disabled and normal branches of OnPaint, so the inner box blends
		' into the painted frame.
		If Not _bEsEnabled Then
			txtContents.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanel
			txtContents.ForeColor = Color.Gray
		Else
			txtContents.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal
			txtContents.ForeColor = Color.Black
		End If
		' ReadOnly is used instead of disabling the inner box, so its text stays selectable.
		txtContents.ReadOnly = Not _bEsEnabled
		Me.TabStop = _bEsEnabled
		Me.Invalidate()
	End Sub

#End Region

End Class
