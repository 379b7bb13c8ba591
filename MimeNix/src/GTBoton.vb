' Draws a custom button entirely in OnPaint, using its color, radius, border, image and text
' properties. The keyboard, mouse and focus handlers set the hover, mouse-down, key-clicking and
' focused flags and call Invalidate, so the next paint shows the new state. Clicks are reported
' through OnButtonClicked and mouse presses through ButtonMouseDown. While IsSelected is true, the
' key-down, mouse-down, mouse-enter, click and double-click handlers return early, so a selected
' button gives no press or hover feedback. When either corner radius is above zero the shape is
' drawn by RoundedCornersDrawing; otherwise a square gradient and pen are used, and the image and
' text are centered on top.
Imports DorraVik


Public Class GTBoton

    ''' <summary>
    ''' Raised by a left-button click or double click, and by key-up after a Space or Enter press;
    ''' the handlers raise it only after clearing the pressed state and repainting.
    ''' </summary>
    Public Event OnButtonClicked(ByVal sender As GTBoton)
    ''' <summary>
    ''' Raised on mouse-down for any mouse button, whereas only left-button clicks lead to
    ''' OnButtonClicked.
    ''' </summary>
    Public Event ButtonMouseDown(ByVal sender As GTBoton)
    ''' <summary>
    ''' When true, OnPaint uses the selected gradient ahead of the pressed and hover gradients, and
    ''' most input handlers exit at once.
    ''' </summary>
    Private _bIsSelected As Boolean = False
    Private _imgButtonImage As System.Drawing.Image = Nothing
    Private _imgButtonImageDisabled As System.Drawing.Image = Nothing

#Region "Private Members"

    ''' <summary>
    ''' The four state flags are set only by the input and focus handlers below and read in OnPaint;
    ''' every change to them is followed by Invalidate.
    ''' </summary>
    Private _bIsHoovering As Boolean = False
    Private _bIsMouseDown As Boolean = False
    Private _bIsKeyClicking As Boolean = False
    Private _bIsFcoused As Boolean = False

    ''' <summary>
    ''' When either radius is above zero, OnPaint takes the rounded path and OnPaintBackground
    ''' paints the base background; when both are zero, the square path is used.
    ''' </summary>
    Private _dRadiusUpperCorners As Double = 0.0
    Private _dRadiusLowerCorners As Double = 0.0
    ''' <summary>
    ''' Each state has a pair of colors: the first is the gradient start (fillColorUp) and the
    ''' second is the gradient end (fillColorDown).
    ''' </summary>
    Private _fillColor1 As Color = Color.WhiteSmoke
    Private _fillColor2 As Color = Color.Gainsboro
    Private _fillColorSelected1 As Color = Color.FromArgb(255, 255, 192)
    Private _fillColorSelected2 As Color = Color.FromArgb(255, 128, 0)
    Private _fillColorMouseDown1 As Color = Color.FromArgb(240, 240, 192)
    Private _fillColorMouseDown2 As Color = Color.FromArgb(235, 105, 0)
    Private _fillColorHoover1 As Color = Color.FromArgb(255, 255, 255)
    Private _fillColorHoover2 As Color = Color.FromArgb(253, 163, 83)
    Private _fillGradientMode As Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Vertical
    Private _borderColor As Color = Color.CornflowerBlue
    Private _focusedRectangleColor As Color = Color.FromArgb(255, 128, 0)
    ''' <summary>
    ''' Zero turns the drawn border off. Otherwise the pen width becomes 2*w-1, so a width of 1
    ''' draws 1 pixel and a width of 2 draws 3.
    ''' </summary>
    Private _iBorderWidth As Integer = 1
    Private _bShowRightBorder As Boolean = True
    Private _bShowFocusedRectangle As Boolean = True
    Private _strButtonText As String = String.Empty
    ''' <summary>
    ''' Captures the control's Font when fields are initialized; after that the text uses only
    ''' ButtonFont, so later changes to Font do not affect it.
    ''' </summary>
    Private _buttonFont As Font = Me.Font

#End Region

    Private _shortKey As Keys = Keys.None
    ''' <summary>
    ''' Stored and returned as is; nothing in this class reads it.
    ''' </summary>
    Public Property ShortKey() As Keys
        Get
            Return _shortKey
        End Get
        Set(ByVal value As Keys)
            _shortKey = value
        End Set
    End Property

    ''' <summary>
    ''' The setter does not call Invalidate, so the change shows on the next repaint.
    ''' </summary>
    Public Property ShowFocusedRectangle() As Boolean
        Get
            Return _bShowFocusedRectangle
        End Get
        Set(ByVal value As Boolean)
            _bShowFocusedRectangle = value
        End Set
    End Property

    ''' <summary>
    ''' Read only on the square path, and only when a border is drawn; the setter does not repaint.
    ''' </summary>
    Public Overridable Property ShowRightBorder() As Boolean
        Get
            Return _bShowRightBorder
        End Get
        Set(ByVal value As Boolean)
            _bShowRightBorder = value
        End Set
    End Property

    Public Overridable Property RadiusUpperCorners() As Double
        Get
            Return _dRadiusUpperCorners
        End Get
        Set(ByVal value As Double)
            _dRadiusUpperCorners = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property RadiusLowerCorners() As Double
        Get
            Return _dRadiusLowerCorners
        End Get
        Set(ByVal value As Double)
            _dRadiusLowerCorners = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property FillColor1() As Color
        Get
            Return _fillColor1
        End Get
        Set(ByVal value As Color)
            _fillColor1 = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property FillColor2() As Color
        Get
            Return _fillColor2
        End Get
        Set(ByVal value As Color)
            _fillColor2 = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property FillColorSelected1() As Color
        Get
            Return _fillColorSelected1
        End Get
        Set(ByVal value As Color)
            _fillColorSelected1 = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property FillColorSelected2() As Color
        Get
            Return _fillColorSelected2
        End Get
        Set(ByVal value As Color)
            _fillColorSelected2 = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property FillColorMouseDown1() As Color
        Get
            Return _fillColorMouseDown1
        End Get
        Set(ByVal value As Color)
            _fillColorMouseDown1 = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property FillColorMouseDown2() As Color
        Get
            Return _fillColorMouseDown2
        End Get
        Set(ByVal value As Color)
            _fillColorMouseDown2 = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property FillColorHoover1() As Color
        Get
            Return _fillColorHoover1
        End Get
        Set(ByVal value As Color)
            _fillColorHoover1 = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property FillColorHoover2() As Color
        Get
            Return _fillColorHoover2
        End Get
        Set(ByVal value As Color)
            _fillColorHoover2 = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property FillGradientMode() As Drawing2D.LinearGradientMode
        Get
            Return _fillGradientMode
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)
            _fillGradientMode = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property BorderColor() As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal value As Color)
            _borderColor = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Zero is accepted and disables the border; a negative value throws before storing, so the
    ''' previous width is kept.
    ''' </summary>
    Public Overridable Property BorderWidth() As Integer
        Get
            Return _iBorderWidth
        End Get
        Set(ByVal value As Integer)
            If value < 0 Then
                Throw New Exception("Border with must be a number equal or greater to 0.")
            End If
            _iBorderWidth = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property IsSelected() As Boolean
        Get
            Return _bIsSelected
        End Get
        Set(ByVal value As Boolean)
            _bIsSelected = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property ButtonImage() As System.Drawing.Image
        Get
            Return _imgButtonImage
        End Get
        Set(ByVal value As System.Drawing.Image)
            _imgButtonImage = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property ButtonImageDisabled() As System.Drawing.Image
        Get
            Return _imgButtonImageDisabled
        End Get
        Set(ByVal value As System.Drawing.Image)
            _imgButtonImageDisabled = value
            Invalidate()
        End Set
    End Property

    Public Property ButtonText() As String
        Get
            Return _strButtonText
        End Get
        Set(ByVal value As String)
            ' Assigning the same text returns early and avoids a repaint.
            If value = _strButtonText Then
                Exit Property
            End If

            _strButtonText = value
            Invalidate()
        End Set
    End Property

    Public Overridable Property ButtonFont() As Font
        Get
            Return _buttonFont
        End Get
        Set(ByVal value As Font)
            _buttonFont = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' No Invalidate here; the color is used the next time a focus ring is painted.
    ''' </summary>
    Public Overridable Property FocusedRectangleColor() As Color
        Get
            Return _focusedRectangleColor
        End Get
        Set(ByVal value As Color)
            _focusedRectangleColor = value
        End Set
    End Property

#Region "Revenue User-Input"

    ''' <summary>
    ''' Space or Enter shows the pressed look until key-up; the click itself is raised in the KeyUp
    ''' handler.
    ''' </summary>
    Private Sub ctrlNotebookButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If _bIsSelected Then
            Exit Sub
        End If

        ' Any Shift, Ctrl or Alt modifier disables the key press, so for example Ctrl+Enter does
        ' nothing.
        If e.Modifiers <> 0 Then
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.Space, Keys.Enter
                _bIsKeyClicking = True
                Invalidate()
        End Select
    End Sub

    ''' <summary>
    ''' The release of any key ends a pending key click, not only Space or Enter. The flag is
    ''' cleared and a repaint requested before raising the event.
    ''' </summary>
    Private Sub ctrlNotebookButton_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        If _bIsKeyClicking Then
            _bIsKeyClicking = False
            Invalidate()
            RaiseEvent OnButtonClicked(Me)
        End If
    End Sub

    Private Sub ctrlNotebookButton_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

        If _bIsSelected Then
            Exit Sub
        End If

        ' Masks the button flags so that only presses that include the left button continue.
        If (e.Button And Windows.Forms.MouseButtons.Left) <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        RaiseEvent OnButtonClicked(Me)

    End Sub
    ''' <summary>
    ''' Handling double clicks as well means a fast second left click is still reported through
    ''' OnButtonClicked.
    ''' </summary>
    Private Sub GTBoton_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick

        If _bIsSelected Then
            Exit Sub
        End If

        If (e.Button And Windows.Forms.MouseButtons.Left) <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        RaiseEvent OnButtonClicked(Me)

    End Sub

    ''' <summary>
    ''' Sets the pressed look for any mouse button; MouseUp clears it.
    ''' </summary>
    Private Sub ctrlNotebookButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        If _bIsSelected Then
            Exit Sub
        End If

        _bIsMouseDown = True
        Invalidate()
        RaiseEvent ButtonMouseDown(Me)

    End Sub

    ''' <summary>
    ''' Not guarded by IsSelected, so the pressed state is always cleared, even if the button became
    ''' selected during the press.
    ''' </summary>
    Private Sub ctrlNotebookButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        _bIsMouseDown = False
        Invalidate()

    End Sub

    ''' <summary>
    ''' Shows the hand cursor and hover gradient only for buttons that are not selected.
    ''' </summary>
    Private Sub ctrlNotebookButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter

        If _bIsSelected Then
            Exit Sub
        End If

        Cursor = Cursors.Hand
        _bIsHoovering = True
        Invalidate()

    End Sub

    ''' <summary>
    ''' Always restores the cursor and clears hover, even when selected, so no hover state outlives
    ''' the pointer.
    ''' </summary>
    Private Sub ctrlNotebookButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave

        Cursor = Cursors.Default
        _bIsHoovering = False
        Invalidate()

    End Sub

    ''' <summary>
    ''' BringToFront raises the control above its siblings in z-order, so the focus drawing is not
    ''' covered by overlapping controls.
    ''' </summary>
    Private Sub ctrlNotebookButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

        _bIsFcoused = True
        BringToFront()
        Invalidate()

    End Sub

    Private Sub ctrlNotebookButton_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

        _bIsFcoused = False
        Invalidate()

    End Sub

#End Region

#Region "Draw Helpers"

    ''' <summary>
    ''' The base background is painted only when a radius is set, so the area outside the rounded
    ''' shape shows it. On the square path nothing is painted before OnPaint's fill.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)

        If _dRadiusUpperCorners > 0 Or _dRadiusLowerCorners > 0 Then
            MyBase.OnPaintBackground(e)
        End If

    End Sub

    ''' <summary>
    ''' Picks the fill and border colors from the state, draws the background shape (rounded or
    ''' square) with optional focus rings, then draws the centered image and text.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim graphics As Graphics = Nothing
        Dim linearGradientBrush As Drawing2D.LinearGradientBrush = Nothing
        Dim pen As Pen = Nothing
        Dim iRightMenuSide As Integer = 0

        ' Always use the latest paint event argument graphics 
        graphics = e.Graphics

        Dim fillColorUp As Color = Nothing
        Dim fillColorDown As Color = Nothing
        Dim borderColor As Color = Nothing

        Dim rCorners As RoundedCornersDrawing = Nothing

        ' Translate button state into fillColors and borderColor

        If e.ClipRectangle.Width > 0 Or e.ClipRectangle.Height > 0 Then
            ' Shape, fill and border are drawn only when the clip rectangle has a nonzero width or
            ' height; the image and text below are drawn in every case.
            graphics.PageUnit = GraphicsUnit.Pixel

            ' Precedence is disabled, then selected, then mouse-down or key-click, then hover,
            ' then normal. A selected button pressed with the mouse therefore keeps its selected
            ' colors.
            If Not Me.Enabled Then
                fillColorUp = ColorYFuenteSchemaAntes.ColorFondoPanel
                fillColorDown = ColorYFuenteSchemaAntes.ColorFondoPanel
            ElseIf _bIsSelected Then
                fillColorUp = _fillColorSelected1
                fillColorDown = _fillColorSelected2
            ElseIf _bIsMouseDown Or _bIsKeyClicking Then
                fillColorUp = _fillColorMouseDown1
                fillColorDown = _fillColorMouseDown2
            ElseIf _bIsHoovering Then
                fillColorUp = _fillColorHoover1
                fillColorDown = _fillColorHoover2
            Else
                fillColorUp = _fillColor1
                fillColorDown = _fillColor2
            End If

            If Not Me.Enabled Then
                borderColor = Color.Gray
            Else
                borderColor = _borderColor
            End If

            ' Draw button
            If _dRadiusUpperCorners > 0 Or _dRadiusLowerCorners > 0 Then

                rCorners = New RoundedCornersDrawing()

                ' Insets the shape by the border width. Width 1 gives (0,0,W-1,H-1), width 2 gives
                ' (1,1,W-3,H-3), and width 0 gives (-1,-1,W+1,H+1).
                Dim rect As Rectangle = New Rectangle(_iBorderWidth - 1, _iBorderWidth - 1, Me.ClientRectangle.Width - (_iBorderWidth + _iBorderWidth - 1), Me.ClientRectangle.Height - (_iBorderWidth + _iBorderWidth - 1))

                graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

                If _iBorderWidth > 0 Then
                    ' Passes the same 2*w-1 pen width as the square path and shrinks each radius
                    ' by w-1 to match the inset; for example, w=3 with radius 8 gives pen 5 and
                    ' radius 6.
                    rCorners.DrawRectangle(graphics, rect, fillColorUp, _
                        fillColorDown, _fillGradientMode, borderColor, _
                        _iBorderWidth + (_iBorderWidth - 1), _dRadiusUpperCorners - (_iBorderWidth - 1), _dRadiusUpperCorners - (_iBorderWidth - 1), _dRadiusLowerCorners - (_iBorderWidth - 1), _dRadiusLowerCorners - (_iBorderWidth - 1))
                Else
                    ' With no border, the overload without a border color or width is used, and
                    ' the radii are passed unchanged.
                    rCorners.DrawRectangle(graphics, rect, fillColorUp, _
                        fillColorDown, _fillGradientMode, _dRadiusUpperCorners, _dRadiusUpperCorners, _dRadiusLowerCorners, _dRadiusLowerCorners)
                End If


                ' Focus rings are drawn only when they are enabled, the control is focused and no
                ' mouse or key press is in progress.
                If _bShowFocusedRectangle And _bIsFcoused And Not _bIsMouseDown And Not _bIsKeyClicking Then
                    Dim rectFocus As Rectangle = New Rectangle(_iBorderWidth - 1, _iBorderWidth - 1, Me.ClientRectangle.Width - (_iBorderWidth + _iBorderWidth - 1), Me.ClientRectangle.Height - (_iBorderWidth + _iBorderWidth - 1))
                    ' The outer ring uses the focus color at alpha 100 on the same rectangle as
                    ' the shape.
                    rCorners.DrawRectangle(graphics, rectFocus, Color.Transparent, Color.FromArgb(100, _focusedRectangleColor), 1, _dRadiusUpperCorners - 1, _dRadiusUpperCorners - 1, _dRadiusLowerCorners - 1, _dRadiusLowerCorners - 1)

                    ' The inner ring sits one pixel further in and uses alpha 200.
                    rectFocus = New Rectangle(_iBorderWidth, _iBorderWidth, Me.ClientRectangle.Width - (_iBorderWidth + _iBorderWidth + 1), Me.ClientRectangle.Height - (_iBorderWidth + _iBorderWidth + 1))
                    rCorners.DrawRectangle(graphics, rectFocus, Color.Transparent, Color.FromArgb(200, _focusedRectangleColor), 1, _dRadiusUpperCorners - 1, _dRadiusUpperCorners - 1, _dRadiusLowerCorners - 1, _dRadiusLowerCorners - 1)
                End If


            Else
                ' Created even when the width is zero; it is used only if the border is drawn, and
                ' it is disposed below.
                pen = New Pen(borderColor, CSng(_iBorderWidth + (_iBorderWidth - 1)))

                ' Hides the right border by pushing it one pixel past the client area. With W=100
                ' and no focus ring showing, the border spans x=0..100, so its right edge at x=100
                ' is clipped, and the fill widens by 1 to reach it.
                If _iBorderWidth > 0 And Not _bShowRightBorder And (Not _bIsFcoused Or _bIsMouseDown Or _bIsKeyClicking) Then iRightMenuSide = 1

                linearGradientBrush = New Drawing2D.LinearGradientBrush( _
                    New RectangleF(_iBorderWidth, _iBorderWidth, Me.ClientRectangle.Width - (_iBorderWidth + 1) + iRightMenuSide, Me.ClientRectangle.Height - (_iBorderWidth + 1)), _
                    fillColorUp, fillColorDown, _fillGradientMode)

                ' Filling the brush's own rectangle makes the gradient span exactly the filled
                ' area.
                graphics.FillRectangle(linearGradientBrush, linearGradientBrush.Rectangle)

                If _iBorderWidth > 0 Then
                    graphics.DrawRectangle(pen, 0, 0, Me.ClientRectangle.Width + iRightMenuSide - 1, Me.ClientRectangle.Height - 1)

                End If
                pen.Dispose()
                linearGradientBrush.Dispose()

                ' Square focus rings use the outer edge at alpha 100 and a ring one pixel inside
                ' at alpha 200, independent of border width.
                If _bShowFocusedRectangle And _bIsFcoused And Not _bIsMouseDown And Not _bIsKeyClicking Then
                    Using focusPenOuter As New Pen(Color.FromArgb(100, _focusedRectangleColor), 1)
                        graphics.DrawRectangle(focusPenOuter, 0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1)
                    End Using
                    Using focusPenInner As New Pen(Color.FromArgb(200, _focusedRectangleColor), 1)
                        graphics.DrawRectangle(focusPenInner, 1, 1, Me.ClientRectangle.Width - 3, Me.ClientRectangle.Height - 3)
                    End Using
                End If


            End If

        End If

        ' An enabled button, or a disabled one without a disabled image, shows ButtonImage; a
        ' disabled button with a disabled image shows that image instead.
        If Me.Enabled Or (Not Me.Enabled And _imgButtonImageDisabled Is Nothing) Then
            If Not _imgButtonImage Is Nothing Then
                ' Centers the image at its own size; a 100-wide client and a 32-wide image give x
                ' = 50-16 = 34.
                graphics.DrawImage(_imgButtonImage, CType(Me.ClientRectangle.Width / 2 - _imgButtonImage.Width / 2, Integer), CType(Me.ClientRectangle.Height / 2 - _imgButtonImage.Height / 2, Integer), _imgButtonImage.Width, _imgButtonImage.Height)
            End If
        ElseIf Not Me.Enabled And Not _imgButtonImageDisabled Is Nothing Then
            graphics.DrawImage(_imgButtonImageDisabled, CType(Me.ClientRectangle.Width / 2 - _imgButtonImageDisabled.Width / 2, Integer), CType(Me.ClientRectangle.Height / 2 - _imgButtonImageDisabled.Height / 2, Integer), _imgButtonImageDisabled.Width, _imgButtonImageDisabled.Height)
        End If

        ' The text is measured with ButtonFont and centered the same way as the image, drawn in
        ' gray when disabled and black otherwise.
        Dim sizeF As SizeF = graphics.MeasureString(_strButtonText, _buttonFont)

        If Not Me.Enabled Then
            graphics.DrawString(_strButtonText, _buttonFont, Brushes.Gray, CType(Me.ClientRectangle.Width / 2 - sizeF.Width / 2, Integer), CType(Me.ClientRectangle.Height / 2 - sizeF.Height / 2, Integer))
        Else
            graphics.DrawString(_strButtonText, _buttonFont, Brushes.Black, CType(Me.ClientRectangle.Width / 2 - sizeF.Width / 2, Integer), CType(Me.ClientRectangle.Height / 2 - sizeF.Height / 2, Integer))
        End If

    End Sub

#End Region

    ''' <summary>
    ''' ResizeRedraw invalidates the whole control on resize, since the gradient, border and
    ''' centered content all depend on the client size.
    ''' </summary>
    Public Sub New()
        ' Call the InitializeComponent function
        InitializeComponent()
        ' Avoid flickering due to resize
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        DoubleBuffered = True
    End Sub


End Class
