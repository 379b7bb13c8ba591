Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports GTReportes
Imports Xunit

''' <summary>
''' Printing a previewed report: the preview's print option on the printer stand-in
''' (stubs/Impresora, which must be running) writes the job as a PDF file in its folder, IMPRESORA_PDF.
''' Needs a display (xvfb-run).
''' </summary>
<Collection("DALNENIA")>
Public Class ReporteImprimirPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    ''' <summary>
    ''' The user previews the treasury movements report, presses Imprimir (option 1) and accepts the
    ''' print dialog: a new PDF appears in the printer's folder, with as many pages as the report's PDF export.
    ''' </summary>
    <Fact>
    Public Sub ReporteVistaPrevia_Imprimir_EscribeElTrabajoConSusPaginas()
        Dim strCarpeta As String = If(Environment.GetEnvironmentVariable("IMPRESORA_PDF"), "/var/tmp/impresora")
        Dim dtInicial As New Date(Today.Year, Today.Month, 1)
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime
        Dim tmrDialogo As New Timer With {.Interval = 200}
        ' The print dialog is the one open form with an OK button that is not the program's: the user accepts it.
        AddHandler tmrDialogo.Tick, Sub()
                                        For Each frmDialogo As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.AcceptButton IsNot Nothing AndAlso f.GetType().Assembly Is GetType(Form).Assembly).ToList()
                                            tmrDialogo.Stop()
                                            frmDialogo.AcceptButton.PerformClick()
                                        Next
                                    End Sub
        EmpresaConApuntes()
        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReporteMovimientoTesoreria.CrearReporteMovimientoTesoreria(dtInicial, dtInicial.AddMonths(1).AddDays(-1), Nothing, Nothing, Nothing, Nothing, Nothing, strNombre, dtFecha, True, False, False)
        Dim lsAntes As String() = If(Directory.Exists(strCarpeta), Directory.GetFiles(strCarpeta, "*.pdf"), {})

        Try
            Using frm As New ElviLin.frmReporteVistaPrevia(ElviLin.frmReporteVistaPrevia.enReporteModo.ReporteTesoreria, rsSlot, strNombre, dtFecha)
                frm.Show()
                Application.DoEvents()
                tmrDialogo.Start()
                GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.Controls.Find("btnOpcion1", True).Single(), New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
            End Using
        Finally
            tmrDialogo.Dispose()
        End Try

        ' The printer writes the job a moment later: wait for the new file to be complete.
        Dim strPdf As String = Nothing
        Dim dtFin As Date = Date.Now.AddSeconds(30)
        While strPdf Is Nothing AndAlso Date.Now < dtFin
            Threading.Thread.Sleep(250)
            strPdf = If(Directory.Exists(strCarpeta), Directory.GetFiles(strCarpeta, "*.pdf"), {}).Except(lsAntes) _
                .FirstOrDefault(Function(f) File.ReadAllText(f, Text.Encoding.ASCII).TrimEnd().EndsWith("%%EOF"))
        End While
        Assert.True(strPdf IsNot Nothing, "no job file in " & strCarpeta)
        Dim strExportado As String = Path.Combine(Path.GetTempPath(), "Reporte.pdf")
        Call New PerpetuumSoft.Reporting.Export.Pdf.PdfExportFilter().Export(rsSlot.Document, strExportado, False)
        Dim Paginas As Func(Of String, Integer) = Function(f) Regex.Matches(File.ReadAllText(f, Text.Encoding.ASCII), "/Type\s*/Page(?!s)").Count
        Assert.Equal(Paginas(strExportado), Paginas(strPdf))
    End Sub

    ''' <summary>
    ''' The user opens a report's preview: its viewer fills the window below the zoom buttons, down to
    ''' the margin _Resize leaves (one button height and three borders), not the designer's 228 px.
    ''' </summary>
    <Fact>
    Public Sub ReporteVistaPrevia_AlAbrir_ElVisorLlenaLaPantalla()
        Dim dtInicial As New Date(Today.Year, Today.Month, 1)
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime
        EmpresaConApuntes()
        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReporteMovimientoTesoreria.CrearReporteMovimientoTesoreria(dtInicial, dtInicial.AddMonths(1).AddDays(-1), Nothing, Nothing, Nothing, Nothing, Nothing, strNombre, dtFecha, True, False, False)
        Using frm As New ElviLin.frmReporteVistaPrevia(ElviLin.frmReporteVistaPrevia.enReporteModo.ReporteTesoreria, rsSlot, strNombre, dtFecha)
            frm.Show()
            Application.DoEvents()
            Dim ctlVisor As Control = frm.Controls.Find("rvActualReporte", True).Single()
            Assert.True(ctlVisor.Top > frm.Controls.Find("btnZoomBajar", True).Single().Bottom)
            Assert.Equal(frm.Height - DorraVik.SchemaFuente.BotoneHeight - DorraVik.SchemaFuente.PantallaBorde * 3, ctlVisor.Bottom)
        End Using
    End Sub

End Class
