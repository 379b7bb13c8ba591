' Stands in for PerpetuumSoft Reporting: the export filters (PerpetuumSoft.Reporting.Export.Pdf/Rtf/Excel/Html).
' Each writes a rendered document's pages of text lines to the file or stream the caller gives.

Imports PerpetuumSoft.Reporting.DOM

Namespace PerpetuumSoft.Reporting.Export

    Public MustInherit Class ExportFilter
        ''' <summary>Writes the document to a file. showDialog is taken as given: the stand-in opens no options dialog.</summary>
        Public Sub Export(ByVal document As Document, ByVal fileName As String, ByVal showDialog As Boolean)
            Using archivo As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                Escribir(document, archivo)
            End Using
        End Sub

        ''' <summary>Writes the document to the stream, left open and set back to its start.</summary>
        Public Sub Export(ByVal document As Document, ByVal stream As Stream)
            Escribir(document, stream)
            stream.Flush()
            If stream.CanSeek Then stream.Position = 0
        End Sub

        Friend MustOverride Sub Escribir(ByVal document As Document, ByVal stream As Stream)

        Friend Shared Sub EscribirTexto(ByVal stream As Stream, ByVal strTexto As String, ByVal codificacion As Encoding)
            Dim bytes() As Byte = codificacion.GetBytes(strTexto)
            stream.Write(bytes, 0, bytes.Length)
        End Sub
    End Class

End Namespace

Namespace PerpetuumSoft.Reporting.Export.Pdf

    ''' <summary>A text PDF: one A4 page per document page, Courier, each field in its colour.</summary>
    Public Class PdfExportFilter
        Inherits PerpetuumSoft.Reporting.Export.ExportFilter

        ' Image settings kept as set: the text PDF holds no images.
        Public Property KeepOriginalImageResolutionAndQuality As Boolean = True
        Public Property ImageQuality As Integer = 100
        Public Property ImageResolution As Integer = 96

        Friend Overrides Sub Escribir(ByVal document As Document, ByVal stream As Stream)
            Dim ascii As Encoding = Encoding.ASCII
            Dim objetos As New List(Of String)   ' object bodies, numbered from 1
            Dim iPaginas As Integer = document.Pages.Count
            ' 1 catalog, 2 pages, 3 Courier, 4 Courier-Bold, then per page: page object and content
            objetos.Add("<< /Type /Catalog /Pages 2 0 R >>")
            Dim kids As New StringBuilder()
            For i As Integer = 0 To iPaginas - 1
                kids.Append((5 + 2 * i).ToString() & " 0 R ")
            Next
            objetos.Add("<< /Type /Pages /Kids [" & kids.ToString() & "] /Count " & iPaginas.ToString() & " >>")
            objetos.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>")
            objetos.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Courier-Bold /Encoding /WinAnsiEncoding >>")

            Dim fTamano As Single = document.FontSize
            For i As Integer = 0 To iPaginas - 1
                Dim contenido As New StringBuilder()
                ' The first baseline sits one font size below the top margin, and each line steps
                ' down 1.2 times the size. At 9 points in portrait, that puts the first line at
                ' 842 - 36 - 9 = 797.
                Dim y As Single = document.PageHeight - Document.Margin - fTamano
                For Each linea As PageLine In document.Pages(i).Lines
                    Dim iColumna As Integer = 0
                    For Each seg As LineSegment In linea.Segments
                        If seg.Text.Trim().Length > 0 Then
                            contenido.Append(Num(seg.Color.R / 255.0F) & " " & Num(seg.Color.G / 255.0F) & " " & Num(seg.Color.B / 255.0F) & " rg ")
                            ' Bold lines use Courier-Bold, while the italic and underline flags
                            ' are dropped. The library's PDF filter reproduces the template's
                            ' fonts and styles.
                            contenido.Append("BT /" & If(linea.Bold, "F2", "F1") & " " & Num(fTamano) & " Tf ")
                            ' Text is placed by character column in monospaced Courier rather than
                            ' at template positions. x = 36 + column × size × 0.6, so column 10 at
                            ' 9 points gives 36 + 54 = 90. Blank segments are skipped, but their
                            ' length still advances the column.
                            contenido.Append(Num(Document.Margin + iColumna * fTamano * 0.6F) & " " & Num(y) & " Td (" & Cadena(seg.Text) & ") Tj ET" & vbLf)
                        End If
                        iColumna += seg.Text.Length
                    Next
                    y -= fTamano * 1.2F
                Next
                objetos.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & Num(document.PageWidth) & " " & Num(document.PageHeight) & "] " &
                            "/Resources << /Font << /F1 3 0 R /F2 4 0 R >> >> /Contents " & (6 + 2 * i).ToString() & " 0 R >>")
                objetos.Add("<< /Length " & contenido.Length.ToString() & " >>" & vbLf & "stream" & vbLf & contenido.ToString() & "endstream")
            Next

            Dim salida As New MemoryStream()
            Dim desplazamientos As New List(Of Long)
            EscribirTexto(salida, "%PDF-1.4" & vbLf, ascii)
            For i As Integer = 0 To objetos.Count - 1
                desplazamientos.Add(salida.Position)
                EscribirTexto(salida, (i + 1).ToString() & " 0 obj" & vbLf & objetos(i) & vbLf & "endobj" & vbLf, ascii)
            Next
            Dim lXref As Long = salida.Position
            Dim xref As New StringBuilder()
            xref.Append("xref" & vbLf & "0 " & (objetos.Count + 1).ToString() & vbLf & "0000000000 65535 f " & vbLf)
            For Each d As Long In desplazamientos
                xref.Append(d.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            xref.Append("trailer" & vbLf & "<< /Size " & (objetos.Count + 1).ToString() & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & lXref.ToString() & vbLf & "%%EOF" & vbLf)
            EscribirTexto(salida, xref.ToString(), ascii)
            salida.WriteTo(stream)
        End Sub

        Private Shared Function Num(ByVal f As Single) As String
            Return f.ToString("0.###", Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A PDF string body in ASCII: ( ) \ escaped, Latin-1 characters as octal, others as ?.</summary>
        Private Shared Function Cadena(ByVal s As String) As String
            Dim sb As New StringBuilder()
            For Each c As Char In s
                Dim n As Integer = AscW(c)
                If c = "("c OrElse c = ")"c OrElse c = "\"c Then
                    sb.Append("\"c).Append(c)
                ElseIf n >= 32 AndAlso n < 127 Then
                    sb.Append(c)
                ElseIf n >= 160 AndAlso n < 256 Then
                    sb.Append("\" & Convert.ToString(n, 8))
                ElseIf n = &H20AC Then
                    sb.Append("\200")   ' euro sign in WinAnsiEncoding
                Else
                    sb.Append("?"c)
                End If
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace

Namespace PerpetuumSoft.Reporting.Export.Rtf

    ''' <summary>Plain RTF: Courier New, one paragraph per line, a page break per page.</summary>
    Public Class RtfExportFilter
        Inherits PerpetuumSoft.Reporting.Export.ExportFilter

        Friend Overrides Sub Escribir(ByVal document As Document, ByVal stream As Stream)
            Dim colores As New List(Of Color)
            Dim cuerpo As New StringBuilder()
            For i As Integer = 0 To document.Pages.Count - 1
                If i > 0 Then cuerpo.Append("\page" & vbCrLf)
                For Each linea As PageLine In document.Pages(i).Lines
                    ' Only bold is carried into the RTF; italic and underline are lost. Each
                    ' distinct segment colour becomes one colour-table entry, numbered from 1
                    ' because the table opens with the empty auto entry.
                    cuerpo.Append(If(linea.Bold, "\b ", "\b0 "))
                    For Each seg As LineSegment In linea.Segments
                        Dim iColor As Integer = colores.FindIndex(Function(c) c.ToArgb() = seg.Color.ToArgb())
                        If iColor < 0 Then
                            colores.Add(seg.Color)
                            iColor = colores.Count - 1
                        End If
                        cuerpo.Append("\cf" & (iColor + 1).ToString() & " " & Cadena(seg.Text))
                    Next
                    cuerpo.Append("\par" & vbCrLf)
                Next
            Next

            Dim rtf As New StringBuilder()
            rtf.Append("{\rtf1\ansi\deff0{\fonttbl{\f0\fmodern Courier New;}}{\colortbl;")
            For Each c As Color In colores
                rtf.Append("\red" & c.R.ToString() & "\green" & c.G.ToString() & "\blue" & c.B.ToString() & ";")
            Next
            rtf.Append("}" & vbCrLf)
            If document.Landscape Then rtf.Append("\landscape\paperw16838\paperh11906") Else rtf.Append("\paperw11906\paperh16838")
            rtf.Append("\margl720\margr720\margt720\margb720\f0\fs" & CInt(document.FontSize * 2).ToString() & vbCrLf)
            rtf.Append(cuerpo.ToString())
            rtf.Append("}" & vbCrLf)
            EscribirTexto(stream, rtf.ToString(), Encoding.ASCII)
        End Sub

        Private Shared Function Cadena(ByVal s As String) As String
            Dim sb As New StringBuilder()
            For Each c As Char In s
                If c = "\"c OrElse c = "{"c OrElse c = "}"c Then
                    sb.Append("\"c).Append(c)
                ElseIf AscW(c) >= 32 AndAlso AscW(c) < 127 Then
                    sb.Append(c)
                Else
                    sb.Append("\u" & CShort(AscW(c) - If(AscW(c) > 32767, 65536, 0)).ToString() & "?")
                End If
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace

Namespace PerpetuumSoft.Reporting.Export.Excel

    ''' <summary>SpreadsheetML (Excel 2003 XML): one row per line, one cell per field (or the line's text when it has none).</summary>
    Public Class ExcelExportFilter
        Inherits PerpetuumSoft.Reporting.Export.ExportFilter

        Friend Overrides Sub Escribir(ByVal document As Document, ByVal stream As Stream)
            Dim ajustes As New XmlWriterSettings With {.Encoding = New UTF8Encoding(False), .Indent = True, .CloseOutput = False}
            Const ss As String = "urn:schemas-microsoft-com:office:spreadsheet"
            Using w As XmlWriter = XmlWriter.Create(stream, ajustes)
                w.WriteStartDocument()
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("Workbook", ss)
                w.WriteAttributeString("xmlns", "ss", Nothing, ss)
                w.WriteStartElement("Worksheet", ss)
                w.WriteAttributeString("Name", ss, Left(If(String.IsNullOrEmpty(document.Name), "Report", document.Name), 31))
                w.WriteStartElement("Table", ss)
                For Each pagina As Page In document.Pages
                    For Each linea As PageLine In pagina.Lines
                        w.WriteStartElement("Row", ss)
                        Dim celdas As New List(Of String)
                        For Each seg As LineSegment In linea.Segments
                            If seg.IsField Then celdas.Add(seg.Text.Trim())
                        Next
                        If celdas.Count = 0 AndAlso linea.Text.Trim().Length > 0 Then celdas.Add(linea.Text.Trim())
                        For Each strCelda As String In celdas
                            w.WriteStartElement("Cell", ss)
                            w.WriteStartElement("Data", ss)
                            w.WriteAttributeString("Type", ss, "String")
                            w.WriteString(strCelda)
                            w.WriteEndElement()
                            w.WriteEndElement()
                        Next
                        w.WriteEndElement()
                    Next
                Next
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndDocument()
            End Using
        End Sub
    End Class

End Namespace

Namespace PerpetuumSoft.Reporting.Export.Html

    Public Enum ImagesFormat
        Png = 0
        Gif = 1
        Jpeg = 2
    End Enum

    ''' <summary>An HTML page: each document page in a &lt;pre&gt; block, fields in their colour.</summary>
    Public Class HtmlExportFilter
        Inherits PerpetuumSoft.Reporting.Export.ExportFilter

        ' Image settings kept as set: the text page holds no images.
        Public Property ImagesFormat As ImagesFormat = ImagesFormat.Png
        Public Property ImagesResolution As Integer = 96

        Friend Overrides Sub Escribir(ByVal document As Document, ByVal stream As Stream)
            Dim html As New StringBuilder()
            html.Append("<!DOCTYPE html>" & vbLf & "<html><head><meta charset=""utf-8""><title>" & Net.WebUtility.HtmlEncode(document.Name) & "</title></head><body>" & vbLf)
            For i As Integer = 0 To document.Pages.Count - 1
                If i > 0 Then html.Append("<hr>" & vbLf)
                html.Append("<pre>" & vbLf)
                For Each linea As PageLine In document.Pages(i).Lines
                    If linea.Bold Then html.Append("<b>")
                    For Each seg As LineSegment In linea.Segments
                        Dim strTexto As String = Net.WebUtility.HtmlEncode(seg.Text)
                        If seg.Color.ToArgb() <> Color.Black.ToArgb() AndAlso seg.Text.Trim().Length > 0 Then
                            html.Append("<span style=""color:" & ColorTranslator.ToHtml(Color.FromArgb(seg.Color.ToArgb())) & """>" & strTexto & "</span>")
                        Else
                            html.Append(strTexto)
                        End If
                    Next
                    If linea.Bold Then html.Append("</b>")
                    html.Append(vbLf)
                Next
                html.Append("</pre>" & vbLf)
            Next
            html.Append("</body></html>" & vbLf)
            EscribirTexto(stream, html.ToString(), New UTF8Encoding(False))
        End Sub
    End Class

End Namespace
