' Draws a label-like user control as a rounded rectangle holding an optional icon scaled to the
' control height and a line of text. Its background and border depend on enabled, focused,
' activated and hover state. The mouse and focus handlers wired in the constructor, and the
' property setters, only update fields and call Invalidate, so OnPaint rebuilds the whole look
' from those fields each time. OnPaint also sets the tooltip, and AnchoParaFullTexto repeats its
' layout arithmetic to report the width the text needs. A mouse press focuses the control and
' raises OnItemClick.
Option Strict On

Imports System
Imports System.Drawing
Public Class GTHighlightLabel
	Inherits System.Windows.Forms.UserControl

	Dim _strText As String = String.Empty
	Dim _strToolTip As String = String.Empty
	Dim _imgIcono As Image = Nothing
	''' <summary>
	''' Kept apart from the base Enabled, which this class shadows, so the base control stays
	''' enabled and keeps getting mouse and focus events; only painting, cursor and TabStop react to
	''' this flag.
	''' </summary>
	Dim _bEsEnabled As Boolean = True
	Dim _itemDato As RalvoNia.SimpleItem = Nothing

	Dim _bEsInitializado As Boolean = False
	Dim _bEsUpdating As Boolean = False
	Dim _bTieneFocus As Boolean = False
	Dim _bEsActivado As Boolean = False
	Dim _bPuedeTienerFocus As Boolean = True
	''' <summary>
	''' Corner radius passed to every rounded-rectangle call; the RadiusFondo setter keeps it at
	''' zero or above.
	''' </summary>
	Dim _dRadiusFondo As Double = 1
	Dim _bTieneBordeFocus As Boolean = True
	Dim _bTieneBordeNoFocus As Boolean = False
	''' <summary>
	''' Pixel offset added to the icon and text positions; the setter clamps negatives to 0.
	''' </summary>
	Dim _iContenidoMargenIzquerdo As Integer = 0
	''' <summary>
	''' _bTieneHoover enables hover painting, while _bEsHoover records whether the pointer is
	''' currently over the control.
	''' </summary>
	Dim _bTieneHoover As Boolean = False
	Dim _bEsHoover As Boolean = False

	''' <summary>
	''' Raised on a press of any mouse button, after the control has asked for focus.
	''' </summary>
	Public Event OnItemClick(ByVal sender As GTHighlightLabel)

	Public Sub New()

		'Llamada requerida por el Diseñador de Windows Forms.
		InitializeComponent()

		' Agregue cualquier inicialización después de la llamada a InitializeComponent().
		Me.SetStyle(ControlStyles.ResizeRedraw, True)
		' With ResizeRedraw, any size change repaints the whole surface, and double buffering
		' avoids flicker from the layered fills.
		Me.DoubleBuffered = True

		InicializarEventosDeControl()

		_bEsInitializado = True
	End Sub

	Private Sub InicializarEventosDeControl()
		AddHandler Me.MouseDown, AddressOf Me._MouseDown
		AddHandler Me.GotFocus, AddressOf Me._GotFocus
		AddHandler Me.LostFocus, AddressOf Me._LostFocus
		AddHandler Me.MouseEnter, AddressOf Me._MouseEnter
		AddHandler Me.MouseLeave, AddressOf Me._MouseLeave
	End Sub

	''' <summary>
	''' Any BackColor a caller assigns is replaced by Transparent before the base paints, so the
	''' parent shows through outside the rounded shape.
	''' </summary>
	Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
		If Me.BackColor <> Color.Transparent Then
			Me.BackColor = Color.Transparent
		End If

		MyBase.OnPaintBackground(e)
	End Sub

	''' <summary>
	''' Background states are checked in this order: disabled, then focused and focusable or
	''' activated, then hovered, then idle with an optional border.
	''' </summary>
	Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

		'Si el texto cabe dentro la linea; dibujamos aqui
		Dim szTextoSize As New SizeF
		Dim iIconoToolBarX As Integer = 0
		Dim dRatioIcono As Double = 0
		Dim iIconoAltoReal As Integer = 0
		Dim iIconoLargoReal As Integer = 0

		e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

		'ahora creamos el borde redondo
		Dim RoundCornersPanelClass As New DorraVik.RoundedCornersDrawing

		If Not _bEsEnabled Then

			If _bTieneBordeNoFocus Then
				' Bordered variants shrink the rectangle by one pixel so the 1-pixel outline's
				' right and bottom edges stay inside the client area; fill-only variants use the
				' full size.
				RoundCornersPanelClass.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanel, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico, 1, _dRadiusFondo)
			Else
				RoundCornersPanelClass.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height), DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanel, _dRadiusFondo)
			End If

		Else

			' Activation gives the focus look even when the control cannot take focus.
			If (_bPuedeTienerFocus And _bTieneFocus) Or _bEsActivado Then
				'si el control no es clickable, entonces solo dibujamos codigo de fondo

				If _bTieneBordeFocus Then
					'dibujamos borde focus
					RoundCornersPanelClass.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1, DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2, Drawing2D.LinearGradientMode.Horizontal, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico, 1, _dRadiusFondo)
				Else
					RoundCornersPanelClass.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height), DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1, DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2, Drawing2D.LinearGradientMode.Horizontal, _dRadiusFondo)
				End If

			Else
				If _bTieneHoover And _bEsHoover Then

					If _bTieneBordeFocus Then
						' Alpha 40 out of 255 gives a faint version of the focus gradient and
						' border for hover.
						RoundCornersPanelClass.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), Color.FromArgb(40, DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1), Color.FromArgb(40, DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2), Drawing2D.LinearGradientMode.Horizontal, Color.FromArgb(40, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico), 1, _dRadiusFondo)
					Else
						RoundCornersPanelClass.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height), Color.FromArgb(40, DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1), Color.FromArgb(40, DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2), Drawing2D.LinearGradientMode.Horizontal, _dRadiusFondo)
					End If

				Else
					'si el control no tiene el foco, entonces solo dibujamos el borde
					If _bTieneBordeNoFocus Then

						' With no idle border, nothing is drawn here and the transparent
						' background stays as it is.
						RoundCornersPanelClass.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), Color.Transparent, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico, 1, _dRadiusFondo)
					End If
				End If
			End If

		End If

		szTextoSize = e.Graphics.MeasureString(_strText, Me.Font)

		'DERECHA AQUI ESCRIBIMOS EL SUBTITULO
		'IZQUIERDA AQUI VA EL DRAWING DEL ICONO

		If _imgIcono IsNot Nothing Then
			' Scales the icon to the client height minus 2, leaving 1 pixel above and below, e.g.
			' height 24 with a 16x16 icon gives ratio 22/16 = 1.375.
			dRatioIcono = (Me.ClientRectangle.Height - 2) / _imgIcono.Height

			' A fractional scaled size is rounded up, e.g. a 20-wide icon at ratio 1.375 gives
			' 27.5, which becomes 28; 22.0 stays 22.
			If (_imgIcono.Width * dRatioIcono) Mod 1 > 0 Then
				iIconoLargoReal = CType(Math.Floor(_imgIcono.Width * dRatioIcono) + 1, Integer)
			Else
				iIconoLargoReal = CType(_imgIcono.Width * dRatioIcono, Integer)
			End If

			If (_imgIcono.Height * dRatioIcono) Mod 1 > 0 Then
				iIconoAltoReal = CType(Math.Floor(_imgIcono.Height * dRatioIcono) + 1, Integer)
			Else
				iIconoAltoReal = CType(_imgIcono.Height * dRatioIcono, Integer)
			End If

			' Text starts 7 pixels past the icon width, that is 3 pixels of left offset plus a
			' 4-pixel gap; with no icon it starts at 4.
			iIconoToolBarX = iIconoLargoReal + 7

			e.Graphics.DrawImage(_imgIcono, _iContenidoMargenIzquerdo + 3, 1, iIconoLargoReal, iIconoAltoReal)

		Else
			iIconoToolBarX = 4
		End If

		If _bEsEnabled = False Then
			' Text is vertically centered, and Convert.ToInt32 rounds to even, e.g. (24 / 2) - (15
			' / 2) = 4.5 becomes 4; the width leaves 4 pixels of right padding.
			e.Graphics.DrawString(_strText, Me.Font, Brushes.Gray, New RectangleF(iIconoToolBarX + _iContenidoMargenIzquerdo, System.Convert.ToInt32(Me.ClientRectangle.Height / 2 - szTextoSize.Height / 2), Me.ClientRectangle.Width - (iIconoToolBarX + 4 + _iContenidoMargenIzquerdo), szTextoSize.Height))
		Else
			e.Graphics.DrawString(_strText, Me.Font, Brushes.Black, New RectangleF(iIconoToolBarX + _iContenidoMargenIzquerdo, System.Convert.ToInt32(Me.ClientRectangle.Height / 2 - szTextoSize.Height / 2), Me.ClientRectangle.Width - (iIconoToolBarX + 4 + _iContenidoMargenIzquerdo), szTextoSize.Height))
		End If

		' An explicit tooltip always wins; otherwise the full text is shown as a tooltip only when
		' its measured width exceeds the space left after the icon, margin and padding. The
		' tooltip is reset on every paint.
		If _strToolTip.Length > 0 Then
			ttMain.SetToolTip(Me, _strToolTip)
		Else
			If szTextoSize.Width > (Me.Width - (iIconoToolBarX + 4 + _iContenidoMargenIzquerdo)) Then
				ttMain.SetToolTip(Me, _strText)
			Else
				ttMain.SetToolTip(Me, String.Empty)
			End If
		End If
	End Sub

	Private Sub _MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		' Asks for focus before raising the event, so focus handling runs for every click.
		Me.Focus()
		RaiseEvent OnItemClick(Me)
	End Sub


	Private Sub _GotFocus(ByVal sender As Object, ByVal e As EventArgs)
		' A non-focusable control ignores focus for painting but still repaints.
		If _bPuedeTienerFocus Then
			Me.Cursor = Cursors.Default
			_bTieneFocus = True

		End If
		Me.Invalidate()
	End Sub

	Private Sub _LostFocus(ByVal sender As Object, ByVal e As EventArgs)
		_bTieneFocus = False
		Me.Invalidate()
	End Sub

	Private Sub _MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
		'si el botan no tiene el cursor encima
		Me.Cursor = Cursors.Default

		If _bTieneHoover Then
			_bEsHoover = False
			Me.Invalidate()
		End If
	End Sub

	Private Sub _MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
		' Shows the hand cursor only when enabled and a click could change the look, meaning the
		' control is not focusable or not yet focused.
		If ((_bPuedeTienerFocus = False) Or (_bTieneFocus = False)) And (_bEsEnabled) Then
			Me.Cursor = Cursors.Hand
		Else
			Me.Cursor = Cursors.Default
		End If

		If _bTieneHoover Then
			_bEsHoover = True
			Me.Invalidate()
		End If

	End Sub

	'***************** publicas
	Public ReadOnly Property AnchoParaFullTexto() As Integer
		Get
			Dim iRet As Integer = -1

			Dim iIconoToolBarX As Integer = 0
			Dim dRatioIcono As Double = 0
			Dim iIconoLargoReal As Integer = 0

			'Texto
			Dim szTextoSize As New SizeF
			' Outside a paint there is no Graphics to measure with, so a throwaway 1x1 bitmap
			' supplies one.
			Using bmpMedida As New Bitmap(1, 1), grMedida As Graphics = Graphics.FromImage(bmpMedida)
				szTextoSize = grMedida.MeasureString(_strText, Me.Font)
			End Using

			'Icono
			If _imgIcono IsNot Nothing Then
				' The icon width depends on the current height, so this result changes when the
				' control is resized.
				dRatioIcono = (Me.ClientRectangle.Height - 2) / _imgIcono.Height

				If (_imgIcono.Width * dRatioIcono) Mod 1 > 0 Then
					iIconoLargoReal = CType(Math.Floor(_imgIcono.Width * dRatioIcono) + 1, Integer)
				Else
					iIconoLargoReal = CType(_imgIcono.Width * dRatioIcono, Integer)
				End If

				iIconoToolBarX = iIconoLargoReal + 7
			Else
				iIconoToolBarX = 4
			End If

			' Returns the start offset plus the text width, without the 4-pixel right padding
			' OnPaint reserves; e.g. x 29, margin 0 and text 60.3 give 89.
			iRet = System.Convert.ToInt32((iIconoToolBarX + _iContenidoMargenIzquerdo) + szTextoSize.Width)

			Return iRet
		End Get
	End Property


	''' <summary>
	''' Keeps the focused appearance regardless of real focus, for example to mark a selected item
	''' in a group.
	''' </summary>
	Public Property EsActivado() As Boolean
		Get
			Return _bEsActivado
		End Get
		Set(ByVal Value As Boolean)
			If Value <> _bEsActivado Then
				_bEsActivado = Value
				Me.Invalidate()
			End If
		End Set
	End Property

	Public Property PuedeTienerFocus() As Boolean
		Get
			Return _bPuedeTienerFocus
		End Get
		Set(ByVal Value As Boolean)

			If Value <> _bPuedeTienerFocus Then
				_bPuedeTienerFocus = Value
				' Changing focusability clears activation; _bTieneFocus itself is left as it is.
				If EsActivado = True Then
					EsActivado = False
				End If
				Me.Invalidate()
			End If
		End Set
	End Property

	Public Property RadiusFondo() As Double
		Get
			Return _dRadiusFondo
		End Get
		Set(ByVal Value As Double)
			If Value <> _dRadiusFondo Then
				' The comparison runs before clamping, so any negative value stores 0 and repaints
				' if the radius was not already 0.
				If Value < 0 Then
					_dRadiusFondo = 0
				Else
					_dRadiusFondo = Value
				End If
				Me.Invalidate()
			End If
		End Set
	End Property

	Public Property TieneBordeFocus() As Boolean
		Get
			Return _bTieneBordeFocus
		End Get
		Set(ByVal Value As Boolean)
			If Value <> _bTieneBordeFocus Then
				_bTieneBordeFocus = Value
				Me.Invalidate()
			End If
		End Set
	End Property

	Public Property TieneBordeNoFocus() As Boolean
		Get
			Return _bTieneBordeNoFocus
		End Get
		Set(ByVal Value As Boolean)
			If Value <> _bTieneBordeNoFocus Then
				_bTieneBordeNoFocus = Value
				Me.Invalidate()
			End If
		End Set
	End Property

	Public Property TieneHoover() As Boolean
		Get
			Return _bTieneHoover
		End Get
		Set(ByVal Value As Boolean)
			If Value <> _bTieneHoover Then
				_bTieneHoover = Value
				Me.Invalidate()
			End If
		End Set
	End Property
  
	Public Property ContenidoMargenIzquerdo() As Integer
		Get
			Return _iContenidoMargenIzquerdo
		End Get
		Set(ByVal Value As Integer)
			If Value <> _iContenidoMargenIzquerdo Then
				If Value < 0 Then
					_iContenidoMargenIzquerdo = 0
				Else
					_iContenidoMargenIzquerdo = Value
				End If

				Me.Invalidate()
			End If
		End Set
	End Property

	<System.ComponentModel.Browsable(True)> _
	Public Overrides Property Text() As String
		Get
			Return _strText
		End Get
		Set(ByVal Value As String)
			' The text is stored in its own field, which drives painting, measuring and the
			' tooltip, instead of in the base Text.
			If Value <> _strText Then
				_strText = Value
				Me.Invalidate()
			End If
		End Set
	End Property

	<System.ComponentModel.Browsable(True)> _
	Public Property ToolTip() As String
		Get
			Return _strToolTip
		End Get
		Set(ByVal Value As String)
			If Value <> _strToolTip Then
				_strToolTip = Value
				' Repaints because the tooltip is only applied inside OnPaint.
				Me.Invalidate()
			End If
		End Set
	End Property

	<System.ComponentModel.Browsable(True)> _
	Public Property Icono() As Image
		Get
			Return _imgIcono
		End Get
		Set(ByVal Value As Image)

			' Assigned and repainted without a change check, unlike the other setters.
			_imgIcono = Value
			Me.Invalidate()

		End Set
	End Property

	Public Shadows Property Enabled() As Boolean
		Get
			Return _bEsEnabled
		End Get
		Set(ByVal Value As Boolean)
			_bEsEnabled = Value

			' Disabling also resets a hand cursor left from hovering.
			If _bEsEnabled = False And Me.Cursor <> Cursors.Default Then
				Me.Cursor = Cursors.Default
			End If

			' Disabling removes the control from tab order; enabling again does not restore
			' TabStop.
			If _bEsEnabled = False Then
				Me.TabStop = False
			End If

			Me.Invalidate()
		End Set
	End Property

	Public Property ItemDato() As RalvoNia.SimpleItem
		Get
			Return _itemDato
		End Get
		Set(ByVal Value As RalvoNia.SimpleItem)
			' Caller data carried with the label; it plays no part in drawing or events here.
			_itemDato = Value
		End Set
	End Property

End Class
