' Paints the chrome of a message-box style window onto a supplied Graphics: a double outer frame,
' a filled background shape, a close "X", a header icon and caption, a header separator and a
' resize grip. The paint entry points set pixel units and antialiasing, run BackgroundDraw and
' then DibujarTextos, and the two-argument overload forwards Color.Transparent as the tint. Sizes,
' colours and fonts come from the ColorYFuenteSchemaAntes and SchemaFuente schemas. The caption,
' icon and the close and resize flags are instance state, set through properties before painting.
' CerrarWidth and CerrarHeight hold real values only after a paint with PermiteCerrar on, while
' CabeceraLineaTope works out the header height without painting.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

'''************************************************************************
''' <resumen>
''' Personalizar standard
''' </resumen>
'''************************************************************************
Public Class BackgroundSkinMsgBoxStandard
   Inherits BackgroundSkinBase
   Implements IPantallaBackgroundPaint

   ' Variables
   Private _strHeader As String = String.Empty
   Private _imgHeader As Image = Nothing
   ''' <summary>
   ''' Read only by BackgroundDraw: true adds the grip dots, and the class does no resizing itself.
   ''' </summary>
   Private _bPermiteCambiarTamano As Boolean = True
   Private _bPermiteCerrar As Boolean = True
   ''' <summary>
   ''' Size of the close-button area, written by BackgroundDraw on each paint with PermiteCerrar on.
   ''' It is -1 until then and keeps its last value if PermiteCerrar is later turned off.
   ''' </summary>
   Private _iCerrarHeight As Integer = -1
   Private _iCerrarWidth As Integer = -1

   ' Constructores y destructores
   Public Sub New()
   End Sub

   ' Metodos, Funciones y Subs

   Friend Sub OnPantallaBackgroundPaint(ByVal graphics As Graphics, _
                  ByVal clientRectangle As Rectangle, _
                  ByVal tientColor As Color) Implements IPantallaBackgroundPaint.OnPantallaBackgroundPaint

      ' Ajustes para el grafico
      graphics.PageUnit = GraphicsUnit.Pixel
      ' Every offset below is a schema pixel count, hence pixel units; antialiasing softens the
      ' rounded outline and the text. The background is painted before DibujarTextos so that
      ' whatever that draws lands on top of it.
      graphics.SmoothingMode = SmoothingMode.AntiAlias

      ' Background
      BackgroundDraw(graphics, clientRectangle, tientColor)

      ' Textos
      DibujarTextos(graphics)
   End Sub

   ''' <summary>
   ''' Forwards Color.Transparent, which skips every overlay guarded by a comparison with
   ''' Transparent; the Gainsboro test in BackgroundDraw still passes, so that stroke uses a fully
   ''' transparent pen.
   ''' </summary>
   Friend Sub OnPantallaBackgroundPaint(ByVal graphics As Graphics, _
                           ByVal clientRectangle As Rectangle) Implements IPantallaBackgroundPaint.OnPantallaBackgroundPaint

      ' Llamada a la funcion
      Me.OnPantallaBackgroundPaint(graphics, clientRectangle, Color.Transparent)
   End Sub

   ''' <summary>
   ''' Returns the header separator height without painting. It adds inner plus outer border width,
   ''' then 1.5 icon heights or two caption heights, then half the outer border, and returns 0 when
   ''' there is neither caption nor icon. Example with border 2 and inner 3: a 16-pixel icon gives 5
   ''' + 24 + 1 = 30, and a caption alone measured 20 high gives 5 + 40 + 1 = 46.
   ''' </summary>
   Public Function CabeceraLineaTope() As Integer Implements IPantallaBackgroundPaint.CabeceraLineaTope
      ' Variables
      Dim iLineaTopeCabecera As Integer = -1
      Dim iPosicionCabecera As Integer = -1
      Dim sizeTextoCabecera As SizeF = Nothing
      Dim iHeightHeaderImage As Integer = -1
      Dim iHeightHeaderTexto As Integer = -1

      ' Inicializa variables
      iLineaTopeCabecera = ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaInterna
      iPosicionCabecera = ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaExternaBorde
      If Not _imgHeader Is Nothing Then
         ' The icon is painted at its own height, so the separator follows that height.
         iHeightHeaderImage = _imgHeader.Height
      End If

      If Me._strHeader.Length > 0 Then
         If Not _imgHeader Is Nothing Then
            ' In Visual Basic / is floating-point division and Convert.ToInt32 rounds halves to
            ' even, so a border of 3 contributes 1.5 and a tie rounds to the nearest even integer.
            iHeightHeaderTexto = Convert.ToInt32((iPosicionCabecera + iLineaTopeCabecera) + (iHeightHeaderImage * 1.5) + (iPosicionCabecera / 2))
         Else
            ' Text is measured only when there is no icon; with an icon the caption sits beside it
            ' and the icon height alone sets the header height.
            sizeTextoCabecera = TextRenderer.MeasureText(Me._strHeader, SchemaFuente.FuentePantallasCabecera)
            iHeightHeaderTexto = Convert.ToInt32((iPosicionCabecera + iLineaTopeCabecera) + (sizeTextoCabecera.Height * 2) + (iPosicionCabecera / 2))
         End If

      Else
         If Not _imgHeader Is Nothing Then
            iHeightHeaderTexto = Convert.ToInt32((iPosicionCabecera + iLineaTopeCabecera) + (iHeightHeaderImage * 1.5) + (iPosicionCabecera / 2))
         Else
            ' Neither caption nor icon: the header band has zero height.
            iHeightHeaderTexto = 0
         End If
      End If

      Return iHeightHeaderTexto
   End Function

   ''' <summary>
   ''' Fondo
   ''' </summary>
   Private Sub BackgroundDraw(ByVal graphics As Graphics, _
                              ByVal clientRectangle As Rectangle, _
                              ByVal tientColor As Color)

      ' Variables
      Dim pen As Pen = Nothing
      Dim roundDrawing As RoundedCornersDrawing
      Dim arrPoint() As PointF = Nothing
      Dim recFondo As Rectangle = Nothing
      Dim sizeCerrarTexto As SizeF = Nothing
      Dim iFondoCapaCerrar As Integer = -1
      Dim iFondoCapaInterna As Integer = -1
      Dim iFondoCapaExternaBorde As Integer = -1
      Dim iLineaCabecera As Integer = -1

      ' Inicializa variables (bordes)
      iFondoCapaCerrar = ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCerrar
      ' These three schema widths drive all geometry below: the close-button margin, the inset of
      ' the filled shape from the window edge, and the outer border width, which is also the
      ' separator pen width.
      iFondoCapaInterna = ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaInterna
      iFondoCapaExternaBorde = ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaExternaBorde

      ' Background con los colores personalizados, si hacemos redondeados tenemos que dibujarlo
      ' Interior
      pen = New Pen(ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternalBorde, 1)
      ' Two one-pixel frames. The solid one hugs the client edge, using Width - 1 because
      ' DrawRectangle covers the right and bottom pixel as well, and the half-alpha one sits one
      ' pixel inside it.
      graphics.DrawRectangle(pen, 0, 0, clientRectangle.Width - 1, clientRectangle.Height - 1)
      pen.Dispose()

      pen = New Pen(Color.FromArgb(127, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternalBorde), 1)
      graphics.DrawRectangle(pen, 1, 1, clientRectangle.Width - 3, clientRectangle.Height - 3)
      pen.Dispose()

      ' Any tint other than Gainsboro is stroked over the half-alpha inner frame.
      If tientColor <> Color.Gainsboro Then
         pen = New Pen(tientColor, 1)
         graphics.DrawRectangle(pen, 1, 1, clientRectangle.Width - 3, clientRectangle.Height - 3)
         pen.Dispose()
      End If

      ' Pintamos el texto con parentesis a la derecha (cerrar)
      If (Me._bPermiteCerrar = True) Then
         ' The glyph is measured with the font used to draw it, so its box can be cut out of the
         ' background shape.
         sizeCerrarTexto = graphics.MeasureString("X", ColorYFuenteSchemaAntes.FuentePantallasCerrar)
         ' The X sits iFondoCapaCerrar from the top and right edges; a glyph 12 wide with a margin
         ' of 4 starts at x = Width - 16, y = 4.
         graphics.DrawString("X", ColorYFuenteSchemaAntes.FuentePantallasCerrar, ColorYFuenteSchemaAntes.FuentePantallasCerrarPincel, (clientRectangle.Width - (sizeCerrarTexto.Width + iFondoCapaCerrar)), iFondoCapaCerrar)

         ' Continuing the example with a glyph 15 high: width = 11 + 8 = 19 and height = 15 + 4 +
         ' 2 = 21, exposed through CerrarWidth and CerrarHeight.
         Me._iCerrarWidth = Convert.ToInt32((sizeCerrarTexto.Width - 1) + (iFondoCapaCerrar * 2))
         Me._iCerrarHeight = Convert.ToInt32(sizeCerrarTexto.Height + (iFondoCapaCerrar + (iFondoCapaCerrar / 2)))

         ' Array para el DrawRounded
         arrPoint = New PointF() {New PointF(clientRectangle.X + iFondoCapaInterna, clientRectangle.Y + iFondoCapaInterna), _
                                          New PointF(clientRectangle.X + clientRectangle.Width - ((sizeCerrarTexto.Width - 1) + iFondoCapaCerrar * 2), clientRectangle.Y + iFondoCapaInterna), _
                                          New PointF(clientRectangle.X + clientRectangle.Width - ((sizeCerrarTexto.Width - 1) + iFondoCapaCerrar * 2), Convert.ToInt32(clientRectangle.Y + (sizeCerrarTexto.Height + (iFondoCapaCerrar + iFondoCapaCerrar / 2)))), _
                                          New PointF(clientRectangle.X + clientRectangle.Width - iFondoCapaInterna, Convert.ToInt32(clientRectangle.Y + (sizeCerrarTexto.Height + (iFondoCapaCerrar + iFondoCapaCerrar / 2)))), _
                                          New PointF(clientRectangle.X + clientRectangle.Width - iFondoCapaInterna, clientRectangle.Y + clientRectangle.Height - iFondoCapaInterna), _
                                          New PointF(clientRectangle.X + iFondoCapaInterna, clientRectangle.Y + clientRectangle.Height - iFondoCapaInterna), _
                                          New PointF(clientRectangle.X + iFondoCapaInterna, clientRectangle.Y + iFondoCapaInterna)}


         ' arrPoint runs clockwise from the inset top-left corner to just left of the close box,
         ' down to the box's bottom, right to the inner inset, down and back along the bottom, and
         ' repeats the first point to close the path. The shape therefore has a notch in its
         ' top-right corner where the X is drawn.
         roundDrawing = New RoundedCornersDrawing
         ' First pass: schema gradient fill and schema border colour.
         roundDrawing.DrawRounded(graphics, arrPoint, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado1, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPantallasBasicoCapaExterna, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaBorde, iFondoCapaExternaBorde, ColorYFuenteSchemaAntes.DiametroFondoPantallasBasicoExterna)

         If (tientColor <> Color.Transparent) Then
            ' Tint pass over the same outline, with both gradient colours transparent and the tint
            ' where the schema border colour was passed.
            roundDrawing.DrawRounded(graphics, arrPoint, Color.Transparent, Color.Transparent, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPantallasBasicoCapaExterna, tientColor, iFondoCapaExternaBorde, ColorYFuenteSchemaAntes.DiametroFondoPantallasBasicoExterna)
         End If
      Else
         ' Without a close button the shape is a plain rectangle inset by iFondoCapaInterna on
         ' every side, so width and height shrink by twice that amount.
         recFondo = New Rectangle(clientRectangle.Top + iFondoCapaInterna, clientRectangle.Left + iFondoCapaInterna, clientRectangle.Width - (iFondoCapaInterna * 2), clientRectangle.Height - (iFondoCapaInterna * 2))
         roundDrawing = New RoundedCornersDrawing
         roundDrawing.DrawRectangle(graphics, recFondo, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado1, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPantallasBasicoCapaExterna, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaBorde, iFondoCapaExternaBorde, ColorYFuenteSchemaAntes.DiametroFondoPantallasBasicoExterna)

         If (tientColor <> Color.Transparent) Then
            roundDrawing.DrawRectangle(graphics, recFondo, Color.Transparent, Color.Transparent, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPantallasBasicoCapaExterna, tientColor, iFondoCapaExternaBorde, ColorYFuenteSchemaAntes.DiametroFondoPantallasBasicoExterna)
         End If
      End If


      ' Meter icono si lo hay
      If Me._strHeader.Length > 0 Then
         If Not _imgHeader Is Nothing Then

            ' The icon is drawn at its own size, offset a quarter of its width and height from y0
            ' = border + inner, so it spans y0 + h/4 to y0 + 5h/4.
            graphics.DrawImage(_imgHeader, Convert.ToInt32(iFondoCapaExternaBorde + iFondoCapaInterna + (_imgHeader.Width / 4)), Convert.ToInt32(iFondoCapaExternaBorde + iFondoCapaInterna + (_imgHeader.Height / 4)), _imgHeader.Width, _imgHeader.Height)

            ' Texto de la cabecera
            sizeCerrarTexto = graphics.MeasureString(Me._strHeader, ColorYFuenteSchemaAntes.FuentePantallasCabecera)

            ' Pintamos el texto de la cabecera
            graphics.DrawString(Me._strHeader, ColorYFuenteSchemaAntes.FuentePantallasCabecera, ColorYFuenteSchemaAntes.FuentePantallasCabeceraPincel, _
                                             Convert.ToInt32(iFondoCapaExternaBorde + iFondoCapaInterna + _imgHeader.Width + (_imgHeader.Width / 2)), Convert.ToInt32(iFondoCapaExternaBorde + iFondoCapaInterna + (_imgHeader.Height / 4 * 3) - (sizeCerrarTexto.Height / 2)))

            ' The caption above starts half an icon width past the icon and is centred vertically
            ' on y0 + 3h/4, the icon's middle. The separator goes at y0 + 1.5h + border/2, a
            ' quarter icon height plus half the border below the icon; for a 16-pixel icon, border
            ' 2 and inner 3 that is 5 + 24 + 1 = 30.
            iLineaCabecera = Convert.ToInt32((iFondoCapaExternaBorde + iFondoCapaInterna) + (_imgHeader.Height * 1.5) + (iFondoCapaExternaBorde / 2))
         Else
            sizeCerrarTexto = graphics.MeasureString(Me._strHeader, ColorYFuenteSchemaAntes.FuentePantallasCabecera)

            ' Pintamos el texto de la cabecera
            graphics.DrawString(Me._strHeader, ColorYFuenteSchemaAntes.FuentePantallasCabecera, ColorYFuenteSchemaAntes.FuentePantallasCabeceraPincel, _
                                             Convert.ToInt32(iFondoCapaExternaBorde + iFondoCapaInterna + (sizeCerrarTexto.Height / 2)), Convert.ToInt32(iFondoCapaExternaBorde + iFondoCapaInterna + (sizeCerrarTexto.Height / 2)))

            ' Caption only: the text is offset half its height from the inset corner in both
            ' directions, and the separator lies two caption heights below y0, half a caption
            ' height under the text.
            iLineaCabecera = Convert.ToInt32((iFondoCapaExternaBorde + iFondoCapaInterna) + (sizeCerrarTexto.Height * 2) + (iFondoCapaExternaBorde / 2))
         End If
      Else
         If Not _imgHeader Is Nothing Then
            graphics.DrawImage(_imgHeader, Convert.ToInt32(iFondoCapaExternaBorde + iFondoCapaInterna + (_imgHeader.Width / 4)), Convert.ToInt32(iFondoCapaExternaBorde + iFondoCapaInterna + (_imgHeader.Height / 4)), _imgHeader.Width, _imgHeader.Height)

            ' Icon without caption keeps the same icon position and separator height as the
            ' captioned case.
            iLineaCabecera = Convert.ToInt32((iFondoCapaExternaBorde + iFondoCapaInterna) + (_imgHeader.Height * 1.5) + (iFondoCapaExternaBorde / 2))
         End If
      End If

      ' Linea horizontal en la cabecera
      pen = New Pen(ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaBorde, iFondoCapaExternaBorde)
      ' The separator is inset three pixels beyond border + inner at both ends. With neither
      ' caption nor icon, iLineaCabecera keeps its initial -1, which puts the line above the
      ' client area.
      graphics.DrawLine(pen, _
                        iFondoCapaExternaBorde + iFondoCapaInterna + 3, iLineaCabecera, _
                        clientRectangle.Width - (iFondoCapaExternaBorde + iFondoCapaInterna + 3), iLineaCabecera)
      pen.Dispose()

      If (tientColor <> Color.Transparent) Then
         ' Tinted copy of the separator at the same width and position, drawn over the
         ' schema-coloured one.
         pen = New Pen(tientColor, iFondoCapaExternaBorde)
         graphics.DrawLine(pen, _
                           iFondoCapaExternaBorde + iFondoCapaInterna + 3, iLineaCabecera, _
                           clientRectangle.Width - (iFondoCapaExternaBorde + iFondoCapaInterna + 3), iLineaCabecera)
         pen.Dispose()
      End If

      ' Derecho abajo
      If (Me._bPermiteCambiarTamano = True) Then
         ' ahora dibujaremos los puntitos ajajjaj XD
         Dim penDarkGrey As Pen = Nothing
         Dim penLightGrey As Pen = Nothing

         penDarkGrey = Nothing
         penLightGrey = Nothing

         ' Resize grip of six dots in rows of one, two and three, spaced five pixels apart in the
         ' bottom-right corner. Each light dot sits one pixel right of and below its dark twin and
         ' is painted first, so the dark dot covers all but a light edge, giving a raised look.
         penDarkGrey = New Pen(Color.FromArgb(190, 190, 170), 2)
         penLightGrey = New Pen(Color.FromArgb(230, 230, 210), 2)

         ' Dibujamos una
         graphics.DrawRectangle(penLightGrey, clientRectangle.Width - 6, clientRectangle.Height - 16, 1, 1)
         graphics.DrawRectangle(penDarkGrey, clientRectangle.Width - 7, clientRectangle.Height - 17, 1, 1)

         ' Dibujamos dos
         graphics.DrawRectangle(penLightGrey, clientRectangle.Width - 11, clientRectangle.Height - 11, 1, 1)
         graphics.DrawRectangle(penDarkGrey, clientRectangle.Width - 12, clientRectangle.Height - 12, 1, 1)

         graphics.DrawRectangle(penLightGrey, clientRectangle.Width - 6, clientRectangle.Height - 11, 1, 1)
         graphics.DrawRectangle(penDarkGrey, clientRectangle.Width - 7, clientRectangle.Height - 12, 1, 1)

         ' Dibujamos tres
         graphics.DrawRectangle(penLightGrey, clientRectangle.Width - 16, clientRectangle.Height - 6, 1, 1)
         graphics.DrawRectangle(penDarkGrey, clientRectangle.Width - 17, clientRectangle.Height - 7, 1, 1)

         graphics.DrawRectangle(penLightGrey, clientRectangle.Width - 11, clientRectangle.Height - 6, 1, 1)
         graphics.DrawRectangle(penDarkGrey, clientRectangle.Width - 12, clientRectangle.Height - 7, 1, 1)

         graphics.DrawRectangle(penLightGrey, clientRectangle.Width - 6, clientRectangle.Height - 6, 1, 1)
         graphics.DrawRectangle(penDarkGrey, clientRectangle.Width - 7, clientRectangle.Height - 7, 1, 1)

         penDarkGrey.Dispose()
         penLightGrey.Dispose()
      End If
   End Sub

   ' Propiedades
   Public Property Header() As String Implements IPantallaBackgroundPaint.Header
      Get
         Return Me._strHeader
      End Get
      Set(ByVal Value As String)
         ' Painting and CabeceraLineaTope read Length directly, so Nothing here makes both throw.
         Me._strHeader = Value
      End Set
   End Property

   Public Property HeaderImage() As Image Implements IPantallaBackgroundPaint.HeaderImage
      Get
         Return Me._imgHeader
      End Get
      Set(ByVal Value As Image)
         ' Stored by reference and read afresh by each paint and each CabeceraLineaTope call,
         ' which size the header from its Height.
         Me._imgHeader = Value
      End Set
   End Property

   Public Property PermiteCambiarTamano() As Boolean Implements IPantallaBackgroundPaint.PermiteCambiarTamano
      Get
         Return Me._bPermiteCambiarTamano
      End Get
      Set(ByVal Value As Boolean)
         Me._bPermiteCambiarTamano = Value
      End Set
   End Property

   Public Property PermiteCerrar() As Boolean Implements IPantallaBackgroundPaint.PermiteCerrar
      Get
         Return Me._bPermiteCerrar
      End Get
      Set(ByVal Value As Boolean)
         ' False switches BackgroundDraw to the plain rectangle without the X and stops updating
         ' CerrarWidth and CerrarHeight.
         Me._bPermiteCerrar = Value
      End Set
   End Property

   Public ReadOnly Property CerrarHeight() As Integer Implements IPantallaBackgroundPaint.CerrarHeight
      Get
         ' -1 before any paint with PermiteCerrar on.
         Return Me._iCerrarHeight
      End Get
   End Property

   Public ReadOnly Property CerrarWidth() As Integer Implements IPantallaBackgroundPaint.CerrarWidth
      Get
         Return Me._iCerrarWidth
      End Get
   End Property

   ''' <summary>
   ''' This skin has no background image: the getter always returns Nothing and the setter discards
   ''' its value.
   ''' </summary>
   Public Property BackgroundImage() As Image Implements IPantallaBackgroundPaint.BackgroundImage
      Get
         Return Nothing
      End Get
      Set(ByVal Value As Image)

      End Set
   End Property

End Class
