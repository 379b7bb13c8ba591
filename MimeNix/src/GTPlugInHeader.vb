' Draws a clickable header bar with two layouts, minimized and expanded, and flips between them on
' a mouse click or on releasing Enter or Space. Each mouse, focus and key handler only sets one of
' the private flags and calls Invalidate, and OnPaint reads those flags to choose the gradient,
' the focus border, the arrow icon, the title placement and the right-aligned company, date and
' user lines. The control never resizes itself, so an owner is expected to handle
' IsMinimizedChanged. LlevarTexto fills the text from the system preferences, and Inicializar
' starts the timer that keeps the date current.
Imports DorraVik

Public Class GTPlugInHeader
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised after every toggle and carries the new state, so a handler that reads IsMinimized
    ''' sees the same value.
    ''' </summary>
    Public Event IsMinimizedChanged(ByVal bIsMinimized As Boolean)

    Private _strActualEmpresaSeleccionada As String = String.Empty
    Private _strActualFechaLargo As String = String.Empty
    Private _strNombreDeUsuarioConectado As String = String.Empty
    Private _hooverCursor As Cursor = System.Windows.Forms.Cursors.Hand
    ''' <summary>
    ''' Chooses both the painted layout and which of the two header images is used.
    ''' </summary>
    Private _bIsMinimized As Boolean = False
    Private _bIsHoovering As Boolean = False
    ''' <summary>
    ''' The mouse-press flag and the key flag below both select the pressed gradient, and both hide
    ''' the focus border while they are set.
    ''' </summary>
    Private _bIsMouseDown As Boolean = False
    Private _bIsKeyClicking As Boolean = False
    Private _bIsFcoused As Boolean = False
    Private _strHeaderText As String = String.Empty
    Private _imgHeaderSmall As Image = Nothing
    Private _imgHeaderLarge As Image = Nothing
    Private _bDrawBottomLine As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' handlea eventos básicos de user control
        AddHandler Me.MouseEnter, AddressOf _MouseEnter
        AddHandler Me.MouseLeave, AddressOf _MouseLeave
        AddHandler Me.MouseClick, AddressOf _MouseClick
        AddHandler Me.MouseDown, AddressOf _MouseDown
        AddHandler Me.MouseUp, AddressOf _MouseUp
        AddHandler Me.GotFocus, AddressOf _GotFocus
        AddHandler Me.LostFocus, AddressOf _LostFocus

        ' para handlear teclas
        AddHandler Me.KeyUp, AddressOf _KeyUp
        AddHandler Me.KeyDown, AddressOf _KeyDown

        'Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True
    End Sub

#Region "Properties"

    ''' <summary>
    ''' Repaints only when the large image is the one on screen, which is when the control is
    ''' expanded; HeaderImageSmall does the reverse.
    ''' </summary>
    Property HeaderImageLarge() As Image
        Get
            Return _imgHeaderLarge
        End Get
        Set(ByVal Value As Image)
            _imgHeaderLarge = Value
            If Not _bIsMinimized Then
                Invalidate()
            End If
        End Set
    End Property

    Property HeaderImageSmall() As Image
        Get
            Return _imgHeaderSmall
        End Get
        Set(ByVal Value As Image)
            _imgHeaderSmall = Value
            If _bIsMinimized Then
                Invalidate()
            End If
        End Set
    End Property

    Property HeaderName() As String
        Get
            Return _strHeaderText
        End Get
        Set(ByVal Value As String)
            _strHeaderText = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Setting this does not invalidate, so the line appears or disappears on the next repaint from
    ''' some other cause.
    ''' </summary>
    Property DrawBottomLine() As Boolean
        Get
            Return _bDrawBottomLine
        End Get
        Set(ByVal Value As Boolean)
            _bDrawBottomLine = Value
        End Set
    End Property

    ''' <summary>
    ''' Applied only in _MouseEnter, so a change made while the pointer is already over the control
    ''' takes effect on the next entry.
    ''' </summary>
    Property HooverCursor() As Cursor
        Get
            Return _hooverCursor
        End Get
        Set(ByVal Value As Cursor)
            _hooverCursor = Value
        End Set
    End Property

    ReadOnly Property IsMinimized() As Boolean
        Get
            Return _bIsMinimized
        End Get
    End Property

#End Region

    ''' <summary>
    ''' The timer ticks every 30 seconds, so a new day can show up to that long after midnight.
    ''' </summary>
    Public Sub Inicializar()
        tmrUpdateTime.Interval = 30000
        tmrUpdateTime.Start()
    End Sub

    ''' <summary>
    ''' When no user is connected, the three strings keep their previous values but the control
    ''' still repaints.
    ''' </summary>
    Public Sub LlevarTexto()
        If Not (AlroVio.SistemaPreferencias.UsuarioConectado.Usuario Is Nothing) Then
            _strActualFechaLargo = RalvoNia.CalendarioInfo.ObtenerFechaLargo(Date.Today)
            _strActualEmpresaSeleccionada = AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.NombreEmpresa
            _strNombreDeUsuarioConectado = AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.NombreUsuario
        End If
        Invalidate()
    End Sub

#Region "Painting Helpers"

    ''' <summary>
    ''' Left empty because OnPaint covers the whole client area with its gradient, so erasing first
    ''' would only add flicker.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Return
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim grGraphics As Graphics = Nothing
        Dim lgbBackground As Drawing2D.LinearGradientBrush = Nothing
        Dim penLineasBordes As Pen = Nothing
        Dim rfloatBackground As RectangleF = Nothing
        Dim iSpaceForBottomLine As Integer = 0
        Dim fontTitulo As Font = Nothing
        Dim sizeTexto As SizeF = Nothing
        Dim stringFormat As StringFormat = Nothing
        Dim rfloatFechas As RectangleF = Nothing

        ' Because of the Or, painting goes ahead when either side of the clip is nonzero.
        If e.ClipRectangle.Width > 0 Or e.ClipRectangle.Height > 0 Then

            grGraphics = e.Graphics
            grGraphics.PageUnit = GraphicsUnit.Pixel
            grGraphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

            If _bDrawBottomLine Then
                penLineasBordes = New Pen(ColorYFuenteSchemaAntes.ColorBordeBasico, 1)
                iSpaceForBottomLine = 1
            End If

            ' The rectangle starts one pixel outside the top-left corner. Its height leaves the
            ' last row free only when a bottom line is drawn: for a client height of 40 with the
            ' line, it spans -1 to 39 and the line goes at y=39. Without the line, the height is
            ' 41 and the fill reaches the edge.
            rfloatBackground = New RectangleF(-1, -1, Me.ClientSize.Width + 1, Me.ClientSize.Height - (iSpaceForBottomLine - 1))

            ' A press, whether by mouse or by key, takes priority over hover, and hover takes
            ' priority over the plain gradient.
            If _bIsMouseDown Or _bIsKeyClicking Then
                lgbBackground = New Drawing2D.LinearGradientBrush(rfloatBackground, ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado1, ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel)
            ElseIf _bIsHoovering Then
                lgbBackground = New Drawing2D.LinearGradientBrush(rfloatBackground, ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1, ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel)
            Else
                lgbBackground = New Drawing2D.LinearGradientBrush(rfloatBackground, ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1, ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel)
            End If

            grGraphics.FillRectangle(lgbBackground, rfloatBackground)
            If _bDrawBottomLine Then
                grGraphics.DrawLine(penLineasBordes, -1, Me.ClientRectangle.Height - 1, Me.ClientRectangle.Width + 1, Me.ClientRectangle.Height - 1)
            End If

            ' paint focusect border
            If _bIsFcoused And Not _bIsMouseDown And Not _bIsKeyClicking Then
                ' Draw focused rectangle.
                Using penFoco1 As New Pen(System.Drawing.Color.FromArgb(100, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1)
                    grGraphics.DrawRectangle(
                    penFoco1, 0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1)
                End Using
                Using penFoco2 As New Pen(System.Drawing.Color.FromArgb(200, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1)
                    grGraphics.DrawRectangle(
                    penFoco2, 1, 1, Me.ClientRectangle.Width - 3, Me.ClientRectangle.Height - 3)
                End Using
            End If

            ' The minimized layout puts the arrow near the top-right corner, uses the smaller
            ' title-field font, and shows only the company name.
            If _bIsMinimized Then
                ' enseña arrow-down icon
                Using imgExpandir As Image = My.Resources.ExpandirAbajo_16x16
                    grGraphics.DrawImage(imgExpandir, Me.Width - 27, 7, imgExpandir.Width, imgExpandir.Height)
                End Using

                fontTitulo = New Font(ColorYFuenteSchemaAntes.FuenteNombre, ColorYFuenteSchemaAntes.FuenteCamposTitulos.Size, FontStyle.Bold, ColorYFuenteSchemaAntes.FuenteCamposTitulos.Unit)

                ' calcula tamaño del texto
                sizeTexto = grGraphics.MeasureString(_strHeaderText, fontTitulo)

                If Not _imgHeaderSmall Is Nothing Then
                    ' The text starts a quarter of the image width after the image, which itself
                    ' sits at x=10. For a 16-pixel image, the text starts at 10+16+4=30. Both are
                    ' centred vertically over the height minus the bottom line.
                    grGraphics.DrawString(_strHeaderText, fontTitulo, ColorYFuenteSchemaAntes.FuenteCamposTitulosPincel, Convert.ToInt32(10 + _imgHeaderSmall.Width + _imgHeaderSmall.Width / 4), Convert.ToInt32(((Me.ClientRectangle.Height - iSpaceForBottomLine) / 2) - (sizeTexto.Height / 2)))

                    grGraphics.DrawImage(_imgHeaderSmall, 10, Convert.ToInt32(((Me.ClientRectangle.Height - iSpaceForBottomLine) / 2) - (_imgHeaderSmall.Height / 2)), _imgHeaderSmall.Width, _imgHeaderSmall.Height)
                Else
                    ' Without an image, the left margin is half the text height.
                    grGraphics.DrawString(_strHeaderText, fontTitulo, ColorYFuenteSchemaAntes.FuenteCamposTitulosPincel, Convert.ToInt32(sizeTexto.Height / 2), Convert.ToInt32(((Me.ClientRectangle.Height - iSpaceForBottomLine) / 2) - (sizeTexto.Height / 2)))

                End If

                stringFormat = New StringFormat
                stringFormat.Alignment = StringAlignment.Far
                stringFormat.LineAlignment = StringAlignment.Center

                ' Para mostrar company name y fecha
                rfloatFechas = New RectangleF(0, 0, Me.Width - 40, Me.Height)

                grGraphics.DrawString(_strActualEmpresaSeleccionada, ColorYFuenteSchemaAntes.FuenteCamposTitulos, ColorYFuenteSchemaAntes.FuenteCamposTitulosPincel, rfloatFechas, stringFormat)

            Else
                ' enseña arrow-up icon
                Using imgExpandir As Image = My.Resources.ExpandirArriba_16x16
                    grGraphics.DrawImage(imgExpandir, Me.Width - 27, Me.Height - 27, imgExpandir.Width, imgExpandir.Height)
                End Using

                ' pon el titulo
                fontTitulo = New Font(ColorYFuenteSchemaAntes.FuenteNombre, ColorYFuenteSchemaAntes.FuentePantallasCabeceraGrande.Size, FontStyle.Bold, ColorYFuenteSchemaAntes.FuentePantallasCabeceraGrande.Unit)
                ' calcula tamaño del texto
                sizeTexto = grGraphics.MeasureString(_strHeaderText, fontTitulo)

                If Not _imgHeaderLarge Is Nothing Then
                    ' The image is placed at half its width and the text at 1.75 times its width.
                    ' For a 48-pixel image, the image covers 24 to 72 and the text starts at
                    ' 96-12=84, a 12-pixel gap.
                    grGraphics.DrawString(_strHeaderText, fontTitulo, ColorYFuenteSchemaAntes.FuentePantallasCabeceraGrandePincel, Convert.ToInt32((_imgHeaderLarge.Width * 2) - (_imgHeaderLarge.Width / 4)), Convert.ToInt32(((Me.ClientRectangle.Height - iSpaceForBottomLine) / 2) - (sizeTexto.Height / 2)))

                    grGraphics.DrawImage(_imgHeaderLarge, Convert.ToInt32(_imgHeaderLarge.Width / 2), Convert.ToInt32(((Me.ClientRectangle.Height - iSpaceForBottomLine) / 2) - (_imgHeaderLarge.Height / 2)), _imgHeaderLarge.Width, _imgHeaderLarge.Height)
                Else
                    grGraphics.DrawString(_strHeaderText, fontTitulo, ColorYFuenteSchemaAntes.FuentePantallasCabeceraGrandePincel, Convert.ToInt32(sizeTexto.Height / 2), Convert.ToInt32(((Me.ClientRectangle.Height - iSpaceForBottomLine) / 2) - (sizeTexto.Height / 2)))
                End If

                stringFormat = New StringFormat
                stringFormat.Alignment = StringAlignment.Far
                stringFormat.LineAlignment = StringAlignment.Center

                ' Para mostrar company name y fecha

                rfloatFechas = New RectangleF(0, 0, Me.Width - 40, Convert.ToSingle(Me.Height / 3.9))

                rfloatFechas.Y = Convert.ToSingle(rfloatFechas.Height * 0.45) - 1
                grGraphics.DrawString(_strActualEmpresaSeleccionada, ColorYFuenteSchemaAntes.FuenteCamposTitulos, ColorYFuenteSchemaAntes.FuenteCamposTitulosPincel, rfloatFechas, stringFormat)

                rfloatFechas.Y = Convert.ToSingle(rfloatFechas.Height * 1.45) - 1
                grGraphics.DrawString(_strActualFechaLargo, ColorYFuenteSchemaAntes.FuenteCamposTitulos, ColorYFuenteSchemaAntes.FuenteCamposTitulosPincel, rfloatFechas, stringFormat)

                rfloatFechas.Y = Convert.ToSingle(rfloatFechas.Height * 2.455) - 1
                grGraphics.DrawString(_strNombreDeUsuarioConectado, ColorYFuenteSchemaAntes.FuenteCamposTitulos, ColorYFuenteSchemaAntes.FuenteCamposTitulosPincel, rfloatFechas, stringFormat)
            End If

            ' Only objects created in this pass are disposed; the fonts and brushes from
            ' ColorYFuenteSchemaAntes are used but not disposed here.
            If Not lgbBackground Is Nothing Then lgbBackground.Dispose()
            If Not penLineasBordes Is Nothing Then penLineasBordes.Dispose()
            If Not fontTitulo Is Nothing Then fontTitulo.Dispose()
            If Not stringFormat Is Nothing Then stringFormat.Dispose()

        End If
    End Sub

#End Region

#Region "Enventos"

    Private Sub _MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = _hooverCursor
        _bIsHoovering = True
        Invalidate()
    End Sub

    Private Sub _MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.Default
        _bIsHoovering = False
        Invalidate()
    End Sub

    ''' <summary>
    ''' Clears the pressed flag itself, so the normal gradient returns whether or not MouseUp has
    ''' run yet, and then toggles.
    ''' </summary>
    Private Sub _MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _bIsMouseDown = False
        Invalidate()

        HandleInvertIsMinimized()
    End Sub

    Private Sub _MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _bIsMouseDown = True
        Invalidate()
    End Sub

    Private Sub _MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _bIsMouseDown = False
        Invalidate()
    End Sub

    Private Sub _GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        _bIsFcoused = True
        Invalidate()
    End Sub

    Private Sub _LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        _bIsFcoused = False
        Invalidate()
    End Sub

    ''' <summary>
    ''' Only Enter or Space pressed without modifiers arms a key click. The toggle waits for key-up
    ''' so the pressed look shows while the key is held.
    ''' </summary>
    Private Sub _KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Enter, Keys.Space
                    _bIsKeyClicking = True
                    Invalidate()
            End Select
        End If
    End Sub

    Private Sub _KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Any key released while the flag is set completes the click, and the flag is cleared
        ' before toggling so the repaint that follows shows the unpressed state.
        If _bIsKeyClicking Then
            _bIsKeyClicking = False
            HandleInvertIsMinimized()
        End If
    End Sub

    ''' <summary>
    ''' The new long date is compared with the stored one, so the control repaints only when the
    ''' text actually changes.
    ''' </summary>
    Private Sub tmrUpdateTime_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrUpdateTime.Tick
        Dim strFechaActualEnTiempoReal As String = RalvoNia.CalendarioInfo.ObtenerFechaLargo(Date.Today)

        If _strActualFechaLargo <> strFechaActualEnTiempoReal Then
            _strActualFechaLargo = strFechaActualEnTiempoReal

            Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Both the mouse path and the keyboard path go through here. The flag is flipped before the
    ''' event is raised so handlers receive the new state; no repaint is requested here.
    ''' </summary>
    Private Sub HandleInvertIsMinimized()
        _bIsMinimized = Not _bIsMinimized

        RaiseEvent IsMinimizedChanged(_bIsMinimized)
    End Sub
#End Region


End Class
