' Paints the chrome of a standard screen onto a supplied Graphics: a double outer frame, an
' optional background image at the top right, and a filled background shape with an optional close
' "X" notch. It adds a header icon scaled by SchemaFuente.CabaceraIconoFactor with its caption, a
' header separator and a resize grip. The paint entry points set pixel units and antialiasing, run
' BackgroundDraw and then DibujarTextos; the two-argument overload passes Color.Transparent, which
' turns the faint tint overlay off. BackgroundDraw places the separator from CabeceraLineaTope, so
' the painted line and the height reported to callers stay in step. CerrarWidth and CerrarHeight
' hold real values only after a paint with PermiteCerrar on.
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
Public Class BackgroundSkinPantellaStandard
   Inherits BackgroundSkinBase
   Implements IPantallaBackgroundPaint

   ' Variables
   Private _strHeader As String = String.Empty
   Private _imgHeader As Image = Nothing
   ''' <summary>
   ''' Painted at its own size, 5 pixels in from the top and right edges, before the background
   ''' shape.
   ''' </summary>
   Private _imgBackground As Image = Nothing
   Private _bPermiteCambiarTamano As Boolean = True
   Private _bPermiteCerrar As Boolean = True
   ''' <summary>
   ''' Written by BackgroundDraw on each paint with PermiteCerrar on; -1 until then and not reset
   ''' when PermiteCerrar is turned off.
   ''' </summary>
   Private _iCerrarHeight As Integer = -1
   Private _iCerrarWidth As Integer = -1

   ' Constructores y destructores
   Public Sub New()
   End Sub

   ' Metodos, Funciones y Subs

   ''' <summary>
   ''' Fondo de la pantalla Implementando el interface... Luego la clase en el form
   ''' simplemente llama a esta funcion.
   ''' </summary>
   ''' <param name="graphics">El grafico asociado al formulario</param>
   ''' <param name="clientRectangle">El rectangulo que define al formulario</param>
   ''' <param name="tientColor">Color que se dibuja en la parte inferior del formulario</param>
   Friend Sub OnPantallaBackgroundPaint(ByVal graphics As Graphics, _
                  ByVal clientRectangle As Rectangle, _
                  ByVal tientColor As Color) Implements IPantallaBackgroundPaint.OnPantallaBackgroundPaint

      ' Ajustes para el grafico
      graphics.PageUnit = GraphicsUnit.Pixel
      ' Offsets below are schema pixel counts; the background goes down before DibujarTextos so
      ' that text drawn there is on top.
      graphics.SmoothingMode = SmoothingMode.AntiAlias

      ' Background
      BackgroundDraw(graphics, clientRectangle, tientColor)

      ' Textos
      DibujarTextos(graphics)
   End Sub

   ''' <summary>
   ''' Transparent fails every tint check in BackgroundDraw, so this overload paints no tint at all.
   ''' </summary>
   Friend Sub OnPantallaBackgroundPaint(ByVal graphics As Graphics, _
                           ByVal clientRectangle As Rectangle) Implements IPantallaBackgroundPaint.OnPantallaBackgroundPaint

      ' Llamada a la funcion
      Me.OnPantallaBackgroundPaint(graphics, clientRectangle, Color.Transparent)
   End Sub

   ''' <summary>
   ''' Header height, computed as in the message-box skin but with the icon height scaled by
   ''' CabaceraIconoFactor and half the outer border added to the result. BackgroundDraw subtracts
   ''' that half again to place the separator. Example with border 2, inner 3, a 32-pixel icon and
   ''' factor 0.5: scaled height 16, header 5 + 24 + 1 = 30, returned 31, separator drawn at 30.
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
         ' Scaled by the same factor BackgroundDraw uses when painting the icon.
         iHeightHeaderImage = Convert.ToInt32(_imgHeader.Height * SchemaFuente.CabaceraIconoFactor)
      End If

      If Me._strHeader.Length > 0 Then
         If Not _imgHeader Is Nothing Then
            iHeightHeaderTexto = Convert.ToInt32((iPosicionCabecera + iLineaTopeCabecera) + (iHeightHeaderImage * 1.5) + (iPosicionCabecera / 2))
         Else
            ' Caption height is measured only when there is no icon; with an icon the scaled icon
            ' height alone sets the header.
            sizeTextoCabecera = TextRenderer.MeasureText(Me._strHeader, SchemaFuente.FuentePantallasCabecera)
            iHeightHeaderTexto = Convert.ToInt32((iPosicionCabecera + iLineaTopeCabecera) + (sizeTextoCabecera.Height * 2) + (iPosicionCabecera / 2))
         End If

      Else
         If Not _imgHeader Is Nothing Then
            iHeightHeaderTexto = Convert.ToInt32((iPosicionCabecera + iLineaTopeCabecera) + (iHeightHeaderImage * 1.5) + (iPosicionCabecera / 2))
         Else
            ' With neither caption nor icon the final return still adds border/2, giving 1 for a
            ' border of 2 and 2 for a border of 3, because 1.5 rounds to even.
            iHeightHeaderTexto = 0
         End If
      End If

      ' Luego este le sumo la cabecera
      Return Convert.ToInt32(iHeightHeaderTexto + (iPosicionCabecera / 2))
   End Function

   ''' <summary>
   ''' Fondo
   ''' </summary>
   Private Sub BackgroundDraw(ByVal graphics As Graphics, _
                              ByVal clientRectangle As Rectangle, _
                              ByVal tientColor As Color)

      ' Variables
      Dim pen As Pen = Nothing
      Dim arrPoint() As PointF = Nothing
      Dim roundDrawing As RoundedCornersDrawing
      Dim recFondo As Rectangle = Nothing
      Dim sizeCerrarTexto As SizeF = Nothing
      Dim iFondoCapaCerrar As Integer = -1
      Dim iFondoCapaInterna As Integer = -1
      Dim iFondoCapaExternaBorde As Integer = -1
      Dim iVariableAux As Integer = -1
      Dim iHeightHeaderImagen As Integer = -1
      Dim iWidthHeaderImagen As Integer = -1
      Dim iPosHeightHeaderImagen As Integer = -1
      Dim iPosWidthHeaderImagen As Integer = -1

      ' Inicializa variables (bordes)
      iFondoCapaCerrar = ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCerrar
      iFondoCapaInterna = ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaInterna
      iFondoCapaExternaBorde = ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaExternaBorde

      ' Background con los colores personalizados, si hacemos redondeados tenemos que dibujarlo
      ' Interior
      pen = New Pen(ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternalBorde, 1)
      ' The solid one-pixel frame hugs the client edge (Width - 1 because DrawRectangle covers the
      ' far pixel) and the half-alpha frame sits one pixel inside it.
      graphics.DrawRectangle(pen, 0, 0, clientRectangle.Width - 1, clientRectangle.Height - 1)
      pen.Dispose()

      pen = New Pen(Color.FromArgb(127, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternalBorde), 1)
      graphics.DrawRectangle(pen, 1, 1, clientRectangle.Width - 3, clientRectangle.Height - 3)
      pen.Dispose()

      ' Painted before the background shape, so anything that shape fills opaquely covers it.
      If (Not _imgBackground Is Nothing) Then
         graphics.DrawImage(_imgBackground, _
            clientRectangle.Width - (_imgBackground.Width + 5), _
            5, _imgBackground.Width, _imgBackground.Height)
      End If

      ' Pintamos el texto con parentesis a la derecha (cerrar)
      If (Me._bPermiteCerrar = True) Then
         ' Measured with the drawing font so the close box can be notched out of the shape.
         sizeCerrarTexto = graphics.MeasureString("X", ColorYFuenteSchemaAntes.FuentePantallasCerrar)
         ' With a glyph 12 wide and a margin of 4 the X starts at x = Width - 16, y = 4.
         graphics.DrawString("X", ColorYFuenteSchemaAntes.FuentePantallasCerrar, ColorYFuenteSchemaAntes.FuentePantallasCerrarPincel, (clientRectangle.Width - (sizeCerrarTexto.Width + iFondoCapaCerrar)), iFondoCapaCerrar)

         ' Same example, glyph 15 high: width 11 + 8 = 19, height 15 + 4 + 2 = 21; "/" is
         ' floating-point division and Convert.ToInt32 rounds halves to even.
         Me._iCerrarWidth = Convert.ToInt32((sizeCerrarTexto.Width - 1) + (iFondoCapaCerrar * 2))
         Me._iCerrarHeight = Convert.ToInt32(sizeCerrarTexto.Height + (iFondoCapaCerrar + (iFondoCapaCerrar / 2)))

         ' Same notched outline as the message-box skin, traced clockwise with the first point
         ' repeated to close it. The coordinates start from the graphics origin rather than
         ' clientRectangle.X and Y, and the right and bottom edges are pulled in one extra pixel.
         arrPoint = New PointF() {New PointF(iFondoCapaInterna, iFondoCapaInterna), _
                                  New PointF(clientRectangle.Width - ((sizeCerrarTexto.Width - 1) + iFondoCapaCerrar * 2), iFondoCapaInterna), _
                                  New PointF(clientRectangle.Width - ((sizeCerrarTexto.Width - 1) + iFondoCapaCerrar * 2), Convert.ToInt32(sizeCerrarTexto.Height + (iFondoCapaCerrar + iFondoCapaCerrar / 2))), _
                                  New PointF(clientRectangle.Width - (iFondoCapaInterna + 1), Convert.ToInt32(sizeCerrarTexto.Height + (iFondoCapaCerrar + iFondoCapaCerrar / 2))), _
                                  New PointF(clientRectangle.Width - (iFondoCapaInterna + 1), clientRectangle.Height - (iFondoCapaInterna + 1)), _
                                  New PointF(iFondoCapaInterna, clientRectangle.Height - (iFondoCapaInterna + 1)), _
                                  New PointF(iFondoCapaInterna, iFondoCapaInterna)}

         ' Parte normal de fondo. capa exterior
         roundDrawing = New RoundedCornersDrawing
         roundDrawing.DrawRounded(graphics, arrPoint, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado1, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPantallasBasicoCapaExterna, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaBorde, iFondoCapaExternaBorde, ColorYFuenteSchemaAntes.DiametroFondoPantallasBasicoExterna)

         ' The tint overlay reuses the outline, with the tint at alpha 10 of 255 for both gradient
         ' colours and the border, so it only faintly shifts the shape's colour.
         If (tientColor <> Color.Transparent) Then
            ' Tinte de color
            roundDrawing.DrawRounded(graphics, arrPoint, Color.FromArgb(10, tientColor), Color.FromArgb(10, tientColor), ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPantallasBasicoCapaExterna, Color.FromArgb(10, tientColor), iFondoCapaExternaBorde, ColorYFuenteSchemaAntes.DiametroFondoPantallasBasicoExterna)
         End If
      Else
         ' Without a close button: a plain rectangle inset by iFondoCapaInterna, with width and
         ' height reduced by 2 * inner + 1 to match the polygon's one-pixel pull-in.
         recFondo = _
               New Rectangle(clientRectangle.Top + iFondoCapaInterna, _
                             clientRectangle.Left + iFondoCapaInterna, _
                             clientRectangle.Width - ((iFondoCapaInterna * 2) + 1), _
                             clientRectangle.Height - ((iFondoCapaInterna * 2) + 1))

         ' Fondo normal
         roundDrawing = New RoundedCornersDrawing
         roundDrawing.DrawRectangle(graphics, recFondo, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado1, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPantallasBasicoCapaExterna, ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaBorde, iFondoCapaExternaBorde, ColorYFuenteSchemaAntes.DiametroFondoPantallasBasicoExterna)

         If (tientColor <> Color.Transparent) Then
            ' Tinte de color
            roundDrawing.DrawRectangle(graphics, recFondo, Color.FromArgb(10, tientColor), Color.FromArgb(10, tientColor), ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPantallasBasicoCapaExterna, Color.FromArgb(10, tientColor), iFondoCapaExternaBorde, ColorYFuenteSchemaAntes.DiametroFondoPantallasBasicoExterna)
         End If
      End If

      ' La parte de la cabecera... Ok

      ' Tamano y posicion de la imagen de la cabecera
      If Not _imgHeader Is Nothing Then
         ' Size and position are computed once for both captioned and uncaptioned branches, offset
         ' a quarter of the scaled size from the border + inner corner. They stay -1 without an
         ' icon, but each use below checks for an icon first.
         iHeightHeaderImagen = Convert.ToInt32(_imgHeader.Height * SchemaFuente.CabaceraIconoFactor)
         iWidthHeaderImagen = Convert.ToInt32(_imgHeader.Width * SchemaFuente.CabaceraIconoFactor)
         iPosHeightHeaderImagen = Convert.ToInt32(iFondoCapaExternaBorde + iFondoCapaInterna + (iHeightHeaderImagen / 4))
         iPosWidthHeaderImagen = Convert.ToInt32(iFondoCapaExternaBorde + iFondoCapaInterna + (iWidthHeaderImagen / 4))
      End If

      ' Meter icono si lo hay
      If Me._strHeader.Length > 0 Then

         ' The caption starts a quarter icon width past the icon's right edge and is centred on it
         ' vertically: y = icon top + (icon height - text height) / 2.
         If Not _imgHeader Is Nothing Then
            ' La imagen
            graphics.DrawImage(_imgHeader, iPosWidthHeaderImagen, iPosHeightHeaderImagen, iWidthHeaderImagen, iHeightHeaderImagen)

            ' Texto de la cabecera
            sizeCerrarTexto = graphics.MeasureString(Me._strHeader, SchemaFuente.FuentePantallasCabecera)

            ' Pintamos el texto de la cabecera
            graphics.DrawString(Me._strHeader, SchemaFuente.FuentePantallasCabecera, ColorYFuenteSchemaAntes.FuentePantallasCabeceraMedioPincel, _
                                                Convert.ToInt32(iPosWidthHeaderImagen + iWidthHeaderImagen + (iWidthHeaderImagen / 4)), Convert.ToInt32(iPosHeightHeaderImagen + ((iHeightHeaderImagen - sizeCerrarTexto.Height) / 2)))
         Else
            ' Caption only: offset half its measured height from the inset corner in both
            ' directions.
            sizeCerrarTexto = graphics.MeasureString(Me._strHeader, SchemaFuente.FuentePantallasCabecera)

            ' Pintamos el texto de la cabecera
            graphics.DrawString(Me._strHeader, SchemaFuente.FuentePantallasCabecera, ColorYFuenteSchemaAntes.FuentePantallasCabeceraMedioPincel, _
                                             Convert.ToInt32(iFondoCapaExternaBorde + iFondoCapaInterna + (sizeCerrarTexto.Height / 2)), Convert.ToInt32(iFondoCapaExternaBorde + iFondoCapaInterna + (sizeCerrarTexto.Height / 2)))
         End If
      Else
         If Not _imgHeader Is Nothing Then
            graphics.DrawImage(_imgHeader, iPosWidthHeaderImagen, iPosHeightHeaderImagen, iWidthHeaderImagen, iHeightHeaderImagen)
         End If
      End If

      ' ################################# FIN CABECERA ######################################

      ' Linea horizontal en la cabecera
      iVariableAux = Convert.ToInt32(CabeceraLineaTope() - (iFondoCapaExternaBorde / 2))
      ' The line sits at CabeceraLineaTope minus half the border, which cancels the half that
      ' function adds. With neither caption nor icon this comes to 0 (border 2: 1 - 1 = 0; border
      ' 3: 2 - 1.5 = 0.5, rounded to even 0), so no line is drawn.
      If (iVariableAux > 0) Then
         pen = New Pen(ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaExternaBorde, iFondoCapaExternaBorde)
         ' The right end is inset one pixel more than the left, as the background shape's right
         ' edge is.
         graphics.DrawLine(pen, _
                  iFondoCapaExternaBorde + iFondoCapaInterna + 3, iVariableAux, _
                  clientRectangle.Width - (iFondoCapaExternaBorde + iFondoCapaInterna + 4), iVariableAux)
         pen.Dispose()
      End If

      ' Derecho abajo
      If (Me._bPermiteCambiarTamano = True) Then
         ' ahora dibujaremos los puntitos ajajjaj XD
         Dim penDarkGrey As Pen = Nothing
         Dim penLightGrey As Pen = Nothing

         penDarkGrey = Nothing
         penLightGrey = Nothing

         ' Resize grip: six dots in rows of one, two and three, five pixels apart. Each light dot
         ' is painted first, one pixel right of and below its dark twin, leaving a light edge that
         ' gives a raised look.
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
         ' Both the painted icon and CabeceraLineaTope read this image's current size, so
         ' replacing it moves the separator too.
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
         ' False gives the plain inset rectangle with no X and leaves CerrarWidth and CerrarHeight
         ' at their last values.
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

   Public Property BackgroundImage() As Image Implements IPantallaBackgroundPaint.BackgroundImage
      Get
         Return Me._imgBackground
      End Get
      Set(ByVal Value As Image)
         ' Stored by reference; BackgroundDraw paints it only when it is not Nothing.
         Me._imgBackground = Value
      End Set
   End Property

End Class
