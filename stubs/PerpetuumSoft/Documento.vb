' Stands in for PerpetuumSoft Reporting: the rendered document (DOM.Document) as pages of text lines,
' and the plain renderer that lays a layout file's bands out over the data sources' rows.
'
' Layout file (RepDef\<Report>.xml), the plainest form this stand-in reads:
'   <Report Orientation="Portrait|Landscape" Columns="96" LinesPerPage="64">
'     <Band Source="dsName.Table" Where="ChildCol=ParentCol" If="[!]path" Style="StyleName" Text="{Col,-20} {Col.Prop,12:N2}"> ...nested bands... </Band>
'     <SubReport Name="RepDetalles"/>                 (the manager's other slots of that ReportName)
'     <PageFooter Source="dsName.Table" Text="{TextoPagina} {#Page}/{#Pages}"/>
'   </Report>
' A band repeats over its Source rows (or runs once in its parent's row), writes Text as one line and
' then its nested bands. A path names a column of the current row, Table.Column (first row of a table
' of the same data set) or dsName.Table.Column, then optional properties (Importe.Valor). A field
' whose column value has a TextFill (SolidFill) is drawn in that colour. ",n" pads/cuts to n characters
' (negative: left-aligned), ":fmt" is a .NET format.

Imports System.Reflection
Imports PerpetuumSoft.Reporting.Components

Namespace PerpetuumSoft.Reporting.DOM

    Friend Class LineSegment
        Public Text As String = String.Empty
        Public Color As Color = Color.Black
        Public IsField As Boolean
    End Class

    Friend Class PageLine
        Public ReadOnly Segments As New List(Of LineSegment)
        Public Bold As Boolean
        Public Italic As Boolean
        Public Underline As Boolean

        Public ReadOnly Property Text As String
            Get
                Dim sb As New StringBuilder()
                For Each s As LineSegment In Segments
                    sb.Append(s.Text)
                Next
                Return sb.ToString()
            End Get
        End Property
    End Class

    Friend Class Page
        Public ReadOnly Lines As New List(Of PageLine)
    End Class

    ''' <summary>A rendered report: pages of text lines.</summary>
    Public Class Document
        Friend ReadOnly Pages As New List(Of Page)
        Friend Name As String = String.Empty
        Friend Landscape As Boolean
        Friend Columns As Integer = 96
        Friend LinesPerPage As Integer = 64

        ''' <summary>Page size in points (A4) and the font size that fits Columns x LinesPerPage in it.</summary>
        Friend ReadOnly Property PageWidth As Single
            Get
                ' The page size here is always A4 in points, 842 x 595 when landscape, and one
                ' font size serves the whole document. The library takes page size, margins and
                ' fonts from the report template.
                Return If(Landscape, 842.0F, 595.0F)
            End Get
        End Property

        Friend ReadOnly Property PageHeight As Single
            Get
                Return If(Landscape, 595.0F, 842.0F)
            End Get
        End Property

        Friend Const Margin As Single = 36.0F

        Friend ReadOnly Property FontSize As Single
            Get
                ' For example, portrait with 96 columns and 64 lines gives 523 / 57.6 ≈ 9.08 by
                ' width and 770 / 76.8 ≈ 10.03 by height, so the size is 9.08 points. Layouts with
                ' fewer columns and lines stop at the 10-point cap.
                Dim porAncho As Single = (PageWidth - 2 * Margin) / (Math.Max(Columns, 1) * 0.6F)
                Dim porAlto As Single = (PageHeight - 2 * Margin) / (Math.Max(LinesPerPage, 1) * 1.2F)
                Return Math.Min(10.0F, Math.Min(porAncho, porAlto))
            End Get
        End Property
    End Class

End Namespace

Namespace PerpetuumSoft.Reporting.Components

    ''' <summary>Lays a slot's layout out over the manager's data sources and paginates the lines.</summary>
    Friend Class Renderizador
        Private ReadOnly _manager As ReportManager
        Private ReadOnly _lineas As New List(Of DOM.PageLine)

        Public Sub New(ByVal manager As ReportManager)
            _manager = manager
        End Sub

        Public Function Renderizar(ByVal slot As ReportSlot) As DOM.Document
            Dim raiz As XmlElement = slot.CargarDiseno()
            Dim doc As New DOM.Document()
            doc.Name = slot.ReportName
            doc.Landscape = String.Equals(raiz.GetAttribute("Orientation"), "Landscape", StringComparison.OrdinalIgnoreCase)
            If raiz.HasAttribute("Columns") Then doc.Columns = Integer.Parse(raiz.GetAttribute("Columns"))
            If raiz.HasAttribute("LinesPerPage") Then doc.LinesPerPage = Integer.Parse(raiz.GetAttribute("LinesPerPage"))

            ProcesarHijos(raiz, slot, Nothing, Nothing)

            Dim pie As XmlElement = CType(raiz.SelectSingleNode("PageFooter"), XmlElement)
            ' Pages break on a count of text lines, and two lines are kept for the footer when
            ' there is one: a blank line, then the footer. Short pages are padded below so each
            ' footer lands on the same line. The library breaks pages by the heights of its bands
            ' on the template page.
            Dim iLineasCuerpo As Integer = doc.LinesPerPage - If(pie Is Nothing, 0, 2)
            If iLineasCuerpo < 1 Then iLineasCuerpo = 1

            Dim pagina As DOM.Page = Nothing
            For Each linea As DOM.PageLine In _lineas
                If pagina Is Nothing OrElse pagina.Lines.Count >= iLineasCuerpo Then
                    pagina = New DOM.Page()
                    doc.Pages.Add(pagina)
                End If
                pagina.Lines.Add(linea)
            Next
            If doc.Pages.Count = 0 Then doc.Pages.Add(New DOM.Page())

            If pie IsNot Nothing Then
                Dim fila As DataRow = Nothing
                Dim ds As DataSet = Nothing
                Dim tabla As DataTable = BuscarTabla(pie.GetAttribute("Source"), Nothing)
                If tabla IsNot Nothing Then
                    ds = tabla.DataSet
                    If tabla.Rows.Count > 0 Then fila = tabla.Rows(0)
                End If
                For i As Integer = 0 To doc.Pages.Count - 1
                    Dim extras As New Dictionary(Of String, Object)
                    extras("#Page") = i + 1
                    extras("#Pages") = doc.Pages.Count
                    Do While doc.Pages(i).Lines.Count < iLineasCuerpo
                        doc.Pages(i).Lines.Add(New DOM.PageLine())
                    Loop
                    doc.Pages(i).Lines.Add(New DOM.PageLine())
                    doc.Pages(i).Lines.Add(CrearLinea(pie, slot, fila, ds, extras))
                Next
            End If

            Return doc
        End Function

        Private Sub ProcesarHijos(ByVal elemento As XmlElement, ByVal slot As ReportSlot, ByVal fila As DataRow, ByVal ds As DataSet)
            For Each hijo As XmlNode In elemento.ChildNodes
                Dim e As XmlElement = TryCast(hijo, XmlElement)
                If e Is Nothing Then Continue For
                Select Case e.LocalName
                    Case "Band"
                        ProcesarBanda(e, slot, fila, ds)
                    Case "SubReport"
                        For Each otro As ReportSlot In _manager.Reports
                            If otro IsNot slot AndAlso String.Equals(otro.ReportName, e.GetAttribute("Name"), StringComparison.OrdinalIgnoreCase) Then
                                ' A SubReport here lays out the other slot's layout inline at this
                                ' point, with no current row or data set. That slot's bands must
                                ' therefore name their Source as dsName.Table.
                                ProcesarHijos(otro.CargarDiseno(), otro, Nothing, Nothing)
                            End If
                        Next
                End Select
            Next
        End Sub

        Private Sub ProcesarBanda(ByVal e As XmlElement, ByVal slot As ReportSlot, ByVal fila As DataRow, ByVal ds As DataSet)
            Dim filas As New List(Of DataRow)
            If e.HasAttribute("Source") Then
                Dim tabla As DataTable = BuscarTabla(e.GetAttribute("Source"), ds)
                If tabla Is Nothing Then Return
                ds = tabla.DataSet
                Dim strDonde As String = e.GetAttribute("Where")
                For Each r As DataRow In tabla.Rows
                    If strDonde.Length > 0 AndAlso fila IsNot Nothing Then
                        Dim partes() As String = strDonde.Split("="c)
                        ' Where takes a single Child=Parent pair and compares the boxed values
                        ' with Object.Equals, so an Integer 5 does not match a Long 5. A pair
                        ' without "=" fails here once a parent row exists. The library binds
                        ' detail bands through its own data-source expressions.
                        If Not Object.Equals(r(partes(0).Trim()), fila(partes(1).Trim())) Then Continue For
                    End If
                    filas.Add(r)
                Next
            Else
                filas.Add(fila)
            End If

            For Each r As DataRow In filas
                If e.HasAttribute("If") AndAlso Not EsCierto(e.GetAttribute("If"), r, ds) Then Continue For
                If e.HasAttribute("Text") Then _lineas.Add(CrearLinea(e, slot, r, ds, Nothing))
                ProcesarHijos(e, slot, r, ds)
            Next
        End Sub

        ''' <summary>"dsName.Table" from the manager, or "Table" from the current data set.</summary>
        Private Function BuscarTabla(ByVal strFuente As String, ByVal ds As DataSet) As DataTable
            If String.IsNullOrEmpty(strFuente) Then Return Nothing
            Dim partes() As String = strFuente.Split("."c)
            If partes.Length = 2 AndAlso _manager.DataSources.ContainsKey(partes(0)) Then
                Dim dsFuente As DataSet = TryCast(_manager.DataSources(partes(0)), DataSet)
                If dsFuente IsNot Nothing AndAlso dsFuente.Tables.Contains(partes(1)) Then Return dsFuente.Tables(partes(1))
                Return Nothing
            End If
            If ds IsNot Nothing AndAlso ds.Tables.Contains(strFuente) Then Return ds.Tables(strFuente)
            Return Nothing
        End Function

        Private Function EsCierto(ByVal strRuta As String, ByVal fila As DataRow, ByVal ds As DataSet) As Boolean
            Dim bNegar As Boolean = strRuta.StartsWith("!")
            Dim color As Color
            Dim valor As Object = Resolver(strRuta.TrimStart("!"c).Trim(), fila, ds, Nothing, color)
            Dim bCierto As Boolean
            If valor Is Nothing Then
                bCierto = False
            ElseIf TypeOf valor Is Boolean Then
                bCierto = CBool(valor)
            ElseIf TypeOf valor Is String Then
                bCierto = CStr(valor).Length > 0 AndAlso Not String.Equals(CStr(valor), "False", StringComparison.OrdinalIgnoreCase)
            ElseIf TypeOf valor Is IConvertible Then
                bCierto = Not Convert.ToDouble(valor).Equals(0.0)
            Else
                bCierto = True
            End If
            Return bCierto Xor bNegar
        End Function

        ''' <summary>Value of a path; color gets the TextFill colour of the column value, if it has one.</summary>
        Private Function Resolver(ByVal strRuta As String, ByVal fila As DataRow, ByVal ds As DataSet,
                                  ByVal extras As Dictionary(Of String, Object), ByRef color As Color) As Object
            color = Color.Black
            If extras IsNot Nothing AndAlso extras.ContainsKey(strRuta) Then Return extras(strRuta)
            Dim partes() As String = strRuta.Split("."c)
            Dim valor As Object = Nothing
            Dim i As Integer
            If fila IsNot Nothing AndAlso fila.Table.Columns.Contains(partes(0)) Then
                valor = fila(partes(0)) : i = 1
            ElseIf partes.Length > 1 AndAlso ds IsNot Nothing AndAlso ds.Tables.Contains(partes(0)) Then
                valor = PrimerValor(ds.Tables(partes(0)), partes(1)) : i = 2
            ElseIf partes.Length > 2 AndAlso _manager.DataSources.ContainsKey(partes(0)) Then
                Dim dsFuente As DataSet = TryCast(_manager.DataSources(partes(0)), DataSet)
                If dsFuente Is Nothing OrElse Not dsFuente.Tables.Contains(partes(1)) Then Return Nothing
                valor = PrimerValor(dsFuente.Tables(partes(1)), partes(2)) : i = 3
            Else
                Return Nothing
            End If
            If valor Is Nothing OrElse TypeOf valor Is DBNull Then Return Nothing

            Dim propRelleno As PropertyInfo = valor.GetType().GetProperty("TextFill")
            If propRelleno IsNot Nothing AndAlso GetType(PerpetuumSoft.Framework.Drawing.SolidFill).IsAssignableFrom(propRelleno.PropertyType) Then
                Dim relleno As PerpetuumSoft.Framework.Drawing.SolidFill = CType(propRelleno.GetValue(valor, Nothing), PerpetuumSoft.Framework.Drawing.SolidFill)
                If relleno IsNot Nothing Then color = relleno.Color
            End If

            For j As Integer = i To partes.Length - 1
                If valor Is Nothing Then Return Nothing
                Dim prop As PropertyInfo = valor.GetType().GetProperty(partes(j))
                If prop Is Nothing Then Return Nothing
                valor = prop.GetValue(valor, Nothing)
            Next
            Return valor
        End Function

        Private Shared Function PrimerValor(ByVal tabla As DataTable, ByVal strColumna As String) As Object
            If tabla.Rows.Count = 0 OrElse Not tabla.Columns.Contains(strColumna) Then Return Nothing
            Return tabla.Rows(0)(strColumna)
        End Function

        ''' <summary>Turns a band's Text into one line of literal and field segments.</summary>
        Private Function CrearLinea(ByVal e As XmlElement, ByVal slot As ReportSlot, ByVal fila As DataRow, ByVal ds As DataSet,
                                    ByVal extras As Dictionary(Of String, Object)) As DOM.PageLine
            Dim linea As New DOM.PageLine()
            Dim estilo As DOM.Style = Nothing
            If slot.StyleSheet IsNot Nothing Then estilo = slot.StyleSheet.Buscar(e.GetAttribute("Style"))
            If estilo IsNot Nothing Then
                linea.Bold = (estilo.Font.Bold = PerpetuumSoft.Framework.Drawing.FontStyleMode.Yes)
                linea.Italic = (estilo.Font.Italic = PerpetuumSoft.Framework.Drawing.FontStyleMode.Yes)
                linea.Underline = (estilo.Font.Underline = PerpetuumSoft.Framework.Drawing.FontStyleMode.Yes)
            End If

            Dim strPlantilla As String = e.GetAttribute("Text")
            Dim iPos As Integer = 0
            Do While iPos < strPlantilla.Length
                Dim iAbre As Integer = strPlantilla.IndexOf("{"c, iPos)
                Dim iCierra As Integer = If(iAbre < 0, -1, strPlantilla.IndexOf("}"c, iAbre))
                If iAbre < 0 OrElse iCierra < 0 Then
                    linea.Segments.Add(New DOM.LineSegment With {.Text = strPlantilla.Substring(iPos)})
                    Exit Do
                End If
                If iAbre > iPos Then linea.Segments.Add(New DOM.LineSegment With {.Text = strPlantilla.Substring(iPos, iAbre - iPos)})
                linea.Segments.Add(CrearCampo(strPlantilla.Substring(iAbre + 1, iCierra - iAbre - 1), fila, ds, extras))
                iPos = iCierra + 1
            Loop
            Return linea
        End Function

        Private Function CrearCampo(ByVal strCampo As String, ByVal fila As DataRow, ByVal ds As DataSet,
                                    ByVal extras As Dictionary(Of String, Object)) As DOM.LineSegment
            Dim strFormato As String = String.Empty
            Dim iAncho As Integer = 0
            Dim iDosPuntos As Integer = strCampo.IndexOf(":"c)
            If iDosPuntos >= 0 Then
                strFormato = strCampo.Substring(iDosPuntos + 1)
                strCampo = strCampo.Substring(0, iDosPuntos)
            End If
            Dim iComa As Integer = strCampo.IndexOf(","c)
            If iComa >= 0 Then
                iAncho = Integer.Parse(strCampo.Substring(iComa + 1).Trim())
                strCampo = strCampo.Substring(0, iComa)
            End If

            Dim segmento As New DOM.LineSegment With {.IsField = True}
            Dim valor As Object = Resolver(strCampo.Trim(), fila, ds, extras, segmento.Color)
            Dim strTexto As String
            If valor Is Nothing Then
                strTexto = String.Empty
            ElseIf strFormato.Length > 0 AndAlso TypeOf valor Is IFormattable Then
                strTexto = CType(valor, IFormattable).ToString(strFormato, Globalization.CultureInfo.CurrentCulture)
            Else
                strTexto = Convert.ToString(valor, Globalization.CultureInfo.CurrentCulture)
            End If
            strTexto = strTexto.Replace(vbCr, " ").Replace(vbLf, " ")

            Dim iLargo As Integer = Math.Abs(iAncho)
            If iLargo > 0 Then
                If strTexto.Length > iLargo Then strTexto = strTexto.Substring(0, iLargo)
                strTexto = If(iAncho < 0, strTexto.PadRight(iLargo), strTexto.PadLeft(iLargo))
            End If
            segmento.Text = strTexto
            Return segmento
        End Function
    End Class

End Namespace
