Option Strict On
Option Explicit On
Imports PerpetuumSoft.Reporting.DOM
Imports PerpetuumSoft.Reporting.Components
Imports RalvoNia
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports MitaVo
Imports AlroVio

''' <summary>
''' Builds the payment forecast report: a header with the chosen filters, one detail row per payable
''' that matches, a grand total row, and optionally a summary row per entity.
''' </summary>
Public Class ReportePrevisionPagos

#Region "Declaración de Constantes y Variables"

    'El path donde se encuentan los archivos de reportes
    Private Shared _strFilePath As String = Application.StartupPath & "\RepDef"

    'Nombres de archivos de reportes
    Private Shared _strReportePrevisionPagosVerticalNombreDeArchivo As String = "ReportePrevisionPagosVertical"
    Private Shared _strReportePrevisionPagosHorizontalNombreDeArchivo As String = "ReportePrevisionPagosHorizontal"
    Private Shared _strReportePrevisionPagosModeloDeDatosNombreDeArchivo As String = "ReportePrevisionPagosModeloDeDatos"

    'Constantes de Texto para llenar el DataSet
    Private Const RPEDS_PrevisionPago As String = "dsPrevisionPago"

    'Constantes de Tablas del ModeloDeDatos
    Private Const RPET_Texto As String = "Texto"
    Private Const RPET_Configuracion As String = "Configuracion"
    Private Const RPET_PrevisionPago As String = "PrevisionPago"
    Private Const RPET_PrevisionPagoTotal As String = "PrevisionPagoTotal"
    Private Const RPET_EntidadSumario As String = "EntidadSumario"

    'Constantes de indices del ModeloDeDatos
    Private Const RPEI_TextoPrevisionPagos As String = "TextoPrevisionPagos"
    Private Const RPEI_TextoFecha As String = "TextoFecha"
    Private Const RPEI_TextoProveedor As String = "TextoProveedor"
    Private Const RPEI_TextoConcepto As String = "TextoConcepto"
    Private Const RPEI_TextoEntidad As String = "TextoEntidad"
    Private Const RPEI_TextoNroDoc As String = "TextoNroDoc"
    Private Const RPEI_TextoImporte As String = "TextoImporte"
    Private Const RPEI_TextoEstatus As String = "TextoEstatus"
    Private Const RPEI_TextoImporteTotal As String = "TextoImporteTotal"
    Private Const RPEI_TextoEntidadesSumario As String = "TextoEntidadesSumario"
    Private Const RPEI_TextoNro As String = "TextoNro"
    Private Const RPEI_TextoTipo As String = "TextoTipo"
    Private Const RPEI_TextoNombre As String = "TextoNombre"
    Private Const RPEI_TextoTotal As String = "TextoTotal"

    Private Const RPEI_IDApunte As String = "IDApunte"
    Private Const RPEI_Fecha As String = "Fecha"
    Private Const RPEI_Proveedor As String = "Proveedor"
    Private Const RPEI_Concepto As String = "Concepto"
    Private Const RPEI_Entidad As String = "Entidad"
    Private Const RPEI_NroDoc As String = "NroDoc"
    Private Const RPEI_Importe As String = "Importe"
    Private Const RPEI_Estatus As String = "Estatus"
    Private Const RPEI_ImporteTotal As String = "ImporteTotal"

    Private Const RPEI_IDEntidad As String = "IDEntidad"
    Private Const RPEI_Nro As String = "Nro"
    Private Const RPEI_EntidadTipo As String = "EntidadTipo"
    Private Const RPEI_Nombre As String = "Nombre"
    Private Const RPEI_Total As String = "Total"

    ''' <summary>
    ''' The Configuracion table gets one row, and this flag is its only column set here.
    ''' </summary>
    Private Const RPEI_IncluyeSumarioEntidades As String = "IncluyeSumarioEntidades"

#End Region

#Region "Construccion de Reporte"
    ''' <summary>
    ''' Crea el Reporte de Previsión de Pagos
    ''' </summary>
    ''' <param name="dtFechaInicial">Fecha inicial del periodo del reporte</param>
    ''' <param name="dtFechaUltimo">Fecha ultima del periodo del reporte</param>
    ''' <param name="lsProveedor">Array de proveedores a reportar</param>
    ''' <param name="lsEntidadTipo">Array de tipos de entidad a reportar</param>
    ''' <param name="lsEntidad">Array de Entidades a reportar</param>
    ''' <param name="lsEstatus">Array de Estatus de apunte a reportar</param>
    ''' <param name="strNombreDeReporte">Devuelve el Nombre del reporte</param>
    ''' <param name="dtFechaDeReporte">Devuelve la Fecha del reporte</param>
    ''' <param name="bIncluyeSumarioEntidades">Boleano que indica la inclusion del sumario de entidades en el reporte. True = Se incluye, False = No se incluye</param>
    ''' <param name="bEsVertical">Indica si el reporte es vertical</param>
    ''' <param name="bColoresNegativos">Boleano que indica si los saldos negativos se muestran en color rojo o negro. True = Colores, False = Sin Colores</param>
    ''' <returns>Un documento de Perpetuum Reporting</returns>
    ''' <history>
    ''' 13/08/09  Creado
    ''' </history>
    Public Shared Function CrearReportePrevisionPagos(ByVal dtFechaInicial As Date, _
                                                        ByVal dtFechaUltimo As Date, _
                                                        ByVal lsProveedor As List(Of SimpleItemCheckList), _
                                                        ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                                                        ByVal lsEntidad As List(Of SimpleItemCheckList), _
                                                        ByVal lsEstatus As List(Of SimpleItemCheckList), _
                                                        ByRef strNombreDeReporte As String, _
                                                        ByRef dtFechaDeReporte As Date, _
                                                        ByVal bIncluyeSumarioEntidades As Boolean, _
                                                        ByVal bEsVertical As Boolean, _
                                                        ByVal bColoresNegativos As Boolean) As ReportSlot
        Dim rm As ReportManager = Nothing
        Dim rsReporte As ReportSlot = Nothing
        Dim dsReporteDeMovimientos As DataSet = Nothing
        Dim dicParametros As Dictionary(Of String, String) = Nothing
        Dim strDescTipos As String = String.Empty

        Try
            'asignar valores de encabezado
            strNombreDeReporte = SoporteDeIdiomas.TomarTexto(66201)
            ' The report date is the moment the report is built, not the period being reported.
            dtFechaDeReporte = Date.Now

            dicParametros = New Dictionary(Of String, String)
            ' A range is shown only when the last date is after the first. If the dates are equal
            ' or reversed, only the first date is shown.
            If dtFechaUltimo > dtFechaInicial Then
                dicParametros.Add(SoporteDeIdiomas.TomarTexto(12016), CalendarioInfo.ObtenerFechaCorto(dtFechaInicial) & " - " & CalendarioInfo.ObtenerFechaCorto(dtFechaUltimo))
            Else
                dicParametros.Add(SoporteDeIdiomas.TomarTexto(12016), CalendarioInfo.ObtenerFechaCorto(dtFechaInicial))
            End If
            dicParametros.Add(SoporteDeIdiomas.TomarTexto(10011), AuydaDeReportes.ColeccionarProveedoresSeleccionados(lsProveedor))
            dicParametros.Add(SoporteDeIdiomas.TomarTexto(12049), AuydaDeReportes.ColeccionarEntidadTiposSeleccionados(lsEntidadTipo))
            dicParametros.Add(SoporteDeIdiomas.TomarTexto(12018), AuydaDeReportes.ColeccionarEntidadesSeleccionados(lsEntidad))
            ' The status description is built here, and the other filter descriptions come from
            ' the shared report helper.
            dicParametros.Add(SoporteDeIdiomas.TomarTexto(12025), ColeccionarEstatusSeleccionados(lsEstatus))

            ' All filters, the summary flag and the colour flag go into the dataset. Orientation
            ' only chooses the layout file below.
            dsReporteDeMovimientos = ManejarReportePrevisionPagosDataset(dtFechaInicial, dtFechaUltimo, lsProveedor, lsEntidadTipo, lsEntidad, lsEstatus, bIncluyeSumarioEntidades, bColoresNegativos)

            ' The empty flag comes from the detail table only, so the dataset has to be built
            ' before this call.
            rm = AuydaDeReportes.CrearReporteGeneral(strNombreDeReporte, dtFechaDeReporte, dsReporteDeMovimientos.Tables(RPET_PrevisionPago).Rows.Count = 0, dicParametros, AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.NombreEmpresa, AlroVio.SistemaPreferencias.EmpresaSeleccionada.EmpresaLogo, False, bEsVertical)

            ' Both layout files use the same section name and the same dataset, so they differ
            ' only in page orientation.
            If bEsVertical Then
                rsReporte = AuydaDeReportes.CrearReportSlot(_strReportePrevisionPagosVerticalNombreDeArchivo, "RepDetalles")
            Else
                rsReporte = AuydaDeReportes.CrearReportSlot(_strReportePrevisionPagosHorizontalNombreDeArchivo, "RepDetalles")
            End If

            ' The detail slot is added to the manager before the dataset is registered and the
            ' document rendered.
            rm.Reports.Add(rsReporte)

            rm.DataSources.Add(RPEDS_PrevisionPago, dsReporteDeMovimientos)
            ' Rendering happens after the data source is registered, because the report reads the
            ' dataset by the name in RPEDS_PrevisionPago.
            rm.Reports(0).RenderDocument()

        Catch exAccion As Exception
            ' The caller gets a plain Exception that carries the caught message and the caught
            ' exception's own InnerException, not the caught exception itself.
            Throw New Exception(exAccion.Message, exAccion.InnerException)
        End Try

        ' This line is reached only when no exception was thrown, so rm has been set. The first
        ' report is the one rendered above.
        Return rm.Reports(0)
    End Function

    ''' <summary>
    ''' Arma el parametro de descripcion de los estatus seleccionados para el reporteo
    ''' </summary>
    ''' <param name="lsEstatus">Lista de estatus seleccionados al crear el reporte.
    ''' Si es Nothing, se entiende que se van a reportar todos los estatus.</param>
    ''' <returns>Cadena de caracteres con la descripcion de los estatus de apunte a reportar</returns>
    ''' <history>
    ''' 18/08/09  Creado
    ''' </history>
    Private Shared Function ColeccionarEstatusSeleccionados(ByVal lsEstatus As List(Of SimpleItemCheckList)) As String
        Dim strEstatusSeleccionados As String = String.Empty
        Dim sic As SimpleItemCheckList = Nothing

        ' Nothing shows the bracketed text. An empty list returns an empty string, and a non-empty
        ' list joins the names with ", " in list order.
        If lsEstatus Is Nothing Then
            strEstatusSeleccionados = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        Else
            For Each sic In lsEstatus
                If strEstatusSeleccionados.Length = 0 Then
                    strEstatusSeleccionados = sic.NombreItem
                Else
                    strEstatusSeleccionados = strEstatusSeleccionados & ", " & sic.NombreItem
                End If
            Next
        End If
        Return strEstatusSeleccionados
    End Function
#End Region

#Region "Manejar Conjunto de Datos del Reporte"
    ''' <summary>
    ''' Devuelve un elemento DataSet producto de los criterios de la previsión de pagos, para alimentar al reporte.
    ''' </summary>
    ''' <param name="dtFechaInicial">Fecha inicial del periodo del reporte</param>
    ''' <param name="dtFechaUltimo">Fecha ultima del periodo del reporte</param>
    ''' <param name="lsProveedor">Array de proveedores a reportar</param>
    ''' <param name="lsEntidadTipo">Array de tipos de entidad a reportar</param>
    ''' <param name="lsEntidad">Array de Entidades a reportar</param>
    ''' <param name="lsEstatus">Array de Estatus de apunte a reportar</param>
    ''' <param name="bIncluyeSumarioEntidades">Boleano que indica la inclusion del sumario de entidades en el reporte. True = Se incluye, False = No se incluye</param>
    ''' <param name="bColoresNegativos">Boleano que indica si los saldos negativos se muestran en color rojo o negro. True = Colores, False = Sin Colores</param>
    ''' <returns>Conjunto de datos con las tablas para el reporte de previsión de pagos</returns>
    ''' <history>
    ''' 17/08/09  Creado
    ''' </history>
    Private Shared Function ManejarReportePrevisionPagosDataset(ByVal dtFechaInicial As Date, _
                                                              ByVal dtFechaUltimo As Date, _
                                                              ByVal lsProveedor As List(Of SimpleItemCheckList), _
                                                              ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                                                              ByVal lsEntidad As List(Of SimpleItemCheckList), _
                                                              ByVal lsEstatus As List(Of SimpleItemCheckList), _
                                                              ByVal bIncluyeSumarioEntidades As Boolean, _
                                                              ByVal bColoresNegativos As Boolean) As DataSet
        Dim dsBase As DataSet = Nothing
        Dim apActual As ApunteEntity = Nothing
        Dim colApuntes As ApunteCollection = Nothing
        Dim diEntidades As Dictionary(Of Integer, EntidadParaReporte) = Nothing
        Dim dSaldoFinal As Double = -1
        Dim entActual As EntidadParaReporte

        'Inicializar el conjunto de datos
        dsBase = New DataSet()
        ' The schema file is RepDef\ReportePrevisionPagosModeloDeDatos.xml under the startup
        ' folder. Every table named by the RPET_ constants has to exist in it, or ds.Tables
        ' returns Nothing for that name and the NewRow calls fail.
        dsBase.ReadXmlSchema(System.IO.Path.Combine(_strFilePath, _strReportePrevisionPagosModeloDeDatosNombreDeArchivo) & ".xml")

        ' The text and configuration tables get exactly one row each, before any payable is added.
        AgregarReporteTextos(dsBase)
        AgregarConfiguracion(dsBase, bIncluyeSumarioEntidades)

        ' The payables are fetched before the entities. The fetched entities only gather totals
        ' and never filter which payables are listed.
        colApuntes = ObtenerApuntes(dtFechaInicial, dtFechaUltimo, lsProveedor, lsEntidadTipo, lsEntidad, lsEstatus)

        ' The entities are fetched only when the summary is requested. Otherwise diEntidades stays
        ' Nothing and is never read.
        If bIncluyeSumarioEntidades Then
            diEntidades = ObtenerEntidadesPorSumario(lsEntidadTipo, lsEntidad)
        End If

        ' The total starts at zero, so an empty collection still produces one total row with 0.
        dSaldoFinal = 0

        For Each apActual In colApuntes
            AgregarApunte(dsBase, apActual, bColoresNegativos)
            ' The grand total keeps the sign of SaldoApunte while each entity's Pagos takes the
            ' opposite sign. For example, payables of -150 and -50 give a total of -200 and add
            ' +200 to their entity's Pagos.
            dSaldoFinal += apActual.SaldoApunte

            ' The grand total above sums every payable, but only payables whose IdentidadDestino
            ' is a key of diEntidades feed the summary, so the summary totals need not add up to
            ' the grand total. AndAlso matters here: diEntidades stays Nothing when the summary is
            ' off.
            If bIncluyeSumarioEntidades AndAlso diEntidades.ContainsKey(apActual.IdentidadDestino) Then
                ' The change is made on the object held in the dictionary, and the summary rows
                ' read it after the loop.
                With diEntidades(apActual.IdentidadDestino)
                    'Cambiar el signo para que represente un cargo (en la tabla representa un abono por ser pagos)
                    .Pagos -= apActual.SaldoApunte
                End With
            End If
        Next

        'Agregar Saldo final
        AgregarImporteTotal(dsBase, dSaldoFinal, bColoresNegativos)

        ' Every entity in the dictionary gets a summary row, including entities that no payable
        ' matched.
        If bIncluyeSumarioEntidades Then
            For Each entActual In diEntidades.Values
                AgregarEntidadSumario(dsBase, entActual, bColoresNegativos)
            Next
        End If

        Return dsBase
    End Function

#Region "Obtener datos para el reporte"

    ''' <summary>
    ''' Coleccionar los movimientos a partir de los filtros indicados
    ''' </summary>
    ''' <param name="dtFechaInicial">Fecha inicial del periodo del reporte</param>
    ''' <param name="dtFechaUltimo">Fecha ultima del periodo del reporte</param>
    ''' <param name="lsProveedor">Array de proveedores a reportar</param>
    ''' <param name="lsEntidadTipo">Array de tipos de entidad a reportar</param>
    ''' <param name="lsEntidad">Array de Entidades a reportar</param>
    ''' <param name="lsEstatus">Array de Estatus de apunte a reportar</param>
    ''' <returns>Colección de apuntes</returns>
    ''' <history>
    ''' 13/08/09  Creado
    ''' </history>
    Private Shared Function ObtenerApuntes(ByVal dtFechaInicial As Date, _
                                           ByVal dtFechaUltimo As Date, _
                                           ByVal lsProveedor As List(Of SimpleItemCheckList), _
                                           ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                                           ByVal lsEntidad As List(Of SimpleItemCheckList), _
                                           ByVal lsEstatus As List(Of SimpleItemCheckList)) As ApunteCollection
        Dim apuntes As ApunteCollection = Nothing 'coleccion para el catalogo
        Dim sicTemporal As SimpleItemCheckList
        Dim lsTiposApunte As List(Of enDBApunteTipo)
        Dim lsProveedores As List(Of Integer) = Nothing
        Dim lsEntidadTipos As List(Of enDBEntidadTipo) = Nothing
        Dim lsEntidades As List(Of Integer) = Nothing
        Dim lsEstatusApunte As List(Of enDBApunteEstatus)

        lsEntidadTipos = Nothing
        lsEntidades = Nothing
        lsTiposApunte = Nothing
        lsEstatusApunte = Nothing
        sicTemporal = Nothing

        'llenar y enviar la collection de proveedores seleccionados
        If Not lsProveedor Is Nothing Then
            lsProveedores = New List(Of Integer)

            For Each sicTemporal In lsProveedor
                lsProveedores.Add(sicTemporal.ItemID)
            Next
        Else
            lsProveedores = Nothing
        End If

        'llenar y enviar la collection de Tipos de Entidad seleccionados
        If Not lsEntidadTipo Is Nothing Then
            lsEntidadTipos = New List(Of enDBEntidadTipo)

            For Each sicTemporal In lsEntidadTipo
                lsEntidadTipos.Add(CType(sicTemporal.ItemID, enDBEntidadTipo))
            Next
        Else
            lsEntidadTipos = Nothing
        End If

        'llenar y enviar la collection de entidades seleccionados
        If Not lsEntidad Is Nothing Then
            lsEntidades = New List(Of Integer)
            For Each sicTemporal In lsEntidad
                lsEntidades.Add(sicTemporal.ItemID)
            Next
        End If

        'llenar y enviar la collection de tipos de apunte
        lsTiposApunte = New List(Of enDBApunteTipo)
        'únicamente los apuntes de cuentas por pagar
        lsTiposApunte.Add(enDBApunteTipo.CuentasPorPagar)

        ' Nothing means the three unpaid statuses below. A list that is empty but not Nothing
        ' sends an empty status list instead of these defaults.
        lsEstatusApunte = New List(Of enDBApunteEstatus)
        'llenar y enviar la collection de estatus
        If Not lsEstatus Is Nothing Then
            For Each sicTemporal In lsEstatus
                'Agregar el estatus a la lista
                lsEstatusApunte.Add(CType(sicTemporal.ItemID, enDBApunteEstatus))
            Next
        Else
            'Agregar todos los apuntes a pagar no pagados
            lsEstatusApunte.Add(enDBApunteEstatus.ParcialmenteAplicada)
            lsEstatusApunte.Add(enDBApunteEstatus.No_Aplicada)
            lsEstatusApunte.Add(enDBApunteEstatus.Aplicada_Sin_Importe)
        End If

        apuntes = SoporteApunte.ObtenerApuntesParaReporte(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, dtFechaInicial, dtFechaUltimo, _
                                                          lsTiposApunte, lsEntidadTipos, lsEntidades, _
                                                          lsEstatusApunte, Nothing, lsProveedores)

        Return apuntes
    End Function

    ''' <summary>
    ''' Obtiene las entidades de acuerdo a los filtros para su sumario dentro del reporte
    ''' </summary>
    ''' <param name="lsEntidadTipo">Array de tipos de entidad a sumarizar</param>
    ''' <param name="lsEntidad">Array de Entidades a sumarizar</param>
    ''' <returns>Diccionario de entidades para sumarizar</returns>
    ''' <history>
    ''' 10/09/09  Creado
    ''' </history>
    Private Shared Function ObtenerEntidadesPorSumario(ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                                                         ByVal lsEntidad As List(Of SimpleItemCheckList)) As Dictionary(Of Integer, EntidadParaReporte)
        Dim colEntidades As EntidadCollection = Nothing
        Dim diEntidades As Dictionary(Of Integer, EntidadParaReporte) = Nothing
        Dim sicCiclo As SimpleItemCheckList
        Dim entsencillaTemp, entSencillaCliente, entSencillaProveedor As EntidadEntity
        Dim strTextoProveedor As String = String.Empty
        Dim strTextoCliente As String = String.Empty
        Dim strTextoEntidad As String = String.Empty
        Dim lsIDsEntidades As List(Of Integer) = Nothing

        'llenar y enviar la collection de entidades seleccionadas
        If Not lsEntidad Is Nothing Then
            lsIDsEntidades = New List(Of Integer)

            For Each sicCiclo In lsEntidad
                lsIDsEntidades.Add(sicCiclo.ItemID)
            Next
        End If

        strTextoProveedor = SoporteDeIdiomas.TomarTexto(10014)
        strTextoCliente = SoporteDeIdiomas.TomarTexto(10015)

        diEntidades = New Dictionary(Of Integer, EntidadParaReporte)

        ' Dictionary.Add throws ArgumentException if an Identidad comes back twice. That happens
        ' if a type appears twice in lsEntidadTipo or if an entity is returned for both types.
        If lsEntidadTipo Is Nothing Then
            'no hay filtro de entidadtipo
            colEntidades = SoporteEntidades.ObtenerEntidadesParaReporte(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                            enDBEntidadTipo.Proveedores, lsIDsEntidades, True, True)

            For Each entSencillaProveedor In colEntidades
                Select Case entSencillaProveedor.IdentidadTipo
                    Case 1
                        strTextoEntidad = strTextoProveedor
                    Case 2
                        strTextoEntidad = strTextoCliente
                End Select

                ' Inactive entities are still summarised, with their name in square brackets to
                ' tell them apart.
                If entSencillaProveedor.EsActivoEntidad Then
                    diEntidades.Add(entSencillaProveedor.Identidad, _
                                    New EntidadParaReporte(entSencillaProveedor.Identidad, entSencillaProveedor.SecuenciaEntidad, _
                                                           strTextoEntidad, entSencillaProveedor.NombreEntidad))
                Else
                    diEntidades.Add(entSencillaProveedor.Identidad, _
                                    New EntidadParaReporte(entSencillaProveedor.Identidad, entSencillaProveedor.SecuenciaEntidad, _
                                                           strTextoEntidad, "[" & entSencillaProveedor.NombreEntidad & "]"))
                End If
            Next

            ' Clients are fetched with the same entity-ID filter as suppliers.
            colEntidades = SoporteEntidades.ObtenerEntidadesParaReporte(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                            enDBEntidadTipo.Clientes, lsIDsEntidades, True, True)

            For Each entSencillaCliente In colEntidades
                Select Case entSencillaCliente.IdentidadTipo
                    Case 1
                        strTextoEntidad = strTextoProveedor
                    Case 2
                        strTextoEntidad = strTextoCliente
                End Select

                If entSencillaCliente.EsActivoEntidad Then
                    diEntidades.Add(entSencillaCliente.Identidad, _
                                    New EntidadParaReporte(entSencillaCliente.Identidad, entSencillaCliente.SecuenciaEntidad, _
                                                           strTextoEntidad, entSencillaCliente.NombreEntidad))
                Else
                    diEntidades.Add(entSencillaCliente.Identidad, _
                                    New EntidadParaReporte(entSencillaCliente.Identidad, entSencillaCliente.SecuenciaEntidad, _
                                                           strTextoEntidad, "[" & entSencillaCliente.NombreEntidad & "]"))
                End If
            Next
        Else
            ' With a type filter there is one query per selected type, and the results are merged
            ' into one dictionary keyed by Identidad.
            For Each sicCiclo In lsEntidadTipo
                colEntidades = SoporteEntidades.ObtenerEntidadesParaReporte(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                            CType(sicCiclo.ItemID, enDBEntidadTipo), lsIDsEntidades, True, True)

                For Each entsencillaTemp In colEntidades
                    Select Case entsencillaTemp.IdentidadTipo
                        Case 1
                            strTextoEntidad = strTextoProveedor
                        Case 2
                            strTextoEntidad = strTextoCliente
                    End Select

                    If entsencillaTemp.EsActivoEntidad Then
                        diEntidades.Add(entsencillaTemp.Identidad, _
                                        New EntidadParaReporte(entsencillaTemp.Identidad, entsencillaTemp.SecuenciaEntidad, _
                                                               strTextoEntidad, entsencillaTemp.NombreEntidad))
                    Else
                        diEntidades.Add(entsencillaTemp.Identidad, _
                                        New EntidadParaReporte(entsencillaTemp.Identidad, entsencillaTemp.SecuenciaEntidad, _
                                                               strTextoEntidad, "[" & entsencillaTemp.NombreEntidad & "]"))
                    End If
                Next
            Next
        End If

        Return diEntidades
    End Function

#End Region

#Region "Manejar tablas de DataSet"
    ''' <summary>
    ''' Agrega los textos estaticos del reporte
    ''' </summary>
    ''' <param name="ds">Conjunto de datos del reporte</param>
    ''' <history>
    ''' 17/08/09  Creado
    ''' </history>
    Private Shared Sub AgregarReporteTextos(ByRef ds As DataSet)
        Dim drTextos As DataRow

        ' These column names must match the Texto table in the schema. Each value is a
        ' language-text lookup.
        drTextos = ds.Tables(RPET_Texto).NewRow
        drTextos(RPEI_TextoPrevisionPagos) = SoporteDeIdiomas.TomarTexto(66410)
        drTextos(RPEI_TextoFecha) = SoporteDeIdiomas.TomarTexto(12016)
        drTextos(RPEI_TextoProveedor) = SoporteDeIdiomas.TomarTexto(12020)
        drTextos(RPEI_TextoConcepto) = SoporteDeIdiomas.TomarTexto(12024)
        drTextos(RPEI_TextoEntidad) = SoporteDeIdiomas.TomarTexto(12018)
        drTextos(RPEI_TextoNroDoc) = SoporteDeIdiomas.TomarTexto(12027)
        drTextos(RPEI_TextoImporte) = SoporteDeIdiomas.TomarTexto(12026)
        drTextos(RPEI_TextoEstatus) = SoporteDeIdiomas.TomarTexto(12025)
        drTextos(RPEI_TextoImporteTotal) = SoporteDeIdiomas.TomarTexto(12040)
        drTextos(RPEI_TextoEntidadesSumario) = SoporteDeIdiomas.TomarTexto(66408)
        drTextos(RPEI_TextoNro) = SoporteDeIdiomas.TomarTexto(10030)
        drTextos(RPEI_TextoTipo) = SoporteDeIdiomas.TomarTexto(12017)
        drTextos(RPEI_TextoNombre) = SoporteDeIdiomas.TomarTexto(12015)
        drTextos(RPEI_TextoTotal) = SoporteDeIdiomas.TomarTexto(12029)
        ds.Tables(RPET_Texto).Rows.Add(drTextos)
    End Sub

    ''' <summary>
    ''' Agrega los parametros de configuracion para la presentación del reporte
    ''' </summary>
    ''' <param name="ds">Conjunto de datos del reporte</param>
    ''' <param name="bIncluyeSumarioEntidades">Indica si se requiere incluir el sumario de las entidades</param>
    ''' <history>
    ''' 10/09/09  Creado
    ''' </history>
    Private Shared Sub AgregarConfiguracion(ByRef ds As DataSet, ByVal bIncluyeSumarioEntidades As Boolean)
        Dim drConfig As DataRow
        drConfig = ds.Tables(RPET_Configuracion).NewRow
        drConfig(RPEI_IncluyeSumarioEntidades) = bIncluyeSumarioEntidades
        ds.Tables(RPET_Configuracion).Rows.Add(drConfig)
    End Sub

    ''' <summary>
    ''' Agrega el apunte enviado al conjunto de datos
    ''' </summary>
    ''' <param name="ds">Conjunto de datos del reporte</param>
    ''' <param name="apunte">Entidad apunte del reporte</param>
    ''' <param name="bColoresNegativos">Boleano que indica si los saldos negativos se muestran en color rojo o negro. True = Colores, False = Sin Colores</param>
    ''' <history>
    ''' 13/08/09  Creado
    ''' </history>
    Private Shared Sub AgregarApunte(ByRef ds As DataSet, ByVal apunte As ApunteEntity, ByVal bColoresNegativos As Boolean)
        Dim drMovimiento As DataRow = Nothing
        Dim dCantidadApunte As Double = 0
        Dim usrReportando As UsuarioConectado = Nothing

        dCantidadApunte = 0
        ' The negative-amount colour comes from the connected user's preferences when the row is
        ' built.
        usrReportando = SistemaPreferencias.UsuarioConectado

        drMovimiento = ds.Tables(RPET_PrevisionPago).NewRow
        drMovimiento(RPEI_IDApunte) = apunte.Idapunte
        drMovimiento(RPEI_Fecha) = CalendarioInfo.ObtenerFechaCorto(apunte.FechaApunte)

        ' ClaveProveedor is tested for null first, so Proveedor is never read for a payable
        ' without a supplier.
        If apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.ClaveProveedor) Then
            drMovimiento(RPEI_Proveedor) = "-"
        Else
            drMovimiento(RPEI_Proveedor) = apunte.Proveedor.NombreProveedor
        End If

        drMovimiento(RPEI_Concepto) = apunte.ConceptoApunte

        drMovimiento(RPEI_Entidad) = apunte.EntidadDestino.NombreEntidad

        ' An empty invoice number is shown as "-" rather than as a blank cell.
        If apunte.FacturaApunte.Length = 0 Then
            drMovimiento(RPEI_NroDoc) = "-"
        Else
            drMovimiento(RPEI_NroDoc) = apunte.FacturaApunte
        End If

        dCantidadApunte = apunte.SaldoApunte
        ' Only strictly negative amounts take the user's colour, and only when colouring is on.
        ' Zero and positive amounts are always black.
        If dCantidadApunte < 0 And bColoresNegativos Then
            drMovimiento(RPEI_Importe) = New ValorConColor(dCantidadApunte, PresentacionNumeros.GetDoubleAsMoneyString(dCantidadApunte), usrReportando.ColorParaRemanentesNegativos)
        Else
            drMovimiento(RPEI_Importe) = New ValorConColor(dCantidadApunte, PresentacionNumeros.GetDoubleAsMoneyString(dCantidadApunte), Color.Black)
        End If

        ' The status text is looked up in the current language through the status's language-text
        ' id.
        drMovimiento(RPEI_Estatus) = SoporteDeIdiomas.TomarTexto(apunte.ApunteEstatus.IdidiomaApunteEstatus)

        ds.Tables(RPET_PrevisionPago).Rows.Add(drMovimiento)
    End Sub

    ''' <summary>
    ''' Agrega el importe total al conjunto de datos
    ''' </summary>
    ''' <param name="ds">Conjunto de datos del reporte</param>
    ''' <param name="dImporteTotal">Saldo total del reporte</param>
    ''' <param name="bColoresNegativos">Boleano que indica si los saldos negativos se muestran en color rojo o negro. True = Colores, False = Sin Colores</param>
    ''' <history>
    ''' 13/08/09  Creado
    '''</history>
    Private Shared Sub AgregarImporteTotal(ByRef ds As DataSet, ByVal dImporteTotal As Double, ByVal bColoresNegativos As Boolean)
        Dim drTotal As DataRow = Nothing
        Dim dCantidadApunte As Double = 0
        Dim usrReportando As UsuarioConectado = Nothing

        dCantidadApunte = 0
        usrReportando = SistemaPreferencias.UsuarioConectado

        drTotal = ds.Tables(RPET_PrevisionPagoTotal).NewRow
        dCantidadApunte = dImporteTotal
        ' Same rule as the detail rows: a negative total with colouring on uses the user's colour,
        ' and everything else is black.
        If dCantidadApunte < 0 And bColoresNegativos Then
            drTotal(RPEI_ImporteTotal) = New ValorConColor(dCantidadApunte, PresentacionNumeros.GetDoubleAsMoneyString(dCantidadApunte), usrReportando.ColorParaRemanentesNegativos)
        Else
            drTotal(RPEI_ImporteTotal) = New ValorConColor(dCantidadApunte, PresentacionNumeros.GetDoubleAsMoneyString(dCantidadApunte), Color.Black)
        End If

        ds.Tables(RPET_PrevisionPagoTotal).Rows.Add(drTotal)
    End Sub


    ''' <summary>
    ''' Agrega la entidad enviada al conjunto de datos
    ''' </summary>
    ''' <param name="ds">Conjunto de datos del reporte</param>
    ''' <param name="entidadSumario">Entidad a sumarizar</param>
    ''' <param name="bColoresNegativos">Boleano que indica si los saldos negativos se muestran en color rojo o negro. True = Colores, False = Sin Colores</param>
    ''' <history>
    ''' 10/09/09  Creado
    ''' </history>
    Private Shared Sub AgregarEntidadSumario(ByRef ds As DataSet, ByVal entidadSumario As EntidadParaReporte, ByVal bColoresNegativos As Boolean)
        Dim drEntidad As DataRow = Nothing
        Dim usrReportando As UsuarioConectado = Nothing

        usrReportando = SistemaPreferencias.UsuarioConectado

        drEntidad = ds.Tables(RPET_EntidadSumario).NewRow
        drEntidad(RPEI_IDEntidad) = entidadSumario.EntidadID
        ' A sequence number of zero or less is shown as "-".
        If entidadSumario.Nro > 0 Then
            drEntidad(RPEI_Nro) = entidadSumario.Nro.ToString
        Else
            drEntidad(RPEI_Nro) = "-"
        End If
        drEntidad(RPEI_EntidadTipo) = entidadSumario.EntidadTipo
        drEntidad(RPEI_Nombre) = entidadSumario.Nombre

        ' Pagos holds the negated sum, so an entity is coloured when its payables net to a
        ' positive balance. For example, balances of +30 give Pagos -30.
        If entidadSumario.Pagos < 0 And bColoresNegativos Then
            drEntidad(RPEI_Total) = New ValorConColor(entidadSumario.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Pagos), usrReportando.ColorParaRemanentesNegativos)
        Else
            drEntidad(RPEI_Total) = New ValorConColor(entidadSumario.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Pagos), Color.Black)
        End If

        ds.Tables(RPET_EntidadSumario).Rows.Add(drEntidad)
    End Sub
#End Region

#End Region
End Class
