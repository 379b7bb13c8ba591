' Stands in for PerpetuumSoft Reporting: the preview control (PerpetuumSoft.Reporting.View.ReportViewer)
' showing a rendered document's pages as text, with zoom and printing through PrintDocument.

Imports System.Drawing.Printing
Imports PerpetuumSoft.Reporting.Components
Imports PerpetuumSoft.Reporting.DOM

Namespace PerpetuumSoft.Reporting.View

    ''' <summary>
    ''' Shows a rendered report document's pages as monospaced text in a scrolling control, and
    ''' prints them through PrintDocument. Setting Source renders the document if it has none yet,
    ''' then sizes the scroll area. SetNewZoom turns FitBest into a fixed scale taken from the
    ''' current client size. Painting and printing both go through DibujarPagina, which places
    ''' characters on a grid whose cells are 0.6 by 1.2 of the font size.
    ''' </summary>
    Public Enum ViewMode
        Continuous = 0
    End Enum

    Public Enum ZoomMode
        None = 0
        FitBest = 1
    End Enum

    ''' <summary>A fixed scale (1 = 100 %) or a mode the viewer works the scale out from.</summary>
    Public Class Zoom
        Private ReadOnly _dScale As Double = 1.0
        Private ReadOnly _modo As ZoomMode = ZoomMode.None

        Public Sub New(ByVal scale As Double)
            _dScale = scale
        End Sub

        Public Sub New(ByVal mode As ZoomMode)
            _modo = mode
        End Sub

        Public ReadOnly Property Scale As Double
            Get
                Return _dScale
            End Get
        End Property

        Friend ReadOnly Property Mode As ZoomMode
            Get
                Return _modo
            End Get
        End Property
    End Class

    ''' <summary>Shows the pages of Source's document one under another as text.</summary>
    Public Class ReportViewer
        Inherits UserControl

        Private Const GapPx As Integer = 12
        Private _source As ReportSlot
        Private _zoom As New Zoom(1.0)

        Public Sub New()
            Me.DoubleBuffered = True
            Me.AutoScroll = True
            Me.BackColor = Color.Gray
        End Sub

#Region "Settings kept as set (the stand-in has no tool bar, navigator or status bar)"
        Public Property PageIndex As Integer
        Public Property ShowContent As Boolean
        Public Property ShowDesigner As Boolean
        Public Property ShowExport As Boolean
        Public Property ShowFind As Boolean
        Public Property ShowNavigator As Boolean
        Public Property ShowOpen As Boolean
        Public Property ShowPageNavigator As Boolean
        Public Property ShowPrint As Boolean
        Public Property ShowRefresh As Boolean
        Public Property ShowSave As Boolean
        Public Property ShowScale As Boolean
        Public Property ShowStatusBar As Boolean
        Public Property ShowStatusBarGrip As Boolean
        Public Property ShowToolBar As Boolean
        ''' <summary>Stored only; the stand-in checks no key.</summary>
        Public Property StringRegKey As String = String.Empty
        Public Property ViewMode As ViewMode = ViewMode.Continuous
#End Region

        ''' <summary>The report to show; rendered here when it has no document yet.</summary>
        Public Property Source As ReportSlot
            Get
                Return _source
            End Get
            Set(ByVal value As ReportSlot)
                _source = value
                If _source IsNot Nothing AndAlso _source.Document Is Nothing Then _source.RenderDocument()
                ActualizarTamano()
            End Set
        End Property

        Public ReadOnly Property Zoom As Zoom
            Get
                Return _zoom
            End Get
        End Property

        Public Sub SetNewZoom(ByVal zoom As Zoom)
            If zoom.Mode = ZoomMode.FitBest Then
                _zoom = New Zoom(EscalaAjustada())
            Else
                _zoom = zoom
            End If
            ActualizarTamano()
        End Sub

        ''' <summary>Asks for a printer and prints every page through PrintDocument.</summary>
        Public Sub PrintReport()
            Dim doc As Document = Documento()
            If doc Is Nothing Then Return
            Dim iPagina As Integer = 0
            Using impresion As New PrintDocument()
                impresion.DocumentName = doc.Name
                impresion.DefaultPageSettings.Landscape = doc.Landscape
                AddHandler impresion.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        e.Graphics.PageUnit = GraphicsUnit.Point
                        DibujarPagina(e.Graphics, doc, doc.Pages(iPagina), 0, 0, 1.0F, GraphicsUnit.Point)
                        iPagina += 1
                        e.HasMorePages = iPagina < doc.Pages.Count
                    End Sub
                Using dlg As New PrintDialog()
                    dlg.Document = impresion
                    dlg.UseEXDialog = True
                    If dlg.ShowDialog(Me.FindForm()) = DialogResult.OK Then impresion.Print()
                End Using
            End Using
        End Sub

        Private Function Documento() As Document
            If _source Is Nothing Then Return Nothing
            Return _source.Document
        End Function

        ''' <summary>Pixels per point at the current zoom.</summary>
        Private ReadOnly Property PxPorPunto As Single
            Get
                Return CSng(_zoom.Scale * 96.0 / 72.0)
            End Get
        End Property

        Private Function EscalaAjustada() As Double
            Dim doc As Document = Documento()
            If doc Is Nothing Then Return 1.0
            Dim dAncho As Double = (Me.ClientSize.Width - 2 * GapPx) / (doc.PageWidth * 96.0 / 72.0)
            Dim dAlto As Double = (Me.ClientSize.Height - 2 * GapPx) / (doc.PageHeight * 96.0 / 72.0)
            Return Math.Max(0.1, Math.Min(dAncho, dAlto))
        End Function

        Private Sub ActualizarTamano()
            Dim doc As Document = Documento()
            If doc IsNot Nothing Then
                Me.AutoScrollMinSize = New Size(CInt(doc.PageWidth * PxPorPunto) + 2 * GapPx,
                                                CInt(doc.Pages.Count * (doc.PageHeight * PxPorPunto + GapPx)) + GapPx)
            End If
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim doc As Document = Documento()
            If doc Is Nothing Then Return
            Dim k As Single = PxPorPunto
            Dim fAncho As Single = doc.PageWidth * k
            Dim fAlto As Single = doc.PageHeight * k
            Dim fX As Single = Math.Max(GapPx, (Me.ClientSize.Width - fAncho) / 2) + Me.AutoScrollPosition.X
            Dim fY As Single = GapPx + Me.AutoScrollPosition.Y
            For Each pagina As Page In doc.Pages
                If fY + fAlto >= 0 AndAlso fY <= Me.ClientSize.Height Then
                    e.Graphics.FillRectangle(Brushes.White, fX, fY, fAncho, fAlto)
                    e.Graphics.DrawRectangle(Pens.Black, fX, fY, fAncho, fAlto)
                    DibujarPagina(e.Graphics, doc, pagina, fX, fY, k, GraphicsUnit.Pixel)
                End If
                fY += fAlto + GapPx
            Next
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Me.Invalidate()
        End Sub

        ''' <summary>Draws a page's lines on a monospaced grid; k = graphics units per point.</summary>
        Friend Shared Sub DibujarPagina(ByVal g As Graphics, ByVal doc As Document, ByVal pagina As Page,
                                        ByVal fX As Single, ByVal fY As Single, ByVal k As Single, ByVal unidad As GraphicsUnit)
            Dim fTamano As Single = doc.FontSize
            Dim fCelda As Single = fTamano * 0.6F * k
            Dim fRenglon As Single = fTamano * 1.2F * k
            Dim y As Single = fY + Document.Margin * k
            For Each linea As PageLine In pagina.Lines
                Dim estilo As FontStyle = FontStyle.Regular
                If linea.Bold Then estilo = estilo Or FontStyle.Bold
                If linea.Italic Then estilo = estilo Or FontStyle.Italic
                If linea.Underline Then estilo = estilo Or FontStyle.Underline
                Using fuente As New Font(FontFamily.GenericMonospace, fTamano * k, estilo, unidad)
                    Dim iColumna As Integer = 0
                    For Each seg As LineSegment In linea.Segments
                        If seg.Text.Trim().Length > 0 Then
                            Using pincel As New SolidBrush(seg.Color)
                                ' One character per grid cell, so columns stay aligned whatever the font's advance.
                                For i As Integer = 0 To seg.Text.Length - 1
                                    If seg.Text(i) <> " "c Then g.DrawString(seg.Text(i), fuente, pincel, fX + Document.Margin * k + (iColumna + i) * fCelda, y, StringFormat.GenericTypographic)
                                Next
                            End Using
                        End If
                        iColumna += seg.Text.Length
                    Next
                End Using
                y += fRenglon
            Next
        End Sub
    End Class

End Namespace
