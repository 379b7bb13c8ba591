' Builds a printable report of rejected entries ("apuntes" with status Rechazado) for a date
' range, filtered by clients, suppliers, entity types, entities and entry types.
' CrearReporteApunteRechazado is the entry point. It builds the header filter captions and gets a
' DataSet from ManejarReporteApunteRechazadoDataset, which loads an XML schema, adds caption and
' configuration rows, fetches the entries through ObtenerApuntesRechazados and writes one row per
' entry. That method also keeps a signed grand total and, optionally, per-entity sums from
' ObtenerEntidadesPorSumario. A vertical or horizontal layout is then loaded, bound to the DataSet
' and rendered. Table and column names in the constants must match the schema and layout files,
' and the selected company and connected user are read from SistemaPreferencias.
Imports PerpetuumSoft.Reporting.Fonts
Imports PerpetuumSoft.Reporting.DOM
Imports PerpetuumSoft.Reporting.Export
Imports PerpetuumSoft.Reporting.Components

Imports System.IO
Imports System.Data
Imports System.Drawing

Imports RalvoNia
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio

Imports MitaVo.SoporteDeIdiomas
Imports GTReportes.AuydaDeReportes
Imports RalvoNia.CalendarioInfo
Imports AlroVio.PresentacionNumeros


Public Class ReporteApuntesRechazados

    ''' <summary>
    ''' Name under which the DataSet is registered as a data source in the report manager, so the
    ''' layout files must refer to the data by this same name.
    ''' </summary>
    Private Const RARDS_ApunteRechazado As String = "dsApunteRechazado"
    ''' <summary>
    ''' Table names inside the DataSet; they must match the tables declared in the schema file
    ''' loaded by ManejarReporteApunteRechazadoDataset, or the ds.Tables(...) lookups return
    ''' Nothing.
    ''' </summary>
    Private Const RART_Texto As String = "Texto"
    Private Const RART_Configuracion As String = "Configuracion"
    Private Const RART_ApunteRechazado As String = "ApunteRechazado"
    Private Const RART_ApunteRechazadoTotal As String = "ApunteRechazadoTotal"
    Private Const RART_EntidadSumario As String = "EntidadSumario"
    ''' <summary>
    ''' Columns of the single caption row in the Texto table; each is filled with a localized text
    ''' in AgregarReporteTextos.
    ''' </summary>
    Private Const RARI_TextoApuntesRechazados As String = "TextoApuntesRechazados"
    Private Const RARI_TextoFecha As String = "TextoFecha"
    Private Const RARI_TextoApunteTipo As String = "TextoApunteTipo"
    Private Const RARI_TextoClienteProveedor As String = "TextoClienteProveedor"
    Private Const RARI_TextoConcepto As String = "TextoConcepto"
    Private Const RARI_TextoEntidad As String = "TextoEntidad"
    Private Const RARI_TextoNroDoc As String = "TextoNroDoc"
    Private Const RARI_TextoImporte As String = "TextoImporte"
    Private Const RARI_TextoImporteTotal As String = "TextoImporteTotal"
    Private Const RARI_TextoEntidadesSumario As String = "TextoEntidadesSumario"
    Private Const RARI_TextoNro As String = "TextoNro"
    Private Const RARI_TextoTipo As String = "TextoTipo"
    Private Const RARI_TextoNombre As String = "TextoNombre"
    Private Const RARI_TextoCobros As String = "TextoCobros"
    Private Const RARI_TextoPagos As String = "TextoPagos"
    Private Const RARI_TextoTotal As String = "TextoTotal"
    ''' <summary>
    ''' Columns of the per-entry, total and entity summary tables; the amount columns hold
    ''' ValorConColor objects rather than plain numbers.
    ''' </summary>
    Private Const RARI_IDApunte As String = "IDApunte"
    Private Const RARI_Fecha As String = "Fecha"
    Private Const RARI_ApunteTipo As String = "ApunteTipo"
    Private Const RARI_ClienteProveedor As String = "ClienteProveedor"
    Private Const RARI_Concepto As String = "Concepto"
    Private Const RARI_Entidad As String = "Entidad"
    Private Const RARI_NroDoc As String = "NroDoc"
    Private Const RARI_Importe As String = "Importe"
    Private Const RARI_ImporteTotal As String = "ImporteTotal"
    Private Const RARI_IDEntidad As String = "IDEntidad"
    Private Const RARI_Nro As String = "Nro"
    Private Const RARI_EntidadTipo As String = "EntidadTipo"
    Private Const RARI_Nombre As String = "Nombre"
    Private Const RARI_Pagos As String = "Pagos"
    Private Const RARI_Cobros As String = "Cobros"
    Private Const RARI_Total As String = "Total"
    ''' <summary>
    ''' Only column of the configuration table, letting the layout know whether the entity summary
    ''' section has data.
    ''' </summary>
    Private Const RARI_IncluyeSumarioEntidades As String = "IncluyeSumarioEntidades"

    ''' <summary>
    ''' Folder of report definition files, resolved next to the running executable; the schema XML
    ''' is read from here.
    ''' </summary>
    Private Shared _strFilePath As String = Application.StartupPath & "\RepDef"
    ''' <summary>
    ''' Base file names without extension; the layout names go to CrearReportSlot, and the schema
    ''' name gets ".xml" appended before loading.
    ''' </summary>
    Private Shared _strReporteApunteRechazadoVerticalNombreDeArchivo As String = "ReporteApunteRechazadoVertical"
    Private Shared _strReporteApunteRechazadoHorizontalNombreDeArchivo As String = "ReporteApunteRechazadoHorizontal"
    Private Shared _strReporteApunteRechazadoModeloDeDatosNombreDeArchivo As String = "ReporteApunteRechazadoModeloDeDatos"


    ''' <summary>
    ''' Builds and renders the report and returns the rendered slot. strNombreDeReporte and
    ''' dtFechaDeReporte are outputs filled here for the caller. A filter list passed as Nothing
    ''' means that filter is not applied. Any failure is rethrown as a new Exception.
    ''' </summary>
    Public Shared Function CrearReporteApunteRechazado(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                                                       ByVal lsCliente As List(Of SimpleItemCheckList), ByVal lsProveedor As List(Of SimpleItemCheckList), _
                                                       ByVal lsEntidadTipo As List(Of SimpleItemCheckList), ByVal lsEntidad As List(Of SimpleItemCheckList), _
                                                       ByVal lsApunteTipo As List(Of SimpleItemCheckList), ByVal bIncluyeSumarioEntidades As Boolean, _
                                                       ByRef strNombreDeReporte As String, ByRef dtFechaDeReporte As Date, _
                                                       ByVal bEsVertical As Boolean, ByVal bColoresNegativos As Boolean) As ReportSlot

        Dim rpmReportManager As ReportManager = Nothing
        Dim rslReportSlot As ReportSlot = Nothing
        Dim dsDatos As DataSet = Nothing

        Dim dctParametrosDeInfo As Dictionary(Of String, String) = Nothing


        Try
            'Crear los parametros del reporte
            strNombreDeReporte = TomarTexto(66205)
            ' Generation time, handed both to the caller and to the report header.
            dtFechaDeReporte = Date.Now


            'Cargar datos del reporte y contarlos
            dctParametrosDeInfo = New Dictionary(Of String, String)
            ' A range is shown only when the last date is strictly after the first; with equal
            ' dates, e.g. 5 to 5, only the initial date is printed.
            If dtFechaUltimo > dtFechaInicial Then
                dctParametrosDeInfo.Add(TomarTexto(12016), ObtenerFechaCorto(dtFechaInicial) & " - " & ObtenerFechaCorto(dtFechaUltimo))
            Else
                dctParametrosDeInfo.Add(TomarTexto(12016), ObtenerFechaCorto(dtFechaInicial))
            End If
            ' Each filter becomes a caption/value pair for the header, keyed by localized text;
            ' Dictionary.Add throws if two of these captions come back identical.
            dctParametrosDeInfo.Add(TomarTexto(10010), ColeccionarClientesSeleccionados(lsCliente))
            dctParametrosDeInfo.Add(TomarTexto(10011), ColeccionarProveedoresSeleccionados(lsProveedor))
            dctParametrosDeInfo.Add(TomarTexto(12049), ColeccionarEntidadTiposSeleccionados(lsEntidadTipo))
            dctParametrosDeInfo.Add(TomarTexto(12018), ColeccionarEntidadesSeleccionados(lsEntidad))
            dctParametrosDeInfo.Add(TomarTexto(12023), ColeccionarApunteTipoSeleccionados(lsApunteTipo))

            ' The DataSet is built before the report manager because the empty-report flag given
            ' to CrearReporteGeneral is derived from the row count of the ApunteRechazado table.
            dsDatos = ManejarReporteApunteRechazadoDataset(dtFechaInicial, dtFechaUltimo, lsCliente, lsProveedor, lsEntidadTipo, lsEntidad, lsApunteTipo, bIncluyeSumarioEntidades, bColoresNegativos)

            'crear el report manager
            rpmReportManager = CrearReporteGeneral(strNombreDeReporte, dtFechaDeReporte, dsDatos.Tables(RART_ApunteRechazado).Rows.Count() = 0, dctParametrosDeInfo, SistemaPreferencias.EmpresaSeleccionada.Empresa.NombreEmpresa, SistemaPreferencias.EmpresaSeleccionada.EmpresaLogo, False, bEsVertical)

            'cargar el layout del reporte
            If bEsVertical Then
                ' Both orientations share the "RepDetalles" argument; only the layout file
                ' differs.
                rslReportSlot = CrearReportSlot(_strReporteApunteRechazadoVerticalNombreDeArchivo, "RepDetalles")
            Else
                rslReportSlot = CrearReportSlot(_strReporteApunteRechazadoHorizontalNombreDeArchivo, "RepDetalles")
            End If
            'crear el report slot
            rpmReportManager.Reports.Add(rslReportSlot)

            ' The DataSet must be registered under RARDS_ApunteRechazado before rendering so the
            ' layout can resolve its data.
            rpmReportManager.DataSources.Add(RARDS_ApunteRechazado, dsDatos)
            ' Renders and later returns the slot at index 0, so the layout slot added above must
            ' be the first entry in the manager's Reports collection.
            rpmReportManager.Reports(0).RenderDocument()


        Catch ex As Exception
            ' The new exception keeps the message and the original's inner exception, but not the
            ' caught exception itself or its stack trace.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

        ' Reached only when the Try block completed, so the manager and slot are set here.
        Return rpmReportManager.Reports(0)

    End Function

    ''' <summary>
    ''' Joins the selected entry type names with ", ", e.g. "A" and "B" give "A, B". Nothing yields
    ''' localized text 17000 in brackets, and an empty list yields an empty string.
    ''' </summary>
    Private Shared Function ColeccionarApunteTipoSeleccionados(ByVal lsApunteTipo As List(Of SimpleItemCheckList)) As String
        Dim strListado As String = String.Empty
        Dim sicTemporal As SimpleItemCheckList = Nothing

        If lsApunteTipo Is Nothing Then
            strListado = "[" & TomarTexto(17000) & "]"
        Else
            For Each sicTemporal In lsApunteTipo
                If strListado.Length = 0 Then
                    strListado = sicTemporal.NombreItem
                Else
                    strListado = strListado & ", " & sicTemporal.NombreItem
                End If
            Next
        End If

        Return strListado
    End Function
    
    ''' <summary>
    ''' Fills the DataSet in a fixed order: schema, captions, configuration, entry rows, total row,
    ''' then summary rows. The schema must be read first because every later step looks tables up by
    ''' name.
    ''' </summary>
    Private Shared Function ManejarReporteApunteRechazadoDataset(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                                                                 ByVal lsCliente As List(Of SimpleItemCheckList), ByVal lsProveedor As List(Of SimpleItemCheckList), _
                                                                 ByVal lsEntidadTipo As List(Of SimpleItemCheckList), ByVal lsEntidad As List(Of SimpleItemCheckList), _
                                                                 ByVal lsApunteTipo As List(Of SimpleItemCheckList), ByVal bIncluyeSumarioEntidades As Boolean, ByVal bColoresNegativos As Boolean) As DataSet
        Dim ds As DataSet = Nothing
        Dim apunte As ApunteEntity = Nothing
        Dim colApunteRechazado As ApunteCollection = Nothing

        ' The -1 start value is never used; the total is reset to 0 before the loop.
        Dim dImporteTotal As Double = -1.0
        Dim dctEntidadesSumario As Dictionary(Of Integer, EntidadParaReporte) = Nothing
        Dim entSumarioEntidades, entEntidadesSumario As EntidadParaReporte

        'inicio da dataset - que lleva las tablas
        ds = New DataSet

        'cargando el modelo de datos identico al dataset xml
        ds.ReadXmlSchema(Path.Combine(_strFilePath, _strReporteApunteRechazadoModeloDeDatosNombreDeArchivo) & ".xml")

        'anadiendo la tabla texto al dataset
        AgregarReporteTextos(ds)

        'anadiendo la tabla de configuracion al dataset
        AgregarConfiguracion(ds, bIncluyeSumarioEntidades)

        'obtencion de la coleccion con los datos
        colApunteRechazado = ObtenerApuntesRechazados(dtFechaInicial, dtFechaUltimo, lsCliente, lsProveedor, lsEntidadTipo, lsEntidad, lsApunteTipo)

        'si el usuario escogió incluir el sumario por entidades entonces cargar las entidades y preparase para efetuar sumarios por entidad
        If bIncluyeSumarioEntidades Then
            ' The summary dictionary exists only when requested; otherwise it stays Nothing, so
            ' every later use of it is guarded by bIncluyeSumarioEntidades.
            dctEntidadesSumario = ObtenerEntidadesPorSumario(lsEntidadTipo, lsEntidad)
        End If
        dImporteTotal = 0.0

        'annadiendo los apuntes rechazados al dataset
        For Each apunte In colApunteRechazado
            'agregar el apunte actual
            AgregarApunte(ds, apunte, bColoresNegativos)

            'acumular el importe total segun el tipo de apunte
            If apunte.IdapunteTipo = enDBApunteTipo.Pagos Then
                ' Payments subtract and collections add; entries of any other type still get a row
                ' but do not change the total. Example: a collection of 100 and a payment of 30
                ' give a total of 70.
                dImporteTotal = dImporteTotal - apunte.SaldoApunte
            ElseIf apunte.IdapunteTipo = enDBApunteTipo.Cobros Then
                dImporteTotal = dImporteTotal + apunte.SaldoApunte
            End If

            'si el usuario escogió incluir el sumario por entidades, entonces acumular los importes de los apuntes en soporte a este sumario
            If bIncluyeSumarioEntidades Then
                ' An entry whose destination entity is not in the dictionary still counts toward
                ' the grand total but adds nothing to any entity's summary.
                If dctEntidadesSumario.ContainsKey(apunte.IdentidadDestino) Then
                    If apunte.IdapunteTipo = enDBApunteTipo.Pagos Then
                        entSumarioEntidades = dctEntidadesSumario(apunte.IdentidadDestino)
                        ' Payments are stored as negative sums, so a payment of 30 moves Pagos
                        ' from 0 to -30; AgregarEntidadSumario relies on this when it adds Cobros
                        ' and Pagos.
                        entSumarioEntidades.Pagos = entSumarioEntidades.Pagos - apunte.SaldoApunte
                    ElseIf apunte.IdapunteTipo = enDBApunteTipo.Cobros Then
                        entSumarioEntidades = dctEntidadesSumario(apunte.IdentidadDestino)
                        entSumarioEntidades.Cobros = entSumarioEntidades.Cobros + apunte.SaldoApunte
                    End If
                End If
            End If
        Next

        'anadiendo el total de los importes del rechazos al dataset
        AgregarImporteTotal(ds, dImporteTotal, bColoresNegativos)

        'si el usuario decidió incluir el sumario entre entidades entonces anadir este sumario de entidades al dataset
        If bIncluyeSumarioEntidades Then
            ' Every loaded entity gets a summary row, including those with no rejected entries.
            ' Rows follow the dictionary's enumeration order, which the Dictionary type does not
            ' guarantee.
            For Each entEntidadesSumario In dctEntidadesSumario.Values
                AgregarEntidadSumario(ds, entEntidadesSumario, bColoresNegativos)
            Next
        End If

        ' The caller passes the returned DataSet to the report manager, and its ApunteRechazado
        ' row count decides the empty-report flag.
        Return ds
    End Function
    ''' <summary>
    ''' Turns the selected items into ID lists and queries rejected entries for the selected
    ''' company. Client, supplier, entity type and entity lists that are Nothing are passed on as
    ''' Nothing to the data layer.
    ''' </summary>
    Private Shared Function ObtenerApuntesRechazados(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, _
                                                     ByVal lsCliente As List(Of SimpleItemCheckList), ByVal lsProveedor As List(Of SimpleItemCheckList), _
                                                     ByVal lsEntidadTipo As List(Of SimpleItemCheckList), ByVal lsEntidad As List(Of SimpleItemCheckList), _
                                                     ByVal lsApunteTipo As List(Of SimpleItemCheckList)) As ApunteCollection
        Dim colApunteRechazadoPorEstatus As ApunteCollection = Nothing
        Dim sicActual As SimpleItemCheckList = Nothing
        Dim lstIdClientes As List(Of Integer) = Nothing
        Dim lstIdProveedores As List(Of Integer) = Nothing
        Dim lstIdEntidadTipos As List(Of enDBEntidadTipo) = Nothing
        Dim lstIdEntidades As List(Of Integer) = Nothing
        Dim lstIdApunteTipo As List(Of enDBApunteTipo) = Nothing
        Dim lstApunteEstatus As List(Of enDBApunteEstatus) = Nothing

        lstIdEntidadTipos = Nothing
        lstIdEntidades = Nothing
        lstIdApunteTipo = Nothing
        lstApunteEstatus = Nothing
        sicActual = Nothing

        'seleccion de clientes y proveedores
        If lsCliente IsNot Nothing Then
            ' The ItemID of each selected item is taken as the ID to filter on; an empty input
            ' list gives an empty ID list, not Nothing.
            lstIdClientes = New List(Of Integer)
            For Each sicActual In lsCliente
                lstIdClientes.Add(sicActual.ItemID)
            Next
        End If
        If lsProveedor IsNot Nothing Then
            lstIdProveedores = New List(Of Integer)
            For Each sicActual In lsProveedor
                lstIdProveedores.Add(sicActual.ItemID)
            Next
        End If

        'si se escogió algun tipo de entidad cargar la lista de entidad tipos
        'sino, no hay necesidad de que carguen todas las entidades tipos, la logica en el acceso de datos hará esto
        If lsEntidadTipo IsNot Nothing Then
            lstIdEntidadTipos = New List(Of enDBEntidadTipo)
            For Each sicActual In lsEntidadTipo
                ' ItemID values are stored directly as enDBEntidadTipo members.
                lstIdEntidadTipos.Add(sicActual.ItemID)
            Next
        Else
            lstIdEntidadTipos = Nothing
        End If

        'carga de lista de entidades a filtrar
        If lsEntidad IsNot Nothing Then
            lstIdEntidades = New List(Of Integer)
            For Each sicActual In lsEntidad
                lstIdEntidades.Add(sicActual.ItemID)
            Next
        End If

        'cargando si hay algun filtro de los tipos de apuntes
        lstIdApunteTipo = New List(Of enDBApunteTipo)
        ' With no entry type selection, the query is limited to collections and payments. An empty
        ' but non-Nothing list passes an empty type list instead.
        If lsApunteTipo IsNot Nothing Then
            For Each sicActual In lsApunteTipo
                lstIdApunteTipo.Add(sicActual.ItemID)
            Next
        Else
            'si todos los tipos de apuntes no fueron escogidos entonces filtrar cobros y pagos
            lstIdApunteTipo.Add(enDBApunteTipo.Cobros)
            lstIdApunteTipo.Add(enDBApunteTipo.Pagos)
        End If

        'carga del estatus del apunte, pero en este caso para reporte de Aptes. Rechazados, se carga fijo como Rechazado
        lstApunteEstatus = New List(Of enDBApunteEstatus)
        ' The status filter is always exactly Rechazado, whatever the caller selects.
        lstApunteEstatus.Add(enDBApunteEstatus.Rechazado)

        ' Date limits and all ID lists go straight to the data layer; it applies each filter.
        colApunteRechazadoPorEstatus = SoporteApunte.ObtenerApuntesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                                                                        dtFechaInicial, dtFechaUltimo, _
                                                                                        lstIdApunteTipo, lstIdEntidadTipos, lstIdEntidades, lstApunteEstatus, _
                                                                                        lstIdClientes, lstIdProveedores)

        Return colApunteRechazadoPorEstatus
    End Function

    ''' <summary>
    ''' Returns a dictionary of EntidadParaReporte keyed by entity id, used to accumulate per-entity
    ''' sums. With a type filter, one query runs per selected type. Without one, clients load first
    ''' and then suppliers. A selected entity list narrows each query. Dictionary.Add throws if the
    ''' same entity id is loaded twice.
    ''' </summary>
    Private Shared Function ObtenerEntidadesPorSumario(ByVal lsEntidadTipo As List(Of SimpleItemCheckList), ByVal lsEntidad As List(Of SimpleItemCheckList)) As Dictionary(Of Integer, EntidadParaReporte)
        Dim dctEntidadesSumario As Dictionary(Of Integer, EntidadParaReporte) = Nothing
        Dim colEntidades As EntidadCollection = Nothing
        Dim sicActual As SimpleItemCheckList = Nothing
        Dim lstIdEntidades As List(Of Integer) = Nothing

        Dim strEntidadTipoClienteNombre As String = String.Empty
        Dim strEntidadTipoProveedorNombre As String = String.Empty
        Dim strEntidadTipoActual As String = String.Empty


        strEntidadTipoClienteNombre = ""
        strEntidadTipoProveedorNombre = ""
        strEntidadTipoActual = ""

        'carga de entidades si el usuario las filtró
        If lsEntidad IsNot Nothing Then
            lstIdEntidades = New List(Of Integer)
            For Each sicActual In lsEntidad
                lstIdEntidades.Add(sicActual.ItemID)
            Next
        End If

        ' Localized type captions are fetched once and reused for every entity.
        strEntidadTipoClienteNombre = TomarTexto(10014)
        strEntidadTipoProveedorNombre = TomarTexto(10015)

        dctEntidadesSumario = New Dictionary(Of Integer, EntidadParaReporte)
        'agregar segun el filtro de EntidadTipo seleccionado - si no hay filtro entonces trae todas las entidades
        If lsEntidadTipo IsNot Nothing Then

            ' Each selected ItemID is passed as the entity type to load.
            For Each sicActual In lsEntidadTipo
                'cargar las entidades
                colEntidades = SoporteEntidades.ObtenerEntidadesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, sicActual.ItemID, _
                                                                            lstIdEntidades, True, True)

                For Each entidad As EntidadEntity In colEntidades
                    'carga del nombre de tipo en sumario de entidades
                    Select Case entidad.IdentidadTipo
                        Case enDBEntidadTipo.Cliente
                            strEntidadTipoActual = strEntidadTipoClienteNombre
                        Case enDBEntidadTipo.Proveedor
                            strEntidadTipoActual = strEntidadTipoProveedorNombre
                    End Select
                    ' Inactive entities are shown with their name in brackets, the same marking
                    ' used for entries in AgregarApunte.
                    If entidad.EsActivoEntidad Then
                        dctEntidadesSumario.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, entidad.SecuenciaEntidad, strEntidadTipoActual, entidad.NombreEntidad))
                    Else
                        dctEntidadesSumario.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, entidad.SecuenciaEntidad, strEntidadTipoActual, "[" & entidad.NombreEntidad & "]"))
                    End If
                Next

            Next

        Else 'son todas las entidades, traer clientes y luego proveedores
            'cargar los clientes
            colEntidades = SoporteEntidades.ObtenerEntidadesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Cliente, _
                                                                        lstIdEntidades, True, True)
            ' Client pass of the unfiltered case; the type caption is chosen per entity from its
            ' IdentidadTipo.
            For Each entidad As EntidadEntity In colEntidades
                'carga del nombre de tipo en sumario de entidades
                Select Case entidad.IdentidadTipo
                    Case enDBEntidadTipo.Cliente
                        strEntidadTipoActual = strEntidadTipoClienteNombre
                    Case enDBEntidadTipo.Proveedor
                        strEntidadTipoActual = strEntidadTipoProveedorNombre
                End Select
                If entidad.EsActivoEntidad Then
                    dctEntidadesSumario.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, entidad.SecuenciaEntidad, strEntidadTipoActual, entidad.NombreEntidad))
                Else
                    dctEntidadesSumario.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, entidad.SecuenciaEntidad, strEntidadTipoActual, "[" & entidad.NombreEntidad & "]"))
                End If
            Next

            'cargar los proveedores
            colEntidades = SoporteEntidades.ObtenerEntidadesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Proveedor, _
                                                                        lstIdEntidades, True, True)
            ' Supplier pass; it fills the same dictionary, so a supplier id already added as a
            ' client would make Add throw.
            For Each entidad As EntidadEntity In colEntidades
                'carga del nombre de tipo en sumario de entidades
                Select Case entidad.IdentidadTipo
                    Case enDBEntidadTipo.Cliente
                        strEntidadTipoActual = strEntidadTipoClienteNombre
                    Case enDBEntidadTipo.Proveedor
                        strEntidadTipoActual = strEntidadTipoProveedorNombre
                End Select
                If entidad.EsActivoEntidad Then
                    dctEntidadesSumario.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, entidad.SecuenciaEntidad, strEntidadTipoActual, entidad.NombreEntidad))
                Else
                    dctEntidadesSumario.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, entidad.SecuenciaEntidad, strEntidadTipoActual, "[" & entidad.NombreEntidad & "]"))
                End If
            Next
        End If

        Return dctEntidadesSumario
    End Function

#Region "Authoring Report Methods"
    ''' <summary>
    ''' Adds the single row of localized captions that the layout uses for titles and column
    ''' headers.
    ''' </summary>
    Private Shared Sub AgregarReporteTextos(ByRef ds As DataSet)
        Dim rowTexto As DataRow
        rowTexto = ds.Tables(RART_Texto).NewRow()
        rowTexto(RARI_TextoApuntesRechazados) = TomarTexto(66414)
        rowTexto(RARI_TextoFecha) = TomarTexto(12016)
        rowTexto(RARI_TextoApunteTipo) = TomarTexto(12023)
        rowTexto(RARI_TextoClienteProveedor) = TomarTexto(12021)
        rowTexto(RARI_TextoConcepto) = TomarTexto(12024)
        rowTexto(RARI_TextoEntidad) = TomarTexto(12018)
        rowTexto(RARI_TextoNroDoc) = TomarTexto(12027)
        rowTexto(RARI_TextoImporte) = TomarTexto(12026)
        rowTexto(RARI_TextoImporteTotal) = TomarTexto(12040)
        rowTexto(RARI_TextoEntidadesSumario) = TomarTexto(66408)
        rowTexto(RARI_TextoNro) = TomarTexto(10030)
        rowTexto(RARI_TextoTipo) = TomarTexto(12017)
        rowTexto(RARI_TextoNombre) = TomarTexto(12015)
        rowTexto(RARI_TextoCobros) = TomarTexto(12002)
        rowTexto(RARI_TextoPagos) = TomarTexto(12001)
        rowTexto(RARI_TextoTotal) = TomarTexto(12029)

        ds.Tables(RART_Texto).Rows.Add(rowTexto)
    End Sub
    ''' <summary>
    ''' Adds the single configuration row; the flag it stores matches whether EntidadSumario rows
    ''' are added later.
    ''' </summary>
    Private Shared Sub AgregarConfiguracion(ByRef ds As DataSet, ByVal bIncluyeSumarioEntidades As Boolean)
        Dim rowConfiguracion As DataRow
        rowConfiguracion = ds.Tables(RART_Configuracion).NewRow()
        rowConfiguracion(RARI_IncluyeSumarioEntidades) = bIncluyeSumarioEntidades

        ds.Tables(RART_Configuracion).Rows.Add(rowConfiguracion)
    End Sub
    ''' <summary>
    ''' Adds one detail row for an entry. The amount is signed, negative for payments, and colored
    ''' when bColoresNegativos is set and the amount is below zero.
    ''' </summary>
    Private Shared Sub AgregarApunte(ByRef ds As DataSet, ByVal apunte As ApunteEntity, ByVal bColoresNegativos As Boolean)
        Dim rowApunte As DataRow = Nothing

        Dim dImporte As Double = 0.0
        Dim usuarioActual As UsuarioConectado = Nothing

        ' The connected user supplies the color used for negative amounts.
        usuarioActual = SistemaPreferencias.UsuarioConectado
        rowApunte = ds.Tables(RART_ApunteRechazado).NewRow()

        rowApunte(RARI_IDApunte) = apunte.Idapunte

        rowApunte(RARI_Fecha) = ObtenerFechaCorto(apunte.FechaApunte)


        ' The type label is set only for collections and payments; for any other type the column
        ' keeps the new row's default.
        If apunte.IdapunteTipo = enDBApunteTipo.Cobros Then
            rowApunte(RARI_ApunteTipo) = TomarTexto(apunte.ApunteTipo.IdidiomaApunteTipo)
        ElseIf apunte.IdapunteTipo = enDBApunteTipo.Pagos Then
            rowApunte(RARI_ApunteTipo) = TomarTexto(apunte.ApunteTipo.IdidiomaApunteTipo)
        End If

        ' When Idcliente has a value, the client name is used. Otherwise the supplier name is
        ' used.
        If Not apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idcliente) Then
            rowApunte(RARI_ClienteProveedor) = apunte.Cliente.NombreCliente
        Else
            rowApunte(RARI_ClienteProveedor) = apunte.Proveedor.NombreProveedor
        End If

        rowApunte(RARI_Concepto) = apunte.ConceptoApunte

        ' Inactive destination entities are shown with brackets around the name.
        If apunte.EntidadDestino.EsActivoEntidad Then
            rowApunte(RARI_Entidad) = apunte.EntidadDestino.NombreEntidad
        Else
            rowApunte(RARI_Entidad) = "[" & apunte.EntidadDestino.NombreEntidad & "]"
        End If

        ' An empty invoice number is printed as "-" so the cell is not blank.
        If apunte.FacturaApunte.Length = 0 Then
            rowApunte(RARI_NroDoc) = "-"
        Else
            rowApunte(RARI_NroDoc) = apunte.FacturaApunte
        End If

        ' Same sign rule as the grand total, so the rows add up to it. A payment with balance 30
        ' shows as -30.
        If apunte.IdapunteTipo = enDBApunteTipo.Pagos Then
            dImporte = -apunte.SaldoApunte
        Else
            dImporte = apunte.SaldoApunte
        End If

        ' ValorConColor carries the raw value, its money-formatted text and a color. The user's
        ' negative color is used only when the value is below zero and colors were requested;
        ' otherwise it is black.
        If dImporte < 0 And bColoresNegativos Then
            rowApunte(RARI_Importe) = New ValorConColor(dImporte, PresentacionNumeros.GetDoubleAsMoneyString(dImporte), usuarioActual.ColorParaRemanentesNegativos)
        Else
            rowApunte(RARI_Importe) = New ValorConColor(dImporte, PresentacionNumeros.GetDoubleAsMoneyString(dImporte), Color.Black)
        End If

        ds.Tables(RART_ApunteRechazado).Rows.Add(rowApunte)
    End Sub

    ''' <summary>
    ''' Adds the single grand-total row, using the same coloring rule as the detail rows.
    ''' </summary>
    Private Shared Sub AgregarImporteTotal(ByRef ds As DataSet, ByVal dImporteTotal As Double, ByVal bColoresNegativos As Boolean)
        Dim rowApunte As DataRow = Nothing

        Dim dImporte As Double = 0.0
        Dim usuarioActual As UsuarioConectado = Nothing

        usuarioActual = SistemaPreferencias.UsuarioConectado
        rowApunte = ds.Tables(RART_ApunteRechazadoTotal).NewRow()

        dImporte = dImporteTotal
        If dImporte < 0 And bColoresNegativos Then
            rowApunte(RARI_ImporteTotal) = New ValorConColor(dImporte, PresentacionNumeros.GetDoubleAsMoneyString(dImporte), usuarioActual.ColorParaRemanentesNegativos)
        Else
            rowApunte(RARI_ImporteTotal) = New ValorConColor(dImporte, PresentacionNumeros.GetDoubleAsMoneyString(dImporte), Color.Black)
        End If

        ds.Tables(RART_ApunteRechazadoTotal).Rows.Add(rowApunte)
    End Sub

    ''' <summary>
    ''' Adds one summary row per entity. A sequence number of 0 or less prints as "-". Cobros and
    ''' Pagos are colored separately.
    ''' </summary>
    Private Shared Sub AgregarEntidadSumario(ByRef ds As DataSet, ByVal entidadSumario As EntidadParaReporte, ByVal bColoresNegativos As Boolean)
        Dim rowApunte As DataRow = Nothing
        Dim usuarioActual As UsuarioConectado = Nothing

        usuarioActual = SistemaPreferencias.UsuarioConectado
        rowApunte = ds.Tables(RART_EntidadSumario).NewRow()
        rowApunte(RARI_IDEntidad) = entidadSumario.EntidadID
        If entidadSumario.Nro > 0 Then
            rowApunte(RARI_Nro) = entidadSumario.Nro.ToString()
        Else
            rowApunte(RARI_Nro) = "-"
        End If

        rowApunte(RARI_EntidadTipo) = entidadSumario.EntidadTipo
        rowApunte(RARI_Nombre) = entidadSumario.Nombre


        If entidadSumario.Cobros < 0 And bColoresNegativos Then
            rowApunte(RARI_Cobros) = New ValorConColor(entidadSumario.Cobros, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros), usuarioActual.ColorParaRemanentesNegativos)
        Else
            rowApunte(RARI_Cobros) = New ValorConColor(entidadSumario.Cobros, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Cobros), Color.Black)
        End If

        If entidadSumario.Pagos < 0 And bColoresNegativos Then
            rowApunte(RARI_Pagos) = New ValorConColor(entidadSumario.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Pagos), usuarioActual.ColorParaRemanentesNegativos)
        Else
            rowApunte(RARI_Pagos) = New ValorConColor(entidadSumario.Pagos, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Pagos), Color.Black)
        End If

        ' The entity total is Cobros plus Pagos, and Pagos is already negative. Example: Cobros
        ' 100 and Pagos -130 give -30, which gets the negative color when requested.
        If (entidadSumario.Cobros + entidadSumario.Pagos) < 0 And bColoresNegativos Then
            rowApunte(RARI_Total) = New ValorConColor((entidadSumario.Cobros + entidadSumario.Pagos), PresentacionNumeros.GetDoubleAsMoneyString((entidadSumario.Cobros + entidadSumario.Pagos)), usuarioActual.ColorParaRemanentesNegativos)
        Else
            rowApunte(RARI_Total) = New ValorConColor((entidadSumario.Cobros + entidadSumario.Pagos), PresentacionNumeros.GetDoubleAsMoneyString((entidadSumario.Cobros + entidadSumario.Pagos)), Color.Black)
        End If

        ds.Tables(RART_EntidadSumario).Rows.Add(rowApunte)
    End Sub

#End Region

End Class
