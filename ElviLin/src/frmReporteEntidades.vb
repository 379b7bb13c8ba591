' Collects the options for two entity reports, a summary one and a detailed one, then builds the
' chosen report on a worker thread and shows it in a modal preview. A selector at the top switches
' between two panels of filter controls. Each panel is filled the first time it is shown, and
' LlevarActualReporte shows the new panel, hides the old one and lays out the form around it.
' _actualReporte and _panActual are the shared state that layout, validation and Aceptar read, and
' Tag and Tag2 link controls so that one handler serves both panels. On accept, Validar runs the
' field validators and then the date-span rule, and a nested BaseThread subclass does the work
' while a wait dialog blocks the UI thread until the worker closes it.
Imports MitaVo.SoporteDeIdiomas
Imports TelsaTra
Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports GTAccesoCapaDatosSoporte.SoporteDB
Imports RalvoNia
Imports RalvoNia.AyudaEscritorio
Imports RalvoNia.PeriodoInfo
Imports GTReportes
Imports AlroVio
Imports AlroVio.SistemaPreferencias
Imports PerpetuumSoft.Reporting.Components
Imports System.Collections.Generic
Imports System.Threading

''' <summary>
''' The form is usable only after the constructor sets EsInitializado to True. Until then the
''' selection and check handlers return early, so filling combos during construction triggers no
''' re-layout or report switch.
''' </summary>
Public Class frmReporteEntidades
    Inherits frmBase

    ''' <summary>
    ''' Desktop view given by the caller. Only InicializarEntidadesDetalladoVistaTipo reads it, to
    ''' preselect the view item whose tag equals it. Values with no matching item fall back to the
    ''' first item.
    ''' </summary>
    Private _inicialEscritorioView As enVistaTipo = enVistaTipo.Diarios
    ''' <summary>
    ''' Gives the default dates for both calendar pairs and the yearly period to preselect. Panel
    ''' initialization dereferences it, so it must not be Nothing by the time a panel is first
    ''' shown.
    ''' </summary>
    Private _tesoreriaPeriodo As TesoreriaPeriodo = Nothing
    ''' <summary>
    ''' Report whose panel is visible. Validar and Aceptar dispatch on it, and LlevarActualReporte
    ''' compares the requested report with it to decide whether a panel must be hidden.
    ''' </summary>
    Private _actualReporte As enReporte = enReporte.EntidadesSumarial
    ''' <summary>
    ''' Panel currently shown. Only the two Mostrar methods set it. The orientation and
    ''' negative-colour combos and the form height are computed from its Top and Height.
    ''' </summary>
    Private _panActual As Panel = Nothing

    ''' <summary>
    ''' Carries every input of the summary report, so the worker thread never reads form controls.
    ''' After the wait dialog closes, the form reads ReportSlot, NombreDeReporte and FechaDeReporte
    ''' from here, and BaseThreadExitoso and MsjError from the base class.
    ''' </summary>
    Private Class ThreadCrearReporteEntidadesSumarial
        Inherits BaseThread

        Private _frmEspera As frmEspera = Nothing
        Private _periodo As SimpleItem = Nothing
        Private _dtFechaInicial As Date
        Private _dtFechaUltimo As Date
        Private _lsCliente As List(Of SimpleItemCheckList) = Nothing
        Private _lsProveedor As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidadTipo As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidad As List(Of SimpleItemCheckList) = Nothing
        Private _bEsVertical As Boolean = False
        Private _bColoresNegativos As Boolean = False

        ''' <summary>
        ''' Handed to the creation call together with _dtFechaDeReporte. The form reads both back
        ''' through the properties only after the worker has called MataMe.
        ''' </summary>
        Private _strNombreDeReporte As String = String.Empty
        Private _dtFechaDeReporte As Date

        ''' <summary>
        ''' Written on the worker thread inside EjecutarTarea. It is read on the UI thread only
        ''' after frmEspera.ShowDialog returns, and that happens after MataMe, the worker's last
        ''' call.
        ''' </summary>
        Private _reportSlot As ReportSlot = Nothing

        ''' <summary>
        ''' Only stores its arguments; nothing runs until IniciarThread starts on its own thread. A
        ''' list argument is Nothing when the matching check list had its all-items entry selected.
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, _
                       ByVal periodo As SimpleItem, _
                       ByVal dtFechaInicial As Date, _
                       ByVal dtFechaUltimo As Date, _
                       ByVal lsCliente As List(Of SimpleItemCheckList), _
                       ByVal lsProveedor As List(Of SimpleItemCheckList), _
                       ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                       ByVal lsEntidad As List(Of SimpleItemCheckList), _
                       ByVal bEsVertical As Boolean, _
                       ByVal bColoresNegativos As Boolean _
                      )

            _frmEspera = frmEspera
            _periodo = periodo
            _dtFechaInicial = dtFechaInicial
            _dtFechaUltimo = dtFechaUltimo
            _lsCliente = lsCliente
            _lsProveedor = lsProveedor
            _lsEntidadTipo = lsEntidadTipo
            _lsEntidad = lsEntidad
            _bEsVertical = bEsVertical
            _bColoresNegativos = bColoresNegativos
        End Sub

        Public ReadOnly Property NombreDeReporte() As String
            Get
                Return _strNombreDeReporte
            End Get
        End Property

        Public ReadOnly Property FechaDeReporte() As Date
            Get
                Return _dtFechaDeReporte
            End Get
        End Property

        Public ReadOnly Property ReportSlot() As ReportSlot
            Get
                Return _reportSlot
            End Get
        End Property
        ''' <summary>
        ''' Entrada del hilo: crea el reporte sumarial de entidades con los datos tomados en el
        ''' constructor, deja el resultado (o el mensaje de error) en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.EjecutarTarea(Sub() _reportSlot = GTReportes.ReporteEntidadesSumarial.CrearReporteEntidadesSumarial(_periodo, _dtFechaInicial, _dtFechaUltimo, _lsCliente, _lsProveedor, _lsEntidadTipo, _lsEntidad, _strNombreDeReporte, _dtFechaDeReporte, _bEsVertical, _bColoresNegativos))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

    End Class

    ''' <summary>
    ''' Same pattern as the summary worker, with two extra inputs: the selected view item and the
    ''' chart flag.
    ''' </summary>
    Private Class ThreadCrearReporteEntidadesDetallado
        Inherits BaseThread

        Private _frmEspera As frmEspera = Nothing
        Private _periodo As SimpleItem = Nothing
        Private _dtFechaInicial As Date
        Private _dtFechaUltimo As Date
        Private _lsCliente As List(Of SimpleItemCheckList) = Nothing
        Private _lsProveedor As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidadTipo As List(Of SimpleItemCheckList) = Nothing
        Private _lsEntidad As List(Of SimpleItemCheckList) = Nothing
        ''' <summary>
        ''' The whole selected SimpleItem of the view combo. Its ItemTag is one of 100, 3, 2 or 1,
        ''' as set in InicializarEntidadesDetalladoVistaTipo.
        ''' </summary>
        Private _vista As SimpleItem = Nothing
        ''' <summary>
        ''' Comes from the ItemTag of the yes/no combo filled by InicializarBoolean: False for the
        ''' first item, True for the second.
        ''' </summary>
        Private _bIncluyeGrafico As Boolean
        Private _bEsVertical As Boolean = False
        Private _bColoresNegativos As Boolean = False

        Private _strNombreDeReporte As String = String.Empty
        Private _dtFechaDeReporte As Date

        Private _reportSlot As ReportSlot = Nothing

        Public Sub New(ByVal frmEspera As frmEspera, _
                       ByVal periodo As SimpleItem, _
                       ByVal dtFechaInicial As Date, _
                       ByVal dtFechaUltimo As Date, _
                       ByVal lsCliente As List(Of SimpleItemCheckList), _
                       ByVal lsProveedor As List(Of SimpleItemCheckList), _
                       ByVal lsEntidadTipo As List(Of SimpleItemCheckList), _
                       ByVal lsEntidad As List(Of SimpleItemCheckList), _
                       ByVal vista As SimpleItem, _
                       ByVal bIncluyeGrafico As Boolean, _
                       ByVal bEsVertical As Boolean, _
                       ByVal bColoresNegativos As Boolean _
                      )

            _frmEspera = frmEspera
            _periodo = periodo
            _dtFechaInicial = dtFechaInicial
            _dtFechaUltimo = dtFechaUltimo
            _lsCliente = lsCliente
            _lsProveedor = lsProveedor
            _lsEntidadTipo = lsEntidadTipo
            _lsEntidad = lsEntidad
            _vista = vista
            _bIncluyeGrafico = bIncluyeGrafico
            _bEsVertical = bEsVertical
            _bColoresNegativos = bColoresNegativos
        End Sub

        Public ReadOnly Property NombreDeReporte() As String
            Get
                Return _strNombreDeReporte
            End Get
        End Property

        Public ReadOnly Property FechaDeReporte() As Date
            Get
                Return _dtFechaDeReporte
            End Get
        End Property

        Public ReadOnly Property ReportSlot() As ReportSlot
            Get
                Return _reportSlot
            End Get
        End Property
        ''' <summary>
        ''' Entrada del hilo: crea el reporte detallado de entidades con los datos tomados en el
        ''' constructor, deja el resultado (o el mensaje de error) en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.EjecutarTarea(Sub() _reportSlot = GTReportes.ReporteEntidadesDetallado.CrearReporteEntidadesDetallado(_periodo, _dtFechaInicial, _dtFechaUltimo, _lsCliente, _lsProveedor, _lsEntidadTipo, _lsEntidad, _vista, _bIncluyeGrafico, _strNombreDeReporte, _dtFechaDeReporte, _bEsVertical, _bColoresNegativos))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

    End Class

    ''' <summary>
    ''' These values are stored as ItemTag in cboReportesTesoreria and tested in every Select Case
    ''' on _actualReporte. A new report needs cases in LlevarActualReporte, Validar and Aceptar,
    ''' plus an item in InicializarReportesTesoreria.
    ''' </summary>
    Private Enum enReporte
        EntidadesSumarial = 1
        EntidadesDetallado = 2
    End Enum

    ''' <summary>
    ''' Public because callers pass it to the constructor. The numbers 1, 2, 3 and 100 are the tags
    ''' the detailed view combo stores; 4 has no item there.
    ''' </summary>
    Public Enum enVistaTipo
        Meses = 1
        Semanales = 2
        Diarios = 3
        TesoreriaDiaria = 4
        TodoLaTesoreria = 100
        ''' <summary>
        ''' Opened from the accounts list rather than the desktop: no desktop view to follow, so the
        ''' general item (the whole treasury) is selected.
        ''' </summary>
        Reporte = TodoLaTesoreria
    End Enum

    ''' <summary>
    ''' Constructor.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal inicialEscritorioView As enVistaTipo, _
                   ByVal tesoreriaPeriodo As TesoreriaPeriodo _
                  )
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        'Modo de pantalla
        Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Catalogo

        ' Stored before any Inicializar step, because the period and calendar setup read
        ' _tesoreriaPeriodo and the view setup reads _inicialEscritorioView.
        _inicialEscritorioView = inicialEscritorioView
        _tesoreriaPeriodo = tesoreriaPeriodo

        'Inicializacion de funcionalidad
        InicializarPantalla()
        ' Fonts and fixed heights are applied before positioning, because
        ' InicializarControlesPosicion uses control heights to size the panels and the form.
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()

        ' Fills the report selector and the two shared combos, and sets _actualReporte. The entity
        ' panels are filled later, when LlevarActualReporte first shows each one.
        InicializarControles()
        InicializarCamposTitulos()

        ' Validators must exist before LlevarActualReporte runs, because the Mostrar and Ocultar
        ' methods it calls toggle their required flag and clear their error text.
        InicializarValidacion()

        'Pantalla inicial
        LlevarActualReporte(_actualReporte)

        'Indica que la pantalla ya fue inicializada.
        Me.EsInitializado = True
    End Sub


    ''' <summary>
    ''' Inicializa la pantalla (parametros especificos de la pantalla)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarPantalla()
        ' Width and Height are computed in code by InicializarControlesPosicion and
        ' LlevarActualReporte, so resizing by the user is turned off.
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True

        'No requiere llevar IsDirty
        Me.IgnorarIsDirty = True

        'fijar el tipo de PantallaBackgroundPaint que va a usar la pantalla de acuerdo a la pantalla
        Me.PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard()

        'Cargar la imagen, texto a mostrar del header y menu
        Me.Header = TomarTexto(34208)
        Me.HeaderImage = My.Resources.ReportesEntidades_48x48
    End Sub

    ''' <summary>
    ''' Inicializar controles presentacion visual.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarControlesPresentacionVisual()
        Dim fuente As Font = Nothing
        Dim alturaCampo As Integer = -1
        Dim alturaItemContenido As Integer = -1
        Dim alturaItemSmallContenido As Integer = -1

        ' Reads the shared font and height settings once and applies them to the combos on both
        ' panels, including the hidden one, so both reports look alike when the user switches.
        fuente = DorraVik.SchemaFuente.FuenteCamposContenido
        alturaCampo = DorraVik.SchemaFuente.CampoTamano
        alturaItemSmallContenido = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        alturaItemContenido = DorraVik.SchemaFuente.CampoTamanoItem

        cboReportesTesoreria.Font = fuente
        cboOrientacion.Font = fuente
        cboColoresNegativos.Font = fuente

        'Entidades-Sumarial
        cboEntidadesSumarialPeriodo.Font = fuente
        dtpEntidadesSumarialFechaInicial.Font = fuente
        dtpEntidadesSumarialFechaUltimo.Font = fuente
        cbcEntidadesSumarialClientes.Font = fuente
        cbcEntidadesSumarialProveedores.Font = fuente
        cbcEntidadesSumarialEntidadTipo.Font = fuente
        cbcEntidadesSumarialEntidad.Font = fuente

        'Entidades-Detallado
        cboEntidadesDetalladoPeriodo.Font = fuente
        dtpEntidadesDetalladoFechaInicial.Font = fuente
        dtpEntidadesDetalladoFechaUltimo.Font = fuente
        cbcEntidadesDetalladoClientes.Font = fuente
        cbcEntidadesDetalladoProveedores.Font = fuente
        cbcEntidadesDetalladoEntidadTipo.Font = fuente
        cbcEntidadesDetalladoEntidad.Font = fuente
        cboEntidadesDetalladoVistaTipo.Font = fuente
        cboEntidadesDetalladoIncluyeChart.Font = fuente

        'altura 
        cboReportesTesoreria.HeightFixed = alturaCampo
        cboOrientacion.HeightFixed = alturaCampo
        cboColoresNegativos.HeightFixed = alturaCampo

        'Entidades
        cboEntidadesSumarialPeriodo.HeightFixed = alturaCampo
        dtpEntidadesSumarialFechaInicial.HeightFixed = alturaCampo
        dtpEntidadesSumarialFechaUltimo.HeightFixed = alturaCampo
        cbcEntidadesSumarialClientes.HeightFixed = alturaCampo
        cbcEntidadesSumarialProveedores.HeightFixed = alturaCampo
        cbcEntidadesSumarialEntidadTipo.HeightFixed = alturaCampo
        cbcEntidadesSumarialEntidad.HeightFixed = alturaCampo
        cboEntidadesDetalladoPeriodo.HeightFixed = alturaCampo
        dtpEntidadesDetalladoFechaInicial.HeightFixed = alturaCampo
        dtpEntidadesDetalladoFechaUltimo.HeightFixed = alturaCampo
        cbcEntidadesDetalladoClientes.HeightFixed = alturaCampo
        cbcEntidadesDetalladoProveedores.HeightFixed = alturaCampo
        cbcEntidadesDetalladoEntidadTipo.HeightFixed = alturaCampo
        cbcEntidadesDetalladoEntidad.HeightFixed = alturaCampo
        cboEntidadesDetalladoVistaTipo.HeightFixed = alturaCampo
        cboEntidadesDetalladoIncluyeChart.HeightFixed = alturaCampo

        ' Item height goes only to list-style combos. The calendar pickers of each panel are left
        ' out.
        cboReportesTesoreria.ItemHeight = alturaItemContenido
        cboOrientacion.ItemHeight = alturaItemContenido
        cboColoresNegativos.ItemHeight = alturaItemContenido
        cboEntidadesSumarialPeriodo.ItemHeight = alturaItemContenido
        cbcEntidadesSumarialClientes.ItemHeight = alturaItemContenido
        cbcEntidadesSumarialProveedores.ItemHeight = alturaItemContenido
        cbcEntidadesSumarialEntidadTipo.ItemHeight = alturaItemContenido
        cbcEntidadesSumarialEntidad.ItemHeight = alturaItemContenido
        cboEntidadesDetalladoPeriodo.ItemHeight = alturaItemContenido
        cbcEntidadesDetalladoClientes.ItemHeight = alturaItemContenido
        cbcEntidadesDetalladoProveedores.ItemHeight = alturaItemContenido
        cbcEntidadesDetalladoEntidadTipo.ItemHeight = alturaItemContenido
        cbcEntidadesDetalladoEntidad.ItemHeight = alturaItemContenido
        cboEntidadesDetalladoVistaTipo.ItemHeight = alturaItemContenido
        cboEntidadesDetalladoIncluyeChart.ItemHeight = alturaItemContenido
    End Sub

    ''' <summary>
    ''' Inicializa los controles (posiciones en la pantalla).
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarControlesPosicion()
        Dim altoTitulo As Integer = -1
        Dim altoCampoDistanciaAtitulo As Integer = -1
        Dim espacioEntreControles As Integer = -1
        Dim espacioEntreControlesSmall As Integer = -1
        Dim espacioEntreControlesSuperSmall As Integer = -1
        Dim altoBotones As Integer = -1
        Dim altoCampo As Integer = -1
        Dim habilitado As Boolean = False
        ' Every column is 210 wide. A full-width field spans two columns plus one gap, so it lines
        ' up with a side-by-side pair. With a gap of 8, a full-width field is 210*2+8 = 428 and
        ' the right field of a pair starts at 0+210+8 = 218.
        Dim anchoCampo As Integer = 210

        ' Top of the first field on the form: header line, plus border, plus title font size,
        ' which leaves room for the title drawn above the field.
        altoTitulo = _
            Me.PantallaBackgroundPaint.CabeceraLineaTope() + _
            DorraVik.SchemaFuente.PantallaBorde + _
            DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        altoCampoDistanciaAtitulo = DorraVik.SchemaFuente.PantallaBorde
        espacioEntreControles = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        espacioEntreControlesSmall = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        espacioEntreControlesSuperSmall = DorraVik.SchemaFuente.CampoIncrementoVerticalSinCabecera
        altoBotones = DorraVik.SchemaFuente.BotoneHeight
        altoCampo = DorraVik.SchemaFuente.CampoDistanciaATitulo
        habilitado = True

        ' The report selector is indented two borders and spans both columns, the same as the
        ' panels below it.
        cboReportesTesoreria.Top = altoTitulo
        cboReportesTesoreria.Left = altoCampoDistanciaAtitulo * 2
        cboReportesTesoreria.Width = anchoCampo * 2 + espacioEntreControles
        cboReportesTesoreria.Enabled = habilitado

        'Entidades-Sumarial
        cboEntidadesSumarialPeriodo.Top = altoCampo
        ' Panel children use coordinates inside their panel: Left 0, and Top measured from the
        ' panel top. The first field sits at CampoDistanciaATitulo so its title fits above it.
        cboEntidadesSumarialPeriodo.Left = 0
        cboEntidadesSumarialPeriodo.Width = anchoCampo * 2 + espacioEntreControles
        cboEntidadesSumarialPeriodo.Enabled = habilitado

        ' The date pair shares a row with the client list and starts hidden.
        ' LlevarEntidadesSumarialPeriodo shows it and pushes the lists down one row when the
        ' selected period item's ItemTag2 is true.
        dtpEntidadesSumarialFechaInicial.Top = altoCampo + espacioEntreControlesSmall
        dtpEntidadesSumarialFechaInicial.Left = 0
        dtpEntidadesSumarialFechaInicial.Width = anchoCampo
        dtpEntidadesSumarialFechaInicial.Enabled = habilitado
        dtpEntidadesSumarialFechaInicial.Visible = False

        dtpEntidadesSumarialFechaUltimo.Top = altoCampo + espacioEntreControlesSmall
        dtpEntidadesSumarialFechaUltimo.Left = dtpEntidadesSumarialFechaInicial.Left + dtpEntidadesSumarialFechaInicial.Width + espacioEntreControles
        dtpEntidadesSumarialFechaUltimo.Width = anchoCampo
        dtpEntidadesSumarialFechaUltimo.Enabled = habilitado
        dtpEntidadesSumarialFechaUltimo.Visible = False

        cbcEntidadesSumarialClientes.Top = altoCampo + espacioEntreControlesSmall
        cbcEntidadesSumarialClientes.Left = 0
        cbcEntidadesSumarialClientes.Width = anchoCampo * 2 + espacioEntreControles
        cbcEntidadesSumarialClientes.Enabled = habilitado

        ' Rows step by CampoIncrementoVerticalConCabecera: clients at one step, providers at two,
        ' and entity type with entity side by side at three.
        cbcEntidadesSumarialProveedores.Top = altoCampo + espacioEntreControlesSmall * 2
        cbcEntidadesSumarialProveedores.Left = 0
        cbcEntidadesSumarialProveedores.Width = anchoCampo * 2 + espacioEntreControles
        cbcEntidadesSumarialProveedores.Enabled = habilitado

        cbcEntidadesSumarialEntidadTipo.Top = altoCampo + espacioEntreControlesSmall * 3
        cbcEntidadesSumarialEntidadTipo.Left = 0
        cbcEntidadesSumarialEntidadTipo.Width = anchoCampo
        cbcEntidadesSumarialEntidadTipo.Enabled = habilitado

        cbcEntidadesSumarialEntidad.Top = altoCampo + espacioEntreControlesSmall * 3
        cbcEntidadesSumarialEntidad.Left = cbcEntidadesSumarialEntidadTipo.Left + cbcEntidadesSumarialEntidadTipo.Width + espacioEntreControles
        cbcEntidadesSumarialEntidad.Width = anchoCampo
        cbcEntidadesSumarialEntidad.Enabled = habilitado

        ' The offset puts the panel's first field on the form at panel Top + altoCampo =
        ' altoTitulo + espacioEntreControlesSmall. That is exactly one row below the report
        ' selector.
        panEntidadesSumarial.Top = altoTitulo + (espacioEntreControlesSmall - altoCampo)
        panEntidadesSumarial.Left = altoCampoDistanciaAtitulo * 2
        ' One extra border on the two-column width leaves a right margin inside the panel.
        panEntidadesSumarial.Width = anchoCampo * 2 + espacioEntreControles + altoCampoDistanciaAtitulo
        ' Bottom of the last row. LlevarEntidadesSumarialPeriodo recomputes it when the date row
        ' appears or disappears.
        panEntidadesSumarial.Height = cbcEntidadesSumarialEntidad.Top + cbcEntidadesSumarialEntidad.Height
        ' Both panels start hidden. The LlevarActualReporte call at the end of the constructor
        ' makes the current one visible.
        panEntidadesSumarial.Visible = False

        'Entidades-Detallado
        cboEntidadesDetalladoPeriodo.Top = altoCampo
        cboEntidadesDetalladoPeriodo.Left = 0
        cboEntidadesDetalladoPeriodo.Width = anchoCampo * 2 + espacioEntreControles
        cboEntidadesDetalladoPeriodo.Enabled = habilitado

        dtpEntidadesDetalladoFechaInicial.Top = altoCampo + espacioEntreControlesSmall
        dtpEntidadesDetalladoFechaInicial.Left = 0
        dtpEntidadesDetalladoFechaInicial.Width = anchoCampo
        dtpEntidadesDetalladoFechaInicial.Enabled = habilitado
        dtpEntidadesDetalladoFechaInicial.Visible = False

        dtpEntidadesDetalladoFechaUltimo.Visible = False
        dtpEntidadesDetalladoFechaUltimo.Top = altoCampo + espacioEntreControlesSmall
        dtpEntidadesDetalladoFechaUltimo.Left = dtpEntidadesDetalladoFechaInicial.Left + dtpEntidadesDetalladoFechaInicial.Width + espacioEntreControles
        dtpEntidadesDetalladoFechaUltimo.Width = anchoCampo
        dtpEntidadesDetalladoFechaUltimo.Enabled = habilitado
        dtpEntidadesDetalladoFechaUltimo.Visible = False

        cbcEntidadesDetalladoClientes.Top = altoCampo + espacioEntreControlesSmall
        cbcEntidadesDetalladoClientes.Left = 0
        cbcEntidadesDetalladoClientes.Width = anchoCampo * 2 + espacioEntreControles
        cbcEntidadesDetalladoClientes.Enabled = habilitado

        cbcEntidadesDetalladoProveedores.Top = altoCampo + espacioEntreControlesSmall * 2
        cbcEntidadesDetalladoProveedores.Left = 0
        cbcEntidadesDetalladoProveedores.Width = anchoCampo * 2 + espacioEntreControles
        cbcEntidadesDetalladoProveedores.Enabled = habilitado

        cbcEntidadesDetalladoEntidadTipo.Top = altoCampo + espacioEntreControlesSmall * 3
        cbcEntidadesDetalladoEntidadTipo.Left = 0
        cbcEntidadesDetalladoEntidadTipo.Width = anchoCampo
        cbcEntidadesDetalladoEntidadTipo.Enabled = habilitado

        cbcEntidadesDetalladoEntidad.Top = altoCampo + espacioEntreControlesSmall * 3
        cbcEntidadesDetalladoEntidad.Left = cbcEntidadesDetalladoEntidadTipo.Left + cbcEntidadesDetalladoEntidadTipo.Width + espacioEntreControles
        cbcEntidadesDetalladoEntidad.Width = anchoCampo
        cbcEntidadesDetalladoEntidad.Enabled = habilitado

        ' A fourth row with view type and chart flag makes the detailed panel one row taller than
        ' the summary panel.
        cboEntidadesDetalladoVistaTipo.Top = altoCampo + espacioEntreControlesSmall * 4
        cboEntidadesDetalladoVistaTipo.Left = 0
        cboEntidadesDetalladoVistaTipo.Width = anchoCampo
        cboEntidadesDetalladoVistaTipo.Enabled = habilitado

        cboEntidadesDetalladoIncluyeChart.Top = altoCampo + espacioEntreControlesSmall * 4
        cboEntidadesDetalladoIncluyeChart.Left = cboEntidadesDetalladoVistaTipo.Left + cboEntidadesDetalladoVistaTipo.Width + espacioEntreControles
        cboEntidadesDetalladoIncluyeChart.Width = anchoCampo
        cboEntidadesDetalladoIncluyeChart.Enabled = habilitado

        ' Same offset as the summary panel, so both panels start at the same place and the shared
        ' combos below only depend on panel height.
        panEntidadesDetallado.Top = altoTitulo + (espacioEntreControlesSmall - altoCampo)
        panEntidadesDetallado.Left = altoCampoDistanciaAtitulo * 2
        panEntidadesDetallado.Width = anchoCampo * 2 + espacioEntreControles + altoCampoDistanciaAtitulo
        panEntidadesDetallado.Height = cboEntidadesDetalladoIncluyeChart.Top + cboEntidadesDetalladoIncluyeChart.Height
        panEntidadesDetallado.Visible = False

        ' These are provisional places. LlevarActualReporte, the last step of the constructor,
        ' moves both shared combos to just below the current panel.
        cboOrientacion.Top = altoTitulo + espacioEntreControlesSmall * 3
        cboOrientacion.Left = altoCampoDistanciaAtitulo * 2
        cboOrientacion.Width = anchoCampo
        cboOrientacion.Enabled = habilitado

        cboColoresNegativos.Top = altoTitulo
        ' Right column of the shared pair, one gap after the orientation combo.
        cboColoresNegativos.Left = cboOrientacion.Left + cboOrientacion.Width + espacioEntreControles
        cboColoresNegativos.Width = anchoCampo
        cboColoresNegativos.Enabled = habilitado

        ' Two borders on each side, two columns and a single gap. With a border of 10 and a gap of
        ' 8 this is 40 + 420 + 8 = 468.
        Me.Width = _
            altoCampoDistanciaAtitulo * 4 + _
            anchoCampo * 2 + _
            espacioEntreControles * (3 - 2)
        ' Provisional height. LlevarActualReporte recomputes it from the current panel before
        ' construction ends.
        Me.Height = _
            cboColoresNegativos.Top + _
            cboColoresNegativos.Height + _
            altoBotones + _
            altoCampoDistanciaAtitulo * 3
    End Sub

    ''' <summary>
    ''' Inicializa el titulo de los campos.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarCamposTitulos()
        ' Form-level controls get their titles through the form's PantallaBackgroundPaint, and
        ' panel children through their panel's painter. LlevarEntidad later reaches that same
        ' painter through cbcTarget.Parent.
        PantallaBackgroundPaint.LlevarTextoTitulo(cboReportesTesoreria, TomarTexto(66406), True)

        '-----------------------------------------------------------------------------
        'Reporte Entidades-Sumarial
        '-----------------------------------------------------------------------------
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(cboEntidadesSumarialPeriodo, TomarTexto(12006), True)
        ' The date pickers start with an empty title. LlevarEntidadesSumarialPeriodo sets the text
        ' when it shows them and blanks it again when it hides them.
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesSumarialFechaInicial, String.Empty, False)
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesSumarialFechaUltimo, String.Empty, False)
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesSumarialClientes, TomarTexto(10010), True)
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesSumarialProveedores, TomarTexto(10011), True)
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesSumarialEntidadTipo, TomarTexto(12049), True)
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesSumarialEntidad, TomarTexto(12018), True)

        '-----------------------------------------------------------------------------
        'Reporte Entidades-Detallado
        '-----------------------------------------------------------------------------
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cboEntidadesDetalladoPeriodo, TomarTexto(12006), True)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesDetalladoFechaInicial, String.Empty, False)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesDetalladoFechaUltimo, String.Empty, False)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesDetalladoClientes, TomarTexto(10010), True)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesDetalladoProveedores, TomarTexto(10011), True)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesDetalladoEntidadTipo, TomarTexto(12049), True)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesDetalladoEntidad, TomarTexto(12018), True)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cboEntidadesDetalladoVistaTipo, TomarTexto(66400), True)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cboEntidadesDetalladoIncluyeChart, TomarTexto(66405), True)

        '-----------------------------------------------------------------------------
        'Comun-Reportes
        '-----------------------------------------------------------------------------
        PantallaBackgroundPaint.LlevarTextoTitulo(cboOrientacion, TomarTexto(66403), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboColoresNegativos, TomarTexto(66404), True)
    End Sub

    ''' <summary>
    ''' Inicializa la funcionalidad de validacion.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarValidacion()
        '-----------------------------------------------------------------------------
        'Comun Reportes
        '-----------------------------------------------------------------------------
        CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, errProveedor, Me.cboReportesTesoreria, 66406, False), True)

        '-----------------------------------------------------------------------------
        'Reporte Entidades-Sumarial
        '-----------------------------------------------------------------------------
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxDropDownList _
                        (Me, errProveedor, Me.cboEntidadesSumarialPeriodo, 12006, False, False), True _
                               )
        ' Calendar validators for the date pair. ValidarEntidadesSumarial checks the date span
        ' only when both of these pass.
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxCalendario _
                        (Me, errProveedor, Me.dtpEntidadesSumarialFechaInicial, 12010), True _
                               )
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxCalendario _
                        (Me, errProveedor, Me.dtpEntidadesSumarialFechaUltimo, 12011), True _
                               )
        ' Check-list validators for the four filter lists. Whether the client list or the provider
        ' list is required is switched later by the check handlers and the Mostrar methods.
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxCheck _
                        (Me, errProveedor, Me.cbcEntidadesSumarialClientes, 10010, False), True _
                               )
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxCheck _
                        (Me, errProveedor, Me.cbcEntidadesSumarialProveedores, 10011, False), True _
                               )
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxCheck _
                        (Me, errProveedor, Me.cbcEntidadesSumarialEntidadTipo, 12049, False), True _
                               )
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxCheck _
                        (Me, errProveedor, Me.cbcEntidadesSumarialEntidad, 12018, False), True _
                               )

        '-----------------------------------------------------------------------------
        'Reporte Entidades-Detallado
        '-----------------------------------------------------------------------------
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxDropDownList _
                        (Me, errProveedor, Me.cboEntidadesDetalladoPeriodo, 12006, False, False), True _
                               )
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxCalendario _
                        (Me, errProveedor, Me.dtpEntidadesDetalladoFechaInicial, 12010), True _
                               )
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxCalendario _
                        (Me, errProveedor, Me.dtpEntidadesDetalladoFechaUltimo, 12011), True _
                               )
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxCheck _
                        (Me, errProveedor, Me.cbcEntidadesDetalladoClientes, 10010, False), True _
                               )
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxCheck _
                        (Me, errProveedor, Me.cbcEntidadesDetalladoProveedores, 10011, False), True _
                               )
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxCheck _
                        (Me, errProveedor, Me.cbcEntidadesDetalladoEntidadTipo, 12049, False), True _
                               )
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxCheck _
                        (Me, errProveedor, Me.cbcEntidadesDetalladoEntidad, 12018, False), True _
                               )
        ' The view type and chart flag exist only on the detailed panel.
        ' ManejarOcultarReporteEntidadesDetallado clears their flags when that panel is hidden.
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxDropDownList _
                        (Me, errProveedor, Me.cboEntidadesDetalladoVistaTipo, 66400, False, False), True _
                               )
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxDropDownList _
                        (Me, errProveedor, Me.cboEntidadesDetalladoIncluyeChart, 66407, False, False), True _
                               )
        ' Orientation and negative colours are shared by both reports, so no Ocultar method ever
        ' turns their validators off.
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxDropDownList _
                        (Me, errProveedor, Me.cboOrientacion, 66403, False, False), True _
                               )
        CampoValidacionAgregar( _
            New QuameDor.CampoValidacionComboBoxDropDownList _
                        (Me, errProveedor, Me.cboColoresNegativos, 66404, False, False), True _
                               )
    End Sub

    ''' <summary>
    ''' Inicializa eventos de pantalla.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarEventosDePantalla()
        ' The handler ignores changes while EsInitializado is False. Because of that, the
        ' SelectedIndex set in InicializarReportesTesoreria does not cause a switch during
        ' construction.
        AddHandler Me.cboReportesTesoreria.OnSelectedItemChanged, AddressOf Me._cboReportesTesoreriaOnSelectedItemChanged


        'Inicializacion de eventos
        'Entidades
        AddHandler Me.cbcEntidadesSumarialClientes.OnItemCheck, AddressOf Me._cbcClientesOnItemCheck
        ' Both panels' client and provider lists share the same two handlers. Each handler finds
        ' its partner list through sender.Tag and its panel through sender.Tag2, which
        ' InicializarEntidades* set when the panel is filled.
        AddHandler Me.cbcEntidadesSumarialProveedores.OnItemCheck, AddressOf Me._cbcProveedoresOnItemCheck
        ' The entity-type handler refills the entity list stored in sender.Tag.
        AddHandler Me.cbcEntidadesSumarialEntidadTipo.OnItemCheck, AddressOf Me._cbcEntidadTipoOnItemCheck
        ' A period change re-lays out its own panel: date row shown or hidden, then lists, panel
        ' height, shared combos and form height.
        AddHandler Me.cboEntidadesSumarialPeriodo.OnSelectedItemChanged, AddressOf _cboEntidadesSumarialPeriodoOnSelectedItemChanged
        AddHandler Me.cbcEntidadesDetalladoClientes.OnItemCheck, AddressOf Me._cbcClientesOnItemCheck
        AddHandler Me.cbcEntidadesDetalladoProveedores.OnItemCheck, AddressOf Me._cbcProveedoresOnItemCheck
        AddHandler Me.cbcEntidadesDetalladoEntidadTipo.OnItemCheck, AddressOf Me._cbcEntidadTipoOnItemCheck
        AddHandler Me.cboEntidadesDetalladoPeriodo.OnSelectedItemChanged, AddressOf _cboEntidadesDetalladoPeriodoOnSelectedItemChanged
    End Sub


#Region "Inicializacion-Controles"

    Private Sub InicializarControles()
        ' InicializarVarias must run first, because InicializarReportesTesoreria chooses the item
        ' to select by comparing each tag with _actualReporte.
        InicializarVarias()

        InicializarReportesTesoreria()
        InicializarOrientacion()

        InicializarSaldoNegativo()
    End Sub

    Private Sub InicializarVarias()
        ' Always starts on the summary report, the same value as the field initializer.
        _actualReporte = enReporte.EntidadesSumarial
    End Sub

    Private Sub InicializarReportesTesoreria()
        Dim lsItems As SortedDictionary(Of String, SimpleItem) = Nothing
        Dim actualPosicion As Integer = -1
        Dim actualItem As SimpleItem = Nothing

        actualPosicion = -1
        ' Keyed by display text, so the reports are listed in alphabetical order of their
        ' localized names. Two names with the same text would make Add throw.
        lsItems = New SortedDictionary(Of String, RalvoNia.SimpleItem)

        lsItems.Add(TomarTexto(66609), New SimpleItem(66609, TomarTexto(66609), 0, enReporte.EntidadesSumarial))
        lsItems.Add(TomarTexto(66610), New SimpleItem(66610, TomarTexto(66610), 0, enReporte.EntidadesDetallado))

        cboReportesTesoreria.BeginUpdate()
        cboReportesTesoreria.Clear()

        ' AgregarItem returns the index of the new item. Only the index of the item whose tag
        ' equals _actualReporte is kept, so it can be selected after EndUpdate.
        For Each actualItem In lsItems.Values
            If CInt(actualItem.ItemTag) = _actualReporte Then
                actualPosicion = cboReportesTesoreria.AgregarItem(actualItem)
            Else
                cboReportesTesoreria.AgregarItem(actualItem)
            End If
        Next

        cboReportesTesoreria.EndUpdate()
        ' If no tag matched, actualPosicion is still -1 when it is assigned.
        cboReportesTesoreria.SelectedIndex = actualPosicion
    End Sub

    Private Sub InicializarOrientacion()
        cboOrientacion.BeginUpdate()
        cboOrientacion.Clear()
        'Reporte-Tipo
        cboOrientacion.AgregarItem(New SimpleItem(66606, TomarTexto(66606), 0, False))
        ' The item tags are the Boolean later passed on as bEsVertical: the first item carries
        ' False and the second True. Index 0 makes False the default.
        cboOrientacion.AgregarItem(New SimpleItem(66607, TomarTexto(66607), 1, True))

        cboOrientacion.EndUpdate()
        cboOrientacion.SelectedIndex = 0
    End Sub

    Private Sub InicializarSaldoNegativo()
        cboColoresNegativos.BeginUpdate()
        cboColoresNegativos.Clear()
        'Reporte-Tipo
        cboColoresNegativos.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(False), AyudaGeneral.ObtenerBooleanComoString(False), 0, False))
        ' Tags again go False then True. Index 0 gives False, which is passed to the worker as
        ' bColoresNegativos.
        cboColoresNegativos.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(True), AyudaGeneral.ObtenerBooleanComoString(True), 1, True))

        cboColoresNegativos.EndUpdate()
        cboColoresNegativos.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Prepares one initial/last date pair. It uses the selected company's range as bounds and the
    ''' first and last day of _tesoreriaPeriodo as starting values.
    ''' </summary>
    Private Sub InicializarCalendariosInicialUltimoDefaulte( _
                    ByVal dtpFechaInicalTarget As MimeNix.GTComboBoxCalendario, _
                    ByVal dtpFechaUltimoTarget As MimeNix.GTComboBoxCalendario _
                                                            )
        Dim empresaSeleccionada As AlroVio.EmpresaSeleccionada = Nothing

        empresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada

        ' Both pickers share the same bounds, from FechaSaldoInicial to
        ' FechaUltimoPeriodoPosibleUltimoDia, so they accept the same range.
        dtpFechaInicalTarget.Initialize(Me._tesoreriaPeriodo.FechaPeriodoInicialDia, empresaSeleccionada.FechaSaldoInicial, empresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)
        dtpFechaUltimoTarget.Initialize(Me._tesoreriaPeriodo.FechaPeriodoUltimoDia, empresaSeleccionada.FechaSaldoInicial, empresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)

        dtpFechaInicalTarget.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.CalendarioInicial
        ' Each picker gets its role and a reference to the other, so the pairing is set on both
        ' sides.
        dtpFechaInicalTarget.CalendarioRelacionado = dtpFechaUltimoTarget

        dtpFechaUltimoTarget.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.CalendarioUltimo
        dtpFechaUltimoTarget.CalendarioRelacionado = dtpFechaInicalTarget
    End Sub

    ''' <summary>
    ''' Lists every entity type, all checked. Each item is labelled with the text for its language
    ''' id and carries IdentidadTipo as its third argument.
    ''' </summary>
    Private Sub InicializarEntidadTipo(ByVal cbcTarget As MimeNix.GTComboBoxCheck)
        Dim lsEntidadTipos As EntidadTipoCollection = Nothing
        Dim entidadTipo As EntidadTipoEntity = Nothing

        'buscar entidad tipo.
        lsEntidadTipos = SoporteEntidadTipo.ObtenerEntidadTipo()

        cbcTarget.NingunItemSeleccionadoText = "(" & TomarTexto(17002) & ")"
        cbcTarget.NroItemsMostrar = 8

        'Llevar los item
        cbcTarget.BeginUpdate()
        cbcTarget.Clear()
        ' Turns on the all-items entry. When that entry is selected, ManejarCrear* passes Nothing
        ' instead of the checked list.
        cbcTarget.ItemTodosMostrar = True
        For Each entidadTipo In lsEntidadTipos
            ' Every type starts checked. Because of that, LlevarEntidad is first called with both
            ' banks and cash boxes.
            cbcTarget.AgregarItem(New RalvoNia.SimpleItemCheckList(entidadTipo.IdidiomaEntidadTipo, TomarTexto(entidadTipo.IdidiomaEntidadTipo), entidadTipo.IdentidadTipo, True))
        Next
        cbcTarget.EndUpdate()
    End Sub

    ''' <summary>
    ''' Refills an entity check list with banks, cash boxes or both, depending on which types are
    ''' wanted, or empties and disables it when neither is. With bMantenerSeleccionada the earlier
    ''' ticks carry over the refill; otherwise every entity starts checked.
    ''' </summary>
    Private Sub LlevarEntidad(ByVal cbcTarget As MimeNix.GTComboBoxCheck, _
                              ByVal bPresentarBancos As Boolean, _
                              ByVal bPresentarCajas As Boolean, _
                              ByVal bMantenerSeleccionada As Boolean _
                             )
        Dim lsEntidades As EntidadCollection = Nothing
        Dim lsIdentidadSeleccionadas As List(Of Integer) = Nothing
        Dim itemNombre As String
        Dim itemTarget As SimpleItemCheckList
        Dim entidadBanco As EntidadEntity
        Dim entidadCaja As EntidadEntity

        ' The ItemID of each checked item is collected before Clear wipes the list. Each new
        ' entity is later matched by its Identidad against these ids.
        If bMantenerSeleccionada Then
            lsIdentidadSeleccionadas = New List(Of Integer)
            For Each itemTarget In cbcTarget.CheckedItems
                lsIdentidadSeleccionadas.Add(itemTarget.ItemID)
            Next
        End If

        itemNombre = String.Empty

        ' With either kind wanted, the list is rebuilt, enabled and made required, with banks
        ' listed before cash boxes. With neither, the Else branch leaves fixed bracketed text and
        ' no items.
        If bPresentarBancos Or bPresentarCajas Then
            cbcTarget.NingunItemSeleccionadoText = "(" & TomarTexto(17002) & ")"
            cbcTarget.NroItemsMostrar = 8

            'Llevar los item
            cbcTarget.BeginUpdate()
            cbcTarget.Clear()
            cbcTarget.ItemTodosMostrar = True

            'Bancos-----------------------------------------------------------------
            If bPresentarBancos Then
                ' Banks of the selected company only. The call is repeated below for cash boxes,
                ' so each kind costs one query.
                lsEntidades = SoporteEntidades.ObtenerEntidades(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                                                enDBEntidadTipo.BancoTesoreria, _
                                                                True, _
                                                                True _
                                                               )
                ' Inactive entities stay in the list, but their names are wrapped in square
                ' brackets.
                For Each entidadBanco In lsEntidades
                    If entidadBanco.EsActivoEntidad = True Then
                        itemNombre = entidadBanco.NombreEntidad
                    Else
                        itemNombre = "[" & entidadBanco.NombreEntidad & "]"
                    End If
                    If bMantenerSeleccionada Then
                        ' An entity comes back checked only if its Identidad was among the
                        ' collected ids, so ticks on entities that are still offered are kept.
                        cbcTarget.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, itemNombre, entidadBanco.Identidad, lsIdentidadSeleccionadas.Contains(entidadBanco.Identidad), entidadBanco))
                    Else
                        cbcTarget.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, itemNombre, entidadBanco.Identidad, True, entidadBanco))
                    End If
                Next
            End If

            'Cajas------------------------------------------------------------------
            If bPresentarCajas Then
                lsEntidades = SoporteEntidades.ObtenerEntidades(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                                                enDBEntidadTipo.CajaTesoreria, _
                                                                True, _
                                                                True _
                                                               )
                For Each entidadCaja In lsEntidades
                    If entidadCaja.EsActivoEntidad = True Then
                        itemNombre = entidadCaja.NombreEntidad
                    Else
                        itemNombre = "[" & entidadCaja.NombreEntidad & "]"
                    End If
                    If bMantenerSeleccionada Then
                        cbcTarget.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, itemNombre, entidadCaja.Identidad, lsIdentidadSeleccionadas.Contains(entidadCaja.Identidad), entidadCaja))
                    Else
                        cbcTarget.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, itemNombre, entidadCaja.Identidad, True, entidadCaja))
                    End If
                Next
            End If

            cbcTarget.EndUpdate()
            ' Text display and enabling are restored here, because the Else branch turns both off.
            cbcTarget.MostrarTextoDinamicamente = True
            cbcTarget.Enabled = True

            'Validacion
            CampoValidacionEsRequeridoLlevar(cbcTarget, True)

            'Titulo
            DirectCast(cbcTarget.Parent, MimeNix.DALNENIAPanelDoubleBuffered).PanelBackgroundPaint.LlevarTextoTitulo(cbcTarget, True)
        Else
            'SoloStaticText
            cbcTarget.Text = "[" & TomarTexto(10028) & "]"
            ' Shows a single line for the fixed text, since the list has no items to drop down.
            cbcTarget.NroItemsMostrar = 1

            'Llevar los item
            cbcTarget.BeginUpdate()
            cbcTarget.Clear()
            cbcTarget.ItemTodosMostrar = False
            cbcTarget.EndUpdate()
            ' The list is disabled, so it is also made not required and its error is cleared
            ' below; otherwise Validar could fail on a field the user cannot change.
            cbcTarget.Enabled = False
            cbcTarget.MostrarTextoDinamicamente = False

            'Validacion
            CampoValidacionEsRequeridoLlevar(cbcTarget, False)
            CampoValidacionSetError(cbcTarget, String.Empty)

            'Titulo
            DirectCast(cbcTarget.Parent, MimeNix.DALNENIAPanelDoubleBuffered).PanelBackgroundPaint.LlevarTextoTitulo(cbcTarget, False)
        End If

        ' Invalidates the form so the title change made through the panel painter is redrawn.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Always adds the False item first and the True item second. bDefaulte only decides which
    ''' index is selected; with False, index 0 is selected.
    ''' </summary>
    Private Sub InicializarBoolean(ByVal cboTarget As MimeNix.GTComboBoxDropDownList, _
                                   ByVal bDefaulte As Boolean _
                                  )
        Dim indexSeleccion As Integer = -1

        cboTarget.NroItemsMostrar = 8
        'Combo, presentar los items
        cboTarget.BeginUpdate()
        cboTarget.Clear()
        ' AgregarItem returns the index that is then selected, so the chosen default does not
        ' depend on item order.
        If bDefaulte = True Then
            cboTarget.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(False), AyudaGeneral.ObtenerBooleanComoString(False), 0, False))
            indexSeleccion = cboTarget.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(True), AyudaGeneral.ObtenerBooleanComoString(True), 1, True))
        Else
            indexSeleccion = cboTarget.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(False), AyudaGeneral.ObtenerBooleanComoString(False), 0, False))
            cboTarget.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(True), AyudaGeneral.ObtenerBooleanComoString(True), 1, True))
        End If
        cboTarget.EndUpdate()

        'Item seleccionado
        cboTarget.SelectedIndex = indexSeleccion
    End Sub

#Region "Inicializacion-Controles-Entidades-Sumarial"
    ''' <summary>
    ''' Fills every control of the summary panel on first display. The cursor is restored in
    ''' Finally. EsInicializado is set after the Try block, so if a load throws the flag stays False
    ''' and the next display tries again.
    ''' </summary>
    Private Sub InicializarEntidadesSumarial()
        Try
            Me.Cursor = Cursors.WaitCursor

            InicializarEntidadesSumarialPeriodo()

            InicializarEntidadesSumarialClientes()
            InicializarEntidadesSumarialProveedores()

            InicializarCalendariosInicialUltimoDefaulte(Me.dtpEntidadesSumarialFechaInicial, Me.dtpEntidadesSumarialFechaUltimo)
            InicializarEntidadTipo(Me.cbcEntidadesSumarialEntidadTipo)
            ' The new entity list gets both banks and cash boxes, every one checked, to match the
            ' all-checked type list. There are no earlier ticks to keep.
            LlevarEntidad(Me.cbcEntidadesSumarialEntidad, True, True, False)

            'cliente-proveedor
            Me.cbcEntidadesSumarialClientes.Tag = Me.cbcEntidadesSumarialProveedores
            ' Tag links each list to its partner and Tag2 to the panel. The client and provider
            ' handlers cast these back, so both must be set before those handlers run.
            Me.cbcEntidadesSumarialClientes.Tag2 = panEntidadesSumarial
            Me.cbcEntidadesSumarialProveedores.Tag = Me.cbcEntidadesSumarialClientes
            Me.cbcEntidadesSumarialProveedores.Tag2 = panEntidadesSumarial
            'Entidad
            Me.cbcEntidadesSumarialEntidadTipo.Tag = Me.cbcEntidadesSumarialEntidad
        Finally
            Me.Cursor = Cursors.Default
        End Try

        Me.panEntidadesSumarial.EsInicializado = True
    End Sub

    ''' <summary>
    ''' Builds the period combo: a general item first, then one item per yearly period of the
    ''' company. The period starting on _tesoreriaPeriodo's first day is preselected.
    ''' </summary>
    Private Sub InicializarEntidadesSumarialPeriodo()
        Dim empresaTarget As EmpresaEntity = Nothing
        Dim fechaPeriodoInicial As Date
        Dim fechaTemporal As Date = Nothing
        Dim fechaSalidoInicial As Date = Nothing
        Dim empresaSeleccionada As AlroVio.EmpresaSeleccionada = Nothing
        Dim cantHistorico As Integer = -1
        Dim cantHastaPeriodo As Integer = -1
        Dim periodo As String = String.Empty
        Dim itemEnumerador As Integer = -1
        Dim itemAgregada As Integer = -1

        'Inicializar
        cboEntidadesSumarialPeriodo.BeginUpdate()
        cboEntidadesSumarialPeriodo.Clear()

        'Varias
        empresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        empresaTarget = SistemaPreferencias.EmpresaSeleccionada.Empresa
        cantHistorico = empresaTarget.PeriodosHistoricosEmpresa
        cantHastaPeriodo = empresaTarget.PeriodosEnEstudioEmpresa

        fechaPeriodoInicial = empresaTarget.FechaPeriodoInicialEmpresa

        'Definir el periodo: Todo
        cboEntidadesSumarialPeriodo.AgregarItem(New SimpleItem(10036, TomarTexto(10036), itemEnumerador, fechaTemporal, True))

        ' Offsets run from -cantHistorico to cantHastaPeriodo, and offset 0 is the period
        ' containing today. The general item added just before was built while itemEnumerador was
        ' still -1 and fechaTemporal still the default Date, and it alone passes True as its last
        ' argument.
        For itemEnumerador = -cantHistorico To cantHastaPeriodo
            'Calcular el ano de acuerdo al periodo inicial.
            If (fechaPeriodoInicial.Month < Date.Today.Month) Or (fechaPeriodoInicial.Month = Date.Today.Month And fechaPeriodoInicial.Day <= Date.Today.Day) Then
                ' Today is on or after this year's start day, so offset 0 starts in the current
                ' year. Example: start month 4 day 1 and today in month 6 gives offset 0 at month
                ' 4 day 1 of this year. If today were in month 2, the Else branch would move every
                ' period back one year.
                fechaTemporal = New Date(Date.Today.Year + itemEnumerador, fechaPeriodoInicial.Month, fechaPeriodoInicial.Day)
            Else
                fechaTemporal = New Date(Date.Today.Year + itemEnumerador - 1, fechaPeriodoInicial.Month, fechaPeriodoInicial.Day)
            End If

            ' Last day of the period: one year later, minus a day. A start of month 4 day 1 ends
            ' on month 3 day 31 of the next year.
            fechaSalidoInicial = fechaTemporal.AddYears(1).AddDays(-1)

            'Mayor que saldo inicial
            If fechaSalidoInicial > empresaSeleccionada.FechaSaldoInicial Then
                ' Periods ending on or before the company's FechaSaldoInicial are skipped, so the
                ' list can have fewer items than offsets.
                periodo = ObtenerPeriodoPresentacionLargo(fechaTemporal)

                If fechaTemporal = Me._tesoreriaPeriodo.FechaPeriodoInicialDia Then
                    ' Keeps the index of the period that starts on _tesoreriaPeriodo's first day.
                    itemAgregada = cboEntidadesSumarialPeriodo.AgregarItem(New SimpleItem(-1, periodo, itemEnumerador, fechaTemporal, False))
                Else
                    cboEntidadesSumarialPeriodo.AgregarItem(New SimpleItem(-1, periodo, itemEnumerador, fechaTemporal, False))
                End If
            End If
        Next

        cboEntidadesSumarialPeriodo.EndUpdate()

        ' If no period matched, the combo stays without a selection after Clear.
        If itemAgregada > -1 Then
            cboEntidadesSumarialPeriodo.SelectedIndex = itemAgregada
        End If
    End Sub

    ''' <summary>
    ''' Fills the client list of the summary panel for the selected company, every item checked.
    ''' </summary>
    Private Sub InicializarEntidadesSumarialClientes()
        Dim lsClientes As ClienteCollection = Nothing
        Dim cliente As ClienteEntity = Nothing

        cbcEntidadesSumarialClientes.NingunItemSeleccionadoText = "(" & TomarTexto(17002) & ")"
        cbcEntidadesSumarialClientes.NroItemsMostrar = 8

        'Llevar los item
        cbcEntidadesSumarialClientes.BeginUpdate()
        cbcEntidadesSumarialClientes.Clear()
        cbcEntidadesSumarialClientes.ItemTodosMostrar = True
        lsClientes = SoporteClientes.ObtenerClientes(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        ' A bracketed extra item with tag -99 goes first, ahead of the company's clients. Because
        ' everything starts checked, the client list is the required side when the panel first
        ' appears.
        cbcEntidadesSumarialClientes.AgregarItem(New RalvoNia.SimpleItemCheckList(36600, "[" & TomarTexto(36600) & "]", -99, True))
        For Each cliente In lsClientes
            cbcEntidadesSumarialClientes.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, cliente.NombreCliente, cliente.Idcliente, True))
        Next
        cbcEntidadesSumarialClientes.EndUpdate()
    End Sub

    ''' <summary>
    ''' Same as the client list, for providers, with its own bracketed first item.
    ''' </summary>
    Private Sub InicializarEntidadesSumarialProveedores()
        Dim lsProveedores As ProveedorCollection = Nothing
        Dim proveedor As ProveedorEntity = Nothing

        cbcEntidadesSumarialProveedores.NingunItemSeleccionadoText = "(" & TomarTexto(17002) & ")"
        cbcEntidadesSumarialProveedores.NroItemsMostrar = 8

        'Llevar los item
        cbcEntidadesSumarialProveedores.BeginUpdate()
        cbcEntidadesSumarialProveedores.Clear()
        cbcEntidadesSumarialProveedores.ItemTodosMostrar = True
        lsProveedores = SoporteProveedores.ObtenerProveedores(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
        ' Like the client list, every provider starts checked, so both lists have ticks at first
        ' display.
        cbcEntidadesSumarialProveedores.AgregarItem(New RalvoNia.SimpleItemCheckList(62600, "[" & TomarTexto(62600) & "]", -99, True))
        For Each proveedor In lsProveedores
            cbcEntidadesSumarialProveedores.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, proveedor.NombreProveedor, proveedor.Idproveedor, True))
        Next
        cbcEntidadesSumarialProveedores.EndUpdate()
    End Sub

    ''' <summary>
    ''' Re-lays out the summary panel after a period change. When the selected item's ItemTag2 is
    ''' true, the date pickers appear with titles and the lists move down one row; otherwise they
    ''' hide. Panel height, the shared combos and form height follow.
    ''' </summary>
    Private Sub LlevarEntidadesSumarialPeriodo()
        Dim anchoHorizontalDistanciaTitulo As Integer = -1
        Dim incrementoVertical As Integer = -1
        Dim incrementoVerticalConTitulo As Integer = -1
        Dim alturaBoton As Integer = -1
        Dim alturaCampo As Integer = -1

        Dim espacioEntreControlHorizontalTarget As Integer = -1
        '--------------------

        anchoHorizontalDistanciaTitulo = DorraVik.SchemaFuente.PantallaBorde
        incrementoVertical = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        alturaBoton = DorraVik.SchemaFuente.BotoneHeight
        incrementoVerticalConTitulo = DorraVik.SchemaFuente.CampoDistanciaATitulo
        alturaCampo = DorraVik.SchemaFuente.CampoTamano


        'Visibles
        If CBool(cboEntidadesSumarialPeriodo.SelectedItem.ItemTag2) Then
            dtpEntidadesSumarialFechaInicial.Visible = True
            dtpEntidadesSumarialFechaUltimo.Visible = True
            'Titulo
            Me.panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesSumarialFechaInicial, TomarTexto(12010), False)
            Me.panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesSumarialFechaUltimo, TomarTexto(12011), False)
            ' Two rows sit above the clients: the period row and the date row. With a title offset
            ' of 20 and a row step of 45, clients move to 20 + 90 = 110 instead of 20 + 45 = 65.
            espacioEntreControlHorizontalTarget = incrementoVerticalConTitulo + incrementoVertical * 2
        Else
            dtpEntidadesSumarialFechaInicial.Visible = False
            dtpEntidadesSumarialFechaUltimo.Visible = False
            'Titulo
            Me.panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesSumarialFechaInicial, String.Empty, False)
            Me.panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesSumarialFechaUltimo, String.Empty, False)
            ' Without dates this matches the place InicializarControlesPosicion gave the client
            ' list, so hiding the dates restores the original layout.
            espacioEntreControlHorizontalTarget = incrementoVerticalConTitulo + incrementoVertical
        End If

        'Ubicar los controles
        cbcEntidadesSumarialClientes.Top = espacioEntreControlHorizontalTarget
        ' Each later list keeps one row step below the clients, so moving the clients moves them
        ' all.
        cbcEntidadesSumarialProveedores.Top = espacioEntreControlHorizontalTarget + incrementoVertical
        cbcEntidadesSumarialEntidadTipo.Top = espacioEntreControlHorizontalTarget + incrementoVertical * 2
        cbcEntidadesSumarialEntidad.Top = espacioEntreControlHorizontalTarget + incrementoVertical * 2

        'Ajustar tamano de panel
        Me.panEntidadesSumarial.Height = Me.cbcEntidadesSumarialEntidad.Top + Me.cbcEntidadesSumarialEntidad.Height

        'Ubicar los controles
        cboOrientacion.Top = Me._panActual.Top + Me._panActual.Height + (incrementoVertical - alturaCampo)
        ' Placed below _panActual, leaving a gap of one row step minus a field height between the
        ' panel bottom and the combo top.
        cboColoresNegativos.Top = Me._panActual.Top + Me._panActual.Height + (incrementoVertical - alturaCampo)

        ' Example: combos at 300 with height 24, buttons 30 and border 10 gives 300 + 24 + 30 + 30
        ' = 384.
        Me.Height = Me.cboOrientacion.Top + Me.cboOrientacion.Height + alturaBoton + anchoHorizontalDistanciaTitulo * 3
        Me.Invalidate()
    End Sub

#End Region

#Region "Inicializacion-Controles-Entidades-Detallado"
    ''' <summary>
    ''' Same steps as InicializarEntidadesSumarial, plus view type and chart flag. It runs on the
    ''' first switch to this report, after construction, so handlers guarded by EsInitializado are
    ''' no longer held back while it fills the lists.
    ''' </summary>
    Private Sub InicializarEntidadesDetallado()
        Try
            Me.Cursor = Cursors.WaitCursor

            InicializarEntidadesDetalladoPeriodo()

            InicializarEntidadesDetalladoClientes()
            InicializarEntidadesDetalladoProveedores()

            InicializarCalendariosInicialUltimoDefaulte(Me.dtpEntidadesDetalladoFechaInicial, Me.dtpEntidadesDetalladoFechaUltimo)
            InicializarEntidadTipo(Me.cbcEntidadesDetalladoEntidadTipo)
            LlevarEntidad(Me.cbcEntidadesDetalladoEntidad, True, True, False)
            ' The view combo needs _inicialEscritorioView, which the constructor stored before any
            ' panel was filled.
            InicializarEntidadesDetalladoVistaTipo()
            ' The chart flag defaults to the False item.
            InicializarBoolean(Me.cboEntidadesDetalladoIncluyeChart, False)

            'cliente-proveedor
            Me.cbcEntidadesDetalladoClientes.Tag = Me.cbcEntidadesDetalladoProveedores
            Me.cbcEntidadesDetalladoClientes.Tag2 = panEntidadesDetallado
            Me.cbcEntidadesDetalladoProveedores.Tag = Me.cbcEntidadesDetalladoClientes
            Me.cbcEntidadesDetalladoProveedores.Tag2 = panEntidadesDetallado
            'Entidad
            Me.cbcEntidadesDetalladoEntidadTipo.Tag = Me.cbcEntidadesDetalladoEntidad
        Finally
            Me.Cursor = Cursors.Default
        End Try

        ' Set only after every fill succeeded. If any step throws,
        ' ManejarMostrarReporteEntidadesDetallado retries on the next switch.
        Me.panEntidadesDetallado.EsInicializado = True
    End Sub

    ''' <summary>
    ''' Builds the same yearly periods as the summary panel. The two combos are filled separately
    ''' and each keeps its own selection.
    ''' </summary>
    Private Sub InicializarEntidadesDetalladoPeriodo()
        Dim empresaTarget As EmpresaEntity = Nothing
        Dim fechaPeriodoInicial As Date
        Dim fechaTemporal As Date = Nothing
        Dim fechaSalidoInicial As Date = Nothing
        Dim empresaSeleccionada As AlroVio.EmpresaSeleccionada = Nothing
        Dim cantHistorico As Integer = -1
        Dim cantHastaPeriodo As Integer = -1
        Dim periodo As String = String.Empty
        Dim itemEnumerador As Integer = -1
        Dim itemAgregada As Integer = -1

        'Inicializar
        cboEntidadesDetalladoPeriodo.BeginUpdate()
        cboEntidadesDetalladoPeriodo.Clear()

        'Varias
        empresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        empresaTarget = SistemaPreferencias.EmpresaSeleccionada.Empresa
        cantHistorico = empresaTarget.PeriodosHistoricosEmpresa
        cantHastaPeriodo = empresaTarget.PeriodosEnEstudioEmpresa

        fechaPeriodoInicial = empresaTarget.FechaPeriodoInicialEmpresa

        'Definir el periodo: Todo
        cboEntidadesDetalladoPeriodo.AgregarItem(New SimpleItem(10036, TomarTexto(10036), itemEnumerador, fechaTemporal, True))

        For itemEnumerador = -cantHistorico To cantHastaPeriodo
            'Calcular el ano de acuerdo al periodo inicial.
            If (fechaPeriodoInicial.Month < Date.Today.Month) Or (fechaPeriodoInicial.Month = Date.Today.Month And fechaPeriodoInicial.Day <= Date.Today.Day) Then
                fechaTemporal = New Date(Date.Today.Year + itemEnumerador, fechaPeriodoInicial.Month, fechaPeriodoInicial.Day)
            Else
                fechaTemporal = New Date(Date.Today.Year + itemEnumerador - 1, fechaPeriodoInicial.Month, fechaPeriodoInicial.Day)
            End If

            fechaSalidoInicial = fechaTemporal.AddYears(1).AddDays(-1)

            'Mayor que saldo inicial
            If fechaSalidoInicial > empresaSeleccionada.FechaSaldoInicial Then
                periodo = ObtenerPeriodoPresentacionLargo(fechaTemporal)

                If fechaTemporal = Me._tesoreriaPeriodo.FechaPeriodoInicialDia Then
                    itemAgregada = cboEntidadesDetalladoPeriodo.AgregarItem(New SimpleItem(-1, periodo, itemEnumerador, fechaTemporal, False))
                Else
                    cboEntidadesDetalladoPeriodo.AgregarItem(New SimpleItem(-1, periodo, itemEnumerador, fechaTemporal, False))
                End If
            End If
        Next

        cboEntidadesDetalladoPeriodo.EndUpdate()

        If itemAgregada > -1 Then
            cboEntidadesDetalladoPeriodo.SelectedIndex = itemAgregada
        End If
    End Sub

    ''' <summary>
    ''' Fills the detailed panel's client list the same way as the summary one. The two lists are
    ''' separate controls with separate ticks.
    ''' </summary>
    Private Sub InicializarEntidadesDetalladoClientes()
        Dim lsClientes As ClienteCollection = Nothing
        Dim cliente As ClienteEntity = Nothing

        cbcEntidadesDetalladoClientes.NingunItemSeleccionadoText = "(" & TomarTexto(17002) & ")"
        cbcEntidadesDetalladoClientes.NroItemsMostrar = 8

        'Llevar los item
        cbcEntidadesDetalladoClientes.BeginUpdate()
        cbcEntidadesDetalladoClientes.Clear()
        cbcEntidadesDetalladoClientes.ItemTodosMostrar = True
        lsClientes = SoporteClientes.ObtenerClientes(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        cbcEntidadesDetalladoClientes.AgregarItem(New RalvoNia.SimpleItemCheckList(36600, "[" & TomarTexto(36600) & "]", -99, True))
        For Each cliente In lsClientes
            cbcEntidadesDetalladoClientes.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, cliente.NombreCliente, cliente.Idcliente, True))
        Next
        cbcEntidadesDetalladoClientes.EndUpdate()
    End Sub

    ''' <summary>
    ''' Fills the detailed panel's provider list, mirroring the summary panel.
    ''' </summary>
    Private Sub InicializarEntidadesDetalladoProveedores()
        Dim lsProveedores As ProveedorCollection = Nothing
        Dim proveedor As ProveedorEntity = Nothing

        cbcEntidadesDetalladoProveedores.NingunItemSeleccionadoText = "(" & TomarTexto(17002) & ")"
        cbcEntidadesDetalladoProveedores.NroItemsMostrar = 8

        'Llevar los item
        cbcEntidadesDetalladoProveedores.BeginUpdate()
        cbcEntidadesDetalladoProveedores.Clear()
        cbcEntidadesDetalladoProveedores.ItemTodosMostrar = True
        lsProveedores = SoporteProveedores.ObtenerProveedores(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
        cbcEntidadesDetalladoProveedores.AgregarItem(New RalvoNia.SimpleItemCheckList(62600, "[" & TomarTexto(62600) & "]", -99, True))
        For Each proveedor In lsProveedores
            cbcEntidadesDetalladoProveedores.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, proveedor.NombreProveedor, proveedor.Idproveedor, True))
        Next
        cbcEntidadesDetalladoProveedores.EndUpdate()
    End Sub

    ''' <summary>
    ''' Re-lays out the detailed panel after a period change, like LlevarEntidadesSumarialPeriodo,
    ''' with one extra row to move.
    ''' </summary>
    Private Sub LlevarEntidadesDetalladoPeriodo()
        Dim anchoHorizontalDistanciaTitulo As Integer = -1
        Dim incrementoVertical As Integer = -1
        Dim incrementoVerticalConTitulo As Integer = -1
        Dim alturaBoton As Integer = -1
        Dim alturaCampo As Integer = -1

        Dim espacioEntreControlHorizontalTarget As Integer = -1
        '--------------------

        anchoHorizontalDistanciaTitulo = DorraVik.SchemaFuente.PantallaBorde
        incrementoVertical = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        alturaBoton = DorraVik.SchemaFuente.BotoneHeight
        incrementoVerticalConTitulo = DorraVik.SchemaFuente.CampoDistanciaATitulo
        alturaCampo = DorraVik.SchemaFuente.CampoTamano

        'Visibles
        If CBool(cboEntidadesDetalladoPeriodo.SelectedItem.ItemTag2) Then
            dtpEntidadesDetalladoFechaInicial.Visible = True
            dtpEntidadesDetalladoFechaUltimo.Visible = True
            'Titulo
            Me.panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesDetalladoFechaInicial, TomarTexto(12010), False)
            Me.panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesDetalladoFechaUltimo, TomarTexto(12011), False)
            espacioEntreControlHorizontalTarget = incrementoVerticalConTitulo + incrementoVertical * 2
        Else
            dtpEntidadesDetalladoFechaInicial.Visible = False
            dtpEntidadesDetalladoFechaUltimo.Visible = False
            'Titulo
            Me.panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesDetalladoFechaInicial, String.Empty, False)
            Me.panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesDetalladoFechaUltimo, String.Empty, False)
            espacioEntreControlHorizontalTarget = incrementoVerticalConTitulo + incrementoVertical
        End If

        'Ubicar los controles
        cbcEntidadesDetalladoClientes.Top = espacioEntreControlHorizontalTarget
        cbcEntidadesDetalladoProveedores.Top = espacioEntreControlHorizontalTarget + incrementoVertical
        cbcEntidadesDetalladoEntidadTipo.Top = espacioEntreControlHorizontalTarget + incrementoVertical * 2
        cbcEntidadesDetalladoEntidad.Top = espacioEntreControlHorizontalTarget + incrementoVertical * 2
        ' The row after entity type holds view type and chart flag, so this panel ends one row
        ' step lower.
        cboEntidadesDetalladoVistaTipo.Top = espacioEntreControlHorizontalTarget + incrementoVertical * 3
        cboEntidadesDetalladoIncluyeChart.Top = espacioEntreControlHorizontalTarget + incrementoVertical * 3

        'Ajustar tamano de panel
        Me.panEntidadesDetallado.Height = Me.cboEntidadesDetalladoIncluyeChart.Top + Me.cboEntidadesDetalladoIncluyeChart.Height

        'Ubicar los controles
        cboOrientacion.Top = Me._panActual.Top + Me._panActual.Height + (incrementoVertical - alturaCampo)
        ' LlevarActualReporte places the shared combos again after its show step, so whatever this
        ' computes on the first switch is replaced.
        cboColoresNegativos.Top = Me._panActual.Top + Me._panActual.Height + (incrementoVertical - alturaCampo)

        Me.Height = Me.cboOrientacion.Top + Me.cboOrientacion.Height + alturaBoton + anchoHorizontalDistanciaTitulo * 3
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Item tags follow enVistaTipo: 100 for the general item, then 3, 2 and 1. The item whose tag
    ''' matches _inicialEscritorioView is preselected.
    ''' </summary>
    Private Sub InicializarEntidadesDetalladoVistaTipo()
        Dim index As Integer = -1

        cboEntidadesDetalladoVistaTipo.BeginUpdate()
        cboEntidadesDetalladoVistaTipo.Clear()

        cboEntidadesDetalladoVistaTipo.AgregarItem(New SimpleItem(10037, TomarTexto(10037), 100))
        ' AgregarItem returns the index of the item being added, so only the matching branch
        ' records it.
        If Me._inicialEscritorioView = enVistaTipo.Diarios Then
            index = cboEntidadesDetalladoVistaTipo.AgregarItem(New SimpleItem(10900, TomarTexto(10900), 3))
        Else
            cboEntidadesDetalladoVistaTipo.AgregarItem(New SimpleItem(10900, TomarTexto(10900), 3))
        End If
        If Me._inicialEscritorioView = enVistaTipo.Semanales Then
            index = cboEntidadesDetalladoVistaTipo.AgregarItem(New SimpleItem(10901, TomarTexto(10901), 2))
        Else
            cboEntidadesDetalladoVistaTipo.AgregarItem(New SimpleItem(10901, TomarTexto(10901), 2))
        End If
        If Me._inicialEscritorioView = enVistaTipo.Meses Then
            index = cboEntidadesDetalladoVistaTipo.AgregarItem(New SimpleItem(10903, TomarTexto(10903), 1))
        Else
            cboEntidadesDetalladoVistaTipo.AgregarItem(New SimpleItem(10903, TomarTexto(10903), 1))
        End If
        cboEntidadesDetalladoVistaTipo.EndUpdate()

        If index >= 0 Then
            cboEntidadesDetalladoVistaTipo.SelectedIndex = index
        Else
            cboEntidadesDetalladoVistaTipo.SelectedIndex = 0
        End If
    End Sub
#End Region


#End Region

#Region "Eventos-Pantalla"

    ''' <summary>
    ''' The item's ItemTag holds the enReporte value set in InicializarReportesTesoreria.
    ''' </summary>
    Private Sub _cboReportesTesoreriaOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
        If Me.EsInitializado Then LlevarActualReporte(item.ItemTag)
    End Sub

    ''' <summary>
    ''' Works out from the checked types whether banks and/or cash boxes are wanted, then refills
    ''' the linked entity list kept in sender.Tag, keeping ticks on entities that are still offered.
    ''' </summary>
    Private Sub _cbcEntidadTipoOnItemCheck(ByVal sender As MimeNix.GTComboBoxCheck, ByVal item As RalvoNia.SimpleItemCheckList)
        Dim esBanco As Boolean = False
        Dim esCaja As Boolean = False
        Dim itemTarget As SimpleItemCheckList

        If Me.EsInitializado Then
            ' Each checked item's ItemID is compared with the two enDBEntidadTipo values; any
            ' other checked type changes neither flag.
            For Each itemTarget In sender.CheckedItems
                Select Case itemTarget.ItemID
                    Case enDBEntidadTipo.BancoTesoreria
                        esBanco = True
                    Case enDBEntidadTipo.CajaTesoreria
                        esCaja = True
                End Select
            Next

            ' If neither flag is set, LlevarEntidad empties and disables the entity list and
            ' clears its required flag.
            LlevarEntidad(CType(sender.Tag, MimeNix.GTComboBoxCheck), esBanco, esCaja, True)
        End If
    End Sub

    ''' <summary>
    ''' Only re-lays out. The selected period item itself is read later by
    ''' ManejarCrearReporteEntidadesSumarial.
    ''' </summary>
    Private Sub _cboEntidadesSumarialPeriodoOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
        If Me.EsInitializado Then
            LlevarEntidadesSumarialPeriodo()
        End If
    End Sub

    Private Sub _cboEntidadesDetalladoPeriodoOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
        If Me.EsInitializado Then
            LlevarEntidadesDetalladoPeriodo()
        End If
    End Sub

    ''' <summary>
    ''' After every check exactly one of the two lists is required. Providers are required only when
    ''' they have ticks and clients have none; clients are required in the other three cases.
    ''' Example: clients empty and two providers ticked makes providers required; both empty makes
    ''' clients required.
    ''' </summary>
    Private Sub _cbcClientesOnItemCheck(ByVal sender As MimeNix.GTComboBoxCheck, ByVal item As RalvoNia.SimpleItemCheckList)
        Dim clienteTieneItems As Boolean = False
        Dim proveedorTieneItems As Boolean = False
        Dim cbcClientesTarget As MimeNix.GTComboBoxCheck = Nothing
        Dim cbcProveedoresTarget As MimeNix.GTComboBoxCheck = Nothing
        Dim panelTarget As MimeNix.DALNENIAPanelDoubleBuffered = Nothing

        cbcClientesTarget = sender
        ' Here sender.Tag is the provider list and Tag2 the panel. _cbcProveedoresOnItemCheck
        ' takes the same values with the roles swapped.
        cbcProveedoresTarget = sender.Tag
        panelTarget = sender.Tag2
        ' Or and And evaluate both sides, so both counts are read every time; with only two counts
        ' this makes no difference.
        clienteTieneItems = (cbcClientesTarget.CheckedItems.Count > 0 Or cbcProveedoresTarget.CheckedItems.Count = 0)
        proveedorTieneItems = (cbcProveedoresTarget.CheckedItems.Count > 0 And cbcClientesTarget.CheckedItems.Count = 0)

        CampoValidacionEsRequeridoLlevar(cbcClientesTarget, clienteTieneItems)
        CampoValidacionEsRequeridoLlevar(cbcProveedoresTarget, proveedorTieneItems)

        ' Each title call gets the same flag as the required state, so title and validation stay
        ' in step.
        panelTarget.PanelBackgroundPaint.LlevarTextoTitulo(cbcClientesTarget, clienteTieneItems)
        panelTarget.PanelBackgroundPaint.LlevarTextoTitulo(cbcProveedoresTarget, proveedorTieneItems)

        ' Refresh repaints the panel at once, so the title change shows while the list is still
        ' open.
        panelTarget.Refresh()
    End Sub

    ''' <summary>
    ''' Same rule as _cbcClientesOnItemCheck, reached from the provider side. Here Tag is the client
    ''' list.
    ''' </summary>
    Private Sub _cbcProveedoresOnItemCheck(ByVal sender As MimeNix.GTComboBoxCheck, ByVal item As RalvoNia.SimpleItemCheckList)
        Dim clienteTieneItems As Boolean = False
        Dim proveedorTieneItems As Boolean = False
        Dim cbcClientesTarget As MimeNix.GTComboBoxCheck = Nothing
        Dim cbcProveedoresTarget As MimeNix.GTComboBoxCheck = Nothing
        Dim panelTarget As MimeNix.DALNENIAPanelDoubleBuffered = Nothing

        cbcClientesTarget = sender.Tag
        cbcProveedoresTarget = sender
        panelTarget = sender.Tag2

        clienteTieneItems = (cbcClientesTarget.CheckedItems.Count > 0 Or cbcProveedoresTarget.CheckedItems.Count = 0)
        proveedorTieneItems = (cbcProveedoresTarget.CheckedItems.Count > 0 And cbcClientesTarget.CheckedItems.Count = 0)

        CampoValidacionEsRequeridoLlevar(cbcClientesTarget, clienteTieneItems)
        CampoValidacionEsRequeridoLlevar(cbcProveedoresTarget, proveedorTieneItems)

        panelTarget.PanelBackgroundPaint.LlevarTextoTitulo(cbcClientesTarget, clienteTieneItems)
        panelTarget.PanelBackgroundPaint.LlevarTextoTitulo(cbcProveedoresTarget, proveedorTieneItems)

        panelTarget.Refresh()
    End Sub

#End Region

#Region "Manejar-Cambio-Reporte"
    ''' <summary>
    ''' The new panel is shown before the old one is hidden, so _panActual already points at the new
    ''' panel when layout runs. On the constructor's call nuevoReporte equals _actualReporte, so
    ''' nothing is hidden.
    ''' </summary>
    Private Sub LlevarActualReporte(ByVal nuevoReporte As enReporte)
        Dim anchoHorizontalDistanciaTitulo As Integer = -1
        Dim alturaBoton As Integer = -1
        Dim incrementoVerticalConTituo As Integer = -1
        Dim anchoCampo As Integer = -1

        anchoHorizontalDistanciaTitulo = DorraVik.SchemaFuente.PantallaBorde
        alturaBoton = DorraVik.SchemaFuente.BotoneHeight
        incrementoVerticalConTituo = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        ' CampoTamano is read into anchoCampo and used as a height: the gap below the panel is one
        ' row step minus CampoTamano, the same offset LlevarEntidades*Periodo use.
        anchoCampo = DorraVik.SchemaFuente.CampoTamano

        'Manejar mostrar nuevo Reporte
        Select Case nuevoReporte
            Case enReporte.EntidadesSumarial
                ManejarMostrarReporteEntidadesSumarial()
            Case enReporte.EntidadesDetallado
                ManejarMostrarReporteEntidadesDetallado()
        End Select

        'Manejar ocultar ultimo reporte
        If nuevoReporte <> _actualReporte Then
            ' Hiding the old panel also drops its required flags and errors, so Validar only
            ' judges the visible panel.
            Select Case _actualReporte
                Case enReporte.EntidadesSumarial
                    ManejarOcultarReporteEntidadesSumarial()
                Case enReporte.EntidadesDetallado
                    ManejarOcultarReporteEntidadesDetallado()
            End Select
            ' _actualReporte changes only here, after the old panel has been hidden with the old
            ' value.
            _actualReporte = nuevoReporte
        End If

        'Ubicar los controles
        cboOrientacion.Top = Me._panActual.Top + Me._panActual.Height + (incrementoVerticalConTituo - anchoCampo)
        cboColoresNegativos.Top = Me._panActual.Top + Me._panActual.Height + (incrementoVerticalConTituo - anchoCampo)

        ' The form grows or shrinks with the current panel. A taller panel, such as the detailed
        ' one, pushes the combos and the bottom edge down by its extra height.
        Me.Height = Me.cboOrientacion.Top + Me.cboOrientacion.Height + alturaBoton + anchoHorizontalDistanciaTitulo * 3
        Me.Invalidate()
    End Sub

#Region "Mostrar-Ocultar"
    ''' <summary>
    ''' Fills the panel on first display, then rebuilds the required flags from the current ticks,
    ''' because ManejarOcultarReporteEntidadesSumarial cleared them when the panel was last hidden.
    ''' </summary>
    Private Sub ManejarMostrarReporteEntidadesSumarial()
        Dim clienteTieneItems As Boolean = False
        Dim proveedorTieneItems As Boolean = False

        'Inicializar pantalla
        If Not Me.panEntidadesSumarial.EsInicializado Then
            InicializarEntidadesSumarial()
        End If

        'Validar
        clienteTieneItems = (cbcEntidadesSumarialClientes.CheckedItems.Count > 0 Or cbcEntidadesSumarialProveedores.CheckedItems.Count = 0)
        proveedorTieneItems = (cbcEntidadesSumarialProveedores.CheckedItems.Count > 0 And cbcEntidadesSumarialClientes.CheckedItems.Count = 0)

        ' Period and entity type are always required while this panel is visible.
        CampoValidacionEsRequeridoLlevar(cboEntidadesSumarialPeriodo, True)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialClientes, clienteTieneItems)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialProveedores, proveedorTieneItems)

        Me.panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesSumarialClientes, clienteTieneItems)
        Me.panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesSumarialProveedores, proveedorTieneItems)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialEntidadTipo, True)
        ' The entity list is required only while at least one entity type is checked.
        ' LlevarEntidad also switches this flag when the types change.
        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialEntidad, (cbcEntidadesSumarialEntidadTipo.CheckedItems.Count > 0))

        'Presentar
        Me.panEntidadesSumarial.Visible = True
        ' Must be set here, because LlevarActualReporte reads _panActual right after this returns.
        _panActual = Me.panEntidadesSumarial
    End Sub

    ''' <summary>
    ''' Clears the flag and the error text together, so a hidden field shows no error mark and takes
    ''' no part in validation.
    ''' </summary>
    Private Sub ManejarOcultarReporteEntidadesSumarial()
        'Validar
        CampoValidacionEsRequeridoLlevar(cboEntidadesSumarialPeriodo, False)
        CampoValidacionSetError(cboEntidadesSumarialPeriodo, String.Empty)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialClientes, False)
        CampoValidacionSetError(cbcEntidadesSumarialClientes, String.Empty)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialProveedores, False)
        CampoValidacionSetError(cbcEntidadesSumarialProveedores, String.Empty)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialEntidadTipo, False)
        CampoValidacionSetError(cbcEntidadesSumarialEntidadTipo, String.Empty)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesSumarialEntidad, False)
        CampoValidacionSetError(cbcEntidadesSumarialEntidad, String.Empty)

        'Presentar
        Me.panEntidadesSumarial.Visible = False
    End Sub


    ''' <summary>
    ''' Same as ManejarMostrarReporteEntidadesSumarial, plus view type and chart flag, which are
    ''' always required while the panel is visible.
    ''' </summary>
    Private Sub ManejarMostrarReporteEntidadesDetallado()
        Dim clienteTieneItems As Boolean = False
        Dim proveedorTieneItems As Boolean = False

        'Inicializar pantalla
        If Not Me.panEntidadesDetallado.EsInicializado Then
            InicializarEntidadesDetallado()
        End If


        'Validar
        clienteTieneItems = (cbcEntidadesDetalladoClientes.CheckedItems.Count > 0 Or cbcEntidadesDetalladoProveedores.CheckedItems.Count = 0)
        proveedorTieneItems = (cbcEntidadesDetalladoProveedores.CheckedItems.Count > 0 And cbcEntidadesDetalladoClientes.CheckedItems.Count = 0)

        CampoValidacionEsRequeridoLlevar(cboEntidadesDetalladoPeriodo, True)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoClientes, clienteTieneItems)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoProveedores, proveedorTieneItems)

        Me.panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesDetalladoClientes, clienteTieneItems)
        Me.panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesDetalladoProveedores, proveedorTieneItems)

        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoEntidadTipo, True)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoEntidad, (cbcEntidadesDetalladoEntidadTipo.CheckedItems.Count > 0))
        ' These two combos always have a selection after InicializarEntidadesDetalladoVistaTipo
        ' and InicializarBoolean, so making them required can only fail if that selection is lost.
        CampoValidacionEsRequeridoLlevar(cboEntidadesDetalladoVistaTipo, True)
        CampoValidacionEsRequeridoLlevar(cboEntidadesDetalladoIncluyeChart, True)

        'Presentar
        Me.panEntidadesDetallado.Visible = True
        _panActual = Me.panEntidadesDetallado
    End Sub

    ''' <summary>
    ''' Mirrors ManejarOcultarReporteEntidadesSumarial, including the two extra combos.
    ''' </summary>
    Private Sub ManejarOcultarReporteEntidadesDetallado()
        'Validar
        CampoValidacionEsRequeridoLlevar(cboEntidadesDetalladoPeriodo, False)
        CampoValidacionSetError(cboEntidadesDetalladoPeriodo, String.Empty)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoClientes, False)
        CampoValidacionSetError(cbcEntidadesDetalladoClientes, String.Empty)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoProveedores, False)
        CampoValidacionSetError(cbcEntidadesDetalladoProveedores, String.Empty)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoEntidadTipo, False)
        CampoValidacionSetError(cbcEntidadesDetalladoEntidadTipo, String.Empty)
        CampoValidacionEsRequeridoLlevar(cbcEntidadesDetalladoEntidad, False)
        CampoValidacionSetError(cbcEntidadesDetalladoEntidad, String.Empty)
        CampoValidacionEsRequeridoLlevar(cboEntidadesDetalladoVistaTipo, False)
        CampoValidacionSetError(cboEntidadesDetalladoVistaTipo, String.Empty)
        CampoValidacionEsRequeridoLlevar(cboEntidadesDetalladoIncluyeChart, False)
        CampoValidacionSetError(cboEntidadesDetalladoIncluyeChart, String.Empty)

        'Presentar
        Me.panEntidadesDetallado.Visible = False
    End Sub

#End Region
#End Region

#Region "Manejar-Click-Aceptar"
    ''' <summary>
    ''' First the registered field validators, then, only if they pass, the date-span rule of the
    ''' current report.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim resultprocess As Boolean = True

        ' Hidden panels do not block here, because LlevarActualReporte turned their fields to not
        ' required and cleared their errors.
        resultprocess = CampoValidacionValidarPrimerNivel()

        If resultprocess Then
            Select Case _actualReporte
                Case enReporte.EntidadesSumarial
                    resultprocess = ValidarEntidadesSumarial()
                Case enReporte.EntidadesDetallado
                    resultprocess = ValidarEntidadesDetallado()
            End Select
        End If

        Return resultprocess
    End Function

    ''' <summary>
    ''' The last date may be at most one year minus a day after the initial date. Example: an
    ''' initial date on day 1 of month 3 gives a limit of the last day of month 2 a year later; one
    ''' day more sets the error on the last-date picker. The selected period is not consulted.
    ''' </summary>
    Private Function ValidarEntidadesSumarial() As Boolean
        Dim resultProcess As Boolean = True
        Dim fechaInicial As Date

        'Periodo, solo validar, si para las fechas no hay otro error.
        If CampoValidacionPassedValidacion(dtpEntidadesSumarialFechaInicial) And CampoValidacionPassedValidacion(dtpEntidadesSumarialFechaUltimo) Then
            ' The date is read only after both pickers passed their own validation.
            fechaInicial = dtpEntidadesSumarialFechaInicial.DiaSelecionado
            'validar periodo
            If fechaInicial.AddYears(1).AddDays(-1) < dtpEntidadesSumarialFechaUltimo.DiaSelecionado Then
                CampoValidacionSetError(dtpEntidadesSumarialFechaUltimo, TomarTexto(67602))
                resultProcess = False
            End If
        End If

        Return resultProcess
    End Function

    ''' <summary>
    ''' Same one-year span rule as ValidarEntidadesSumarial, applied to the detailed panel's
    ''' pickers.
    ''' </summary>
    Private Function ValidarEntidadesDetallado() As Boolean
        Dim resultProcess As Boolean = True
        Dim fechaInicial As Date

        'Periodo, solo validar, si para las fechas no hay otro error.
        If CampoValidacionPassedValidacion(dtpEntidadesDetalladoFechaInicial) And Me.CampoValidacionPassedValidacion(dtpEntidadesDetalladoFechaUltimo) Then
            fechaInicial = dtpEntidadesDetalladoFechaInicial.DiaSelecionado
            'validar periodo
            If fechaInicial.AddYears(1).AddDays(-1) < dtpEntidadesDetalladoFechaUltimo.DiaSelecionado Then
                CampoValidacionSetError(dtpEntidadesDetalladoFechaUltimo, TomarTexto(67602))
                resultProcess = False
            End If
        End If

        Return resultProcess
    End Function

    ''' <summary>
    ''' Acciones cuando se elige Aceptar en la ventana.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function Aceptar() As Boolean
        Dim resultProcess As Boolean = False

        ' Dispatches on the visible report. Each helper shows its own error message when
        ' generation fails.
        Select Case _actualReporte
            Case enReporte.EntidadesSumarial
                ManejarCrearReporteEntidadesSumarial()
            Case enReporte.EntidadesDetallado
                ManejarCrearReporteEntidadesDetallado()
        End Select

        Return resultProcess
    End Function

    ''' <summary>
    ''' Gathers the selections on the UI thread, runs the report on a worker thread behind a modal
    ''' wait dialog, then shows the preview modally or an error message. Returns False when
    ''' generation or display fails.
    ''' </summary>
    Private Function ManejarCrearReporteEntidadesSumarial() As Boolean
        Dim resultProcess As Boolean = True
        Dim cliente As List(Of SimpleItemCheckList) = Nothing
        Dim proveedor As List(Of SimpleItemCheckList) = Nothing
        Dim entidadTipo As List(Of SimpleItemCheckList) = Nothing
        Dim entidad As List(Of SimpleItemCheckList) = Nothing
        Dim threadCrearReporteEntidadesSumarial As ThreadCrearReporteEntidadesSumarial = Nothing
        Dim frmEspera As frmEspera = Nothing
        Dim frmReporteEntidadesSumarial As frmReporteVistaPrevia = Nothing
        Dim msjError As String = String.Empty
        Dim threadGenerarReporte As Threading.Thread = Nothing
        '-------------------------------------

        Try
            ' A selected all-items entry passes Nothing for that list instead of the checked
            ' items. The same choice is made for each of the four lists.
            If cbcEntidadesSumarialClientes.ItemTodosMostrarSelecionada Then
                cliente = Nothing
            Else
                cliente = cbcEntidadesSumarialClientes.CheckedItems
            End If

            If cbcEntidadesSumarialProveedores.ItemTodosMostrarSelecionada Then
                proveedor = Nothing
            Else
                proveedor = cbcEntidadesSumarialProveedores.CheckedItems
            End If

            If cbcEntidadesSumarialEntidadTipo.ItemTodosMostrarSelecionada Then
                entidadTipo = Nothing
            Else
                entidadTipo = cbcEntidadesSumarialEntidadTipo.CheckedItems
            End If

            If cbcEntidadesSumarialEntidad.ItemTodosMostrarSelecionada Then
                entidad = Nothing
            Else
                entidad = cbcEntidadesSumarialEntidad.CheckedItems
            End If

            ' The wait dialog is created before the worker, because the worker closes it through
            ' MataMe when it ends.
            frmEspera = CrearMensajeEspera(Me, TomarTexto(66010))
            threadCrearReporteEntidadesSumarial = New ThreadCrearReporteEntidadesSumarial(frmEspera, _
                                                                                           cboEntidadesSumarialPeriodo.SelectedItem, _
                                                                                           dtpEntidadesSumarialFechaInicial.DiaSelecionado, _
                                                                                           dtpEntidadesSumarialFechaUltimo.DiaSelecionado, _
                                                                                           cliente, _
                                                                                           proveedor, _
                                                                                           entidadTipo, _
                                                                                           entidad, _
                                                                                           cboOrientacion.SelectedItem.ItemTag, _
                                                                                           cboColoresNegativos.SelectedItem.ItemTag _
                                                                                          )
            ' The thread is started before ShowDialog. ShowDialog blocks this thread until the
            ' worker closes the dialog, and the results are read only after that.
            threadGenerarReporte = New Threading.Thread(AddressOf threadCrearReporteEntidadesSumarial.IniciarThread)
            threadGenerarReporte.Start()
            ' Modal with this form as owner, so the user cannot change the options while the
            ' worker runs.
            frmEspera.ShowDialog(Me)
            ' BaseThreadExitoso and MsjError come from BaseThread and are filled by EjecutarTarea
            ' on the worker.
            If threadCrearReporteEntidadesSumarial.BaseThreadExitoso Then
                frmReporteEntidadesSumarial = New frmReporteVistaPrevia( _
                                                                        frmReporteVistaPrevia.enReporteModo.ReporteEntidades, _
                                                                        threadCrearReporteEntidadesSumarial.ReportSlot, _
                                                                        threadCrearReporteEntidadesSumarial.NombreDeReporte, _
                                                                        threadCrearReporteEntidadesSumarial.FechaDeReporte _
                                                                       )
                ' The preview is modal as well, so the Finally block disposes it only after the
                ' user closes it.
                frmReporteEntidadesSumarial.ShowDialog(Me)
            Else
                ' Two line breaks put the worker's error text below the main message.
                msjError = Environment.NewLine & Environment.NewLine & threadCrearReporteEntidadesSumarial.MsjError
                MostrarMensajeModal(Me, Me.Header, TomarTextoConArgs(67601, msjError), frmMsgBox.enMsgBoxTipo.Error)
                resultProcess = False
            End If
        Catch ex As Exception
            ' Exceptions raised on this thread, for example while building the preview, show the
            ' innermost exception message.
            msjError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            MostrarMensajeModal(Me, Me.Header, TomarTextoConArgs(67601, msjError), frmMsgBox.enMsgBoxTipo.Error)
            resultProcess = False
        Finally
            ' References are dropped here; MataMe was the worker's last call, so nothing on it
            ' still needs them.
            threadGenerarReporte = Nothing
            threadCrearReporteEntidadesSumarial = Nothing

            If Not frmEspera Is Nothing Then
                Try
                    ' Disposal errors are swallowed, so cleanup cannot replace the outcome already
                    ' reported.
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch noHacerNada As Exception
                End Try
            End If

            'Muy importante, liberar este control antes que el frmBase del pasoda, pues de lo
            'contrario, ObtenerChildConFocus siempre regresar el frmBase y no este formulario
            'de presentacion Preliminar del reporte.
            If Not frmReporteEntidadesSumarial Is Nothing Then
                Try
                    frmReporteEntidadesSumarial.Dispose()
                    frmReporteEntidadesSumarial = Nothing
                Catch noHacerNada As Exception
                End Try
            End If
        End Try

        Return resultProcess
    End Function

    ''' <summary>
    ''' Same flow as ManejarCrearReporteEntidadesSumarial, adding the view item and the chart flag,
    ''' with its own wait text.
    ''' </summary>
    Private Function ManejarCrearReporteEntidadesDetallado() As Boolean
        Dim resultProcess As Boolean = True
        Dim cliente As List(Of SimpleItemCheckList) = Nothing
        Dim proveedor As List(Of SimpleItemCheckList) = Nothing
        Dim entidadTipo As List(Of SimpleItemCheckList) = Nothing
        Dim entidad As List(Of SimpleItemCheckList) = Nothing
        Dim threadCrearReporteEntidadesDetallado As ThreadCrearReporteEntidadesDetallado = Nothing
        Dim frmEspera As frmEspera = Nothing
        Dim frmReporteEntidadesDetallado As frmReporteVistaPrevia = Nothing
        Dim msjError As String = String.Empty
        Dim threadGenerarReporte As Threading.Thread = Nothing
        '-------------------------------------

        Try
            If cbcEntidadesDetalladoClientes.ItemTodosMostrarSelecionada Then
                cliente = Nothing
            Else
                cliente = cbcEntidadesDetalladoClientes.CheckedItems
            End If

            If cbcEntidadesDetalladoProveedores.ItemTodosMostrarSelecionada Then
                proveedor = Nothing
            Else
                proveedor = cbcEntidadesDetalladoProveedores.CheckedItems
            End If

            If cbcEntidadesDetalladoEntidadTipo.ItemTodosMostrarSelecionada Then
                entidadTipo = Nothing
            Else
                entidadTipo = cbcEntidadesDetalladoEntidadTipo.CheckedItems
            End If

            If cbcEntidadesDetalladoEntidad.ItemTodosMostrarSelecionada Then
                entidad = Nothing
            Else
                entidad = cbcEntidadesDetalladoEntidad.CheckedItems
            End If

            ' The dialog is created first, as in the summary flow, because
            ' ThreadCrearReporteEntidadesDetallado needs it to call MataMe.
            frmEspera = CrearMensajeEspera(Me, TomarTexto(66011))
            threadCrearReporteEntidadesDetallado = New ThreadCrearReporteEntidadesDetallado(frmEspera, _
                                                                                   cboEntidadesDetalladoPeriodo.SelectedItem, _
                                                                                   dtpEntidadesDetalladoFechaInicial.DiaSelecionado, _
                                                                                   dtpEntidadesDetalladoFechaUltimo.DiaSelecionado, _
                                                                                   cliente, _
                                                                                   proveedor, _
                                                                                   entidadTipo, _
                                                                                   entidad, _
                                                                                   cboEntidadesDetalladoVistaTipo.SelectedItem, _
                                                                                   cboEntidadesDetalladoIncluyeChart.SelectedItem.ItemTag, _
                                                                                   cboOrientacion.SelectedItem.ItemTag, _
                                                                                   cboColoresNegativos.SelectedItem.ItemTag _
                                                                                  )
            ' Started before ShowDialog for the same reason as in the summary flow: the blocking
            ' dialog returns only once the worker closes it.
            threadGenerarReporte = New Threading.Thread(AddressOf threadCrearReporteEntidadesDetallado.IniciarThread)
            threadGenerarReporte.Start()
            frmEspera.ShowDialog(Me)
            ' On success the preview gets the report slot together with the name and date the
            ' worker handed back.
            If threadCrearReporteEntidadesDetallado.BaseThreadExitoso Then
                frmReporteEntidadesDetallado = New frmReporteVistaPrevia( _
                                                                         frmReporteVistaPrevia.enReporteModo.ReporteEntidades, _
                                                                         threadCrearReporteEntidadesDetallado.ReportSlot, _
                                                                         threadCrearReporteEntidadesDetallado.NombreDeReporte, _
                                                                         threadCrearReporteEntidadesDetallado.FechaDeReporte _
                                                                        )
                frmReporteEntidadesDetallado.ShowDialog(Me)
            Else
                msjError = Environment.NewLine & Environment.NewLine & threadCrearReporteEntidadesDetallado.MsjError
                MostrarMensajeModal(Me, Me.Header, TomarTextoConArgs(67601, msjError), frmMsgBox.enMsgBoxTipo.Error)
                resultProcess = False
            End If
        Catch ex As Exception
            ' Errors on this thread take the same path as a failed worker: a modal error message
            ' and a False result.
            msjError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            MostrarMensajeModal(Me, Me.Header, TomarTextoConArgs(67601, msjError), frmMsgBox.enMsgBoxTipo.Error)
            resultProcess = False
        Finally
            threadGenerarReporte = Nothing
            threadCrearReporteEntidadesDetallado = Nothing

            If Not frmEspera Is Nothing Then
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch noHacerNada As Exception
                End Try
            End If

            'Muy importante, liberar este control antes que el frmBase del pasoda, pues de lo
            'contrario, ObtenerChildConFocus siempre regresar el frmBase y no este formulario
            'de presentacion Preliminar del reporte.
            If Not frmReporteEntidadesDetallado Is Nothing Then
                Try
                    frmReporteEntidadesDetallado.Dispose()
                    frmReporteEntidadesDetallado = Nothing
                Catch noHacerNada As Exception
                End Try
            End If
        End Try

        ' resultProcess stays True unless the worker failed or an exception was caught.
        Return resultProcess
    End Function
#End Region
End Class
