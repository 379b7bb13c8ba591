' Sets up the planning form that adds, edits or views a plan of entries, and applies its fonts,
' sizes, header and option buttons. Each of the three constructors fixes the screen mode and the
' plan-related fields, then runs the same initializer sequence: snapshot of the plan's stored
' entries, header and buttons, visual sizing, positions, events, controls, titles, validation,
' loading values into controls, clearing the dirty state and finally setting EsInitializado.
' Fields must be assigned before that sequence because InicializarApunteOriginal reads _plan and
' InicializarPantalla reads _apunteInicial.
Imports DorraVik
Imports CysaTo.EntityClasses

Imports CysaTo.HelperClasses

Partial Public Class frmPlanificacionAgregarEditarVisualizar
    Inherits ElviLin.frmBase

#Region "Declaracion de variables miembros"
    ''' <summary>
    ''' Add-mode parameters; the defaults of one entry, a one-day frequency range and a zero
    ''' starting balance apply unless the second constructor overrides them.
    ''' </summary>
    Private _iApuntesEnPlan As Integer = 1
    Private _iRangoDeDiasFrequencia As Integer = 1
    Private _dSaldoApuntesInicial As Double = 0

    Private _bExpandirRango As Boolean = False
    Private _bApuntesColectar As Boolean = False

    Private _bEsInicializadoEntidadTipo As Boolean = False

    ''' <summary>
    ''' Flags recording whether concepts, clients or suppliers were added from this form; the
    ''' matching ID fields stay -1 until a client or supplier is added.
    ''' </summary>
    Private _bEsAgregadoConceptos As Boolean = False
    Private _bEsAgregadoClientes As Boolean = False
    Private _iAgregadoClienteID As Integer = -1
    Private _bEsAgregadoProveedores As Boolean = False
    Private _iAgregadoProveedorID As Integer = -1

    'Para el cambio local de un plan

#End Region

#Region "Constructores"
    ''' <summary>
    ''' Add mode with no plan and no initial entry, so _apunteInicial keeps its default,
    ''' ForceIsDirty ends up False and the original-entry dictionary is empty.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Llamada a necesaria para el diseñador.
        InitializeComponent()

        ModoPantalla = IBackgroundSkinBase.enModoPantalla.KAgregar

        _plan = Nothing

        InicializarApunteOriginal()
        InicializarPantalla()

        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()

        InicializarValidacion()

        LlevarPantallaControles()
        ClearIsDirty()
        EsInitializado = True
    End Sub

    ''' <summary>
    ''' Add mode prefilled from an existing entry; a non-null apunteInicial makes
    ''' InicializarPantalla force the dirty state on from the start.
    ''' </summary>
    Public Sub New(ByVal apunteInicial As ApunteEntity, _
                    ByVal iApuntesEnPlan As Integer, _
                    ByVal iRangoDeDiasFrequencia As Integer, _
                    ByVal dSaldoApuntesInicial As Double)

        MyBase.New()

        'Llamada a necesaria para el diseñador.
        InitializeComponent()

        ModoPantalla = IBackgroundSkinBase.enModoPantalla.KAgregar

        _plan = Nothing
        ' Assigned before the initializer calls, since InicializarPantalla tests _apunteInicial.
        _apunteInicial = apunteInicial
        _iApuntesEnPlan = iApuntesEnPlan
        _iRangoDeDiasFrequencia = iRangoDeDiasFrequencia
        _dSaldoApuntesInicial = dSaldoApuntesInicial

        InicializarApunteOriginal()
        InicializarPantalla()

        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()

        InicializarValidacion()

        LlevarPantallaControles()
        ' Runs after LlevarPantallaControles so that filling the controls does not leave the form
        ' marked as changed.
        ClearIsDirty()
        EsInitializado = True
    End Sub

    ''' <summary>
    ''' Edit or view of an existing plan; the caller chooses the mode, and plan should be non-null
    ''' for the original entries to be captured.
    ''' </summary>
    Public Sub New(ByVal modoPantallaInicial As IBackgroundSkinBase.enModoPantalla, ByVal plan As PlanEntity)
        MyBase.New()

        'Llamada a necesaria para el diseñador.
        InitializeComponent()

        ModoPantalla = modoPantallaInicial

        _plan = plan

        InicializarApunteOriginal()
        InicializarPantalla()

        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()

        InicializarValidacion()

        LlevarPantallaControles()
        ClearIsDirty()
        EsInitializado = True
    End Sub

    ''' <summary>
    ''' Rebuilds the snapshot of the plan's entries keyed by NroVezPlanApunte; with no plan the
    ''' dictionary is left empty rather than Nothing.
    ''' </summary>
    Private Sub InicializarApunteOriginal()
        Dim valApunte As ApunteEntity = Nothing

        _dicApunteOriginal = New Dictionary(Of Integer, ApunteEntity)

        If _plan IsNot Nothing Then
            For Each valApunte In _plan.GetMultiApunte(False)
                ' Dictionary.Add throws ArgumentException if two entries share the same number,
                ' and .Value throws InvalidOperationException if an entry has no number.
                _dicApunteOriginal.Add(valApunte.NroVezPlanApunte.Value, valApunte)
            Next
        End If
    End Sub
#End Region

#Region "Inicializar Pantalla"
    Private Sub InicializarPantalla()
        PermiteCambiarTamano = False
        PermiteCerrar = True

        PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard

        ' Header text and image follow the mode; any other mode leaves the header as the base form
        ' set it.
        Select Case ModoPantalla
            Case IBackgroundSkinBase.enModoPantalla.KAgregar
                Header = MitaVo.SoporteDeIdiomas.TomarTexto(11003) '"Agregar Plan de Apuntes"
                HeaderImage = My.Resources.PlanificacionAgregar_48x48
            Case IBackgroundSkinBase.enModoPantalla.KEditar
                Header = MitaVo.SoporteDeIdiomas.TomarTexto(58201) '"Editar Plan de Apuntes"
                HeaderImage = My.Resources.PlanificacionEditar_48x48
            Case IBackgroundSkinBase.enModoPantalla.KVisualizar
                Header = MitaVo.SoporteDeIdiomas.TomarTexto(58203) '"Visualizar Plan de Apuntes"
                HeaderImage = My.Resources.PlanificacionVisualizar_48x48
        End Select

        ' True only when the form was opened from an initial entry.
        ForceIsDirty = (_apunteInicial IsNot Nothing)

        ' Or and And do not short-circuit, so all three conditions are evaluated. The logs button
        ' on F7 appears only in edit or view mode, with the logs permission and the company logs
        ' parameter all true; the view-entries button on F2 is shown in both branches.
        If (ModoPantalla = IBackgroundSkinBase.enModoPantalla.KEditar Or ModoPantalla = IBackgroundSkinBase.enModoPantalla.KVisualizar) And AlroVio.SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.PlanificacionLogs) And AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDePlanificacion Then
            SetButtonOpcion1Visible(True, My.Resources.LogsLista_24x24, Nothing, MitaVo.SoporteDeIdiomas.TomarTexto(58204), System.Windows.Forms.Keys.F7)
            SetButtonOpcion2Visible(True, My.Resources.PlanificacionVisualizarApuntes_24x24, Nothing, MitaVo.SoporteDeIdiomas.TomarTexto(59000), System.Windows.Forms.Keys.F2) 'Ver apuntes
        Else
            SetButtonOpcion2Visible(True, My.Resources.PlanificacionVisualizarApuntes_24x24, Nothing, MitaVo.SoporteDeIdiomas.TomarTexto(59000), System.Windows.Forms.Keys.F2) 'Ver apuntes
        End If
    End Sub
#End Region

#Region "Preautonización de controles Presentación Visual"
    ''' <summary>
    ''' Takes the font and sizes from the shared schema so every field on the form matches the rest
    ''' of the application.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()

        'Combos y Textos'
        Dim fuenteCampoContenido As System.Drawing.Font = Nothing
        Dim CamposTamano As Integer = -1
        Dim CamposContenidoTamanoItem As Integer = -1
        Dim CamposContenidoTextoTamano As Integer = -1

        fuenteCampoContenido = DorraVik.SchemaFuente.FuenteCamposContenido
        CamposTamano = DorraVik.SchemaFuente.CampoTamano
        CamposContenidoTextoTamano = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        CamposContenidoTamanoItem = DorraVik.SchemaFuente.CampoTamanoItem

        cboTipoDePlan.Font = fuenteCampoContenido
        txtFrequencia.Font = fuenteCampoContenido
        dtpFechaInicial.Font = fuenteCampoContenido
        ucePlanPeriodicosIndefinidos.Font = fuenteCampoContenido
        dtpFechaUltimo.Font = fuenteCampoContenido
        txtApuntesEnPlan.Font = fuenteCampoContenido
        cboTipoDeApunte.Font = fuenteCampoContenido
        cbeConcepto.Font = fuenteCampoContenido
        cboConcepto.Font = fuenteCampoContenido
        cboClienteProveedor.Font = fuenteCampoContenido
        btnAgregarClienteOProveedor.Font = fuenteCampoContenido
        cboEntidadTipo.Font = fuenteCampoContenido
        cboEntidadDestino.Font = fuenteCampoContenido
        txtSaldoApuntes.Font = fuenteCampoContenido
        txtPorcentaje.Font = fuenteCampoContenido
        txtFactura.Font = fuenteCampoContenido
        txtNotas.Font = fuenteCampoContenido

        cboTipoDePlan.HeightFixed = CamposTamano
        txtFrequencia.Height = CamposTamano
        dtpFechaInicial.HeightFixed = CamposTamano
        ucePlanPeriodicosIndefinidos.Height = CamposTamano
        dtpFechaUltimo.HeightFixed = CamposTamano
        txtApuntesEnPlan.Height = CamposTamano
        cboTipoDeApunte.HeightFixed = CamposTamano
        cbeConcepto.HeightFixed = CamposTamano
        cboConcepto.HeightFixed = CamposTamano

        ' The add buttons are 8 pixels wider than tall; with CamposTamano 26 they become 34 by 26.
        btnAgregarConcepto.FixedSize = New System.Drawing.Size(CamposTamano + 8, CamposTamano)
        ' Radius is (CamposTamano - 6) / 2 rounded by Convert.ToInt32 to the nearest even integer
        ' on a half: 26 gives 10, 25 gives 9.5 and so 10, 27 gives 10.5 and so 10.
        btnAgregarConcepto.OverrideRadius(Convert.ToInt32((CamposTamano - 6) / 2))
        cboClienteProveedor.HeightFixed = CamposTamano

        btnAgregarClienteOProveedor.FixedSize = New System.Drawing.Size(CamposTamano + 8, CamposTamano)
        btnAgregarClienteOProveedor.OverrideRadius(Convert.ToInt32((CamposTamano - 6) / 2))
        cboEntidadTipo.HeightFixed = CamposTamano
        cboEntidadDestino.HeightFixed = CamposTamano
        txtSaldoApuntes.Height = CamposTamano
        txtPorcentaje.Height = CamposTamano
        txtFactura.Height = CamposTamano
        txtNotas.Height = CamposTamano
        ' Notes box is taller than the single-line fields; a text size of 10 gives 8 + 40 = 48,
        ' while 14 uses the smaller multiplier and gives 8 + 42 = 50.
        If CamposContenidoTextoTamano > 12 Then
            txtNotas.Height = 8 + (CamposContenidoTextoTamano * 3)
        Else
            txtNotas.Height = 8 + (CamposContenidoTextoTamano * 4)
        End If

        ' Drop-down item height also comes from the schema so list rows match the field font.
        cboTipoDePlan.ItemHeight = CamposContenidoTamanoItem
        cboTipoDeApunte.ItemHeight = CamposContenidoTamanoItem
        cbeConcepto.ItemHeight = CamposContenidoTamanoItem
        cboConcepto.ItemHeight = CamposContenidoTamanoItem
        cboClienteProveedor.ItemHeight = CamposContenidoTamanoItem
        cboEntidadTipo.ItemHeight = CamposContenidoTamanoItem
        cboEntidadDestino.ItemHeight = CamposContenidoTamanoItem
    End Sub
#End Region

End Class
