' Builds a consolidated report over a list of selected companies and renders it with the
' PerpetuumSoft reporting components. CrearReporteConsolidacion sets the title, the date and a
' header parameter listing the company names. It then has
' ManejarReporteConsolidacionDeEmpresaDataset load a dataset schema from an XML file and fill
' three tables: one row of captions from TomarTexto, one row per company, and one consolidated row
' of summed amounts. Each amount is stored as a ValorConColor that pairs the number, its
' money-formatted text and a color. Negative values get the connected user's color only when the
' caller asks for it; every other value is black. The dataset is attached to a report manager
' together with a vertical or horizontal layout slot, and the slot is rendered before it is
' returned.
Imports CysaTo.EntityClasses
Imports MitaVo.SoporteDeIdiomas
Imports AlroVio.PresentacionNumeros
Imports RalvoNia
Imports GTAccesoCapaDatosSoporte.SoporteEmpresas
Imports AlroVio

Public Class ReporteConsolidacionDeEmpresa

#Region "Declaraciones del dataset tablas, columnas y textos dinamicos"

    ''' <summary>
    ''' Name under which the filled dataset is registered in the report manager's data sources in
    ''' CrearReporteConsolidacion.
    ''' </summary>
    Private Const RCEDS_ConsolidacionDeEmpresa As String = "dsConsolidacionDeEmpresa"

    ''' <summary>
    ''' Table names; each must exist in the XML data model, otherwise the ds.Tables(name) lookups
    ''' return Nothing and the row-building code throws.
    ''' </summary>
    Private Const RCET_Texto As String = "Texto"
    Private Const RCET_ConsolidacionDeEmpresa As String = "ConsolidacionDeEmpresa"
    Private Const RCET_EmpresasConsolidadas As String = "EmpresasConsolidadas"

    ''' <summary>
    ''' Caption columns of the single Texto row, each filled from TomarTexto by
    ''' AgregarReporteTextos.
    ''' </summary>
    Private Const RCEI_TextoEmpresa As String = "TextoEmpresa"
    Private Const RCEI_TextoCobros As String = "TextoCobros"
    Private Const RCEI_TextoPagos As String = "TextoPagos"
    Private Const RCEI_TextoTotal As String = "TextoTotal"
    Private Const RCEI_TextoBanco As String = "TextoBanco"
    Private Const RCEI_TextoCaja As String = "TextoCaja"
    Private Const RCEI_TextoRemanente As String = "TextoRemanente"
    Private Const RCEI_TextoNroPeriodos As String = "TextoNroPeriodos"

    ''' <summary>
    ''' Per-company columns of ConsolidacionDeEmpresa; the money columns receive ValorConColor
    ''' objects rather than plain numbers, so their schema types must accept those objects.
    ''' </summary>
    Private Const RCEI_IDEmpresa As String = "IDEmpresa"
    Private Const RCEI_NombreEmpresa As String = "NombreEmpresa"
    Private Const RCEI_CobrosEmpresa As String = "CobrosEmpresa"
    Private Const RCEI_PagosEmpresa As String = "PagosEmpresa"
    Private Const RCEI_TotalEmpresa As String = "TotalEmpresa"
    Private Const RCEI_BancoEmpresa As String = "BancoEmpresa"
    Private Const RCEI_CajaEmpresa As String = "CajaEmpresa"
    Private Const RCEI_RemanenteEmpresa As String = "RemanenteEmpresa"
    Private Const RCEI_NroPeriodosEmpresa As String = "NroPeriodosEmpresa"

    ''' <summary>
    ''' Columns of the EmpresasConsolidadas table, which holds only summed amounts and has no id,
    ''' name or period columns.
    ''' </summary>
    Private Const RCEI_CobrosConsolidados As String = "CobrosConsolidados"
    Private Const RCEI_PagosConsolidados As String = "PagosConsolidados"
    Private Const RCEI_TotalConsolidados As String = "TotalConsolidados"
    Private Const RCEI_BancoConsolidados As String = "BancoConsolidados"
    Private Const RCEI_CajaConsolidados As String = "CajaConsolidados"
    Private Const RCEI_RemanenteConsolidados As String = "RemanenteConsolidados"

#End Region

    ''' <summary>
    ''' Built once from the executable's startup folder; the XML data model is read from this
    ''' folder.
    ''' </summary>
    Private Shared _strFilePath As String = Application.StartupPath & "\RepDef"

    ''' <summary>
    ''' Names carry no extension: the two layout names go to CrearReportSlot, and the data model
    ''' name gets ".xml" appended when read.
    ''' </summary>
    Private Shared _strReporteConsolidacionDeEmpresaVerticalNombreDeArchivo As String = "ReporteConsolidacionDeEmpresaVertical"
    Private Shared _strReporteConsolidacionDeEmpresaHorizontalNombreDeArchivo As String = "ReporteConsolidacionDeEmpresaHorizontal"
    Private Shared _strReporteConsolidacionDeEmpresaModeloDeDatosNombreDeArchivo As String = "ReporteConsolidacionDeEmpresaModeloDeDatos"

    ''' <summary>
    ''' Returns the rendered slot and also sets strNombreDeReporte and dtFechaDeReporte as outputs,
    ''' so the caller gets the same title and timestamp that went into the header; any failure
    ''' surfaces as a plain Exception.
    ''' </summary>
    Public Shared Function CrearReporteConsolidacion(ByVal lsEmpresa As List(Of SimpleItemCheckList), ByRef strNombreDeReporte As String, ByRef dtFechaDeReporte As DateTime, ByVal bEsVertical As Boolean, ByVal bColoresNegativos As Boolean) As PerpetuumSoft.Reporting.Components.ReportSlot

        ' Stays Nothing until CrearReporteGeneral returns; if anything throws first, the Catch
        ' rethrows before the Return, so it is never dereferenced while Nothing.
        Dim rpReportManager As PerpetuumSoft.Reporting.Components.ReportManager = Nothing
        Dim rsRepSlot As PerpetuumSoft.Reporting.Components.ReportSlot = Nothing

        Dim dsDataSet As DataSet = Nothing
        Dim ParametroDeReporte As Dictionary(Of String, String) = Nothing

        Dim strError As String = String.Empty

        Try

            ' Titulo y fecha del reporte.
            strNombreDeReporte = TomarTexto(28200)
            ' Now is read once, so the header and the caller's output share one timestamp.
            dtFechaDeReporte = Now
            ParametroDeReporte = New Dictionary(Of String, String)

            ' Single header parameter whose value is the comma-separated list of the selected
            ' companies' names.
            ParametroDeReporte.Add(TomarTexto(10018), ColeccionarEmpresasSeleccionadas(lsEmpresa))

            ' Dataset del reporte.
            dsDataSet = ManejarReporteConsolidacionDeEmpresaDataset(lsEmpresa,
                                                                    bColoresNegativos)

            ' The third argument is True only when lsEmpresa is empty, because each loop pass adds
            ' exactly one company row; the header name and logo come from the globally selected
            ' company, not from the list.
            rpReportManager = AuydaDeReportes.CrearReporteGeneral(strNombreDeReporte,
                                                  dtFechaDeReporte,
                                                  dsDataSet.Tables(RCET_ConsolidacionDeEmpresa).Rows.Count = 0,
                                                  ParametroDeReporte,
                                                  SistemaPreferencias.EmpresaSeleccionada.Empresa.NombreEmpresa,
                                                  SistemaPreferencias.EmpresaSeleccionada.EmpresaLogo,
                                                  False,
                                                  bEsVertical)

            ' Both orientations use the same "RepDetalles" slot name and differ only in the layout
            ' file; bEsVertical is also passed to the general report above.
            If bEsVertical Then
                rsRepSlot = AuydaDeReportes.CrearReportSlot(_strReporteConsolidacionDeEmpresaVerticalNombreDeArchivo,
                                            "RepDetalles")
            Else
                rsRepSlot = AuydaDeReportes.CrearReportSlot(_strReporteConsolidacionDeEmpresaHorizontalNombreDeArchivo,
                                            "RepDetalles")
            End If

            ' Rendering and the Return both read Reports(0), the first slot in the manager's
            ' collection.
            rpReportManager.Reports.Add(rsRepSlot)

            ' Adjuntamos DataSet al ReportManager.
            rpReportManager.DataSources.Add(RCEDS_ConsolidacionDeEmpresa,
                                            dsDataSet)

            ' Renderizamos documento.
            rpReportManager.Reports(0).RenderDocument()

        Catch ex As Exception

            ' Only the message and inner exception are kept, so callers receive a plain Exception
            ' without the original exception type or stack trace.
            Throw New Exception(ex.Message,
                                ex.InnerException)

        End Try

        ' Reached only when nothing threw; it returns the same slot that was rendered inside the
        ' Try.
        Return rpReportManager.Reports(0)

    End Function

    ''' <summary>
    ''' Joins the names in list order with ", ", so A, B, C gives "A, B, C" and an empty list gives
    ''' an empty string; each ItemTag must hold an EmpresaEntity or the CType throws.
    ''' </summary>
    Private Shared Function ColeccionarEmpresasSeleccionadas(ByVal lsEmpresa As List(Of SimpleItemCheckList)) As String

        Dim strEmpresasADevolver As String = String.Empty
        Dim eEmpresa As SimpleItemCheckList = Nothing

        For Each eEmpresa In lsEmpresa
            ' Length 0 means nothing has been added yet, so an empty first name lets the next name
            ' start the string without a separator.
            If strEmpresasADevolver.Length = 0 Then
                strEmpresasADevolver = CType(eEmpresa.ItemTag, EmpresaEntity).NombreEmpresa
            Else
                strEmpresasADevolver = strEmpresasADevolver & ", " & _
                                       CType(eEmpresa.ItemTag, EmpresaEntity).NombreEmpresa
            End If
        Next

        Return strEmpresasADevolver

    End Function

    ''' <summary>
    ''' Fills the dataset in a fixed order: the schema first so the tables exist, then the caption
    ''' row, one row per company, and last the consolidated row, which needs the totals from the
    ''' whole loop.
    ''' </summary>
    Private Shared Function ManejarReporteConsolidacionDeEmpresaDataset(ByVal lsEmpresa As List(Of SimpleItemCheckList), _
                                                                        ByVal bColoresNegativos As Boolean) As DataSet

        Dim dsReporte As DataSet = Nothing

        Dim eEmpresa As EmpresaEntity = Nothing
        Dim siEmpresa As SimpleItemCheckList = Nothing

        Dim dtPeriodoInicial, dtPeriodoFinal As DateTime

        ' Manejo de valores del reporte.
        Dim dCobrosTotalPorEmpresa, dPagosTotalPorEmpresa, _
            dBancoTotalPorEmpresa, dCajaTotalPorEmpresa As Double

        Dim dBancoTotalDeEmpresas, dCajaTotalDeEmpresas, _
            dCobrosTotalDeEmpresas, dPagosTotalDeEmpresas As Double

        ' Fin manejo de valores del reporte.

        dCobrosTotalPorEmpresa = 0
        dPagosTotalPorEmpresa = 0
        dBancoTotalPorEmpresa = 0
        dCajaTotalPorEmpresa = 0

        dBancoTotalDeEmpresas = 0
        dCajaTotalDeEmpresas = 0
        dCobrosTotalDeEmpresas = 0
        dPagosTotalDeEmpresas = 0

        dsReporte = New DataSet()

        ' ReadXmlSchema creates only tables and columns; a missing or unreadable file throws here
        ' and aborts the whole report through the caller's Catch.
        dsReporte.ReadXmlSchema(IO.Path.Combine(_strFilePath,
                                                _strReporteConsolidacionDeEmpresaModeloDeDatosNombreDeArchivo) & _
                                ".xml")

        AgregarReporteTextos(dsReporte)

        dBancoTotalDeEmpresas = 0
        dCajaTotalDeEmpresas = 0
        dCobrosTotalDeEmpresas = 0
        dPagosTotalDeEmpresas = 0

        ' Companies are handled in list order, which is the order their rows are added to the
        ' table.
        For Each siEmpresa In lsEmpresa

            ' ItemTag must hold an EmpresaEntity, as ColeccionarEmpresasSeleccionadas also
            ' assumes.
            eEmpresa = CType(siEmpresa.ItemTag, _
                             EmpresaEntity)

            ' Each company gets its own date window: the start comes from today and the company's
            ' initial period date, and the end from the company entity itself, so companies can be
            ' measured over different ranges.
            dtPeriodoInicial = PeriodoInfo.ObtenerPeriodoPrimerDia(Today(),
                                                                   eEmpresa.FechaPeriodoInicialEmpresa)
            dtPeriodoFinal = PeriodoInfo.ObtenerPeriodoUltimoUltimoDia(eEmpresa)

            ' Datos por empresa.
            ObtenerEmpresaConsolidacion(eEmpresa.Idempresa,
                                        dtPeriodoInicial,
                                        dtPeriodoFinal,
                                        dCobrosTotalPorEmpresa,
                                        dPagosTotalPorEmpresa,
                                        dBancoTotalPorEmpresa,
                                        dCajaTotalPorEmpresa)

            ' Addicion de datos al dataset.
            AgregarConsolidacionDeEmpresa(dsReporte,
                                          eEmpresa,
                                          dBancoTotalPorEmpresa,
                                          dCajaTotalPorEmpresa,
                                          dCobrosTotalPorEmpresa,
                                          dPagosTotalPorEmpresa,
                                          bColoresNegativos)

            ' Totales de empresas.
            dBancoTotalDeEmpresas = dBancoTotalDeEmpresas + dCobrosTotalPorEmpresa
            ' Each running sum here and on the line above collects the variable that
            ' AgregarConsolidacionDeEmpresa received for the same column. For example,
            ' dBancoTotalDeEmpresas sums dCobrosTotalPorEmpresa, which was passed as that row's
            ' Banco value. Every consolidated column therefore equals its column summed over the
            ' company rows, so company values of 100 and 250 give 350.
            dCajaTotalDeEmpresas = dCajaTotalDeEmpresas + dPagosTotalPorEmpresa
            dCobrosTotalDeEmpresas = dCobrosTotalDeEmpresas + dBancoTotalPorEmpresa
            dPagosTotalDeEmpresas = dPagosTotalDeEmpresas + dCajaTotalPorEmpresa

        Next

        ' Called once after the loop, so an empty list still produces one consolidated row with
        ' every amount at zero.
        AgregarEmpresasConsolidadas(dsReporte,
                                    dBancoTotalDeEmpresas,
                                    dCajaTotalDeEmpresas,
                                    dCobrosTotalDeEmpresas,
                                    dPagosTotalDeEmpresas,
                                    bColoresNegativos)

        Return dsReporte

    End Function

    ''' <summary>
    ''' Adds exactly one caption row, filled from the TomarTexto keys shown; the layout reads its
    ''' column captions from this row.
    ''' </summary>
    Private Shared Sub AgregarReporteTextos(ByRef ds As DataSet)

        Dim drReporte As DataRow = ds.Tables(RCET_Texto).NewRow()

        drReporte.Item(RCEI_TextoEmpresa) = TomarTexto(12007)
        drReporte.Item(RCEI_TextoCobros) = TomarTexto(12002)
        drReporte.Item(RCEI_TextoPagos) = TomarTexto(12001)
        drReporte.Item(RCEI_TextoTotal) = TomarTexto(12029)
        drReporte.Item(RCEI_TextoBanco) = TomarTexto(10014)
        drReporte.Item(RCEI_TextoCaja) = TomarTexto(10015)
        drReporte.Item(RCEI_TextoRemanente) = TomarTexto(12030)
        drReporte.Item(RCEI_TextoNroPeriodos) = TomarTexto(28400)

        ds.Tables(RCET_Texto).Rows.Add(drReporte)

    End Sub

    ''' <summary>
    ''' Adds one company row; the amount parameters are matched by position. Each money cell gets a
    ''' ValorConColor holding the raw value, its GetDoubleAsMoneyString text, and a color. The color
    ''' is the user's ColorParaRemanentesNegativos when the shown value is below zero and
    ''' bColoresNegativos is True, and black otherwise; zero stays black.
    ''' </summary>
    Private Shared Sub AgregarConsolidacionDeEmpresa(ByRef ds As DataSet,
                                                     ByVal empresa As EmpresaEntity,
                                                     ByVal dCobrosEmpresaTotales As Double,
                                                     ByVal dPagosEmpresaTotales As Double,
                                                     ByVal dBancoEmpresaTotal As Double,
                                                     ByVal dCajaEmpresaTotal As Double,
                                                     ByVal bColoresNegativos As Boolean)

        Dim drReporte As DataRow = Nothing
        Dim eEmpresa As EmpresaEntity = Nothing

        Dim dValor As Double = 0
        Dim usuIngresado As UsuarioConectado = Nothing

        eEmpresa = SistemaPreferencias.EmpresaSeleccionada.Empresa
        ' The negative-value color comes from the connected user's preferences, so it is the same
        ' for every row of the report.
        usuIngresado = SistemaPreferencias.UsuarioConectado

        ' NewRow only creates a detached row with the table's columns; the row joins the table at
        ' the final Rows.Add.
        drReporte = ds.Tables(RCET_ConsolidacionDeEmpresa).NewRow()

        drReporte.Item(RCEI_IDEmpresa) = empresa.Idempresa
        drReporte.Item(RCEI_NombreEmpresa) = empresa.NombreEmpresa

        ' Cobros.
        dValor = dCobrosEmpresaTotales
        If dValor < 0 And bColoresNegativos Then
            drReporte.Item(RCEI_CobrosEmpresa) = New ValorConColor(dValor,
                                                                    GetDoubleAsMoneyString(dValor),
                                                                    usuIngresado.ColorParaRemanentesNegativos)
        Else
            drReporte.Item(RCEI_CobrosEmpresa) = New ValorConColor(dValor,
                                                                    GetDoubleAsMoneyString(dValor),
                                                                    Color.Black)
        End If

        ' Pagos.
        dValor = (-1 * dPagosEmpresaTotales)
        ' Pagos is shown with its sign flipped, so a payment sum of 150 becomes -150 and is
        ' colored when the flag is on, while a negative input turns positive and stays black.
        If dValor < 0 And bColoresNegativos Then
            drReporte.Item(RCEI_PagosEmpresa) = New ValorConColor(dValor,
                                                                  GetDoubleAsMoneyString(dValor),
                                                                  usuIngresado.ColorParaRemanentesNegativos)
        Else
            drReporte.Item(RCEI_PagosEmpresa) = New ValorConColor(dValor,
                                                                  GetDoubleAsMoneyString(dValor),
                                                                  Color.Black)
        End If

        ' Total.
        dValor = (dCobrosEmpresaTotales) - (dPagosEmpresaTotales)
        ' Total uses the unflipped values: cobros 500 and pagos 150 give 350, while pagos 600
        ' gives -100, which is colored.
        If dValor < 0 And bColoresNegativos Then
            drReporte.Item(RCEI_TotalEmpresa) = New ValorConColor(dValor,
                                                                  GetDoubleAsMoneyString(dValor),
                                                                  usuIngresado.ColorParaRemanentesNegativos)
        Else
            drReporte.Item(RCEI_TotalEmpresa) = New ValorConColor(dValor,
                                                                  GetDoubleAsMoneyString(dValor),
                                                                  Color.Black)
        End If

        ' Banco.
        dValor = dBancoEmpresaTotal
        If dValor < 0 And bColoresNegativos Then
            drReporte.Item(RCEI_BancoEmpresa) = New ValorConColor(dValor,
                                                                  GetDoubleAsMoneyString(dValor),
                                                                  usuIngresado.ColorParaRemanentesNegativos)
        Else
            drReporte.Item(RCEI_BancoEmpresa) = New ValorConColor(dValor,
                                                                  GetDoubleAsMoneyString(dValor),
                                                                  Color.Black)
        End If

        ' Caja.
        dValor = dCajaEmpresaTotal
        If dValor < 0 And bColoresNegativos Then
            drReporte.Item(RCEI_CajaEmpresa) = New ValorConColor(dValor,
                                                                 GetDoubleAsMoneyString(dValor),
                                                                 usuIngresado.ColorParaRemanentesNegativos)
        Else
            drReporte.Item(RCEI_CajaEmpresa) = New ValorConColor(dValor,
                                                                 GetDoubleAsMoneyString(dValor),
                                                                 Color.Black)
        End If

        ' Remanente.
        dValor = dBancoEmpresaTotal + dCajaEmpresaTotal
        ' Remanente adds the two balances: banco 200 and caja -50 give 150, which stays black even
        ' though the caja cell alone is colored.
        If dValor < 0 And bColoresNegativos Then
            drReporte.Item(RCEI_RemanenteEmpresa) = New ValorConColor(dValor,
                                                                      GetDoubleAsMoneyString(dValor),
                                                                      usuIngresado.ColorParaRemanentesNegativos)
        Else
            drReporte.Item(RCEI_RemanenteEmpresa) = New ValorConColor(dValor,
                                                                      GetDoubleAsMoneyString(dValor),
                                                                      Color.Black)
        End If

        ' The period count shown is one more than PeriodosEnEstudioEmpresa, so 11 becomes 12; this
        ' cell holds a plain number, not a ValorConColor.
        drReporte.Item(RCEI_NroPeriodosEmpresa) = empresa.PeriodosEnEstudioEmpresa + 1


        ' Because the row is added last, an exception in any cell above leaves no partial row in
        ' the table.
        ds.Tables(RCET_ConsolidacionDeEmpresa).Rows.Add(drReporte)

    End Sub

    ''' <summary>
    ''' Applies the same sign and color rules as AgregarConsolidacionDeEmpresa to the summed
    ''' amounts; its parameter order is banco, caja, cobros, pagos, which matches the caller's
    ''' argument order.
    ''' </summary>
    Private Shared Sub AgregarEmpresasConsolidadas(ByRef ds As DataSet,
                                                   ByVal dBancoEmpresasTotal As Double,
                                                   ByVal dCajaEmpresasTotal As Double,
                                                   ByVal dCobrosEmpresasTotales As Double,
                                                   ByVal dPagosEmpresasTotales As Double,
                                                   ByVal bColoresNegativos As Boolean)

        Dim drReporte As DataRow = Nothing
        Dim eEmpresa As EmpresaEntity = Nothing

        Dim dValor As Double = 0
        Dim usuIngresado As UsuarioConectado = Nothing

        eEmpresa = SistemaPreferencias.EmpresaSeleccionada.Empresa
        usuIngresado = SistemaPreferencias.UsuarioConectado

        drReporte = ds.Tables(RCET_EmpresasConsolidadas).NewRow()

        ' Cobros.
        dValor = dCobrosEmpresasTotales
        If dValor < 0 And bColoresNegativos Then
            drReporte.Item(RCEI_CobrosConsolidados) = New ValorConColor(dValor,
                                                                        GetDoubleAsMoneyString(dValor),
                                                                        usuIngresado.ColorParaRemanentesNegativos)
        Else
            drReporte.Item(RCEI_CobrosConsolidados) = New ValorConColor(dValor,
                                                                        GetDoubleAsMoneyString(dValor),
                                                                        Color.Black)
        End If

        ' Pagos.
        dValor = (-1 * dPagosEmpresasTotales)
        ' The summed payments are flipped exactly as each company's are, so this cell equals the
        ' sum of the company Pagos cells.
        If dValor < 0 And bColoresNegativos Then
            drReporte.Item(RCEI_PagosConsolidados) = New ValorConColor(dValor,
                                                                       GetDoubleAsMoneyString(dValor),
                                                                       usuIngresado.ColorParaRemanentesNegativos)
        Else
            drReporte.Item(RCEI_PagosConsolidados) = New ValorConColor(dValor,
                                                                       GetDoubleAsMoneyString(dValor),
                                                                       Color.Black)
        End If

        ' Total.
        dValor = (dCobrosEmpresasTotales) - _
                (dPagosEmpresasTotales)
        ' Because each company Total is cobros minus pagos, this difference of the sums equals the
        ' sum of the company Total cells.
        If dValor < 0 And bColoresNegativos Then
            drReporte.Item(RCEI_TotalConsolidados) = New ValorConColor(dValor,
                                                                       GetDoubleAsMoneyString(dValor),
                                                                       usuIngresado.ColorParaRemanentesNegativos)
        Else
            drReporte.Item(RCEI_TotalConsolidados) = New ValorConColor(dValor,
                                                                       GetDoubleAsMoneyString(dValor),
                                                                       Color.Black)
        End If

        ' Banco.
        dValor = dBancoEmpresasTotal
        If dValor < 0 And bColoresNegativos Then
            drReporte.Item(RCEI_BancoConsolidados) = New ValorConColor(dValor,
                                                                       GetDoubleAsMoneyString(dValor),
                                                                       usuIngresado.ColorParaRemanentesNegativos)
        Else
            drReporte.Item(RCEI_BancoConsolidados) = New ValorConColor(dValor,
                                                                       GetDoubleAsMoneyString(dValor),
                                                                       Color.Black)
        End If

        ' Caja.
        dValor = dCajaEmpresasTotal
        If dValor < 0 And bColoresNegativos Then
            drReporte.Item(RCEI_CajaConsolidados) = New ValorConColor(dValor,
                                                                      GetDoubleAsMoneyString(dValor),
                                                                      usuIngresado.ColorParaRemanentesNegativos)
        Else
            drReporte.Item(RCEI_CajaConsolidados) = New ValorConColor(dValor,
                                                                      GetDoubleAsMoneyString(dValor),
                                                                      Color.Black)
        End If

        ' Remanente.
        dValor = dBancoEmpresasTotal + dCajaEmpresasTotal
        ' Color is decided on the summed value, so a company with a negative Remanente can still
        ' sit under a black consolidated Remanente.
        If dValor < 0 And bColoresNegativos Then
            drReporte.Item(RCEI_RemanenteConsolidados) = New ValorConColor(dValor,
                                                                           GetDoubleAsMoneyString(dValor),
                                                                           usuIngresado.ColorParaRemanentesNegativos)
        Else
            drReporte.Item(RCEI_RemanenteConsolidados) = New ValorConColor(dValor,
                                                                           GetDoubleAsMoneyString(dValor),
                                                                           Color.Black)
        End If

        ' Added once per dataset, so this table always ends up with exactly one row.
        ds.Tables(RCET_EmpresasConsolidadas).Rows.Add(drReporte)

    End Sub

End Class
