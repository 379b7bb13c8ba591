' A multiline text box user control that draws a rounded frame around an inner text box
' (txtContents) and drives a separate scroll bar (usbScroll) in step with it. Text changes,
' resizes, font changes and the AutoSizeHeight setter all funnel into LlevarDimenciones, which
' lays out both children, uses the hidden measuring box txtAutoHeight to decide between showing
' the bar and growing the height, and then resyncs the bar. Moving the bar sends line-scroll
' messages to the inner box, and the inner box's first-visible-line event feeds back into the bar.
' Private flags for enabled state, focus and Enter handling are read by OnPaint and the key
' handler.
Imports DorraVik
Imports Infragistics.Win.UltraWinScrollBar

Public Class GTTextBoxMultiline
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Declared with Integer parameters and used only with EM_SCROLL, sending one line step per
    ''' call to the inner box.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "user32" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Const EM_SCROLL As Integer = &HB5

    ''' <summary>
    ''' Raised from the inner box's TextChanged with this control as sender, after the base
    ''' OnTextChanged has run.
    ''' </summary>
    Public Event OnTextChanged(ByVal sender As GTTextBoxMultiline)

    ''' <summary>
    ''' Backing flag for the shadowed Enabled; the base Control.Enabled is never changed here, so
    ''' "disabled" means only read-only, greyed text and no tab stop.
    ''' </summary>
    Private _bEsEnabled As Boolean = True
    Private _bTieneFocus As Boolean = False
    Private _bIsUpdating As Boolean = False
    Private _bAutoSizeHeight As Boolean = False
    Private _bRaiseEnter As Boolean = True
    ''' <summary>
    ''' Re-entry guard for LlevarDimenciones: setting Height in CalcularAutoHeight raises Resize,
    ''' which would otherwise run the layout again from inside itself.
    ''' </summary>
    Private _bResizing As Boolean = False

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True

        ' The bar's range is set before any handler is attached, so those assignments start no
        ' scrolling; layout and enabled colours come last because they read the inner box's text
        ' and font.
        InitalizarScrollBar()
        InicializarEventosDeControl()
        LlevarDimenciones()
        LlevarEnabled()

    End Sub

#Region "Eventos Internos"

    Private Sub InitalizarScrollBar()
        Me.usbScroll.ButtonAppearance.BorderAlpha = Infragistics.Win.Alpha.OpaqueWhenChecked
        Me.usbScroll.ButtonAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.usbScroll.ButtonAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.usbScroll.ButtonAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

        Me.usbScroll.ThumbAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.usbScroll.ThumbAppearance.BorderColor = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        Me.usbScroll.ThumbAppearance.BorderColor2 = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
        Me.usbScroll.ThumbAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.usbScroll.ThumbAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.usbScroll.ThumbAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

        Me.usbScroll.TrackAppearance.BorderAlpha = Infragistics.Win.Alpha.OpaqueWhenChecked
        Me.usbScroll.TrackAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        Me.usbScroll.TrackAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
        Me.usbScroll.TrackAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

        ' The range starts at 1 because the values it mirrors are the inner box's 1-based line
        ' numbers.
        Me.usbScroll.Minimum = 1
        Me.usbScroll.Maximum = 1
        Me.usbScroll.Value = 1
        Me.usbScroll.LargeChange = 1
        Me.usbScroll.Visible = True
        Me.usbScroll.Enabled = True
        Me.usbScroll.TabStop = False
    End Sub

    Private Sub InicializarEventosDeControl()
        ' The bar's GotFocus, MouseDown and KeyDown all hand focus back to txtContents, and its
        ' LostFocus shares the control's own handler so the focus border clears.
        AddHandler Me.Resize, AddressOf Me._ControlResize
        AddHandler Me.FontChanged, AddressOf Me._ControlFontChanged
        AddHandler Me.GotFocus, AddressOf Me._ControlGotFocus
        AddHandler Me.LostFocus, AddressOf Me._ControlLostFocus
        AddHandler Me.txtContents.KeyDown, AddressOf Me._KeyDown
        AddHandler Me.txtContents.GotFocus, AddressOf Me._GotFocus
        AddHandler Me.txtContents.LostFocus, AddressOf Me._LostFocus
        AddHandler txtContents.TextChanged, AddressOf Me._textChanged
        AddHandler Me.txtContents.OnFirstVisibleLineChanged, AddressOf Me._OnFirstVisibleLineChanged
        AddHandler usbScroll.ValueChanged, AddressOf _usbScrollValueChanged
        AddHandler usbScroll.MouseDown, AddressOf _usbScrollMouseDown
        AddHandler usbScroll.KeyDown, AddressOf _usbScrollKeyDown
        AddHandler usbScroll.GotFocus, AddressOf _usbScrollGotFocus
        AddHandler usbScroll.LostFocus, AddressOf Me._ControlLostFocus
    End Sub
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Forces a transparent back colour before every background paint, so the area outside the
        ' rounded frame shows the parent's background.
        If Not Me.BackColor = Color.Transparent Then Me.BackColor = Color.Transparent
        MyBase.OnPaintBackground(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' One of three looks is chosen from _bEsEnabled and _bTieneFocus; rectangles use Width-1
        ' and Height-1 so the border stays inside the client area.
        Dim r As New RoundedCornersDrawing

        If Not Me._bEsEnabled Then

            ' Disabled state
            r.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), _
                ColorYFuenteSchemaAntes.ColorFondoPanel, ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)

        Else

            ' The focused look draws the outer border, an inner rectangle inset 1 px with the
            ' focus colour at alpha 75, then redraws the outer border in the focus colour at alpha
            ' 200.
            If Me._bTieneFocus Then

                ' Focused state
                ' Outer
                r.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), _
                    Color.Transparent, ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)
                ' Inner
                r.DrawRectangle(e.Graphics, New Rectangle(1, 1, Me.ClientRectangle.Width - 3, Me.ClientRectangle.Height - 3), _
                    ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, Color.FromArgb(75, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1, 2)
                ' Overlay
                r.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), _
                    Color.Transparent, Color.FromArgb(200, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1), 1, 3)

            Else

                ' Unfocused state
                r.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), _
                    ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal, ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, 1, 3)

            End If
        End If
    End Sub

    Private Sub _usbScrollGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtContents.Focus()
    End Sub
    Private Sub _usbScrollKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' A key pressed on the bar is raised as this control's KeyDown before focus goes back to
        ' the text box.
        MyBase.OnKeyDown(e)
        Me.txtContents.Focus()
    End Sub
    Private Sub _usbScrollMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.txtContents.Focus()
    End Sub
    ''' <summary>
    ''' Both values are 1-based line numbers, so they compare directly. Each pass sends one line
    ''' step, and the loop stops once they match, SendMessage returns nonzero, or the step left the
    ''' first visible line where it was (a message nobody answers, as under Mono). When
    ''' LlevarScrollBar sets Value from FirstVisibleLine they already match, so no message is sent
    ''' and the two handlers do not feed each other.
    ''' </summary>
    Private Sub _usbScrollValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iRetVal As Integer
        Dim iLinea As Integer
        Dim bMustScroll As Boolean = False
        Try
            If Me.usbScroll.Value > Me.txtContents.FirstVisibleLine Then
                bMustScroll = True
                While (bMustScroll And (Me.usbScroll.Value > Me.txtContents.FirstVisibleLine))
                    iLinea = Me.txtContents.FirstVisibleLine
                    iRetVal = SendMessage(Me.txtContents.Handle, EM_SCROLL, 1, 0)
                    bMustScroll = (iRetVal = 0) And (iLinea <> Me.txtContents.FirstVisibleLine)
                End While
            ElseIf Me.usbScroll.Value < Me.txtContents.FirstVisibleLine Then
                bMustScroll = True
                While (bMustScroll And (Me.usbScroll.Value < Me.txtContents.FirstVisibleLine))
                    iLinea = Me.txtContents.FirstVisibleLine
                    iRetVal = SendMessage(Me.txtContents.Handle, EM_SCROLL, 0, 0)
                    bMustScroll = (iRetVal = 0) And (iLinea <> Me.txtContents.FirstVisibleLine)
                End While
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Raised from the inner box's WndProc after any message that moves its top line (typing, wheel
    ''' or the scroll messages above), so the bar always follows the text.
    ''' </summary>
    Private Sub _OnFirstVisibleLineChanged(ByVal sender As System.Windows.Forms.TextBox, ByVal iFirstVisibleLine As Integer)
        Me.LlevarScrollBar()
    End Sub
    Private Sub _textChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Forwarded both as this control's TextChanged and as the custom event, then relaid out
        ' because a new line may need the bar or more height.
        MyBase.OnTextChanged(e)
        RaiseEvent OnTextChanged(Me)
        Me.LlevarDimenciones()

    End Sub
    Private Sub _ControlResize(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.LlevarDimenciones()
    End Sub
    Private Sub _ControlFontChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Both boxes must share the control's font, since txtAutoHeight measures lines on behalf
        ' of txtContents.
        Me.txtContents.Font = Me.Font
        Me.txtAutoHeight.Font = Me.Font
        Me.LlevarDimenciones()
        Me.Invalidate()
    End Sub
    Private Sub _ControlGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me._bTieneFocus = True
        Me.Invalidate()
    End Sub
    Private Sub _ControlLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me._bTieneFocus = False
        Me.Invalidate()
    End Sub
    Private Sub _KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim bRet As Boolean = True
        ' Only an unmodified Enter is filtered: with RaiseEnter False it is not passed on as this
        ' control's KeyDown, while the inner box still receives the key itself.
        If Not Me._bRaiseEnter AndAlso e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Enter
                    bRet = Me._bRaiseEnter
            End Select
        End If
        If bRet Then
            MyBase.OnKeyDown(e)
        End If
    End Sub
    Private Sub _GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
    End Sub
    Private Sub _LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)
    End Sub
#End Region

#Region "Propiedades Públicas"

    Public Property RaiseEnter() As Boolean
        Get
            Return Me._bRaiseEnter
        End Get
        Set(ByVal bRaiseEnter As Boolean)
            Me._bRaiseEnter = bRaiseEnter
        End Set
    End Property

    ''' <summary>
    ''' Setting it relays out at once; when True the bar is hidden and the control's Height follows
    ''' the text.
    ''' </summary>
    Public Property AutoSizeHeight() As Boolean
        Get
            Return Me._bAutoSizeHeight
        End Get
        Set(ByVal bAutoSizeHeight As Boolean)
            Me._bAutoSizeHeight = bAutoSizeHeight
            Me.LlevarDimenciones()
        End Set
    End Property

    ''' <summary>
    ''' Declared Shadows, not Overrides, so code holding a Control reference sets the base Enabled
    ''' and bypasses LlevarEnabled.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean
        Get
            Enabled = Me._bEsEnabled
        End Get
        Set(ByVal bEnabled As Boolean)
            Me._bEsEnabled = bEnabled
            LlevarEnabled()
        End Set
    End Property

    Public Property MaxLength() As Integer
        Get
            MaxLength = Me.txtContents.MaxLength
        End Get
        Set(ByVal iMaxLength As Integer)
            Me.txtContents.MaxLength = iMaxLength
        End Set
    End Property

    Public Property SelectionStart() As Integer
        Get
            SelectionStart = Me.txtContents.SelectionStart
        End Get
        Set(ByVal iSelectionStart As Integer)
            Me.txtContents.SelectionStart = iSelectionStart
        End Set
    End Property

    Public Property SelectionLength() As Integer
        Get
            SelectionLength = Me.txtContents.SelectionLength
        End Get
        Set(ByVal iSelectionLength As Integer)
            Me.txtContents.SelectionLength = iSelectionLength
        End Set
    End Property

    ''' <summary>
    ''' The value lives only in txtContents; setting it raises the inner TextChanged and so the full
    ''' layout pass.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    Public Overrides Property Text() As String
        Get
            Text = Me.txtContents.Text
        End Get
        Set(ByVal sText As String)
            Me.txtContents.Text = sText
        End Set
    End Property

    Public Property PasswordChar() As Char
        Get
            PasswordChar = Me.txtContents.PasswordChar
        End Get
        Set(ByVal cPasswordChar As Char)
            Me.txtContents.PasswordChar = cPasswordChar
        End Set
    End Property

#End Region

#Region "Métodos Públicos"

    Public Sub SelectAll()
        Me.txtContents.SelectAll()
    End Sub

#End Region

#Region "Métodos Privados"

    ''' <summary>
    ''' Bar is 18 px wide, 2 px from the top and right; text box inset 4 px. Width with the bar is
    ''' client minus 26 (4 left, 2 gap, 18 bar, 2 right): at width 200 the text spans 4 to 178 and
    ''' the bar 180 to 198.
    ''' </summary>
    Private Sub LlevarDimenciones()
        If Not Me._bResizing Then
            Me._bResizing = True
            Me.usbScroll.Top = 2
            Me.usbScroll.Width = 18
            Me.usbScroll.Left = Me.ClientRectangle.Width - (Me.usbScroll.Width + 2)

            Me.txtContents.Top = 4
            Me.txtContents.Left = 4
            ' Decided before the height is set, because UsarScrollBar measures against the current
            ' client size.
            If UsarScrollBar() Then
                Me.txtContents.Width = Me.ClientRectangle.Width - 26
                Me.usbScroll.Visible = True
            Else
                Me.txtContents.Width = Me.ClientRectangle.Width - 8
                Me.usbScroll.Visible = False
            End If

            If Me._bAutoSizeHeight Then
                CalcularAutoHeight()
            Else
                Me.txtContents.Height = Me.ClientRectangle.Height - 8
            End If

            Me.usbScroll.Height = Me.ClientRectangle.Height - 4
            ' Runs last, so the bar reflects the final size of txtContents.
            LlevarScrollBar()
            Me._bResizing = False
        End If
    End Sub
    ''' <summary>
    ''' For a single line the measuring box is made single-line and keeps its natural height;
    ''' otherwise it starts 1 px tall and grows a pixel at a time until it shows as many lines as
    ''' txtContents holds.
    ''' </summary>
    Private Sub CalcularAutoHeight()
        Dim iLineas As Integer = -1

        iLineas = Me.txtContents.CountLines()
        Me.txtAutoHeight.Font = Me.Font
        Me.txtAutoHeight.Width = Me.txtContents.Width
        If iLineas = 1 Then
            Me.txtAutoHeight.Multiline = False
        Else
            Me.txtAutoHeight.Multiline = True
            Me.txtAutoHeight.Height = 1
            ' The measuring text is the content plus one extra short line, one line longer than
            ' txtContents.
            Me.txtAutoHeight.Text = Me.txtContents.Text & Environment.NewLine & "ii"
            While Me.txtAutoHeight.CountVisibleLines < iLineas
                Me.txtAutoHeight.Height += 1
            End While
        End If

        Me.txtContents.Height = Me.txtAutoHeight.Height
        ' The extra 8 matches the 4 px inset above and below; the Resize this raises is stopped by
        ' _bResizing.
        Me.Height = Me.txtAutoHeight.Height + 8
    End Sub
    Private Sub LlevarEnabled()
        If Not Me._bEsEnabled Then
            Me.txtContents.BackColor = ColorYFuenteSchemaAntes.ColorFondoPanel
            Me.txtContents.ForeColor = Color.Gray
        Else
            Me.txtContents.BackColor = ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal
            Me.txtContents.ForeColor = Color.Black
        End If
        ' Read-only rather than disabled, so the text can still be selected and copied.
        Me.txtContents.ReadOnly = Not Me._bEsEnabled
        Me.TabStop = Me._bEsEnabled
        Me.Invalidate()
    End Sub
    Private Sub LlevarScrollBar()
        Me.usbScroll.Maximum = Me.txtContents.CountLines()
        Me.usbScroll.Value = Me.txtContents.FirstVisibleLine()
        Me.usbScroll.LargeChange = Me.txtContents.CountVisibleLines()
    End Sub
    ''' <summary>
    ''' Loads the text into txtAutoHeight sized as the text box would be without a bar (client minus
    ''' 8) and reports whether it holds more lines than fit.
    ''' </summary>
    Private Function UsarScrollBar() As Boolean
        UsarScrollBar = False
        If Me._bAutoSizeHeight Then
            UsarScrollBar = False
        Else
            Me.txtAutoHeight.Font = Me.Font
            Me.txtAutoHeight.Multiline = True
            Me.txtAutoHeight.Width = Me.ClientRectangle.Width - 8
            Me.txtAutoHeight.Height = Me.ClientRectangle.Height - 8
            Me.txtAutoHeight.Text = Me.txtContents.Text
            UsarScrollBar = (Me.txtAutoHeight.CountLines() > Me.txtAutoHeight.CountVisibleLines())
        End If
    End Function

#End Region

End Class
