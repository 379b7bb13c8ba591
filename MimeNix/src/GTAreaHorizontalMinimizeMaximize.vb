Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports DorraVik

''' <summary>
''' Header strip that flips a minimized flag on a mouse click or a Space/Enter press and
''' release, then raises IsMinimizedChanged. It does not resize itself; the parent reacts to the
''' event.
''' </summary>
Public Class GTAreaHorizontalMinimizeMaximize

    Public Sub New()
        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ' Colocamos los eventos al formulario para efectos visuales de entrado, saaldo etc
        AddHandler Me.MouseEnter, AddressOf _MouseEnter
        AddHandler Me.MouseLeave, AddressOf _MouseLeave
        AddHandler Me.MouseClick, AddressOf _MouseClick
        AddHandler Me.MouseDown, AddressOf _MouseDown
        AddHandler Me.MouseUp, AddressOf _MouseUp
        AddHandler Me.GotFocus, AddressOf _GotFocus
        AddHandler Me.LostFocus, AddressOf _LostFocus
        AddHandler Me.KeyUp, AddressOf _KeyUp
        AddHandler Me.KeyDown, AddressOf _KeyDown

        ' The arrow position depends on Width and the gradient on the client size, so the
        ' whole strip must repaint on every resize.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        ' Together with the empty OnPaintBackground, each frame is painted once, off screen.
        Me.DoubleBuffered = True
    End Sub

#Region "Eventos"
    ''' <summary>
    ''' Evento devuelto cuando se cambia el valor de si se ha minimizado o no
    ''' </summary>
    ''' <param name="bIsMinimized"></param>
    ''' <remarks></remarks>
    Public Event IsMinimizedChanged(ByVal bIsMinimized As Boolean)
#End Region

#Region "Propiedades"
    Private _hooverCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursors.Default
    ''' <summary>
    ''' Changed only by HandleInvertIsMinimized, so the strip always starts expanded.
    ''' </summary>
    Private _bIsMinimized As Boolean = False
    Private _bIsHoovering As Boolean = False
    Private _bIsMouseDown As Boolean = False
    ''' <summary>
    ''' Set by Space or Enter without modifiers; the release of any key while it is set performs
    ''' the toggle.
    ''' </summary>
    Private _bIsKeyClicking As Boolean = False
    Private _bIsFcoused As Boolean = False
    ''' <summary>
    ''' True: expanded arrow near the right edge, minimized arrow centered pointing right.
    ''' False: expanded arrow at x=11, minimized arrow centered pointing left.
    ''' </summary>
    Private _bIsOrientatedLeft As Boolean = True
    Private _bDrawBottomLine As Boolean = False


    ''' <summary>
    ''' These setters do not invalidate; a change shows on the next paint.
    ''' </summary>
    Public Property DrawBottomLine() As Boolean
        Get
            Return Me._bDrawBottomLine
        End Get
        Set(ByVal Value As Boolean)
            Me._bDrawBottomLine = Value
        End Set
    End Property


    ''' <summary>
    ''' Cursor que se pondrá al pasar por encima de la opción
    ''' </summary>
    ''' <remarks></remarks>
    Public Property HooverCursor() As System.Windows.Forms.Cursor
        Get
            Return _hooverCursor
        End Get
        Set(ByVal Value As System.Windows.Forms.Cursor)
            _hooverCursor = Value
        End Set
    End Property
    ''' <summary>
    ''' Se usa para comprobar si se ha Minimizado o maximizado
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property IsMinimized() As Boolean
        Get
            Return _bIsMinimized
        End Get
    End Property

    ''' <summary>
    ''' Informa de si esta áre está orientada a la izquierda o el colapso se hará por el centro
    ''' La flecha está a la izquierda
    ''' false-La flecha está a la derecha
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IsOrientatedLeft() As Boolean
        Get
            Return _bIsOrientatedLeft
        End Get
        Set(ByVal Value As Boolean)
            _bIsOrientatedLeft = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Left empty because OnPaint fills the whole client area; painting a background first
    ''' would only add flicker.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        'Este metodo lo dejamos como el padre esperaba pintar el fondo pero en realidad no pintamos nada de fondo 
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        'No se llama a MyBase.OnPaint ya que pintamos toda el área de 0,0 a final 
        Dim grafico As System.Drawing.Graphics = Nothing
        Dim degradado As LinearGradientBrush = Nothing
        Dim lapizLineaInferior As Pen = Nothing
        Dim rectanguloGeneral As RectangleF = New RectangleF()
        Dim colorFuente As Integer = 0

        'Ahora vamos a pintar volviendo a dibujar toda el área con este código
        If (e.ClipRectangle.Width > 0) Or (e.ClipRectangle.Height > 0) Then
            ' The test uses Or, so painting is skipped only when both clip width and height
            ' are zero.
            grafico = e.Graphics
            grafico.PageUnit = GraphicsUnit.Pixel
            grafico.SmoothingMode = SmoothingMode.AntiAlias

            'Dibujamos area de fondo de no seleccionado level 1
            If Me._bDrawBottomLine Then
                lapizLineaInferior = New Pen(ColorYFuenteSchemaAntes.ColorBordeBasico, 1)
                colorFuente = 1
            End If
            ' The fill starts at -1 so no edge pixel is left unpainted; colorFuente shortens
            ' it by one row when a bottom line is drawn. Example with client height 30: no
            ' line gives height 31 covering rows -1 to 29; with a line, height 30 covers -1 to
            ' 28, leaving row 29 for the line.
            rectanguloGeneral = New RectangleF(-1, -1, Me.ClientSize.Width + 1, Me.ClientSize.Height - (colorFuente - 1))
            ' Pressed, by mouse or keyboard, takes priority over hover, and hover over normal.
            If Me._bIsMouseDown Or Me._bIsKeyClicking Then
                degradado = New LinearGradientBrush(rectanguloGeneral, ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado1, ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel)
            ElseIf Me._bIsHoovering Then
                degradado = New LinearGradientBrush(rectanguloGeneral, ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1, ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel)
            Else
                degradado = New LinearGradientBrush(rectanguloGeneral, ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1, ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel)
            End If
            grafico.FillRectangle(degradado, rectanguloGeneral)
            degradado.Dispose()
            If Me._bDrawBottomLine Then
                grafico.DrawLine(lapizLineaInferior, -1, Me.ClientRectangle.Height - 1, Me.ClientRectangle.Width + 1, Me.ClientRectangle.Height - 1)
                lapizLineaInferior.Dispose()
            End If

            'Now if Focused Draw a highligh Rectangle to show that it is focused
            If Me._bIsFcoused And Not Me._bIsMouseDown And Not Me._bIsKeyClicking Then
                ' The focus frame is two 1-pixel rings, alpha 100 outside and 200 inside,
                ' hidden while pressed.
                Using lapizFocoExterior As New Pen(Color.FromArgb(100, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1)
                    grafico.DrawRectangle(lapizFocoExterior, 0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1)
                End Using
                Using lapizFocoInterior As New Pen(Color.FromArgb(200, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1)
                    grafico.DrawRectangle(lapizFocoInterior, 1, 1, Me.ClientRectangle.Width - 3, Me.ClientRectangle.Height - 3)
                End Using
            End If

            'Dibujamos el simbolo de una flecha a la derecha o izquierda segun si está colapsado o maximizado
            If Me._bIsOrientatedLeft Then
                If Me._bIsMinimized Then
                    ' Minimized arrow is centered. Example: Width 200 and client height 30
                    ' place the 16x16 image at (92,7).
                    Using imgExpandir As Image = My.Resources.ExpandirDerecha_16x16
                        grafico.DrawImage(imgExpandir, Convert.ToInt32(Me.Width / 2 - 8), Convert.ToInt32(Me.ClientRectangle.Height / 2 - 8), imgExpandir.Width, imgExpandir.Height)
                    End Using
                Else
                    ' Expanded arrow sits 27 pixels in from the right, so with Width 200 it
                    ' spans x 173 to 188.
                    Using imgExpandir As Image = My.Resources.ExpandirIzquierda_16x16
                        grafico.DrawImage(imgExpandir, Me.Width - 27, Convert.ToInt32(Me.ClientRectangle.Height / 2 - 8), imgExpandir.Width, imgExpandir.Height)
                    End Using
                End If
            Else
                If Me._bIsMinimized Then
                    Using imgExpandir As Image = My.Resources.ExpandirIzquierda_16x16
                        grafico.DrawImage(imgExpandir, Convert.ToInt32(Me.Width / 2 - 8), Convert.ToInt32(Me.ClientRectangle.Height / 2 - 8), imgExpandir.Width, imgExpandir.Height)
                    End Using
                Else
                    Using imgExpandir As Image = My.Resources.ExpandirDerecha_16x16
                        grafico.DrawImage(imgExpandir, 11, Convert.ToInt32(Me.ClientRectangle.Height / 2 - 8), imgExpandir.Width, imgExpandir.Height)
                    End Using
                End If
            End If

        End If
    End Sub

#Region "EVENTOS DE VUSUAL OVER ETC PARA IMPLEMENTAR"
    ''' <summary>
    ''' HooverCursor is applied only while the pointer is inside; leaving always resets to the
    ''' default cursor, overwriting any other Cursor value.
    ''' </summary>
    Private Sub _MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Me.Cursor = _hooverCursor
        _bIsHoovering = True
        Me.Invalidate()
    End Sub

    Private Sub _MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        _bIsHoovering = False
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' MouseClick follows MouseUp and is raised for any button, so right and middle clicks
    ''' toggle too.
    ''' </summary>
    Private Sub _MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        _bIsMouseDown = False
        Me.Invalidate()
        Me.HandleInvertIsMinimized()
    End Sub

    Private Sub _MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        _bIsMouseDown = True
        Me.Invalidate()
    End Sub

    Private Sub _MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        _bIsMouseDown = False
        Me.Invalidate()
    End Sub

    Private Sub _GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        _bIsFcoused = True
        Me.Invalidate()
    End Sub

    Private Sub _LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        _bIsFcoused = False
        Me.Invalidate()
    End Sub

    Private Sub _KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        'Si se ha pulsado el control de teclado que hace LoClic pero no se ha liberado.
        If e.Modifiers = Keys.None Then
            ' Keys held with Ctrl, Alt or Shift do not start a keyboard click.
            Select Case e.KeyCode
                Case Keys.Space, Keys.Enter
                    _bIsKeyClicking = True
                    Me.Invalidate()
            End Select
        End If
    End Sub

    Private Sub _KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        'Si se estaba pulsando el control de teclado que hace LoClic , entrores ahora han hecho el loclic para que se colapse.
        If _bIsKeyClicking Then
            _bIsKeyClicking = False
            Me.Invalidate()
            Me.HandleInvertIsMinimized()
        End If
    End Sub
#End Region

#Region "MÉTODOS PROPIOS"
    ''' <summary>
    ''' The flag is flipped before the event is raised, so handlers receive and read the new
    ''' value.
    ''' </summary>
    Private Sub HandleInvertIsMinimized()
        _bIsMinimized = Not _bIsMinimized
        ''Generamos un eventoo para que el padre sepa si se ha minimizado o maximizado
        RaiseEvent IsMinimizedChanged(_bIsMinimized)
    End Sub
#End Region

End Class
