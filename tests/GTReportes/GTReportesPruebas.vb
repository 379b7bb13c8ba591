Imports System.IO
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports RalvoNia
Imports GTReportes
Imports Xunit

''' <summary>
''' The reports (GTReportes) on a catalog with a company, its bank and cash and their entries:
''' the consolidation report builds and carries the company's figures, and its export writes them.
''' </summary>
<Collection("DALNENIA")>
Public Class GTReportesPruebas

    Public Sub New()
        CatalogoNuevo()
        ' The reports read RepDef beside the running program (here the test runner), as the
        ' program reads the RepDef its build puts beside GTAplicacionUI.exe.
        Dim strDestino As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "RepDef")
        Directory.CreateDirectory(strDestino)
        For Each strArchivo As String In Directory.GetFiles(Path.Combine(Path.GetDirectoryName(GetType(GTReportesPruebas).Assembly.Location), "RepDef"))
            File.Copy(strArchivo, Path.Combine(strDestino, Path.GetFileName(strArchivo)), True)
        Next
    End Sub

#Region "Ayudas"
    ''' <summary>
    ''' A company as frmEmpresaAgregarEditarVisualizar adds it, its bank and cash and four entries
    ''' dated today; it becomes the selected company of the first user, as after the login.
    ''' </summary>
    Private Shared Function EmpresaConApuntes() As EmpresaEntity
        Dim objEmpresa As New EmpresaEntity()
        Dim objEmpresaUsuario As EmpresaUsuarioEntity
        Dim dtInicio As New Date(Today.Year, 1, 1)

        objEmpresa.NombreEmpresa = "Empresa Reportes"
        objEmpresa.Nifempresa = "B00000001"
        objEmpresa.EsActivoEmpresa = True
        objEmpresa.MonedaEmpresa = "EUR"
        objEmpresa.ParametrizacionEmpresa = 0
        objEmpresa.FechaPeriodoInicialEmpresa = dtInicio
        objEmpresa.PeriodosHistoricosEmpresa = 1
        objEmpresa.PeriodosEnEstudioEmpresa = 1
        objEmpresa.NotasEmpresa = String.Empty
        objEmpresaUsuario = objEmpresa.GetMultiEmpresaUsuario(False).AddNew
        objEmpresaUsuario.Idusuario = 1
        objEmpresaUsuario.EsEmpresaAdministrador = True
        objEmpresa.TiempoUltimoControlPeriodoEmpresa = dtInicio
        SoporteEmpresas.AgregarEmpresa(objEmpresa, Nothing)

        Dim objBanco As EntidadEntity = EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 1", 1000)
        Dim objCaja As EntidadEntity = EntidadAgregar(objEmpresa, enDBEntidadTipo.Caja, "Caja 1", 200)
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Cobro, objBanco.Identidad, 500)
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Pago, objBanco.Identidad, 120.5)
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Pago, objCaja.Identidad, 40)
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.IncrementoCajaOBanco, objCaja.Identidad, 30)

        SistemaPreferencias.UsuarioConectado.LlevarUsuario(SoporteUsuarios.ObtenerUsuario(1))
        SistemaPreferencias.EmpresaSeleccionada.LlevarEmpresa(objEmpresa)
        Return objEmpresa
    End Function

#End Region

    <Fact>
    Public Sub ReporteConsolidacion_LlevaLasCifrasDeLaEmpresaYSeExporta()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim lsEmpresas As New List(Of SimpleItemCheckList) From {New SimpleItemCheckList(0, objEmpresa.NombreEmpresa, objEmpresa.Idempresa, True, CObj(objEmpresa))}
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime

        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReporteConsolidacionDeEmpresa.CrearReporteConsolidacion(lsEmpresas, strNombre, dtFecha, True, False)
        Assert.NotNull(rsSlot.Document)

        ' The company's row as the spreadsheet export writes it: name, periods, receipts,
        ' payments, their total, bank, cash and what remains.
        Dim strArchivo As String = Path.Combine(Path.GetTempPath(), "ReporteConsolidacion.xls")
        Call New PerpetuumSoft.Reporting.Export.Excel.ExcelExportFilter().Export(rsSlot.Document, strArchivo, False)
        Dim xmlHoja As New Xml.XmlDocument()
        xmlHoja.Load(strArchivo)
        Dim strFilas As List(Of String()) = xmlHoja.GetElementsByTagName("Row", "urn:schemas-microsoft-com:office:spreadsheet").Cast(Of Xml.XmlElement) _
            .Select(Function(f) f.GetElementsByTagName("Cell", "urn:schemas-microsoft-com:office:spreadsheet").Cast(Of Xml.XmlElement).Select(Function(c) c.InnerText).ToArray()).ToList()
        Dim strFila() As String = strFilas.Single(Function(f) f.Length = 8 AndAlso f(0) = "Empresa Reportes")

        Dim dblEsperado() As Double = {500.0, -160.5, 500.0 - 160.5, 1000 + 500 - 120.5, 200 - 40 + 30}
        Assert.Equal(dblEsperado.Select(Function(d) PresentacionNumeros.GetDoubleAsMoneyString(d)).ToArray(), strFila.Skip(2).Take(5).ToArray())
    End Sub

End Class
