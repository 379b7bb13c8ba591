' Builds the treasury report screen. The constructor stores the starting view and an optional
' treasury period, then runs a fixed chain of initialization steps. It then hands the default
' report to LlevarActualReporte and only after that sets EsInitializado to True.
' InicializarPantalla sets form-level behaviour inherited from frmBase: no resizing, closing
' allowed and dirty state ignored, plus the background painter, header text and header image.
' InicializarControlesPresentacionVisual reads a font and sizes from DorraVik.SchemaFuente and
' applies them to the filter controls of every report section, so all sections look the same.
Partial Public Class frmReporteTesoreria
	Inherits frmBase

#Region "Public constructor"
	''' <summary>
	''' 	Constructor de la pantalla
	''' </summary>
	''' <param name="inicialEscritorioView">Vista inicial al abrir la pantalla</param>
	''' <param name="tesoreriaPeriodo">Si esta informado se selecciona el periodo correspondiente</param>
	''' <remarks></remarks>
	Public Sub New(ByVal inicialEscritorioView As enVistaTipo, _
		ByVal tesoreriaPeriodo As GTAccesoCapaDatosSoporte.TesoreriaPeriodo)

		' Esta llamada es exigida por el Diseñador de Windows Forms.
		Me.InitializeComponent()

		' Set right after InitializeComponent and before any Inicializar step, so the general
		' screen mode is already in place when the screen settings and control layout run.
		ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.General

		' Stored before the initialization chain starts, replacing the field's Diarios default, so
		' every later step in the constructor already sees the caller's view.
		_inicialEscritorioView = inicialEscritorioView

		' Kept exactly as passed; the constructor does no check of its own, so a Nothing period is
		' stored as is.
		_tesoreriaPeriodo = tesoreriaPeriodo

		'Inizializa la pantalla.
		InicializarPantalla()

		'Inicializa la posicion y los tamaños de los controles.
		InicializarControlesPresentacionVisual()

		'Inicializa la posicion y los tamaños de los controles.
		InicializarControlesPosicion()

		'Inicializa los eventos de la pantalla.
		InicializarEventosDePantalla()

		'Inicializa los controles.
		'se ha de hacer despues de cerrar todos los paneles si no los controles no cargan los datos al cerrar los paneles por defecto.
		InicializarControles()

		'Inicializa los campos Titulos.
		InicializarCamposTitulos()

		'Inicializa la validacion de datos.
		InicializarValidacion()

		'Prepara la pantalla para el primer Reporte que ha de mostrar.
		LlevarActualReporte(_actualReporte)

		'Determinamos que ya esta incializado
		EsInitializado = True

	End Sub
#End Region
#Region "Private enum - heredado de RibbonMenuAction"
	''' <summary>
	''' Default only until construction finishes, because the constructor shown always overwrites it
	''' with its inicialEscritorioView argument.
	''' </summary>
	Private _inicialEscritorioView As enVistaTipo = enVistaTipo.Diarios
#End Region
#Region "Private members"
	''' <summary>
	''' The report the screen opens on. After all initialization steps the constructor passes this
	''' value to LlevarActualReporte, so changing this default changes the first report prepared.
	''' </summary>
	Private _actualReporte As enReporte = enReporte.MovimientoDeTesoreria
#End Region
#Region "Private InicializarPantalla"
	''' <summary>
	''' 	Inicializacion general de la pantalla
	''' </summary>
	''' <remarks></remarks>
	Private Sub InicializarPantalla()

		' Fixed-size window, so the control positions and sizes set later in
		' InicializarControlesPosicion are not changed by user resizing.
		Me.PermiteCambiarTamano = False

		' Lets the user close the screen through the base form's close handling.
		Me.PermiteCerrar = True

		' Sets the inherited IgnorarIsDirty flag so the base form's dirty state is ignored for
		' this screen, which only holds report filter controls.
		Me.IgnorarIsDirty = True

		' A new painter instance is created for each form, so two open report screens do not share
		' a painter object.
		Me.PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard()

		' Header text is fetched by numeric key through SoporteDeIdiomas.TomarTexto instead of
		' being written literally, while the header image comes from the project resources.
		Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(36205)
		Me.HeaderImage = My.Resources.ReportesApuntes_48x48

	End Sub
#End Region
#Region "Private InicializarControlesPresentacionVisual"
	''' <summary>
	''' 	Inicializamos los controles
	''' </summary>
	Private Sub InicializarControlesPresentacionVisual()
		' Conjunto de Variables
		Dim fuenteContenido As System.Drawing.Font = Nothing
		' All three sizes start at -1 and are overwritten just below from SchemaFuente before any
		' control receives them, so the -1 values are never applied.
		Dim heightFixed As Integer = -1
		Dim tamanoContenidoTexto As Integer = -1
		Dim itemHeight As Integer = -1
		' -----------------------------
		fuenteContenido = DorraVik.SchemaFuente.FuenteCamposContenido
		' Read from the shared DorraVik.SchemaFuente schema, so this screen uses the same field
		' height and list item height as anything else that reads it.
		heightFixed = DorraVik.SchemaFuente.CampoTamano
		tamanoContenidoTexto = DorraVik.SchemaFuente.CamposContenidoTextoTamano
		itemHeight = DorraVik.SchemaFuente.CampoTamanoItem
		' -----------------------------
		Me.cboReportesTesoreria.Font = fuenteContenido
		' The same Font object reference is assigned to every control below. The controls do not
		' get copies, so all of them draw with one shared instance.
		Me.dtpPrevisionCobrosFechaInicial.Font = fuenteContenido
		Me.dtpPrevisionCobrosFechaUltimo.Font = fuenteContenido
		Me.cbcPrevisionCobrosClientes.Font = fuenteContenido
		Me.cbcPrevisionCobrosEntidadTipo.Font = fuenteContenido
		Me.cbcPrevisionCobrosEntidad.Font = fuenteContenido
		Me.cbcPrevisionCobrosEstatus.Font = fuenteContenido
		Me.cboPrevisionCobrosIncluyeSumarioEntidades.Font = fuenteContenido
		' The payments forecast section mirrors the collections section, with a proveedores filter
		' in place of the clientes filter.
		Me.dtpPrevisionPagosFechaInicial.Font = fuenteContenido
		Me.dtpPrevisionPagosFechaUltimo.Font = fuenteContenido
		Me.cbcPrevisionPagosProveedores.Font = fuenteContenido
		Me.cbcPrevisionPagosEntidadTipo.Font = fuenteContenido
		Me.cbcPrevisionPagosEntidad.Font = fuenteContenido
		Me.cbcPrevisionPagosEstatus.Font = fuenteContenido
		Me.cboPrevisionPagosIncluyeSumarioEntidades.Font = fuenteContenido
		' The treasury movements section takes both clientes and proveedores filters, along with
		' entity type, entity and estatus filters.
		Me.dtpMovimientosTesoreriaFechaInicial.Font = fuenteContenido
		Me.dtpMovimientosTesoreriaFechaUltimo.Font = fuenteContenido
		Me.cbcMovimientosTesoreriaClientes.Font = fuenteContenido
		Me.cbcMovimientosTesoreriaProveedores.Font = fuenteContenido
		Me.cbcMovimientosTesoreriaEntidadTipo.Font = fuenteContenido
		Me.cbcMovimientosTesoreriaEntidad.Font = fuenteContenido
		Me.cbcMovimientosTesoreriaEstatus.Font = fuenteContenido
		Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.Font = fuenteContenido
		' The forecasts section has period, view type, chart and entity summary selectors but no
		' date pickers.
		Me.cboPrevisionesTesoreriaPeriodo.Font = fuenteContenido
		Me.cboPrevisionesTesoreriaVistaTipo.Font = fuenteContenido
		Me.cboPrevisionesTesoreriaIncluyeChart.Font = fuenteContenido
		Me.cboPrevisionesTesoreriaIncluyeChart.Font = fuenteContenido
		Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.Font = fuenteContenido
		Me.dtpTransferenciaIncrementoDecrementoFechaInicial.Font = fuenteContenido
		Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.Font = fuenteContenido
		Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.Font = fuenteContenido
		Me.cbcTransferenciaIncrementoDecrementoEntidad.Font = fuenteContenido
		Me.cbcTransferenciaIncrementoDecrementApunteTipo.Font = fuenteContenido
		Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.Font = fuenteContenido
		' The rejected entries section combines a date range with customer, supplier, entity and
		' entry type filters.
		Me.dtpApuntesRechazadosFechaInicial.Font = fuenteContenido
		Me.dtpApuntesRechazadosFechaUltimo.Font = fuenteContenido
		Me.cbcApuntesRechazadosClientes.Font = fuenteContenido
		Me.cbcApuntesRechazadosProveedores.Font = fuenteContenido
		Me.cbcApuntesRechazadosEntidadTipo.Font = fuenteContenido
		Me.cbcApuntesRechazadosEntidad.Font = fuenteContenido
		Me.cbcApuntesRechazadosApunteTipo.Font = fuenteContenido
		Me.cboApuntesRechazadosIncluyeSumarioEntidades.Font = fuenteContenido
		Me.cboOrientacion.Font = fuenteContenido
		Me.cboColoresNegativos.Font = fuenteContenido
		' The summary and detailed entity sections each pair a period selector with a start and
		' end date range plus customer, supplier, entity type and entity filters.
		Me.cboEntidadesSumarialPeriodo.Font = fuenteContenido
		Me.dtpEntidadesSumarialFechaInicial.Font = fuenteContenido
		Me.dtpEntidadesSumarialFechaUltimo.Font = fuenteContenido
		Me.cbcEntidadesSumarialClientes.Font = fuenteContenido
		Me.cbcEntidadesSumarialProveedores.Font = fuenteContenido
		Me.cbcEntidadesSumarialEntidadTipo.Font = fuenteContenido
		Me.cbcEntidadesSumarialEntidad.Font = fuenteContenido
		Me.cboEntidadesDetalladoPeriodo.Font = fuenteContenido
		Me.dtpEntidadesDetalladoFechaInicial.Font = fuenteContenido
		Me.dtpEntidadesDetalladoFechaUltimo.Font = fuenteContenido
		Me.cbcEntidadesDetalladoClientes.Font = fuenteContenido
		Me.cbcEntidadesDetalladoProveedores.Font = fuenteContenido
		Me.cbcEntidadesDetalladoEntidadTipo.Font = fuenteContenido
		Me.cbcEntidadesDetalladoEntidad.Font = fuenteContenido
		Me.cboEntidadesDetalladoVistaTipo.Font = fuenteContenido
		Me.cboEntidadesDetalladoIncluyeChart.Font = fuenteContenido
		' -----------------------------
		Me.cboReportesTesoreria.HeightFixed = heightFixed
		' HeightFixed gives every listed control, date pickers included, the height from
		' SchemaFuente.CampoTamano, so all filter fields line up at one height.
		Me.dtpPrevisionCobrosFechaInicial.HeightFixed = heightFixed
		Me.dtpPrevisionCobrosFechaUltimo.HeightFixed = heightFixed
		Me.cbcPrevisionCobrosClientes.HeightFixed = heightFixed
		Me.cbcPrevisionCobrosEntidadTipo.HeightFixed = heightFixed
		Me.cbcPrevisionCobrosEntidad.HeightFixed = heightFixed
		Me.cbcPrevisionCobrosEstatus.HeightFixed = heightFixed
		Me.cboPrevisionCobrosIncluyeSumarioEntidades.HeightFixed = heightFixed
		Me.dtpPrevisionPagosFechaInicial.HeightFixed = heightFixed
		Me.dtpPrevisionPagosFechaUltimo.HeightFixed = heightFixed
		Me.cbcPrevisionPagosProveedores.HeightFixed = heightFixed
		Me.cbcPrevisionPagosEntidadTipo.HeightFixed = heightFixed
		Me.cbcPrevisionPagosEntidad.HeightFixed = heightFixed
		Me.cbcPrevisionPagosEstatus.HeightFixed = heightFixed
		Me.cboPrevisionPagosIncluyeSumarioEntidades.HeightFixed = heightFixed
		Me.dtpMovimientosTesoreriaFechaInicial.HeightFixed = heightFixed
		Me.dtpMovimientosTesoreriaFechaUltimo.HeightFixed = heightFixed
		Me.cbcMovimientosTesoreriaClientes.HeightFixed = heightFixed
		Me.cbcMovimientosTesoreriaProveedores.HeightFixed = heightFixed
		Me.cbcMovimientosTesoreriaEntidadTipo.HeightFixed = heightFixed
		Me.cbcMovimientosTesoreriaEntidad.HeightFixed = heightFixed
		Me.cbcMovimientosTesoreriaEstatus.HeightFixed = heightFixed
		Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.HeightFixed = heightFixed
		Me.cboPrevisionesTesoreriaPeriodo.HeightFixed = heightFixed
		Me.cboPrevisionesTesoreriaVistaTipo.HeightFixed = heightFixed
		Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.HeightFixed = heightFixed
		' The forecast selectors are listed here in a different order than in the font block, but
		' each one still receives the same value.
		Me.cboPrevisionesTesoreriaIncluyeChart.HeightFixed = heightFixed
		Me.dtpTransferenciaIncrementoDecrementoFechaInicial.HeightFixed = heightFixed
		Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.HeightFixed = heightFixed
		Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.HeightFixed = heightFixed
		Me.cbcTransferenciaIncrementoDecrementoEntidad.HeightFixed = heightFixed
		Me.cbcTransferenciaIncrementoDecrementApunteTipo.HeightFixed = heightFixed
		Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.HeightFixed = heightFixed
		Me.dtpApuntesRechazadosFechaInicial.HeightFixed = heightFixed
		Me.dtpApuntesRechazadosFechaUltimo.HeightFixed = heightFixed
		Me.cbcApuntesRechazadosClientes.HeightFixed = heightFixed
		Me.cbcApuntesRechazadosProveedores.HeightFixed = heightFixed
		Me.cbcApuntesRechazadosEntidadTipo.HeightFixed = heightFixed
		Me.cbcApuntesRechazadosEntidad.HeightFixed = heightFixed
		Me.cbcApuntesRechazadosApunteTipo.HeightFixed = heightFixed
		Me.cboApuntesRechazadosIncluyeSumarioEntidades.HeightFixed = heightFixed
		' cboOrientacion and cboColoresNegativos get the same font, fixed height and item height
		' as the section filters.
		Me.cboOrientacion.HeightFixed = heightFixed
		Me.cboColoresNegativos.HeightFixed = heightFixed
		Me.cboEntidadesSumarialPeriodo.HeightFixed = heightFixed
		Me.dtpEntidadesSumarialFechaInicial.HeightFixed = heightFixed
		Me.dtpEntidadesSumarialFechaUltimo.HeightFixed = heightFixed
		Me.cbcEntidadesSumarialClientes.HeightFixed = heightFixed
		Me.cbcEntidadesSumarialProveedores.HeightFixed = heightFixed
		Me.cbcEntidadesSumarialEntidadTipo.HeightFixed = heightFixed
		Me.cbcEntidadesSumarialEntidad.HeightFixed = heightFixed
		Me.cboEntidadesDetalladoPeriodo.HeightFixed = heightFixed
		Me.dtpEntidadesDetalladoFechaInicial.HeightFixed = heightFixed
		Me.dtpEntidadesDetalladoFechaUltimo.HeightFixed = heightFixed
		Me.cbcEntidadesDetalladoClientes.HeightFixed = heightFixed
		Me.cbcEntidadesDetalladoProveedores.HeightFixed = heightFixed
		Me.cbcEntidadesDetalladoEntidadTipo.HeightFixed = heightFixed
		Me.cbcEntidadesDetalladoEntidad.HeightFixed = heightFixed
		Me.cboEntidadesDetalladoVistaTipo.HeightFixed = heightFixed
		Me.cboEntidadesDetalladoIncluyeChart.HeightFixed = heightFixed
		' -----------------------------
		Me.cboReportesTesoreria.ItemHeight = itemHeight
		' ItemHeight is set only on the cbo and cbc controls; the dtp date pickers are left out of
		' this block and keep their own item height.
		Me.cbcPrevisionCobrosClientes.ItemHeight = itemHeight
		Me.cbcPrevisionCobrosEntidadTipo.ItemHeight = itemHeight
		Me.cbcPrevisionCobrosEntidad.ItemHeight = itemHeight
		Me.cbcPrevisionCobrosEstatus.ItemHeight = itemHeight
		Me.cboPrevisionCobrosIncluyeSumarioEntidades.ItemHeight = itemHeight
		Me.cbcPrevisionPagosProveedores.ItemHeight = itemHeight
		Me.cbcPrevisionPagosEntidadTipo.ItemHeight = itemHeight
		Me.cbcPrevisionPagosEntidad.ItemHeight = itemHeight
		Me.cbcPrevisionPagosEstatus.ItemHeight = itemHeight
		Me.cboPrevisionPagosIncluyeSumarioEntidades.ItemHeight = itemHeight
		Me.cbcMovimientosTesoreriaClientes.ItemHeight = itemHeight
		Me.cbcMovimientosTesoreriaProveedores.ItemHeight = itemHeight
		Me.cbcMovimientosTesoreriaEntidadTipo.ItemHeight = itemHeight
		Me.cbcMovimientosTesoreriaEntidad.ItemHeight = itemHeight
		Me.cbcMovimientosTesoreriaEstatus.ItemHeight = itemHeight
		Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.ItemHeight = itemHeight
		Me.cboPrevisionesTesoreriaPeriodo.ItemHeight = itemHeight
		' The forecast view type selector uses the same item height as every other list, so all
		' dropdowns show the same number of rows per pixel of height.
		Me.cboPrevisionesTesoreriaVistaTipo.ItemHeight = itemHeight
		Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.ItemHeight = itemHeight
		Me.cboPrevisionesTesoreriaIncluyeChart.ItemHeight = itemHeight
		Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.ItemHeight = itemHeight
		Me.cbcTransferenciaIncrementoDecrementoEntidad.ItemHeight = itemHeight
		Me.cbcTransferenciaIncrementoDecrementApunteTipo.ItemHeight = itemHeight
		Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.ItemHeight = itemHeight
		Me.cbcApuntesRechazadosClientes.ItemHeight = itemHeight
		Me.cbcApuntesRechazadosProveedores.ItemHeight = itemHeight
		Me.cbcApuntesRechazadosEntidadTipo.ItemHeight = itemHeight
		Me.cbcApuntesRechazadosEntidad.ItemHeight = itemHeight
		Me.cbcApuntesRechazadosApunteTipo.ItemHeight = itemHeight
		Me.cboApuntesRechazadosIncluyeSumarioEntidades.ItemHeight = itemHeight
		Me.cboOrientacion.ItemHeight = itemHeight
		Me.cboColoresNegativos.ItemHeight = itemHeight
		Me.cboEntidadesSumarialPeriodo.ItemHeight = itemHeight
		Me.cbcEntidadesSumarialClientes.ItemHeight = itemHeight
		Me.cbcEntidadesSumarialProveedores.ItemHeight = itemHeight
		Me.cbcEntidadesSumarialEntidadTipo.ItemHeight = itemHeight
		Me.cbcEntidadesSumarialEntidad.ItemHeight = itemHeight
		Me.cboEntidadesDetalladoPeriodo.ItemHeight = itemHeight
		Me.cbcEntidadesDetalladoClientes.ItemHeight = itemHeight
		Me.cbcEntidadesDetalladoProveedores.ItemHeight = itemHeight
		Me.cbcEntidadesDetalladoEntidadTipo.ItemHeight = itemHeight
		Me.cbcEntidadesDetalladoEntidad.ItemHeight = itemHeight
		Me.cboEntidadesDetalladoVistaTipo.ItemHeight = itemHeight
		' Last control in all three blocks. A new filter control added to any section needs
		' matching lines in the font, HeightFixed and ItemHeight blocks to look like its
		' neighbours.
		Me.cboEntidadesDetalladoIncluyeChart.ItemHeight = itemHeight
	End Sub
#End Region
End Class
