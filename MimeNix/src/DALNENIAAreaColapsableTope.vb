' Draws a clickable header bar that toggles between minimized and expanded and reports each user
' toggle through MinimizarCambiar. Mouse, focus and key handlers update hover, pressed,
' key-pressed and focus flags and call Invalidate; OnPaint reads those flags to pick the
' background gradient, the focus frame and the arrow image. A mouse click, or an Enter or Space
' press followed by a key release, goes through ManejarMinimizarCambiar, which flips the stored
' state and raises the event. Setting EsMinimizado from code only repaints.
Imports DorraVik


Public Class DALNENIAAreaColapsableTope


    Public Event MinimizarCambiar(ByVal bEsMinimizado As Boolean)

#Region "  Constructors  "

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler Me.MouseEnter, AddressOf _MouseEnter
        AddHandler Me.MouseLeave, AddressOf _MouseLeave
        AddHandler Me.MouseClick, AddressOf _MouseClick
        ' Double clicks also go to _MouseClick, so the second click of a fast pair, which WinForms
        ' reports as a double click rather than a click, toggles the state as well.
        AddHandler Me.MouseDoubleClick, AddressOf _MouseClick
        AddHandler Me.MouseDown, AddressOf _MouseDown
        AddHandler Me.MouseUp, AddressOf _MouseUp

        AddHandler Me.GotFocus, AddressOf _GotFocus
        AddHandler Me.LostFocus, AddressOf _LostFocus
        AddHandler Me.KeyUp, AddressOf _KeyUp
        AddHandler Me.KeyDown, AddressOf _KeyDown

        ' Opaque skips background erasing, which is why OnPaint fills the whole client area
        ' itself; ResizeRedraw repaints on every resize so the right-aligned arrow follows the
        ' width.
        Me.SetStyle(ControlStyles.ResizeRedraw Or _
                    ControlStyles.Opaque Or _
                    ControlStyles.DoubleBuffer Or _
                    ControlStyles.AllPaintingInWmPaint, True)

        Me.DoubleBuffered = True
    End Sub

#End Region

#Region "  Atributos  "

    Private _hooverCursor As Cursor = Cursors.Hand
    Private _bEsMinimizado As Boolean = False
    Private _bIsHoovering As Boolean = False
    Private _bIsMouseDown As Boolean = False
    Private _bIsKeyClicking As Boolean = False

    Private _bTieneFocus As Boolean = False
    Private _iconoCabecera As Bitmap = Nothing
    Private _strTextoCabecera As String = String.Empty
    ''' <summary>
    ''' Taken from the control's font when the instance is built, not kept in step with later Font
    ''' changes.
    ''' </summary>
    Private _fuenteCabecera As Font = Me.Font
    Private _bDrawBottomLine As Boolean = False

#End Region

#Region "  Propiedades  "

    Public Property IconoCabecera() As Bitmap
        Get
            Return _iconoCabecera
        End Get
        Set(ByVal value As Bitmap)
            _iconoCabecera = value
            Invalidate()
        End Set
    End Property

    Public Property TextoCabecera() As String
        Get
            Return _strTextoCabecera
        End Get
        Set(ByVal value As String)
            _strTextoCabecera = value
            Invalidate()
        End Set
    End Property

    Public Property FuenteCabecera() As Font
        Get
            Return _fuenteCabecera
        End Get
        Set(ByVal value As Font)
            _fuenteCabecera = value
            Invalidate()
        End Set
    End Property


    Public ReadOnly Property TieneFocus() As Boolean
        Get
            Return _bTieneFocus
        End Get
    End Property

    Public Property DrawBottomLine() As Boolean
        Get
            Return _bDrawBottomLine
        End Get
        Set(ByVal value As Boolean)
            ' Unlike the text and icon setters this does not call Invalidate; the line appears or
            ' disappears on the next repaint.
            _bDrawBottomLine = value
        End Set
    End Property

    Public Property HooverCursor() As Cursor
        Get
            Return _hooverCursor
        End Get
        Set(ByVal value As Cursor)
            ' Applied only on the next MouseEnter, so a change made while the pointer is already
            ' over the control shows after it leaves and re-enters.
            _hooverCursor = value
        End Set
    End Property

    Public Property EsMinimizado() As Boolean
        Get
            Return _bEsMinimizado
        End Get
        Set(ByVal value As Boolean)
            ' Only repaints; MinimizarCambiar is raised solely by user toggles through
            ' ManejarMinimizarCambiar.
            _bEsMinimizado = value
            Invalidate()
        End Set
    End Property
#End Region

#Region "  Metodos  "

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim g As Graphics = Nothing
        Dim brc As Drawing2D.LinearGradientBrush = Nothing
        Dim p As Pen = Nothing
        Dim fullRect As RectangleF = Nothing

        Dim iMargen As Integer
        Dim iImageTop As Integer
        Dim drawFormat As StringFormat
        Dim sizeText As SizeF

        iImageTop = -1
        fullRect = New RectangleF
        iMargen = 0
        drawFormat = Nothing
        sizeText = Nothing

        ' A paint request with an empty clip area draws nothing at all.
        If e.ClipRectangle.Width > 0 Or e.ClipRectangle.Height > 0 Then

            g = e.Graphics
            g.PageUnit = GraphicsUnit.Pixel
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            If _bDrawBottomLine = True Then
                p = New Pen(DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico, 1.0!)
                ' iMargen shortens the fill by one row so it does not cover the bottom line.
                ' Example: client height 24 gives a fill from y -1 of height 25 without the line,
                ' covering rows 0 to 23, and of height 24 with it, stopping above row 23 where the
                ' line is drawn.
                iMargen = 1
            End If
            ' Starting at -1 and one pixel wider than the client area lets the gradient reach
            ' every edge.
            fullRect = New RectangleF(-1, -1, Me.ClientSize.Width + 1, Me.ClientSize.Height - (iMargen - 1))

            ' The pressed look, from the mouse or from Enter/Space, takes priority over hover,
            ' which takes priority over the normal gradient.
            If _bIsMouseDown = True Or _bIsKeyClicking = True Then
                brc = New Drawing2D.LinearGradientBrush(fullRect, ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado1, ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel)
            Else
                If _bIsHoovering = True Then
                    brc = New Drawing2D.LinearGradientBrush(fullRect, ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1, ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel)
                Else
                    brc = New Drawing2D.LinearGradientBrush(fullRect, ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1, ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel)
                End If
            End If


            g.FillRectangle(brc, fullRect)
            brc.Dispose()

            If _bDrawBottomLine = True Then
                g.DrawLine(p, -1, Me.ClientSize.Height - 1, Me.ClientRectangle.Width + 1, Me.ClientSize.Height - 1)
                p.Dispose()
            End If

            ' The focus frame is two nested one-pixel rectangles in the focused color, the outer
            ' more transparent (alpha 100) than the inner (alpha 200); it is hidden while the bar
            ' looks pressed.
            If _bTieneFocus = True And _bIsMouseDown = False And _bIsKeyClicking = False Then
                Using pFocoExterior As New Pen(Color.FromArgb(100, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1.0!)
                    g.DrawRectangle(pFocoExterior, 0, 0, Me.ClientRectangle.Width - 1, Me.ClientSize.Height - 1)
                End Using
                Using pFocoInterior As New Pen(Color.FromArgb(200, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1.0!)
                    g.DrawRectangle(pFocoInterior, 1, 1, Me.ClientRectangle.Width - 3, Me.ClientSize.Height - 3)
                End Using

            End If

            If Not _iconoCabecera Is Nothing Then

                ' The icon is centred vertically, its left offset is its top offset plus one, and
                ' the text starts three such offsets plus the icon width in. Example: height 24
                ' and a 16-pixel icon give iImageTop 4, the icon at (5, 4) and the text at x 28.
                iImageTop = Convert.ToInt32((Me.ClientSize.Height / 2) - (_iconoCabecera.Height / 2))
                g.DrawImage(_iconoCabecera, iImageTop + 1, iImageTop, _iconoCabecera.Width, _iconoCabecera.Height)

                If _strTextoCabecera.Length > 0 Then
                    drawFormat = New StringFormat
                    drawFormat.Alignment = StringAlignment.Near
                    drawFormat.LineAlignment = StringAlignment.Near

                    ' The measured height centres the text on Me.Height; Convert.ToInt32 rounds
                    ' halves to even, so a 15-pixel text in a 24-pixel bar gets 4.5 rounded to 4,
                    ' then 5 after the +1.
                    sizeText = g.MeasureString(_strTextoCabecera, _fuenteCabecera)

                    g.DrawString(_strTextoCabecera, _fuenteCabecera, Drawing.Brushes.Black, iImageTop * 3 + _iconoCabecera.Width, Convert.ToInt32((Me.Height - sizeText.Height) / 2) + 1)
                End If
            Else
                If _strTextoCabecera.Length > 0 Then
                    drawFormat = New StringFormat
                    drawFormat.Alignment = StringAlignment.Near
                    drawFormat.LineAlignment = StringAlignment.Near

                    sizeText = g.MeasureString(_strTextoCabecera, _fuenteCabecera)

                    ' Without an icon the text's left margin equals its vertical margin, keeping
                    ' the gap around the text even.
                    g.DrawString(_strTextoCabecera, _fuenteCabecera, Drawing.Brushes.Black, _
                                 Convert.ToInt32((Me.Height - sizeText.Height) / 2), Convert.ToInt32((Me.Height - sizeText.Height) / 2) + 1)
                End If
            End If

            ' The arrow points down while minimized and up while expanded; it sits at the right
            ' with a right gap equal to its vertical gap, so width 300, height 24 and a 16-pixel
            ' image place it at (280, 4).
            If _bEsMinimizado = True Then
                Using imgExpandir As Image = My.Resources.ExpandirAbajo_16x16
                    g.DrawImage(imgExpandir, _
                                Me.ClientRectangle.Width - imgExpandir.Width - Convert.ToInt32((Me.ClientSize.Height / 2) - (imgExpandir.Height / 2)), _
                                Convert.ToInt32((Me.ClientSize.Height / 2) - (imgExpandir.Height / 2)), _
                                imgExpandir.Width, _
                                imgExpandir.Height)
                End Using

            Else
                Using imgExpandir As Image = My.Resources.ExpandirArriba_16x16
                    g.DrawImage(imgExpandir, _
                                Me.ClientRectangle.Width - imgExpandir.Width - Convert.ToInt32((Me.ClientSize.Height / 2) - (imgExpandir.Height / 2)), _
                                Convert.ToInt32((Me.ClientSize.Height / 2) - (imgExpandir.Height / 2)), _
                                imgExpandir.Width, _
                                imgExpandir.Height)
                End Using
            End If
        End If
    End Sub

    ' Handle mouse entering this control.
    Private Sub _MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Cursor = _hooverCursor
        _bIsHoovering = True
        Invalidate()
    End Sub

    ' Handle mouse leaving this control.
    Private Sub _MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Cursor = Cursors.Default
        _bIsHoovering = False
        Invalidate()
    End Sub

    ' Handle mouse click event.
    Private Sub _MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' The pressed flag is cleared here as well as in _MouseUp so the repaint requested before
        ' the toggle shows the unpressed gradient.
        _bIsMouseDown = False
        Invalidate()
        ManejarMinimizarCambiar()
    End Sub

    ' Handle mouse down event.
    Private Sub _MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        _bIsMouseDown = True
        Invalidate()
    End Sub

    ' Handle mouse up event.
    Private Sub _MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        _bIsMouseDown = False
        Invalidate()
    End Sub

    ' Gotfocus event.
    Private Sub _GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        _bTieneFocus = True
        Invalidate()
    End Sub

    ' Lostfocus event.
    Private Sub _LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        _bTieneFocus = False
        Invalidate()
    End Sub

    Private Sub _KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Intercept enter or space key down event.
        If (e.Modifiers = Keys.None) Then
            Select Case e.KeyCode
                Case Keys.Enter, Keys.Space
                    _bIsKeyClicking = True
                    Invalidate()
            End Select
        End If
    End Sub

    Private Sub _KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' If we are in the middle of a key press and encounter a key up event,
        ' we can deduce that a valid key click has occurred.
        If (_bIsKeyClicking = True) Then
            ' Any key released while a key click is pending completes it, not only the Enter or
            ' Space that started it.
            _bIsKeyClicking = False
            ManejarMinimizarCambiar()
            Invalidate()
        End If
    End Sub

    Private Sub ManejarMinimizarCambiar()
        ' The field is flipped directly rather than through EsMinimizado, so no repaint is queued
        ' here; both callers call Invalidate themselves. The new state travels with the event.
        _bEsMinimizado = Not _bEsMinimizado
        RaiseEvent MinimizarCambiar(_bEsMinimizado)
    End Sub


#End Region

End Class
