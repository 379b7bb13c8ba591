Imports System.IO
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio

''' <summary>
''' What every report test starts from: RepDef beside the running program, a company with its bank,
''' cash and entries, and the rows a report's spreadsheet export writes.
''' </summary>
Public Module Reportes

    ''' <summary>
    ''' A company as frmEmpresaAgregarEditarVisualizar adds it, its bank (1000) and cash (200) and four
    ''' pending entries dated today: a receipt of 500 and a payment of 120.5 on the bank, a payment of 40
    ''' and an increase of 30 on the cash. It becomes the selected company of the first user, as after the login.
    ''' </summary>
    Public Function EmpresaConApuntes() As EmpresaEntity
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

    ''' <summary>
    ''' The report exported as the preview's Excel button exports it, read back: one string array per
    ''' line, holding the line's fields (or the whole line when it has none).
    ''' </summary>
    Public Function FilasExportadas(ByVal rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot) As List(Of String())
        Const strHoja As String = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim strArchivo As String = Path.Combine(Path.GetTempPath(), "Reporte.xls")
        Dim xmlHoja As New Xml.XmlDocument()

        Call New PerpetuumSoft.Reporting.Export.Excel.ExcelExportFilter().Export(rsSlot.Document, strArchivo, False)
        xmlHoja.Load(strArchivo)
        Return xmlHoja.GetElementsByTagName("Row", strHoja).Cast(Of Xml.XmlElement) _
            .Select(Function(f) f.GetElementsByTagName("Cell", strHoja).Cast(Of Xml.XmlElement).Select(Function(c) c.InnerText).ToArray()).ToList()
    End Function

End Module
