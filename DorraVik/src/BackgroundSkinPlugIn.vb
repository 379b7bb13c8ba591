' Keeps a list of rounded boxes for a control's background and paints them. BackgroundDefineBox
' computes five corner points from Margin, a top offset and an optional fixed height, and stores
' them with the other placement settings; BackgroundClear starts the list over. On paint,
' OnControlBackgroundPaint sets pixel units and anti-aliasing, and BackgroundDraw re-fits each
' stored box to the current control size and draws it. DibujarTextos runs last, so texts are drawn
' over the boxes.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports AlroVio
Public Class BackgroundSkinPlugIn
    Inherits BackgroundSkinBase
    Implements IControlBackgroundPaint


    ''' <summary>
    ''' Keyed "0", "1" and so on by the count at the time each box is added. It stays Nothing until
    ''' BackgroundClear or BackgroundDefineBox runs, and until then BackgroundDraw draws no box.
    ''' </summary>
    Private _dicBackgroundPoints As Dictionary(Of String, BackgroundInfo)
    ''' <summary>
    ''' Read when a box is defined and again on every paint for bottom-anchored Y values, so
    ''' changing it later moves those values but not the stored left edges.
    ''' </summary>
    Private _sMargin As Single = CSng(25)


    Public Property Margin() As Single
        Get
            ' Margin used by BackgroundDefineBox to set boxes at a margin distance from the lefttop and
            ' bottomright corners of the control.
            Return _sMargin
        End Get
        Set(ByVal Value As Single)
            _sMargin = Value
        End Set
    End Property

    Friend Sub OnControlBackgroundPaint(ByVal graphics As Graphics, ByVal controlSize As Size) Implements IControlBackgroundPaint.OnControlBackgroundPaint
        graphics.PageUnit = GraphicsUnit.Pixel
        graphics.SmoothingMode = SmoothingMode.AntiAlias

        ' The Background is painted in the order that it was defined

        BackgroundDraw(graphics, controlSize)
        DibujarTextos(graphics)

    End Sub

    Public Sub BackgroundClear()
        ' clear any previously defined background
        _dicBackgroundPoints = New Dictionary(Of String, BackgroundInfo)()

    End Sub


    ''' <summary>
    ''' Example: Margin 25, control 400x300 and lTop 10 give corners (25,35), (375,35), (375,275),
    ''' (25,275) and a closing point back at (25,35). With iFixedHeight 50 the bottom Y is 85
    ''' instead. iFixedBottom and iTopFromBottomMargin do not change these points; they are only
    ''' stored for BackgroundDraw.
    ''' </summary>
    Public Sub BackgroundDefineBox(ByVal bTieneHerramientas As Boolean, ByVal controlSize As Size, ByVal lTop As Integer, Optional ByVal iFixedHeight As Integer = -1, Optional ByVal iFixedBottom As Integer = 0, Optional ByVal iTopFromBottomMargin As Integer = -1)
        Dim bgInfo As BackgroundInfo
        Dim cornerpoint() As PointF
        Dim pTopLeft As PointF = New PointF()
        Dim pTopRight As PointF = New PointF()
        Dim pBottomRight As PointF = New PointF()
        Dim pBottomLeft As PointF = New PointF()
        Dim pEndToStartPoint As PointF = New PointF()

        ' called before painting each control to define background - default
        ' implementation is to define one Rectangle with corners inset by
        ' margin from the control edges.

        bgInfo = Nothing

        If _dicBackgroundPoints Is Nothing Then
            _dicBackgroundPoints = New Dictionary(Of String, BackgroundInfo)()
        End If


        pTopLeft = New PointF(_sMargin, _sMargin + lTop)
        pTopRight = New PointF(controlSize.Width - _sMargin, _sMargin + lTop)
        If iFixedHeight <= 0 Then
            pBottomRight = New PointF(controlSize.Width - _sMargin, controlSize.Height - _sMargin)
            pBottomLeft = New PointF(_sMargin, controlSize.Height - _sMargin)
        Else
            pBottomRight = New PointF(controlSize.Width - _sMargin, pTopLeft.Y + CSng(iFixedHeight))
            pBottomLeft = New PointF(_sMargin, pTopLeft.Y + CSng(iFixedHeight))

        End If
        ' The fifth point repeats the top-left corner so the outline closes on itself.
        pEndToStartPoint = New PointF(_sMargin, _sMargin + lTop)

        cornerpoint = New PointF() {pTopLeft, pTopRight, pBottomRight, pBottomLeft, pEndToStartPoint}
        bgInfo = New BackgroundInfo()
        bgInfo.Corners = cornerpoint
        bgInfo.FixedHeight = iFixedHeight
        bgInfo.FixedBottom = iFixedBottom
        bgInfo.TopFromBottomMargin = iTopFromBottomMargin

        _dicBackgroundPoints.Add(_dicBackgroundPoints.Count.ToString(), bgInfo)

    End Sub

    Private Sub BackgroundDraw(ByVal graphics As Graphics, ByVal controlSize As Size)
        Dim bgInfo As BackgroundInfo
        Dim roundcorner As RoundedCornersDrawing = Nothing
        Dim gradientBrush As LinearGradientBrush = Nothing
        Dim strKey As String
        If Not _dicBackgroundPoints Is Nothing Then
            For Each strKey In _dicBackgroundPoints.Keys
                ' Corners is an array of PointF, so the edits below change the stored points in
                ' place on every paint. The right edge mirrors corner 0's X, so width 500 with X
                ' 25 gives 475 and the right inset equals the left one.
                bgInfo = _dicBackgroundPoints.Item(strKey)

                ' corner 1 x updated to current window width
                bgInfo.Corners(1).X = controlSize.Width - bgInfo.Corners(0).X

                ' corner 2 x updated to current window width
                bgInfo.Corners(2).X = controlSize.Width - bgInfo.Corners(0).X
                ' A positive TopFromBottomMargin anchors the top edge to the bottom instead:
                ' height 300, Margin 25 and 40 put corners 0, 1 and 4 at Y 235, replacing the
                ' lTop-based value.
                If bgInfo.TopFromBottomMargin > 0 Then
                    bgInfo.Corners(0).Y = controlSize.Height - (_sMargin + bgInfo.TopFromBottomMargin)
                    bgInfo.Corners(1).Y = controlSize.Height - (_sMargin + bgInfo.TopFromBottomMargin)
                    bgInfo.Corners(4).Y = controlSize.Height - (_sMargin + bgInfo.TopFromBottomMargin)
                End If

                ' Without a fixed height the bottom follows the control: height 300, Margin 25 and
                ' FixedBottom 10 give Y 265. With a fixed height, the bottom is the possibly
                ' re-anchored top plus FixedHeight.
                If bgInfo.FixedHeight <= 0 Then
                    ' corner 2 y and Corner 3 y should be updated to current window height
                    bgInfo.Corners(2).Y = controlSize.Height - (_sMargin + bgInfo.FixedBottom)
                    bgInfo.Corners(3).Y = controlSize.Height - (_sMargin + bgInfo.FixedBottom)
                Else
                    bgInfo.Corners(2).Y = bgInfo.Corners(0).Y + bgInfo.FixedHeight
                    bgInfo.Corners(3).Y = bgInfo.Corners(0).Y + bgInfo.FixedHeight

                End If
                roundcorner = New RoundedCornersDrawing()
                roundcorner.DrawRounded4(graphics, bgInfo.Corners, ColorYFuenteSchemaAntes.ColorFondoBasicoCapaExternaDegradado1, ColorYFuenteSchemaAntes.ColorFondoBasicoCapaExternaDegradado1, LinearGradientMode.Vertical, ColorYFuenteSchemaAntes.ColorFondoBasicoCapaExternaBorde, ColorYFuenteSchemaAntes.AnchoFondoBasicoCapaExternaBorde, CDbl(ColorYFuenteSchemaAntes.DiametroFondoBasicoExternaIzquierda), CDbl(ColorYFuenteSchemaAntes.DiametroFondoBasicoExternaDericha))
                roundcorner.Clear()
                roundcorner = Nothing
            Next strKey

        End If
    End Sub

End Class
