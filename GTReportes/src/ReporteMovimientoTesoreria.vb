' Builds the treasury-movement report. It gathers apuntes for a date range and a set of filters,
' writes them into a DataSet whose structure comes from an XML schema, and hands that DataSet to a
' PerpetuumSoft ReportManager that renders either a vertical or a horizontal layout.
' CrearReporteMovimientoTesoreria is the only public entry point: it formats the chosen filters as
' header parameters, calls ManejarReporteMovimientoTesoreriaDataset, and renders the first report
' slot. The dataset builder writes one row of captions and one row of configuration, then one row
' per apunte, one grand-total row, and optionally one summary row per entity. Debe amounts are
' signed negative and Haber amounts positive throughout, and negative values can be shown in the
' user's configured color.
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports RalvoNia
Imports AlroVio
Imports PerpetuumSoft.Reporting.Components
Imports MitaVo
Imports PerpetuumSoft.Framework.Drawing
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports PerpetuumSoft.Framework.Data
Imports PerpetuumSoft.Framework.Properties
Imports PerpetuumSoft.Reporting.Documents
Imports PerpetuumSoft.Reporting.DOM
Imports PerpetuumSoft.Reporting.Export
Imports PerpetuumSoft.Reporting.Preview
Imports System.Data

''' <summary>
''' Every member is Shared, so the class holds no per-report state; each call builds a fresh DataSet
''' and ReportManager.
''' </summary>
Public Class ReporteMovimientoTesoreria
    ''' <summary>
    ''' Name passed to DataSources.Add when the filled DataSet is registered with the ReportManager.
    ''' </summary>
    Private Const RMTDS_MovimientoTesoreria As String = "dsMovimientoTesoreria"

    ''' <summary>
    ''' Table names. Each must exist in the XML schema loaded by
    ''' ManejarReporteMovimientoTesoreriaDataset, because ds.Tables(name) is indexed directly and
    ''' NewRow is called on the result, which fails when the table is absent.
    ''' </summary>
    Private Const RMTT_Texto As String = "Texto"
    Private Const RMTT_Configuracion As String = "Configuracion"
    Private Const RMTT_MovimientoTesoreria As String = "MovimientoTesoreria"
    Private Const RMTT_MovimientoTesoreriaTotal As String = "MovimientoTesoreriaTotal"
    Private Const RMTT_EntidadSumario As String = "EntidadSumario"

    ''' <summary>
    ''' Column names inside those tables. The Texto* columns hold translated captions and the rest
    ''' hold data. Assigning to a column name that the schema lacks makes DataRow.Item throw an
    ''' ArgumentException.
    ''' </summary>
    Private Const RMTI_TextoMovimientoDeTesoreria As String = "TextoMovimientoDeTesoreria"
    Private Const RMTI_TextoFecha As String = "TextoFecha"
    Private Const RMTI_TextoApunteTipo As String = "TextoApunteTipo"
    Private Const RMTI_TextoClienteProveedor As String = "TextoClienteProveedor"
    Private Const RMTI_TextoConcepto As String = "TextoConcepto"
    Private Const RMTI_TextoEntidad As String = "TextoEntidad"
    Private Const RMTI_TextoNroDoc As String = "TextoNroDoc"
    Private Const RMTI_TextoImporte As String = "TextoImporte"
    Private Const RMTI_TextoEstatus As String = "TextoEstatus"
    Private Const RMTI_TextoImporteTotal As String = "TextoImporteTotal"
    Private Const RMTI_TextoEntidadesSumario As String = "TextoEntidadesSumario"
    Private Const RMTI_TextoNro As String = "TextoNro"
    Private Const RMTI_TextoTipo As String = "TextoTipo"
    Private Const RMTI_TextoNombre As String = "TextoNombre"
    Private Const RMTI_TextoCobros As String = "TextoCobros"
    Private Const RMTI_TextoPagos As String = "TextoPagos"
    Private Const RMTI_TextoTotal As String = "TextoTotal"
    Private Const RMTI_IDApunte As String = "IDApunte"
    Private Const RMTI_Fecha As String = "Fecha"
    Private Const RMTI_Tipo As String = "Tipo"
    Private Const RMTI_ClienteProveedor As String = "ClienteProveedor"
    Private Const RMTI_Concepto As String = "Concepto"
    Private Const RMTI_Entidad As String = "Entidad"
    Private Const RMTI_NroDoc As String = "NroDoc"
    Private Const RMTI_Importe As String = "Importe"
    Private Const RMTI_Estatus As String = "Estatus"
    Private Const RMTI_ImporteTotal As String = "ImporteTotal"
    Private Const RMTI_IDEntidad As String = "IDEntidad"
    Private Const RMTI_Nro As String = "Nro"
    Private Const RMTI_EntidadTipo As String = "EntidadTipo"
    Private Const RMTI_Nombre As String = "Nombre"
    Private Const RMTI_Pagos As String = "Pagos"
    Private Const RMTI_Cobros As String = "Cobros"
    Private Const RMTI_Total As String = "Total"
    ''' <summary>
    ''' Only column of the Configuracion table; it holds the flag that says whether the entity
    ''' summary section is filled.
    ''' </summary>
    Private Const RMTI_IncluyeSumarioEntidades As String = "IncluyeSumarioEntidades"


    ''' <summary>
    ''' This Shared initializer runs once, when the class is first used, so the folder stays fixed
    ''' to the RepDef subfolder of the startup directory for the life of the process.
    ''' </summary>
    Private Shared _strFilePath As String = Application.StartupPath() + "\RepDef"

    ''' <summary>
    ''' Base file names without extension. The two layout names are passed to CrearReportSlot, and
    ''' the data-model name gets ".xml" appended when the schema is read.
    ''' </summary>
    Private Shared _strReporteMovimientoTesoreriaVerticalNombreDeArchivo As String = "ReporteMovimientoTesoreriaVertical"
    Private Shared _strReporteMovimientoTesoreriaHorizontalNombreDeArchivo As String = "ReporteMovimientoTesoreriaHorizontal"
    Private Shared _strReporteMovimientoTesoreriaModeloDeDatosNombreDeArchivo As String = "ReporteMovimientoTesoreriaModeloDeDatos"

    ''' <summary>
    ''' Returns the rendered report slot. strNombreDeReporte and dtFechaDeReporte are outputs: they
    ''' receive the translated title and the current time, which are the same values passed to the
    ''' general report header. A filter list given as Nothing is shown in the header through the
    ''' collecting helpers and is forwarded to the queries; for statuses, Nothing selects the
    ''' default set in ObtenerApuntes.
    ''' </summary>
    Public Shared Function CrearReporteMovimientoTesoreria(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                                                           ByVal lsCliente As List(Of SimpleItemCheckList), _
                                                           ByVal lsProveedor As List(Of SimpleItemCheckList), _
                                                           ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                                                           ByVal lsEntidad As List(Of SimpleItemCheckList), _
                                                           ByVal lsEstatus As List(Of SimpleItemCheckList), _
                                                           ByRef strNombreDeReporte As String, _
                                                           ByRef dtFechaDeReporte As Date, _
                                                           ByVal bIncluyeSumarioEntidades As Boolean, _
                                                           ByVal bEsVertical As Boolean, _
                                                           ByVal bColoresNegativos As Boolean) As ReportSlot

        Dim mReporte As ReportManager = Nothing
        Dim sReporte As ReportSlot = Nothing
        Dim ds As DataSet = Nothing
        Dim dict As Dictionary(Of String, String) = Nothing
        Dim strTitulo = String.Empty

        ' The steps run in a fixed order: header parameters, then the DataSet, then the general
        ' report (which receives whether MovimientoTesoreria has no rows), then the layout slot,
        ' the data source, and finally rendering. The data source is added before RenderDocument
        ' so the layout has data when it renders.
        Try

            '' Titulo
            strNombreDeReporte = SoporteDeIdiomas.TomarTexto(66202)

            '' Fecha
            dtFechaDeReporte = DateTime.Now

            '' Parametros Adicionales
            dict = New Dictionary(Of String, String)


            ' Date-range text. With the last date after the start, the parameter reads "start -
            ' end" in short format. When the last date equals the start, or comes before it, only
            ' the start date is shown.
            If dtFechaUltimo > dtFechaInicial Then
                dict.Add(SoporteDeIdiomas.TomarTexto(12016), CalendarioInfo.ObtenerFechaCorto(dtFechaInicial) + " - " + CalendarioInfo.ObtenerFechaCorto(dtFechaUltimo))
            Else
                ' Es la misma fecha
                dict.Add(SoporteDeIdiomas.TomarTexto(12016), CalendarioInfo.ObtenerFechaCorto(dtFechaInicial))
            End If

            ' Each filter becomes one header parameter keyed by a translated caption;
            ' Dictionary.Add throws if two captions translate to the same text.
            dict.Add(SoporteDeIdiomas.TomarTexto(10010), AuydaDeReportes.ColeccionarClientesSeleccionados(lsCliente))
            dict.Add(SoporteDeIdiomas.TomarTexto(10011), AuydaDeReportes.ColeccionarProveedoresSeleccionados(lsProveedor))
            dict.Add(SoporteDeIdiomas.TomarTexto(12049), AuydaDeReportes.ColeccionarEntidadTiposSeleccionados(lsEntidadTipo))
            dict.Add(SoporteDeIdiomas.TomarTexto(12018), AuydaDeReportes.ColeccionarEntidadesSeleccionados(lsEntidad))
            ' Statuses are formatted by a local helper rather than by AuydaDeReportes; see
            ' ColeccionarEstatusSeleccionados for the Nothing and empty cases.
            dict.Add(SoporteDeIdiomas.TomarTexto(12025), ColeccionarEstatusSeleccionados(lsEstatus))

            '' Datos del reporte
            ds = ManejarReporteMovimientoTesoreriaDataset(dtFechaInicial, dtFechaUltimo, _
                                                          lsCliente, lsProveedor, lsEntidadTipo, lsEntidad, lsEstatus, _
                                                          bIncluyeSumarioEntidades, bColoresNegativos)

            '' Reporte general
            mReporte = AuydaDeReportes.CrearReporteGeneral(strNombreDeReporte, _
                                                           dtFechaDeReporte, _
                                                           ds.Tables(RMTT_MovimientoTesoreria).Rows.Count = 0, _
                                                           dict, _
                                                           SistemaPreferencias.EmpresaSeleccionada.Empresa.NombreEmpresa, _
                                                           SistemaPreferencias.EmpresaSeleccionada.EmpresaLogo, _
                                                           False, bEsVertical)


            '' Reporte Slot
            If bEsVertical Then
                ' Both branches load the same "RepDetalles" slot name; only the layout file
                ' differs. bEsVertical is also passed to CrearReporteGeneral above.
                sReporte = AuydaDeReportes.CrearReportSlot(_strReporteMovimientoTesoreriaVerticalNombreDeArchivo, "RepDetalles")
            Else
                sReporte = AuydaDeReportes.CrearReportSlot(_strReporteMovimientoTesoreriaHorizontalNombreDeArchivo, "RepDetalles")
            End If

            '' Agregamos el reporte slot al reporte general.
            mReporte.Reports.Add(sReporte)

            '' Dataset
            mReporte.DataSources.Add(RMTDS_MovimientoTesoreria, ds)

            '' Render
            mReporte.Reports(0).RenderDocument()

        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

        ' Reached only when no exception occurred. It returns the first report in the manager,
        ' which is the one rendered above.
        Return mReporte.Reports(0)

    End Function

    ''' <summary>
    ''' Joins the NombreItem of each status with ", ", so items "A" and "B" give "A, B". A Nothing
    ''' list yields translated text 17000 in square brackets, while an empty list yields an empty
    ''' string.
    ''' </summary>
    Private Shared Function ColeccionarEstatusSeleccionados(ByVal lsEstatus As List(Of SimpleItemCheckList)) As String
        Dim strReporte As String = String.Empty

        Dim item As SimpleItemCheckList = Nothing

        If lsEstatus Is Nothing Then
            strReporte = "[" + SoporteDeIdiomas.TomarTexto(17000) + "]"
        Else
            For Each item In lsEstatus
                If strReporte.Length = 0 Then
                    strReporte = item.NombreItem
                Else
                    strReporte = strReporte + ", " + item.NombreItem
                End If
            Next
        End If

        Return strReporte
    End Function

    ''' <summary>
    ''' Builds the DataSet that the layouts read. Rows are added in this order: one Texto row, one
    ''' Configuracion row, one MovimientoTesoreria row per apunte, one MovimientoTesoreriaTotal row,
    ''' and, only when bIncluyeSumarioEntidades is True, one EntidadSumario row per entity in the
    ''' summary dictionary.
    ''' </summary>
    Private Shared Function ManejarReporteMovimientoTesoreriaDataset(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                                                                     ByVal lsCliente As List(Of SimpleItemCheckList), _
                                                                     ByVal lsProveedor As List(Of SimpleItemCheckList), _
                                                                     ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                                                                     ByVal lsEntidad As List(Of SimpleItemCheckList), _
                                                                     ByVal lsEstatus As List(Of SimpleItemCheckList), _
                                                                     ByVal bIncluyeSumarioEntidades As Boolean, _
                                                                     ByVal bColoresNegativos As Boolean) As DataSet

        Dim dsResultado As DataSet = Nothing
        Dim apunte As ApunteEntity = Nothing
        Dim alApuntes As ApunteCollection = Nothing
        Dim dSaldoTotal As Double = -1.0
        Dim dict As Dictionary(Of Int32, EntidadParaReporte) = Nothing
        Dim entidadSumario As EntidadParaReporte = Nothing

        '' Inicializamos el reporte
        dsResultado = New DataSet()
        ' Loads only the table and column structure from
        ' RepDef\ReporteMovimientoTesoreriaModeloDeDatos.xml, so the DataSet starts with no rows.
        ' A missing or unreadable file makes this call throw, and the caller's Catch rethrows it.
        dsResultado.ReadXmlSchema(IO.Path.Combine(_strFilePath, _strReporteMovimientoTesoreriaModeloDeDatosNombreDeArchivo) + ".xml")

        '' Llenamos todo el resto del reporte
        AgregarReporteTextos(dsResultado)
        ' The caption and configuration tables each receive exactly one row, written before any
        ' data, so both exist even when no apuntes match.
        AgregarConfiguracion(dsResultado, bIncluyeSumarioEntidades)

        ' This argument order puts lsEstatus before lsEntidadTipo and lsEntidad, unlike this
        ' method's own parameter order; keep it aligned with the signature of ObtenerApuntes when
        ' editing.
        alApuntes = ObtenerApuntes(dtFechaInicial, dtFechaUltimo, lsCliente, lsProveedor, lsEstatus, lsEntidadTipo, lsEntidad)

        If bIncluyeSumarioEntidades Then
            ' The dictionary exists only when the summary is requested. Every later use of dict is
            ' guarded by the same flag, so it stays Nothing otherwise.
            dict = ObtenerEntidadesPorSumario(lsEntidadTipo, lsEntidad)
        End If

        ' The running total has to start at zero here; the -1.0 from the declaration would
        ' otherwise offset every total by one.
        dSaldoTotal = 0.0

        For Each apunte In alApuntes
            ' Each apunte is written as a detail row before it is added to the totals, so the
            ' detail rows keep the collection's order.
            AgregarApunte(dsResultado, apunte, bColoresNegativos)

            ' Debe subtracts and Haber adds. Haber 100 plus Debe 40 gives a total of 60, while
            ' Debe 150 alone gives -150. Apunte types other than these two, which ObtenerApuntes
            ' does not request, would leave the total unchanged.
            If apunte.IdapunteTipo = enDBApunteTipo.Debe Then
                dSaldoTotal -= apunte.SaldoApunte
            ElseIf apunte.IdapunteTipo = enDBApunteTipo.Haber Then
                dSaldoTotal += apunte.SaldoApunte
            End If

            ' Sumarizo el apunte a la entidad correspondiente si se incluyo sumario por entidad
            If bIncluyeSumarioEntidades AndAlso dict.ContainsKey(apunte.IdentidadDestino) Then
                ' Entity totals are keyed by IdentidadDestino, the same entity shown in the detail
                ' row. Pagos accumulates as a negative number and Cobros as a positive one, so
                ' Debe 40 and Debe 10 take Pagos down by 50. An apunte whose destination entity is
                ' not in the dictionary counts only toward the grand total.
                If apunte.IdapunteTipo = enDBApunteTipo.Debe Then
                    entidadSumario = dict.Item(apunte.IdentidadDestino)
                    entidadSumario.Pagos = entidadSumario.Pagos - apunte.SaldoApunte
                ElseIf apunte.IdapunteTipo = enDBApunteTipo.Haber Then
                    entidadSumario = dict.Item(apunte.IdentidadDestino)
                    entidadSumario.Cobros = entidadSumario.Cobros + apunte.SaldoApunte
                End If
            End If
        Next

        ' Agrego total
        AgregarImporteTotal(dsResultado, dSaldoTotal, bColoresNegativos)

        '' Entidades por sumario
        If bIncluyeSumarioEntidades Then
            ' Summary rows are written only after the loop, once every apunte has been
            ' accumulated. Entities that had no apuntes in the range still get a row.
            For Each entidadSumario In dict.Values
                AgregarEntidadSumario(dsResultado, entidadSumario, bColoresNegativos)
            Next
        End If

        Return dsResultado

    End Function

#Region "Accesos a datos"

    ''' <summary>
    ''' Turns the checked-item lists into ID lists for SoporteApunte.ObtenerApuntesParaReporte,
    ''' limited to the selected company. A Nothing list for clients, suppliers, entity types or
    ''' entities is forwarded as Nothing, while an empty list is forwarded as an empty list, so
    ''' those two cases reach the query differently.
    ''' </summary>
    Private Shared Function ObtenerApuntes(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                                            ByVal lsCliente As List(Of SimpleItemCheckList), _
                                            ByVal lsProveedor As List(Of SimpleItemCheckList), _
                                            ByVal lsEstatus As List(Of SimpleItemCheckList), _
                                            ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                                            ByVal lsEntidad As List(Of SimpleItemCheckList)) As ApunteCollection

        Dim alApuntes As ApunteCollection = Nothing
        Dim item As SimpleItemCheckList = Nothing
        Dim lstClientes As List(Of Int32) = Nothing
        Dim lstEntidades As List(Of Int32) = Nothing
        Dim lstEntidadTipo As List(Of enDBEntidadTipo) = Nothing
        Dim lstEstatus As List(Of enDBApunteEstatus) = Nothing
        Dim lstProveedores As List(Of Int32) = Nothing
        Dim lstTiposDeApunteSeleccionados As List(Of enDBApunteTipo) = Nothing

        lstEntidadTipo = Nothing
        lstEntidades = Nothing

        '' Clientes
        If Not lsCliente Is Nothing Then
            lstClientes = New List(Of Integer)

            For Each item In lsCliente
                lstClientes.Add(item.ItemID)
            Next
        End If

        '' Proveedores
        If Not lsProveedor Is Nothing Then
            lstProveedores = New List(Of Integer)
            For Each item In lsProveedor
                lstProveedores.Add(item.ItemID)
            Next
        End If

        '' EntidadTipo
        If Not lsEntidadTipo Is Nothing Then
            ' Each ItemID is added as an enDBEntidadTipo value through implicit conversion.
            lstEntidadTipo = New List(Of enDBEntidadTipo)

            For Each item In lsEntidadTipo
                lstEntidadTipo.Add(item.ItemID)
            Next
        Else
            lstEntidadTipo = Nothing
        End If

        '' Entidades
        If Not lsEntidad Is Nothing Then
            lstEntidades = New List(Of Integer)

            For Each item In lsEntidad
                lstEntidades.Add(item.ItemID)
            Next
        End If

        '' Estatus Apunte
        lstEstatus = New List(Of enDBApunteEstatus)
        ' Unlike the other filters, statuses never reach the query as Nothing. Without a selection
        ' the list holds Pagado_Cobrado, Pendiente and Parcialmente_Pagado_Cobrado, so apuntes
        ' with any other status are left out.
        If Not lsEstatus Is Nothing Then
            For Each item In lsEstatus
                lstEstatus.Add(item.ItemID)
            Next
        Else
            '' Insert todos los estatus validos. Para evitar conflicto con otros empresas.
            lstEstatus.Add(enDBApunteEstatus.Pagado_Cobrado)
            lstEstatus.Add(enDBApunteEstatus.Pendiente)
            lstEstatus.Add(enDBApunteEstatus.Parcialmente_Pagado_Cobrado)
        End If

        ' Apunte types are always both Haber and Debe, matching the two signs handled in the total
        ' and in AgregarApunte.
        lstTiposDeApunteSeleccionados = New List(Of enDBApunteTipo)
        lstTiposDeApunteSeleccionados.Add(enDBApunteTipo.Haber)
        lstTiposDeApunteSeleccionados.Add(enDBApunteTipo.Debe)


        '' Traemos los datos de la db.
        alApuntes = SoporteApunte.ObtenerApuntesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                              dtFechaInicial, _
                                              dtFechaUltimo, _
                                              lstTiposDeApunteSeleccionados, _
                                              lstEntidadTipo, _
                                              lstEntidades, _
                                              lstEstatus, _
                                              lstClientes, _
                                              lstProveedores)

        ' The collection is returned as the query produced it.
        ' ManejarReporteMovimientoTesoreriaDataset iterates it directly, so its order becomes the
        ' order of the detail rows.
        Return alApuntes
    End Function

    ''' <summary>
    ''' Builds the per-entity accumulators for the summary, keyed by entity ID. When entity types
    ''' are selected, it loads the entities of each selected type; when none are selected, it loads
    ''' the Empleado and Caja entities. In both cases the optional entity ID list narrows the query,
    ''' and each entity is wrapped in an EntidadParaReporte holding its sequence number, a type
    ''' label and its name.
    ''' </summary>
    Private Shared Function ObtenerEntidadesPorSumario(ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                                                       ByVal lsEntidad As List(Of SimpleItemCheckList)) As Dictionary(Of Int32, EntidadParaReporte)

        Dim alEntidades As EntidadCollection = Nothing
        Dim dict As Dictionary(Of Int32, EntidadParaReporte) = Nothing
        Dim item As SimpleItemCheckList = Nothing
        Dim lstEntidades As List(Of Int32) = Nothing
        Dim strTextoComprobanteCobro As String = String.Empty
        Dim strTextoComprobantePago As String = String.Empty
        Dim strTipo As String = String.Empty

        '' Inicialización.
        lstEntidades = Nothing
        alEntidades = Nothing
        item = Nothing

        '' Entidades
        If Not lsEntidad Is Nothing Then
            lstEntidades = New List(Of Integer)

            For Each item In lsEntidad
                lstEntidades.Add(item.ItemID)
            Next
        End If


        ' Texts 10014 and 10015 are fetched once and reused as the type label for every entity.
        strTextoComprobantePago = SoporteDeIdiomas.TomarTexto(10014)
        strTextoComprobanteCobro = SoporteDeIdiomas.TomarTexto(10015)

        ' Keys are unique: Dictionary.Add throws ArgumentException if a later query returns an ID
        ' that is already present.
        dict = New Dictionary(Of Int32, EntidadParaReporte)

        If Not lsEntidadTipo Is Nothing Then
            ' One query runs per selected type; the type's ItemID is passed as the type filter
            ' together with the shared entity ID list.
            For Each item In lsEntidadTipo

                ''Traemos todas las entidades del tipo seleccionado.
                alEntidades = SoporteEntidades.ObtenerEntidadesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, item.ItemID, lstEntidades, True, True)

                '' Las pasamos al dict.
                For Each miEntidad As EntidadEntity In alEntidades
                    ' Only Empleado and Caja set a label here. Entities of these two types get
                    ' the payment and collection labels respectively.
                    Select Case miEntidad.IdentidadTipo
                        Case enDBEntidadTipo.Empleado
                            strTipo = strTextoComprobantePago
                        Case enDBEntidadTipo.Caja
                            strTipo = strTextoComprobanteCobro
                    End Select

                    ' Inactive entities stay in the summary, but their name is wrapped in square
                    ' brackets, the same marking AgregarApunte uses for the Entidad column.
                    If miEntidad.EsActivoEntidad Then
                        dict.Add(miEntidad.Identidad, New EntidadParaReporte(miEntidad.Identidad, miEntidad.SecuenciaEntidad, strTipo, miEntidad.NombreEntidad))
                    Else
                        dict.Add(miEntidad.Identidad, New EntidadParaReporte(miEntidad.Identidad, miEntidad.SecuenciaEntidad, strTipo, "[" + miEntidad.NombreEntidad + "]"))
                    End If
                Next
            Next
        Else
            '' Traemos todos los sticio y los agregamos
            alEntidades = SoporteEntidades.ObtenerEntidadesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Empleado, lstEntidades, True, True)

            '' Las pasamos al dict.
            For Each miEntidad As EntidadEntity In alEntidades
                Select Case miEntidad.IdentidadTipo
                    Case enDBEntidadTipo.Empleado
                        strTipo = strTextoComprobantePago
                    Case enDBEntidadTipo.Caja
                        strTipo = strTextoComprobanteCobro
                End Select

                ' The label and bracket rules here are the same as in the selected-type branch.
                If miEntidad.EsActivoEntidad Then
                    dict.Add(miEntidad.Identidad, New EntidadParaReporte(miEntidad.Identidad, miEntidad.SecuenciaEntidad, strTipo, miEntidad.NombreEntidad))
                Else
                    dict.Add(miEntidad.Identidad, New EntidadParaReporte(miEntidad.Identidad, miEntidad.SecuenciaEntidad, strTipo, "[" + miEntidad.NombreEntidad + "]"))
                End If
            Next

            ' Clientes
            alEntidades = SoporteEntidades.ObtenerEntidadesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Caja, lstEntidades, True, True)

            '' Las pasamos al dict.
            For Each miEntidad As EntidadEntity In alEntidades
                ' The second query asks for Caja entities, using the same entity ID filter as the
                ' first.
                Select Case miEntidad.IdentidadTipo
                    Case enDBEntidadTipo.Empleado
                        strTipo = strTextoComprobantePago
                    Case enDBEntidadTipo.Caja
                        strTipo = strTextoComprobanteCobro
                End Select

                If miEntidad.EsActivoEntidad Then
                    dict.Add(miEntidad.Identidad, New EntidadParaReporte(miEntidad.Identidad, miEntidad.SecuenciaEntidad, strTipo, miEntidad.NombreEntidad))
                Else
                    dict.Add(miEntidad.Identidad, New EntidadParaReporte(miEntidad.Identidad, miEntidad.SecuenciaEntidad, strTipo, "[" + miEntidad.NombreEntidad + "]"))
                End If
            Next
        End If

        ' The returned dictionary may be empty. The caller then writes no summary rows, and the
        ' grand total is unaffected.
        Return dict

    End Function

#End Region

#Region "Configuracion del reporte"

    ''' <summary>
    ''' Fills the single row of caption texts, one translated string per column, each taken from
    ''' SoporteDeIdiomas.TomarTexto when the DataSet is built.
    ''' </summary>
    Private Shared Sub AgregarReporteTextos(ByRef ds As DataSet)
        Dim row As DataRow = ds.Tables(RMTT_Texto).NewRow()

        row.Item(RMTI_TextoMovimientoDeTesoreria) = SoporteDeIdiomas.TomarTexto(66411)
        ' Text 12016 also keys the date-range header parameter, and texts 12018 and 12025 key the
        ' entity and status parameters in CrearReporteMovimientoTesoreria.
        row.Item(RMTI_TextoFecha) = SoporteDeIdiomas.TomarTexto(12016)
        row.Item(RMTI_TextoApunteTipo) = SoporteDeIdiomas.TomarTexto(12023)
        row.Item(RMTI_TextoClienteProveedor) = SoporteDeIdiomas.TomarTexto(12021)
        row.Item(RMTI_TextoConcepto) = SoporteDeIdiomas.TomarTexto(12024)
        row.Item(RMTI_TextoEntidad) = SoporteDeIdiomas.TomarTexto(12018)
        row.Item(RMTI_TextoNroDoc) = SoporteDeIdiomas.TomarTexto(12027)
        row.Item(RMTI_TextoImporte) = SoporteDeIdiomas.TomarTexto(12026)
        row.Item(RMTI_TextoEstatus) = SoporteDeIdiomas.TomarTexto(12025)
        row.Item(RMTI_TextoImporteTotal) = SoporteDeIdiomas.TomarTexto(12040)
        row.Item(RMTI_TextoEntidadesSumario) = SoporteDeIdiomas.TomarTexto(66408)
        row.Item(RMTI_TextoNro) = SoporteDeIdiomas.TomarTexto(10030)
        row.Item(RMTI_TextoTipo) = SoporteDeIdiomas.TomarTexto(12017)
        row.Item(RMTI_TextoNombre) = SoporteDeIdiomas.TomarTexto(12015)
        row.Item(RMTI_TextoCobros) = SoporteDeIdiomas.TomarTexto(12002)
        row.Item(RMTI_TextoPagos) = SoporteDeIdiomas.TomarTexto(12001)
        row.Item(RMTI_TextoTotal) = SoporteDeIdiomas.TomarTexto(12029)

        ds.Tables(RMTT_Texto).Rows.Add(row)

    End Sub

    ''' <summary>
    ''' Stores the summary flag as the single row of Configuracion so the layout can read it as
    ''' data.
    ''' </summary>
    Private Shared Sub AgregarConfiguracion(ByRef ds As DataSet, ByVal bIncluyeSumarioEntidades As Boolean)
        Dim row As DataRow = ds.Tables(RMTT_Configuracion).NewRow()

        row.Item(RMTI_IncluyeSumarioEntidades) = bIncluyeSumarioEntidades

        ds.Tables(RMTT_Configuracion).Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Writes one detail row for an apunte. Fecha is stored as formatted text, not as a date, and
    ''' Importe holds a ValorConColor that pairs the signed amount with its money string and a
    ''' display color.
    ''' </summary>
    Private Shared Sub AgregarApunte(ByRef ds As DataSet, ByVal apunte As ApunteEntity, ByVal bColoresNegativos As Boolean)
        Dim row As DataRow = Nothing
        Dim dSaldo As Double = 0.0
        Dim uCfg As UsuarioConectado = Nothing

        uCfg = SistemaPreferencias.UsuarioConectado '' Configuracion del usuario.

        row = ds.Tables(RMTT_MovimientoTesoreria).NewRow()

        row.Item(RMTI_IDApunte) = apunte.Idapunte
        row.Item(RMTI_Fecha) = CalendarioInfo.ObtenerFechaCorto(apunte.FechaApunte)
        ' Both branches store the same translated apunte-type name; any type other than Haber or
        ' Debe leaves Tipo unset.
        If apunte.IdapunteTipo = enDBApunteTipo.Haber Then
            row.Item(RMTI_Tipo) = SoporteDeIdiomas.TomarTexto(apunte.ApunteTipo.IdidiomaApunteTipo)
        ElseIf apunte.IdapunteTipo = enDBApunteTipo.Debe Then
            row.Item(RMTI_Tipo) = SoporteDeIdiomas.TomarTexto(apunte.ApunteTipo.IdidiomaApunteTipo)
        End If

        '' Cliente - Proveedor
        If Not apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.IdclienteVenta) Then
            ' A non-null IdclienteVenta picks the client's name; otherwise the supplier's name is
            ' used.
            row.Item(RMTI_ClienteProveedor) = apunte.Cliente.NombreCliente
        Else
            row.Item(RMTI_ClienteProveedor) = apunte.Proveedor.NombreProveedor
        End If

        row.Item(RMTI_Concepto) = apunte.ConceptoApunte

        'Entidad destino (siempre se utiliza EntidadDestino por mas que el apunte sea de debe)
        If apunte.EntidadDestino.EsActivoEntidad Then
            row.Item(RMTI_Entidad) = apunte.EntidadDestino.NombreEntidad
        Else
            ' The bracketed name marks an inactive entity, matching the marking used in the
            ' summary rows.
            row.Item(RMTI_Entidad) = "[" + apunte.EntidadDestino.NombreEntidad + "]"
        End If

        ' An empty invoice number is shown as "-" rather than left blank.
        If apunte.FacturaApunte.Length = 0 Then
            row.Item(RMTI_NroDoc) = "-"
        Else
            row.Item(RMTI_NroDoc) = apunte.FacturaApunte
        End If

        ' Same sign rule as the grand total: a Debe of 40 becomes -40 here and is subtracted
        ' there, so the detail column adds up to the total row.
        If apunte.IdapunteTipo = enDBApunteTipo.Debe Then
            dSaldo = -apunte.SaldoApunte
        Else
            dSaldo = apunte.SaldoApunte
        End If

        ' Only negative amounts take the user's ColorParaRemanentesNegativos, and only when
        ' bColoresNegativos is True. Zero and positive amounts, or any amount with the option off,
        ' are black. With the option on, Debe 40 (-40) is colored and Haber 40 is black.
        If dSaldo < 0.0 And bColoresNegativos Then
            row.Item(RMTI_Importe) = New ValorConColor(dSaldo, PresentacionNumeros.GetDoubleAsMoneyString(dSaldo), uCfg.ColorParaRemanentesNegativos)
        Else
            row.Item(RMTI_Importe) = New ValorConColor(dSaldo, PresentacionNumeros.GetDoubleAsMoneyString(dSaldo), Color.Black)
        End If

        ' Estatus
        row.Item(RMTI_Estatus) = SoporteDeIdiomas.TomarTexto(apunte.ApunteEstatus.IdidiomaApunteEstatus)

        '' Se termina de Crear.
        ds.Tables(RMTT_MovimientoTesoreria).Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Writes the single total row from the signed sum computed in the apunte loop, using the same
    ''' color rule as the detail rows.
    ''' </summary>
    Private Shared Sub AgregarImporteTotal(ByRef ds As DataSet, _
                                        ByVal dImporteTotal As Double, _
                                        ByVal bColoresNegativos As Boolean)
        Dim row As DataRow = Nothing
        Dim dImporte As Double = 0.0
        Dim uConfig As UsuarioConectado = Nothing

        uConfig = SistemaPreferencias.UsuarioConectado '' Configuracion del usuario.

        '' Traemos el Renglon.
        row = ds.Tables(RMTT_MovimientoTesoreriaTotal).NewRow()
        dImporte = dImporteTotal
        ' Importe total
        If dImporte < 0.0 And bColoresNegativos Then
            row.Item(RMTI_ImporteTotal) = New ValorConColor(dImporte, PresentacionNumeros.GetDoubleAsMoneyString(dImporte), uConfig.ColorParaRemanentesNegativos)
        Else
            row.Item(RMTI_ImporteTotal) = New ValorConColor(dImporte, PresentacionNumeros.GetDoubleAsMoneyString(dImporte), Color.Black)
        End If

        '' Se termina de Crear el DataSet para el reporte
        ds.Tables(RMTT_MovimientoTesoreriaTotal).Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Writes one summary row for an entity. Cobros, Pagos and Total each get their own color test,
    ''' so Cobros 100 with Pagos -40 colors only Pagos, while Cobros 100 with Pagos -150 colors both
    ''' Pagos and the Total of -50.
    ''' </summary>
    Private Shared Sub AgregarEntidadSumario(ByRef ds As DataSet, ByVal entidadSumario As EntidadParaReporte, ByVal bColoresNegativos As Boolean)
        Dim row As DataRow = Nothing
        Dim uConfig As UsuarioConectado = Nothing

        '' Inicializacion
        uConfig = SistemaPreferencias.UsuarioConectado '' Configuracion del usuario.

        '' Traemos el Renglon.
        row = ds.Tables(RMTT_EntidadSumario).NewRow()

        row.Item(RMTI_IDEntidad) = entidadSumario.EntidadID

        ' A sequence number of zero or below is displayed as "-".
        If entidadSumario.Nro > 0 Then
            row.Item(RMTI_Nro) = entidadSumario.Nro.ToString()
        Else
            row.Item(RMTI_Nro) = "-"
        End If

        ' EntidadTipo holds the label text chosen in ObtenerEntidadesPorSumario, not an enum
        ' value.
        row.Item(RMTI_EntidadTipo) = entidadSumario.EntidadTipo

        row.Item(RMTI_Nombre) = entidadSumario.Nombre

        If entidadSumario.Cobros < 0.0 And bColoresNegativos Then
            row.Item(RMTI_Cobros) = New ValorConColor(entidadSumario.Cobros, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros), uConfig.ColorParaRemanentesNegativos)
        Else
            row.Item(RMTI_Cobros) = New ValorConColor(entidadSumario.Cobros, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros), Color.Black)
        End If

        If entidadSumario.Pagos < 0.0 And bColoresNegativos Then
            row.Item(RMTI_Pagos) = New ValorConColor(entidadSumario.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Pagos), uConfig.ColorParaRemanentesNegativos)
        Else
            row.Item(RMTI_Pagos) = New ValorConColor(entidadSumario.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Pagos), Color.Black)
        End If

        If (entidadSumario.Cobros + entidadSumario.Pagos) < 0.0 And bColoresNegativos Then
            row.Item(RMTI_Total) = New ValorConColor(entidadSumario.Cobros + entidadSumario.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros + entidadSumario.Pagos), uConfig.ColorParaRemanentesNegativos)
        Else
            row.Item(RMTI_Total) = New ValorConColor(entidadSumario.Cobros + entidadSumario.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros + entidadSumario.Pagos), Color.Black)
        End If

        '' Insertamos el renglon.
        ds.Tables(RMTT_EntidadSumario).Rows.Add(row)

    End Sub

#End Region
End Class
