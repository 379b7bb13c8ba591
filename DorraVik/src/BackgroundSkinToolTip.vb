' Paints a tooltip's background from scheme values. It draws a solid one-pixel frame with a
' half-transparent one inside it, then either a shape with a notch for a close mark or a plain
' rectangle, each optionally overlaid with a faint tint. When closing is allowed, an "X" is drawn
' in the top-right corner and the size of the area around it is saved in CerrarWidth and
' CerrarHeight. The two-argument paint call passes Color.Transparent, which skips the tint.
' DibujarTextos runs after the background.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports AlroVio
Public Class BackgroundSkinToolTip
    Inherits BackgroundSkinBase
    Implements IToolTipBackgroundPaint

#Region "Declaraciones"
    ''' <summary>
    ''' Chooses, on each paint, between the notched shape with the close mark and the plain
    ''' rectangle.
    ''' </summary>
    Private _bPermiteCerrar As Boolean = True
    ''' <summary>
    ''' Both stay -1 until a paint with PermiteCerrar on, and they are not reset when closing is
    ''' later turned off.
    ''' </summary>
    Private _iCerrarHeight As Integer = -1
    Private _iCerrarWidth As Integer = -1

#End Region

#Region "Propiedades"

    Public Property PermiteCerrar() As Boolean Implements IToolTipBackgroundPaint.PermiteCerrar
        Get
            Return _bPermiteCerrar
        End Get
        Set(ByVal Value As Boolean)
            _bPermiteCerrar = Value
        End Set
    End Property

    Public ReadOnly Property CerrarHeight() As Integer Implements IToolTipBackgroundPaint.CerrarHeight
        Get
            Return _iCerrarHeight
        End Get
    End Property

    Public ReadOnly Property CerrarWidth() As Integer Implements IToolTipBackgroundPaint.CerrarWidth
        Get
            Return _iCerrarWidth
        End Get
    End Property

#End Region

#Region "Metodos"

    Friend Overloads Sub OnToolTipBackgroundPaint(ByVal graphics As Graphics, ByVal clientRectangle As Rectangle, ByVal tientColor As Color) Implements IToolTipBackgroundPaint.OnToolTipBackgroundPaint
        ' Paint the background of the control (using the current size)

        ' the surface we are going to paint on
        graphics.PageUnit = GraphicsUnit.Pixel
        graphics.SmoothingMode = SmoothingMode.AntiAlias
        BackgroundDraw(graphics, clientRectangle, tientColor)
        DibujarTextos(graphics)

    End Sub

    Friend Overloads Sub OnToolTipBackgroundPaint(ByVal graphics As Graphics, ByVal clientRectangle As Rectangle) Implements IToolTipBackgroundPaint.OnToolTipBackgroundPaint
        ' Transparent means BackgroundDraw adds no tint layer.
        OnToolTipBackgroundPaint(graphics, clientRectangle, Color.Transparent)
    End Sub

#Region "Draw Background"

    Private Sub BackgroundDraw(ByVal graphics As Graphics, ByVal clientRectangle As Rectangle, ByVal tientColor As Color)
        Dim bordes As Integer = -1
        Dim lineasLejanas As Integer = -1
        Dim lineasCercanas As Integer = -1
        Dim linePen As Pen = Nothing
        Dim pointCorners() As PointF = Nothing
        Dim rectFondo As Rectangle = Nothing
        Dim sizeCerrar As SizeF = New SizeF()
        Dim roundCorner As RoundedCornersDrawing

        bordes = ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCerrar
        ' Convert.ToInt32 rounds halves to even, so a width of 3 gives 2 and a width of 5 also
        ' gives 2.
        lineasLejanas = _
         Convert.ToInt32(ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaInterna / 2.0)
        lineasCercanas = Convert.ToInt32(ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaExternaBorde / 2.0)

        linePen = New Pen(ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternalBorde, 1)
        ' The -1 and -3 sizes keep the one-pixel lines inside the client area, since DrawRectangle
        ' covers width plus one pixels. The second frame sits one pixel in, at alpha 127.
        graphics.DrawRectangle(linePen, 0, 0, clientRectangle.Width - 1, clientRectangle.Height - 1)
        linePen.Dispose()
        linePen = New Pen(Color.FromArgb(127, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternalBorde), 1)
        graphics.DrawRectangle(linePen, 1, 1, clientRectangle.Width - 3, clientRectangle.Height - 3)
        linePen.Dispose()
        If _bPermiteCerrar Then
            sizeCerrar = graphics.MeasureString("X", ColorYFuenteSchemaAntes.FuenteToolTipCerrar)
            ' Example: bordes 4 and an "X" measuring 10x14 put the mark at x = width - 14, y = 4.
            graphics.DrawString("X", ColorYFuenteSchemaAntes.FuenteToolTipCerrar, ColorYFuenteSchemaAntes.FuentePantallasCerrarPincel, clientRectangle.Width - (sizeCerrar.Width + bordes), bordes)


            ' Same example: width (10 - 1) + 8 = 17 and height 14 + 4 + 2 = 20. The outline below
            ' repeats these expressions for its notch.
            _iCerrarWidth = Convert.ToInt32((sizeCerrar.Width - 1) + (bordes * 2))
            _iCerrarHeight = Convert.ToInt32(sizeCerrar.Height + (bordes + (bordes / 2.0)))

            ' With width 200, height 100 and lineasLejanas 2, the points are (2,2), (183,2),
            ' (183,20), (197,20), (197,97), (2,97) and back to (2,2), cutting the close area out
            ' of the top-right corner.
            pointCorners = New PointF() {New PointF(lineasLejanas, lineasLejanas), _
             New PointF(clientRectangle.Width - ((sizeCerrar.Width - 1) + (bordes * 2)), lineasLejanas), _
             New PointF(clientRectangle.Width - ((sizeCerrar.Width - 1) + (bordes * 2)), Convert.ToInt32(sizeCerrar.Height + (bordes + (bordes / 2.0)))), _
             New PointF(clientRectangle.Width - (lineasLejanas + 1), Convert.ToInt32(sizeCerrar.Height + (bordes + (bordes / 2.0)))), _
             New PointF(clientRectangle.Width - (lineasLejanas + 1), clientRectangle.Height - (lineasLejanas + 1)), _
             New PointF(lineasLejanas, clientRectangle.Height - (lineasLejanas + 1)), _
             New PointF(lineasLejanas, lineasLejanas)}

            roundCorner = New RoundedCornersDrawing
            roundCorner.DrawRounded(graphics, pointCorners, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado1, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPantallasBasicoCapaExterna, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaBorde, lineasCercanas, CDbl(ColorYFuenteSchemaAntes.DiametroFondoPantallasBasicoExterna))
            ' The tint repeats the same shape at alpha 10 over the first fill, so only a slight
            ' colour shift shows.
            If Not tientColor = Color.Transparent Then
                roundCorner.DrawRounded(graphics, pointCorners, Color.FromArgb(10, tientColor), Color.FromArgb(10, tientColor), ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPantallasBasicoCapaExterna, Color.FromArgb(10, tientColor), lineasCercanas, CDbl(ColorYFuenteSchemaAntes.DiametroFondoPantallasBasicoExterna))

            End If
        Else

            ' Inset by lineasLejanas on each side; the extra 1 taken from width and height matches
            ' the -1 offsets used for the notched outline.
            rectFondo = New Rectangle(clientRectangle.Top + lineasLejanas, _
             clientRectangle.Left + lineasLejanas, _
             clientRectangle.Width - ((lineasLejanas * 2) + 1), _
             clientRectangle.Height - ((lineasLejanas * 2) + 1))

            roundCorner = New RoundedCornersDrawing
            roundCorner.DrawRectangle(graphics, rectFondo, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado1, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPantallasBasicoCapaExterna, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaBorde, lineasCercanas, CDbl(ColorYFuenteSchemaAntes.DiametroFondoPantallasBasicoExterna))
            If Not tientColor = Color.Transparent Then
                roundCorner.DrawRectangle(graphics, rectFondo, Color.FromArgb(10, tientColor), Color.FromArgb(10, tientColor), ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPantallasBasicoCapaExterna, Color.FromArgb(10, tientColor), lineasCercanas, CDbl(ColorYFuenteSchemaAntes.DiametroFondoPantallasBasicoExterna))

            End If


        End If


    End Sub

#End Region

#End Region

End Class
