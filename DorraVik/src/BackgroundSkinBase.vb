Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

''' <summary>Ayudará a los Controles a provocar o preparar la Aparencia gráfica en el Control UserControls y también en los Formularios</summary>
Public MustInherit Class BackgroundSkinBase
    Implements IBackgroundSkinBase

    Private _dicBackgroundSkinTexts As Dictionary(Of String, BackgroundSkinText) = Nothing

    ''' <summary>Añadir o cambiar o modificar un Texto de usuario, que se pondrá encima del Control como Título</summary>
    Public Sub LlevarTextoTitulo(ByVal control As Control, ByVal strTexto As String, Optional ByVal bEsRequerido As Boolean = False) Implements IBackgroundSkinBase.LlevarTextoTitulo

        ' Asterisk goes on first and colon last, so a required "Nombre" becomes "*Nombre:". An
        ' empty or blank caption gets neither mark.
        If bEsRequerido And strTexto.Trim.Length > 0 Then
            strTexto = "*" & strTexto.Trim
        End If
        If Not strTexto.Trim.EndsWith(":") And strTexto.Trim.Length > 0 Then
            strTexto = strTexto.Trim & ":"
        End If

        strTexto = strTexto.Trim
        ' The key is control.Name, so two controls with the same Name share one caption entry.
        ' A font of Nothing makes the painter use SchemaFuente.FuenteCamposTitulos in black.
        LlevarTexto(control.Name, BackgroundSkinText.enTextoTipo.Titulo, strTexto, control, StringAlignment.Near, Nothing, Nothing, False)
    End Sub

    ''' <summary>Regenerar o modificar o refrescar el Texto de usuario Título, para indicar si es requerido o no (esRequerido = Boolean).</summary>
    Public Sub LlevarTextoTitulo(ByVal control As Control, ByVal bEsRequerido As Boolean) Implements IBackgroundSkinBase.LlevarTextoTitulo

        Dim strTexto As String = String.Empty
        ' A control with no stored caption is left untouched. This overload only toggles the
        ' marker on an existing entry.
        If Me._dicBackgroundSkinTexts IsNot Nothing AndAlso Me._dicBackgroundSkinTexts.ContainsKey(control.Name) Then
            strTexto = Me._dicBackgroundSkinTexts(control.Name).Texto

            If bEsRequerido Then
                ' The marker is added only to non-empty text that lacks it, so repeated calls
                ' do not stack asterisks.
                If strTexto.Length > 0 And Not (strTexto.StartsWith("*")) Then
                    strTexto = "*" & strTexto.Trim
                End If
            Else
                ' Only one leading asterisk is removed.
                If strTexto.StartsWith("*") Then
                    strTexto = strTexto.Substring(1)
                End If
            End If

            strTexto = strTexto
            ' The entry is stored again through LlevarTexto(key, text), which re-adds the
            ' trailing colon for titles.
            LlevarTexto(control.Name, strTexto)
        End If

    End Sub

    ''' <summary>Recalculará el Tamaño del Título (según su Control). Necesario este recálculo cuando los Controles son cambiados de localización o de tamaño (según Panel para los Tabs, etc.)</summary>
    Public Sub LlevarTextoTituloTamano(ByVal control As Control) Implements IBackgroundSkinBase.LlevarTextoTituloTamano

        Dim rectangleText As RectangleF = New RectangleF
        If Me._dicBackgroundSkinTexts IsNot Nothing AndAlso Me._dicBackgroundSkinTexts.ContainsKey(control.Name) Then
            If Me._dicBackgroundSkinTexts(control.Name).TextoTipo = BackgroundSkinText.enTextoTipo.Titulo Then
                ' The caption sits 1 px right of and 17 px above the control, as wide as the
                ' control. Height 0 gives top line alignment when painted. When the entry
                ' carries a Control, DibujarTextoControlLibre replaces this rectangle on every
                ' paint.
                rectangleText = New RectangleF(control.Left + 1, control.Top - 17, control.Width, 0)
                Me._dicBackgroundSkinTexts(control.Name).BaseRectangle = rectangleText
            End If
        End If
    End Sub

    ''' <summary>Borrará todos los Textos añadidos al Control que llama.</summary>
    Public Sub ClearTextos() Implements IBackgroundSkinBase.ClearTextos

        ' The dictionary is created lazily on the first added text, so clearing before that
        ' does nothing.
        If Me._dicBackgroundSkinTexts IsNot Nothing Then
            Me._dicBackgroundSkinTexts.Clear()
        End If

    End Sub

    ''' <summary>Borrará un Texto añadido al Control que llama (tipo Libre o Titulo), por su Key.</summary>
    Public Sub ClearTexto(ByVal strKey As String) Implements IBackgroundSkinBase.ClearTexto

        ' An unknown key is ignored.
        If Me._dicBackgroundSkinTexts IsNot Nothing AndAlso Me._dicBackgroundSkinTexts.ContainsKey(strKey) Then
            Me._dicBackgroundSkinTexts.Remove(strKey)
        End If

    End Sub

    ''' <summary>Añadir, modificar, un texto libre en el Continer del Control o Formulario, alineado a la izquierda.</summary>
    ''' <param name="strKey">Key de Identificación del Texto libre.</param>
    ''' <param name="strTexto">Texto a mostrar al Control.</param>
    ''' <param name="baseRectangle">Coordenadas del Rectangle, sus Puntos X e Y (Izquierda, Arriba), el Tamaño de Ancho y Alto (que servirá para tipo de LineAlignment del Texto, si es igual 0 será Arriba,Near, el resto Centrado,Center).</param>
    ''' <param name="textoFuente">Fuente o Tipo de letra a usar.</param>
    ''' <param name="textoPencil">Pincel, el que traerá el Puntero o Pencil (está clase Brush puede utilizar: SolidBrush o LinearBrush).</param>
    Public Sub LlevarTextoLibre(ByVal strKey As String, ByVal strTexto As String, ByVal baseRectangle As RectangleF, ByVal textoFuente As Font, ByVal textoPencil As Brush) Implements IBackgroundSkinBase.LlevarTextoLibre
        ' Left-aligned, and cut with ".." when wider than a non-zero rectangle width.
        LlevarTexto(strKey, BackgroundSkinText.enTextoTipo.Libre, strTexto, baseRectangle, StringAlignment.Near, textoFuente, textoPencil, False)
    End Sub

    ''' <summary>Añadir, modificar, un texto libre en el Continer del Control o Formulario. Se puede marcar su alineación (StringAlignment)</summary>
    Public Sub LlevarTextoLibre(ByVal strKey As String, ByVal strTexto As String, ByVal baseRectangle As RectangleF, ByVal textoAlinear As StringAlignment, ByVal textoFuente As Font, ByVal textoPencil As Brush) Implements IBackgroundSkinBase.LlevarTextoLibre
        LlevarTexto(strKey, BackgroundSkinText.enTextoTipo.Libre, strTexto, baseRectangle, textoAlinear, textoFuente, textoPencil, False)
    End Sub

    ''' <summary>Añadir, modificar, un texto libre en el Continer del Control o Formulario. Se puede marcar su alineación (StringAlignment) y gestionar como Multiline. Operación solo válida para los Controles que implementa IControlBackgroundPaint, para añadir al Background.</summary>
    ''' <remarks>
    ''' En modo Multiline=True el Texto no se recorta, el Rectangle debería ser del Tamaño que deseamos.
    ''' </remarks>
    ''' <param name="strKey">Key de Identificación del Texto libre.</param>
    ''' <param name="strTexto">Texto a mostrar al Control.</param>
    ''' <param name="baseRectangle">Coordenadas del Rectangle, sus Puntos X e Y (Izquierda, Arriba), el Tamaño de Ancho y Alto (que servirá para tipo de LineAlignment del Texto, si es igual 0 será Arriba,Near, el resto Centrado,Center).</param>
    ''' <param name="textoFuente">Fuente o Tipo de letra a usar.</param>
    ''' <param name="textoPencil">Pincel, el que traerá el Puntero o Pencil (está clase Brush puede utilizar: SolidBrush o LinearBrush).</param>
    ''' <param name="bMultiline">Si es True, el Texto no se recorta cuando se pasa del Ancho del Rectangle.</param>
    Public Sub LlevarTextoLibre(ByVal strKey As String, ByVal strTexto As String, ByVal baseRectangle As RectangleF, ByVal textoAlinear As StringAlignment, ByVal textoFuente As Font, ByVal textoPencil As Brush, ByVal bMultiline As Boolean) Implements IBackgroundSkinBase.LlevarTextoLibre
        ' With bMultiline True the painter skips the truncation loop and draws the whole text
        ' into the rectangle.
        LlevarTexto(strKey, BackgroundSkinText.enTextoTipo.Libre, strTexto, baseRectangle, textoAlinear, textoFuente, textoPencil, bMultiline)
    End Sub

    ''' <summary>Modificará la Fuente o tipo de letra que usará el texto seleccionado.</summary>
    ''' <param name="strKey">Key de Identificación del Texto libre.</param>
    ''' <param name="fuente">Fuente o Tipo de letra a usar.</param>
    Public Sub LlevarTexto(ByVal strKey As String, ByVal fuente As System.Drawing.Font) Implements IBackgroundSkinBase.LlevarTexto
        ' An unknown key is ignored. The brush stays as stored, so font and brush are paired
        ' only when set together through the full overloads.
        If Me._dicBackgroundSkinTexts IsNot Nothing AndAlso Me._dicBackgroundSkinTexts.ContainsKey(strKey) Then
            Me._dicBackgroundSkinTexts(strKey).TextoFuente = fuente
        End If
    End Sub

    ''' <summary>Modificará el Texto seleccionado.</summary>
    '''<param name="strKey">Key de Identificación del Texto libre.</param>
    '''<param name="strTexto">Texto a mostrar al Control.</param>
    Public Sub LlevarTexto(ByVal strKey As String, ByVal strTexto As String) Implements IBackgroundSkinBase.LlevarTexto
        If Me._dicBackgroundSkinTexts IsNot Nothing AndAlso Me._dicBackgroundSkinTexts.ContainsKey(strKey) Then
            ' Free text is stored trimmed and unchanged. Titles get a trailing colon but no
            ' asterisk, so the required marker must already be in strTexto.
            If Me._dicBackgroundSkinTexts(strKey).TextoTipo = BackgroundSkinText.enTextoTipo.Libre Then
                Me._dicBackgroundSkinTexts(strKey).Texto = strTexto.Trim
            Else
                If Not strTexto.Trim.EndsWith(":") And strTexto.Trim.Length > 0 Then
                    strTexto = strTexto.Trim & ":"
                End If
                Me._dicBackgroundSkinTexts(strKey).Texto = strTexto.Trim
            End If
        End If
    End Sub

    ''' <summary>Modificará la ubicación del Texto. Operación solo válida para los Controles que implementa IControlBackgroundPaint, para añadir al Background.</summary>
    ''' <param name="strKey">Key de Identificación del Texto libre.</param>
    ''' <param name="baseRectangle">
    ''' Coordenadas del Rectangle, sus Puntos X e Y (Izquierda, Arriba), el Tamaño de Ancho y Alto (que servirá para tipo de LineAlignment del Texto, si es igual 0 será Arriba,Near, el resto Centrado,Center).
    ''' </param>
    Public Sub LlevarTexto(ByVal strKey As String, ByVal baseRectangle As RectangleF) Implements IBackgroundSkinBase.LlevarTexto
        If Me._dicBackgroundSkinTexts IsNot Nothing AndAlso Me._dicBackgroundSkinTexts.ContainsKey(strKey) Then
            If Me._dicBackgroundSkinTexts(strKey).TextoTipo = BackgroundSkinText.enTextoTipo.Libre Then
                Me._dicBackgroundSkinTexts(strKey).BaseRectangle = baseRectangle
            Else
                ' A title rectangle is shifted 1 px right and 17 px up from the given point.
                ' Width 0 turns off truncation (see the width test in
                ' DibujarTextoControlLibre), and height 0 gives top alignment.
                baseRectangle.X = baseRectangle.X + 1
                baseRectangle.Y = baseRectangle.Y - 17
                baseRectangle.Width = 0
                baseRectangle.Height = 0
                Me._dicBackgroundSkinTexts(strKey).BaseRectangle = baseRectangle
            End If
        End If

    End Sub

    ''' <summary>Modificará el Texto y la posición del mismo. Operación solo válida para los Controles que implementa IControlBackgroundPaint, para añadir al Background.</summary>
    ''' <param name="strKey">Key de Identificación del Texto libre.</param>
    ''' <param name="strTexto">Texto a mostrar al Control.</param>
    ''' <param name="baseRectangle">
    ''' Coordenadas del Rectangle, sus Puntos X e Y (Izquierda, Arriba), el Tamaño de Ancho y Alto (que servirá para tipo de LineAlignment del Texto, si es igual 0 será Arriba,Near, el resto Centrado,Center).
    ''' </param>
    Public Sub LlevarTexto(ByVal strKey As String, ByVal strTexto As String, ByVal baseRectangle As RectangleF) Implements IBackgroundSkinBase.LlevarTexto
        If Me._dicBackgroundSkinTexts IsNot Nothing AndAlso Me._dicBackgroundSkinTexts.ContainsKey(strKey) Then
            ' Unlike the other setters, the text is stored as given, with no trim and no
            ' colon.
            Me._dicBackgroundSkinTexts(strKey).Texto = strTexto
            Me._dicBackgroundSkinTexts(strKey).BaseRectangle = baseRectangle
        End If
    End Sub

    ''' <summary>Añadir, modificar, un texto en el Continer del Control o Formulario, en una posición fija. Se puede marcar su alineación (StringAlignment) y gestionar como Multiline.</summary>
    ''' <param name="strKey">Key de Identificación del Texto libre.</param>
    ''' <param name="textoTipo">Tipo de Texto a utilizar: Titulo para ponerlo encima del Campo del Control (formato: Texto: ), Libre (Sin modificaciones).</param>
    ''' <param name="strTexto">Texto a mostrar al Control.</param>
    ''' <param name="baseRectangle">
    ''' Coordenadas del Rectangle, sus Puntos X e Y (Izquierda, Arriba), el Tamaño de Ancho y Alto (que servirá para tipo de LineAlignment del Texto, si es igual 0 será Arriba,Near, el resto Centrado,Center).</param>
    ''' <param name="textoAlinear">Alineación horizontal del texto en el Rectangle.</param>
    ''' <param name="textoFuente">Fuente o Tipo de letra a usar.</param>
    ''' <param name="textoPencil">Pincel, el que traerá el Puntero o Pencil (está clase Brush puede utilizar: SolidBrush o LinearBrush).</param>
    ''' <param name="bMultiline">Si es True, el Texto no se recorta cuando se pasa del Ancho del Rectangle.</param>
    Private Sub LlevarTexto(ByVal strKey As String, ByVal textoTipo As BackgroundSkinText.enTextoTipo, ByVal strTexto As String, ByVal baseRectangle As RectangleF, ByVal textoAlinear As StringAlignment, ByVal textoFuente As Font, ByVal textoPencil As Brush, ByVal bMultiline As Boolean)

        ' This is the lazy creation point for the dictionary. Every other member checks for
        ' Nothing or runs after an add.
        If Me._dicBackgroundSkinTexts Is Nothing Then
            Me._dicBackgroundSkinTexts = New Dictionary(Of String, BackgroundSkinText)
        End If

        strTexto = strTexto.Trim()
        ' On update, the entry keeps the TextoTipo it was created with. textoTipo is only used
        ' when a new entry is added.
        If Me._dicBackgroundSkinTexts.ContainsKey(strKey) Then
            Me._dicBackgroundSkinTexts(strKey).Texto = strTexto
            Me._dicBackgroundSkinTexts(strKey).BaseRectangle = baseRectangle
            Me._dicBackgroundSkinTexts(strKey).TextoAlinear = textoAlinear
            Me._dicBackgroundSkinTexts(strKey).TextoFuente = textoFuente
            Me._dicBackgroundSkinTexts(strKey).TextoPencil = textoPencil
            Me._dicBackgroundSkinTexts(strKey).Multiline = bMultiline
        Else
            Me._dicBackgroundSkinTexts.Add(strKey, New BackgroundSkinText(strKey, textoTipo, strTexto, baseRectangle, textoAlinear, textoFuente, textoPencil, bMultiline))
        End If
    End Sub

    ''' <summary>Añadir, modificar, un texto en el Continer del Control o Formulario, situado según su Control.</summary>
    ''' <param name="strKey">Key de Identificación del Texto libre.</param>
    ''' <param name="textoTipo">Tipo de Texto a utilizar: Titulo para ponerlo encima del Campo del Control (formato: Texto: ), Libre (Sin modificaciones).</param>
    ''' <param name="strTexto">Texto a mostrar al Control.</param>
    ''' <param name="control">El Control que envía el Texto.</param>
    ''' <param name="textoAlinear">Alineación horizontal del texto en el Rectangle.</param>
    ''' <param name="textoFuente">Fuente o Tipo de letra a usar.</param>
    ''' <param name="textoPencil">Pincel, el que traerá el Puntero o Pencil (está clase Brush puede utilizar: SolidBrush o LinearBrush).</param>
    ''' <param name="bMultiline">Si es True, el Texto no se recorta cuando se pasa del Ancho del Rectangle.</param>
    Private Sub LlevarTexto(ByVal strKey As String, ByVal textoTipo As BackgroundSkinText.enTextoTipo, ByVal strTexto As String, ByVal control As Control, ByVal textoAlinear As StringAlignment, ByVal textoFuente As Font, ByVal textoPencil As Brush, ByVal bMultiline As Boolean)
        If Me._dicBackgroundSkinTexts Is Nothing Then
            Me._dicBackgroundSkinTexts = New Dictionary(Of String, BackgroundSkinText)
        End If

        strTexto = strTexto.Trim()
        ' On update the stored BaseRectangle is left as is, but the Control is replaced. The
        ' painter rebuilds the rectangle from that Control.
        If Me._dicBackgroundSkinTexts.ContainsKey(strKey) Then
            Me._dicBackgroundSkinTexts(strKey).Texto = strTexto
            Me._dicBackgroundSkinTexts(strKey).Control = control
            Me._dicBackgroundSkinTexts(strKey).TextoAlinear = textoAlinear
            Me._dicBackgroundSkinTexts(strKey).TextoFuente = textoFuente
            Me._dicBackgroundSkinTexts(strKey).TextoPencil = textoPencil
            Me._dicBackgroundSkinTexts(strKey).Multiline = bMultiline
        Else
            Me._dicBackgroundSkinTexts.Add(strKey, New BackgroundSkinText(strKey, textoTipo, strTexto, control, textoAlinear, textoFuente, textoPencil, bMultiline))
        End If

    End Sub

    ''' <summary>
    ''' Draws every stored text in dictionary order. Before the first text is added there is
    ''' nothing to draw.
    ''' </summary>
    Protected Sub DibujarTextos(ByVal graphics As Graphics)
        Dim backgroundText As BackgroundSkinText = Nothing

        If Me._dicBackgroundSkinTexts Is Nothing Then Return

        For Each backgroundText In Me._dicBackgroundSkinTexts.Values
            DibujarTextoControlLibre(graphics, backgroundText)
        Next backgroundText
    End Sub

    Private Sub DibujarTextoControlLibre(ByVal graphics As Graphics, ByVal backgroundText As BackgroundSkinText)
        Dim stringformat As System.Drawing.StringFormat = Nothing
        Dim strTexto As String = String.Empty
        Dim intTambiénLineHeight As Integer = -1
        Dim fuente As Font = Nothing
        Dim pencil As Brush = Nothing

        stringformat = New StringFormat()
        stringformat.Alignment = backgroundText.TextoAlinear

        If backgroundText.Control Is Nothing Then
            ' For free texts, height 0 anchors the text at the top and any other height
            ' centres it vertically in the rectangle.
            If backgroundText.BaseRectangle.Height = 0 Then
                stringformat.LineAlignment = StringAlignment.Near
            Else
                stringformat.LineAlignment = StringAlignment.Center
            End If
        Else
            ' The caption follows the control's current bounds on every paint, so moved or
            ' resized controls need no extra call. The width is the control's width, so a
            ' caption is cut to it.
            backgroundText.BaseRectangle = New RectangleF(backgroundText.Control.Left + 1, backgroundText.Control.Top - SchemaFuente.CampoDistanciaATitulo, backgroundText.Control.Width, 0)
            stringformat.LineAlignment = StringAlignment.Near
        End If

        ' Font and brush are taken as a pair. Without a font the stored brush is ignored and
        ' black is used.
        If backgroundText.TextoFuente Is Nothing Then
            fuente = SchemaFuente.FuenteCamposTitulos
            pencil = Brushes.Black
        Else
            fuente = backgroundText.TextoFuente
            pencil = backgroundText.TextoPencil
        End If


        strTexto = backgroundText.Texto
        ' Counts how many characters have been cut from the end of Texto.
        intTambiénLineHeight = 0

        ' Multiline texts are never shortened.
        If backgroundText.Multiline = False Then
            ' A rectangle width of 0 means no limit.
            If backgroundText.BaseRectangle.Width > 0 And graphics.MeasureString(strTexto, fuente).Width > backgroundText.BaseRectangle.Width Then
                ' Each pass keeps one character fewer of the original Texto and appends a
                ' suffix. For example, "*Dirección:" (11 chars) is tried as "*Dirección..:",
                ' "*Direcció..:", and so on until the measured width fits. The first try is
                ' wider than the original because the suffix replaces only one character.
                While graphics.MeasureString(strTexto, fuente).Width > backgroundText.BaseRectangle.Width
                    intTambiénLineHeight += 1
                    If backgroundText.Texto.Length - intTambiénLineHeight > 0 Then
                        If backgroundText.TextoTipo = BackgroundSkinText.enTextoTipo.Titulo Then
                            strTexto = backgroundText.Texto.Substring(0, backgroundText.Texto.Length - intTambiénLineHeight) & "..:"
                        Else
                            strTexto = backgroundText.Texto.Substring(0, backgroundText.Texto.Length - intTambiénLineHeight) & ".."
                        End If
                    Else
                        ' With no characters left a single dot is drawn, even if it does not
                        ' fit.
                        strTexto = "."
                        Exit While
                    End If
                End While
            End If
        End If
        graphics.DrawString(strTexto, fuente, pencil, backgroundText.BaseRectangle, stringformat)
        stringformat.Dispose()

    End Sub

End Class
