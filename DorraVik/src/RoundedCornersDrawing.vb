' Fills a polygon with a linear gradient and optionally outlines it, with each corner replaced by
' a circular arc, using GDI+. Every public overload ends in the full DrawRounded4 (five points,
' one radius per corner) or DrawRounded (any points, one shared radius). Both store their
' arguments in instance fields and call the private DrawRounded. That builds an alternating list
' of edge lines and corner arcs, trims each edge and sizes each arc at its corner, appends the
' items to a GraphicsPath in list order, then fills and strokes it. The arguments travel through
' shared fields rather than parameters, so one call's values stay on the instance until the next
' call or Clear.
Imports System.Collections.Generic
Imports System.Drawing.Drawing2D
Imports System.Drawing


Public Class RoundedCornersDrawing
    Private _points() As PointF
    Private _dRadiusUpperLeft As Double = 0
    Private _dRadiusUpperRight As Double = 0
    Private _dRadiusLowerLeft As Double = 0
    Private _dRadiusLowerRight As Double = 0
    Private _dRadius As Double = 0
    ''' <summary>
    ''' Rebuilt on every draw. It holds line, arc, line, arc and so on in edge order, so even
    ''' indexes are RoundedCornersLine items and odd indexes are RoundedCornersArc items.
    ''' </summary>
    Private _lsCorners As System.Collections.Generic.List(Of RoundedCornersItem) = Nothing
    Private _fillColor1 As New Color()
    Private _fillColor2 As New Color()
    Private _linearGradientMode As LinearGradientMode = LinearGradientMode.Horizontal
    Private _borderColor As New Color()
    ''' <summary>
    ''' The outline is drawn only when this is 1 or more. Overloads without border arguments pass 0
    ''' and an empty Color, so they only fill.
    ''' </summary>
    Private _iBorderWidth As Integer = -1
    ''' <summary>
    ''' True picks one of the four per-corner radius fields by list position. False applies _dRadius
    ''' to every corner.
    ''' </summary>
    Private _bIs4Corners As Boolean = True
    ''' <summary>
    ''' Still referenced after drawing, until Clear or the next draw replaces it.
    ''' </summary>
    Private _graphics As Graphics = Nothing


    ''' <summary>
    ''' A single colour becomes a gradient whose two stops are the same colour, and a single radius
    ''' is copied to all four corners.
    ''' </summary>
    Public Sub DrawRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, ByVal color As Color, ByVal dRadius As Double)
        DrawRectangle(graphics, rectangle, color, color, LinearGradientMode.Horizontal, New Color(), 0, _
        dRadius, dRadius, dRadius, dRadius)
    End Sub

    Public Sub DrawRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, _
    ByVal color1 As Color, ByVal color2 As Color, ByVal linearGradientMode As LinearGradientMode, ByVal dRadius As Double)
        DrawRectangle(graphics, rectangle, color1, color2, linearGradientMode, New Color(), 0, _
        dRadius, dRadius, dRadius, dRadius)
    End Sub


    ''' <summary>
    ''' The left radius goes to the upper-left and lower-left corners, the right radius to
    ''' upper-right and lower-right. The full overload takes its radii in the order upper-left,
    ''' upper-right, lower-right, lower-left.
    ''' </summary>
    Public Sub DrawRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, ByVal color As Color, ByVal dRadiusLeft As Double, _
    ByVal dRadiusRight As Double)
        DrawRectangle(graphics, rectangle, color, color, LinearGradientMode.Horizontal, New Color(), 0, _
        dRadiusLeft, dRadiusRight, dRadiusRight, dRadiusLeft)
    End Sub

    Public Sub DrawRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, _
    ByVal color1 As Color, ByVal color2 As Color, ByVal linearGradientMode As LinearGradientMode, ByVal dRadiusLeft As Double, _
    ByVal dRadiusRight As Double)
        DrawRectangle(graphics, rectangle, color1, color2, linearGradientMode, New Color(), 0, _
        dRadiusLeft, dRadiusRight, dRadiusRight, dRadiusLeft)
    End Sub

    Public Sub DrawRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, ByVal color As Color, ByVal dRadiusUpperLeft As Double, _
    ByVal dRadiusUpperRight As Double, ByVal dRadiusLowerRight As Double, ByVal dRadiusLowerLeft As Double)
        DrawRectangle(graphics, rectangle, color, color, LinearGradientMode.Horizontal, New Color(), 0, _
        dRadiusUpperLeft, dRadiusUpperRight, dRadiusLowerRight, dRadiusLowerLeft)
    End Sub

    Public Sub DrawRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, _
    ByVal color1 As Color, ByVal color2 As Color, ByVal linearGradientMode As LinearGradientMode, ByVal dRadiusUpperLeft As Double, _
    ByVal dRadiusUpperRight As Double, ByVal dRadiusLowerRight As Double, ByVal dRadiusLowerLeft As Double)
        DrawRectangle(graphics, rectangle, color1, color2, linearGradientMode, New Color(), 0, _
        dRadiusUpperLeft, dRadiusUpperRight, dRadiusLowerRight, dRadiusLowerLeft)
    End Sub


    ''' <summary>
    ''' Same radius mapping as the fill-only overloads, but the border colour and width are passed
    ''' through instead of an empty colour and 0.
    ''' </summary>
    Public Sub DrawRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, ByVal fillColor As Color, _
    ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadius As Double)
        DrawRectangle(graphics, rectangle, fillColor, fillColor, LinearGradientMode.Horizontal, _
            borderColor, iBorderWidth, dRadius, dRadius, dRadius, dRadius)
    End Sub

    Public Sub DrawRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, ByVal fillColor1 As Color, ByVal fillColor2 As Color, _
    ByVal linearGradientMode As LinearGradientMode, ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadius As Double)
        DrawRectangle(graphics, rectangle, fillColor1, fillColor2, linearGradientMode, _
            borderColor, iBorderWidth, dRadius, dRadius, dRadius, dRadius)
    End Sub

    Public Sub DrawRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, ByVal fillColor As Color, _
    ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadiusLeft As Double, ByVal dRadiusRight As Double)
        DrawRectangle(graphics, rectangle, fillColor, fillColor, LinearGradientMode.Horizontal, _
            borderColor, iBorderWidth, dRadiusLeft, dRadiusRight, dRadiusRight, dRadiusLeft)
    End Sub

    Public Sub DrawRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, ByVal fillColor1 As Color, ByVal fillColor2 As Color, _
    ByVal linearGradientMode As LinearGradientMode, ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadiusLeft As Double, ByVal dRadiusRight As Double)
        DrawRectangle(graphics, rectangle, fillColor1, fillColor2, linearGradientMode, _
            borderColor, iBorderWidth, dRadiusLeft, dRadiusRight, dRadiusRight, dRadiusLeft)
    End Sub

    Public Sub DrawRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, ByVal fillColor As Color, _
    ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadiusUpperLeft As Double, ByVal dRadiusUpperRight As Double, _
    ByVal dRadiusLowerRight As Double, ByVal dRadiusLowerLeft As Double)
        DrawRectangle(graphics, rectangle, fillColor, fillColor, LinearGradientMode.Horizontal, _
            borderColor, iBorderWidth, dRadiusUpperLeft, dRadiusUpperRight, dRadiusLowerRight, dRadiusLowerLeft)
    End Sub

    ''' <summary>
    ''' Turns the rectangle into a closed five-point outline and hands it to the point-based
    ''' overload.
    ''' </summary>
    Public Sub DrawRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, ByVal fillColor1 As Color, ByVal fillColor2 As Color, _
    ByVal linearGradientMode As LinearGradientMode, ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadiusUpperLeft As Double, ByVal dRadiusUpperRight As Double, _
    ByVal dRadiusLowerRight As Double, ByVal dRadiusLowerLeft As Double)
        Dim points() As PointF = Nothing

        ' The order is top-left, top-right, bottom-right, bottom-left, then top-left again.
        ' Repeating the first point makes FillList add an arc for the closing corner. This order
        ' is also what lets CalculateSquare map list positions 2, 4, 6 and 8 to the upper-right,
        ' lower-right, lower-left and upper-left radii.
        points = New PointF() {New PointF(rectangle.X, rectangle.Y), _
        New PointF(rectangle.X + rectangle.Width, rectangle.Y), _
        New PointF(rectangle.X + rectangle.Width, rectangle.Y + rectangle.Height), _
        New PointF(rectangle.X, rectangle.Y + rectangle.Height), _
        New PointF(rectangle.X, rectangle.Y)}

        DrawRounded4(graphics, points, fillColor1, fillColor2, linearGradientMode, borderColor, iBorderWidth, _
        dRadiusUpperLeft, dRadiusUpperRight, dRadiusLowerRight, dRadiusLowerLeft)
    End Sub

    ''' <summary>
    ''' These overloads take caller-supplied points, so the corner names match only if the points
    ''' run in the order DrawRectangle builds them.
    ''' </summary>
    Public Sub DrawRounded4(ByVal graphics As Graphics, ByVal points() As PointF, ByVal color As Color, ByVal dRadius As Double)

        DrawRounded4(graphics, points, color, color, LinearGradientMode.Horizontal, New Color(), 0, _
                dRadius, dRadius, dRadius, dRadius)
    End Sub

    Public Sub DrawRounded4(ByVal graphics As Graphics, ByVal points() As PointF, _
   ByVal color1 As Color, ByVal color2 As Color, _
   ByVal linearGradientMode As LinearGradientMode, ByVal dRadius As Double)
        DrawRounded4(graphics, points, color1, color2, linearGradientMode, New Color(), 0, _
       dRadius, dRadius, dRadius, dRadius)
    End Sub

    Public Sub DrawRounded4(ByVal graphics As Graphics, ByVal points() As PointF, ByVal color As Color, ByVal dRadiusLeft As Double, _
    ByVal dRadiusRight As Double)
        DrawRounded4(graphics, points, color, color, LinearGradientMode.Horizontal, New Color(), 0, _
            dRadiusLeft, dRadiusRight, dRadiusRight, dRadiusLeft)
    End Sub

    Public Sub DrawRounded4(ByVal graphics As Graphics, ByVal points() As PointF, _
    ByVal color1 As Color, ByVal color2 As Color, _
    ByVal linearGradientMode As LinearGradientMode, ByVal dRadiusLeft As Double, ByVal dRadiusRight As Double)
        DrawRounded4(graphics, points, color1, color2, linearGradientMode, New Color(), 0, _
           dRadiusLeft, dRadiusRight, dRadiusRight, dRadiusLeft)
    End Sub

    Public Sub DrawRounded4(ByVal graphics As Graphics, ByVal points() As PointF, ByVal color As Color, ByVal dRadiusUpperLeft As Double, _
   ByVal dRadiusUpperRight As Double, ByVal dRadiusLowerRight As Double, ByVal dRadiusLowerLeft As Double)
        DrawRounded4(graphics, points, color, color, LinearGradientMode.Horizontal, New Color(), 0, _
            dRadiusUpperLeft, dRadiusUpperRight, dRadiusLowerRight, dRadiusLowerLeft)
    End Sub

    Public Sub DrawRounded4(ByVal graphics As Graphics, ByVal points() As PointF, ByVal color1 As Color, ByVal color2 As Color, _
   ByVal linearGradientMode As LinearGradientMode, ByVal dRadiusUpperLeft As Double, ByVal dRadiusUpperRight As Double, _
   ByVal dRadiusLowerRight As Double, ByVal dRadiusLowerLeft As Double)
        DrawRounded4(graphics, points, color1, color2, linearGradientMode, New Color(), 0, _
                dRadiusUpperLeft, dRadiusUpperRight, dRadiusLowerRight, dRadiusLowerLeft)
    End Sub

    Public Sub DrawRounded4(ByVal graphics As Graphics, ByVal points() As PointF, ByVal fillColor As Color, _
    ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadius As Double)
        DrawRounded4(graphics, points, fillColor, fillColor, LinearGradientMode.Horizontal, _
            borderColor, iBorderWidth, dRadius, dRadius, dRadius, dRadius)
    End Sub

    Public Sub DrawRounded4(ByVal graphics As Graphics, ByVal points() As PointF, ByVal fillColor1 As Color, ByVal fillColor2 As Color, _
   ByVal linearGradientMode As LinearGradientMode, ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadius As Double)
        DrawRounded4(graphics, points, fillColor1, fillColor2, linearGradientMode, _
            borderColor, iBorderWidth, dRadius, dRadius, dRadius, dRadius)
    End Sub

    Public Sub DrawRounded4(ByVal graphics As Graphics, ByVal points() As PointF, ByVal fillColor As Color, _
    ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadiusLeft As Double, ByVal dRadiusRight As Double)
        DrawRounded4(graphics, points, fillColor, fillColor, LinearGradientMode.Horizontal, _
            borderColor, iBorderWidth, dRadiusLeft, dRadiusRight, dRadiusRight, dRadiusLeft)
    End Sub

    Public Sub DrawRounded4(ByVal graphics As Graphics, ByVal points() As PointF, ByVal fillColor1 As Color, ByVal fillColor2 As Color, _
    ByVal linearGradientMode As LinearGradientMode, ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadiusLeft As Double, _
    ByVal dRadiusRight As Double)
        DrawRounded4(graphics, points, fillColor1, fillColor2, linearGradientMode, _
            borderColor, iBorderWidth, dRadiusLeft, dRadiusRight, dRadiusRight, dRadiusLeft)
    End Sub

    Public Sub DrawRounded4(ByVal graphics As Graphics, ByVal points() As PointF, ByVal fillColor As Color, _
   ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadiusUpperLeft As Double, _
   ByVal dRadiusUpperRight As Double, ByVal dRadiusLowerRight As Double, ByVal dRadiusLowerLeft As Double)
        DrawRounded4(graphics, points, fillColor, fillColor, LinearGradientMode.Horizontal, _
            borderColor, iBorderWidth, dRadiusUpperLeft, dRadiusUpperRight, dRadiusLowerRight, dRadiusLowerLeft)
    End Sub

    Public Sub DrawRounded4(ByVal graphics As Graphics, ByVal points() As PointF, ByVal fillColor1 As Color, ByVal fillColor2 As Color, _
    ByVal linearGradientMode As LinearGradientMode, ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadiusUpperLeft As _
    Double, ByVal dRadiusUpperRight As Double, ByVal dRadiusLowerRight As Double, ByVal dRadiusLowerLeft As Double)
        ' Requires exactly five points (upper bound 4). Their positions are not checked, so any
        ' five points pass.
        If points.GetUpperBound(0) <> 4 Then
            Throw New Exception("The points defined is not a square")
        End If

        ' Fields, not parameters, carry these values into DrawRounded and the helpers it calls.
        _graphics = graphics
        _points = points
        _fillColor1 = fillColor1
        _fillColor2 = fillColor2
        _linearGradientMode = linearGradientMode
        _borderColor = borderColor
        _iBorderWidth = iBorderWidth
        _dRadiusUpperLeft = dRadiusUpperLeft
        _dRadiusUpperRight = dRadiusUpperRight
        _dRadiusLowerLeft = dRadiusLowerLeft
        _dRadiusLowerRight = dRadiusLowerRight
        _bIs4Corners = True

        DrawRounded()
    End Sub

    ''' <summary>
    ''' Accepts any number of points with one radius for every corner and no count check. If the
    ''' last point equals the first, the closing corner is rounded as well; otherwise the two ends
    ''' stay sharp.
    ''' </summary>
    Public Sub DrawRounded(ByVal graphics As Graphics, ByVal points() As PointF, _
            ByVal fillColor1 As Color, ByVal fillColor2 As Color, _
            ByVal linearGradientMode As LinearGradientMode, ByVal borderColor As Color, ByVal iBorderWidth As Integer, ByVal dRadius As Double)
        _graphics = graphics
        _points = points
        _fillColor1 = fillColor1
        _fillColor2 = fillColor2
        _linearGradientMode = linearGradientMode
        _borderColor = borderColor
        _iBorderWidth = iBorderWidth
        _dRadius = dRadius
        _bIs4Corners = False

        DrawRounded()
    End Sub

    ''' <summary>
    ''' Drops the Graphics and points held since the last draw. The colours, radii and corner list
    ''' keep their values.
    ''' </summary>
    Public Sub Clear()
        _graphics = Nothing
        _points = Nothing
    End Sub


    Private Sub DrawRounded()
        Dim path As New System.Drawing.Drawing2D.GraphicsPath()
        Dim linearGradientBrush As LinearGradientBrush = Nothing
        Dim pen As Pen = Nothing

        Try
        ' A new list each draw keeps items from an earlier call out of this path.
        _lsCorners = New List(Of RoundedCornersItem)()

        FillList()
        CalculateSquare(path)

        path.CloseFigure()
        ' The gradient spans the bounds of the rounded path, not of the original points.
        linearGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(path.GetBounds(), _
            _fillColor1, _fillColor2, _linearGradientMode)

        _graphics.FillPath(linearGradientBrush, path)
        linearGradientBrush.Dispose()

        ' Widths of 0 or less, including the default -1, skip the outline.
        If (_iBorderWidth >= 1) Then
            pen = New Pen(_borderColor, _iBorderWidth)
            _graphics.DrawPath(pen, path)
            pen.Dispose()
        End If
        Finally
            If linearGradientBrush IsNot Nothing Then linearGradientBrush.Dispose()
            If pen IsNot Nothing Then pen.Dispose()
            path.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Builds one line per pair of consecutive points, each followed by an arc for the corner it
    ''' ends at. A closed five-point rectangle gives eight items, L A L A L A L A. If the last point
    ''' differs from the first, there are seven items ending with a line.
    ''' </summary>
    Private Sub FillList()
        Dim start As New PointF(_points(0).X, _points(0).Y)
        Dim i As Integer = 0
        Dim index As Integer = 0

        For i = 1 To _points.Length - 1
            Dim line As New RoundedCornersLine()
            _lsCorners.Add(line)

            line.X1 = _points(index).X
            line.Y1 = _points(index).Y
            index += 1
            line.X2 = _points(index).X
            line.Y2 = _points(index).Y

            ' Every edge except the last always has a next edge, so its corner always gets an arc.
            If Not (i = _points.Length() - 1) Then
                Dim arc As New RoundedCornersArc()
                _lsCorners.Add(arc)
            Else
                ' The last edge gets an arc only when the outline closes on its first point,
                ' because only then is there a corner joining it back to edge 0.
                If (start.X = _points(index).X And start.Y = _points(index).Y) Then
                    Dim arc2 As New RoundedCornersArc()
                    _lsCorners.Add(arc2)
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Walks the list two items at a time, taking a line, the arc after it and the following line,
    ''' and rounds that corner. Afterwards it appends every item to the path in list order.
    ''' </summary>
    Private Sub CalculateSquare(ByVal path As GraphicsPath)
        Dim i As Integer = 0
        Dim line1 As RoundedCornersLine = Nothing
        Dim line2 As RoundedCornersLine = Nothing
        Dim arc As RoundedCornersArc = Nothing

        Do While (i < _lsCorners.Count)
            line1 = CType(_lsCorners(i), RoundedCornersLine)

            i += 1
            ' An open list ends on a line, so its final edge has no following arc and the walk
            ' stops there.
            If i = _lsCorners.Count Then
                Exit Do
            End If

            arc = CType(_lsCorners(i), RoundedCornersArc)

            i += 1
            If (i = _lsCorners.Count) Then
                line2 = CType(_lsCorners(0), RoundedCornersLine)
            Else
                line2 = CType(_lsCorners(i), RoundedCornersLine)
            End If

            If _bIs4Corners Then
                ' Here i is the index of line2. With eight items, 2 is the top/right corner, 4 is
                ' right/bottom, 6 is bottom/left, and 8 (wrapped) is left/top. A zero radius skips
                ' the corner: both lines keep their original end points and that arc's values are
                ' never set.
                Select Case i
                    Case 2
                        If _dRadiusUpperRight = 0 Then
                            Continue Do
                        Else
                            CalculateRoundLines(line1, line2, arc, _dRadiusUpperRight)
                        End If
                        Exit Select
                    Case 4
                        If _dRadiusLowerRight = 0 Then
                            Continue Do
                        Else
                            CalculateRoundLines(line1, line2, arc, _dRadiusLowerRight)
                        End If
                        Exit Select
                    Case 6
                        If _dRadiusLowerLeft = 0 Then
                            Continue Do
                        Else
                            CalculateRoundLines(line1, line2, arc, _dRadiusLowerLeft)
                        End If
                        Exit Select
                    Case 8
                        If (_dRadiusUpperLeft = 0) Then
                            Continue Do
                        Else
                            CalculateRoundLines(line1, line2, arc, _dRadiusUpperLeft)
                        End If
                        Exit Select
                End Select
            Else
                ' Every corner uses the same radius here, with no test for zero.
                CalculateRoundLines(line1, line2, arc, _dRadius)
            End If
        Loop

        ' List order puts each edge directly before its corner arc, so consecutive path segments
        ' share end points.
        For i = 0 To _lsCorners.Count - 1
            _lsCorners(i).AddToPath(path)
        Next
    End Sub

    ''' <summary>
    ''' f1 points from the corner back along line1, f2 points from the corner along line2, and alfa
    ''' is the signed angle between them. For a top edge (0,0)-(100,0) meeting a right edge
    ''' (100,0)-(100,50): f1 = π, f2 = π/2, alfa = -π/2. Only the original coordinates are read,
    ''' never the trimmed ones. So although each line is shared by two corners, the order in which
    ''' corners are processed does not change the result.
    ''' </summary>
    Private Sub CalculateRoundLines(ByVal line1 As RoundedCornersLine, ByVal line2 As RoundedCornersLine, ByVal arc As RoundedCornersArc, ByVal dRadius As Double)
        Dim f1 As Double = Math.Atan2(line1.Y1 - line1.Y2, line1.X1 - line1.X2)
        Dim f2 As Double = Math.Atan2(line2.Y2 - line2.Y1, line2.X2 - line2.X1)
        Dim alfa As Double = f2 - f1

        AddWithArc(line1, line2, arc, f1, f2, alfa, dRadius)
    End Sub

    ''' <summary>
    ''' Moves line1's end and line2's start to the points where a circle of the given radius touches
    ''' both edges, and fills the arc with that circle's bounds and angles.
    ''' </summary>
    Private Sub AddWithArc(ByVal line1 As RoundedCornersLine, ByVal line2 As RoundedCornersLine, ByVal arc As RoundedCornersArc, _
    ByVal f1 As Double, ByVal f2 As Double, ByVal alfa As Double, ByVal dRadius As Double)

        Dim length1 As Double, length2 As Double, tan As Double
        Dim _tan As Double
        Dim corner As PointF
        Dim angle1 As Double, angle2 As Double, cangle As Double

        ' this works always with positive tan
        tan = dRadius / Math.Tan(alfa / 2)
        ' tan is the distance from the corner to each tangent point, with a sign that follows
        ' alfa. In the example with r = 10, tan(alfa/2) = -1, so tan = -10.
        length1 = Math.Sqrt(Math.Pow(line1.X1 - line1.X2, 2.0) + Math.Pow(line1.Y1 - line1.Y2, 2.0))
        length2 = Math.Sqrt(Math.Pow(line2.X1 - line2.X2, 2.0) + Math.Pow(line2.Y1 - line2.Y2, 2.0))
        ' _tan is the radius actually drawn. It stays dRadius unless the distance is clamped
        ' below.
        _tan = dRadius

        ' Each edge is trimmed by at most half its length, so two rounded corners on one edge meet
        ' in the middle instead of crossing. Both branches shrink the radius to fit:
        ' edges of 100 and 30 at a right angle with r = 20 give tan = 15 and radius 15.
        If Math.Abs(tan) > length1 / 2 Or Math.Abs(tan) > length2 / 2 Then
            ' The sign of tan is kept so the later branch on tan > 0 still picks the right
            ' direction. The radius is then recomputed from the shortened distance.
            If (tan < 0) Then
                tan = -Math.Min(length1 / 2, length2 / 2)
                _tan = tan * Math.Tan(alfa / 2)
            Else
                tan = Math.Min(length1 / 2, length2 / 2)
                _tan = tan * Math.Tan(alfa / 2)
            End If
        End If

        'New points
        line1.NewX2 = line1.X2 + Math.Abs(tan) * Math.Cos(f1)
        ' line1's end moves back toward its start, and line2's start moves forward, each by |tan|.
        ' In the example these become (90,0) and (100,10).
        line1.NewY2 = line1.Y2 + Math.Abs(tan) * Math.Sin(f1)
        line2.NewX1 = line2.X1 + Math.Abs(tan) * Math.Cos(f2)
        line2.NewY1 = line2.Y1 + Math.Abs(tan) * Math.Sin(f2)

        ' angle1 is the bisector of the corner, and length1 is reused as the distance from the
        ' corner to the arc centre, r / sin(alfa/2). In the example that is 3π/4 and -14.14.
        angle1 = f1 + alfa / 2
        length1 = _tan / Math.Sin(alfa / 2)

        corner = New PointF()

        ' For the negative tan in the example, subtracting gives centre (100 - 10, 0 + 10) =
        ' (90,10).
        If (tan > 0) Then
            corner.X = line1.X2 + length1 * Math.Cos(angle1)
            corner.Y = line1.Y2 + length1 * Math.Sin(angle1)
        Else
            corner.X = line1.X2 - length1 * Math.Cos(angle1)
            corner.Y = line1.Y2 - length1 * Math.Sin(angle1)
        End If

        ' The arc's start and end angles are measured from the centre to the two tangent points.
        ' In the example they are -π/2 and 0, a sweep of π/2.
        angle1 = Math.Atan2(line1.NewY2 - corner.Y, line1.NewX2 - corner.X)
        angle2 = Math.Atan2(line2.NewY1 - corner.Y, line2.NewX1 - corner.X)
        cangle = angle1
        alfa = angle2 - angle1

        ' Wraps the sweep into -π..π so the arc takes the short way round. A start of 170° and an
        ' end of -170° give -340°, which becomes 20°.
        If alfa > Math.PI Then
            alfa = -(2 * Math.PI - alfa)
        ElseIf alfa < -Math.PI Then
            alfa = 2 * Math.PI + alfa
        End If

        ' The circle's bounding square around the centre, with the angles converted to degrees.
        ' The example gives X 80, Y 0, size 20, start -90 and sweep 90.
        arc.X = corner.X - _tan
        arc.Y = corner.Y - _tan
        arc.Width = _tan * 2
        arc.Height = _tan * 2
        arc.StartAngle = cangle * (180 / Math.PI)
        arc.SweepAngle = alfa * (180 / Math.PI)
    End Sub
End Class

''' <summary>
''' One edge of the outline. It keeps its original end points plus trimmed copies that AddWithArc
''' moves to the arcs' tangent points.
''' </summary>
Friend Class RoundedCornersLine
    Inherits RoundedCornersItem

    Public Sub New()
    End Sub ' New 


    Private _x1 As Double
    Private _y1 As Double
    Private _x2 As Double
    Private _y2 As Double
    Private _newX1 As Double
    Private _newY1 As Double
    Private _newX2 As Double
    Private _newY2 As Double

    ''' <summary>
    ''' Setting an original coordinate also resets its trimmed copy, so a freshly filled line starts
    ''' untrimmed. Trimmed values must be set after the originals or they are overwritten.
    ''' </summary>
    Public Property X1() As Double
        Get
            Return _x1
        End Get
        Set(ByVal value As Double)
            _x1 = value
            _newX1 = value
        End Set
    End Property

    Public Property Y1() As Double
        Get
            Return _y1
        End Get
        Set(ByVal value As Double)
            _y1 = value
            _newY1 = value
        End Set
    End Property

    Public Property X2() As Double
        Get
            Return _x2
        End Get
        Set(ByVal value As Double)
            _x2 = value
            _newX2 = value
        End Set
    End Property

    Public Property Y2() As Double
        Get
            Return _y2
        End Get
        Set(ByVal value As Double)
            _y2 = value
            _newY2 = value
        End Set
    End Property

    Public Property NewX1() As Double
        Get
            Return _newX1
        End Get
        Set(ByVal value As Double)
            _newX1 = value
        End Set
    End Property

    Public Property NewY1() As Double
        Get
            Return _newY1
        End Get
        Set(ByVal value As Double)
            _newY1 = value
        End Set
    End Property

    Public Property NewX2() As Double
        Get
            Return _newX2
        End Get
        Set(ByVal value As Double)
            _newX2 = value
        End Set
    End Property

    Public Property NewY2() As Double
        Get
            Return _newY2
        End Get
        Set(ByVal value As Double)
            _newY2 = value
        End Set
    End Property


    ''' <summary>
    ''' Adds the trimmed segment only if it is longer than 0.01. When two clamped corners each take
    ''' half of an edge, for example 15 from each end of an edge of 30, the segment shrinks to
    ''' nothing and the two arcs meet directly. Coordinates are narrowed to Single for
    ''' GraphicsPath.AddLine.
    ''' </summary>
    Public Overrides Sub AddToPath(ByVal path As GraphicsPath)
        If (Math.Sqrt(Math.Pow(NewX1 - NewX2, 2.0) + Math.Pow(NewY1 - NewY2, 2.0)) > 0.01) Then
            path.AddLine(CSng(NewX1), CSng(NewY1), CSng(NewX2), CSng(NewY2))
        End If
    End Sub
End Class
