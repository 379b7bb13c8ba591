' Builds the alarm report for the selected company. It loads a dataset schema from an XML file in
' the RepDef folder under the startup path. It then fills that dataset with one row of localized
' captions and one row per alarm, and hands it to a general report manager, which renders it.
' CrearReporteAlarmas drives the flow through ManejarReporteAlarmaDataset, which calls
' ObtenerAlarmas, AgregarReporteTextos and AgregarAlarma in that order. The schema must define the
' Texto and Alarma tables with the column names in these constants, or the row assignments fail.
Imports System.Windows.Forms
Imports PerpetuumSoft.Reporting.Components

Imports GTAccesoCapaDatosSoporte.SoporteAlarmas
Imports MitaVo.SoporteDeIdiomas
Imports RalvoNia.CalendarioInfo
Imports AlroVio.SistemaPreferencias
Imports AlroVio.PresentacionNumeros

Public Class ReporteAlarmas

#Region "const"

    ''' <summary>
    ''' Key under which the filled dataset is registered in the report manager's DataSources.
    ''' </summary>
    Private Const RADS_Alarma As String = "dsAlarma"
    Private Const RAT_Texto As String = "Texto"
    Private Const RAT_Alarma As String = "Alarma"

    Private Const RAI_TextoGrupo As String = "TextoGrupo"
    Private Const RAI_TextoNombre As String = "TextoNombre"
    Private Const RAI_TextoEntidades As String = "TextoEntidades"
    Private Const RAI_TextoAlarmaExipra As String = "TextoAlarmaExipra"
    Private Const RAI_TextoNivel As String = "TextoNivel"

    Private Const RAI_IDAlarma As String = "IDAlarma"
    Private Const RAI_Grupo As String = "Grupo"
    Private Const RAI_Nombre As String = "Nombre"
    Private Const RAI_Entidades As String = "Entidades"
    Private Const RAI_Expira As String = "Expira"
    Private Const RAI_Nivel As String = "Nivel"
#End Region

#Region "Campos"
    ''' <summary>
    ''' Set once when the type initializes; the data model schema file is read from this folder.
    ''' </summary>
    Private Shared _strFilePath As String = Application.StartupPath & "\RepDef"
    Private Shared _strReporteAlarmaNombreDeArchivo As String = "ReporteAlarmas"
    Private Shared _strReporteAlarmaModeloDeDatosNombreDeArchivo As String = "ReporteAlarmasModeloDeDatos"
#End Region

    ''' <summary>
    ''' Both ByRef parameters are outputs: the localized report title and the current time. The wait
    ''' cursor is always reset in Finally, even when building fails.
    ''' </summary>
    Public Shared Function CrearReporteAlarmas(ByVal owner As System.Windows.Forms.Form, ByRef strNombreDeReporte As String, _
                                               ByRef dtFechaDeReporte As DateTime) As ReportSlot
        'Inicialización
        Dim newReportMng As ReportManager = Nothing
        Dim customReportsSlot As ReportSlot = Nothing

        Dim dsDatos As DataSet = Nothing

        Dim propiedades As Dictionary(Of String, String) = Nothing

        Try
            'Poner el cursor en espera
            owner.Cursor = Cursors.WaitCursor
            owner.Refresh()

            'Crear el reporte
            strNombreDeReporte = TomarTexto(20204)
            dtFechaDeReporte = DateTime.Now

            propiedades = New Dictionary(Of String, String)

            dsDatos = ManejarReporteAlarmaDataset()

            ' The third argument tells the general report builder whether the Alarma table came
            ' back empty.
            newReportMng = AuydaDeReportes.CrearReporteGeneral(strNombreDeReporte, dtFechaDeReporte, dsDatos.Tables(RAT_Alarma).Rows.Count = 0, propiedades, SistemaPreferencias.EmpresaSeleccionada.Empresa.NombreEmpresa, SistemaPreferencias.EmpresaSeleccionada.EmpresaLogo, True, True)

            customReportsSlot = AuydaDeReportes.CrearReportSlot(_strReporteAlarmaNombreDeArchivo, "RepDetalles")
            newReportMng.Reports.Add(customReportsSlot)

            'Le anexamos el DataSource ya construido
            newReportMng.DataSources.Add(RADS_Alarma, dsDatos)

            ' Only the manager's first report is rendered, and that same report is returned.
            newReportMng.Reports(0).RenderDocument()
        Catch ex As Exception
            ' The new exception carries the original message and inner exception but not the
            ' original stack.
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            owner.Cursor = Cursors.Default
        End Try

        Return newReportMng.Reports(0)
    End Function

    Private Shared Function ObtenerAlarmas() As Dictionary(Of Integer, List(Of AlarmaExpiradaPorFecha))
        Dim dicInforme As Dictionary(Of Integer, List(Of AlarmaExpiradaPorFecha)) = Nothing

        dicInforme = ObtenerAlarmasExpiradasPorFecha(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa)

        Return dicInforme
    End Function

    ''' <summary>
    ''' The function name serves as the result variable. The schema is loaded before any rows are
    ''' added, because the tables and columns come from it.
    ''' </summary>
    Private Shared Function ManejarReporteAlarmaDataset() As DataSet
        'Inicialización
        Dim dicAlarmas As Dictionary(Of Integer, List(Of AlarmaExpiradaPorFecha)) = Nothing

        Dim lstAlarmas As List(Of AlarmaExpiradaPorFecha) = Nothing

        Dim alarma As AlarmaExpiradaPorFecha = Nothing

        'Cargar el modelo de datos de reportes
        ManejarReporteAlarmaDataset = Nothing
        ManejarReporteAlarmaDataset = New DataSet()
        ManejarReporteAlarmaDataset.ReadXmlSchema(System.IO.Path.Combine(_strFilePath, _strReporteAlarmaModeloDeDatosNombreDeArchivo) & ".xml")

        AgregarReporteTextos(ManejarReporteAlarmaDataset)

        dicAlarmas = ObtenerAlarmas()

        ' Each key is a group id that is stored on every alarm row of its list; groups follow the
        ' dictionary's enumeration order.
        For Each iIDALarmaGrupo As Integer In dicAlarmas.Keys
            lstAlarmas = dicAlarmas.Item(iIDALarmaGrupo)
            For Each alarma In lstAlarmas
                AgregarAlarma(ManejarReporteAlarmaDataset, iIDALarmaGrupo, alarma)
            Next
        Next
    End Function

    Private Shared Sub AgregarReporteTextos(ByRef ds As DataSet)
        'Inicialización
        Dim dr As DataRow = Nothing

        dr = ds.Tables(RAT_Texto).NewRow()
        dr(RAI_TextoGrupo) = TomarTexto(20404)
        dr(RAI_TextoNombre) = TomarTexto(12015)
        dr(RAI_TextoEntidades) = TomarTexto(12059)
        dr(RAI_TextoAlarmaExipra) = TomarTexto(66401)
        dr(RAI_TextoNivel) = TomarTexto(20401)

        ds.Tables(RAT_Texto).Rows.Add(dr)
    End Sub

    Private Shared Sub AgregarAlarma(ByRef ds As DataSet, ByVal iIDAlarmaGrupo As Integer, _
                                     ByVal alarmaExpiradaPorFecha As AlarmaExpiradaPorFecha)
        'Inicialización
        Dim dr As DataRow = Nothing

        Dim longDifDias As Long = -1
        Dim strExpiraFecha As String = String.Empty

        ' DateDiff counts calendar-day boundaries from the start of today. For example, an expiry
        ' tomorrow gives 1 and uses text 5503 with "1"; an expiry today or earlier gives 0 or less
        ' and uses text 6300; an expiry five days out uses text 5504 with "5". A missing date uses
        ' text 5502.
        If alarmaExpiradaPorFecha.FechaAlarmaExpirada IsNot Nothing Then
            longDifDias = DateDiff(DateInterval.Day, ObtenerPrimerDelDia(DateTime.Today), CDate(alarmaExpiradaPorFecha.FechaAlarmaExpirada))

            If longDifDias = 1 Then
                strExpiraFecha = TomarTextoConArgs(5503, longDifDias.ToString)
            ElseIf longDifDias < 1 Then
                strExpiraFecha = TomarTexto(6300)
            Else
                strExpiraFecha = TomarTextoConArgs(5504, longDifDias.ToString)
            End If
        Else
            strExpiraFecha = TomarTexto(5502)
        End If

        dr = ds.Tables(RAT_Alarma).NewRow()
        dr(RAI_IDAlarma) = alarmaExpiradaPorFecha.IDAlarma
        dr(RAI_Grupo) = iIDAlarmaGrupo
        dr(RAI_Nombre) = alarmaExpiradaPorFecha.NombreAlarma

        ' Types 1 to 3 get fixed captions, and type 4 looks up the alarm's entity list by its id.
        ' Any other type leaves Entidades unassigned in the row.
        Select Case alarmaExpiradaPorFecha.IDAlarmaTipo
            Case 1
                dr(RAI_Entidades) = TomarTexto(1401)
            Case 2
                dr(RAI_Entidades) = TomarTexto(1402)
            Case 3
                dr(RAI_Entidades) = TomarTexto(1403)
            Case 4
                dr(RAI_Entidades) = ObtenerEntidadesPorAlarmaString(alarmaExpiradaPorFecha.IDAlarma)
        End Select

        dr(RAI_Expira) = strExpiraFecha

        ' The alarm level is shown with the money-style number formatting rather than as a raw
        ' double.
        dr(RAI_Nivel) = GetDoubleAsMoneyString(alarmaExpiradaPorFecha.NivelAlarma)
        ds.Tables(RAT_Alarma).Rows.Add(dr)
    End Sub
End Class
