' Paints a notebook-style background behind a control. It draws a rounded translucent page box,
' spiral images down the left edge, horizontal ruled lines spaced by the grid header and row
' heights, and a red vertical margin line. It can also draw a separator strip for a navigation
' area on the right and a lower box. OnControlBackgroundPaint sets pixel units and antialiasing,
' runs BackgroundDraw, then draws the inherited texts. The page box corners are built once and
' later only their right and bottom coordinates follow the control size. Margins, grid heights and
' navigation visibility are read on every paint, so changes show on the next repaint.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Text

''' <summary>Le ayuda a preparar la Aparencia gráfica en el Control UserControls y también en los Formularios de tipo Modal (BaseFormMantenimientoModal)</summary>
''' <remarks>Es muy recomendable, no tan necesario, poner en las propiedades del UserControl la propiedad Padin a Cero (Padding = 0; 0; 0; 0), no obligatorio. </remarks>
Public Class BackgroundSkinCuaderno
    Inherits BackgroundSkinBase
    Implements IControlBackgroundPaint

#Region "Notebook Constantes"
    ''' <summary>
    ''' Evaluates to 256. BackgroundDraw uses it as the reserved right-hand width whenever the
    ''' navigation area is shown.
    ''' </summary>
    Const CBN_NavegacionAreaWidth As Integer = 251 + 5
#End Region

#Region " Campos "
    ''' <summary>
    ''' Five corners of the page box, with the fifth repeating the first so the outline closes. It
    ''' stays Nothing until the first paint creates it.
    ''' </summary>
    Private _pfBackgroundNoteBook() As PointF = Nothing
    ''' <summary>
    ''' Left, right and bottom inset of the page box. The box top sits at this value plus 30, which
    ''' is 55 by default.
    ''' </summary>
    Private _iMargin As Integer = 25
    Private _bNavegacionAreaMostrado As Boolean = True

    ''' <summary>
    ''' BackgroundDraw overwrites this on every paint with 256 or 0, so the initial 251 only holds
    ''' before the first paint.
    ''' </summary>
    Private _iNotebookNavegacionWidth As Integer = 251
    Private _iNotebookRedLineMargin As Integer = 300
    ''' <summary>
    ''' With the default 25 margin, the page box bottom lands at Height - 70 and the lower box spans
    ''' Height - 45 to Height - 25, making it 20 pixels tall.
    ''' </summary>
    Private _iNotebookLowerMargin As Integer = 10 + 35
    ''' <summary>
    ''' With the defaults, the first ruled line is at y 116, the next at 156, and the rest every
    ''' 38+... rather every 35 pixels after that, set by _iGridAlturaCampo.
    ''' </summary>
    Private _iGridAlturaCabecera As Integer = 39
    Private _iGridAlturaCampo As Integer = 35

#End Region

#Region " Métodos "

    ''' <summary>
    ''' Background shapes are drawn first so the texts from DibujarTextos land on top of them.
    ''' </summary>
    Friend Sub OnControlBackgroundPaint(ByVal graphics As System.Drawing.Graphics, ByVal controlSize As System.Drawing.Size) Implements IControlBackgroundPaint.OnControlBackgroundPaint

        graphics.PageUnit = System.Drawing.GraphicsUnit.Pixel
        graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        BackgroundDraw(graphics, controlSize)
        DibujarTextos(graphics)

    End Sub


#Region "Gestiones de Tamaños en el Tamaño Grid Entradas"

    ''' <summary>Máxima Altura de Cabecera de los Grid de Entradas de Datos (incluyendo Padding). Por defecto: 39.</summary>
    Public Property GridAlturaCabecera() As Integer
        Get
            Return Me._iGridAlturaCabecera
        End Get
        Set(ByVal value As Integer)
            Me._iGridAlturaCabecera = value
        End Set
    End Property

    ''' <summary>Máxima Altura de los Campos o Filas de los Grid de Entradas de Datos (incluyendo Padding). Por defecto: 35.</summary>
    Public Property GridAlturaCampo() As Integer
        Get
            Return Me._iGridAlturaCampo
        End Get
        Set(ByVal value As Integer)
            Me._iGridAlturaCampo = value
        End Set
    End Property

#End Region


#Region "Gestiones de Tamaños en el Dibujado Notebook"

    ''' <summary>Margen inferior del Cuaderno. Por defecto: 45.</summary>
    Public Property NotebookLowerMargin() As Integer
        Get
            Return Me._iNotebookLowerMargin
        End Get
        Set(ByVal value As Integer)
            Me._iNotebookLowerMargin = value
        End Set
    End Property

    ''' <summary>Margen que tiene la Pauta Roja al Margen Izquierdo. Por defecto: 300.</summary>
    Public Property NotebookRedLineMargin() As Integer
        Get
            Return Me._iNotebookRedLineMargin
        End Get
        Set(ByVal value As Integer)
            Me._iNotebookRedLineMargin = value
        End Set
    End Property

    ''' <summary>El Área de Navegación (Barra interior derecha, con las pestañas) está Visible o No Visible, por defecto Visible(True). Modificar antes del despliege total.</summary>
    Public Property NavegacionAreaMostrado() As Boolean
        Get
            Return Me._bNavegacionAreaMostrado
        End Get
        Set(ByVal value As Boolean)
            ' Assigning the value does not invalidate the control, so the change only appears at
            ' the next paint.
            If Not value = Me._bNavegacionAreaMostrado Then
                Me._bNavegacionAreaMostrado = value
            End If
        End Set
    End Property

    ''' <summary>Dimensiona el Ancho que ocupa en el lado derecho del background el Área de Navegación si está Visible o No Visible. No modificable, podemos llamarlo.</summary>
    Public ReadOnly Property NotebookNavegacionWidth() As Single
        Get
            ' Returns a fixed 253 or 0, which is a separate value from the CBN_NavegacionAreaWidth
            ' constant that the drawing code uses.
            If Me._bNavegacionAreaMostrado = True Then
                Return 253
            Else
                Return 0
            End If
        End Get
    End Property

#End Region

    Private Sub BackgroundDraw(ByVal graphics As System.Drawing.Graphics, ByVal controlSize As System.Drawing.Size)
        Dim positionSpiral As Integer = 70
        Dim positionTop As Integer = 115

        Dim linearGradientToPaint As LinearGradientBrush

        ' Translucent pens. The two blue pens are drawn at the same y, one over the other, so
        ' their alphas stack.
        Dim penRedLine As New Pen(Color.FromArgb(125, 255, 50, 50), 1)
        Dim penRedLineWhite As New Pen(Color.FromArgb(60, 255, 100, 100), 1)
        Dim penGrayLine1 As New Pen(Color.FromArgb(65, Color.Blue), 1)
        Dim penGrayLine2 As New Pen(Color.FromArgb(30, Color.Blue), 1)

        linearGradientToPaint = Nothing

        ' The navigation width is recomputed before anything is positioned, because every
        ' right-hand x coordinate below depends on it.
        If Me._bNavegacionAreaMostrado = True Then
            Me._iNotebookNavegacionWidth = CBN_NavegacionAreaWidth
        Else
            Me._iNotebookNavegacionWidth = 0
        End If

        HandleNotebookBackground(graphics, controlSize)

        'dibuja las espirales
        Dim imageSpiral As Image = My.Resources.NotebookSpiral
        ' Spirals start at y 70 and repeat every 30 pixels while above Height - 95. For a height
        ' of 400, that gives eight spirals, from y 70 to 280.
        While positionSpiral < controlSize.Height - (50 + Me._iNotebookLowerMargin)
            graphics.DrawImage(imageSpiral, 11, positionSpiral, 34, 15)
            positionSpiral += 30
        End While
        imageSpiral.Dispose()

        'dibuja la primera linea horizontal
        graphics.DrawLine(penGrayLine1, 55, positionTop + 1, controlSize.Width - (Me._iNotebookNavegacionWidth + Me._iMargin + 45), positionTop + 1)
        graphics.DrawLine(penGrayLine2, 55, positionTop + 1, controlSize.Width - (Me._iNotebookNavegacionWidth + Me._iMargin + 45), positionTop + 1)
        ' The header row is one pixel taller than its nominal height. With defaults, 115 + 39 + 1
        ' gives the next line at 155, drawn at y 156.
        positionTop += Me._iGridAlturaCabecera + 1

        'dibuja las lineas que van hacia abajo
        While positionTop < controlSize.Height - (70 + Me._iNotebookLowerMargin)
            graphics.DrawLine(penGrayLine1, 55, positionTop + 1, controlSize.Width - (Me._iNotebookNavegacionWidth + Me._iMargin + 45), positionTop + 1)
            graphics.DrawLine(penGrayLine2, 55, positionTop + 1, controlSize.Width - (Me._iNotebookNavegacionWidth + Me._iMargin + 45), positionTop + 1)
            positionTop += Me._iGridAlturaCampo
        End While

        'dibuja la lineas verticales ROJAS
        graphics.DrawLine(penRedLine, 60 + Me._iNotebookRedLineMargin, 71, 60 + Me._iNotebookRedLineMargin, controlSize.Height - (41 + Me._iNotebookLowerMargin))
        graphics.DrawLine(penRedLineWhite, 60 + Me._iNotebookRedLineMargin + 1, 71, 60 + Me._iNotebookRedLineMargin + 1, controlSize.Height - (41 + Me._iNotebookLowerMargin))

        'dibuja la lineas de separación entre el panel de NavegaciónArea

        If Me._bNavegacionAreaMostrado = True Then
            ' A 2-pixel strip at the left edge of the navigation area. It extends one pixel beyond
            ' the top and bottom so the vertical gradient covers the full height.
            Dim rectangleNaveArea As New System.Drawing.Rectangle(System.Convert.ToInt32(controlSize.Width - Me._iNotebookNavegacionWidth), -1, 2, controlSize.Height + 2)
            linearGradientToPaint = New LinearGradientBrush(rectangleNaveArea, ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado1, ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, LinearGradientMode.Vertical)
            graphics.FillRectangle(linearGradientToPaint, linearGradientToPaint.Rectangle)
            linearGradientToPaint.Dispose()
        End If

        ' A zero or negative lower margin skips the lower box entirely.
        If Me._iNotebookLowerMargin > 0 Then
            BackgroundNotebookDrawLowerBox(graphics, controlSize)
        End If

        penRedLine.Dispose()
        penRedLineWhite.Dispose()
        penGrayLine1.Dispose()
        penGrayLine2.Dispose()

    End Sub

    ''' <summary>
    ''' On the first call this builds the corner array. On later calls only points 1 to 3 move with
    ''' the size; points 0 and 4 stay at (margin, margin + 30).
    ''' </summary>
    Private Sub HandleNotebookBackground(ByVal graphics As System.Drawing.Graphics, ByVal controlSize As System.Drawing.Size)
        Dim roundedCornersDrawing As RoundedCornersDrawing = Nothing

        If Me._pfBackgroundNoteBook Is Nothing Then
            BackgroundDefineNotebookBox(controlSize)
        Else
            Me._pfBackgroundNoteBook(1).X = controlSize.Width - (Me._iNotebookNavegacionWidth + Me._iMargin + 1)
            Me._pfBackgroundNoteBook(2).X = Me._pfBackgroundNoteBook(1).X
            Me._pfBackgroundNoteBook(2).Y = controlSize.Height - (Me._iMargin + Me._iNotebookLowerMargin)
            Me._pfBackgroundNoteBook(3).Y = controlSize.Height - (Me._iMargin + Me._iNotebookLowerMargin)
        End If


        roundedCornersDrawing = New RoundedCornersDrawing
        roundedCornersDrawing.DrawRounded4(graphics, Me._pfBackgroundNoteBook, Color.FromArgb(75, 178, 190, 230), Color.FromArgb(75, 158, 170, 210), 2, 6)
        roundedCornersDrawing.Clear()
        roundedCornersDrawing = Nothing
    End Sub

    ''' <summary>
    ''' Example with an 800×500 control and the navigation area shown: the right edge is 800 - (256
    ''' + 25 + 1) = 518 and the bottom is 500 - 70 = 430.
    ''' </summary>
    Private Sub BackgroundDefineNotebookBox(ByVal controlSize As System.Drawing.Size)
        Dim pf1 As PointF = New PointF
        Dim pf2 As PointF = New PointF
        Dim pf3 As PointF = New PointF
        Dim pf4 As PointF = New PointF
        Dim pf5 As PointF = New PointF

        pf1 = New PointF(Me._iMargin, Me._iMargin + 30)
        pf2 = New PointF(controlSize.Width - (Me._iNotebookNavegacionWidth + Me._iMargin + 1), Me._iMargin + 30)
        pf3 = New PointF(pf2.X, controlSize.Height - (Me._iMargin + Me._iNotebookLowerMargin))
        pf4 = New PointF(Me._iMargin, controlSize.Height - (Me._iMargin + Me._iNotebookLowerMargin))
        pf5 = New PointF(Me._iMargin, Me._iMargin + 30)

        Me._pfBackgroundNoteBook = New PointF() {pf1, pf2, pf3, pf4, pf5}
    End Sub

    ''' <summary>
    ''' Rebuilt on every paint rather than cached. It shares the page box's left and right x values
    ''' and spans from Height - lower margin down to Height - margin.
    ''' </summary>
    Protected Sub BackgroundNotebookDrawLowerBox(ByVal graphics As System.Drawing.Graphics, ByVal controlSize As System.Drawing.Size)
        Dim pfBackgroundLowerNoteBook() As PointF
        Dim roundedCornersDrawing As RoundedCornersDrawing = Nothing

        Dim pf1 As PointF = New PointF
        Dim pf2 As PointF = New PointF
        Dim pf3 As PointF = New PointF
        Dim pf4 As PointF = New PointF
        Dim pf5 As PointF = New PointF

        roundedCornersDrawing = Nothing

        pf1 = New PointF(Me._iMargin, controlSize.Height - Me._iNotebookLowerMargin)
        pf2 = New PointF(controlSize.Width - (Me._iNotebookNavegacionWidth + Me._iMargin + 1), controlSize.Height - Me._iNotebookLowerMargin)
        pf3 = New PointF(pf2.X, controlSize.Height - Me._iMargin)
        pf4 = New PointF(Me._iMargin, controlSize.Height - Me._iMargin)
        pf5 = New PointF(Me._iMargin, controlSize.Height - Me._iNotebookLowerMargin)

        pfBackgroundLowerNoteBook = New PointF() {pf1, pf2, pf3, pf4, pf5}

        roundedCornersDrawing = New RoundedCornersDrawing
        roundedCornersDrawing.DrawRounded4(graphics, pfBackgroundLowerNoteBook, Color.FromArgb(75, 178, 190, 230), Color.FromArgb(75, 158, 170, 210), 2, 6)
        roundedCornersDrawing.Clear()
        roundedCornersDrawing = Nothing
    End Sub

#End Region
End Class
