' Builds a summary report of entity balances (collections, payments, transfers, adjustments and
' total per entity) and returns it as a rendered report slot. CrearReporteEntidadesSumarial is the
' only public entry point. It collects the chosen filters as header text and asks
' ManejarReporteEntidadesSumarialDataset for the data. That method loads the dataset schema from
' an XML file, adds one row of column captions, resolves which entities to include through
' ObtenerEntidadesPorSumario, and appends one row per entity through AgregarEntidadSumario. The
' finished dataset is then bound to a vertical or horizontal layout and rendered before it is
' returned.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Math
Imports System.IO
Imports RalvoNia
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports MitaVo
Imports MitaVo.SoporteDeIdiomas
Imports PerpetuumSoft.Reporting.Components

Public Class ReporteEntidadesSumarial

#Region " Definiciones de nombre de reporte y sus dependencias "
    ''' <summary>
    ''' Name under which the dataset is registered with the report manager; the report layouts bind
    ''' to their data through this name.
    ''' </summary>
    Private Const RPTDS_EntidadSumario As String = "dsEntidadSumario"
    ''' <summary>
    ''' Table and column names below must match the ones defined in the XML schema read by
    ''' ManejarReporteEntidadesSumarialDataset, or the row assignments fail at run time.
    ''' </summary>
    Private Const RPTT_Texto As String = "Texto"
    Private Const RPTT_EntidadSumario As String = "EntidadSumario"

    ''' <summary>
    ''' Columns of the single caption row that AgregarReporteTextos fills with the localized header
    ''' texts.
    ''' </summary>
    Private Const RPTI_TextoNro As String = "TextoNro"
    Private Const RPTI_TextoTipo As String = "TextoTipo"
    Private Const RPTI_TextoNombre As String = "TextoNombre"
    Private Const RPTI_TextoCobros As String = "TextoCobros"
    Private Const RPTI_TextoPagos As String = "TextoPagos"
    Private Const RPTI_TextoTransferencias As String = "TextoTransferencias"
    Private Const RPTI_TextoAjustes As String = "TextoAjustes"
    Private Const RPTI_TextoTotal As String = "TextoTotal"

    ''' <summary>
    ''' Columns of each entity row. The amount columns receive ValorConColor objects, not plain
    ''' numbers.
    ''' </summary>
    Private Const RPTI_IDEntidad As String = "IDEntidad"
    Private Const RPTI_Nro As String = "Nro"
    Private Const RPTI_EntidadTipo As String = "EntidadTipo"
    Private Const RPTI_Nombre As String = "Nombre"
    Private Const RPTI_Pagos As String = "Pagos"
    Private Const RPTI_Cobros As String = "Cobros"
    Private Const RPTI_Transferencias As String = "Transferencias"
    Private Const RPTI_Ajustes As String = "Ajustes"
    Private Const RPTI_Total As String = "Total"

    ''' <summary>
    ''' Layout and schema files are located under the RepDef folder next to the executable; the
    ''' schema file is opened with an added .xml extension.
    ''' </summary>
    Private Shared _strFilePath As String = Application.StartupPath & "\RepDef"
    Private Shared _strReporteEntidadesSumarialVerticalNombreDeArchivo As String = "ReporteEntidadesSumarialVertical"
    Private Shared _strReporteEntidadesSumarialHorizontalNombreDeArchivo As String = "ReporteEntidadesSumarialHorizontal"
    Private Shared _strReporteEntidadesSumarialModeloDeDatosNombreDeArchivo As String = "ReporteEntidadesSumarialModeloDeDatos"
#End Region

    ''' <summary>
    ''' Returns the first report of the manager after rendering. strNombreDeReporte and
    ''' dtFechaDeReporte are outputs set to the report title and the current time. A null client,
    ''' supplier or type list is passed on as a null id list. A non-null entity list replaces the
    ''' type selection when entities are resolved.
    ''' </summary>
    Public Shared Function CrearReporteEntidadesSumarial(ByVal periodo As SimpleItem, ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                        ByVal lsCliente As List(Of SimpleItemCheckList), _
                        ByVal lsProveedor As List(Of SimpleItemCheckList), _
                        ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                        ByVal lsEntidad As List(Of SimpleItemCheckList), _
                        ByRef strNombreDeReporte As String, _
                        ByRef dtFechaDeReporte As Date, _
                        ByVal bEsVertical As Boolean, _
                        ByVal bColoresNegativos As Boolean) _
                         As ReportSlot

        Dim oReportManager As ReportManager = Nothing
        Dim oReportSlot As ReportSlot = Nothing

        Dim ds As DataSet = Nothing
        Dim hshParamsFiltro As Dictionary(Of String, String) = Nothing
        Dim strEntidadTipoNombre As String = String.Empty

        '''''''    cargar filtros seleccionados:

        Try

            ' Both ByRef outputs are set before any other work, so the caller sees them even if a
            ' later step throws.
            strNombreDeReporte = TomarTexto(66207)
            dtFechaDeReporte = Date.Now

            ' Keys are localized captions shown in the report header. Two captions with equal text
            ' would make Dictionary.Add throw.
            hshParamsFiltro = New Dictionary(Of String, String)

            ' ItemTag2 chooses between an explicit date range (true) and a named period (false),
            ' in which case only the period's name is shown.
            If CBool(periodo.ItemTag2) Then

                ' The range form appears only when the last date is strictly later. Equal dates,
                ' or an end before the start, show just the start date.
                If Date.Compare(dtFechaUltimo, dtFechaInicial) > 0 Then
                    hshParamsFiltro.Add(TomarTexto(12016), CalendarioInfo.ObtenerFechaCorto(dtFechaInicial) & " - " & _
                        CalendarioInfo.ObtenerFechaCorto(dtFechaUltimo))
                Else
                    hshParamsFiltro.Add(TomarTexto(12016), CalendarioInfo.ObtenerFechaCorto(dtFechaInicial))
                End If
            Else
                hshParamsFiltro.Add(TomarTexto(12006), periodo.NombreItem)
            End If

            hshParamsFiltro.Add(TomarTexto(10010), AuydaDeReportes.ColeccionarClientesSeleccionados(lsCliente))
            hshParamsFiltro.Add(TomarTexto(10011), AuydaDeReportes.ColeccionarProveedoresSeleccionados(lsProveedor))
            hshParamsFiltro.Add(TomarTexto(12049), AuydaDeReportes.ColeccionarEntidadTiposSeleccionados(lsEntidadTipo))
            hshParamsFiltro.Add(TomarTexto(12018), AuydaDeReportes.ColeccionarEntidadesSeleccionados(lsEntidad))

            ds = ManejarReporteEntidadesSumarialDataset(periodo, dtFechaInicial, dtFechaUltimo, lsCliente, lsProveedor, lsEntidadTipo, lsEntidad, bColoresNegativos)

            ' The third argument tells the report helper whether the entity table is empty, so a
            ' report with no entity rows is still produced.
            oReportManager = AuydaDeReportes.CrearReporteGeneral(strNombreDeReporte, dtFechaDeReporte, ds.Tables(RPTT_EntidadSumario).Rows.Count = 0, _
                            hshParamsFiltro, _
                            SistemaPreferencias.EmpresaSeleccionada.Empresa.NombreEmpresa, _
                            SistemaPreferencias.EmpresaSeleccionada.EmpresaLogo, False, bEsVertical)

            ' Only the layout file differs between orientations; both use the same "RepDetalles"
            ' name and the same dataset.
            If bEsVertical Then
                oReportSlot = AuydaDeReportes.CrearReportSlot(_strReporteEntidadesSumarialVerticalNombreDeArchivo, "RepDetalles")
            Else
                oReportSlot = AuydaDeReportes.CrearReportSlot(_strReporteEntidadesSumarialHorizontalNombreDeArchivo, "RepDetalles")
            End If

            oReportManager.Reports.Add(oReportSlot)

            ' The dataset must be registered before RenderDocument, because rendering reads it
            ' under RPTDS_EntidadSumario.
            oReportManager.DataSources.Add(RPTDS_EntidadSumario, ds)
            oReportManager.Reports(0).RenderDocument()

        Catch ex As Exception
            ' Any failure is rethrown as a new Exception carrying the original message and inner
            ' exception, so the Return line runs only on success.
            Throw (New Exception(ex.Message, ex.InnerException))
        End Try

        Return oReportManager.Reports(0)

    End Function

    ''' <summary>
    ''' Produces the dataset used by the report: the caption row first, then one EntidadSumario row
    ''' per resolved entity, with the amounts for the effective date range.
    ''' </summary>
    Private Shared Function ManejarReporteEntidadesSumarialDataset(ByVal periodo As SimpleItem, ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                        ByVal lsCliente As List(Of SimpleItemCheckList), _
                        ByVal lsProveedor As List(Of SimpleItemCheckList), _
                        ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                        ByVal lsEntidad As List(Of SimpleItemCheckList), _
                        ByVal bColoresNegativos As Boolean) As DataSet

        Dim ds As DataSet = Nothing
        Dim liClientes As List(Of Integer) = Nothing
        Dim liProveedores As List(Of Integer) = Nothing
        Dim liEntidadesTipos As List(Of Integer) = Nothing
        Dim hshEntidades As Dictionary(Of Integer, EntidadParaReporte) = Nothing
        ' Running values filled by the per-entity call below and copied into each
        ' EntidadParaReporte. The -1 starting values are only initial placeholders.
        Dim cobros As Double = -1
        Dim pagos As Double = -1
        Dim transf As Double = -1
        Dim ajuste As Double = -1
        Dim total As Double = -1
        Dim cobrosN As Double = -1
        Dim sitemChkLst As SimpleItemCheckList = Nothing

        ' The schema must be loaded before AgregarReporteTextos, because that method looks the
        ' tables up by name.
        ds = New DataSet
        ' leer la estructura del reporte
        ds.ReadXmlSchema(Path.Combine(_strFilePath, _strReporteEntidadesSumarialModeloDeDatosNombreDeArchivo) & ".xml")
        ' agregar textos del reporte.
        AgregarReporteTextos(ds)

        ' For a named period, the passed dates are replaced. The start comes from ItemTag and the
        ' end is one year later minus a day. A start on the first of a month therefore ends on the
        ' last day of the previous month in the next year.
        If Not CBool(periodo.ItemTag2) Then
            dtFechaInicial = CType(periodo.ItemTag, Date)
            dtFechaUltimo = dtFechaInicial.AddYears(1).AddDays(-1)
        End If

        ' Clientes Seleccionados
        If Not lsCliente Is Nothing Then
            liClientes = New List(Of Integer)

            For Each sitemChkLst In lsCliente
                liClientes.Add(sitemChkLst.ItemID)
            Next
        End If

        ' Proveedores Seleccionados
        If Not lsProveedor Is Nothing Then
            liProveedores = New List(Of Integer)

            For Each sitemChkLst In lsProveedor
                liProveedores.Add(sitemChkLst.ItemID)
            Next
        End If

        ' EntidadTipo Seleccionados
        If Not lsEntidadTipo Is Nothing Then
            liEntidadesTipos = New List(Of Integer)

            For Each sitemChkLst In lsEntidadTipo
                liEntidadesTipos.Add(sitemChkLst.ItemID)
            Next

        End If
        ' Entity types go in as ids, while entities go in as the full check-list items, because
        ' their ItemTag carries the entity object.
        hshEntidades = ObtenerEntidadesPorSumario(liEntidadesTipos, lsEntidad, dtFechaInicial, dtFechaUltimo)
        Dim oEntidadReporte As EntidadParaReporte
        For Each oEntidadReporte In hshEntidades.Values

            ' Amounts are computed per entity over the effective date range, limited by the
            ' selected client and supplier ids.
            SoporteEntidades.ObtenerEntidadValoresPorPeriodoPorReporte(oEntidadReporte.EntidadID, dtFechaInicial, dtFechaUltimo, _
                                    liClientes, liProveedores, cobros, pagos, transf, ajuste, total, _
                                    cobrosN)

            oEntidadReporte.Cobros = cobros
            oEntidadReporte.Pagos = pagos
            oEntidadReporte.Transferencia = transf
            oEntidadReporte.Ajuste = ajuste
            oEntidadReporte.Total = total
            ' agregar una fila con cada entidad

            AgregarEntidadSumario(ds, oEntidadReporte, bColoresNegativos)

        Next

        Return ds

    End Function




    ''' <summary>
    ''' Adds exactly one row to the Texto table. The report reads its column headings from that row
    ''' instead of hard-coding them in the layout.
    ''' </summary>
    Private Shared Sub AgregarReporteTextos(ByRef ds As DataSet)

        Dim odrTexto As DataRow

        odrTexto = ds.Tables(RPTT_Texto).NewRow()
        odrTexto(RPTI_TextoNro) = TomarTexto(10030)
        odrTexto(RPTI_TextoTipo) = TomarTexto(12017)
        odrTexto(RPTI_TextoNombre) = TomarTexto(12015)

        odrTexto(RPTI_TextoCobros) = TomarTexto(12002)
        odrTexto(RPTI_TextoPagos) = TomarTexto(12001)
        odrTexto(RPTI_TextoTransferencias) = TomarTexto(10031)
        odrTexto(RPTI_TextoAjustes) = TomarTexto(10032)
        odrTexto(RPTI_TextoTotal) = TomarTexto(12029)

        ds.Tables(RPTT_Texto).Rows.Add(odrTexto)

    End Sub

    ''' <summary>
    ''' Returns entities keyed by their id, with their sequence number, a type caption and a display
    ''' name. Explicitly selected entities take priority over type selection. Inactive entities are
    ''' kept, but their name is wrapped in square brackets, so "X" becomes "[X]". An id that appears
    ''' twice makes Dictionary.Add throw.
    ''' </summary>
    Private Shared Function ObtenerEntidadesPorSumario(ByVal lsEntidadTipo As List(Of Integer), ByVal lsEntidad As List(Of SimpleItemCheckList), _
                ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date) As Dictionary(Of Integer, EntidadParaReporte)

        Dim Texto10014 As String = String.Empty
        Dim Texto10015 As String = String.Empty
        Dim strEntidadTipo As String = String.Empty

        Dim hshEntidades As Dictionary(Of Integer, EntidadParaReporte) = Nothing
        Dim colL2 As EntidadCollection = Nothing
        Dim oEntidad As EntidadEntity = Nothing
        Dim sitemChkLst As SimpleItemCheckList

        ' Type captions are looked up once here and reused for every entity in both branches.
        Texto10014 = TomarTexto(10014)
        Texto10015 = TomarTexto(10015)

        hshEntidades = New Dictionary(Of Integer, EntidadParaReporte)


        'cuando me pide un p.o. el usuario, traer todos:
        If Not lsEntidad Is Nothing Then

            For Each sitemChkLst In lsEntidad
                ' Each selected item's ItemTag is expected to hold an EntidadEntity. The type
                ' filter is not applied in this branch.
                oEntidad = CType(sitemChkLst.ItemTag, EntidadEntity)

                ' Only clients and suppliers set a caption. Any other type keeps the caption of
                ' the previous entity, or the empty string for the first one.
                Select Case oEntidad.IdentidadTipo
                    Case enDBEntidadTipo.Cliente
                        strEntidadTipo = Texto10014
                    Case enDBEntidadTipo.Proveedor
                        strEntidadTipo = Texto10015
                End Select

                If oEntidad.EsActivoEntidad Then
                    hshEntidades.Add(oEntidad.Identidad, New EntidadParaReporte(oEntidad.Identidad, _
                                                                                oEntidad.SecuenciaEntidad, _
                                                                                strEntidadTipo, _
                                                                                oEntidad.NombreEntidad))
                Else
                    hshEntidades.Add(oEntidad.Identidad, New EntidadParaReporte(oEntidad.Identidad, _
                                                                                oEntidad.SecuenciaEntidad, _
                                                                                strEntidadTipo, _
                                                                                "[" & oEntidad.NombreEntidad & "]"))
                End If
            Next
            'cuando me piden la sumarial para tipos, traer sólo las entidades
            'de los tipos escogidos
        Else

            ' With no explicit entities, all entities of the chosen types are loaded. A null type
            ' list means both clients and suppliers.
            Dim liEntidadTipoID As New List(Of Integer)

            If lsEntidadTipo Is Nothing Then
                liEntidadTipoID.Add(enDBEntidadTipo.Cliente)
                liEntidadTipoID.Add(enDBEntidadTipo.Proveedor)
            Else
                liEntidadTipoID.AddRange(lsEntidadTipo)
            End If

            ' One query is made per type id, always for the currently selected company.
            For Each entidadTipoID As Integer In liEntidadTipoID

                'Aqui hay que sacar todos!, le paso dos veces true para que me saque
                'hasta las inactivas, y las que no tienen fundamento.
                colL2 = SoporteEntidades.ObtenerEntidades(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                                    CType(entidadTipoID, enDBEntidadTipo), True, True)
                For Each oEntidad In colL2

                    Select Case oEntidad.IdentidadTipo
                        Case enDBEntidadTipo.Cliente
                            strEntidadTipo = Texto10014
                        Case enDBEntidadTipo.Proveedor
                            strEntidadTipo = Texto10015
                    End Select

                    If oEntidad.EsActivoEntidad Then
                        hshEntidades.Add(oEntidad.Identidad, New EntidadParaReporte(oEntidad.Identidad, _
                                                                                    oEntidad.SecuenciaEntidad, _
                                                                                    strEntidadTipo, _
                                                                                    oEntidad.NombreEntidad))
                    Else
                        hshEntidades.Add(oEntidad.Identidad, New EntidadParaReporte(oEntidad.Identidad, _
                                                                                    oEntidad.SecuenciaEntidad, _
                                                                                    strEntidadTipo, _
                                                                                    "[" & oEntidad.NombreEntidad & "]"))
                    End If
                Next
            Next

        End If

        'retornar el diccionario con todas las entidades

        Return hshEntidades

    End Function

    ''' <summary>
    ''' Appends one row to the EntidadSumario table. Numbers of zero or less are shown as "-". Each
    ''' of the five amounts is stored as a ValorConColor holding the raw value, its money-formatted
    ''' string and a color.
    ''' </summary>
    Private Shared Sub AgregarEntidadSumario(ByRef ds As DataSet, ByVal entidadSumario As EntidadParaReporte, ByVal bColoresNegativos As Boolean)


        Dim odrEntidadSumario As DataRow = Nothing
        Dim oUC As UsuarioConectado = Nothing

        ' The connected user is read once so that the same negative-amount color is used for all
        ' five amounts.
        oUC = SistemaPreferencias.UsuarioConectado
        odrEntidadSumario = ds.Tables(RPTT_EntidadSumario).NewRow()
        odrEntidadSumario(RPTI_IDEntidad) = entidadSumario.EntidadID

        If entidadSumario.Nro > 0 Then
            odrEntidadSumario(RPTI_Nro) = entidadSumario.Nro.ToString()
        Else
            odrEntidadSumario(RPTI_Nro) = "-"
        End If

        odrEntidadSumario(RPTI_EntidadTipo) = entidadSumario.EntidadTipo
        odrEntidadSumario(RPTI_Nombre) = entidadSumario.Nombre

        ' The user's color applies only when the amount is strictly negative and negative coloring
        ' is requested. For example, -5 with the flag off is black, and 0 is always black.
        If entidadSumario.Cobros < 0 And bColoresNegativos Then
            odrEntidadSumario(RPTI_Cobros) = New ValorConColor(entidadSumario.Cobros, _
                                PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros), _
                                oUC.ColorParaRemanentesNegativos)
        Else
            odrEntidadSumario(RPTI_Cobros) = New ValorConColor(entidadSumario.Cobros, _
                                PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros), _
                                Color.Black)
        End If

        If entidadSumario.Pagos < 0 And bColoresNegativos Then
            odrEntidadSumario(RPTI_Pagos) = New ValorConColor(entidadSumario.Pagos, _
                                PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Pagos), _
                                oUC.ColorParaRemanentesNegativos)
        Else
            odrEntidadSumario(RPTI_Pagos) = New ValorConColor(entidadSumario.Pagos, _
                                PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Pagos), _
                                Color.Black)

        End If

        If entidadSumario.Transferencia < 0 And bColoresNegativos Then
            odrEntidadSumario(RPTI_Transferencias) = New ValorConColor(entidadSumario.Transferencia, _
                                PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Transferencia), _
                                oUC.ColorParaRemanentesNegativos)
        Else
            odrEntidadSumario(RPTI_Transferencias) = New ValorConColor(entidadSumario.Transferencia, _
                               PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Transferencia), _
                               Color.Black)

        End If

        If entidadSumario.Ajuste < 0 And bColoresNegativos Then
            odrEntidadSumario(RPTI_Ajustes) = New ValorConColor(entidadSumario.Ajuste, _
                                PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Ajuste), _
                                oUC.ColorParaRemanentesNegativos)
        Else
            odrEntidadSumario(RPTI_Ajustes) = New ValorConColor(entidadSumario.Ajuste, _
                            PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Ajuste), _
                            Color.Black)
        End If

        If entidadSumario.Total < 0 And bColoresNegativos Then
            odrEntidadSumario(RPTI_Total) = New ValorConColor(entidadSumario.Total, _
                                PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Total), _
                                oUC.ColorParaRemanentesNegativos)
        Else
            odrEntidadSumario(RPTI_Total) = New ValorConColor(entidadSumario.Total, _
                            PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Total), _
                            Color.Black)
        End If

        ' Only after all columns are set is the row added to the table.
        ds.Tables(RPTT_EntidadSumario).Rows.Add(odrEntidadSumario)

    End Sub


End Class
