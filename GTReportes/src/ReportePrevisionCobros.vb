''' <summary>
''' Builds a receivables forecast report. CrearReportePrevisionCobros first gathers readable
''' descriptions of the filters for the cover, then asks ManejarReportePrevisionCobrosDataset for
''' the data, then attaches a vertical or horizontal report file and renders it. The dataset is
''' filled in a fixed order: the schema is read from an XML file, then one text row and one
''' configuration row are added, then one row per receipt returned by ObtenerApuntes, then one
''' grand-total row, and optionally one summary row per entity prepared by
''' ObtenerEntidadesPorSumario. All members are Shared, and none of the shown code changes the
''' shared fields after they are set. Every table and column name used to fill rows must match the
''' schema file exactly.
''' </summary>
Public Class ReportePrevisionCobros

#Region "Constantes y nombres de archivo"

    ''' <summary>
    ''' Key under which the filled dataset is added to the report manager's data sources.
    ''' </summary>
    Private Const RPIDS_PrevisionCobro As String = "dsPrevisionCobro"

    ''' <summary>
    ''' Table names looked up in the dataset. Each must be defined by the schema file, because a
    ''' missing table makes ds.Tables(name) return Nothing and the NewRow call that follows fails.
    ''' </summary>
    Private Const RPIT_Texto As String = "Texto"
    Private Const RPIT_Configuracion As String = "Configuracion"
    Private Const RPIT_PrevisionCobro As String = "PrevisionCobro"
    Private Const RPIT_PrevisionCobroTotal As String = "PrevisionCobroTotal"
    Private Const RPIT_EntidadSumario As String = "EntidadSumario"

    ''' <summary>
    ''' Columns of the single Texto row. Each is filled with a translated caption, so the report
    ''' labels follow the current language.
    ''' </summary>
    Private Const RPII_TextoPrevisionCobros As String = "TextoPrevisionCobros"
    Private Const RPII_TextoFecha As String = "TextoFecha"
    Private Const RPII_TextoCliente As String = "TextoCliente"
    Private Const RPII_TextoConcepto As String = "TextoConcepto"
    Private Const RPII_TextoEntidad As String = "TextoEntidad"
    Private Const RPII_TextoNroDoc As String = "TextoNroDoc"
    Private Const RPII_TextoImporte As String = "TextoImporte"
    Private Const RPII_TextoEstatus As String = "TextoEstatus"
    Private Const RPII_TextoImporteTotal As String = "TextoImporteTotal"
    Private Const RPII_TextoEntidadesSumario As String = "TextoEntidadesSumario"
    Private Const RPII_TextoNro As String = "TextoNro"
    Private Const RPII_TextoTipo As String = "TextoTipo"
    Private Const RPII_TextoNombre As String = "TextoNombre"
    Private Const RPII_TextoTotal As String = "TextoTotal"

    ''' <summary>
    ''' Columns of the detail, total and entity summary rows. The amount columns (Importe,
    ''' ImporteTotal, Total) receive ValorConColor objects rather than plain numbers.
    ''' </summary>
    Private Const RPII_IDApunte As String = "IDApunte"
    Private Const RPII_Fecha As String = "Fecha"
    Private Const RPII_Cliente As String = "Cliente"
    Private Const RPII_Concepto As String = "Concepto"
    Private Const RPII_Entidad As String = "Entidad"
    Private Const RPII_NroDoc As String = "NroDoc"
    Private Const RPII_Importe As String = "Importe"
    Private Const RPII_Estatus As String = "Estatus"
    Private Const RPII_ImporteTotal As String = "ImporteTotal"
    Private Const RPII_IDEntidad As String = "IDEntidad"
    Private Const RPII_Nro As String = "Nro"
    Private Const RPII_EntidadTipo As String = "EntidadTipo"
    Private Const RPII_Nombre As String = "Nombre"
    Private Const RPII_Total As String = "Total"
    ''' <summary>
    ''' Only column of the Configuracion row. It carries the caller's choice of whether the entity
    ''' summary is shown.
    ''' </summary>
    Private Const RPII_IncluyeSumarioEntidades As String = "IncluyeSumarioEntidades"

    ''' <summary>
    ''' Path de archivo donde está guardado el reporte y el modelo de datos
    ''' </summary>
    Private Shared _strFilePath As String = System.Windows.Forms.Application.StartupPath & "\RepDef"
    ''' <summary>
    ''' Nombre del archivo de Reporte Vertical
    ''' </summary>
    Private Shared _strReportePrevisionCobrosVerticalNombreDeArchivo As String = "ReportePrevisionCobrosVertical"
    ''' <summary>
    ''' Nombre del Archivo de Reporte Horizontal
    ''' </summary>
    Private Shared _strReportePrevisionCobrosHorizontalNombreDeArchivo As String = "ReportePrevisionCobrosHorizontal"
    ''' <summary>
    ''' Nombre del archivo de modelo de datos del reporte
    ''' </summary>
    Private Shared _strReportePrevisionCobrosModeloDeDatosNombreDeArchivo As String = "ReportePrevisionCobrosModeloDeDatos"

#End Region

#Region "Manejo de Reportes"


    ''' <summary>
    ''' Returns a rendered report slot. strNombreDeReporte and dtFechaDeReporte are ByRef outputs,
    ''' so the caller also gets the translated title and the generation time. The Boolean flags
    ''' choose the summary section, the page orientation, and whether negative amounts take the
    ''' user's colour. Any failure inside the Try is rethrown as a new Exception.
    ''' </summary>
    Public Shared Function CrearReportePrevisionCobros(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, ByVal lsCliente As List(Of RalvoNia.SimpleItemCheckList), ByVal lsEntidadTipo As List(Of RalvoNia.SimpleItemCheckList), ByVal lsEntidad As List(Of RalvoNia.SimpleItemCheckList), ByVal lsEstatus As List(Of RalvoNia.SimpleItemCheckList), ByRef strNombreDeReporte As String, ByRef dtFechaDeReporte As Date, ByVal bIncluyeSumarioEntidades As Boolean, ByVal bEsVertical As Boolean, ByVal bColoresNegativos As Boolean) As PerpetuumSoft.Reporting.Components.ReportSlot
        Dim mngReportador As PerpetuumSoft.Reporting.Components.ReportManager
        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot
        Dim dsReportesParametros As System.Data.DataSet
        Dim dicParametros As Generic.Dictionary(Of String, String)

        'Inicializar
        mngReportador = Nothing
        rsSlot = Nothing
        dsReportesParametros = Nothing
        dicParametros = Nothing
        Dim strEstatusTodos As String = String.Empty

        Try
            'Obtener el título del Reporte
            strNombreDeReporte = MitaVo.SoporteDeIdiomas.TomarTexto(66200)

            ' The generation time is the moment of the call, independent of the filter dates.
            dtFechaDeReporte = Date.Now

            'Obtenamos las configuraciones que identificaron la prevision de cobros y las guardamos en el diccionario
            dicParametros = New Generic.Dictionary(Of String, String)

            'Rango de fechas en que se va a buscar
            If dtFechaUltimo > dtFechaInicial Then
                dicParametros.Add(MitaVo.SoporteDeIdiomas.TomarTexto(12016), RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtFechaInicial) & " - " & RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtFechaUltimo))
            Else
                dicParametros.Add(MitaVo.SoporteDeIdiomas.TomarTexto(12016), RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtFechaInicial))
            End If

            ' Client, entity type and entity descriptions come from AuydaDeReportes. The status
            ' description comes from the local ColeccionarEstatusSeleccionados.
            dicParametros.Add(MitaVo.SoporteDeIdiomas.TomarTexto(10010), AuydaDeReportes.ColeccionarClientesSeleccionados(lsCliente))
            dicParametros.Add(MitaVo.SoporteDeIdiomas.TomarTexto(12049), AuydaDeReportes.ColeccionarEntidadTiposSeleccionados(lsEntidadTipo))
            dicParametros.Add(MitaVo.SoporteDeIdiomas.TomarTexto(12018), AuydaDeReportes.ColeccionarEntidadesSeleccionados(lsEntidad))
            dicParametros.Add(MitaVo.SoporteDeIdiomas.TomarTexto(12025), ColeccionarEstatusSeleccionados(lsEstatus))

            'Manejar Fuente de Datos del Reporte
            dsReportesParametros = ManejarReportePrevisionCobrosDataset(dtFechaInicial, dtFechaUltimo, lsCliente, lsEntidadTipo, lsEntidad, lsEstatus, bIncluyeSumarioEntidades, bColoresNegativos)

            'Crear el Reporte, puesto que el archivo de reporte depende de la carátula
            mngReportador = AuydaDeReportes.CrearReporteGeneral(strNombreDeReporte, dtFechaDeReporte, (dsReportesParametros.Tables(RPIT_PrevisionCobro).Rows.Count = 0), dicParametros, AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.NombreEmpresa, AlroVio.SistemaPreferencias.EmpresaSeleccionada.EmpresaLogo, False, bEsVertical)

            'Indicar el archivo del reporte
            If bEsVertical = True Then
                rsSlot = AuydaDeReportes.CrearReportSlot(_strReportePrevisionCobrosVerticalNombreDeArchivo, "RepDetalles")
            Else
                rsSlot = AuydaDeReportes.CrearReportSlot(_strReportePrevisionCobrosHorizontalNombreDeArchivo, "RepDetalles")
            End If

            'Indicar Reporte del reporte
            mngReportador.Reports.Add(rsSlot)

            'Asignamos la fuente de datos al reporte
            mngReportador.DataSources.Add(RPIDS_PrevisionCobro, dsReportesParametros)

            'Renderizamos el primer reporte [Carátula de Reportes]
            mngReportador.Reports(0).RenderDocument()

        Catch ex As Exception
            ' The new exception carries the caught exception's message and its InnerException. The
            ' caught exception's own type and stack trace are not attached.
            Throw New System.Exception(ex.Message, ex.InnerException)
        End Try

        ' This line is reached only when the Try finishes without error. It returns the same slot
        ' rendered above, which is rsSlot only if the manager held no reports before rsSlot was
        ' appended.
        Return mngReportador.Reports(0)
    End Function

    ''' <summary>
    ''' Turns the selected statuses into one comma-separated string for the cover. A Nothing list
    ''' yields the translated text for id 17000 wrapped in brackets. An empty list yields an empty
    ''' string. Items named "A" and "B" give "A, B".
    ''' </summary>
    Private Shared Function ColeccionarEstatusSeleccionados(ByVal lsEstatus As List(Of RalvoNia.SimpleItemCheckList)) As String
        'Clases
        Dim mdlEstatus As RalvoNia.SimpleItemCheckList
        'Variables
        Dim strNombresRegresar As String = String.Empty

        'Inicializar
        mdlEstatus = Nothing

        If lsEstatus Is Nothing Then
            strNombresRegresar = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(17000) & "]"
        Else
            'Obtener los estatus que se eligieron
            For Each mdlEstatus In lsEstatus
                ' The first name is added without a separator, so the result never starts with ",
                ' ".
                If strNombresRegresar.Length = 0 Then
                    strNombresRegresar = mdlEstatus.NombreItem
                Else
                    strNombresRegresar &= ", " & mdlEstatus.NombreItem
                End If
            Next
        End If

        Return strNombresRegresar
    End Function

#End Region

#Region "Manejo de Datasets"

    ''' <summary>
    ''' Builds the report dataset from scratch. Detail rows follow the order in which the data layer
    ''' returns receipts. dImporteTotal sums SaldoApunte over every receipt. Each entity summary
    ''' sums only receipts whose destination entity is in the dictionary. The schema file is read
    ''' from disk on every call, and a missing file makes ReadXmlSchema throw.
    ''' </summary>
    Private Shared Function ManejarReportePrevisionCobrosDataset(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, ByVal lsCliente As List(Of RalvoNia.SimpleItemCheckList), ByVal lsEntidadTipo As List(Of RalvoNia.SimpleItemCheckList), ByVal lsEntidad As List(Of RalvoNia.SimpleItemCheckList), ByVal lsEstatus As List(Of RalvoNia.SimpleItemCheckList), ByVal bIncluyeSumarioEntidades As Boolean, ByVal bColoresNegativos As Boolean) As System.Data.DataSet
        'Clases
        Dim entApuntes As CysaTo.EntityClasses.ApunteEntity
        Dim colApuntes As CysaTo.CollectionClasses.ApunteCollection
        Dim dicEntidades As Generic.Dictionary(Of Integer, EntidadParaReporte)
        'Variables
        Dim dsReporte As System.Data.DataSet = Nothing

        'Inicializar
        entApuntes = Nothing
        colApuntes = Nothing
        dicEntidades = Nothing
        Dim dImporteTotal As Double = (-1)

        ' A new dataset is created on each call, so rows from earlier reports never carry over.
        dsReporte = New System.Data.DataSet

        'Agregar Esquema de dataset
        dsReporte.ReadXmlSchema(System.IO.Path.Combine(_strFilePath, _strReportePrevisionCobrosModeloDeDatosNombreDeArchivo) & ".xml")

        'Agregar Reporte de Textos
        AgregarReporteTextos(dsReporte)

        'Agregar Configuración
        AgregarConfiguracion(dsReporte, bIncluyeSumarioEntidades)

        'Obtener los apuntes que se van a cobrar
        colApuntes = ObtenerApuntes(dtFechaInicial, dtFechaUltimo, lsCliente, lsEntidadTipo, lsEntidad, lsEstatus)
        'Preparar las entidades por sumario
        If bIncluyeSumarioEntidades = True Then
            ' The dictionary is created only when the summary is requested. The loop condition and
            ' the final summary block test the same flag before touching it, so it can safely stay
            ' Nothing otherwise.
            dicEntidades = ObtenerEntidadesPorSumario(lsEntidadTipo, lsEntidad)
        End If

        'Recorrer los apuntes para agregar las filas de cada apunte
        dImporteTotal = 0.0
        Dim entSumario As EntidadParaReporte
        For Each entApuntes In colApuntes
            'Agregar apunte al data set
            AgregarApunte(dsReporte, entApuntes, bColoresNegativos)

            'Sumar total
            dImporteTotal += entApuntes.SaldoApunte

            'Checar que se quiere una sumarización por entidad
            If bIncluyeSumarioEntidades = True AndAlso dicEntidades.ContainsKey(entApuntes.IdentidadDestino) = True Then
                entSumario = dicEntidades.Item(entApuntes.IdentidadDestino)
                entSumario.Cobros = entSumario.Cobros + entApuntes.SaldoApunte
            End If
        Next

        'Desplegar el total del importe
        AgregarImporteTotal(dsReporte, dImporteTotal, bColoresNegativos)

        'Desplegar las entidades por sumario
        If bIncluyeSumarioEntidades = True Then
            ' Every entity in the dictionary gets a row, including those no receipt touched. Rows
            ' follow the dictionary's enumeration order.
            For Each entSumario In dicEntidades.Values
                AgregarEntidadSumario(dsReporte, entSumario, bColoresNegativos)
            Next
        End If

        Return dsReporte
    End Function

    ''' <summary>
    ''' Converts the checked-item lists into ID lists and queries the receipts of the selected
    ''' company between the two dates. Client, entity type and entity lists that are Nothing are
    ''' passed on as Nothing. Only the Recibo record type is requested.
    ''' </summary>
    Private Shared Function ObtenerApuntes(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, ByVal lsCliente As List(Of RalvoNia.SimpleItemCheckList), ByVal lsEntidadTipo As List(Of RalvoNia.SimpleItemCheckList), ByVal lsEntidad As List(Of RalvoNia.SimpleItemCheckList), ByVal lsEstatus As List(Of RalvoNia.SimpleItemCheckList)) As CysaTo.CollectionClasses.ApunteCollection
        'Clases
        Dim colApuntes As CysaTo.CollectionClasses.ApunteCollection = Nothing
        Dim itcItem As RalvoNia.SimpleItemCheckList
        'Variables
        Dim lsClientesIDS As List(Of Integer)
        Dim lsEntidadTiposIDS As Generic.List(Of GTAccesoCapaDatosSoporte.enDBEntidadTipo)
        Dim lsEntidadesIDS As List(Of Integer)
        Dim lsApunteTiposIDS As List(Of GTAccesoCapaDatosSoporte.enDBApunteTipo)
        Dim lsApunteEstatusIDS As List(Of GTAccesoCapaDatosSoporte.enDBApunteEstatus)

        'Inicializar
        lsClientesIDS = Nothing
        lsEntidadTiposIDS = Nothing
        lsEntidadesIDS = Nothing
        lsApunteTiposIDS = Nothing
        lsApunteEstatusIDS = Nothing
        itcItem = Nothing

        'Checar si hay clientes seleccionadas
        If lsCliente Is Nothing Then
            lsClientesIDS = Nothing
        Else
            lsClientesIDS = New List(Of Integer)
            ' Each ID is taken from ItemID. An empty selection produces an empty ID list, not
            ' Nothing.
            For Each itcItem In lsCliente
                lsClientesIDS.Add(itcItem.ItemID)
            Next
        End If

        'Checar si hay entidad tipos seleccionadas
        If lsEntidadTipo Is Nothing Then
            lsEntidadTiposIDS = Nothing
        Else
            lsEntidadTiposIDS = New Generic.List(Of GTAccesoCapaDatosSoporte.enDBEntidadTipo)
            For Each itcItem In lsEntidadTipo
                ' ItemID is added to the enDBEntidadTipo list without an explicit cast, so the
                ' selected IDs must correspond to values of that enumeration. The same holds for
                ' the status IDs further down.
                lsEntidadTiposIDS.Add(itcItem.ItemID)
            Next
        End If
        'Agregar las entidades seleccionadas
        If lsEntidad Is Nothing = False Then
            lsEntidadesIDS = New List(Of Integer)
            For Each itcItem In lsEntidad
                lsEntidadesIDS.Add(itcItem.ItemID)
            Next
        End If

        'Tipos de apuntes que se buscan [Deben ser recibos]
        lsApunteTiposIDS = New List(Of GTAccesoCapaDatosSoporte.enDBApunteTipo)
        ' The record type is fixed here; callers cannot request any other type.
        lsApunteTiposIDS.Add(GTAccesoCapaDatosSoporte.enDBApunteTipo.Recibo)

        'Crear la lista de los estatus
        lsApunteEstatusIDS = New List(Of GTAccesoCapaDatosSoporte.enDBApunteEstatus)
        'Checar si el usuario seleccionó estatus
        If lsEstatus Is Nothing = False Then
            For Each itcItem In lsEstatus
                lsApunteEstatusIDS.Add(itcItem.ItemID)
            Next
        Else
            'Si no han especificado ningún estatus, se incluyen todos los estatus por cobrar
            lsApunteEstatusIDS.Add(GTAccesoCapaDatosSoporte.enDBApunteEstatus.PorCobrar)
            lsApunteEstatusIDS.Add(GTAccesoCapaDatosSoporte.enDBApunteEstatus.VencidaPorCobrar)
            lsApunteEstatusIDS.Add(GTAccesoCapaDatosSoporte.enDBApunteEstatus.VencidaPorCobrarConProrroga)
        End If

        'Leer los apuntes
        colApuntes = GTAccesoCapaDatosSoporte.SoporteApunte.ObtenerApuntesParaReporte(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, dtFechaInicial, dtFechaUltimo, lsApunteTiposIDS, lsEntidadTiposIDS, lsEntidadesIDS, lsApunteEstatusIDS, lsClientesIDS, Nothing)

        Return colApuntes
    End Function

    ''' <summary>
    ''' Builds the entities for the summary, keyed by entity ID. When entity types are selected, it
    ''' runs one query per selected type; otherwise it runs one query for Fisica and then one for
    ''' Fiscal. The entity ID list, when present, is passed to every query. Dictionary.Add throws
    ''' ArgumentException if the same entity ID comes back twice across these queries.
    ''' </summary>
    Private Shared Function ObtenerEntidadesPorSumario(ByVal lsEntidadTipo As List(Of RalvoNia.SimpleItemCheckList), ByVal lsEntidad As List(Of RalvoNia.SimpleItemCheckList)) As Generic.Dictionary(Of Integer, EntidadParaReporte)
        'Clases
        Dim colEntidades As CysaTo.CollectionClasses.EntidadCollection
        Dim dicEntidades As Generic.Dictionary(Of Integer, EntidadParaReporte) = Nothing
        Dim itcItem As RalvoNia.SimpleItemCheckList
        'Variables
        Dim lsEntidadesIDS As List(Of Integer)
        Dim strLastEntidadTipoNombre As String
        Dim strFisicaStr As String = String.Empty
        Dim strFiscalStr As String = String.Empty

        'Incializar
        strLastEntidadTipoNombre = String.Empty
        lsEntidadesIDS = Nothing
        colEntidades = Nothing
        itcItem = Nothing

        'Crear el arreglo de las entidades que se van a sumarizar
        'Checar si hay entidades seleccionadas
        If lsEntidad Is Nothing = False Then
            lsEntidadesIDS = New List(Of Integer)
            For Each itcItem In lsEntidad
                lsEntidadesIDS.Add(itcItem.ItemID)
            Next
        End If

        'Preparar los textos de los tipos de entidades
        strFisicaStr = MitaVo.SoporteDeIdiomas.TomarTexto(10014)
        strFiscalStr = MitaVo.SoporteDeIdiomas.TomarTexto(10015)

        'Crear el diccionario
        dicEntidades = New Generic.Dictionary(Of Integer, EntidadParaReporte)

        'Obtener las entidades por checar
        If lsEntidadTipo Is Nothing = False Then
            'Entidad Tipo seleccionada, incluir sólo las entidades que pertenecen a las entidades tipo seleccionadas
            For Each itcItem In lsEntidadTipo
                colEntidades = GTAccesoCapaDatosSoporte.SoporteEntidades.ObtenerEntidadesParaReporte(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, itcItem.ItemID, lsEntidadesIDS, True, True)
                'Arreglar los valores
                For Each entEntidad As CysaTo.EntityClasses.EntidadEntity In colEntidades
                    ' An entity whose type is neither Fisica nor Fiscal keeps the label of the
                    ' previous entity, or an empty string if it is the first.
                    Select Case entEntidad.IdentidadTipo
                        Case GTAccesoCapaDatosSoporte.enDBEntidadTipo.Fisica
                            strLastEntidadTipoNombre = strFisicaStr
                        Case GTAccesoCapaDatosSoporte.enDBEntidadTipo.Fiscal
                            strLastEntidadTipoNombre = strFiscalStr
                    End Select

                    'Conservar entidades activas
                    If entEntidad.EsActivoEntidad = True Then
                        dicEntidades.Add(entEntidad.Identidad, New EntidadParaReporte(entEntidad.Identidad, entEntidad.SecuenciaEntidad, strLastEntidadTipoNombre, entEntidad.NombreEntidad))
                    Else
                        dicEntidades.Add(entEntidad.Identidad, New EntidadParaReporte(entEntidad.Identidad, entEntidad.SecuenciaEntidad, strLastEntidadTipoNombre, ("[" & entEntidad.NombreEntidad & "]")))
                    End If
                Next
            Next
        Else
            'No se han seleccionado entidad tipos, incluir las físicas y fiscales
            colEntidades = GTAccesoCapaDatosSoporte.SoporteEntidades.ObtenerEntidadesParaReporte(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, GTAccesoCapaDatosSoporte.enDBEntidadTipo.Fisica, lsEntidadesIDS, True, True)
            'Arreglar los valores
            For Each entEntidad As CysaTo.EntityClasses.EntidadEntity In colEntidades
                Select Case entEntidad.IdentidadTipo
                    Case GTAccesoCapaDatosSoporte.enDBEntidadTipo.Fisica
                        strLastEntidadTipoNombre = strFisicaStr
                    Case GTAccesoCapaDatosSoporte.enDBEntidadTipo.Fiscal
                        strLastEntidadTipoNombre = strFiscalStr
                End Select

                'Conservar entidades Activas
                If entEntidad.EsActivoEntidad = True Then
                    dicEntidades.Add(entEntidad.Identidad, New EntidadParaReporte(entEntidad.Identidad, entEntidad.SecuenciaEntidad, strLastEntidadTipoNombre, entEntidad.NombreEntidad))
                Else
                    dicEntidades.Add(entEntidad.Identidad, New EntidadParaReporte(entEntidad.Identidad, entEntidad.SecuenciaEntidad, strLastEntidadTipoNombre, "[" & entEntidad.NombreEntidad & "]"))
                End If
            Next
            ' The second query, for Fiscal, adds its entities to the same dictionary after the
            ' Fisica ones.
            colEntidades = GTAccesoCapaDatosSoporte.SoporteEntidades.ObtenerEntidadesParaReporte(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, GTAccesoCapaDatosSoporte.enDBEntidadTipo.Fiscal, lsEntidadesIDS, True, True)
            'Arreglar los valores
            For Each entEntidad As CysaTo.EntityClasses.EntidadEntity In colEntidades
                Select Case entEntidad.IdentidadTipo
                    Case GTAccesoCapaDatosSoporte.enDBEntidadTipo.Fisica
                        strLastEntidadTipoNombre = strFisicaStr
                    Case GTAccesoCapaDatosSoporte.enDBEntidadTipo.Fiscal
                        strLastEntidadTipoNombre = strFiscalStr
                End Select

                'Añadir entidades activas
                If entEntidad.EsActivoEntidad = True Then
                    dicEntidades.Add(entEntidad.Identidad, New EntidadParaReporte(entEntidad.Identidad, entEntidad.SecuenciaEntidad, strLastEntidadTipoNombre, entEntidad.NombreEntidad))
                Else
                    dicEntidades.Add(entEntidad.Identidad, New EntidadParaReporte(entEntidad.Identidad, entEntidad.SecuenciaEntidad, strLastEntidadTipoNombre, "[" & entEntidad.NombreEntidad & "]"))
                End If
            Next
        End If

        Return dicEntidades
    End Function

    ''' <summary>
    ''' Adds the single row of translated captions that the report uses for its labels. It must run
    ''' after the schema is loaded, because it needs the Texto table.
    ''' </summary>
    Private Shared Sub AgregarReporteTextos(ByRef ds As System.Data.DataSet)
        'Variables 
        Dim newRowTextos As System.Data.DataRow

        newRowTextos = ds.Tables(RPIT_Texto).NewRow

        'Llenar fila para el dataset de textos
        newRowTextos(RPII_TextoPrevisionCobros) = MitaVo.SoporteDeIdiomas.TomarTexto(66409)
        newRowTextos(RPII_TextoFecha) = MitaVo.SoporteDeIdiomas.TomarTexto(12016)
        newRowTextos(RPII_TextoCliente) = MitaVo.SoporteDeIdiomas.TomarTexto(12019)
        newRowTextos(RPII_TextoConcepto) = MitaVo.SoporteDeIdiomas.TomarTexto(12024)
        newRowTextos(RPII_TextoEntidad) = MitaVo.SoporteDeIdiomas.TomarTexto(12018)
        newRowTextos(RPII_TextoNroDoc) = MitaVo.SoporteDeIdiomas.TomarTexto(12027)
        newRowTextos(RPII_TextoImporte) = MitaVo.SoporteDeIdiomas.TomarTexto(12026)
        newRowTextos(RPII_TextoEstatus) = MitaVo.SoporteDeIdiomas.TomarTexto(12025)
        newRowTextos(RPII_TextoImporteTotal) = MitaVo.SoporteDeIdiomas.TomarTexto(12040)
        newRowTextos(RPII_TextoEntidadesSumario) = MitaVo.SoporteDeIdiomas.TomarTexto(66408)
        newRowTextos(RPII_TextoNro) = MitaVo.SoporteDeIdiomas.TomarTexto(10030)
        newRowTextos(RPII_TextoTipo) = MitaVo.SoporteDeIdiomas.TomarTexto(12017)
        newRowTextos(RPII_TextoNombre) = MitaVo.SoporteDeIdiomas.TomarTexto(12015)
        newRowTextos(RPII_TextoTotal) = MitaVo.SoporteDeIdiomas.TomarTexto(12029)

        'Añadir fila al dataset de textos
        ds.Tables(RPIT_Texto).Rows.Add(newRowTextos)
    End Sub

    ''' <summary>
    ''' Adds the single configuration row, which holds the entity summary flag.
    ''' </summary>
    Private Shared Sub AgregarConfiguracion(ByRef ds As System.Data.DataSet, ByVal bIncluyeSumarioEntidades As Boolean)
        'Variables 
        Dim newRowConfig As System.Data.DataRow

        newRowConfig = ds.Tables(RPIT_Configuracion).NewRow

        'Llenar fila para el dataset de configuración
        newRowConfig(RPII_IncluyeSumarioEntidades) = bIncluyeSumarioEntidades

        'Añadir fila al dataset de configuración
        ds.Tables(RPIT_Configuracion).Rows.Add(newRowConfig)
    End Sub

    ''' <summary>
    ''' Adds one detail row for a receipt. A missing client and an empty document number are both
    ''' shown as "-", and an inactive destination entity is shown in brackets. The amount is
    ''' SaldoApunte wrapped in ValorConColor, together with its money-formatted text and a colour.
    ''' </summary>
    Private Shared Sub AgregarApunte(ByRef ds As System.Data.DataSet, ByVal apunte As CysaTo.EntityClasses.ApunteEntity, ByVal bColoresNegativos As Boolean)
        'clases
        Dim newRow As System.Data.DataRow = Nothing
        'Variables
        Dim dImporte As Double = 0.0
        Dim usrConectado As AlroVio.UsuarioConectado = Nothing

        'Incializar
        usrConectado = AlroVio.SistemaPreferencias.UsuarioConectado

        newRow = ds.Tables(RPIT_PrevisionCobro).NewRow

        'añadir valores de la fila
        newRow(RPII_IDApunte) = apunte.Idapunte
        newRow(RPII_Fecha) = RalvoNia.CalendarioInfo.ObtenerFechaCorto(apunte.FechaApunte)
        'Checar que el cliente no sea nulo
        If apunte.TestCurrentFieldValueForNull(CysaTo.ApunteFieldIndex.IdclienteAlmacen) = True Then
            newRow(RPII_Cliente) = "-"
        Else
            newRow(RPII_Cliente) = apunte.Cliente.NombreCliente
        End If
        newRow(RPII_Concepto) = apunte.ConceptoApunte
        If apunte.EntidadDestino.EsActivoEntidad = True Then
            newRow(RPII_Entidad) = apunte.EntidadDestino.NombreEntidad
        Else
            newRow(RPII_Entidad) = "[" & apunte.EntidadDestino.NombreEntidad & "]"
        End If
        ' An empty document number shows "-". FacturaApunte must not be Nothing here, since its
        ' Length is read directly.
        If apunte.FacturaApunte.Length = 0 Then
            newRow(RPII_NroDoc) = "-"
        Else
            newRow(RPII_NroDoc) = apunte.FacturaApunte
        End If
        'Mostrar el valor pendiente ya que al pagar se va a liquidar todo el saldo del apunte
        dImporte = apunte.SaldoApunte

        ' Negative amounts with the flag on use the connected user's ColorParaRemanentesNegativos;
        ' zero, positive, or flag off use black. For example, -25.5 with the flag True is
        ' coloured, and -25.5 with the flag False is black.
        If dImporte < 0 And bColoresNegativos = True Then
            newRow(RPII_Importe) = New ValorConColor(dImporte, AlroVio.PresentacionNumeros.GetDoubleAsMoneyString(dImporte), usrConectado.ColorParaRemanentesNegativos)
        Else
            newRow(RPII_Importe) = New ValorConColor(dImporte, AlroVio.PresentacionNumeros.GetDoubleAsMoneyString(dImporte), System.Drawing.Color.Black)
        End If

        ' The status text is looked up by the language ID stored on the receipt's status, so it
        ' follows the current language.
        newRow(RPII_Estatus) = MitaVo.SoporteDeIdiomas.TomarTexto(apunte.ApunteEstatus.IdidiomaApunteEstatus)

        'Añadir fila al dataset
        ds.Tables(RPIT_PrevisionCobro).Rows.Add(newRow)
    End Sub

    ''' <summary>
    ''' Writes the single grand-total row, using the same colour rule as the detail rows.
    ''' </summary>
    Private Shared Sub AgregarImporteTotal(ByRef ds As System.Data.DataSet, ByVal dImporteTotal As Double, ByVal bColoresNegativos As Boolean)
        'clases
        Dim newRow As System.Data.DataRow = Nothing
        'Variables
        Dim dImporte As Double = 0.0
        Dim usrConectado As AlroVio.UsuarioConectado = Nothing

        'Incializar
        usrConectado = AlroVio.SistemaPreferencias.UsuarioConectado
        newRow = ds.Tables(RPIT_PrevisionCobroTotal).NewRow

        dImporte = dImporteTotal

        If dImporte < 0 And bColoresNegativos = True Then
            newRow(RPII_ImporteTotal) = New ValorConColor(dImporte, AlroVio.PresentacionNumeros.GetDoubleAsMoneyString(dImporte), usrConectado.ColorParaRemanentesNegativos)
        Else
            newRow(RPII_ImporteTotal) = New ValorConColor(dImporte, AlroVio.PresentacionNumeros.GetDoubleAsMoneyString(dImporte), System.Drawing.Color.Black)
        End If

        'Añadir fila al dataset
        ds.Tables(RPIT_PrevisionCobroTotal).Rows.Add(newRow)
    End Sub

    ''' <summary>
    ''' Writes one summary row for an entity, using its accumulated Cobros as the total.
    ''' </summary>
    Private Shared Sub AgregarEntidadSumario(ByRef ds As System.Data.DataSet, ByVal entidadSumario As EntidadParaReporte, ByVal bColoresNegativos As Boolean)
        'clases
        Dim newRow As System.Data.DataRow = Nothing
        Dim usrConectado As AlroVio.UsuarioConectado = Nothing

        'Inicializar
        usrConectado = AlroVio.SistemaPreferencias.UsuarioConectado
        newRow = ds.Tables(RPIT_EntidadSumario).NewRow

        'añadir valores de la fila
        newRow(RPII_IDEntidad) = entidadSumario.EntidadID
        ' A Nro of 12 shows "12"; zero or negative shows "-".
        If entidadSumario.Nro > 0 Then
            newRow(RPII_Nro) = entidadSumario.Nro.ToString
        Else
            newRow(RPII_Nro) = "-"
        End If
        newRow(RPII_EntidadTipo) = entidadSumario.EntidadTipo
        newRow(RPII_Nombre) = entidadSumario.Nombre

        ' The same colour rule as the detail and total rows, applied to the entity's accumulated
        ' amount.
        If entidadSumario.Cobros < 0 And bColoresNegativos = True Then
            newRow(RPII_Total) = New ValorConColor(entidadSumario.Cobros, AlroVio.PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros), usrConectado.ColorParaRemanentesNegativos)
        Else
            newRow(RPII_Total) = New ValorConColor(entidadSumario.Cobros, AlroVio.PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros), System.Drawing.Color.Black)
        End If

        'Añadir fila al dataset
        ds.Tables(RPIT_EntidadSumario).Rows.Add(newRow)
    End Sub

#End Region

End Class
